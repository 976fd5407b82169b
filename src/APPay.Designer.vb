<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class APPay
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(APPay))
        Me.C1DDueDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.BtnCheque = New System.Windows.Forms.Button()
        Me.BtnDistribute = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.LblApplied = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LblApply = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblOwe = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.C1NAmount = New C1.Win.C1Input.C1NumericEdit()
        Me.C1DPayDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.C1DCheqDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbPayType = New System.Windows.Forms.ComboBox()
        Me.LblVendor = New System.Windows.Forms.Label()
        Me.DbGPay = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.TxtCheqNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnPost = New System.Windows.Forms.Button()
        Me.BtnPayOne = New System.Windows.Forms.Button()
        Me.BtnPayAll = New System.Windows.Forms.Button()
        Me.TxtVendor = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Pdoc = New C1.C1Preview.C1PrintDocument()
        Me.C1RepCheq = New C1.Win.FlexReport.C1FlexReport()
        CType(Me.C1DDueDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DPayDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DCheqDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGPay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1DDueDate
        '
        Me.C1DDueDate.BackColor = System.Drawing.Color.White
        Me.C1DDueDate.Calendar.DayNameLength = 1
        Me.C1DDueDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DDueDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DDueDate.EmptyAsNull = True
        Me.C1DDueDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DDueDate.FormatType = C1.Win.C1Input.FormatTypeEnum.YearMonthDay
        Me.C1DDueDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DDueDate.Location = New System.Drawing.Point(132, 24)
        Me.C1DDueDate.Name = "C1DDueDate"
        Me.C1DDueDate.Size = New System.Drawing.Size(144, 19)
        Me.C1DDueDate.TabIndex = 0
        Me.C1DDueDate.Tag = "DUEDATE"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(126, 18)
        Me.Label9.TabIndex = 110
        Me.Label9.Text = "To Due Date:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCheque
        '
        Me.BtnCheque.AccessibleDescription = ""
        Me.BtnCheque.AccessibleName = ""
        Me.BtnCheque.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCheque.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCheque.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCheque.Location = New System.Drawing.Point(12, 447)
        Me.BtnCheque.Name = "BtnCheque"
        Me.BtnCheque.Size = New System.Drawing.Size(95, 27)
        Me.BtnCheque.TabIndex = 13
        Me.BtnCheque.Text = "Print C&heque"
        Me.BtnCheque.UseVisualStyleBackColor = False
        '
        'BtnDistribute
        '
        Me.BtnDistribute.AccessibleDescription = ""
        Me.BtnDistribute.AccessibleName = ""
        Me.BtnDistribute.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDistribute.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDistribute.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDistribute.Location = New System.Drawing.Point(728, 123)
        Me.BtnDistribute.Name = "BtnDistribute"
        Me.BtnDistribute.Size = New System.Drawing.Size(125, 27)
        Me.BtnDistribute.TabIndex = 8
        Me.BtnDistribute.Text = "&Distribute Payment"
        Me.BtnDistribute.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 209)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(952, 2)
        Me.GroupBox1.TabIndex = 102
        Me.GroupBox1.TabStop = False
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(12, 396)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(95, 27)
        Me.BtnCancel.TabIndex = 12
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'LblApplied
        '
        Me.LblApplied.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LblApplied.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblApplied.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblApplied.ForeColor = System.Drawing.Color.Navy
        Me.LblApplied.Location = New System.Drawing.Point(586, 225)
        Me.LblApplied.Name = "LblApplied"
        Me.LblApplied.Size = New System.Drawing.Size(185, 21)
        Me.LblApplied.TabIndex = 96
        Me.LblApplied.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(495, 225)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 21)
        Me.Label10.TabIndex = 95
        Me.Label10.Text = "Applied:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblApply
        '
        Me.LblApply.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LblApply.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblApply.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblApply.ForeColor = System.Drawing.Color.Navy
        Me.LblApply.Location = New System.Drawing.Point(270, 225)
        Me.LblApply.Name = "LblApply"
        Me.LblApply.Size = New System.Drawing.Size(185, 21)
        Me.LblApply.TabIndex = 94
        Me.LblApply.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(130, 225)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(138, 21)
        Me.Label8.TabIndex = 93
        Me.Label8.Text = "To Apply:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOwe
        '
        Me.LblOwe.BackColor = System.Drawing.Color.Silver
        Me.LblOwe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOwe.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOwe.ForeColor = System.Drawing.Color.Navy
        Me.LblOwe.Location = New System.Drawing.Point(430, 73)
        Me.LblOwe.Name = "LblOwe"
        Me.LblOwe.Size = New System.Drawing.Size(510, 24)
        Me.LblOwe.TabIndex = 92
        Me.LblOwe.Text = "Total Outstanding:"
        Me.LblOwe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 178)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(126, 18)
        Me.Label7.TabIndex = 91
        Me.Label7.Text = "Notes:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNotes
        '
        Me.TxtNotes.BackColor = System.Drawing.Color.White
        Me.TxtNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNotes.ForeColor = System.Drawing.Color.Black
        Me.TxtNotes.Location = New System.Drawing.Point(132, 178)
        Me.TxtNotes.MaxLength = 60
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.Size = New System.Drawing.Size(763, 28)
        Me.TxtNotes.TabIndex = 7
        Me.TxtNotes.Tag = "DESCRIPT"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(126, 18)
        Me.Label6.TabIndex = 89
        Me.Label6.Text = "Payment Amount:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NAmount
        '
        Me.C1NAmount.BackColor = System.Drawing.Color.White
        Me.C1NAmount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NAmount.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NAmount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NAmount.Location = New System.Drawing.Point(132, 151)
        Me.C1NAmount.Name = "C1NAmount"
        Me.C1NAmount.Size = New System.Drawing.Size(174, 19)
        Me.C1NAmount.TabIndex = 6
        Me.C1NAmount.Tag = "AMOUNT"
        Me.C1NAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C1DPayDate
        '
        Me.C1DPayDate.BackColor = System.Drawing.Color.White
        Me.C1DPayDate.Calendar.DayNameLength = 1
        Me.C1DPayDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DPayDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DPayDate.EmptyAsNull = True
        Me.C1DPayDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DPayDate.FormatType = C1.Win.C1Input.FormatTypeEnum.YearMonthDay
        Me.C1DPayDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DPayDate.Location = New System.Drawing.Point(430, 123)
        Me.C1DPayDate.Name = "C1DPayDate"
        Me.C1DPayDate.Size = New System.Drawing.Size(140, 19)
        Me.C1DPayDate.TabIndex = 5
        Me.C1DPayDate.Tag = "SERVICEDATE"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 18)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "Cheque Date:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 18)
        Me.Label4.TabIndex = 85
        Me.Label4.Text = "Cheque / Ref. #:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DCheqDate
        '
        Me.C1DCheqDate.BackColor = System.Drawing.Color.White
        Me.C1DCheqDate.Calendar.DayNameLength = 1
        Me.C1DCheqDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DCheqDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DCheqDate.EmptyAsNull = True
        Me.C1DCheqDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DCheqDate.FormatType = C1.Win.C1Input.FormatTypeEnum.YearMonthDay
        Me.C1DCheqDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DCheqDate.Location = New System.Drawing.Point(132, 123)
        Me.C1DCheqDate.Name = "C1DCheqDate"
        Me.C1DCheqDate.Size = New System.Drawing.Size(144, 19)
        Me.C1DCheqDate.TabIndex = 4
        Me.C1DCheqDate.Tag = Nothing
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 18)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "Payment Type:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbPayType
        '
        Me.CmbPayType.BackColor = System.Drawing.Color.White
        Me.CmbPayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPayType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbPayType.Location = New System.Drawing.Point(132, 73)
        Me.CmbPayType.Name = "CmbPayType"
        Me.CmbPayType.Size = New System.Drawing.Size(284, 23)
        Me.CmbPayType.TabIndex = 2
        '
        'LblVendor
        '
        Me.LblVendor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVendor.Location = New System.Drawing.Point(347, 48)
        Me.LblVendor.Name = "LblVendor"
        Me.LblVendor.Size = New System.Drawing.Size(491, 21)
        Me.LblVendor.TabIndex = 81
        '
        'DbGPay
        '
        Me.DbGPay.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPay.Caption = "Outstanding Payable Invoices"
        Me.DbGPay.CaptionHeight = 17
        Me.DbGPay.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPay.ForeColor = System.Drawing.Color.Red
        Me.DbGPay.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPay.Images.Add(CType(resources.GetObject("DbGPay.Images"), System.Drawing.Image))
        Me.DbGPay.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGPay.Location = New System.Drawing.Point(153, 277)
        Me.DbGPay.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightCell
        Me.DbGPay.Name = "DbGPay"
        Me.DbGPay.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPay.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPay.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGPay.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGPay.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPay.RowHeight = 18
        Me.DbGPay.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPay.Size = New System.Drawing.Size(775, 367)
        Me.DbGPay.TabIndex = 9
        Me.DbGPay.Text = "Outstanding Payable Invoices"
        Me.DbGPay.UseCompatibleTextRendering = False
        Me.DbGPay.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGPay.PropBag = resources.GetString("DbGPay.PropBag")
        '
        'TxtCheqNo
        '
        Me.TxtCheqNo.BackColor = System.Drawing.Color.White
        Me.TxtCheqNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCheqNo.Location = New System.Drawing.Point(132, 99)
        Me.TxtCheqNo.MaxLength = 20
        Me.TxtCheqNo.Name = "TxtCheqNo"
        Me.TxtCheqNo.Size = New System.Drawing.Size(202, 21)
        Me.TxtCheqNo.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(310, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 18)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "Payment Date:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(12, 573)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(95, 27)
        Me.BtnExit.TabIndex = 15
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnPost
        '
        Me.BtnPost.AccessibleDescription = ""
        Me.BtnPost.AccessibleName = ""
        Me.BtnPost.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPost.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPost.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPost.Location = New System.Drawing.Point(12, 494)
        Me.BtnPost.Name = "BtnPost"
        Me.BtnPost.Size = New System.Drawing.Size(95, 27)
        Me.BtnPost.TabIndex = 14
        Me.BtnPost.Text = "Pos&t"
        Me.BtnPost.UseVisualStyleBackColor = False
        '
        'BtnPayOne
        '
        Me.BtnPayOne.AccessibleDescription = ""
        Me.BtnPayOne.AccessibleName = ""
        Me.BtnPayOne.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPayOne.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPayOne.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPayOne.Location = New System.Drawing.Point(12, 294)
        Me.BtnPayOne.Name = "BtnPayOne"
        Me.BtnPayOne.Size = New System.Drawing.Size(95, 27)
        Me.BtnPayOne.TabIndex = 10
        Me.BtnPayOne.Text = "&Pay Selected"
        Me.BtnPayOne.UseVisualStyleBackColor = False
        '
        'BtnPayAll
        '
        Me.BtnPayAll.AccessibleDescription = ""
        Me.BtnPayAll.AccessibleName = ""
        Me.BtnPayAll.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPayAll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPayAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPayAll.Location = New System.Drawing.Point(12, 345)
        Me.BtnPayAll.Name = "BtnPayAll"
        Me.BtnPayAll.Size = New System.Drawing.Size(95, 27)
        Me.BtnPayAll.TabIndex = 11
        Me.BtnPayAll.Text = "Pay &All"
        Me.BtnPayAll.UseVisualStyleBackColor = False
        '
        'TxtVendor
        '
        Me.TxtVendor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVendor.Location = New System.Drawing.Point(132, 48)
        Me.TxtVendor.MaxLength = 20
        Me.TxtVendor.Name = "TxtVendor"
        Me.TxtVendor.Size = New System.Drawing.Size(211, 21)
        Me.TxtVendor.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 18)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Vendor Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 258)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(952, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(129, 258)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(2, 396)
        Me.GroupBox2.TabIndex = 111
        Me.GroupBox2.TabStop = False
        '
        'Pdoc
        '
        Me.Pdoc.DocumentInfo.Creator = "C1Reports Engine version 2.6.20101.54005"
        '
        'C1RepCheq
        '
        Me.C1RepCheq.ReportDefinition = resources.GetString("C1RepCheq.ReportDefinition")
        Me.C1RepCheq.ReportName = "CHEQUE_DATE"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'APPay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(952, 649)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.C1DDueDate)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnCheque)
        Me.Controls.Add(Me.BtnDistribute)
        Me.Controls.Add(Me.BtnPost)
        Me.Controls.Add(Me.LblOwe)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.LblApplied)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.C1NAmount)
        Me.Controls.Add(Me.BtnPayAll)
        Me.Controls.Add(Me.C1DPayDate)
        Me.Controls.Add(Me.LblApply)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BtnPayOne)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.C1DCheqDate)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DbGPay)
        Me.Controls.Add(Me.CmbPayType)
        Me.Controls.Add(Me.LblVendor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtCheqNo)
        Me.Controls.Add(Me.TxtVendor)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "APPay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pay Payables Invoices by To Due Date"
        CType(Me.C1DDueDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DPayDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DCheqDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGPay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BtnDistribute As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents LblApplied As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LblApply As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LblOwe As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents C1NAmount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1DPayDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents C1DCheqDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbPayType As System.Windows.Forms.ComboBox
    Friend WithEvents LblVendor As System.Windows.Forms.Label
    Friend WithEvents DbGPay As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents TxtCheqNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnPost As System.Windows.Forms.Button
    Friend WithEvents BtnPayOne As System.Windows.Forms.Button
    Friend WithEvents BtnPayAll As System.Windows.Forms.Button
    Friend WithEvents TxtVendor As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents BtnCheque As System.Windows.Forms.Button
    Friend WithEvents C1DDueDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Pdoc As C1.C1Preview.C1PrintDocument
    Friend WithEvents C1RepCheq As C1.Win.FlexReport.C1FlexReport
End Class
