<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CashPay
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CashPay))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtPaidBy = New System.Windows.Forms.TextBox()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblOwe = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.C1NAmount = New C1.Win.C1Input.C1NumericEdit()
        Me.C1DTransDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.C1DChequeDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbPayType = New System.Windows.Forms.ComboBox()
        Me.LblCompany = New System.Windows.Forms.Label()
        Me.TxtCheqNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbYear = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CmbMonth = New System.Windows.Forms.ComboBox()
        Me.TxtCCNumber = New System.Windows.Forms.TextBox()
        Me.TdbCVV = New C1.Win.C1Input.C1TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.C1NTotalPay = New C1.Win.C1Input.C1NumericEdit()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.C1NFeeTotal = New C1.Win.C1Input.C1NumericEdit()
        Me.LblGst = New System.Windows.Forms.Label()
        Me.C1NGST = New C1.Win.C1Input.C1NumericEdit()
        Me.C1NPst = New C1.Win.C1Input.C1NumericEdit()
        Me.LblPst = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.C1NFeeAmount = New C1.Win.C1Input.C1NumericEdit()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.C1NFeePer = New C1.Win.C1Input.C1NumericEdit()
        Me.ChkChgPST_AR = New System.Windows.Forms.CheckBox()
        Me.ChkChgGst_AR = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DTransDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DChequeDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbCVV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTotalPay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFeeTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFeeAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFeePer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(1, 234)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 18)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "Paid By:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPaidBy
        '
        Me.TxtPaidBy.BackColor = System.Drawing.Color.White
        Me.TxtPaidBy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtPaidBy.ForeColor = System.Drawing.Color.Black
        Me.TxtPaidBy.Location = New System.Drawing.Point(136, 234)
        Me.TxtPaidBy.MaxLength = 40
        Me.TxtPaidBy.Multiline = True
        Me.TxtPaidBy.Name = "TxtPaidBy"
        Me.TxtPaidBy.Size = New System.Drawing.Size(463, 20)
        Me.TxtPaidBy.TabIndex = 9
        Me.TxtPaidBy.Tag = "PAIDBY"
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(324, 430)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 19
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 422)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(940, 2)
        Me.GroupBox1.TabIndex = 102
        Me.GroupBox1.TabStop = False
        '
        'LblOwe
        '
        Me.LblOwe.BackColor = System.Drawing.Color.Silver
        Me.LblOwe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOwe.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOwe.ForeColor = System.Drawing.Color.Navy
        Me.LblOwe.Location = New System.Drawing.Point(426, 53)
        Me.LblOwe.Name = "LblOwe"
        Me.LblOwe.Size = New System.Drawing.Size(483, 22)
        Me.LblOwe.TabIndex = 92
        Me.LblOwe.Text = "Total Outstanding:"
        Me.LblOwe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(1, 258)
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
        Me.TxtNotes.Location = New System.Drawing.Point(136, 258)
        Me.TxtNotes.MaxLength = 60
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.Size = New System.Drawing.Size(747, 20)
        Me.TxtNotes.TabIndex = 10
        Me.TxtNotes.Tag = "DESCRIPT"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(1, 210)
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
        Me.C1NAmount.Location = New System.Drawing.Point(136, 210)
        Me.C1NAmount.Name = "C1NAmount"
        Me.C1NAmount.Size = New System.Drawing.Size(167, 19)
        Me.C1NAmount.TabIndex = 8
        Me.C1NAmount.Tag = "AMOUNT"
        Me.C1NAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C1DTransDate
        '
        Me.C1DTransDate.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.C1DTransDate.Calendar.DayNameLength = 1
        Me.C1DTransDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DTransDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DTransDate.EmptyAsNull = True
        Me.C1DTransDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DTransDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DTransDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DTransDate.Location = New System.Drawing.Point(426, 170)
        Me.C1DTransDate.Name = "C1DTransDate"
        Me.C1DTransDate.Size = New System.Drawing.Size(145, 19)
        Me.C1DTransDate.TabIndex = 7
        Me.C1DTransDate.Tag = Nothing
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(1, 170)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 18)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "Cheque Date:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(1, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 18)
        Me.Label4.TabIndex = 85
        Me.Label4.Text = "Cheque / Ref. #:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DChequeDate
        '
        Me.C1DChequeDate.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.C1DChequeDate.Calendar.DayNameLength = 1
        Me.C1DChequeDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DChequeDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DChequeDate.EmptyAsNull = True
        Me.C1DChequeDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DChequeDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DChequeDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DChequeDate.Location = New System.Drawing.Point(136, 170)
        Me.C1DChequeDate.Name = "C1DChequeDate"
        Me.C1DChequeDate.Size = New System.Drawing.Size(137, 19)
        Me.C1DChequeDate.TabIndex = 6
        Me.C1DChequeDate.Tag = Nothing
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(1, 53)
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
        Me.CmbPayType.Location = New System.Drawing.Point(136, 53)
        Me.CmbPayType.Name = "CmbPayType"
        Me.CmbPayType.Size = New System.Drawing.Size(275, 23)
        Me.CmbPayType.TabIndex = 0
        '
        'LblCompany
        '
        Me.LblCompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCompany.Location = New System.Drawing.Point(241, 21)
        Me.LblCompany.Name = "LblCompany"
        Me.LblCompany.Size = New System.Drawing.Size(480, 18)
        Me.LblCompany.TabIndex = 81
        Me.LblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtCheqNo
        '
        Me.TxtCheqNo.BackColor = System.Drawing.Color.White
        Me.TxtCheqNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtCheqNo.Location = New System.Drawing.Point(136, 82)
        Me.TxtCheqNo.MaxLength = 20
        Me.TxtCheqNo.Name = "TxtCheqNo"
        Me.TxtCheqNo.Size = New System.Drawing.Size(195, 21)
        Me.TxtCheqNo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(310, 170)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 18)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "Transaction Date:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(532, 430)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 20
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(1, 108)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(135, 18)
        Me.Label13.TabIndex = 149
        Me.Label13.Text = "Card Number:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(601, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 18)
        Me.Label10.TabIndex = 148
        Me.Label10.Text = "Expiry Date: YYYY:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbYear
        '
        Me.CmbYear.BackColor = System.Drawing.Color.White
        Me.CmbYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbYear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmbYear.Location = New System.Drawing.Point(721, 106)
        Me.CmbYear.Name = "CmbYear"
        Me.CmbYear.Size = New System.Drawing.Size(93, 23)
        Me.CmbYear.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(405, 108)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 18)
        Me.Label12.TabIndex = 147
        Me.Label12.Text = "Expiry Date: MM:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbMonth
        '
        Me.CmbMonth.BackColor = System.Drawing.Color.White
        Me.CmbMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMonth.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmbMonth.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.CmbMonth.Location = New System.Drawing.Point(525, 106)
        Me.CmbMonth.Name = "CmbMonth"
        Me.CmbMonth.Size = New System.Drawing.Size(63, 23)
        Me.CmbMonth.TabIndex = 3
        '
        'TxtCCNumber
        '
        Me.TxtCCNumber.BackColor = System.Drawing.Color.White
        Me.TxtCCNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCCNumber.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtCCNumber.ForeColor = System.Drawing.Color.Black
        Me.TxtCCNumber.Location = New System.Drawing.Point(136, 108)
        Me.TxtCCNumber.MaxLength = 20
        Me.TxtCCNumber.Multiline = True
        Me.TxtCCNumber.Name = "TxtCCNumber"
        Me.TxtCCNumber.Size = New System.Drawing.Size(257, 20)
        Me.TxtCCNumber.TabIndex = 2
        Me.TxtCCNumber.Tag = "CCNUMBER"
        '
        'TdbCVV
        '
        Me.TdbCVV.BackColor = System.Drawing.Color.White
        Me.TdbCVV.DisplayFormat.CustomFormat = "9999"
        Me.TdbCVV.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbCVV.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbCVV.EditFormat.CustomFormat = "9999"
        Me.TdbCVV.EditFormat.Inherit = CType(474, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbCVV.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbCVV.Location = New System.Drawing.Point(525, 137)
        Me.TdbCVV.Name = "TdbCVV"
        Me.TdbCVV.Size = New System.Drawing.Size(85, 19)
        Me.TdbCVV.TabIndex = 5
        Me.TdbCVV.Tag = "CVV"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(315, 137)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(209, 18)
        Me.Label14.TabIndex = 151
        Me.Label14.Text = "CVV - Card Verification Value:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label23.Location = New System.Drawing.Point(567, 397)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(188, 18)
        Me.Label23.TabIndex = 232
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
        Me.C1NTotalPay.Location = New System.Drawing.Point(757, 397)
        Me.C1NTotalPay.Name = "C1NTotalPay"
        Me.C1NTotalPay.ReadOnly = True
        Me.C1NTotalPay.Size = New System.Drawing.Size(168, 19)
        Me.C1NTotalPay.TabIndex = 18
        Me.C1NTotalPay.Tag = Nothing
        Me.C1NTotalPay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NTotalPay.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Gray
        Me.GroupBox7.Location = New System.Drawing.Point(0, 389)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(940, 2)
        Me.GroupBox7.TabIndex = 231
        Me.GroupBox7.TabStop = False
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label22.Location = New System.Drawing.Point(567, 367)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(188, 18)
        Me.Label22.TabIndex = 230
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
        Me.C1NFeeTotal.Location = New System.Drawing.Point(757, 367)
        Me.C1NFeeTotal.Name = "C1NFeeTotal"
        Me.C1NFeeTotal.ReadOnly = True
        Me.C1NFeeTotal.Size = New System.Drawing.Size(152, 19)
        Me.C1NFeeTotal.TabIndex = 17
        Me.C1NFeeTotal.Tag = "FEETOTAL"
        Me.C1NFeeTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFeeTotal.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'LblGst
        '
        Me.LblGst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGst.Location = New System.Drawing.Point(529, 319)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(225, 18)
        Me.LblGst.TabIndex = 229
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
        Me.C1NGST.Location = New System.Drawing.Point(757, 319)
        Me.C1NGST.Name = "C1NGST"
        Me.C1NGST.ReadOnly = True
        Me.C1NGST.Size = New System.Drawing.Size(152, 19)
        Me.C1NGST.TabIndex = 15
        Me.C1NGST.Tag = "GST"
        Me.C1NGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NGST.Value = 0R
        '
        'C1NPst
        '
        Me.C1NPst.BackColor = System.Drawing.Color.White
        Me.C1NPst.DataType = GetType(Double)
        Me.C1NPst.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NPst.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPst.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPst.Location = New System.Drawing.Point(757, 344)
        Me.C1NPst.Name = "C1NPst"
        Me.C1NPst.ReadOnly = True
        Me.C1NPst.Size = New System.Drawing.Size(152, 19)
        Me.C1NPst.TabIndex = 16
        Me.C1NPst.Tag = "PST"
        Me.C1NPst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPst.Value = 0R
        '
        'LblPst
        '
        Me.LblPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPst.Location = New System.Drawing.Point(529, 344)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(225, 18)
        Me.LblPst.TabIndex = 228
        Me.LblPst.Text = "PST:"
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.Location = New System.Drawing.Point(567, 294)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(188, 18)
        Me.Label21.TabIndex = 227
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
        Me.C1NFeeAmount.Location = New System.Drawing.Point(757, 294)
        Me.C1NFeeAmount.Name = "C1NFeeAmount"
        Me.C1NFeeAmount.ReadOnly = True
        Me.C1NFeeAmount.Size = New System.Drawing.Size(152, 19)
        Me.C1NFeeAmount.TabIndex = 14
        Me.C1NFeeAmount.Tag = "FEEAMOUNT"
        Me.C1NFeeAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFeeAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(19, 294)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(193, 18)
        Me.Label20.TabIndex = 226
        Me.Label20.Text = "Credit Card Processing Fee %:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NFeePer
        '
        Me.C1NFeePer.BackColor = System.Drawing.Color.White
        Me.C1NFeePer.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.C1NFeePer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NFeePer.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NFeePer.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFeePer.Location = New System.Drawing.Point(214, 294)
        Me.C1NFeePer.Name = "C1NFeePer"
        Me.C1NFeePer.Size = New System.Drawing.Size(111, 19)
        Me.C1NFeePer.TabIndex = 11
        Me.C1NFeePer.Tag = "FEEPER"
        Me.C1NFeePer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFeePer.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'ChkChgPST_AR
        '
        Me.ChkChgPST_AR.AutoSize = True
        Me.ChkChgPST_AR.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgPST_AR.Location = New System.Drawing.Point(214, 344)
        Me.ChkChgPST_AR.Name = "ChkChgPST_AR"
        Me.ChkChgPST_AR.Size = New System.Drawing.Size(201, 19)
        Me.ChkChgPST_AR.TabIndex = 13
        Me.ChkChgPST_AR.Text = "Charge PST on Processing Fee"
        Me.ChkChgPST_AR.UseVisualStyleBackColor = True
        '
        'ChkChgGst_AR
        '
        Me.ChkChgGst_AR.AutoSize = True
        Me.ChkChgGst_AR.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgGst_AR.Location = New System.Drawing.Point(214, 319)
        Me.ChkChgGst_AR.Name = "ChkChgGst_AR"
        Me.ChkChgGst_AR.Size = New System.Drawing.Size(201, 19)
        Me.ChkChgGst_AR.TabIndex = 12
        Me.ChkChgGst_AR.Text = "Charge GST on Processing Fee"
        Me.ChkChgGst_AR.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 286)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(940, 2)
        Me.GroupBox2.TabIndex = 225
        Me.GroupBox2.TabStop = False
        '
        'CashPay
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(938, 469)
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
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TdbCVV)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.CmbYear)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CmbMonth)
        Me.Controls.Add(Me.TxtCCNumber)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtPaidBy)
        Me.Controls.Add(Me.TxtCheqNo)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblOwe)
        Me.Controls.Add(Me.LblCompany)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CmbPayType)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.C1DChequeDate)
        Me.Controls.Add(Me.C1NAmount)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.C1DTransDate)
        Me.Controls.Add(Me.Label5)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CashPay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Receipt from One-Time customer - Non-Account Customers)"
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DTransDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DChequeDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbCVV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTotalPay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFeeTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFeeAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFeePer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CmbMonth As System.Windows.Forms.ComboBox
    Friend WithEvents TdbCVV As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents C1NTotalPay As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents C1NFeeTotal As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblGst As System.Windows.Forms.Label
    Friend WithEvents C1NGST As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NPst As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblPst As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents C1NFeeAmount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents C1NFeePer As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkChgPST_AR As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgGst_AR As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtCCNumber As System.Windows.Forms.TextBox
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblOwe As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents C1NAmount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1DTransDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents C1DChequeDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbPayType As System.Windows.Forms.ComboBox
    Friend WithEvents LblCompany As System.Windows.Forms.Label
    Friend WithEvents TxtCheqNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtPaidBy As System.Windows.Forms.TextBox
End Class
