<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Payable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Payable))
        Me.ChkCalcTax = New System.Windows.Forms.CheckBox()
        Me.BtnPay = New System.Windows.Forms.Button()
        Me.C1CApCode = New C1.Win.C1List.C1Combo()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LblStatus = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1NOutStand = New C1.Win.C1Input.C1NumericEdit()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.C1DDueDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.C1DInvDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtInvoiceNum = New System.Windows.Forms.TextBox()
        Me.LblVendor = New System.Windows.Forms.Label()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.ChkPaid = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtSchInvoiceNum = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtSchVendor = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblGst = New System.Windows.Forms.Label()
        Me.C1NGST = New C1.Win.C1Input.C1NumericEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.C1NTotal = New C1.Win.C1Input.C1NumericEdit()
        Me.LblOtherAmt = New System.Windows.Forms.Label()
        Me.C1NOtherAmt = New C1.Win.C1Input.C1NumericEdit()
        Me.LblOther = New System.Windows.Forms.Label()
        Me.C1NFreight = New C1.Win.C1Input.C1NumericEdit()
        Me.LblPst = New System.Windows.Forms.Label()
        Me.C1NPst = New C1.Win.C1Input.C1NumericEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.C1NSubTot = New C1.Win.C1Input.C1NumericEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1NAmount = New C1.Win.C1Input.C1NumericEdit()
        Me.ChkChgGst = New System.Windows.Forms.CheckBox()
        Me.ChkChgPst = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtVendor = New System.Windows.Forms.TextBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.TxtDescript = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DbGPayable = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.LblDecal = New System.Windows.Forms.Label()
        Me.LblChg = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.BtnDetail = New System.Windows.Forms.Button()
        Me.C1NLevy = New C1.Win.C1Input.C1NumericEdit()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.C1NDisCount = New C1.Win.C1Input.C1NumericEdit()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LblTaxable = New System.Windows.Forms.Label()
        CType(Me.C1CApCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOutStand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DDueDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DInvDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherAmt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFreight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSubTot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGPayable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLevy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NDisCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkCalcTax
        '
        Me.ChkCalcTax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkCalcTax.Location = New System.Drawing.Point(270, 560)
        Me.ChkCalcTax.Name = "ChkCalcTax"
        Me.ChkCalcTax.Size = New System.Drawing.Size(176, 19)
        Me.ChkCalcTax.TabIndex = 18
        Me.ChkCalcTax.Text = "Calculate Taxes Manually"
        '
        'BtnPay
        '
        Me.BtnPay.AccessibleDescription = ""
        Me.BtnPay.AccessibleName = ""
        Me.BtnPay.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPay.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPay.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPay.Location = New System.Drawing.Point(579, 386)
        Me.BtnPay.Name = "BtnPay"
        Me.BtnPay.Size = New System.Drawing.Size(110, 27)
        Me.BtnPay.TabIndex = 7
        Me.BtnPay.Text = "&Pay Invoice"
        Me.BtnPay.UseVisualStyleBackColor = False
        '
        'C1CApCode
        '
        Me.C1CApCode.Caption = ""
        Me.C1CApCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.C1CApCode.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.C1CApCode.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.C1CApCode.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.C1CApCode.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1CApCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1CApCode.Images.Add(CType(resources.GetObject("C1CApCode.Images"), System.Drawing.Image))
        Me.C1CApCode.Location = New System.Drawing.Point(270, 499)
        Me.C1CApCode.MatchEntryTimeout = CType(2000, Long)
        Me.C1CApCode.MaxDropDownItems = CType(5, Short)
        Me.C1CApCode.MaxLength = 32767
        Me.C1CApCode.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1CApCode.Name = "C1CApCode"
        Me.C1CApCode.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1CApCode.Size = New System.Drawing.Size(258, 21)
        Me.C1CApCode.TabIndex = 16
        Me.C1CApCode.PropBag = resources.GetString("C1CApCode.PropBag")
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(155, 499)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 18)
        Me.Label12.TabIndex = 210
        Me.Label12.Text = "Payable Type:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblStatus
        '
        Me.LblStatus.BackColor = System.Drawing.Color.Silver
        Me.LblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblStatus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblStatus.ForeColor = System.Drawing.Color.Navy
        Me.LblStatus.Location = New System.Drawing.Point(977, 427)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(87, 24)
        Me.LblStatus.TabIndex = 209
        Me.LblStatus.Text = "DUE"
        Me.LblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(768, 472)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 18)
        Me.Label1.TabIndex = 208
        Me.Label1.Text = "Outstanding:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOutStand
        '
        Me.C1NOutStand.BackColor = System.Drawing.Color.White
        Me.C1NOutStand.DataType = GetType(Double)
        Me.C1NOutStand.Enabled = False
        Me.C1NOutStand.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NOutStand.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFloat
        Me.C1NOutStand.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOutStand.Location = New System.Drawing.Point(916, 472)
        Me.C1NOutStand.Name = "C1NOutStand"
        Me.C1NOutStand.Size = New System.Drawing.Size(148, 19)
        Me.C1NOutStand.TabIndex = 15
        Me.C1NOutStand.Tag = "OUTSTAND"
        Me.C1NOutStand.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOutStand.Value = CType(0, Double)
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox4.Location = New System.Drawing.Point(930, 701)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(143, 3)
        Me.GroupBox4.TabIndex = 206
        Me.GroupBox4.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox3.Location = New System.Drawing.Point(599, 699)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(159, 3)
        Me.GroupBox3.TabIndex = 205
        Me.GroupBox3.TabStop = False
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(463, 474)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(108, 18)
        Me.Label11.TabIndex = 204
        Me.Label11.Text = "Due Date:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DDueDate
        '
        Me.C1DDueDate.BackColor = System.Drawing.Color.White
        Me.C1DDueDate.Calendar.DayNameLength = 1
        Me.C1DDueDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DDueDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DDueDate.EmptyAsNull = True
        Me.C1DDueDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DDueDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DDueDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DDueDate.Location = New System.Drawing.Point(573, 474)
        Me.C1DDueDate.Name = "C1DDueDate"
        Me.C1DDueDate.Size = New System.Drawing.Size(141, 19)
        Me.C1DDueDate.TabIndex = 14
        Me.C1DDueDate.Tag = "DUEDATE"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(155, 474)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 18)
        Me.Label10.TabIndex = 202
        Me.Label10.Text = "Invoice Date:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DInvDate
        '
        Me.C1DInvDate.BackColor = System.Drawing.Color.White
        Me.C1DInvDate.Calendar.DayNameLength = 1
        Me.C1DInvDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DInvDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DInvDate.EmptyAsNull = True
        Me.C1DInvDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DInvDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DInvDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DInvDate.Location = New System.Drawing.Point(270, 474)
        Me.C1DInvDate.Name = "C1DInvDate"
        Me.C1DInvDate.Size = New System.Drawing.Size(138, 19)
        Me.C1DInvDate.TabIndex = 13
        Me.C1DInvDate.Tag = "INVDATE"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(155, 450)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 18)
        Me.Label9.TabIndex = 200
        Me.Label9.Text = "Invoice #:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtInvoiceNum
        '
        Me.TxtInvoiceNum.BackColor = System.Drawing.Color.White
        Me.TxtInvoiceNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtInvoiceNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtInvoiceNum.Location = New System.Drawing.Point(270, 450)
        Me.TxtInvoiceNum.MaxLength = 20
        Me.TxtInvoiceNum.Name = "TxtInvoiceNum"
        Me.TxtInvoiceNum.Size = New System.Drawing.Size(206, 21)
        Me.TxtInvoiceNum.TabIndex = 12
        '
        'LblVendor
        '
        Me.LblVendor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblVendor.Location = New System.Drawing.Point(480, 427)
        Me.LblVendor.Name = "LblVendor"
        Me.LblVendor.Size = New System.Drawing.Size(424, 19)
        Me.LblVendor.TabIndex = 198
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(1138, 386)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(110, 27)
        Me.BtnBrowse.TabIndex = 10
        Me.BtnBrowse.Text = "&View All"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'ChkPaid
        '
        Me.ChkPaid.Checked = True
        Me.ChkPaid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPaid.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkPaid.Location = New System.Drawing.Point(803, 14)
        Me.ChkPaid.Name = "ChkPaid"
        Me.ChkPaid.Size = New System.Drawing.Size(206, 19)
        Me.ChkPaid.TabIndex = 2
        Me.ChkPaid.Text = "View Outstanding Invoices"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(335, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 18)
        Me.Label8.TabIndex = 196
        Me.Label8.Text = "Invoice:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSchInvoiceNum
        '
        Me.TxtSchInvoiceNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSchInvoiceNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSchInvoiceNum.Location = New System.Drawing.Point(447, 39)
        Me.TxtSchInvoiceNum.MaxLength = 20
        Me.TxtSchInvoiceNum.Name = "TxtSchInvoiceNum"
        Me.TxtSchInvoiceNum.Size = New System.Drawing.Size(192, 21)
        Me.TxtSchInvoiceNum.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(335, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(108, 18)
        Me.Label7.TabIndex = 194
        Me.Label7.Text = "Vendor:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSchVendor
        '
        Me.TxtSchVendor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSchVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSchVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSchVendor.Location = New System.Drawing.Point(447, 12)
        Me.TxtSchVendor.MaxLength = 20
        Me.TxtSchVendor.Name = "TxtSchVendor"
        Me.TxtSchVendor.Size = New System.Drawing.Size(242, 21)
        Me.TxtSchVendor.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 623)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1348, 2)
        Me.GroupBox2.TabIndex = 193
        Me.GroupBox2.TabStop = False
        '
        'LblGst
        '
        Me.LblGst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblGst.Location = New System.Drawing.Point(444, 652)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(152, 18)
        Me.LblGst.TabIndex = 192
        Me.LblGst.Text = "GST:"
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NGST
        '
        Me.C1NGST.BackColor = System.Drawing.Color.White
        Me.C1NGST.DataType = GetType(Double)
        Me.C1NGST.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NGST.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NGST.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFloat
        Me.C1NGST.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NGST.Location = New System.Drawing.Point(599, 652)
        Me.C1NGST.Name = "C1NGST"
        Me.C1NGST.Size = New System.Drawing.Size(148, 19)
        Me.C1NGST.TabIndex = 24
        Me.C1NGST.Tag = "GST"
        Me.C1NGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NGST.Value = CType(0, Double)
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(839, 708)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 18)
        Me.Label6.TabIndex = 190
        Me.Label6.Text = "Total:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NTotal
        '
        Me.C1NTotal.BackColor = System.Drawing.Color.White
        Me.C1NTotal.DataType = GetType(Double)
        Me.C1NTotal.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NTotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NTotal.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFloat
        Me.C1NTotal.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NTotal.Location = New System.Drawing.Point(934, 708)
        Me.C1NTotal.Name = "C1NTotal"
        Me.C1NTotal.Size = New System.Drawing.Size(143, 19)
        Me.C1NTotal.TabIndex = 29
        Me.C1NTotal.Tag = "LINETOTAL"
        Me.C1NTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NTotal.Value = CType(0, Double)
        '
        'LblOtherAmt
        '
        Me.LblOtherAmt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblOtherAmt.Location = New System.Drawing.Point(839, 676)
        Me.LblOtherAmt.Name = "LblOtherAmt"
        Me.LblOtherAmt.Size = New System.Drawing.Size(92, 18)
        Me.LblOtherAmt.TabIndex = 188
        Me.LblOtherAmt.Text = "Other:"
        Me.LblOtherAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherAmt
        '
        Me.C1NOtherAmt.BackColor = System.Drawing.Color.White
        Me.C1NOtherAmt.DataType = GetType(Double)
        Me.C1NOtherAmt.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NOtherAmt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NOtherAmt.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFloat
        Me.C1NOtherAmt.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherAmt.Location = New System.Drawing.Point(934, 676)
        Me.C1NOtherAmt.Name = "C1NOtherAmt"
        Me.C1NOtherAmt.Size = New System.Drawing.Size(128, 19)
        Me.C1NOtherAmt.TabIndex = 28
        Me.C1NOtherAmt.Tag = "OTHERAMT"
        Me.C1NOtherAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherAmt.Value = CType(0, Double)
        '
        'LblOther
        '
        Me.LblOther.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblOther.Location = New System.Drawing.Point(839, 650)
        Me.LblOther.Name = "LblOther"
        Me.LblOther.Size = New System.Drawing.Size(92, 18)
        Me.LblOther.TabIndex = 186
        Me.LblOther.Text = "Freight:"
        Me.LblOther.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NFreight
        '
        Me.C1NFreight.BackColor = System.Drawing.Color.White
        Me.C1NFreight.DataType = GetType(Double)
        Me.C1NFreight.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NFreight.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NFreight.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFloat
        Me.C1NFreight.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFreight.Location = New System.Drawing.Point(934, 650)
        Me.C1NFreight.Name = "C1NFreight"
        Me.C1NFreight.Size = New System.Drawing.Size(128, 19)
        Me.C1NFreight.TabIndex = 27
        Me.C1NFreight.Tag = "Freight"
        Me.C1NFreight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFreight.Value = CType(0, Double)
        '
        'LblPst
        '
        Me.LblPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPst.Location = New System.Drawing.Point(444, 676)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(152, 18)
        Me.LblPst.TabIndex = 184
        Me.LblPst.Text = "PST:"
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPst
        '
        Me.C1NPst.BackColor = System.Drawing.Color.White
        Me.C1NPst.DataType = GetType(Double)
        Me.C1NPst.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NPst.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFloat
        Me.C1NPst.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPst.Location = New System.Drawing.Point(599, 676)
        Me.C1NPst.Name = "C1NPst"
        Me.C1NPst.Size = New System.Drawing.Size(148, 19)
        Me.C1NPst.TabIndex = 25
        Me.C1NPst.Tag = "PST"
        Me.C1NPst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPst.Value = CType(0, Double)
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(444, 710)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 18)
        Me.Label5.TabIndex = 182
        Me.Label5.Text = "Sub-Total:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NSubTot
        '
        Me.C1NSubTot.BackColor = System.Drawing.Color.White
        Me.C1NSubTot.DataType = GetType(Double)
        Me.C1NSubTot.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NSubTot.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NSubTot.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFloat
        Me.C1NSubTot.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSubTot.Location = New System.Drawing.Point(599, 710)
        Me.C1NSubTot.Name = "C1NSubTot"
        Me.C1NSubTot.Size = New System.Drawing.Size(159, 19)
        Me.C1NSubTot.TabIndex = 26
        Me.C1NSubTot.Tag = "SUBTOT"
        Me.C1NSubTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NSubTot.Value = CType(0, Double)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(72, 652)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 18)
        Me.Label2.TabIndex = 180
        Me.Label2.Text = "Amount:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NAmount
        '
        Me.C1NAmount.BackColor = System.Drawing.Color.White
        Me.C1NAmount.DataType = GetType(Double)
        Me.C1NAmount.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NAmount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NAmount.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFloat
        Me.C1NAmount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NAmount.Location = New System.Drawing.Point(270, 652)
        Me.C1NAmount.Name = "C1NAmount"
        Me.C1NAmount.Size = New System.Drawing.Size(154, 19)
        Me.C1NAmount.TabIndex = 21
        Me.C1NAmount.Tag = "AMOUNT"
        Me.C1NAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NAmount.Value = CType(0, Double)
        '
        'ChkChgGst
        '
        Me.ChkChgGst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgGst.Location = New System.Drawing.Point(480, 560)
        Me.ChkChgGst.Name = "ChkChgGst"
        Me.ChkChgGst.Size = New System.Drawing.Size(223, 19)
        Me.ChkChgGst.TabIndex = 19
        Me.ChkChgGst.Text = "Charge GST"
        '
        'ChkChgPst
        '
        Me.ChkChgPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgPst.Location = New System.Drawing.Point(480, 585)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(223, 19)
        Me.ChkChgPst.TabIndex = 20
        Me.ChkChgPst.Text = "Charge PST"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(155, 524)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 18)
        Me.Label4.TabIndex = 175
        Me.Label4.Text = "Description:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(155, 427)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 18)
        Me.Label3.TabIndex = 174
        Me.Label3.Text = "Vendor Code:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVendor
        '
        Me.TxtVendor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtVendor.Location = New System.Drawing.Point(270, 427)
        Me.TxtVendor.MaxLength = 20
        Me.TxtVendor.Name = "TxtVendor"
        Me.TxtVendor.Size = New System.Drawing.Size(206, 21)
        Me.TxtVendor.TabIndex = 11
        Me.TxtVendor.Tag = "VENDOR"
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(1122, 704)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(95, 28)
        Me.BtnCancel.TabIndex = 31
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
        Me.BtnSave.Location = New System.Drawing.Point(1122, 652)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(95, 28)
        Me.BtnSave.TabIndex = 30
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'TxtDescript
        '
        Me.TxtDescript.BackColor = System.Drawing.Color.White
        Me.TxtDescript.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtDescript.Location = New System.Drawing.Point(270, 524)
        Me.TxtDescript.MaxLength = 100
        Me.TxtDescript.Name = "TxtDescript"
        Me.TxtDescript.Size = New System.Drawing.Size(826, 21)
        Me.TxtDescript.TabIndex = 17
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 419)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1348, 2)
        Me.GroupBox1.TabIndex = 78
        Me.GroupBox1.TabStop = False
        '
        'DbGPayable
        '
        Me.DbGPayable.AllowUpdate = False
        Me.DbGPayable.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPayable.Caption = "Payables Invoices"
        Me.DbGPayable.CaptionHeight = 17
        Me.DbGPayable.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPayable.ForeColor = System.Drawing.Color.Red
        Me.DbGPayable.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPayable.Images.Add(CType(resources.GetObject("DbGPayable.Images"), System.Drawing.Image))
        Me.DbGPayable.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGPayable.Location = New System.Drawing.Point(12, 70)
        Me.DbGPayable.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGPayable.Name = "DbGPayable"
        Me.DbGPayable.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPayable.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPayable.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGPayable.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGPayable.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPayable.RowHeight = 18
        Me.DbGPayable.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPayable.Size = New System.Drawing.Size(1324, 301)
        Me.DbGPayable.TabIndex = 3
        Me.DbGPayable.Text = "Payables Invoices"
        Me.DbGPayable.UseCompatibleTextRendering = False
        Me.DbGPayable.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGPayable.PropBag = resources.GetString("DbGPayable.PropBag")
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(952, 386)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(110, 27)
        Me.BtnExit.TabIndex = 9
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnDel
        '
        Me.BtnDel.AccessibleDescription = ""
        Me.BtnDel.AccessibleName = ""
        Me.BtnDel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDel.Location = New System.Drawing.Point(759, 386)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(110, 27)
        Me.BtnDel.TabIndex = 8
        Me.BtnDel.Text = "&Delete"
        Me.BtnDel.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(70, 386)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(110, 27)
        Me.BtnEdit.TabIndex = 4
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(245, 386)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(110, 27)
        Me.BtnAdd.TabIndex = 5
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 381)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1348, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'LblDecal
        '
        Me.LblDecal.BackColor = System.Drawing.Color.Silver
        Me.LblDecal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDecal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblDecal.ForeColor = System.Drawing.Color.Navy
        Me.LblDecal.Location = New System.Drawing.Point(875, 496)
        Me.LblDecal.Name = "LblDecal"
        Me.LblDecal.Size = New System.Drawing.Size(231, 24)
        Me.LblDecal.TabIndex = 211
        Me.LblDecal.Text = "DECAL"
        Me.LblDecal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblDecal.Visible = False
        '
        'LblChg
        '
        Me.LblChg.BackColor = System.Drawing.Color.Silver
        Me.LblChg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblChg.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblChg.ForeColor = System.Drawing.Color.Navy
        Me.LblChg.Location = New System.Drawing.Point(726, 584)
        Me.LblChg.Name = "LblChg"
        Me.LblChg.Size = New System.Drawing.Size(370, 19)
        Me.LblChg.TabIndex = 411
        Me.LblChg.Text = "Updated by:"
        Me.LblChg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(0, 62)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1348, 2)
        Me.GroupBox5.TabIndex = 412
        Me.GroupBox5.TabStop = False
        '
        'BtnDetail
        '
        Me.BtnDetail.AccessibleDescription = ""
        Me.BtnDetail.AccessibleName = ""
        Me.BtnDetail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDetail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDetail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDetail.Location = New System.Drawing.Point(407, 386)
        Me.BtnDetail.Name = "BtnDetail"
        Me.BtnDetail.Size = New System.Drawing.Size(110, 27)
        Me.BtnDetail.TabIndex = 6
        Me.BtnDetail.Text = "De&tail"
        Me.BtnDetail.UseVisualStyleBackColor = False
        '
        'C1NLevy
        '
        Me.C1NLevy.BackColor = System.Drawing.Color.White
        Me.C1NLevy.DataType = GetType(Double)
        Me.C1NLevy.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NLevy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NLevy.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFloat
        Me.C1NLevy.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLevy.Location = New System.Drawing.Point(270, 677)
        Me.C1NLevy.Name = "C1NLevy"
        Me.C1NLevy.Size = New System.Drawing.Size(154, 19)
        Me.C1NLevy.TabIndex = 22
        Me.C1NLevy.Tag = "LEVY"
        Me.C1NLevy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NLevy.Value = CType(0, Double)
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(72, 677)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(197, 18)
        Me.Label13.TabIndex = 476
        Me.Label13.Text = "Environment Handling Fee (Levy):"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NDisCount
        '
        Me.C1NDisCount.BackColor = System.Drawing.Color.White
        Me.C1NDisCount.DataType = GetType(Double)
        Me.C1NDisCount.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NDisCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NDisCount.ForeColor = System.Drawing.Color.Red
        Me.C1NDisCount.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFloat
        Me.C1NDisCount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NDisCount.Location = New System.Drawing.Point(270, 707)
        Me.C1NDisCount.Name = "C1NDisCount"
        Me.C1NDisCount.Size = New System.Drawing.Size(154, 19)
        Me.C1NDisCount.TabIndex = 23
        Me.C1NDisCount.Tag = "DISCOUNT"
        Me.C1NDisCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NDisCount.Value = CType(0, Double)
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label22.Location = New System.Drawing.Point(75, 707)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(192, 18)
        Me.Label22.TabIndex = 522
        Me.Label22.Text = "Discount:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(75, 733)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(192, 18)
        Me.Label20.TabIndex = 524
        Me.Label20.Text = "Taxable Amount:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTaxable
        '
        Me.LblTaxable.BackColor = System.Drawing.Color.White
        Me.LblTaxable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTaxable.Location = New System.Drawing.Point(270, 733)
        Me.LblTaxable.Name = "LblTaxable"
        Me.LblTaxable.Size = New System.Drawing.Size(154, 19)
        Me.LblTaxable.TabIndex = 523
        Me.LblTaxable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'Payable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1344, 764)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.LblTaxable)
        Me.Controls.Add(Me.C1NDisCount)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.C1NLevy)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.BtnDetail)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.LblChg)
        Me.Controls.Add(Me.LblDecal)
        Me.Controls.Add(Me.ChkPaid)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ChkCalcTax)
        Me.Controls.Add(Me.TxtSchInvoiceNum)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BtnPay)
        Me.Controls.Add(Me.TxtSchVendor)
        Me.Controls.Add(Me.C1CApCode)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.DbGPayable)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.LblStatus)
        Me.Controls.Add(Me.C1NAmount)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C1NOutStand)
        Me.Controls.Add(Me.C1NSubTot)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.C1DDueDate)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.C1NPst)
        Me.Controls.Add(Me.C1DInvDate)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LblPst)
        Me.Controls.Add(Me.TxtInvoiceNum)
        Me.Controls.Add(Me.C1NFreight)
        Me.Controls.Add(Me.LblVendor)
        Me.Controls.Add(Me.LblOther)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.C1NOtherAmt)
        Me.Controls.Add(Me.LblOtherAmt)
        Me.Controls.Add(Me.C1NTotal)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.C1NGST)
        Me.Controls.Add(Me.LblGst)
        Me.Controls.Add(Me.ChkChgGst)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ChkChgPst)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.TxtVendor)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.TxtDescript)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Payable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payables"
        CType(Me.C1CApCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOutStand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DDueDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DInvDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherAmt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFreight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSubTot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGPayable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLevy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NDisCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents LblDecal As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDetail As System.Windows.Forms.Button
    Friend WithEvents C1NLevy As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents C1NDisCount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents LblTaxable As System.Windows.Forms.Label
    Friend WithEvents LblChg As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblGst As System.Windows.Forms.Label
    Friend WithEvents C1NGST As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblOther As System.Windows.Forms.Label
    Friend WithEvents LblPst As System.Windows.Forms.Label
    Friend WithEvents C1NPst As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ChkChgPst As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DbGPayable As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents TxtSchVendor As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtSchInvoiceNum As System.Windows.Forms.TextBox
    Friend WithEvents ChkPaid As System.Windows.Forms.CheckBox
    Friend WithEvents TxtVendor As System.Windows.Forms.TextBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents LblVendor As System.Windows.Forms.Label
    Friend WithEvents TxtInvoiceNum As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents C1DInvDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents C1DDueDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents LblOtherAmt As System.Windows.Forms.Label
    Friend WithEvents C1NOtherAmt As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NFreight As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NSubTot As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NAmount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkChgGst As System.Windows.Forms.CheckBox
    Friend WithEvents TxtDescript As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents C1NOutStand As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents C1CApCode As C1.Win.C1List.C1Combo
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1NTotal As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents BtnPay As System.Windows.Forms.Button
    Friend WithEvents ChkCalcTax As System.Windows.Forms.CheckBox
End Class
