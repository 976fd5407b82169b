<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPayType
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkCharge_AR As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPay_AP As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgGst_AR As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgPST_AR As System.Windows.Forms.CheckBox
    Friend WithEvents C1NFeePer_AR As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents C1NFeePer_AP As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkChgPst_AP As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgGst_AP As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPayType))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ChkReqNumber = New System.Windows.Forms.CheckBox
        Me.TxtDescription = New System.Windows.Forms.TextBox
        Me.TxtPayType = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.BtnSave = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DbGPType = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.BtnEdit = New System.Windows.Forms.Button
        Me.BtnBrowse = New System.Windows.Forms.Button
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.BtnExit = New System.Windows.Forms.Button
        Me.BtnAdd = New System.Windows.Forms.Button
        Me.BtnDel = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ChkCharge_AR = New System.Windows.Forms.CheckBox
        Me.ChkPay_AP = New System.Windows.Forms.CheckBox
        Me.ChkChgGst_AR = New System.Windows.Forms.CheckBox
        Me.ChkChgPST_AR = New System.Windows.Forms.CheckBox
        Me.C1NFeePer_AR = New C1.Win.C1Input.C1NumericEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.C1NFeePer_AP = New C1.Win.C1Input.C1NumericEdit
        Me.ChkChgPst_AP = New System.Windows.Forms.CheckBox
        Me.ChkChgGst_AP = New System.Windows.Forms.CheckBox
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGPType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFeePer_AR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFeePer_AP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkReqNumber
        '
        Me.ChkReqNumber.AutoSize = True
        Me.ChkReqNumber.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkReqNumber.Location = New System.Drawing.Point(118, 505)
        Me.ChkReqNumber.Name = "ChkReqNumber"
        Me.ChkReqNumber.Size = New System.Drawing.Size(251, 19)
        Me.ChkReqNumber.TabIndex = 8
        Me.ChkReqNumber.Text = "Card # - Allow Storage of Card Numbers"
        Me.ChkReqNumber.UseVisualStyleBackColor = True
        '
        'TxtDescription
        '
        Me.TxtDescription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDescription.Location = New System.Drawing.Point(118, 469)
        Me.TxtDescription.MaxLength = 40
        Me.TxtDescription.Name = "TxtDescription"
        Me.TxtDescription.Size = New System.Drawing.Size(368, 21)
        Me.TxtDescription.TabIndex = 7
        Me.TxtDescription.Tag = "DESCRIPTION"
        '
        'TxtPayType
        '
        Me.TxtPayType.BackColor = System.Drawing.Color.White
        Me.TxtPayType.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPayType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPayType.Location = New System.Drawing.Point(118, 443)
        Me.TxtPayType.MaxLength = 20
        Me.TxtPayType.Name = "TxtPayType"
        Me.TxtPayType.Size = New System.Drawing.Size(224, 21)
        Me.TxtPayType.TabIndex = 6
        Me.TxtPayType.Tag = "PAYTYPE"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 469)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 18)
        Me.Label1.TabIndex = 160
        Me.Label1.Text = "Description:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 443)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 18)
        Me.Label2.TabIndex = 159
        Me.Label2.Text = "Payment Type:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(501, 646)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(80, 28)
        Me.BtnSave.TabIndex = 17
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(501, 687)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(80, 28)
        Me.BtnCancel.TabIndex = 18
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 423)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(594, 2)
        Me.GroupBox1.TabIndex = 158
        Me.GroupBox1.TabStop = False
        '
        'DbGPType
        '
        Me.DbGPType.AllowUpdate = False
        Me.DbGPType.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPType.Caption = "Payment Type List"
        Me.DbGPType.CaptionHeight = 17
        Me.DbGPType.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPType.ForeColor = System.Drawing.Color.Red
        Me.DbGPType.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPType.Images.Add(CType(resources.GetObject("DbGPType.Images"), System.Drawing.Image))
        Me.DbGPType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGPType.Location = New System.Drawing.Point(6, 14)
        Me.DbGPType.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGPType.Name = "DbGPType"
        Me.DbGPType.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPType.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPType.PreviewInfo.ZoomFactor = 75
        Me.DbGPType.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGPType.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPType.RowHeight = 18
        Me.DbGPType.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPType.Size = New System.Drawing.Size(579, 351)
        Me.DbGPType.TabIndex = 0
        Me.DbGPType.Text = "Payment Type List"
        Me.DbGPType.UseCompatibleTextRendering = False
        Me.DbGPType.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGPType.PropBag = resources.GetString("DbGPType.PropBag")
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(41, 389)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(75, 28)
        Me.BtnEdit.TabIndex = 1
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(471, 389)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(75, 28)
        Me.BtnBrowse.TabIndex = 5
        Me.BtnBrowse.Text = "&View All"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 375)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(594, 2)
        Me.GbHorvRule.TabIndex = 157
        Me.GbHorvRule.TabStop = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(368, 389)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(75, 28)
        Me.BtnExit.TabIndex = 4
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(145, 389)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(75, 28)
        Me.BtnAdd.TabIndex = 2
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'BtnDel
        '
        Me.BtnDel.AccessibleDescription = ""
        Me.BtnDel.AccessibleName = ""
        Me.BtnDel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDel.Location = New System.Drawing.Point(256, 389)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(75, 28)
        Me.BtnDel.TabIndex = 3
        Me.BtnDel.Text = "&Delete"
        Me.BtnDel.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 530)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(594, 2)
        Me.GroupBox2.TabIndex = 161
        Me.GroupBox2.TabStop = False
        '
        'ChkCharge_AR
        '
        Me.ChkCharge_AR.AutoSize = True
        Me.ChkCharge_AR.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkCharge_AR.Location = New System.Drawing.Point(171, 538)
        Me.ChkCharge_AR.Name = "ChkCharge_AR"
        Me.ChkCharge_AR.Size = New System.Drawing.Size(315, 19)
        Me.ChkCharge_AR.TabIndex = 9
        Me.ChkCharge_AR.Text = "Charge Credit Card Processing Fee (A/R - Receipts)"
        Me.ChkCharge_AR.UseVisualStyleBackColor = True
        '
        'ChkPay_AP
        '
        Me.ChkPay_AP.AutoSize = True
        Me.ChkPay_AP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkPay_AP.Location = New System.Drawing.Point(171, 646)
        Me.ChkPay_AP.Name = "ChkPay_AP"
        Me.ChkPay_AP.Size = New System.Drawing.Size(294, 19)
        Me.ChkPay_AP.TabIndex = 13
        Me.ChkPay_AP.Text = "Pay Credit Card Processing Fee (A/P -Payables)"
        Me.ChkPay_AP.UseVisualStyleBackColor = True
        '
        'ChkChgGst_AR
        '
        Me.ChkChgGst_AR.AutoSize = True
        Me.ChkChgGst_AR.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgGst_AR.Location = New System.Drawing.Point(171, 563)
        Me.ChkChgGst_AR.Name = "ChkChgGst_AR"
        Me.ChkChgGst_AR.Size = New System.Drawing.Size(201, 19)
        Me.ChkChgGst_AR.TabIndex = 10
        Me.ChkChgGst_AR.Text = "Charge GST on Processing Fee"
        Me.ChkChgGst_AR.UseVisualStyleBackColor = True
        '
        'ChkChgPST_AR
        '
        Me.ChkChgPST_AR.AutoSize = True
        Me.ChkChgPST_AR.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgPST_AR.Location = New System.Drawing.Point(171, 588)
        Me.ChkChgPST_AR.Name = "ChkChgPST_AR"
        Me.ChkChgPST_AR.Size = New System.Drawing.Size(201, 19)
        Me.ChkChgPST_AR.TabIndex = 11
        Me.ChkChgPST_AR.Text = "Charge PST on Processing Fee"
        Me.ChkChgPST_AR.UseVisualStyleBackColor = True
        '
        'C1NFeePer_AR
        '
        Me.C1NFeePer_AR.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NFeePer_AR.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NFeePer_AR.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFeePer_AR.Location = New System.Drawing.Point(421, 613)
        Me.C1NFeePer_AR.Name = "C1NFeePer_AR"
        Me.C1NFeePer_AR.Size = New System.Drawing.Size(111, 19)
        Me.C1NFeePer_AR.TabIndex = 12
        Me.C1NFeePer_AR.Tag = "FEEPER_AR"
        Me.C1NFeePer_AR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFeePer_AR.Value = CType(0, Decimal)
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(116, 613)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(303, 18)
        Me.Label3.TabIndex = 174
        Me.Label3.Text = "Credit Card Processing Fee % on Receipts:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 638)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(594, 2)
        Me.GroupBox3.TabIndex = 175
        Me.GroupBox3.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(28, 561)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 21)
        Me.Label4.TabIndex = 176
        Me.Label4.Text = "A/R - Receipts"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(26, 669)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 21)
        Me.Label5.TabIndex = 181
        Me.Label5.Text = "A/P - Payables"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(116, 721)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(303, 18)
        Me.Label6.TabIndex = 180
        Me.Label6.Text = "Credit Card Processing Fee % on Payables:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NFeePer_AP
        '
        Me.C1NFeePer_AP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NFeePer_AP.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NFeePer_AP.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFeePer_AP.Location = New System.Drawing.Point(421, 721)
        Me.C1NFeePer_AP.Name = "C1NFeePer_AP"
        Me.C1NFeePer_AP.Size = New System.Drawing.Size(111, 19)
        Me.C1NFeePer_AP.TabIndex = 16
        Me.C1NFeePer_AP.Tag = "FEEPER_AP"
        Me.C1NFeePer_AP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFeePer_AP.Value = CType(0, Decimal)
        '
        'ChkChgPst_AP
        '
        Me.ChkChgPst_AP.AutoSize = True
        Me.ChkChgPst_AP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgPst_AP.Location = New System.Drawing.Point(171, 696)
        Me.ChkChgPst_AP.Name = "ChkChgPst_AP"
        Me.ChkChgPst_AP.Size = New System.Drawing.Size(181, 19)
        Me.ChkChgPst_AP.TabIndex = 15
        Me.ChkChgPst_AP.Text = "Pay PST on Processing Fee"
        Me.ChkChgPst_AP.UseVisualStyleBackColor = True
        '
        'ChkChgGst_AP
        '
        Me.ChkChgGst_AP.AutoSize = True
        Me.ChkChgGst_AP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgGst_AP.Location = New System.Drawing.Point(171, 671)
        Me.ChkChgGst_AP.Name = "ChkChgGst_AP"
        Me.ChkChgGst_AP.Size = New System.Drawing.Size(181, 19)
        Me.ChkChgGst_AP.TabIndex = 14
        Me.ChkChgGst_AP.Text = "Pay GST on Processing Fee"
        Me.ChkChgGst_AP.UseVisualStyleBackColor = True
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'FrmPayType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(593, 757)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.C1NFeePer_AP)
        Me.Controls.Add(Me.ChkChgPst_AP)
        Me.Controls.Add(Me.ChkChgGst_AP)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.C1NFeePer_AR)
        Me.Controls.Add(Me.ChkChgPST_AR)
        Me.Controls.Add(Me.ChkChgGst_AR)
        Me.Controls.Add(Me.ChkPay_AP)
        Me.Controls.Add(Me.ChkCharge_AR)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ChkReqNumber)
        Me.Controls.Add(Me.TxtDescription)
        Me.Controls.Add(Me.TxtPayType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DbGPType)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnDel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmPayType"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payment Type Maintenance"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGPType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFeePer_AR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFeePer_AP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ChkReqNumber As System.Windows.Forms.CheckBox
    Friend WithEvents TxtDescription As System.Windows.Forms.TextBox
    Friend WithEvents TxtPayType As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DbGPType As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
End Class
