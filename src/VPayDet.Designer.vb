<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VPayDet
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents BtnExit As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents DbGPayDet As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents DbGFees As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VPayDet))
        Me.DbGPayDet = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DbGFees = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        CType(Me.DbGPayDet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DbGPayDet
        '
        Me.DbGPayDet.AllowUpdate = False
        Me.DbGPayDet.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPayDet.Caption = "Payments (Receipts) Detail"
        Me.DbGPayDet.CaptionHeight = 17
        Me.DbGPayDet.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPayDet.ForeColor = System.Drawing.Color.Red
        Me.DbGPayDet.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPayDet.Images.Add(CType(resources.GetObject("DbGPayDet.Images"), System.Drawing.Image))
        Me.DbGPayDet.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGPayDet.Location = New System.Drawing.Point(12, 12)
        Me.DbGPayDet.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGPayDet.Name = "DbGPayDet"
        Me.DbGPayDet.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPayDet.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPayDet.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGPayDet.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGPayDet.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPayDet.RowHeight = 18
        Me.DbGPayDet.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPayDet.Size = New System.Drawing.Size(918, 386)
        Me.DbGPayDet.TabIndex = 1
        Me.DbGPayDet.Text = "Payments Detail"
        Me.DbGPayDet.UseCompatibleTextRendering = False
        Me.DbGPayDet.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGPayDet.PropBag = resources.GetString("DbGPayDet.PropBag")
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(430, 414)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(90, 28)
        Me.BtnExit.TabIndex = 0
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 407)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(946, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 448)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(946, 2)
        Me.GroupBox1.TabIndex = 77
        Me.GroupBox1.TabStop = False
        '
        'DbGFees
        '
        Me.DbGFees.AllowUpdate = False
        Me.DbGFees.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGFees.Caption = "Credit Card Fees "
        Me.DbGFees.CaptionHeight = 17
        Me.DbGFees.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGFees.ForeColor = System.Drawing.Color.Red
        Me.DbGFees.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGFees.Images.Add(CType(resources.GetObject("DbGFees.Images"), System.Drawing.Image))
        Me.DbGFees.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGFees.Location = New System.Drawing.Point(12, 456)
        Me.DbGFees.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGFees.Name = "DbGFees"
        Me.DbGFees.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGFees.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGFees.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGFees.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGFees.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGFees.RowHeight = 18
        Me.DbGFees.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGFees.Size = New System.Drawing.Size(906, 243)
        Me.DbGFees.TabIndex = 153
        Me.DbGFees.Text = "Invoice Receipts (Payments)"
        Me.DbGFees.UseCompatibleTextRendering = False
        Me.DbGFees.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGFees.PropBag = resources.GetString("DbGFees.PropBag")
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'VPayDet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(942, 714)
        Me.Controls.Add(Me.DbGFees)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DbGPayDet)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VPayDet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "View Payment Detail"
        CType(Me.DbGPayDet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
