<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrInv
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrInv))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnAll = New System.Windows.Forms.Button()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtSixId = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtRegNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtUnitNo = New System.Windows.Forms.TextBox()
        Me.TxtPlateNo = New System.Windows.Forms.TextBox()
        Me.C1DToDate = New C1.Win.C1Input.C1DateEdit()
        Me.C1DFromDate = New C1.Win.C1Input.C1DateEdit()
        Me.ChkOutstanding = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtSchName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.DbGInv = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnPrintOne = New System.Windows.Forms.Button()
        Me.TxtSchId = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtVeh_Id = New System.Windows.Forms.TextBox()
        Me.BtnPayment = New System.Windows.Forms.Button()
        Me.BtnInvoice = New System.Windows.Forms.Button()
        Me.BtnPrGrid = New System.Windows.Forms.Button()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.C1NToInv = New C1.Win.C1Input.C1NumericEdit()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.C1NFromInv = New C1.Win.C1Input.C1NumericEdit()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BtnPrList = New System.Windows.Forms.Button()
        Me.TdbCell = New C1.Win.C1Input.C1TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.C1NTot = New C1.Win.C1Input.C1NumericEdit()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ChkClosed = New System.Windows.Forms.CheckBox()
        Me.ChkSortInv = New System.Windows.Forms.CheckBox()
        Me.ChkSortInvDate = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.BtnSelectAll = New System.Windows.Forms.Button()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGInv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NToInv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFromInv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbCell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Silver
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 79)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1497, 2)
        Me.GroupBox2.TabIndex = 187
        Me.GroupBox2.TabStop = False
        '
        'BtnAll
        '
        Me.BtnAll.AccessibleDescription = ""
        Me.BtnAll.AccessibleName = ""
        Me.BtnAll.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAll.Location = New System.Drawing.Point(303, 669)
        Me.BtnAll.Name = "BtnAll"
        Me.BtnAll.Size = New System.Drawing.Size(100, 27)
        Me.BtnAll.TabIndex = 18
        Me.BtnAll.Text = "Print &All"
        Me.BtnAll.UseVisualStyleBackColor = False
        '
        'BtnSearch
        '
        Me.BtnSearch.AccessibleDescription = ""
        Me.BtnSearch.AccessibleName = ""
        Me.BtnSearch.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnSearch.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSearch.Location = New System.Drawing.Point(1106, 137)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(121, 31)
        Me.BtnSearch.TabIndex = 15
        Me.BtnSearch.Text = "&Search"
        Me.BtnSearch.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(455, 177)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 18)
        Me.Label8.TabIndex = 186
        Me.Label8.Text = "To Invoice Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(455, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 18)
        Me.Label7.TabIndex = 185
        Me.Label7.Text = "From Invoice Date:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(455, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 18)
        Me.Label6.TabIndex = 184
        Me.Label6.Text = "Plate Number:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(43, 201)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(151, 18)
        Me.Label5.TabIndex = 183
        Me.Label5.Text = "Last 6/8 Digits of VIN:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSixId
        '
        Me.TxtSixId.BackColor = System.Drawing.Color.White
        Me.TxtSixId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSixId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtSixId.Location = New System.Drawing.Point(197, 201)
        Me.TxtSixId.MaxLength = 8
        Me.TxtSixId.Name = "TxtSixId"
        Me.TxtSixId.Size = New System.Drawing.Size(120, 21)
        Me.TxtSixId.TabIndex = 9
        Me.TxtSixId.Tag = "SIXID"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(43, 177)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(151, 18)
        Me.Label4.TabIndex = 181
        Me.Label4.Text = "Registration #:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRegNo
        '
        Me.TxtRegNo.BackColor = System.Drawing.Color.White
        Me.TxtRegNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRegNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtRegNo.Location = New System.Drawing.Point(197, 177)
        Me.TxtRegNo.MaxLength = 15
        Me.TxtRegNo.Name = "TxtRegNo"
        Me.TxtRegNo.Size = New System.Drawing.Size(190, 21)
        Me.TxtRegNo.TabIndex = 8
        Me.TxtRegNo.Tag = "REGNO"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(43, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(151, 18)
        Me.Label2.TabIndex = 179
        Me.Label2.Text = "Unit Number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUnitNo
        '
        Me.TxtUnitNo.BackColor = System.Drawing.Color.White
        Me.TxtUnitNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUnitNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtUnitNo.Location = New System.Drawing.Point(197, 130)
        Me.TxtUnitNo.MaxLength = 15
        Me.TxtUnitNo.Name = "TxtUnitNo"
        Me.TxtUnitNo.Size = New System.Drawing.Size(168, 21)
        Me.TxtUnitNo.TabIndex = 6
        Me.TxtUnitNo.Tag = "UNITNO"
        '
        'TxtPlateNo
        '
        Me.TxtPlateNo.BackColor = System.Drawing.Color.White
        Me.TxtPlateNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPlateNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtPlateNo.Location = New System.Drawing.Point(575, 130)
        Me.TxtPlateNo.MaxLength = 12
        Me.TxtPlateNo.Name = "TxtPlateNo"
        Me.TxtPlateNo.Size = New System.Drawing.Size(146, 21)
        Me.TxtPlateNo.TabIndex = 10
        Me.TxtPlateNo.Tag = "MAKE"
        '
        'C1DToDate
        '
        Me.C1DToDate.BackColor = System.Drawing.Color.White
        Me.C1DToDate.Calendar.DayNameLength = 1
        Me.C1DToDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DToDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DToDate.EmptyAsNull = True
        Me.C1DToDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DToDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DToDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DToDate.Location = New System.Drawing.Point(575, 177)
        Me.C1DToDate.Name = "C1DToDate"
        Me.C1DToDate.Size = New System.Drawing.Size(146, 19)
        Me.C1DToDate.TabIndex = 12
        Me.C1DToDate.Tag = Nothing
        '
        'C1DFromDate
        '
        Me.C1DFromDate.BackColor = System.Drawing.Color.White
        Me.C1DFromDate.Calendar.DayNameLength = 1
        Me.C1DFromDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DFromDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DFromDate.EmptyAsNull = True
        Me.C1DFromDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DFromDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DFromDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DFromDate.Location = New System.Drawing.Point(575, 154)
        Me.C1DFromDate.Name = "C1DFromDate"
        Me.C1DFromDate.Size = New System.Drawing.Size(146, 19)
        Me.C1DFromDate.TabIndex = 11
        Me.C1DFromDate.Tag = Nothing
        '
        'ChkOutstanding
        '
        Me.ChkOutstanding.Checked = True
        Me.ChkOutstanding.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkOutstanding.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkOutstanding.Location = New System.Drawing.Point(197, 93)
        Me.ChkOutstanding.Name = "ChkOutstanding"
        Me.ChkOutstanding.Size = New System.Drawing.Size(253, 20)
        Me.ChkOutstanding.TabIndex = 4
        Me.ChkOutstanding.Text = "Outstanding Invoices only"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 228)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1497, 2)
        Me.GroupBox1.TabIndex = 173
        Me.GroupBox1.TabStop = False
        '
        'TxtSchName
        '
        Me.TxtSchName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSchName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtSchName.Location = New System.Drawing.Point(315, 55)
        Me.TxtSchName.MaxLength = 50
        Me.TxtSchName.Name = "TxtSchName"
        Me.TxtSchName.Size = New System.Drawing.Size(493, 21)
        Me.TxtSchName.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(188, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 18)
        Me.Label3.TabIndex = 172
        Me.Label3.Text = "Customer Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbPhone
        '
        Me.TdbPhone.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TdbPhone.Location = New System.Drawing.Point(315, 8)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(148, 19)
        Me.TdbPhone.TabIndex = 0
        Me.TdbPhone.Tag = Nothing
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPhone.Location = New System.Drawing.Point(188, 8)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(124, 18)
        Me.LblPhone.TabIndex = 170
        Me.LblPhone.Text = "Telephone #:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DbGInv
        '
        Me.DbGInv.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGInv.Caption = "Invoice List"
        Me.DbGInv.CaptionHeight = 17
        Me.DbGInv.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGInv.ForeColor = System.Drawing.Color.Red
        Me.DbGInv.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGInv.Images.Add(CType(resources.GetObject("DbGInv.Images"), System.Drawing.Image))
        Me.DbGInv.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGInv.Location = New System.Drawing.Point(10, 267)
        Me.DbGInv.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGInv.Name = "DbGInv"
        Me.DbGInv.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGInv.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGInv.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGInv.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGInv.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGInv.RowHeight = 18
        Me.DbGInv.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGInv.Size = New System.Drawing.Size(1480, 380)
        Me.DbGInv.TabIndex = 16
        Me.DbGInv.Text = "Invoice List"
        Me.DbGInv.UseCompatibleTextRendering = False
        Me.DbGInv.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGInv.PropBag = resources.GetString("DbGInv.PropBag")
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(1070, 669)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 27)
        Me.BtnExit.TabIndex = 22
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnPrintOne
        '
        Me.BtnPrintOne.AccessibleDescription = ""
        Me.BtnPrintOne.AccessibleName = ""
        Me.BtnPrintOne.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrintOne.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrintOne.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrintOne.Location = New System.Drawing.Point(89, 669)
        Me.BtnPrintOne.Name = "BtnPrintOne"
        Me.BtnPrintOne.Size = New System.Drawing.Size(140, 27)
        Me.BtnPrintOne.TabIndex = 17
        Me.BtnPrintOne.Text = "Print &Highlighted"
        Me.BtnPrintOne.UseVisualStyleBackColor = False
        '
        'TxtSchId
        '
        Me.TxtSchId.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSchId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtSchId.Location = New System.Drawing.Point(315, 32)
        Me.TxtSchId.MaxLength = 20
        Me.TxtSchId.Name = "TxtSchId"
        Me.TxtSchId.Size = New System.Drawing.Size(222, 21)
        Me.TxtSchId.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(188, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 18)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 661)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1497, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(43, 154)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(151, 18)
        Me.Label9.TabIndex = 189
        Me.Label9.Text = "VIN:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVeh_Id
        '
        Me.TxtVeh_Id.BackColor = System.Drawing.Color.White
        Me.TxtVeh_Id.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVeh_Id.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtVeh_Id.Location = New System.Drawing.Point(197, 154)
        Me.TxtVeh_Id.MaxLength = 20
        Me.TxtVeh_Id.Name = "TxtVeh_Id"
        Me.TxtVeh_Id.Size = New System.Drawing.Size(209, 21)
        Me.TxtVeh_Id.TabIndex = 7
        Me.TxtVeh_Id.Tag = "REGNO"
        '
        'BtnPayment
        '
        Me.BtnPayment.AccessibleDescription = ""
        Me.BtnPayment.AccessibleName = ""
        Me.BtnPayment.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPayment.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPayment.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPayment.Location = New System.Drawing.Point(731, 669)
        Me.BtnPayment.Name = "BtnPayment"
        Me.BtnPayment.Size = New System.Drawing.Size(100, 27)
        Me.BtnPayment.TabIndex = 20
        Me.BtnPayment.Text = "Pa&yment"
        Me.BtnPayment.UseVisualStyleBackColor = False
        '
        'BtnInvoice
        '
        Me.BtnInvoice.AccessibleDescription = ""
        Me.BtnInvoice.AccessibleName = ""
        Me.BtnInvoice.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnInvoice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnInvoice.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnInvoice.Location = New System.Drawing.Point(912, 669)
        Me.BtnInvoice.Name = "BtnInvoice"
        Me.BtnInvoice.Size = New System.Drawing.Size(100, 27)
        Me.BtnInvoice.TabIndex = 21
        Me.BtnInvoice.Text = "To &Invoice"
        Me.BtnInvoice.UseVisualStyleBackColor = False
        '
        'BtnPrGrid
        '
        Me.BtnPrGrid.AccessibleDescription = ""
        Me.BtnPrGrid.AccessibleName = ""
        Me.BtnPrGrid.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrGrid.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrGrid.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrGrid.Location = New System.Drawing.Point(1303, 669)
        Me.BtnPrGrid.Name = "BtnPrGrid"
        Me.BtnPrGrid.Size = New System.Drawing.Size(100, 27)
        Me.BtnPrGrid.TabIndex = 23
        Me.BtnPrGrid.Text = "Print &Grid"
        Me.BtnPrGrid.UseVisualStyleBackColor = False
        '
        'LblMsg
        '
        Me.LblMsg.AutoSize = True
        Me.LblMsg.BackColor = System.Drawing.Color.Silver
        Me.LblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMsg.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblMsg.ForeColor = System.Drawing.Color.Navy
        Me.LblMsg.Location = New System.Drawing.Point(806, 32)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(2, 17)
        Me.LblMsg.TabIndex = 220
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMsg.Visible = False
        '
        'C1NToInv
        '
        Me.C1NToInv.DataType = GetType(Long)
        Me.C1NToInv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NToInv.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.C1NToInv.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NToInv.Location = New System.Drawing.Point(907, 154)
        Me.C1NToInv.Name = "C1NToInv"
        Me.C1NToInv.Size = New System.Drawing.Size(138, 19)
        Me.C1NToInv.TabIndex = 14
        Me.C1NToInv.Tag = Nothing
        Me.C1NToInv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(771, 154)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(135, 18)
        Me.Label13.TabIndex = 224
        Me.Label13.Text = "To Invoice Number:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NFromInv
        '
        Me.C1NFromInv.DataType = GetType(Long)
        Me.C1NFromInv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NFromInv.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.C1NFromInv.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFromInv.Location = New System.Drawing.Point(907, 130)
        Me.C1NFromInv.Name = "C1NFromInv"
        Me.C1NFromInv.Size = New System.Drawing.Size(138, 19)
        Me.C1NFromInv.TabIndex = 13
        Me.C1NFromInv.Tag = Nothing
        Me.C1NFromInv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(771, 130)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(135, 18)
        Me.Label12.TabIndex = 223
        Me.Label12.Text = "From Invoice Number:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnPrList
        '
        Me.BtnPrList.AccessibleDescription = ""
        Me.BtnPrList.AccessibleName = ""
        Me.BtnPrList.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrList.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrList.Location = New System.Drawing.Point(531, 669)
        Me.BtnPrList.Name = "BtnPrList"
        Me.BtnPrList.Size = New System.Drawing.Size(100, 27)
        Me.BtnPrList.TabIndex = 19
        Me.BtnPrList.Text = "&Print List"
        Me.BtnPrList.UseVisualStyleBackColor = False
        '
        'TdbCell
        '
        Me.TdbCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TdbCell.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbCell.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbCell.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbCell.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TdbCell.Location = New System.Drawing.Point(660, 8)
        Me.TdbCell.Name = "TdbCell"
        Me.TdbCell.Size = New System.Drawing.Size(148, 19)
        Me.TdbCell.TabIndex = 1
        Me.TdbCell.Tag = Nothing
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(533, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(124, 18)
        Me.Label10.TabIndex = 226
        Me.Label10.Text = "Cellular #:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NTot
        '
        Me.C1NTot.BackColor = System.Drawing.Color.White
        Me.C1NTot.DataType = GetType(Double)
        Me.C1NTot.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NTot.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NTot.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NTot.Location = New System.Drawing.Point(1106, 201)
        Me.C1NTot.Name = "C1NTot"
        Me.C1NTot.Size = New System.Drawing.Size(180, 19)
        Me.C1NTot.TabIndex = 227
        Me.C1NTot.Tag = "PRICE"
        Me.C1NTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(686, 201)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(420, 18)
        Me.Label11.TabIndex = 228
        Me.Label11.Text = "Total Total Amount Owing of selected invoices:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkClosed
        '
        Me.ChkClosed.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkClosed.Location = New System.Drawing.Point(575, 93)
        Me.ChkClosed.Name = "ChkClosed"
        Me.ChkClosed.Size = New System.Drawing.Size(275, 20)
        Me.ChkClosed.TabIndex = 5
        Me.ChkClosed.Text = "Closed Invoices Only (Posted)"
        '
        'ChkSortInv
        '
        Me.ChkSortInv.Checked = True
        Me.ChkSortInv.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkSortInv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkSortInv.Location = New System.Drawing.Point(1286, 87)
        Me.ChkSortInv.Name = "ChkSortInv"
        Me.ChkSortInv.Size = New System.Drawing.Size(189, 20)
        Me.ChkSortInv.TabIndex = 229
        Me.ChkSortInv.Text = "Sort by Invoice Number"
        '
        'ChkSortInvDate
        '
        Me.ChkSortInvDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkSortInvDate.Location = New System.Drawing.Point(1286, 113)
        Me.ChkSortInvDate.Name = "ChkSortInvDate"
        Me.ChkSortInvDate.Size = New System.Drawing.Size(189, 20)
        Me.ChkSortInvDate.TabIndex = 230
        Me.ChkSortInvDate.Text = "Sort by Invoice Date"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Silver
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox3.Location = New System.Drawing.Point(1258, 79)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(2, 60)
        Me.GroupBox3.TabIndex = 231
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Silver
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox4.Location = New System.Drawing.Point(1258, 137)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(238, 2)
        Me.GroupBox4.TabIndex = 232
        Me.GroupBox4.TabStop = False
        '
        'BtnSelectAll
        '
        Me.BtnSelectAll.AccessibleDescription = ""
        Me.BtnSelectAll.AccessibleName = ""
        Me.BtnSelectAll.BackColor = System.Drawing.Color.Silver
        Me.BtnSelectAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSelectAll.ForeColor = System.Drawing.Color.Black
        Me.BtnSelectAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSelectAll.Location = New System.Drawing.Point(12, 236)
        Me.BtnSelectAll.Name = "BtnSelectAll"
        Me.BtnSelectAll.Size = New System.Drawing.Size(83, 27)
        Me.BtnSelectAll.TabIndex = 701
        Me.BtnSelectAll.Text = "&Select ALL"
        Me.BtnSelectAll.UseVisualStyleBackColor = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PrInv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1497, 714)
        Me.Controls.Add(Me.BtnSelectAll)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ChkSortInvDate)
        Me.Controls.Add(Me.ChkSortInv)
        Me.Controls.Add(Me.ChkClosed)
        Me.Controls.Add(Me.C1NTot)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TdbCell)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.BtnPrList)
        Me.Controls.Add(Me.C1NToInv)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.C1NFromInv)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.BtnPrGrid)
        Me.Controls.Add(Me.BtnInvoice)
        Me.Controls.Add(Me.BtnPayment)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtVeh_Id)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ChkOutstanding)
        Me.Controls.Add(Me.TxtSchName)
        Me.Controls.Add(Me.BtnSearch)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.BtnAll)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtSchId)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BtnPrintOne)
        Me.Controls.Add(Me.TxtSixId)
        Me.Controls.Add(Me.DbGInv)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtRegNo)
        Me.Controls.Add(Me.C1DFromDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C1DToDate)
        Me.Controls.Add(Me.TxtUnitNo)
        Me.Controls.Add(Me.TxtPlateNo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "PrInv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Invoice(s)"
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGInv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NToInv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFromInv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbCell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtSchName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents DbGInv As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents TxtSchId As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents ChkOutstanding As System.Windows.Forms.CheckBox
    Friend WithEvents C1DFromDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents C1DToDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents TxtPlateNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtUnitNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtRegNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtSixId As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents BtnPrintOne As System.Windows.Forms.Button
    Friend WithEvents BtnAll As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtVeh_Id As System.Windows.Forms.TextBox
    Friend WithEvents BtnPayment As System.Windows.Forms.Button
    Friend WithEvents BtnInvoice As System.Windows.Forms.Button
    Friend WithEvents BtnPrGrid As System.Windows.Forms.Button
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents C1NToInv As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents C1NFromInv As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents BtnPrList As System.Windows.Forms.Button
    Friend WithEvents TdbCell As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents C1NTot As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ChkClosed As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSortInv As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSortInvDate As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSelectAll As System.Windows.Forms.Button
End Class
