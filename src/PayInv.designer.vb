Imports C1.C1Report
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Editor
Imports C1.Win.C1SpellChecker
Imports C1.Win.C1Document
Imports C1.Win.C1Input
Imports C1.Win.C1List
Imports C1.Win.FlexViewer
Imports C1.Win.FlexReport
Imports C1.Win.FlexReportDesigner
Imports C1.Win.C1Sizer

Partial Public Class PayInv
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PayInv))
        Me.Label14 = New System.Windows.Forms.Label
        Me.TxtPaidBy = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TxtCustName = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox
        Me.BtnDistribute = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.C1NDep = New C1.Win.C1Input.C1NumericEdit
        Me.Label9 = New System.Windows.Forms.Label
        Me.C1NDepInc = New C1.Win.C1Input.C1NumericEdit
        Me.ChkBadDebt = New System.Windows.Forms.CheckBox
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.LblApplied = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.LblApply = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.LblOwe = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtNotes = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.C1NAmount = New C1.Win.C1Input.C1NumericEdit
        Me.C1DTransDate = New C1.Win.C1Input.C1DateEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.C1DChequeDate = New C1.Win.C1Input.C1DateEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.CmbPayType = New System.Windows.Forms.ComboBox
        Me.DbGPay = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.TxtCheqNo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.BtnExit = New System.Windows.Forms.Button
        Me.BtnPost = New System.Windows.Forms.Button
        Me.BtnPayOne = New System.Windows.Forms.Button
        Me.BtnPayAll = New System.Windows.Forms.Button
        Me.TxtSchCustCode = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.CmbYear = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.CmbMonth = New System.Windows.Forms.ComboBox
        Me.TxtCCNumber = New System.Windows.Forms.TextBox
        Me.BtnCard = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.C1CCardList = New C1.Win.C1List.C1Combo
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.BtnRecHist = New System.Windows.Forms.Button
        Me.LblTot = New System.Windows.Forms.Label
        Me.TdbCVV = New C1.Win.C1Input.C1TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.ChkChgPST_AR = New System.Windows.Forms.CheckBox
        Me.ChkChgGst_AR = New System.Windows.Forms.CheckBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.C1NFeePer = New C1.Win.C1Input.C1NumericEdit
        Me.Label21 = New System.Windows.Forms.Label
        Me.C1NFeeAmount = New C1.Win.C1Input.C1NumericEdit
        Me.LblGst = New System.Windows.Forms.Label
        Me.C1NGST = New C1.Win.C1Input.C1NumericEdit
        Me.C1NPst = New C1.Win.C1Input.C1NumericEdit
        Me.LblPst = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.C1NFeeTotal = New C1.Win.C1Input.C1NumericEdit
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.C1NTotalPay = New C1.Win.C1Input.C1NumericEdit
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NDep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NDepInc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DTransDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DChequeDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGPay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CCardList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbCVV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFeePer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFeeAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFeeTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTotalPay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(7, 256)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(135, 18)
        Me.Label14.TabIndex = 108
        Me.Label14.Text = "Paid By:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPaidBy
        '
        Me.TxtPaidBy.BackColor = System.Drawing.Color.White
        Me.TxtPaidBy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtPaidBy.ForeColor = System.Drawing.Color.Black
        Me.TxtPaidBy.Location = New System.Drawing.Point(142, 256)
        Me.TxtPaidBy.MaxLength = 50
        Me.TxtPaidBy.Multiline = True
        Me.TxtPaidBy.Name = "TxtPaidBy"
        Me.TxtPaidBy.Size = New System.Drawing.Size(523, 20)
        Me.TxtPaidBy.TabIndex = 17
        Me.TxtPaidBy.Tag = "PAIDBY"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(625, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(128, 18)
        Me.Label13.TabIndex = 106
        Me.Label13.Text = "Telephone #:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCustName
        '
        Me.TxtCustName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCustName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCustName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtCustName.Location = New System.Drawing.Point(142, 12)
        Me.TxtCustName.MaxLength = 50
        Me.TxtCustName.Name = "TxtCustName"
        Me.TxtCustName.Size = New System.Drawing.Size(460, 21)
        Me.TxtCustName.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(7, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(135, 18)
        Me.Label12.TabIndex = 104
        Me.Label12.Text = "Customer Name:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbPhone
        '
        Me.TdbPhone.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.EmptyAsNull = False
        Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbPhone.EmptyAsNull = True
        Me.TdbPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TdbPhone.Location = New System.Drawing.Point(754, 12)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.PreValidation.Inherit = CType(193, C1.Win.C1Input.PreValidationInheritFlags)
        Me.TdbPhone.Size = New System.Drawing.Size(145, 19)
        Me.TdbPhone.TabIndex = 1
        Me.TdbPhone.Tag = Nothing
        '
        'BtnDistribute
        '
        Me.BtnDistribute.AccessibleDescription = ""
        Me.BtnDistribute.AccessibleName = ""
        Me.BtnDistribute.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDistribute.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDistribute.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDistribute.Location = New System.Drawing.Point(219, 430)
        Me.BtnDistribute.Name = "BtnDistribute"
        Me.BtnDistribute.Size = New System.Drawing.Size(125, 27)
        Me.BtnDistribute.TabIndex = 26
        Me.BtnDistribute.Text = "&Distribute Payment"
        Me.BtnDistribute.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 466)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1012, 2)
        Me.GroupBox1.TabIndex = 102
        Me.GroupBox1.TabStop = False
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(569, 209)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(192, 18)
        Me.Label11.TabIndex = 101
        Me.Label11.Text = "Include Pre-Payment/Deposit:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NDep
        '
        Me.C1NDep.BackColor = System.Drawing.Color.White
        Me.C1NDep.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NDep.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NDep.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NDep.Location = New System.Drawing.Point(762, 209)
        Me.C1NDep.Name = "C1NDep"
        Me.C1NDep.Size = New System.Drawing.Size(164, 19)
        Me.C1NDep.TabIndex = 15
        Me.C1NDep.Tag = Nothing
        Me.C1NDep.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NDep.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(569, 185)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(192, 18)
        Me.Label9.TabIndex = 99
        Me.Label9.Text = "Pre-Payment (Deposit) on File:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NDepInc
        '
        Me.C1NDepInc.BackColor = System.Drawing.Color.White
        Me.C1NDepInc.Enabled = False
        Me.C1NDepInc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NDepInc.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NDepInc.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NDepInc.Location = New System.Drawing.Point(762, 185)
        Me.C1NDepInc.Name = "C1NDepInc"
        Me.C1NDepInc.Size = New System.Drawing.Size(164, 19)
        Me.C1NDepInc.TabIndex = 14
        Me.C1NDepInc.Tag = Nothing
        Me.C1NDepInc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NDepInc.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'ChkBadDebt
        '
        Me.ChkBadDebt.Checked = True
        Me.ChkBadDebt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkBadDebt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkBadDebt.Location = New System.Drawing.Point(754, 34)
        Me.ChkBadDebt.Name = "ChkBadDebt"
        Me.ChkBadDebt.Size = New System.Drawing.Size(172, 18)
        Me.ChkBadDebt.TabIndex = 3
        Me.ChkBadDebt.Text = "Include Bad Debt Invoices"
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(27, 749)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(94, 27)
        Me.BtnCancel.TabIndex = 33
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'LblApplied
        '
        Me.LblApplied.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblApplied.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblApplied.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblApplied.ForeColor = System.Drawing.Color.Black
        Me.LblApplied.Location = New System.Drawing.Point(563, 474)
        Me.LblApplied.Name = "LblApplied"
        Me.LblApplied.Size = New System.Drawing.Size(224, 20)
        Me.LblApplied.TabIndex = 96
        Me.LblApplied.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(484, 474)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 20)
        Me.Label10.TabIndex = 95
        Me.Label10.Text = "Applied:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblApply
        '
        Me.LblApply.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblApply.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblApply.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblApply.ForeColor = System.Drawing.Color.Black
        Me.LblApply.Location = New System.Drawing.Point(255, 474)
        Me.LblApply.Name = "LblApply"
        Me.LblApply.Size = New System.Drawing.Size(188, 20)
        Me.LblApply.TabIndex = 94
        Me.LblApply.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(123, 474)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(132, 20)
        Me.Label8.TabIndex = 93
        Me.Label8.Text = "To Apply:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOwe
        '
        Me.LblOwe.BackColor = System.Drawing.Color.LightGray
        Me.LblOwe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOwe.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOwe.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblOwe.Location = New System.Drawing.Point(430, 69)
        Me.LblOwe.Name = "LblOwe"
        Me.LblOwe.Size = New System.Drawing.Size(477, 20)
        Me.LblOwe.TabIndex = 92
        Me.LblOwe.Text = "Total Outstanding:"
        Me.LblOwe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(7, 234)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 18)
        Me.Label7.TabIndex = 91
        Me.Label7.Text = "Notes:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNotes
        '
        Me.TxtNotes.BackColor = System.Drawing.Color.White
        Me.TxtNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtNotes.ForeColor = System.Drawing.Color.Black
        Me.TxtNotes.Location = New System.Drawing.Point(142, 234)
        Me.TxtNotes.MaxLength = 60
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.Size = New System.Drawing.Size(740, 20)
        Me.TxtNotes.TabIndex = 16
        Me.TxtNotes.Tag = "DESCRIPT"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(7, 209)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(135, 18)
        Me.Label6.TabIndex = 89
        Me.Label6.Text = "Payment Amount:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NAmount
        '
        Me.C1NAmount.BackColor = System.Drawing.Color.White
        Me.C1NAmount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NAmount.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NAmount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NAmount.Location = New System.Drawing.Point(142, 209)
        Me.C1NAmount.Name = "C1NAmount"
        Me.C1NAmount.Size = New System.Drawing.Size(168, 19)
        Me.C1NAmount.TabIndex = 13
        Me.C1NAmount.Tag = "AMOUNT"
        Me.C1NAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'C1DTransDate
        '
        Me.C1DTransDate.BackColor = System.Drawing.Color.White
        Me.C1DTransDate.Calendar.DayNameLength = 1
        Me.C1DTransDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DTransDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DTransDate.EmptyAsNull = True
        Me.C1DTransDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DTransDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DTransDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DTransDate.Location = New System.Drawing.Point(430, 185)
        Me.C1DTransDate.Name = "C1DTransDate"
        Me.C1DTransDate.Size = New System.Drawing.Size(132, 19)
        Me.C1DTransDate.TabIndex = 12
        Me.C1DTransDate.Tag = "TRANSDATE"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(7, 185)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 18)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "Cheque Date:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(7, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 20)
        Me.Label4.TabIndex = 85
        Me.Label4.Text = "Cheque / Ref. #:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DChequeDate
        '
        Me.C1DChequeDate.BackColor = System.Drawing.Color.White
        Me.C1DChequeDate.Calendar.DayNameLength = 1
        Me.C1DChequeDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DChequeDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DChequeDate.EmptyAsNull = True
        Me.C1DChequeDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DChequeDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DChequeDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DChequeDate.Location = New System.Drawing.Point(142, 185)
        Me.C1DChequeDate.Name = "C1DChequeDate"
        Me.C1DChequeDate.Size = New System.Drawing.Size(124, 19)
        Me.C1DChequeDate.TabIndex = 11
        Me.C1DChequeDate.Tag = "CHEQUEDATE"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(7, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(135, 18)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "Payment Type:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbPayType
        '
        Me.CmbPayType.BackColor = System.Drawing.Color.White
        Me.CmbPayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPayType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmbPayType.Location = New System.Drawing.Point(142, 69)
        Me.CmbPayType.Name = "CmbPayType"
        Me.CmbPayType.Size = New System.Drawing.Size(276, 23)
        Me.CmbPayType.TabIndex = 4
        '
        'DbGPay
        '
        Me.DbGPay.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPay.Caption = "Outstanding Invoices"
        Me.DbGPay.CaptionHeight = 17
        Me.DbGPay.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPay.ForeColor = System.Drawing.Color.Red
        Me.DbGPay.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPay.Images.Add(CType(resources.GetObject("DbGPay.Images"), System.Drawing.Image))
        Me.DbGPay.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGPay.Location = New System.Drawing.Point(195, 515)
        Me.DbGPay.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightCell
        Me.DbGPay.Name = "DbGPay"
        Me.DbGPay.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPay.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPay.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGPay.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGPay.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPay.RowHeight = 18
        Me.DbGPay.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPay.Size = New System.Drawing.Size(689, 328)
        Me.DbGPay.TabIndex = 29
        Me.DbGPay.Text = "Outstanding Invoices"
        Me.DbGPay.UseCompatibleTextRendering = False
        Me.DbGPay.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGPay.PropBag = resources.GetString("DbGPay.PropBag")
        '
        'TxtCheqNo
        '
        Me.TxtCheqNo.BackColor = System.Drawing.Color.White
        Me.TxtCheqNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtCheqNo.Location = New System.Drawing.Point(142, 98)
        Me.TxtCheqNo.MaxLength = 20
        Me.TxtCheqNo.Name = "TxtCheqNo"
        Me.TxtCheqNo.Size = New System.Drawing.Size(222, 21)
        Me.TxtCheqNo.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(300, 185)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 18)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "Transaction Date:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(451, 430)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(125, 27)
        Me.BtnExit.TabIndex = 27
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnPost
        '
        Me.BtnPost.AccessibleDescription = ""
        Me.BtnPost.AccessibleName = ""
        Me.BtnPost.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPost.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPost.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPost.Location = New System.Drawing.Point(27, 668)
        Me.BtnPost.Name = "BtnPost"
        Me.BtnPost.Size = New System.Drawing.Size(94, 27)
        Me.BtnPost.TabIndex = 32
        Me.BtnPost.Text = "Pos&t"
        Me.BtnPost.UseVisualStyleBackColor = False
        '
        'BtnPayOne
        '
        Me.BtnPayOne.AccessibleDescription = ""
        Me.BtnPayOne.AccessibleName = ""
        Me.BtnPayOne.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPayOne.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPayOne.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPayOne.Location = New System.Drawing.Point(27, 536)
        Me.BtnPayOne.Name = "BtnPayOne"
        Me.BtnPayOne.Size = New System.Drawing.Size(94, 27)
        Me.BtnPayOne.TabIndex = 30
        Me.BtnPayOne.Text = "&Pay Selected"
        Me.BtnPayOne.UseVisualStyleBackColor = False
        '
        'BtnPayAll
        '
        Me.BtnPayAll.AccessibleDescription = ""
        Me.BtnPayAll.AccessibleName = ""
        Me.BtnPayAll.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPayAll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPayAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPayAll.Location = New System.Drawing.Point(27, 600)
        Me.BtnPayAll.Name = "BtnPayAll"
        Me.BtnPayAll.Size = New System.Drawing.Size(94, 27)
        Me.BtnPayAll.TabIndex = 31
        Me.BtnPayAll.Text = "Pay &All"
        Me.BtnPayAll.UseVisualStyleBackColor = False
        '
        'TxtSchCustCode
        '
        Me.TxtSchCustCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSchCustCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSchCustCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtSchCustCode.Location = New System.Drawing.Point(142, 34)
        Me.TxtSchCustCode.MaxLength = 20
        Me.TxtSchCustCode.Name = "TxtSchCustCode"
        Me.TxtSchCustCode.Size = New System.Drawing.Size(208, 21)
        Me.TxtSchCustCode.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(7, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 18)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 506)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1012, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 60)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1012, 2)
        Me.GroupBox2.TabIndex = 109
        Me.GroupBox2.TabStop = False
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(607, 124)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(135, 18)
        Me.Label15.TabIndex = 149
        Me.Label15.Text = "Card Number:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.Location = New System.Drawing.Point(230, 151)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 18)
        Me.Label16.TabIndex = 148
        Me.Label16.Text = "Expiry Date: YYYY:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbYear
        '
        Me.CmbYear.BackColor = System.Drawing.Color.White
        Me.CmbYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbYear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmbYear.Location = New System.Drawing.Point(350, 148)
        Me.CmbYear.Name = "CmbYear"
        Me.CmbYear.Size = New System.Drawing.Size(93, 23)
        Me.CmbYear.TabIndex = 9
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label17.Location = New System.Drawing.Point(22, 151)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 18)
        Me.Label17.TabIndex = 147
        Me.Label17.Text = "Expiry Date: MM:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbMonth
        '
        Me.CmbMonth.BackColor = System.Drawing.Color.White
        Me.CmbMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMonth.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmbMonth.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.CmbMonth.Location = New System.Drawing.Point(142, 148)
        Me.CmbMonth.Name = "CmbMonth"
        Me.CmbMonth.Size = New System.Drawing.Size(63, 23)
        Me.CmbMonth.TabIndex = 8
        '
        'TxtCCNumber
        '
        Me.TxtCCNumber.BackColor = System.Drawing.Color.White
        Me.TxtCCNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCCNumber.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtCCNumber.ForeColor = System.Drawing.Color.Black
        Me.TxtCCNumber.Location = New System.Drawing.Point(742, 124)
        Me.TxtCCNumber.MaxLength = 20
        Me.TxtCCNumber.Multiline = True
        Me.TxtCCNumber.Name = "TxtCCNumber"
        Me.TxtCCNumber.Size = New System.Drawing.Size(257, 20)
        Me.TxtCCNumber.TabIndex = 7
        Me.TxtCCNumber.Tag = "CCNUMBER"
        '
        'BtnCard
        '
        Me.BtnCard.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCard.Location = New System.Drawing.Point(502, 124)
        Me.BtnCard.Name = "BtnCard"
        Me.BtnCard.Size = New System.Drawing.Size(92, 22)
        Me.BtnCard.TabIndex = 110
        Me.BtnCard.Text = "&Add Card #"
        Me.BtnCard.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.Location = New System.Drawing.Point(7, 124)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(135, 18)
        Me.Label18.TabIndex = 145
        Me.Label18.Text = "Customer Cards List:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1CCardList
        '
        Me.C1CCardList.Caption = ""
        Me.C1CCardList.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.C1CCardList.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.C1CCardList.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.C1CCardList.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.C1CCardList.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1CCardList.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1CCardList.Images.Add(CType(resources.GetObject("C1CCardList.Images"), System.Drawing.Image))
        Me.C1CCardList.Location = New System.Drawing.Point(142, 124)
        Me.C1CCardList.MatchEntryTimeout = CType(2000, Long)
        Me.C1CCardList.MaxDropDownItems = CType(5, Short)
        Me.C1CCardList.MaxLength = 32767
        Me.C1CCardList.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1CCardList.Name = "C1CCardList"
        Me.C1CCardList.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1CCardList.Size = New System.Drawing.Size(348, 21)
        Me.C1CCardList.TabIndex = 6
        Me.C1CCardList.PropBag = resources.GetString("C1CCardList.PropBag")
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(144, 506)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(2, 350)
        Me.GroupBox3.TabIndex = 150
        Me.GroupBox3.TabStop = False
        '
        'BtnRecHist
        '
        Me.BtnRecHist.AccessibleDescription = ""
        Me.BtnRecHist.AccessibleName = ""
        Me.BtnRecHist.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnRecHist.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnRecHist.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnRecHist.Location = New System.Drawing.Point(693, 430)
        Me.BtnRecHist.Name = "BtnRecHist"
        Me.BtnRecHist.Size = New System.Drawing.Size(150, 27)
        Me.BtnRecHist.TabIndex = 28
        Me.BtnRecHist.Text = "&View Payment History"
        Me.BtnRecHist.UseVisualStyleBackColor = False
        '
        'LblTot
        '
        Me.LblTot.AutoSize = True
        Me.LblTot.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblTot.Location = New System.Drawing.Point(22, 404)
        Me.LblTot.Name = "LblTot"
        Me.LblTot.Size = New System.Drawing.Size(0, 15)
        Me.LblTot.TabIndex = 151
        '
        'TdbCVV
        '
        Me.TdbCVV.BackColor = System.Drawing.Color.White
        Me.TdbCVV.DisplayFormat.CustomFormat = "9999"
        Me.TdbCVV.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbCVV.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbCVV.EditFormat.CustomFormat = "9999"
        Me.TdbCVV.EditFormat.Inherit = CType(474, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbCVV.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbCVV.Location = New System.Drawing.Point(742, 151)
        Me.TdbCVV.Name = "TdbCVV"
        Me.TdbCVV.Size = New System.Drawing.Size(85, 19)
        Me.TdbCVV.TabIndex = 10
        Me.TdbCVV.Tag = "CVV"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.Location = New System.Drawing.Point(532, 151)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(209, 18)
        Me.Label19.TabIndex = 153
        Me.Label19.Text = "CVV - Card Verification Value:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(-2, 422)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1012, 2)
        Me.GroupBox4.TabIndex = 154
        Me.GroupBox4.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(0, 177)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(944, 2)
        Me.GroupBox5.TabIndex = 155
        Me.GroupBox5.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Gray
        Me.GroupBox6.Location = New System.Drawing.Point(0, 286)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1012, 2)
        Me.GroupBox6.TabIndex = 156
        Me.GroupBox6.TabStop = False
        '
        'ChkChgPST_AR
        '
        Me.ChkChgPST_AR.AutoSize = True
        Me.ChkChgPST_AR.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgPST_AR.Location = New System.Drawing.Point(289, 344)
        Me.ChkChgPST_AR.Name = "ChkChgPST_AR"
        Me.ChkChgPST_AR.Size = New System.Drawing.Size(201, 19)
        Me.ChkChgPST_AR.TabIndex = 20
        Me.ChkChgPST_AR.Text = "Charge PST on Processing Fee"
        Me.ChkChgPST_AR.UseVisualStyleBackColor = True
        '
        'ChkChgGst_AR
        '
        Me.ChkChgGst_AR.AutoSize = True
        Me.ChkChgGst_AR.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgGst_AR.Location = New System.Drawing.Point(289, 319)
        Me.ChkChgGst_AR.Name = "ChkChgGst_AR"
        Me.ChkChgGst_AR.Size = New System.Drawing.Size(201, 19)
        Me.ChkChgGst_AR.TabIndex = 19
        Me.ChkChgGst_AR.Text = "Charge GST on Processing Fee"
        Me.ChkChgGst_AR.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(94, 294)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(193, 18)
        Me.Label20.TabIndex = 176
        Me.Label20.Text = "Credit Card Processing Fee %:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NFeePer
        '
        Me.C1NFeePer.BackColor = System.Drawing.Color.White
        Me.C1NFeePer.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.C1NFeePer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NFeePer.FormatType = C1.Win.C1Input.FormatTypeEnum.PercentFull
        Me.C1NFeePer.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFeePer.Location = New System.Drawing.Point(289, 294)
        Me.C1NFeePer.Name = "C1NFeePer"
        Me.C1NFeePer.Size = New System.Drawing.Size(111, 19)
        Me.C1NFeePer.TabIndex = 18
        Me.C1NFeePer.Tag = "FEEPER"
        Me.C1NFeePer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFeePer.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.Location = New System.Drawing.Point(642, 294)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(188, 18)
        Me.Label21.TabIndex = 178
        Me.Label21.Text = "Processing Fee Amount:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NFeeAmount
        '
        Me.C1NFeeAmount.BackColor = System.Drawing.Color.White
        Me.C1NFeeAmount.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NFeeAmount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NFeeAmount.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NFeeAmount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFeeAmount.Location = New System.Drawing.Point(832, 294)
        Me.C1NFeeAmount.Name = "C1NFeeAmount"
        Me.C1NFeeAmount.ReadOnly = True
        Me.C1NFeeAmount.Size = New System.Drawing.Size(152, 19)
        Me.C1NFeeAmount.TabIndex = 21
        Me.C1NFeeAmount.Tag = "FEEAMOUNT"
        Me.C1NFeeAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFeeAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'LblGst
        '
        Me.LblGst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGst.Location = New System.Drawing.Point(604, 319)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(225, 18)
        Me.LblGst.TabIndex = 196
        Me.LblGst.Text = "GST:"
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NGST
        '
        Me.C1NGST.BackColor = System.Drawing.Color.White
        Me.C1NGST.DataType = GetType(Double)
        Me.C1NGST.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NGST.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NGST.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NGST.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NGST.Location = New System.Drawing.Point(832, 319)
        Me.C1NGST.Name = "C1NGST"
        Me.C1NGST.ReadOnly = True
        Me.C1NGST.Size = New System.Drawing.Size(152, 19)
        Me.C1NGST.TabIndex = 22
        Me.C1NGST.Tag = "GST"
        Me.C1NGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NGST.Value = 0.0R
        '
        'C1NPst
        '
        Me.C1NPst.BackColor = System.Drawing.Color.White
        Me.C1NPst.DataType = GetType(Double)
        Me.C1NPst.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NPst.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPst.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPst.Location = New System.Drawing.Point(832, 344)
        Me.C1NPst.Name = "C1NPst"
        Me.C1NPst.ReadOnly = True
        Me.C1NPst.Size = New System.Drawing.Size(152, 19)
        Me.C1NPst.TabIndex = 23
        Me.C1NPst.Tag = "PST"
        Me.C1NPst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPst.Value = 0.0R
        '
        'LblPst
        '
        Me.LblPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPst.Location = New System.Drawing.Point(604, 344)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(225, 18)
        Me.LblPst.TabIndex = 195
        Me.LblPst.Text = "PST:"
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label22.Location = New System.Drawing.Point(642, 366)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(188, 18)
        Me.Label22.TabIndex = 198
        Me.Label22.Text = "Total Processing Fee Amount:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NFeeTotal
        '
        Me.C1NFeeTotal.BackColor = System.Drawing.Color.White
        Me.C1NFeeTotal.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NFeeTotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NFeeTotal.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NFeeTotal.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFeeTotal.Location = New System.Drawing.Point(832, 366)
        Me.C1NFeeTotal.Name = "C1NFeeTotal"
        Me.C1NFeeTotal.ReadOnly = True
        Me.C1NFeeTotal.Size = New System.Drawing.Size(152, 19)
        Me.C1NFeeTotal.TabIndex = 24
        Me.C1NFeeTotal.Tag = "FEETOTAL"
        Me.C1NFeeTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFeeTotal.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Gray
        Me.GroupBox7.Location = New System.Drawing.Point(-2, 389)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1012, 2)
        Me.GroupBox7.TabIndex = 199
        Me.GroupBox7.TabStop = False
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label23.Location = New System.Drawing.Point(642, 397)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(188, 18)
        Me.Label23.TabIndex = 201
        Me.Label23.Text = "Total Payment:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NTotalPay
        '
        Me.C1NTotalPay.BackColor = System.Drawing.Color.White
        Me.C1NTotalPay.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NTotalPay.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NTotalPay.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NTotalPay.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NTotalPay.Location = New System.Drawing.Point(832, 397)
        Me.C1NTotalPay.Name = "C1NTotalPay"
        Me.C1NTotalPay.ReadOnly = True
        Me.C1NTotalPay.Size = New System.Drawing.Size(168, 19)
        Me.C1NTotalPay.TabIndex = 25
        Me.C1NTotalPay.Tag = Nothing
        Me.C1NTotalPay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NTotalPay.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PayInv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1009, 854)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.C1NTotalPay)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.C1NFeeTotal)
        Me.Controls.Add(Me.LblGst)
        Me.Controls.Add(Me.C1NGST)
        Me.Controls.Add(Me.C1NPst)
        Me.Controls.Add(Me.LblPst)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.C1NFeeAmount)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.C1NFeePer)
        Me.Controls.Add(Me.ChkChgPST_AR)
        Me.Controls.Add(Me.ChkChgGst_AR)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.TdbCVV)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.BtnRecHist)
        Me.Controls.Add(Me.LblTot)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.CmbYear)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.CmbMonth)
        Me.Controls.Add(Me.TxtCCNumber)
        Me.Controls.Add(Me.BtnCard)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.C1CCardList)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtCustName)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.TxtPaidBy)
        Me.Controls.Add(Me.ChkBadDebt)
        Me.Controls.Add(Me.BtnPost)
        Me.Controls.Add(Me.TxtSchCustCode)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnPayAll)
        Me.Controls.Add(Me.BtnPayOne)
        Me.Controls.Add(Me.DbGPay)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.BtnDistribute)
        Me.Controls.Add(Me.C1NDep)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.C1NDepInc)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LblApply)
        Me.Controls.Add(Me.LblOwe)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LblApplied)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CmbPayType)
        Me.Controls.Add(Me.C1NAmount)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C1DTransDate)
        Me.Controls.Add(Me.TxtCheqNo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.C1DChequeDate)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "PayInv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoice Payments (Receipts)"
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NDep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NDepInc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DTransDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DChequeDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGPay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CCardList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbCVV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFeePer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFeeAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFeeTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTotalPay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
