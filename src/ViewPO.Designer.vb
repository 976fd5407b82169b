<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewPO
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSelect As System.Windows.Forms.Button
    Friend WithEvents DbGVPO As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ViewPO))
        Me.BtnSelect = New System.Windows.Forms.Button()
        Me.DbGVPO = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.DbGVPO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnSelect
        '
        Me.BtnSelect.AccessibleDescription = ""
        Me.BtnSelect.AccessibleName = ""
        Me.BtnSelect.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSelect.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSelect.Location = New System.Drawing.Point(319, 388)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(100, 28)
        Me.BtnSelect.TabIndex = 1
        Me.BtnSelect.Text = "&Select P.O"
        Me.BtnSelect.UseVisualStyleBackColor = False
        '
        'DbGVPO
        '
        Me.DbGVPO.AllowUpdate = False
        Me.DbGVPO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGVPO.Caption = "Open Purchase Order (PO) List"
        Me.DbGVPO.CaptionHeight = 17
        Me.DbGVPO.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGVPO.ForeColor = System.Drawing.Color.Red
        Me.DbGVPO.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGVPO.Images.Add(CType(resources.GetObject("DbGVPO.Images"), System.Drawing.Image))
        Me.DbGVPO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGVPO.Location = New System.Drawing.Point(12, 12)
        Me.DbGVPO.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGVPO.Name = "DbGVPO"
        Me.DbGVPO.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGVPO.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGVPO.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGVPO.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGVPO.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGVPO.RowHeight = 18
        Me.DbGVPO.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGVPO.Size = New System.Drawing.Size(1231, 360)
        Me.DbGVPO.TabIndex = 0
        Me.DbGVPO.Text = "Open Purchase Order (PO) List"
        Me.DbGVPO.UseCompatibleTextRendering = False
        Me.DbGVPO.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGVPO.PropBag = resources.GetString("DbGVPO.PropBag")
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(817, 388)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(100, 28)
        Me.BtnBrowse.TabIndex = 3
        Me.BtnBrowse.Text = "&View All"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(536, 388)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 28)
        Me.BtnExit.TabIndex = 2
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 380)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1253, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'ViewPO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(1249, 424)
        Me.Controls.Add(Me.DbGVPO)
        Me.Controls.Add(Me.BtnSelect)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ViewPO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Open Purchase Orders"
        CType(Me.DbGVPO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
