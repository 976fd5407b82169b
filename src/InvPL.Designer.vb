<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvPL
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvPL))
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.BtnExit = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.LblInvoice = New System.Windows.Forms.Label
        Me.DbGInvPart = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.DbGInvLab = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGInvPart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGInvLab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 315)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1310, 3)
        Me.GbHorvRule.TabIndex = 77
        Me.GbHorvRule.TabStop = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(616, 625)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 26)
        Me.BtnExit.TabIndex = 2
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(1, 616)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1310, 3)
        Me.GroupBox1.TabIndex = 80
        Me.GroupBox1.TabStop = False
        '
        'LblInvoice
        '
        Me.LblInvoice.BackColor = System.Drawing.Color.LightGray
        Me.LblInvoice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvoice.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblInvoice.Location = New System.Drawing.Point(790, 625)
        Me.LblInvoice.Name = "LblInvoice"
        Me.LblInvoice.Size = New System.Drawing.Size(137, 24)
        Me.LblInvoice.TabIndex = 81
        Me.LblInvoice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DbGInvPart
        '
        Me.DbGInvPart.AllowUpdate = False
        Me.DbGInvPart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGInvPart.Caption = "Parts"
        Me.DbGInvPart.CaptionHeight = 17
        Me.DbGInvPart.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGInvPart.ForeColor = System.Drawing.Color.Red
        Me.DbGInvPart.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGInvPart.Images.Add(CType(resources.GetObject("DbGInvPart.Images"), System.Drawing.Image))
        Me.DbGInvPart.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGInvPart.Location = New System.Drawing.Point(3, 12)
        Me.DbGInvPart.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGInvPart.Name = "DbGInvPart"
        Me.DbGInvPart.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGInvPart.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGInvPart.PreviewInfo.ZoomFactor = 75
        Me.DbGInvPart.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGInvPart.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGInvPart.RowHeight = 18
        Me.DbGInvPart.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGInvPart.Size = New System.Drawing.Size(1298, 297)
        Me.DbGInvPart.TabIndex = 82
        Me.DbGInvPart.Text = "Parts"
        Me.DbGInvPart.UseCompatibleTextRendering = False
        Me.DbGInvPart.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGInvPart.PropBag = resources.GetString("DbGInvPart.PropBag")
        '
        'DbGInvLab
        '
        Me.DbGInvLab.AllowUpdate = False
        Me.DbGInvLab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGInvLab.Caption = "Labour"
        Me.DbGInvLab.CaptionHeight = 17
        Me.DbGInvLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGInvLab.ForeColor = System.Drawing.Color.Red
        Me.DbGInvLab.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGInvLab.Images.Add(CType(resources.GetObject("DbGInvLab.Images"), System.Drawing.Image))
        Me.DbGInvLab.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGInvLab.Location = New System.Drawing.Point(84, 324)
        Me.DbGInvLab.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGInvLab.Name = "DbGInvLab"
        Me.DbGInvLab.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGInvLab.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGInvLab.PreviewInfo.ZoomFactor = 75
        Me.DbGInvLab.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGInvLab.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGInvLab.RowHeight = 18
        Me.DbGInvLab.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGInvLab.Size = New System.Drawing.Size(1128, 275)
        Me.DbGInvLab.TabIndex = 83
        Me.DbGInvLab.Text = "Labour"
        Me.DbGInvLab.UseCompatibleTextRendering = False
        Me.DbGInvLab.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGInvLab.PropBag = resources.GetString("DbGInvLab.PropBag")
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'InvPL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1305, 658)
        Me.Controls.Add(Me.DbGInvLab)
        Me.Controls.Add(Me.DbGInvPart)
        Me.Controls.Add(Me.LblInvoice)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InvPL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoice Detail"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGInvPart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGInvLab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents LblInvoice As System.Windows.Forms.Label
    Friend WithEvents DbGInvPart As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents DbGInvLab As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
