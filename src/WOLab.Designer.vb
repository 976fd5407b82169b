Partial Class WOLab
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WOLab))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.BtnParts = New System.Windows.Forms.Button
        Me.LblInvoice = New System.Windows.Forms.Label
        Me.ChkChgGst = New System.Windows.Forms.CheckBox
        Me.ChkChgOtherTax2 = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ChkChgOtherTax1 = New System.Windows.Forms.CheckBox
        Me.C1NPrice = New C1.Win.C1Input.C1NumericEdit
        Me.ChkChgPst = New System.Windows.Forms.CheckBox
        Me.LblGst = New System.Windows.Forms.Label
        Me.LblLabCodeCap = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtLabNo = New System.Windows.Forms.TextBox
        Me.BtnSave = New System.Windows.Forms.Button
        Me.C1NHours = New C1.Win.C1Input.C1NumericEdit
        Me.C1NGST = New C1.Win.C1Input.C1NumericEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.C1NEach = New C1.Win.C1Input.C1NumericEdit
        Me.BtnExit = New System.Windows.Forms.Button
        Me.C1NLineTotal = New C1.Win.C1Input.C1NumericEdit
        Me.BtnDel = New System.Windows.Forms.Button
        Me.BtnEdit = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.BtnAdd = New System.Windows.Forms.Button
        Me.LblOtherTax2 = New System.Windows.Forms.Label
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.C1NOtherTax2 = New C1.Win.C1Input.C1NumericEdit
        Me.C1NPst = New C1.Win.C1Input.C1NumericEdit
        Me.LblOtherTax1 = New System.Windows.Forms.Label
        Me.LblPst = New System.Windows.Forms.Label
        Me.C1NOtherTax1 = New C1.Win.C1Input.C1NumericEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.C1DStartTime = New C1.Win.C1Input.C1DateEdit
        Me.Label8 = New System.Windows.Forms.Label
        Me.C1DEndTime = New C1.Win.C1Input.C1DateEdit
        Me.LblTime = New System.Windows.Forms.Label
        Me.BtnHours = New System.Windows.Forms.Button
        Me.LblChg = New System.Windows.Forms.Label
        Me.C1NPstAmt = New C1.Win.C1Input.C1NumericEdit
        Me.LblPstAmt = New System.Windows.Forms.Label
        Me.TxtDesc = New System.Windows.Forms.TextBox
        Me.C1LPrice = New C1.Win.C1List.C1List
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        Me.ChkChgOtherTax3 = New System.Windows.Forms.CheckBox
        Me.ChkChgOtherTax4 = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LblOtherTax3 = New System.Windows.Forms.Label
        Me.C1NOtherTax3 = New C1.Win.C1Input.C1NumericEdit
        Me.LblOtherTax4 = New System.Windows.Forms.Label
        Me.C1NOtherTax4 = New C1.Win.C1Input.C1NumericEdit
        Me.DbGWOLab = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.ChkSupYn = New System.Windows.Forms.CheckBox
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NEach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLineTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DStartTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DEndTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPstAmt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1LPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGWOLab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnParts
        '
        Me.BtnParts.AccessibleDescription = ""
        Me.BtnParts.AccessibleName = ""
        Me.BtnParts.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnParts.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnParts.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnParts.Location = New System.Drawing.Point(855, 305)
        Me.BtnParts.Name = "BtnParts"
        Me.BtnParts.Size = New System.Drawing.Size(100, 27)
        Me.BtnParts.TabIndex = 5
        Me.BtnParts.Text = "To &Parts"
        Me.BtnParts.UseVisualStyleBackColor = False
        '
        'LblInvoice
        '
        Me.LblInvoice.BackColor = System.Drawing.Color.LightGray
        Me.LblInvoice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvoice.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblInvoice.Location = New System.Drawing.Point(362, 368)
        Me.LblInvoice.Name = "LblInvoice"
        Me.LblInvoice.Size = New System.Drawing.Size(176, 24)
        Me.LblInvoice.TabIndex = 218
        Me.LblInvoice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChkChgGst
        '
        Me.ChkChgGst.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgGst.Location = New System.Drawing.Point(191, 557)
        Me.ChkChgGst.Name = "ChkChgGst"
        Me.ChkChgGst.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgGst.TabIndex = 13
        Me.ChkChgGst.Text = "Charge GST"
        '
        'ChkChgOtherTax2
        '
        Me.ChkChgOtherTax2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax2.Location = New System.Drawing.Point(585, 583)
        Me.ChkChgOtherTax2.Name = "ChkChgOtherTax2"
        Me.ChkChgOtherTax2.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgOtherTax2.TabIndex = 16
        Me.ChkChgOtherTax2.Text = "Charge Other Tax / Fee 2"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 609)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1285, 2)
        Me.GroupBox2.TabIndex = 230
        Me.GroupBox2.TabStop = False
        '
        'ChkChgOtherTax1
        '
        Me.ChkChgOtherTax1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax1.Location = New System.Drawing.Point(585, 557)
        Me.ChkChgOtherTax1.Name = "ChkChgOtherTax1"
        Me.ChkChgOtherTax1.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgOtherTax1.TabIndex = 15
        Me.ChkChgOtherTax1.Text = "Charge Other Tax / Fee 1"
        '
        'C1NPrice
        '
        Me.C1NPrice.BackColor = System.Drawing.Color.White
        Me.C1NPrice.DataType = GetType(Double)
        Me.C1NPrice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPrice.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPrice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPrice.Location = New System.Drawing.Point(601, 617)
        Me.C1NPrice.Name = "C1NPrice"
        Me.C1NPrice.Size = New System.Drawing.Size(152, 19)
        Me.C1NPrice.TabIndex = 20
        Me.C1NPrice.Tag = "PRICE"
        Me.C1NPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPrice.Value = 0R
        '
        'ChkChgPst
        '
        Me.ChkChgPst.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgPst.Location = New System.Drawing.Point(191, 583)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgPst.TabIndex = 14
        Me.ChkChgPst.Text = "Charge PST"
        '
        'LblGst
        '
        Me.LblGst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGst.Location = New System.Drawing.Point(379, 700)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(223, 18)
        Me.LblGst.TabIndex = 229
        Me.LblGst.Text = "GST:"
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLabCodeCap
        '
        Me.LblLabCodeCap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLabCodeCap.Location = New System.Drawing.Point(22, 384)
        Me.LblLabCodeCap.Name = "LblLabCodeCap"
        Me.LblLabCodeCap.Size = New System.Drawing.Size(108, 18)
        Me.LblLabCodeCap.TabIndex = 221
        Me.LblLabCodeCap.Text = "Labour Code:"
        Me.LblLabCodeCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(22, 459)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 18)
        Me.Label4.TabIndex = 222
        Me.Label4.Text = "Description:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLabNo
        '
        Me.TxtLabNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtLabNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLabNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtLabNo.Location = New System.Drawing.Point(131, 384)
        Me.TxtLabNo.MaxLength = 20
        Me.TxtLabNo.Name = "TxtLabNo"
        Me.TxtLabNo.Size = New System.Drawing.Size(208, 21)
        Me.TxtLabNo.TabIndex = 8
        Me.TxtLabNo.Tag = "LABNO"
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(566, 747)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 27)
        Me.BtnSave.TabIndex = 29
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'C1NHours
        '
        Me.C1NHours.BackColor = System.Drawing.Color.White
        Me.C1NHours.DataType = GetType(Double)
        Me.C1NHours.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NHours.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NHours.Location = New System.Drawing.Point(131, 358)
        Me.C1NHours.Name = "C1NHours"
        Me.C1NHours.Size = New System.Drawing.Size(136, 19)
        Me.C1NHours.TabIndex = 7
        Me.C1NHours.Tag = Nothing
        Me.C1NHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NHours.Value = 0R
        '
        'C1NGST
        '
        Me.C1NGST.BackColor = System.Drawing.Color.White
        Me.C1NGST.DataType = GetType(Double)
        Me.C1NGST.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NGST.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NGST.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NGST.Location = New System.Drawing.Point(602, 700)
        Me.C1NGST.Name = "C1NGST"
        Me.C1NGST.Size = New System.Drawing.Size(152, 19)
        Me.C1NGST.TabIndex = 23
        Me.C1NGST.Tag = "GST"
        Me.C1NGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NGST.Value = 0R
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 358)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 18)
        Me.Label1.TabIndex = 220
        Me.Label1.Text = "Billable Hours:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(726, 747)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 27)
        Me.BtnCancel.TabIndex = 30
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 338)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1285, 2)
        Me.GroupBox1.TabIndex = 219
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(932, 732)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 18)
        Me.Label6.TabIndex = 228
        Me.Label6.Text = "Line Total:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NEach
        '
        Me.C1NEach.BackColor = System.Drawing.Color.White
        Me.C1NEach.DataType = GetType(Double)
        Me.C1NEach.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NEach.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NEach.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NEach.Location = New System.Drawing.Point(191, 617)
        Me.C1NEach.Name = "C1NEach"
        Me.C1NEach.Size = New System.Drawing.Size(148, 19)
        Me.C1NEach.TabIndex = 19
        Me.C1NEach.Tag = "EACH"
        Me.C1NEach.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NEach.Value = 0R
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(1054, 305)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 27)
        Me.BtnExit.TabIndex = 6
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'C1NLineTotal
        '
        Me.C1NLineTotal.BackColor = System.Drawing.Color.White
        Me.C1NLineTotal.DataType = GetType(Double)
        Me.C1NLineTotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NLineTotal.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NLineTotal.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLineTotal.Location = New System.Drawing.Point(1006, 732)
        Me.C1NLineTotal.Name = "C1NLineTotal"
        Me.C1NLineTotal.Size = New System.Drawing.Size(148, 19)
        Me.C1NLineTotal.TabIndex = 28
        Me.C1NLineTotal.Tag = "LINETOTAL"
        Me.C1NLineTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NLineTotal.Value = 0R
        '
        'BtnDel
        '
        Me.BtnDel.AccessibleDescription = ""
        Me.BtnDel.AccessibleName = ""
        Me.BtnDel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDel.Location = New System.Drawing.Point(484, 305)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(100, 27)
        Me.BtnDel.TabIndex = 3
        Me.BtnDel.Text = "&Delete"
        Me.BtnDel.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(122, 305)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(100, 27)
        Me.BtnEdit.TabIndex = 1
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 617)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(185, 18)
        Me.Label2.TabIndex = 223
        Me.Label2.Text = "Per Hour:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(300, 305)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(100, 27)
        Me.BtnAdd.TabIndex = 2
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'LblOtherTax2
        '
        Me.LblOtherTax2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2.Location = New System.Drawing.Point(777, 641)
        Me.LblOtherTax2.Name = "LblOtherTax2"
        Me.LblOtherTax2.Size = New System.Drawing.Size(225, 18)
        Me.LblOtherTax2.TabIndex = 227
        Me.LblOtherTax2.Text = "Other Tax / Fee 2:"
        Me.LblOtherTax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 298)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1285, 2)
        Me.GbHorvRule.TabIndex = 217
        Me.GbHorvRule.TabStop = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(422, 617)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(179, 18)
        Me.Label5.TabIndex = 224
        Me.Label5.Text = "Sub-Total:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax2
        '
        Me.C1NOtherTax2.BackColor = System.Drawing.Color.White
        Me.C1NOtherTax2.DataType = GetType(Double)
        Me.C1NOtherTax2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NOtherTax2.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherTax2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax2.Location = New System.Drawing.Point(1002, 641)
        Me.C1NOtherTax2.Name = "C1NOtherTax2"
        Me.C1NOtherTax2.Size = New System.Drawing.Size(152, 19)
        Me.C1NOtherTax2.TabIndex = 25
        Me.C1NOtherTax2.Tag = "OTHERTAX2"
        Me.C1NOtherTax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherTax2.Value = 0R
        '
        'C1NPst
        '
        Me.C1NPst.BackColor = System.Drawing.Color.White
        Me.C1NPst.DataType = GetType(Double)
        Me.C1NPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPst.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPst.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPst.Location = New System.Drawing.Point(602, 676)
        Me.C1NPst.Name = "C1NPst"
        Me.C1NPst.Size = New System.Drawing.Size(152, 19)
        Me.C1NPst.TabIndex = 22
        Me.C1NPst.Tag = "PST"
        Me.C1NPst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPst.Value = 0R
        '
        'LblOtherTax1
        '
        Me.LblOtherTax1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1.Location = New System.Drawing.Point(777, 617)
        Me.LblOtherTax1.Name = "LblOtherTax1"
        Me.LblOtherTax1.Size = New System.Drawing.Size(225, 18)
        Me.LblOtherTax1.TabIndex = 226
        Me.LblOtherTax1.Text = "Other Tax / Fee 1:"
        Me.LblOtherTax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPst
        '
        Me.LblPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPst.Location = New System.Drawing.Point(379, 676)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(223, 18)
        Me.LblPst.TabIndex = 225
        Me.LblPst.Text = "PST:"
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax1
        '
        Me.C1NOtherTax1.BackColor = System.Drawing.Color.White
        Me.C1NOtherTax1.DataType = GetType(Double)
        Me.C1NOtherTax1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NOtherTax1.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherTax1.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax1.Location = New System.Drawing.Point(1002, 617)
        Me.C1NOtherTax1.Name = "C1NOtherTax1"
        Me.C1NOtherTax1.Size = New System.Drawing.Size(152, 19)
        Me.C1NOtherTax1.TabIndex = 24
        Me.C1NOtherTax1.Tag = "OTHERTAX1"
        Me.C1NOtherTax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherTax1.Value = 0R
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(563, 355)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 18)
        Me.Label7.TabIndex = 232
        Me.Label7.Text = "Start Time:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DStartTime
        '
        Me.C1DStartTime.BackColor = System.Drawing.Color.White
        Me.C1DStartTime.Calendar.DayNameLength = 1
        Me.C1DStartTime.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DStartTime.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DStartTime.EmptyAsNull = True
        Me.C1DStartTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DStartTime.FormatType = CType(24, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DStartTime.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DStartTime.Location = New System.Drawing.Point(653, 355)
        Me.C1DStartTime.Name = "C1DStartTime"
        Me.C1DStartTime.Size = New System.Drawing.Size(183, 19)
        Me.C1DStartTime.TabIndex = 9
        Me.C1DStartTime.Tag = "STARTTIME"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(563, 383)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 18)
        Me.Label8.TabIndex = 234
        Me.Label8.Text = "End Time:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DEndTime
        '
        Me.C1DEndTime.BackColor = System.Drawing.Color.White
        Me.C1DEndTime.Calendar.DayNameLength = 1
        Me.C1DEndTime.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DEndTime.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DEndTime.EmptyAsNull = True
        Me.C1DEndTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DEndTime.FormatType = CType(24, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DEndTime.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DEndTime.Location = New System.Drawing.Point(653, 383)
        Me.C1DEndTime.Name = "C1DEndTime"
        Me.C1DEndTime.Size = New System.Drawing.Size(183, 19)
        Me.C1DEndTime.TabIndex = 10
        Me.C1DEndTime.Tag = "ENDTIME"
        '
        'LblTime
        '
        Me.LblTime.BackColor = System.Drawing.Color.SkyBlue
        Me.LblTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblTime.Location = New System.Drawing.Point(851, 368)
        Me.LblTime.Name = "LblTime"
        Me.LblTime.Size = New System.Drawing.Size(104, 24)
        Me.LblTime.TabIndex = 235
        Me.LblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnHours
        '
        Me.BtnHours.AccessibleDescription = ""
        Me.BtnHours.AccessibleName = ""
        Me.BtnHours.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnHours.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHours.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnHours.Location = New System.Drawing.Point(668, 305)
        Me.BtnHours.Name = "BtnHours"
        Me.BtnHours.Size = New System.Drawing.Size(100, 27)
        Me.BtnHours.TabIndex = 4
        Me.BtnHours.Text = "&Hours"
        Me.BtnHours.UseVisualStyleBackColor = False
        '
        'LblChg
        '
        Me.LblChg.BackColor = System.Drawing.Color.Silver
        Me.LblChg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblChg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblChg.ForeColor = System.Drawing.Color.Navy
        Me.LblChg.Location = New System.Drawing.Point(852, 755)
        Me.LblChg.Name = "LblChg"
        Me.LblChg.Size = New System.Drawing.Size(370, 19)
        Me.LblChg.TabIndex = 412
        Me.LblChg.Text = "Updated by:"
        Me.LblChg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'C1NPstAmt
        '
        Me.C1NPstAmt.BackColor = System.Drawing.Color.White
        Me.C1NPstAmt.DataType = GetType(Double)
        Me.C1NPstAmt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPstAmt.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPstAmt.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPstAmt.Location = New System.Drawing.Point(601, 652)
        Me.C1NPstAmt.Name = "C1NPstAmt"
        Me.C1NPstAmt.Size = New System.Drawing.Size(152, 19)
        Me.C1NPstAmt.TabIndex = 21
        Me.C1NPstAmt.Tag = "PSTAMT"
        Me.C1NPstAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPstAmt.Value = 0R
        '
        'LblPstAmt
        '
        Me.LblPstAmt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstAmt.Location = New System.Drawing.Point(379, 652)
        Me.LblPstAmt.Name = "LblPstAmt"
        Me.LblPstAmt.Size = New System.Drawing.Size(223, 18)
        Me.LblPstAmt.TabIndex = 417
        Me.LblPstAmt.Text = "Charge PST on Amount:"
        Me.LblPstAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDesc
        '
        Me.TxtDesc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtDesc.Location = New System.Drawing.Point(131, 410)
        Me.TxtDesc.MaxLength = 500
        Me.TxtDesc.Multiline = True
        Me.TxtDesc.Name = "TxtDesc"
        Me.TxtDesc.Size = New System.Drawing.Size(990, 97)
        Me.TxtDesc.TabIndex = 11
        Me.TxtDesc.Tag = "DESC"
        '
        'C1LPrice
        '
        Me.C1LPrice.Caption = "Rate Per Hour"
        Me.C1LPrice.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.C1LPrice.DeadAreaBackColor = System.Drawing.SystemColors.ControlDark
        Me.C1LPrice.Images.Add(CType(resources.GetObject("C1LPrice.Images"), System.Drawing.Image))
        Me.C1LPrice.Location = New System.Drawing.Point(15, 641)
        Me.C1LPrice.MatchEntryTimeout = CType(2000, Long)
        Me.C1LPrice.Name = "C1LPrice"
        Me.C1LPrice.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.C1LPrice.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.C1LPrice.PreviewInfo.ZoomFactor = 75
        Me.C1LPrice.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1LPrice.Size = New System.Drawing.Size(324, 132)
        Me.C1LPrice.TabIndex = 418
        Me.C1LPrice.Text = "C1List1"
        Me.C1LPrice.PropBag = resources.GetString("C1LPrice.PropBag")
        '
        'ChkChgOtherTax3
        '
        Me.ChkChgOtherTax3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax3.Location = New System.Drawing.Point(928, 557)
        Me.ChkChgOtherTax3.Name = "ChkChgOtherTax3"
        Me.ChkChgOtherTax3.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgOtherTax3.TabIndex = 17
        Me.ChkChgOtherTax3.Text = "Charge Other Tax / Fee 3"
        '
        'ChkChgOtherTax4
        '
        Me.ChkChgOtherTax4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax4.Location = New System.Drawing.Point(928, 583)
        Me.ChkChgOtherTax4.Name = "ChkChgOtherTax4"
        Me.ChkChgOtherTax4.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgOtherTax4.TabIndex = 18
        Me.ChkChgOtherTax4.Text = "Charge Other Tax / Fee 4"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 542)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1285, 2)
        Me.GroupBox3.TabIndex = 421
        Me.GroupBox3.TabStop = False
        '
        'LblOtherTax3
        '
        Me.LblOtherTax3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3.Location = New System.Drawing.Point(777, 665)
        Me.LblOtherTax3.Name = "LblOtherTax3"
        Me.LblOtherTax3.Size = New System.Drawing.Size(225, 18)
        Me.LblOtherTax3.TabIndex = 423
        Me.LblOtherTax3.Text = "Other Tax / Fee 3:"
        Me.LblOtherTax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax3
        '
        Me.C1NOtherTax3.BackColor = System.Drawing.Color.White
        Me.C1NOtherTax3.DataType = GetType(Double)
        Me.C1NOtherTax3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NOtherTax3.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherTax3.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax3.Location = New System.Drawing.Point(1002, 665)
        Me.C1NOtherTax3.Name = "C1NOtherTax3"
        Me.C1NOtherTax3.Size = New System.Drawing.Size(152, 19)
        Me.C1NOtherTax3.TabIndex = 26
        Me.C1NOtherTax3.Tag = "OTHERTAX3"
        Me.C1NOtherTax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherTax3.Value = 0R
        '
        'LblOtherTax4
        '
        Me.LblOtherTax4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4.Location = New System.Drawing.Point(777, 689)
        Me.LblOtherTax4.Name = "LblOtherTax4"
        Me.LblOtherTax4.Size = New System.Drawing.Size(225, 18)
        Me.LblOtherTax4.TabIndex = 425
        Me.LblOtherTax4.Text = "Other Tax / Fee 4:"
        Me.LblOtherTax4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax4
        '
        Me.C1NOtherTax4.BackColor = System.Drawing.Color.White
        Me.C1NOtherTax4.DataType = GetType(Double)
        Me.C1NOtherTax4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NOtherTax4.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherTax4.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax4.Location = New System.Drawing.Point(1002, 689)
        Me.C1NOtherTax4.Name = "C1NOtherTax4"
        Me.C1NOtherTax4.Size = New System.Drawing.Size(152, 19)
        Me.C1NOtherTax4.TabIndex = 27
        Me.C1NOtherTax4.Tag = "OTHERTAX4"
        Me.C1NOtherTax4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherTax4.Value = 0R
        '
        'DbGWOLab
        '
        Me.DbGWOLab.AllowUpdate = False
        Me.DbGWOLab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGWOLab.Caption = "Work Order Labour Detail"
        Me.DbGWOLab.CaptionHeight = 17
        Me.DbGWOLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGWOLab.ForeColor = System.Drawing.Color.Red
        Me.DbGWOLab.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGWOLab.Images.Add(CType(resources.GetObject("DbGWOLab.Images"), System.Drawing.Image))
        Me.DbGWOLab.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGWOLab.Location = New System.Drawing.Point(8, 12)
        Me.DbGWOLab.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGWOLab.Name = "DbGWOLab"
        Me.DbGWOLab.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGWOLab.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGWOLab.PreviewInfo.ZoomFactor = 75
        Me.DbGWOLab.PrintInfo.MeasurementDevice = CType(1, C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum)
        Me.DbGWOLab.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGWOLab.RowHeight = 18
        Me.DbGWOLab.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGWOLab.Size = New System.Drawing.Size(1265, 275)
        Me.DbGWOLab.TabIndex = 0
        Me.DbGWOLab.Text = "Work Order Labour Detail"
        Me.DbGWOLab.UseCompatibleTextRendering = False
        Me.DbGWOLab.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGWOLab.PropBag = resources.GetString("DbGWOLab.PropBag")
        '
        'ChkSupYn
        '
        Me.ChkSupYn.BackColor = System.Drawing.Color.Transparent
        Me.ChkSupYn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkSupYn.Location = New System.Drawing.Point(191, 517)
        Me.ChkSupYn.Name = "ChkSupYn"
        Me.ChkSupYn.Size = New System.Drawing.Size(272, 19)
        Me.ChkSupYn.TabIndex = 12
        Me.ChkSupYn.Tag = "SUPYN"
        Me.ChkSupYn.Text = "Charge Shop Supplies $$ On this Line "
        Me.ChkSupYn.UseVisualStyleBackColor = False
        '
        'WOLab
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1283, 801)
        Me.Controls.Add(Me.ChkSupYn)
        Me.Controls.Add(Me.DbGWOLab)
        Me.Controls.Add(Me.LblOtherTax4)
        Me.Controls.Add(Me.C1NOtherTax4)
        Me.Controls.Add(Me.LblOtherTax3)
        Me.Controls.Add(Me.C1NOtherTax3)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ChkChgOtherTax4)
        Me.Controls.Add(Me.ChkChgOtherTax3)
        Me.Controls.Add(Me.C1LPrice)
        Me.Controls.Add(Me.TxtDesc)
        Me.Controls.Add(Me.C1NPstAmt)
        Me.Controls.Add(Me.LblPstAmt)
        Me.Controls.Add(Me.LblChg)
        Me.Controls.Add(Me.BtnHours)
        Me.Controls.Add(Me.LblTime)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.C1DEndTime)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.C1DStartTime)
        Me.Controls.Add(Me.BtnParts)
        Me.Controls.Add(Me.LblInvoice)
        Me.Controls.Add(Me.ChkChgGst)
        Me.Controls.Add(Me.ChkChgOtherTax2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ChkChgOtherTax1)
        Me.Controls.Add(Me.C1NPrice)
        Me.Controls.Add(Me.ChkChgPst)
        Me.Controls.Add(Me.LblGst)
        Me.Controls.Add(Me.LblLabCodeCap)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtLabNo)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.C1NHours)
        Me.Controls.Add(Me.C1NGST)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.C1NEach)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.C1NLineTotal)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.LblOtherTax2)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.C1NOtherTax2)
        Me.Controls.Add(Me.C1NPst)
        Me.Controls.Add(Me.LblOtherTax1)
        Me.Controls.Add(Me.LblPst)
        Me.Controls.Add(Me.C1NOtherTax1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WOLab"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Work Order - Labour"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NEach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLineTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DStartTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DEndTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPstAmt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1LPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGWOLab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
