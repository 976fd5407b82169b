<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApVDet
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DbGPayDet As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApVDet))
        Me.DbGPayDet = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.BtnExit = New System.Windows.Forms.Button
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.DbGPayDet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DbGPayDet
        '
        Me.DbGPayDet.AllowUpdate = False
        Me.DbGPayDet.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPayDet.Caption = "Payable Payment Detail"
        Me.DbGPayDet.CaptionHeight = 17
        Me.DbGPayDet.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPayDet.ForeColor = System.Drawing.Color.Red
        Me.DbGPayDet.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPayDet.Images.Add(CType(Resources.GetObject("DbGPayDet.Images"), System.Drawing.Image))
        Me.DbGPayDet.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGPayDet.Location = New System.Drawing.Point(12, 12)
        Me.DbGPayDet.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.DottedCellBorder
        Me.DbGPayDet.Name = "DbGPayDet"
        Me.DbGPayDet.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPayDet.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPayDet.PreviewInfo.ZoomFactor = 75
        Me.DbGPayDet.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGPayDet.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPayDet.RowHeight = 18
        Me.DbGPayDet.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPayDet.Size = New System.Drawing.Size(878, 363)
        Me.DbGPayDet.TabIndex = 1
        Me.DbGPayDet.Text = "Payable Payment Detail"
        Me.DbGPayDet.UseCompatibleTextRendering = False
        Me.DbGPayDet.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGPayDet.PropBag = Resources.GetString("DbGPayDet.PropBag")
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(399, 390)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 28)
        Me.BtnExit.TabIndex = 0
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 381)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(893, 3)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'ApVDet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(891, 426)
        Me.Controls.Add(Me.DbGPayDet)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.BtnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(Resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ApVDet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "View Payable Payment Detail"
        CType(Me.DbGPayDet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
