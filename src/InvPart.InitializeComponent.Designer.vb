Partial Class InvPart
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvPart))
        Me.ChkChgGST = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LblGst = New System.Windows.Forms.Label
        Me.C1NGST = New C1.Win.C1Input.C1NumericEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.C1NTotal = New C1.Win.C1Input.C1NumericEdit
        Me.LblOtherTax2 = New System.Windows.Forms.Label
        Me.C1NOtherTax2 = New C1.Win.C1Input.C1NumericEdit
        Me.LblOtherTax1 = New System.Windows.Forms.Label
        Me.C1NOtherTax1 = New C1.Win.C1Input.C1NumericEdit
        Me.LblPst = New System.Windows.Forms.Label
        Me.C1NPst = New C1.Win.C1Input.C1NumericEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.C1NPrice = New C1.Win.C1Input.C1NumericEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.C1NEach = New C1.Win.C1Input.C1NumericEdit
        Me.ChkChgOtherTax2 = New System.Windows.Forms.CheckBox
        Me.ChkChgOtherTax1 = New System.Windows.Forms.CheckBox
        Me.ChkChgPst = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtPartNo = New System.Windows.Forms.TextBox
        Me.C1NQty = New C1.Win.C1Input.C1NumericEdit
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BtnSave = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblInvoice = New System.Windows.Forms.Label
        Me.DbGInvPart = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.BtnExit = New System.Windows.Forms.Button
        Me.BtnDel = New System.Windows.Forms.Button
        Me.BtnEdit = New System.Windows.Forms.Button
        Me.BtnAdd = New System.Windows.Forms.Button
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1NCoreQty = New C1.Win.C1Input.C1NumericEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.BtnLabour = New System.Windows.Forms.Button
        Me.LblVendor = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtVendor = New System.Windows.Forms.TextBox
        Me.C1DRetDate = New C1.Win.C1Input.C1DateEdit
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.C1NCost = New C1.Win.C1Input.C1NumericEdit
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LblOnHand = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.C1DWarrantyToDate = New C1.Win.C1Input.C1DateEdit
        Me.ChkWarrantyReplacement = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TxtPartGroup = New System.Windows.Forms.TextBox
        Me.LblChg = New System.Windows.Forms.Label
        Me.TxtDescript = New System.Windows.Forms.TextBox
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        Me.ChkChgOtherTax4 = New System.Windows.Forms.CheckBox
        Me.ChkChgOtherTax3 = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.LblOtherTax4 = New System.Windows.Forms.Label
        Me.C1NOtherTax4 = New C1.Win.C1Input.C1NumericEdit
        Me.LblOtherTax3 = New System.Windows.Forms.Label
        Me.C1NOtherTax3 = New C1.Win.C1Input.C1NumericEdit
        Me.C1NLevyEach = New C1.Win.C1Input.C1NumericEdit
        Me.Label12 = New System.Windows.Forms.Label
        Me.C1NLevy = New C1.Win.C1Input.C1NumericEdit
        Me.Label13 = New System.Windows.Forms.Label
        Me.C1NSubTot = New C1.Win.C1Input.C1NumericEdit
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NEach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGInvPart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCoreQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DRetDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DWarrantyToDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLevyEach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLevy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSubTot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkChgGST
        '
        Me.ChkChgGST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgGST.Location = New System.Drawing.Point(167, 578)
        Me.ChkChgGST.Name = "ChkChgGST"
        Me.ChkChgGST.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgGST.TabIndex = 14
        Me.ChkChgGST.Text = "Charge GST"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 570)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1310, 2)
        Me.GroupBox2.TabIndex = 193
        Me.GroupBox2.TabStop = False
        '
        'LblGst
        '
        Me.LblGst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGst.Location = New System.Drawing.Point(701, 639)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(200, 18)
        Me.LblGst.TabIndex = 192
        Me.LblGst.Text = "GST:"
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NGST
        '
        Me.C1NGST.BackColor = System.Drawing.Color.White
        Me.C1NGST.DataType = GetType(Double)
        Me.C1NGST.FormatType = C1.Win.C1Input.FormatTypeEnum.UserDefined
        Me.C1NGST.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NGST.Location = New System.Drawing.Point(904, 639)
        Me.C1NGST.Name = "C1NGST"
        Me.C1NGST.Size = New System.Drawing.Size(147, 19)
        Me.C1NGST.TabIndex = 25
        Me.C1NGST.Tag = "GST"
        Me.C1NGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NGST.Value = 0R
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(1060, 639)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 18)
        Me.Label6.TabIndex = 190
        Me.Label6.Text = "Line Total:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NTotal
        '
        Me.C1NTotal.BackColor = System.Drawing.Color.White
        Me.C1NTotal.DataType = GetType(Double)
        Me.C1NTotal.FormatType = C1.Win.C1Input.FormatTypeEnum.UserDefined
        Me.C1NTotal.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NTotal.Location = New System.Drawing.Point(1146, 639)
        Me.C1NTotal.Name = "C1NTotal"
        Me.C1NTotal.Size = New System.Drawing.Size(150, 19)
        Me.C1NTotal.TabIndex = 31
        Me.C1NTotal.Tag = "TOTAL"
        Me.C1NTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NTotal.Value = 0R
        '
        'LblOtherTax2
        '
        Me.LblOtherTax2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2.Location = New System.Drawing.Point(701, 714)
        Me.LblOtherTax2.Name = "LblOtherTax2"
        Me.LblOtherTax2.Size = New System.Drawing.Size(200, 18)
        Me.LblOtherTax2.TabIndex = 188
        Me.LblOtherTax2.Text = "Other Tax / Fee 2:"
        Me.LblOtherTax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax2
        '
        Me.C1NOtherTax2.BackColor = System.Drawing.Color.White
        Me.C1NOtherTax2.DataType = GetType(Double)
        Me.C1NOtherTax2.FormatType = C1.Win.C1Input.FormatTypeEnum.UserDefined
        Me.C1NOtherTax2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax2.Location = New System.Drawing.Point(904, 714)
        Me.C1NOtherTax2.Name = "C1NOtherTax2"
        Me.C1NOtherTax2.Size = New System.Drawing.Size(147, 19)
        Me.C1NOtherTax2.TabIndex = 28
        Me.C1NOtherTax2.Tag = "OTHERTAX2"
        Me.C1NOtherTax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherTax2.Value = 0R
        '
        'LblOtherTax1
        '
        Me.LblOtherTax1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1.Location = New System.Drawing.Point(701, 689)
        Me.LblOtherTax1.Name = "LblOtherTax1"
        Me.LblOtherTax1.Size = New System.Drawing.Size(200, 18)
        Me.LblOtherTax1.TabIndex = 186
        Me.LblOtherTax1.Text = "Other Tax / Fee 1:"
        Me.LblOtherTax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax1
        '
        Me.C1NOtherTax1.BackColor = System.Drawing.Color.White
        Me.C1NOtherTax1.DataType = GetType(Double)
        Me.C1NOtherTax1.FormatType = C1.Win.C1Input.FormatTypeEnum.UserDefined
        Me.C1NOtherTax1.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax1.Location = New System.Drawing.Point(904, 689)
        Me.C1NOtherTax1.Name = "C1NOtherTax1"
        Me.C1NOtherTax1.Size = New System.Drawing.Size(147, 19)
        Me.C1NOtherTax1.TabIndex = 27
        Me.C1NOtherTax1.Tag = "OTHERTAX1"
        Me.C1NOtherTax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherTax1.Value = 0R
        '
        'LblPst
        '
        Me.LblPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPst.Location = New System.Drawing.Point(701, 664)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(200, 18)
        Me.LblPst.TabIndex = 184
        Me.LblPst.Text = "PST:"
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPst
        '
        Me.C1NPst.BackColor = System.Drawing.Color.White
        Me.C1NPst.DataType = GetType(Double)
        Me.C1NPst.FormatType = C1.Win.C1Input.FormatTypeEnum.UserDefined
        Me.C1NPst.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPst.Location = New System.Drawing.Point(904, 664)
        Me.C1NPst.Name = "C1NPst"
        Me.C1NPst.Size = New System.Drawing.Size(147, 19)
        Me.C1NPst.TabIndex = 26
        Me.C1NPst.Tag = "PST"
        Me.C1NPst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPst.Value = 0R
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(365, 639)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(157, 18)
        Me.Label5.TabIndex = 182
        Me.Label5.Text = "Extended Price:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPrice
        '
        Me.C1NPrice.BackColor = System.Drawing.Color.White
        Me.C1NPrice.DataType = GetType(Double)
        Me.C1NPrice.FormatType = C1.Win.C1Input.FormatTypeEnum.UserDefined
        Me.C1NPrice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPrice.Location = New System.Drawing.Point(524, 639)
        Me.C1NPrice.Name = "C1NPrice"
        Me.C1NPrice.Size = New System.Drawing.Size(147, 19)
        Me.C1NPrice.TabIndex = 21
        Me.C1NPrice.Tag = "PRICE"
        Me.C1NPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPrice.Value = 0R
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 639)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(157, 18)
        Me.Label2.TabIndex = 180
        Me.Label2.Text = "Each Part $:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NEach
        '
        Me.C1NEach.BackColor = System.Drawing.Color.White
        Me.C1NEach.DataType = GetType(Double)
        Me.C1NEach.FormatType = C1.Win.C1Input.FormatTypeEnum.UserDefined
        Me.C1NEach.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NEach.Location = New System.Drawing.Point(167, 639)
        Me.C1NEach.Name = "C1NEach"
        Me.C1NEach.Size = New System.Drawing.Size(147, 19)
        Me.C1NEach.TabIndex = 20
        Me.C1NEach.Tag = "EACH"
        Me.C1NEach.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NEach.Value = 0R
        Me.C1NEach.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Top
        '
        'ChkChgOtherTax2
        '
        Me.ChkChgOtherTax2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax2.Location = New System.Drawing.Point(524, 604)
        Me.ChkChgOtherTax2.Name = "ChkChgOtherTax2"
        Me.ChkChgOtherTax2.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgOtherTax2.TabIndex = 17
        Me.ChkChgOtherTax2.Text = "Charge Other Tax  / Fee 2"
        '
        'ChkChgOtherTax1
        '
        Me.ChkChgOtherTax1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax1.Location = New System.Drawing.Point(524, 578)
        Me.ChkChgOtherTax1.Name = "ChkChgOtherTax1"
        Me.ChkChgOtherTax1.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgOtherTax1.TabIndex = 16
        Me.ChkChgOtherTax1.Text = "Charge Other Tax / Fee 1"
        '
        'ChkChgPst
        '
        Me.ChkChgPst.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgPst.Location = New System.Drawing.Point(167, 604)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgPst.TabIndex = 15
        Me.ChkChgPst.Text = "Charge PST"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(34, 519)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 18)
        Me.Label4.TabIndex = 175
        Me.Label4.Text = "Description:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(34, 414)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 18)
        Me.Label3.TabIndex = 174
        Me.Label3.Text = "Part Code:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPartNo
        '
        Me.TxtPartNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPartNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtPartNo.Location = New System.Drawing.Point(143, 414)
        Me.TxtPartNo.MaxLength = 20
        Me.TxtPartNo.Name = "TxtPartNo"
        Me.TxtPartNo.Size = New System.Drawing.Size(206, 21)
        Me.TxtPartNo.TabIndex = 11
        Me.TxtPartNo.Tag = "PARTNO"
        '
        'C1NQty
        '
        Me.C1NQty.BackColor = System.Drawing.Color.White
        Me.C1NQty.DataType = GetType(Double)
        Me.C1NQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NQty.FormatType = C1.Win.C1Input.FormatTypeEnum.DoubleFloat
        Me.C1NQty.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NQty.Location = New System.Drawing.Point(143, 387)
        Me.C1NQty.Name = "C1NQty"
        Me.C1NQty.Size = New System.Drawing.Size(135, 19)
        Me.C1NQty.TabIndex = 10
        Me.C1NQty.Tag = Nothing
        Me.C1NQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NQty.Value = 0R
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(1164, 735)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 27)
        Me.BtnCancel.TabIndex = 35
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
        Me.BtnSave.Location = New System.Drawing.Point(1164, 685)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 27)
        Me.BtnSave.TabIndex = 34
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(34, 387)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 18)
        Me.Label1.TabIndex = 170
        Me.Label1.Text = "Part Quantity:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 353)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1310, 2)
        Me.GroupBox1.TabIndex = 78
        Me.GroupBox1.TabStop = False
        '
        'LblInvoice
        '
        Me.LblInvoice.BackColor = System.Drawing.Color.LightGray
        Me.LblInvoice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvoice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblInvoice.Location = New System.Drawing.Point(415, 413)
        Me.LblInvoice.Name = "LblInvoice"
        Me.LblInvoice.Size = New System.Drawing.Size(174, 22)
        Me.LblInvoice.TabIndex = 77
        Me.LblInvoice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DbGInvPart
        '
        Me.DbGInvPart.AllowUpdate = False
        Me.DbGInvPart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGInvPart.Caption = "Invoice Parts Detail"
        Me.DbGInvPart.CaptionHeight = 17
        Me.DbGInvPart.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGInvPart.ForeColor = System.Drawing.Color.Red
        Me.DbGInvPart.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGInvPart.Images.Add(CType(resources.GetObject("DbGInvPart.Images"), System.Drawing.Image))
        Me.DbGInvPart.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGInvPart.Location = New System.Drawing.Point(8, 12)
        Me.DbGInvPart.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGInvPart.Name = "DbGInvPart"
        Me.DbGInvPart.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGInvPart.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGInvPart.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGInvPart.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGInvPart.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGInvPart.RowHeight = 18
        Me.DbGInvPart.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGInvPart.Size = New System.Drawing.Size(1288, 296)
        Me.DbGInvPart.TabIndex = 0
        Me.DbGInvPart.Text = "Invoice Parts Detail"
        Me.DbGInvPart.UseCompatibleTextRendering = False
        Me.DbGInvPart.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGInvPart.PropBag = resources.GetString("DbGInvPart.PropBag")
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(1003, 320)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(110, 27)
        Me.BtnExit.TabIndex = 5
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
        Me.BtnDel.Location = New System.Drawing.Point(564, 320)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(110, 27)
        Me.BtnDel.TabIndex = 3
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
        Me.BtnEdit.Location = New System.Drawing.Point(107, 320)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(110, 27)
        Me.BtnEdit.TabIndex = 1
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
        Me.BtnAdd.Location = New System.Drawing.Point(341, 320)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(110, 27)
        Me.BtnAdd.TabIndex = 2
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 313)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1310, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'C1NCoreQty
        '
        Me.C1NCoreQty.BackColor = System.Drawing.Color.White
        Me.C1NCoreQty.DataType = GetType(Double)
        Me.C1NCoreQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NCoreQty.FormatType = C1.Win.C1Input.FormatTypeEnum.DoubleFloat
        Me.C1NCoreQty.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCoreQty.Location = New System.Drawing.Point(765, 373)
        Me.C1NCoreQty.Name = "C1NCoreQty"
        Me.C1NCoreQty.Size = New System.Drawing.Size(135, 19)
        Me.C1NCoreQty.TabIndex = 6
        Me.C1NCoreQty.Tag = Nothing
        Me.C1NCoreQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(658, 373)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 18)
        Me.Label7.TabIndex = 195
        Me.Label7.Text = "Core Returned:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnLabour
        '
        Me.BtnLabour.AccessibleDescription = ""
        Me.BtnLabour.AccessibleName = ""
        Me.BtnLabour.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnLabour.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnLabour.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnLabour.Location = New System.Drawing.Point(765, 320)
        Me.BtnLabour.Name = "BtnLabour"
        Me.BtnLabour.Size = New System.Drawing.Size(110, 27)
        Me.BtnLabour.TabIndex = 4
        Me.BtnLabour.Text = "To &Labour"
        Me.BtnLabour.UseVisualStyleBackColor = False
        '
        'LblVendor
        '
        Me.LblVendor.Location = New System.Drawing.Point(977, 414)
        Me.LblVendor.Name = "LblVendor"
        Me.LblVendor.Size = New System.Drawing.Size(252, 28)
        Me.LblVendor.TabIndex = 241
        Me.LblVendor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(658, 428)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(107, 18)
        Me.Label8.TabIndex = 240
        Me.Label8.Text = "Vendor Code:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVendor
        '
        Me.TxtVendor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtVendor.Location = New System.Drawing.Point(765, 428)
        Me.TxtVendor.MaxLength = 20
        Me.TxtVendor.Name = "TxtVendor"
        Me.TxtVendor.Size = New System.Drawing.Size(206, 21)
        Me.TxtVendor.TabIndex = 9
        Me.TxtVendor.Tag = "VENDOR"
        '
        'C1DRetDate
        '
        Me.C1DRetDate.BackColor = System.Drawing.Color.White
        Me.C1DRetDate.Calendar.DayNameLength = 1
        Me.C1DRetDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DRetDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DRetDate.EditFormat.Inherit = CType(((((C1.Win.C1Input.FormatInfoInheritFlags.CustomFormat Or C1.Win.C1Input.FormatInfoInheritFlags.NullText) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.EmptyAsNull) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimStart) _
                    Or C1.Win.C1Input.FormatInfoInheritFlags.TrimEnd), C1.Win.C1Input.FormatInfoInheritFlags)
        Me.C1DRetDate.EditFormat.NullText = " "
        Me.C1DRetDate.EmptyAsNull = True
        Me.C1DRetDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DRetDate.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDate
        Me.C1DRetDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DRetDate.Location = New System.Drawing.Point(1052, 373)
        Me.C1DRetDate.Name = "C1DRetDate"
        Me.C1DRetDate.NullText = " "
        Me.C1DRetDate.Size = New System.Drawing.Size(138, 19)
        Me.C1DRetDate.TabIndex = 7
        Me.C1DRetDate.Tag = "RETDATE"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(925, 373)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(126, 18)
        Me.Label9.TabIndex = 243
        Me.Label9.Text = "Return Date:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(658, 403)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 18)
        Me.Label10.TabIndex = 245
        Me.Label10.Text = "Core Cost:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCost
        '
        Me.C1NCost.BackColor = System.Drawing.Color.White
        Me.C1NCost.DataType = GetType(Double)
        Me.C1NCost.FormatType = C1.Win.C1Input.FormatTypeEnum.UserDefined
        Me.C1NCost.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCost.Location = New System.Drawing.Point(765, 401)
        Me.C1NCost.Name = "C1NCost"
        Me.C1NCost.Size = New System.Drawing.Size(147, 19)
        Me.C1NCost.TabIndex = 8
        Me.C1NCost.Tag = "COST"
        Me.C1NCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCost.Value = 0R
        Me.C1NCost.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Top
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(635, 353)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(2, 100)
        Me.GroupBox4.TabIndex = 246
        Me.GroupBox4.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(635, 451)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(673, 2)
        Me.GroupBox3.TabIndex = 247
        Me.GroupBox3.TabStop = False
        '
        'LblOnHand
        '
        Me.LblOnHand.AutoSize = True
        Me.LblOnHand.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOnHand.Location = New System.Drawing.Point(171, 438)
        Me.LblOnHand.Name = "LblOnHand"
        Me.LblOnHand.Size = New System.Drawing.Size(80, 15)
        Me.LblOnHand.TabIndex = 248
        Me.LblOnHand.Text = "Qty On Hand:"
        Me.LblOnHand.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(39, 742)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(126, 18)
        Me.Label11.TabIndex = 424
        Me.Label11.Text = "Warranty To Date:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DWarrantyToDate
        '
        Me.C1DWarrantyToDate.BackColor = System.Drawing.Color.White
        Me.C1DWarrantyToDate.Calendar.DayNameLength = 1
        Me.C1DWarrantyToDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DWarrantyToDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DWarrantyToDate.EmptyAsNull = True
        Me.C1DWarrantyToDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DWarrantyToDate.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDate
        Me.C1DWarrantyToDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DWarrantyToDate.Location = New System.Drawing.Point(167, 742)
        Me.C1DWarrantyToDate.Name = "C1DWarrantyToDate"
        Me.C1DWarrantyToDate.Size = New System.Drawing.Size(143, 19)
        Me.C1DWarrantyToDate.TabIndex = 33
        Me.C1DWarrantyToDate.Tag = "WARRANTYTODATE"
        '
        'ChkWarrantyReplacement
        '
        Me.ChkWarrantyReplacement.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkWarrantyReplacement.Location = New System.Drawing.Point(167, 716)
        Me.ChkWarrantyReplacement.Name = "ChkWarrantyReplacement"
        Me.ChkWarrantyReplacement.Size = New System.Drawing.Size(209, 20)
        Me.ChkWarrantyReplacement.TabIndex = 32
        Me.ChkWarrantyReplacement.Text = "Warranty Replacement"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(35, 456)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(107, 18)
        Me.Label19.TabIndex = 426
        Me.Label19.Text = "Group:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPartGroup
        '
        Me.TxtPartGroup.BackColor = System.Drawing.Color.White
        Me.TxtPartGroup.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPartGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtPartGroup.Location = New System.Drawing.Point(143, 456)
        Me.TxtPartGroup.MaxLength = 20
        Me.TxtPartGroup.Name = "TxtPartGroup"
        Me.TxtPartGroup.Size = New System.Drawing.Size(171, 21)
        Me.TxtPartGroup.TabIndex = 12
        Me.TxtPartGroup.Tag = "PARTGROUP"
        '
        'LblChg
        '
        Me.LblChg.BackColor = System.Drawing.Color.Silver
        Me.LblChg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblChg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblChg.ForeColor = System.Drawing.Color.Navy
        Me.LblChg.Location = New System.Drawing.Point(395, 457)
        Me.LblChg.Name = "LblChg"
        Me.LblChg.Size = New System.Drawing.Size(409, 20)
        Me.LblChg.TabIndex = 427
        Me.LblChg.Text = "Updated by:"
        Me.LblChg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtDescript
        '
        Me.TxtDescript.Location = New System.Drawing.Point(143, 483)
        Me.TxtDescript.MaxLength = 500
        Me.TxtDescript.Multiline = True
        Me.TxtDescript.Name = "TxtDescript"
        Me.TxtDescript.Size = New System.Drawing.Size(1047, 79)
        Me.TxtDescript.TabIndex = 13
        Me.TxtDescript.Tag = "DESCRIPT"
        '
        'ChkChgOtherTax4
        '
        Me.ChkChgOtherTax4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax4.Location = New System.Drawing.Point(857, 604)
        Me.ChkChgOtherTax4.Name = "ChkChgOtherTax4"
        Me.ChkChgOtherTax4.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgOtherTax4.TabIndex = 19
        Me.ChkChgOtherTax4.Text = "Charge Other Tax / Fee 4"
        '
        'ChkChgOtherTax3
        '
        Me.ChkChgOtherTax3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax3.Location = New System.Drawing.Point(857, 578)
        Me.ChkChgOtherTax3.Name = "ChkChgOtherTax3"
        Me.ChkChgOtherTax3.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgOtherTax3.TabIndex = 18
        Me.ChkChgOtherTax3.Text = "Charge Other Tax / Fee 3"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(0, 630)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1310, 2)
        Me.GroupBox5.TabIndex = 430
        Me.GroupBox5.TabStop = False
        '
        'LblOtherTax4
        '
        Me.LblOtherTax4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4.Location = New System.Drawing.Point(701, 763)
        Me.LblOtherTax4.Name = "LblOtherTax4"
        Me.LblOtherTax4.Size = New System.Drawing.Size(200, 18)
        Me.LblOtherTax4.TabIndex = 434
        Me.LblOtherTax4.Text = "Other Tax / Fee 4:"
        Me.LblOtherTax4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax4
        '
        Me.C1NOtherTax4.BackColor = System.Drawing.Color.White
        Me.C1NOtherTax4.DataType = GetType(Double)
        Me.C1NOtherTax4.FormatType = C1.Win.C1Input.FormatTypeEnum.UserDefined
        Me.C1NOtherTax4.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax4.Location = New System.Drawing.Point(904, 763)
        Me.C1NOtherTax4.Name = "C1NOtherTax4"
        Me.C1NOtherTax4.Size = New System.Drawing.Size(147, 19)
        Me.C1NOtherTax4.TabIndex = 30
        Me.C1NOtherTax4.Tag = "OTHERTAX4"
        Me.C1NOtherTax4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherTax4.Value = 0R
        '
        'LblOtherTax3
        '
        Me.LblOtherTax3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3.Location = New System.Drawing.Point(701, 739)
        Me.LblOtherTax3.Name = "LblOtherTax3"
        Me.LblOtherTax3.Size = New System.Drawing.Size(200, 18)
        Me.LblOtherTax3.TabIndex = 433
        Me.LblOtherTax3.Text = "Other Tax / Fee 3:"
        Me.LblOtherTax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax3
        '
        Me.C1NOtherTax3.BackColor = System.Drawing.Color.White
        Me.C1NOtherTax3.DataType = GetType(Double)
        Me.C1NOtherTax3.FormatType = C1.Win.C1Input.FormatTypeEnum.UserDefined
        Me.C1NOtherTax3.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax3.Location = New System.Drawing.Point(904, 739)
        Me.C1NOtherTax3.Name = "C1NOtherTax3"
        Me.C1NOtherTax3.Size = New System.Drawing.Size(147, 19)
        Me.C1NOtherTax3.TabIndex = 29
        Me.C1NOtherTax3.Tag = "OTHERTAX3"
        Me.C1NOtherTax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherTax3.Value = 0R
        '
        'C1NLevyEach
        '
        Me.C1NLevyEach.BackColor = System.Drawing.Color.White
        Me.C1NLevyEach.DataType = GetType(Double)
        Me.C1NLevyEach.FormatType = C1.Win.C1Input.FormatTypeEnum.UserDefined
        Me.C1NLevyEach.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLevyEach.Location = New System.Drawing.Point(167, 662)
        Me.C1NLevyEach.Name = "C1NLevyEach"
        Me.C1NLevyEach.Size = New System.Drawing.Size(147, 19)
        Me.C1NLevyEach.TabIndex = 22
        Me.C1NLevyEach.Tag = "LEVYEACH"
        Me.C1NLevyEach.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NLevyEach.Value = 0R
        Me.C1NLevyEach.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Top
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 662)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(157, 18)
        Me.Label12.TabIndex = 499
        Me.Label12.Text = "Environment Levy Each:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NLevy
        '
        Me.C1NLevy.BackColor = System.Drawing.Color.White
        Me.C1NLevy.DataType = GetType(Double)
        Me.C1NLevy.FormatType = C1.Win.C1Input.FormatTypeEnum.UserDefined
        Me.C1NLevy.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLevy.Location = New System.Drawing.Point(524, 664)
        Me.C1NLevy.Name = "C1NLevy"
        Me.C1NLevy.Size = New System.Drawing.Size(147, 19)
        Me.C1NLevy.TabIndex = 23
        Me.C1NLevy.Tag = "LEVY"
        Me.C1NLevy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NLevy.Value = 0R
        Me.C1NLevy.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Top
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(365, 664)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(157, 18)
        Me.Label13.TabIndex = 501
        Me.Label13.Text = "Environment Levy Total:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NSubTot
        '
        Me.C1NSubTot.BackColor = System.Drawing.Color.White
        Me.C1NSubTot.DataType = GetType(Double)
        Me.C1NSubTot.FormatType = C1.Win.C1Input.FormatTypeEnum.UserDefined
        Me.C1NSubTot.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSubTot.Location = New System.Drawing.Point(524, 698)
        Me.C1NSubTot.Name = "C1NSubTot"
        Me.C1NSubTot.Size = New System.Drawing.Size(147, 19)
        Me.C1NSubTot.TabIndex = 24
        Me.C1NSubTot.Tag = "LEVY"
        Me.C1NSubTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NSubTot.Value = 0R
        Me.C1NSubTot.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Top
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(365, 698)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(157, 18)
        Me.Label14.TabIndex = 503
        Me.Label14.Text = "Sub-Total:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Gray
        Me.GroupBox6.Location = New System.Drawing.Point(524, 689)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(148, 3)
        Me.GroupBox6.TabIndex = 510
        Me.GroupBox6.TabStop = False
        '
        'InvPart
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(1305, 795)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.C1NSubTot)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.C1NLevy)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.C1NLevyEach)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LblOtherTax4)
        Me.Controls.Add(Me.C1NOtherTax4)
        Me.Controls.Add(Me.LblOtherTax3)
        Me.Controls.Add(Me.C1NOtherTax3)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.ChkChgOtherTax4)
        Me.Controls.Add(Me.ChkChgOtherTax3)
        Me.Controls.Add(Me.TxtDescript)
        Me.Controls.Add(Me.LblChg)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TxtPartGroup)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.C1DWarrantyToDate)
        Me.Controls.Add(Me.ChkWarrantyReplacement)
        Me.Controls.Add(Me.LblOnHand)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.C1NCost)
        Me.Controls.Add(Me.C1DRetDate)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LblVendor)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtVendor)
        Me.Controls.Add(Me.BtnLabour)
        Me.Controls.Add(Me.C1NCoreQty)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LblInvoice)
        Me.Controls.Add(Me.ChkChgGST)
        Me.Controls.Add(Me.DbGInvPart)
        Me.Controls.Add(Me.ChkChgOtherTax2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ChkChgOtherTax1)
        Me.Controls.Add(Me.ChkChgPst)
        Me.Controls.Add(Me.LblGst)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.TxtPartNo)
        Me.Controls.Add(Me.C1NGST)
        Me.Controls.Add(Me.C1NQty)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.C1NTotal)
        Me.Controls.Add(Me.C1NEach)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.LblOtherTax2)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.C1NOtherTax2)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.C1NPrice)
        Me.Controls.Add(Me.LblOtherTax1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.C1NOtherTax1)
        Me.Controls.Add(Me.C1NPst)
        Me.Controls.Add(Me.LblPst)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InvPart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoice Detail - Parts"
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NEach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGInvPart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCoreQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DRetDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DWarrantyToDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLevyEach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLevy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSubTot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
