<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewReceipt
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

    Friend WithEvents LblInvoice As System.Windows.Forms.Label
    Friend WithEvents DbGInvDet As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DbGFees As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnReceipt As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ViewReceipt))
        Me.BtnReceipt = New System.Windows.Forms.Button()
        Me.LblInvoice = New System.Windows.Forms.Label()
        Me.DbGInvDet = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DbGFees = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        CType(Me.DbGInvDet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnReceipt
        '
        Me.BtnReceipt.AccessibleDescription = ""
        Me.BtnReceipt.AccessibleName = ""
        Me.BtnReceipt.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnReceipt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnReceipt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnReceipt.Location = New System.Drawing.Point(404, 687)
        Me.BtnReceipt.Name = "BtnReceipt"
        Me.BtnReceipt.Size = New System.Drawing.Size(110, 28)
        Me.BtnReceipt.TabIndex = 1
        Me.BtnReceipt.Text = "&Print Receipt"
        Me.BtnReceipt.UseVisualStyleBackColor = False
        '
        'LblInvoice
        '
        Me.LblInvoice.BackColor = System.Drawing.Color.LightGray
        Me.LblInvoice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LblInvoice.Font = New System.Drawing.Font("Times New Roman", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvoice.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblInvoice.Location = New System.Drawing.Point(485, 9)
        Me.LblInvoice.Name = "LblInvoice"
        Me.LblInvoice.Size = New System.Drawing.Size(155, 28)
        Me.LblInvoice.TabIndex = 150
        Me.LblInvoice.Text = "Invoice Number"
        Me.LblInvoice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DbGInvDet
        '
        Me.DbGInvDet.AllowUpdate = False
        Me.DbGInvDet.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGInvDet.Caption = "Invoice Receipts (Payments)"
        Me.DbGInvDet.CaptionHeight = 17
        Me.DbGInvDet.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGInvDet.ForeColor = System.Drawing.Color.Red
        Me.DbGInvDet.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGInvDet.Images.Add(CType(resources.GetObject("DbGInvDet.Images"), System.Drawing.Image))
        Me.DbGInvDet.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGInvDet.Location = New System.Drawing.Point(3, 52)
        Me.DbGInvDet.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGInvDet.Name = "DbGInvDet"
        Me.DbGInvDet.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGInvDet.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGInvDet.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGInvDet.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGInvDet.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGInvDet.RowHeight = 18
        Me.DbGInvDet.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGInvDet.Size = New System.Drawing.Size(1147, 298)
        Me.DbGInvDet.TabIndex = 0
        Me.DbGInvDet.Text = "Invoice Receipts (Payments)"
        Me.DbGInvDet.UseCompatibleTextRendering = False
        Me.DbGInvDet.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGInvDet.PropBag = resources.GetString("DbGInvDet.PropBag")
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(642, 687)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(110, 28)
        Me.BtnExit.TabIndex = 2
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 679)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1155, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 356)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1155, 2)
        Me.GroupBox1.TabIndex = 151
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
        Me.DbGFees.Location = New System.Drawing.Point(136, 364)
        Me.DbGFees.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGFees.Name = "DbGFees"
        Me.DbGFees.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGFees.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGFees.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGFees.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGFees.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGFees.RowHeight = 18
        Me.DbGFees.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGFees.Size = New System.Drawing.Size(906, 298)
        Me.DbGFees.TabIndex = 152
        Me.DbGFees.Text = "Invoice Receipts (Payments)"
        Me.DbGFees.UseCompatibleTextRendering = False
        Me.DbGFees.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGFees.PropBag = resources.GetString("DbGFees.PropBag")
        '
        'ViewReceipt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1154, 727)
        Me.Controls.Add(Me.DbGFees)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblInvoice)
        Me.Controls.Add(Me.BtnReceipt)
        Me.Controls.Add(Me.DbGInvDet)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ViewReceipt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "View Invoice Receipts / Transactions"
        CType(Me.DbGInvDet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
