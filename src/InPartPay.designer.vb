Partial Class InPartPay
    Inherits System.Windows.Forms.Form

    'NOTE: The following  is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InPartPay))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.LblVendor = New System.Windows.Forms.Label()
        Me.TxtVendor = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtInvoiceNum = New System.Windows.Forms.TextBox()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPartNo = New System.Windows.Forms.TextBox()
        Me.LblPart = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.C1NCoreQty = New C1.Win.C1Input.C1NumericEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1NCoreCost = New C1.Win.C1Input.C1NumericEdit()
        Me.C1NPoNum = New C1.Win.C1Input.C1NumericEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.C1DDateRec = New C1.Win.C1Input.C1DateEdit()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1NPrice = New C1.Win.C1Input.C1NumericEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.C1NQty = New C1.Win.C1Input.C1NumericEdit()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.C1NCost = New C1.Win.C1Input.C1NumericEdit()
        Me.BtnPost = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.TxtUserPoNum = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.DbGInAdj = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.C1NTotalPart = New C1.Win.C1Input.C1NumericEdit()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.C1NTotalCore = New C1.Win.C1Input.C1NumericEdit()
        Me.C1CApCode = New C1.Win.C1List.C1Combo()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ChkCalcTax = New System.Windows.Forms.CheckBox()
        Me.ChkChgGst = New System.Windows.Forms.CheckBox()
        Me.ChkChgPst = New System.Windows.Forms.CheckBox()
        Me.C1NAmount = New C1.Win.C1Input.C1NumericEdit()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.C1NSubTot = New C1.Win.C1Input.C1NumericEdit()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.C1NPst = New C1.Win.C1Input.C1NumericEdit()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.LblPst = New System.Windows.Forms.Label()
        Me.C1NFreight = New C1.Win.C1Input.C1NumericEdit()
        Me.LblOther = New System.Windows.Forms.Label()
        Me.C1NOtherAmt = New C1.Win.C1Input.C1NumericEdit()
        Me.LblOtherAmt = New System.Windows.Forms.Label()
        Me.C1NTotal = New C1.Win.C1Input.C1NumericEdit()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.C1NGST = New C1.Win.C1Input.C1NumericEdit()
        Me.LblGst = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        Me.LblTotGstText = New System.Windows.Forms.Label()
        Me.LblTotGst = New System.Windows.Forms.Label()
        Me.LblTotPSTText = New System.Windows.Forms.Label()
        Me.LblTotPST = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LblTotalOther = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.LblTotFreight = New System.Windows.Forms.Label()
        Me.C1NLevy = New C1.Win.C1Input.C1NumericEdit()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.C1NDisCount = New C1.Win.C1Input.C1NumericEdit()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.LblTaxable = New System.Windows.Forms.Label()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCoreQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCoreCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPoNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DDateRec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGInAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTotalPart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTotalCore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CApCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSubTot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFreight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherAmt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLevy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NDisCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblVendor
        '
        Me.LblVendor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor.Location = New System.Drawing.Point(372, 12)
        Me.LblVendor.Name = "LblVendor"
        Me.LblVendor.Size = New System.Drawing.Size(356, 20)
        Me.LblVendor.TabIndex = 169
        Me.LblVendor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtVendor
        '
        Me.TxtVendor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVendor.Location = New System.Drawing.Point(176, 12)
        Me.TxtVendor.MaxLength = 20
        Me.TxtVendor.Name = "TxtVendor"
        Me.TxtVendor.Size = New System.Drawing.Size(190, 21)
        Me.TxtVendor.TabIndex = 0
        Me.TxtVendor.Tag = "VENDOR"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(35, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 18)
        Me.Label4.TabIndex = 168
        Me.Label4.Text = "Vendor Code:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(746, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 18)
        Me.Label9.TabIndex = 202
        Me.Label9.Text = "Vendor Invoice #:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtInvoiceNum
        '
        Me.TxtInvoiceNum.BackColor = System.Drawing.Color.White
        Me.TxtInvoiceNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtInvoiceNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtInvoiceNum.Location = New System.Drawing.Point(887, 12)
        Me.TxtInvoiceNum.MaxLength = 20
        Me.TxtInvoiceNum.Name = "TxtInvoiceNum"
        Me.TxtInvoiceNum.Size = New System.Drawing.Size(212, 21)
        Me.TxtInvoiceNum.TabIndex = 1
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 39)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1522, 2)
        Me.GbHorvRule.TabIndex = 203
        Me.GbHorvRule.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 419)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 18)
        Me.Label2.TabIndex = 205
        Me.Label2.Text = "Part Code:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPartNo
        '
        Me.TxtPartNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPartNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPartNo.Location = New System.Drawing.Point(126, 419)
        Me.TxtPartNo.MaxLength = 20
        Me.TxtPartNo.Name = "TxtPartNo"
        Me.TxtPartNo.Size = New System.Drawing.Size(212, 21)
        Me.TxtPartNo.TabIndex = 9
        Me.TxtPartNo.Tag = "PARTNO"
        '
        'LblPart
        '
        Me.LblPart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPart.Location = New System.Drawing.Point(344, 419)
        Me.LblPart.Name = "LblPart"
        Me.LblPart.Size = New System.Drawing.Size(480, 20)
        Me.LblPart.TabIndex = 206
        Me.LblPart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 371)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1522, 2)
        Me.GroupBox1.TabIndex = 207
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 411)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1522, 2)
        Me.GroupBox2.TabIndex = 208
        Me.GroupBox2.TabStop = False
        '
        'C1NCoreQty
        '
        Me.C1NCoreQty.BackColor = System.Drawing.Color.White
        Me.C1NCoreQty.DataType = GetType(Double)
        Me.C1NCoreQty.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NCoreQty.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCoreQty.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NCoreQty.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCoreQty.Location = New System.Drawing.Point(126, 506)
        Me.C1NCoreQty.Name = "C1NCoreQty"
        Me.C1NCoreQty.Size = New System.Drawing.Size(131, 19)
        Me.C1NCoreQty.TabIndex = 17
        Me.C1NCoreQty.Tag = Nothing
        Me.C1NCoreQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCoreQty.Value = 0.0R
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(272, 506)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 18)
        Me.Label7.TabIndex = 228
        Me.Label7.Text = "Core Cost Per Unit:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 506)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(118, 18)
        Me.Label8.TabIndex = 227
        Me.Label8.Text = "Core Quantity:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCoreCost
        '
        Me.C1NCoreCost.DataType = GetType(Double)
        Me.C1NCoreCost.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NCoreCost.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCoreCost.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NCoreCost.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCoreCost.Location = New System.Drawing.Point(392, 506)
        Me.C1NCoreCost.Name = "C1NCoreCost"
        Me.C1NCoreCost.Size = New System.Drawing.Size(138, 19)
        Me.C1NCoreCost.TabIndex = 18
        Me.C1NCoreCost.Tag = "COST"
        Me.C1NCoreCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCoreCost.Value = 0.0R
        '
        'C1NPoNum
        '
        Me.C1NPoNum.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1NPoNum.DataType = GetType(Long)
        Me.C1NPoNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NPoNum.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NPoNum.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPoNum.Location = New System.Drawing.Point(126, 446)
        Me.C1NPoNum.Name = "C1NPoNum"
        Me.C1NPoNum.Size = New System.Drawing.Size(136, 19)
        Me.C1NPoNum.TabIndex = 10
        Me.C1NPoNum.Tag = "PONUM"
        Me.C1NPoNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPoNum.Value = CType(0, Long)
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(7, 446)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(118, 18)
        Me.Label6.TabIndex = 226
        Me.Label6.Text = "System P.O  #:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 534)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 18)
        Me.Label5.TabIndex = 225
        Me.Label5.Text = "Notes:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNotes
        '
        Me.TxtNotes.Location = New System.Drawing.Point(126, 531)
        Me.TxtNotes.MaxLength = 300
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNotes.Size = New System.Drawing.Size(1129, 59)
        Me.TxtNotes.TabIndex = 20
        '
        'C1DDateRec
        '
        Me.C1DDateRec.BackColor = System.Drawing.Color.White
        Me.C1DDateRec.Calendar.DayNameLength = 1
        Me.C1DDateRec.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DDateRec.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DDateRec.EmptyAsNull = True
        Me.C1DDateRec.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DDateRec.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DDateRec.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DDateRec.Location = New System.Drawing.Point(831, 448)
        Me.C1DDateRec.Name = "C1DDateRec"
        Me.C1DDateRec.Size = New System.Drawing.Size(141, 19)
        Me.C1DDateRec.TabIndex = 12
        Me.C1DDateRec.Tag = "DATEREC"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 596)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1522, 2)
        Me.GroupBox3.TabIndex = 218
        Me.GroupBox3.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(704, 448)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 18)
        Me.Label1.TabIndex = 224
        Me.Label1.Text = "Date Rec Received:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPrice
        '
        Me.C1NPrice.DataType = GetType(Double)
        Me.C1NPrice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NPrice.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NPrice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPrice.Location = New System.Drawing.Point(1123, 481)
        Me.C1NPrice.Name = "C1NPrice"
        Me.C1NPrice.Size = New System.Drawing.Size(132, 19)
        Me.C1NPrice.TabIndex = 16
        Me.C1NPrice.Tag = "PRICE"
        Me.C1NPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPrice.Value = 0.0R
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(978, 481)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 18)
        Me.Label3.TabIndex = 219
        Me.Label3.Text = "Selling Price Per Unit:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(0, 473)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1522, 2)
        Me.GroupBox4.TabIndex = 220
        Me.GroupBox4.TabStop = False
        '
        'C1NQty
        '
        Me.C1NQty.BackColor = System.Drawing.Color.White
        Me.C1NQty.DataType = GetType(Double)
        Me.C1NQty.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NQty.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NQty.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NQty.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NQty.Location = New System.Drawing.Point(126, 481)
        Me.C1NQty.Name = "C1NQty"
        Me.C1NQty.Size = New System.Drawing.Size(131, 19)
        Me.C1NQty.TabIndex = 13
        Me.C1NQty.Tag = Nothing
        Me.C1NQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NQty.Value = 0.0R
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(272, 481)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(119, 18)
        Me.Label13.TabIndex = 223
        Me.Label13.Text = "Cost Per Unit:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 481)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(118, 18)
        Me.Label10.TabIndex = 221
        Me.Label10.Text = "Part Quantity:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCost
        '
        Me.C1NCost.DataType = GetType(Double)
        Me.C1NCost.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NCost.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCost.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NCost.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCost.Location = New System.Drawing.Point(392, 481)
        Me.C1NCost.Name = "C1NCost"
        Me.C1NCost.Size = New System.Drawing.Size(138, 19)
        Me.C1NCost.TabIndex = 14
        Me.C1NCost.Tag = "COST"
        Me.C1NCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCost.Value = 0.0R
        '
        'BtnPost
        '
        Me.BtnPost.AccessibleDescription = ""
        Me.BtnPost.AccessibleName = ""
        Me.BtnPost.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPost.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPost.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPost.Location = New System.Drawing.Point(984, 378)
        Me.BtnPost.Name = "BtnPost"
        Me.BtnPost.Size = New System.Drawing.Size(159, 27)
        Me.BtnPost.TabIndex = 7
        Me.BtnPost.Text = "&Post Payable Invoice"
        Me.BtnPost.UseVisualStyleBackColor = False
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(154, 378)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(159, 27)
        Me.BtnAdd.TabIndex = 34
        Me.BtnAdd.Text = "&Add New Line"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(1245, 378)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(159, 27)
        Me.BtnExit.TabIndex = 8
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(1072, 696)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 28)
        Me.BtnCancel.TabIndex = 34
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(1072, 650)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 28)
        Me.BtnSave.TabIndex = 33
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'TxtUserPoNum
        '
        Me.TxtUserPoNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUserPoNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtUserPoNum.Location = New System.Drawing.Point(468, 446)
        Me.TxtUserPoNum.MaxLength = 15
        Me.TxtUserPoNum.Name = "TxtUserPoNum"
        Me.TxtUserPoNum.Size = New System.Drawing.Size(173, 21)
        Me.TxtUserPoNum.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(281, 446)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(185, 18)
        Me.Label11.TabIndex = 232
        Me.Label11.Text = "In-House P.O Number:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(346, 378)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(159, 27)
        Me.BtnEdit.TabIndex = 5
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'BtnDelete
        '
        Me.BtnDelete.AccessibleDescription = ""
        Me.BtnDelete.AccessibleName = ""
        Me.BtnDelete.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDelete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDelete.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDelete.Location = New System.Drawing.Point(552, 378)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(159, 27)
        Me.BtnDelete.TabIndex = 6
        Me.BtnDelete.Text = "&Delete"
        Me.BtnDelete.UseVisualStyleBackColor = False
        '
        'DbGInAdj
        '
        Me.DbGInAdj.AllowUpdate = False
        Me.DbGInAdj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGInAdj.Caption = "Parts by Vendor Invoice Number"
        Me.DbGInAdj.CaptionHeight = 17
        Me.DbGInAdj.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGInAdj.ForeColor = System.Drawing.Color.Red
        Me.DbGInAdj.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGInAdj.Images.Add(CType(resources.GetObject("DbGInAdj.Images"), System.Drawing.Image))
        Me.DbGInAdj.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGInAdj.Location = New System.Drawing.Point(8, 47)
        Me.DbGInAdj.MarqueeStyle = CType(3, C1.Win.C1TrueDBGrid.MarqueeEnum)
        Me.DbGInAdj.Name = "DbGInAdj"
        Me.DbGInAdj.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGInAdj.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGInAdj.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGInAdj.PrintInfo.MeasurementDevice = CType(1, C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum)
        Me.DbGInAdj.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGInAdj.RowHeight = 18
        Me.DbGInAdj.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGInAdj.Size = New System.Drawing.Size(1498, 310)
        Me.DbGInAdj.TabIndex = 3
        Me.DbGInAdj.Text = "Parts Inventory Adjustments List"
        Me.DbGInAdj.UseCompatibleTextRendering = False
        Me.DbGInAdj.VisualStyle = CType(5, C1.Win.C1TrueDBGrid.VisualStyle)
        Me.DbGInAdj.PropBag = resources.GetString("DbGInAdj.PropBag")
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(588, 481)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(119, 18)
        Me.Label12.TabIndex = 234
        Me.Label12.Text = "Total Parts Cost:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NTotalPart
        '
        Me.C1NTotalPart.DataType = GetType(Double)
        Me.C1NTotalPart.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NTotalPart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NTotalPart.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NTotalPart.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NTotalPart.Location = New System.Drawing.Point(708, 481)
        Me.C1NTotalPart.Name = "C1NTotalPart"
        Me.C1NTotalPart.Size = New System.Drawing.Size(138, 19)
        Me.C1NTotalPart.TabIndex = 15
        Me.C1NTotalPart.Tag = "TOTALPART"
        Me.C1NTotalPart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NTotalPart.Value = 0.0R
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(587, 506)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(119, 18)
        Me.Label14.TabIndex = 236
        Me.Label14.Text = "Total Core Cost:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NTotalCore
        '
        Me.C1NTotalCore.DataType = GetType(Double)
        Me.C1NTotalCore.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NTotalCore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NTotalCore.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NTotalCore.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NTotalCore.Location = New System.Drawing.Point(707, 506)
        Me.C1NTotalCore.Name = "C1NTotalCore"
        Me.C1NTotalCore.Size = New System.Drawing.Size(138, 19)
        Me.C1NTotalCore.TabIndex = 19
        Me.C1NTotalCore.Tag = "TOTALCORE"
        Me.C1NTotalCore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NTotalCore.Value = 0.0R
        '
        'C1CApCode
        '
        Me.C1CApCode.Caption = ""
        Me.C1CApCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.C1CApCode.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.C1CApCode.DataMode = CType(1, C1.Win.C1List.DataModeEnum)
        Me.C1CApCode.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.C1CApCode.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1CApCode.Images.Add(CType(resources.GetObject("C1CApCode.Images"), System.Drawing.Image))
        Me.C1CApCode.Location = New System.Drawing.Point(1256, 12)
        Me.C1CApCode.MatchEntryTimeout = CType(2000, Long)
        Me.C1CApCode.MaxDropDownItems = CType(5, Short)
        Me.C1CApCode.MaxLength = 32767
        Me.C1CApCode.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1CApCode.Name = "C1CApCode"
        Me.C1CApCode.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1CApCode.Size = New System.Drawing.Size(250, 21)
        Me.C1CApCode.TabIndex = 2
        Me.C1CApCode.PropBag = resources.GetString("C1CApCode.PropBag")
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(1143, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(112, 18)
        Me.Label15.TabIndex = 268
        Me.Label15.Text = "Payable Type:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkCalcTax
        '
        Me.ChkCalcTax.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCalcTax.Location = New System.Drawing.Point(126, 616)
        Me.ChkCalcTax.Name = "ChkCalcTax"
        Me.ChkCalcTax.Size = New System.Drawing.Size(218, 19)
        Me.ChkCalcTax.TabIndex = 21
        Me.ChkCalcTax.Text = "Calculate Taxes Manually"
        '
        'ChkChgGst
        '
        Me.ChkChgGst.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkChgGst.Location = New System.Drawing.Point(652, 616)
        Me.ChkChgGst.Name = "ChkChgGst"
        Me.ChkChgGst.Size = New System.Drawing.Size(223, 20)
        Me.ChkChgGst.TabIndex = 23
        Me.ChkChgGst.Text = "Charge GST"
        '
        'ChkChgPst
        '
        Me.ChkChgPst.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkChgPst.Location = New System.Drawing.Point(382, 616)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(223, 20)
        Me.ChkChgPst.TabIndex = 22
        Me.ChkChgPst.Text = "Charge PST"
        '
        'C1NAmount
        '
        Me.C1NAmount.BackColor = System.Drawing.Color.White
        Me.C1NAmount.DataType = GetType(Double)
        Me.C1NAmount.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NAmount.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NAmount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NAmount.Location = New System.Drawing.Point(203, 654)
        Me.C1NAmount.Name = "C1NAmount"
        Me.C1NAmount.Size = New System.Drawing.Size(154, 19)
        Me.C1NAmount.TabIndex = 24
        Me.C1NAmount.Tag = "AMOUNT"
        Me.C1NAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NAmount.Value = 0.0R
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.Location = New System.Drawing.Point(8, 656)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(192, 18)
        Me.Label16.TabIndex = 279
        Me.Label16.Text = "Amount:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NSubTot
        '
        Me.C1NSubTot.BackColor = System.Drawing.Color.White
        Me.C1NSubTot.DataType = GetType(Double)
        Me.C1NSubTot.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NSubTot.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NSubTot.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSubTot.Location = New System.Drawing.Point(552, 710)
        Me.C1NSubTot.Name = "C1NSubTot"
        Me.C1NSubTot.Size = New System.Drawing.Size(159, 19)
        Me.C1NSubTot.TabIndex = 29
        Me.C1NSubTot.Tag = "SUBTOT"
        Me.C1NSubTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NSubTot.Value = 0.0R
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label17.Location = New System.Drawing.Point(452, 710)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(99, 18)
        Me.Label17.TabIndex = 280
        Me.Label17.Text = "Sub-Total:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(883, 701)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(143, 3)
        Me.GroupBox5.TabIndex = 287
        Me.GroupBox5.TabStop = False
        '
        'C1NPst
        '
        Me.C1NPst.BackColor = System.Drawing.Color.White
        Me.C1NPst.DataType = GetType(Double)
        Me.C1NPst.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NPst.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NPst.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPst.Location = New System.Drawing.Point(552, 676)
        Me.C1NPst.Name = "C1NPst"
        Me.C1NPst.Size = New System.Drawing.Size(148, 19)
        Me.C1NPst.TabIndex = 28
        Me.C1NPst.Tag = "PST"
        Me.C1NPst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPst.Value = 0.0R
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Gray
        Me.GroupBox6.Location = New System.Drawing.Point(552, 699)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(159, 3)
        Me.GroupBox6.TabIndex = 286
        Me.GroupBox6.TabStop = False
        '
        'LblPst
        '
        Me.LblPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPst.Location = New System.Drawing.Point(399, 676)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(152, 18)
        Me.LblPst.TabIndex = 281
        Me.LblPst.Text = "PST:"
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NFreight
        '
        Me.C1NFreight.BackColor = System.Drawing.Color.White
        Me.C1NFreight.DataType = GetType(Double)
        Me.C1NFreight.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NFreight.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NFreight.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFreight.Location = New System.Drawing.Point(887, 650)
        Me.C1NFreight.Name = "C1NFreight"
        Me.C1NFreight.Size = New System.Drawing.Size(128, 19)
        Me.C1NFreight.TabIndex = 30
        Me.C1NFreight.Tag = "Freight"
        Me.C1NFreight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFreight.Value = 0.0R
        '
        'LblOther
        '
        Me.LblOther.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblOther.Location = New System.Drawing.Point(794, 650)
        Me.LblOther.Name = "LblOther"
        Me.LblOther.Size = New System.Drawing.Size(92, 18)
        Me.LblOther.TabIndex = 282
        Me.LblOther.Text = "Freight:"
        Me.LblOther.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherAmt
        '
        Me.C1NOtherAmt.BackColor = System.Drawing.Color.White
        Me.C1NOtherAmt.DataType = GetType(Double)
        Me.C1NOtherAmt.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NOtherAmt.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NOtherAmt.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherAmt.Location = New System.Drawing.Point(887, 676)
        Me.C1NOtherAmt.Name = "C1NOtherAmt"
        Me.C1NOtherAmt.Size = New System.Drawing.Size(128, 19)
        Me.C1NOtherAmt.TabIndex = 31
        Me.C1NOtherAmt.Tag = "OTHERAMT"
        Me.C1NOtherAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherAmt.Value = 0.0R
        '
        'LblOtherAmt
        '
        Me.LblOtherAmt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblOtherAmt.Location = New System.Drawing.Point(794, 676)
        Me.LblOtherAmt.Name = "LblOtherAmt"
        Me.LblOtherAmt.Size = New System.Drawing.Size(92, 18)
        Me.LblOtherAmt.TabIndex = 283
        Me.LblOtherAmt.Text = "Other:"
        Me.LblOtherAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NTotal
        '
        Me.C1NTotal.BackColor = System.Drawing.Color.White
        Me.C1NTotal.DataType = GetType(Double)
        Me.C1NTotal.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NTotal.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NTotal.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NTotal.Location = New System.Drawing.Point(887, 708)
        Me.C1NTotal.Name = "C1NTotal"
        Me.C1NTotal.Size = New System.Drawing.Size(143, 19)
        Me.C1NTotal.TabIndex = 32
        Me.C1NTotal.Tag = "LINETOTAL"
        Me.C1NTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NTotal.Value = 0.0R
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.Location = New System.Drawing.Point(794, 708)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(92, 18)
        Me.Label18.TabIndex = 284
        Me.Label18.Text = "Total:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NGST
        '
        Me.C1NGST.BackColor = System.Drawing.Color.White
        Me.C1NGST.DataType = GetType(Double)
        Me.C1NGST.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NGST.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NGST.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NGST.Location = New System.Drawing.Point(552, 652)
        Me.C1NGST.Name = "C1NGST"
        Me.C1NGST.Size = New System.Drawing.Size(148, 19)
        Me.C1NGST.TabIndex = 27
        Me.C1NGST.Tag = "GST"
        Me.C1NGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NGST.Value = 0.0R
        '
        'LblGst
        '
        Me.LblGst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblGst.Location = New System.Drawing.Point(399, 652)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(152, 18)
        Me.LblGst.TabIndex = 285
        Me.LblGst.Text = "GST:"
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Gray
        Me.GroupBox7.Location = New System.Drawing.Point(0, 641)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1522, 2)
        Me.GroupBox7.TabIndex = 288
        Me.GroupBox7.TabStop = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label19.Location = New System.Drawing.Point(961, 601)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(161, 34)
        Me.Label19.TabIndex = 289
        Me.Label19.Text = "Payable Invoice"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblTotal
        '
        Me.LblTotal.BackColor = System.Drawing.Color.White
        Me.LblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotal.Location = New System.Drawing.Point(1373, 706)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(118, 22)
        Me.LblTotal.TabIndex = 290
        Me.LblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(1223, 706)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(144, 22)
        Me.Label20.TabIndex = 291
        Me.Label20.Text = "Invoice Total:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotGstText
        '
        Me.LblTotGstText.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotGstText.Location = New System.Drawing.Point(1180, 652)
        Me.LblTotGstText.Name = "LblTotGstText"
        Me.LblTotGstText.Size = New System.Drawing.Size(187, 22)
        Me.LblTotGstText.TabIndex = 293
        Me.LblTotGstText.Text = "Invoice Total:"
        Me.LblTotGstText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotGst
        '
        Me.LblTotGst.BackColor = System.Drawing.Color.White
        Me.LblTotGst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotGst.Location = New System.Drawing.Point(1373, 652)
        Me.LblTotGst.Name = "LblTotGst"
        Me.LblTotGst.Size = New System.Drawing.Size(118, 22)
        Me.LblTotGst.TabIndex = 292
        Me.LblTotGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotPSTText
        '
        Me.LblTotPSTText.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotPSTText.Location = New System.Drawing.Point(1183, 677)
        Me.LblTotPSTText.Name = "LblTotPSTText"
        Me.LblTotPSTText.Size = New System.Drawing.Size(184, 22)
        Me.LblTotPSTText.TabIndex = 295
        Me.LblTotPSTText.Text = "Invoice Total:"
        Me.LblTotPSTText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotPST
        '
        Me.LblTotPST.BackColor = System.Drawing.Color.White
        Me.LblTotPST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotPST.Location = New System.Drawing.Point(1373, 677)
        Me.LblTotPST.Name = "LblTotPST"
        Me.LblTotPST.Size = New System.Drawing.Size(118, 22)
        Me.LblTotPST.TabIndex = 294
        Me.LblTotPST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(1223, 612)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(144, 22)
        Me.Label25.TabIndex = 297
        Me.Label25.Text = "Total Other:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotalOther
        '
        Me.LblTotalOther.BackColor = System.Drawing.Color.White
        Me.LblTotalOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotalOther.Location = New System.Drawing.Point(1373, 612)
        Me.LblTotalOther.Name = "LblTotalOther"
        Me.LblTotalOther.Size = New System.Drawing.Size(118, 22)
        Me.LblTotalOther.TabIndex = 296
        Me.LblTotalOther.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(1261, 568)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(106, 22)
        Me.Label27.TabIndex = 299
        Me.Label27.Text = "Total Freight:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotFreight
        '
        Me.LblTotFreight.BackColor = System.Drawing.Color.White
        Me.LblTotFreight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTotFreight.Location = New System.Drawing.Point(1373, 568)
        Me.LblTotFreight.Name = "LblTotFreight"
        Me.LblTotFreight.Size = New System.Drawing.Size(118, 22)
        Me.LblTotFreight.TabIndex = 298
        Me.LblTotFreight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NLevy
        '
        Me.C1NLevy.BackColor = System.Drawing.Color.White
        Me.C1NLevy.DataType = GetType(Double)
        Me.C1NLevy.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NLevy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NLevy.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NLevy.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLevy.Location = New System.Drawing.Point(203, 679)
        Me.C1NLevy.Name = "C1NLevy"
        Me.C1NLevy.Size = New System.Drawing.Size(154, 19)
        Me.C1NLevy.TabIndex = 25
        Me.C1NLevy.Tag = "LEVY"
        Me.C1NLevy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NLevy.Value = 0.0R
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.Location = New System.Drawing.Point(8, 679)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(192, 18)
        Me.Label21.TabIndex = 514
        Me.Label21.Text = "Environment Handling Levy/Fee:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NDisCount
        '
        Me.C1NDisCount.BackColor = System.Drawing.Color.White
        Me.C1NDisCount.DataType = GetType(Double)
        Me.C1NDisCount.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NDisCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NDisCount.ForeColor = System.Drawing.Color.Red
        Me.C1NDisCount.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NDisCount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NDisCount.Location = New System.Drawing.Point(203, 709)
        Me.C1NDisCount.Name = "C1NDisCount"
        Me.C1NDisCount.Size = New System.Drawing.Size(154, 19)
        Me.C1NDisCount.TabIndex = 26
        Me.C1NDisCount.Tag = "DISCOUNT"
        Me.C1NDisCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NDisCount.Value = 0.0R
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label22.Location = New System.Drawing.Point(8, 709)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(192, 18)
        Me.Label22.TabIndex = 520
        Me.Label22.Text = "Discount:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(8, 743)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(192, 18)
        Me.Label23.TabIndex = 526
        Me.Label23.Text = "Taxable Amount:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTaxable
        '
        Me.LblTaxable.BackColor = System.Drawing.Color.White
        Me.LblTaxable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTaxable.Location = New System.Drawing.Point(203, 743)
        Me.LblTaxable.Name = "LblTaxable"
        Me.LblTaxable.Size = New System.Drawing.Size(154, 19)
        Me.LblTaxable.TabIndex = 525
        Me.LblTaxable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'Me
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1518, 771)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.LblTaxable)
        Me.Controls.Add(Me.C1NDisCount)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.C1NLevy)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.LblTotFreight)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.LblTotalOther)
        Me.Controls.Add(Me.LblTotPSTText)
        Me.Controls.Add(Me.LblTotPST)
        Me.Controls.Add(Me.LblTotGstText)
        Me.Controls.Add(Me.LblTotGst)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.LblTotal)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.C1NAmount)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.C1NSubTot)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.C1NPst)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.LblPst)
        Me.Controls.Add(Me.C1NFreight)
        Me.Controls.Add(Me.LblOther)
        Me.Controls.Add(Me.C1NOtherAmt)
        Me.Controls.Add(Me.LblOtherAmt)
        Me.Controls.Add(Me.C1NTotal)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.C1NGST)
        Me.Controls.Add(Me.LblGst)
        Me.Controls.Add(Me.ChkCalcTax)
        Me.Controls.Add(Me.ChkChgGst)
        Me.Controls.Add(Me.ChkChgPst)
        Me.Controls.Add(Me.C1CApCode)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.C1NTotalCore)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.C1NTotalPart)
        Me.Controls.Add(Me.DbGInAdj)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.TxtUserPoNum)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnPost)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.C1NCoreQty)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.C1NCoreCost)
        Me.Controls.Add(Me.C1NPoNum)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.C1DDateRec)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.C1NPrice)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.C1NQty)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.C1NCost)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtPartNo)
        Me.Controls.Add(Me.LblPart)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtInvoiceNum)
        Me.Controls.Add(Me.LblVendor)
        Me.Controls.Add(Me.TxtVendor)
        Me.Controls.Add(Me.Label4)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InPartPay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Receive Parts "
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCoreQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCoreCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPoNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DDateRec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGInAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTotalPart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTotalCore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CApCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSubTot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFreight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherAmt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLevy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NDisCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
