<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EstPart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EstPart))
        Me.ChkChgGst = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblGst = New System.Windows.Forms.Label()
        Me.C1NGST = New C1.Win.C1Input.C1NumericEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.C1NTotal = New C1.Win.C1Input.C1NumericEdit()
        Me.LblOtherTax2 = New System.Windows.Forms.Label()
        Me.C1NOtherTax2 = New C1.Win.C1Input.C1NumericEdit()
        Me.LblOtherTax1 = New System.Windows.Forms.Label()
        Me.C1NOtherTax1 = New C1.Win.C1Input.C1NumericEdit()
        Me.LblPst = New System.Windows.Forms.Label()
        Me.C1NPst = New C1.Win.C1Input.C1NumericEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.C1NPrice = New C1.Win.C1Input.C1NumericEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1NEach = New C1.Win.C1Input.C1NumericEdit()
        Me.ChkChgOtherTax2 = New System.Windows.Forms.CheckBox()
        Me.ChkChgOtherTax1 = New System.Windows.Forms.CheckBox()
        Me.ChkChgPst = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtPartNo = New System.Windows.Forms.TextBox()
        Me.C1NQty = New C1.Win.C1Input.C1NumericEdit()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.TxtDescript = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblEstimate = New System.Windows.Forms.Label()
        Me.DbGEstPart = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        Me.ChkChgOtherTax4 = New System.Windows.Forms.CheckBox()
        Me.ChkChgOtherTax3 = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LblOtherTax4 = New System.Windows.Forms.Label()
        Me.C1NOtherTax4 = New C1.Win.C1Input.C1NumericEdit()
        Me.LblOtherTax3 = New System.Windows.Forms.Label()
        Me.C1NOtherTax3 = New C1.Win.C1Input.C1NumericEdit()
        Me.LblChg = New System.Windows.Forms.Label()
        Me.C1NLevyEach = New C1.Win.C1Input.C1NumericEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.C1NLevy = New C1.Win.C1Input.C1NumericEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1NSubTot = New C1.Win.C1Input.C1NumericEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NEach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGEstPart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLevyEach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLevy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSubTot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkChgGst
        '
        Me.ChkChgGst.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkChgGst.Location = New System.Drawing.Point(178, 539)
        Me.ChkChgGst.Name = "ChkChgGst"
        Me.ChkChgGst.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgGst.TabIndex = 8
        Me.ChkChgGst.Text = "Charge GST"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 531)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1304, 2)
        Me.GroupBox2.TabIndex = 193
        Me.GroupBox2.TabStop = False
        '
        'LblGst
        '
        Me.LblGst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGst.Location = New System.Drawing.Point(651, 627)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(225, 18)
        Me.LblGst.TabIndex = 192
        Me.LblGst.Text = "GST:"
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NGST
        '
        Me.C1NGST.BackColor = System.Drawing.Color.White
        Me.C1NGST.DataType = GetType(Double)
        Me.C1NGST.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NGST.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NGST.Location = New System.Drawing.Point(880, 627)
        Me.C1NGST.Name = "C1NGST"
        Me.C1NGST.Size = New System.Drawing.Size(152, 18)
        Me.C1NGST.TabIndex = 20
        Me.C1NGST.Tag = "GST"
        Me.C1NGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NGST.Value = 0R
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(1060, 630)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 18)
        Me.Label6.TabIndex = 190
        Me.Label6.Text = "Line Total:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NTotal
        '
        Me.C1NTotal.BackColor = System.Drawing.Color.White
        Me.C1NTotal.DataType = GetType(Double)
        Me.C1NTotal.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NTotal.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NTotal.Location = New System.Drawing.Point(1136, 630)
        Me.C1NTotal.Name = "C1NTotal"
        Me.C1NTotal.Size = New System.Drawing.Size(152, 18)
        Me.C1NTotal.TabIndex = 25
        Me.C1NTotal.Tag = "TOTAL"
        Me.C1NTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NTotal.Value = 0R
        '
        'LblOtherTax2
        '
        Me.LblOtherTax2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2.Location = New System.Drawing.Point(655, 675)
        Me.LblOtherTax2.Name = "LblOtherTax2"
        Me.LblOtherTax2.Size = New System.Drawing.Size(225, 18)
        Me.LblOtherTax2.TabIndex = 188
        Me.LblOtherTax2.Text = "Other Tax / Fee 2:"
        Me.LblOtherTax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax2
        '
        Me.C1NOtherTax2.BackColor = System.Drawing.Color.White
        Me.C1NOtherTax2.DataType = GetType(Double)
        Me.C1NOtherTax2.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherTax2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax2.Location = New System.Drawing.Point(880, 675)
        Me.C1NOtherTax2.Name = "C1NOtherTax2"
        Me.C1NOtherTax2.Size = New System.Drawing.Size(152, 18)
        Me.C1NOtherTax2.TabIndex = 22
        Me.C1NOtherTax2.Tag = "OTHERTAX2"
        Me.C1NOtherTax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherTax2.Value = 0R
        '
        'LblOtherTax1
        '
        Me.LblOtherTax1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1.Location = New System.Drawing.Point(655, 651)
        Me.LblOtherTax1.Name = "LblOtherTax1"
        Me.LblOtherTax1.Size = New System.Drawing.Size(225, 18)
        Me.LblOtherTax1.TabIndex = 186
        Me.LblOtherTax1.Text = "Other Tax / Fee 1:"
        Me.LblOtherTax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax1
        '
        Me.C1NOtherTax1.BackColor = System.Drawing.Color.White
        Me.C1NOtherTax1.DataType = GetType(Double)
        Me.C1NOtherTax1.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherTax1.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax1.Location = New System.Drawing.Point(880, 651)
        Me.C1NOtherTax1.Name = "C1NOtherTax1"
        Me.C1NOtherTax1.Size = New System.Drawing.Size(152, 18)
        Me.C1NOtherTax1.TabIndex = 21
        Me.C1NOtherTax1.Tag = "OTHERTAX1"
        Me.C1NOtherTax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherTax1.Value = 0R
        '
        'LblPst
        '
        Me.LblPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPst.Location = New System.Drawing.Point(651, 603)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(225, 18)
        Me.LblPst.TabIndex = 184
        Me.LblPst.Text = "PST:"
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPst
        '
        Me.C1NPst.BackColor = System.Drawing.Color.White
        Me.C1NPst.DataType = GetType(Double)
        Me.C1NPst.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPst.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPst.Location = New System.Drawing.Point(880, 603)
        Me.C1NPst.Name = "C1NPst"
        Me.C1NPst.Size = New System.Drawing.Size(152, 18)
        Me.C1NPst.TabIndex = 19
        Me.C1NPst.Tag = "PST"
        Me.C1NPst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPst.Value = 0R
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(351, 603)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 18)
        Me.Label5.TabIndex = 182
        Me.Label5.Text = "Extended Price:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPrice
        '
        Me.C1NPrice.BackColor = System.Drawing.Color.White
        Me.C1NPrice.DataType = GetType(Double)
        Me.C1NPrice.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPrice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPrice.Location = New System.Drawing.Point(490, 603)
        Me.C1NPrice.Name = "C1NPrice"
        Me.C1NPrice.Size = New System.Drawing.Size(147, 18)
        Me.C1NPrice.TabIndex = 15
        Me.C1NPrice.Tag = "PRICE"
        Me.C1NPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPrice.Value = 0R
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(18, 603)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(159, 18)
        Me.Label2.TabIndex = 180
        Me.Label2.Text = "Each Part $:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NEach
        '
        Me.C1NEach.BackColor = System.Drawing.Color.White
        Me.C1NEach.DataType = GetType(Double)
        Me.C1NEach.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NEach.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NEach.Location = New System.Drawing.Point(178, 603)
        Me.C1NEach.Name = "C1NEach"
        Me.C1NEach.Size = New System.Drawing.Size(148, 18)
        Me.C1NEach.TabIndex = 14
        Me.C1NEach.Tag = "EACH"
        Me.C1NEach.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NEach.Value = 0R
        '
        'ChkChgOtherTax2
        '
        Me.ChkChgOtherTax2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkChgOtherTax2.Location = New System.Drawing.Point(490, 569)
        Me.ChkChgOtherTax2.Name = "ChkChgOtherTax2"
        Me.ChkChgOtherTax2.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgOtherTax2.TabIndex = 11
        Me.ChkChgOtherTax2.Text = "Charge Other Tax / Fee 2"
        '
        'ChkChgOtherTax1
        '
        Me.ChkChgOtherTax1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkChgOtherTax1.Location = New System.Drawing.Point(490, 543)
        Me.ChkChgOtherTax1.Name = "ChkChgOtherTax1"
        Me.ChkChgOtherTax1.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgOtherTax1.TabIndex = 10
        Me.ChkChgOtherTax1.Text = "Charge Other Tax / Fee 1"
        '
        'ChkChgPst
        '
        Me.ChkChgPst.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkChgPst.Location = New System.Drawing.Point(178, 565)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgPst.TabIndex = 9
        Me.ChkChgPst.Text = "Charge PST"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(66, 479)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 18)
        Me.Label4.TabIndex = 175
        Me.Label4.Text = "Description:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(66, 402)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 18)
        Me.Label3.TabIndex = 174
        Me.Label3.Text = "Part Code:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPartNo
        '
        Me.TxtPartNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPartNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPartNo.Location = New System.Drawing.Point(178, 402)
        Me.TxtPartNo.MaxLength = 12
        Me.TxtPartNo.Name = "TxtPartNo"
        Me.TxtPartNo.Size = New System.Drawing.Size(208, 20)
        Me.TxtPartNo.TabIndex = 6
        Me.TxtPartNo.Tag = "PARTNO"
        '
        'C1NQty
        '
        Me.C1NQty.BackColor = System.Drawing.Color.White
        Me.C1NQty.DataType = GetType(Double)
        Me.C1NQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NQty.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NQty.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NQty.Location = New System.Drawing.Point(178, 376)
        Me.C1NQty.Name = "C1NQty"
        Me.C1NQty.Size = New System.Drawing.Size(136, 18)
        Me.C1NQty.TabIndex = 5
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
        Me.BtnCancel.Location = New System.Drawing.Point(1193, 689)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(95, 28)
        Me.BtnCancel.TabIndex = 27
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
        Me.BtnSave.Location = New System.Drawing.Point(1063, 689)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(95, 28)
        Me.BtnSave.TabIndex = 26
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'TxtDescript
        '
        Me.TxtDescript.BackColor = System.Drawing.Color.White
        Me.TxtDescript.Location = New System.Drawing.Point(178, 432)
        Me.TxtDescript.MaxLength = 500
        Me.TxtDescript.Multiline = True
        Me.TxtDescript.Name = "TxtDescript"
        Me.TxtDescript.Size = New System.Drawing.Size(986, 92)
        Me.TxtDescript.TabIndex = 7
        Me.TxtDescript.Tag = "DESCRIPT"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(66, 376)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 18)
        Me.Label1.TabIndex = 170
        Me.Label1.Text = "Quantity:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 357)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1304, 2)
        Me.GroupBox1.TabIndex = 78
        Me.GroupBox1.TabStop = False
        '
        'LblEstimate
        '
        Me.LblEstimate.BackColor = System.Drawing.Color.SkyBlue
        Me.LblEstimate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEstimate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEstimate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblEstimate.Location = New System.Drawing.Point(988, 400)
        Me.LblEstimate.Name = "LblEstimate"
        Me.LblEstimate.Size = New System.Drawing.Size(176, 23)
        Me.LblEstimate.TabIndex = 77
        Me.LblEstimate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DbGEstPart
        '
        Me.DbGEstPart.AllowUpdate = False
        Me.DbGEstPart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGEstPart.Caption = "Estimate Parts Detail"
        Me.DbGEstPart.CaptionHeight = 17
        Me.DbGEstPart.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGEstPart.ForeColor = System.Drawing.Color.Red
        Me.DbGEstPart.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGEstPart.Images.Add(CType(resources.GetObject("DbGEstPart.Images"), System.Drawing.Image))
        Me.DbGEstPart.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGEstPart.Location = New System.Drawing.Point(12, 12)
        Me.DbGEstPart.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGEstPart.Name = "DbGEstPart"
        Me.DbGEstPart.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGEstPart.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGEstPart.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGEstPart.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGEstPart.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGEstPart.RowHeight = 18
        Me.DbGEstPart.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGEstPart.Size = New System.Drawing.Size(1276, 291)
        Me.DbGEstPart.TabIndex = 0
        Me.DbGEstPart.Text = "Estimate Parts Detail"
        Me.DbGEstPart.UseCompatibleTextRendering = False
        Me.DbGEstPart.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGEstPart.PropBag = resources.GetString("DbGEstPart.PropBag")
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(991, 321)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(95, 27)
        Me.BtnExit.TabIndex = 4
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
        Me.BtnDel.Location = New System.Drawing.Point(715, 321)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(95, 27)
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
        Me.BtnEdit.Location = New System.Drawing.Point(199, 321)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(95, 27)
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
        Me.BtnAdd.Location = New System.Drawing.Point(455, 321)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(95, 27)
        Me.BtnAdd.TabIndex = 2
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 313)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1304, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'ChkChgOtherTax4
        '
        Me.ChkChgOtherTax4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax4.Location = New System.Drawing.Point(880, 565)
        Me.ChkChgOtherTax4.Name = "ChkChgOtherTax4"
        Me.ChkChgOtherTax4.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgOtherTax4.TabIndex = 13
        Me.ChkChgOtherTax4.Text = "Charge Other Tax / Fee 4"
        '
        'ChkChgOtherTax3
        '
        Me.ChkChgOtherTax3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax3.Location = New System.Drawing.Point(880, 539)
        Me.ChkChgOtherTax3.Name = "ChkChgOtherTax3"
        Me.ChkChgOtherTax3.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgOtherTax3.TabIndex = 12
        Me.ChkChgOtherTax3.Text = "Charge Other Tax / Fee 3"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 595)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1304, 2)
        Me.GroupBox3.TabIndex = 196
        Me.GroupBox3.TabStop = False
        '
        'LblOtherTax4
        '
        Me.LblOtherTax4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4.Location = New System.Drawing.Point(655, 724)
        Me.LblOtherTax4.Name = "LblOtherTax4"
        Me.LblOtherTax4.Size = New System.Drawing.Size(225, 18)
        Me.LblOtherTax4.TabIndex = 438
        Me.LblOtherTax4.Text = "Other Tax / Fee 4:"
        Me.LblOtherTax4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax4
        '
        Me.C1NOtherTax4.BackColor = System.Drawing.Color.White
        Me.C1NOtherTax4.DataType = GetType(Double)
        Me.C1NOtherTax4.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherTax4.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax4.Location = New System.Drawing.Point(880, 724)
        Me.C1NOtherTax4.Name = "C1NOtherTax4"
        Me.C1NOtherTax4.Size = New System.Drawing.Size(152, 18)
        Me.C1NOtherTax4.TabIndex = 24
        Me.C1NOtherTax4.Tag = "OTHERTAX4"
        Me.C1NOtherTax4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherTax4.Value = 0R
        '
        'LblOtherTax3
        '
        Me.LblOtherTax3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3.Location = New System.Drawing.Point(655, 699)
        Me.LblOtherTax3.Name = "LblOtherTax3"
        Me.LblOtherTax3.Size = New System.Drawing.Size(225, 18)
        Me.LblOtherTax3.TabIndex = 437
        Me.LblOtherTax3.Text = "Other Tax / Fee 3:"
        Me.LblOtherTax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax3
        '
        Me.C1NOtherTax3.BackColor = System.Drawing.Color.White
        Me.C1NOtherTax3.DataType = GetType(Double)
        Me.C1NOtherTax3.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherTax3.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax3.Location = New System.Drawing.Point(880, 699)
        Me.C1NOtherTax3.Name = "C1NOtherTax3"
        Me.C1NOtherTax3.Size = New System.Drawing.Size(152, 18)
        Me.C1NOtherTax3.TabIndex = 23
        Me.C1NOtherTax3.Tag = "OTHERTAX3"
        Me.C1NOtherTax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherTax3.Value = 0R
        '
        'LblChg
        '
        Me.LblChg.BackColor = System.Drawing.Color.Silver
        Me.LblChg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblChg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblChg.ForeColor = System.Drawing.Color.Navy
        Me.LblChg.Location = New System.Drawing.Point(561, 400)
        Me.LblChg.Name = "LblChg"
        Me.LblChg.Size = New System.Drawing.Size(370, 19)
        Me.LblChg.TabIndex = 439
        Me.LblChg.Text = "Updated by:"
        Me.LblChg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'C1NLevyEach
        '
        Me.C1NLevyEach.BackColor = System.Drawing.Color.White
        Me.C1NLevyEach.DataType = GetType(Double)
        Me.C1NLevyEach.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NLevyEach.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLevyEach.Location = New System.Drawing.Point(178, 630)
        Me.C1NLevyEach.Name = "C1NLevyEach"
        Me.C1NLevyEach.Size = New System.Drawing.Size(147, 18)
        Me.C1NLevyEach.TabIndex = 16
        Me.C1NLevyEach.Tag = "LEVYEACH"
        Me.C1NLevyEach.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NLevyEach.Value = 0R
        Me.C1NLevyEach.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(19, 630)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(157, 18)
        Me.Label7.TabIndex = 504
        Me.Label7.Text = "Environment Levy Each:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NLevy
        '
        Me.C1NLevy.BackColor = System.Drawing.Color.White
        Me.C1NLevy.DataType = GetType(Double)
        Me.C1NLevy.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NLevy.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLevy.Location = New System.Drawing.Point(490, 630)
        Me.C1NLevy.Name = "C1NLevy"
        Me.C1NLevy.Size = New System.Drawing.Size(147, 18)
        Me.C1NLevy.TabIndex = 17
        Me.C1NLevy.Tag = "LEVY"
        Me.C1NLevy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NLevy.Value = 0R
        Me.C1NLevy.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(331, 630)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(157, 18)
        Me.Label8.TabIndex = 506
        Me.Label8.Text = "Environment Levy Total:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NSubTot
        '
        Me.C1NSubTot.BackColor = System.Drawing.Color.White
        Me.C1NSubTot.DataType = GetType(Double)
        Me.C1NSubTot.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NSubTot.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSubTot.Location = New System.Drawing.Point(490, 667)
        Me.C1NSubTot.Name = "C1NSubTot"
        Me.C1NSubTot.Size = New System.Drawing.Size(147, 18)
        Me.C1NSubTot.TabIndex = 18
        Me.C1NSubTot.Tag = Nothing
        Me.C1NSubTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NSubTot.Value = 0R
        Me.C1NSubTot.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(331, 667)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(157, 18)
        Me.Label9.TabIndex = 508
        Me.Label9.Text = "Sub-Total:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Gray
        Me.GroupBox6.Location = New System.Drawing.Point(490, 654)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(148, 3)
        Me.GroupBox6.TabIndex = 509
        Me.GroupBox6.TabStop = False
        '
        'EstPart
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1300, 753)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.C1NSubTot)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.C1NLevy)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.C1NLevyEach)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LblChg)
        Me.Controls.Add(Me.LblOtherTax4)
        Me.Controls.Add(Me.C1NOtherTax4)
        Me.Controls.Add(Me.LblOtherTax3)
        Me.Controls.Add(Me.C1NOtherTax3)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ChkChgOtherTax4)
        Me.Controls.Add(Me.ChkChgOtherTax3)
        Me.Controls.Add(Me.LblEstimate)
        Me.Controls.Add(Me.ChkChgGst)
        Me.Controls.Add(Me.DbGEstPart)
        Me.Controls.Add(Me.ChkChgOtherTax2)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.ChkChgOtherTax1)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.ChkChgPst)
        Me.Controls.Add(Me.C1NPrice)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblGst)
        Me.Controls.Add(Me.TxtPartNo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.C1NQty)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.C1NGST)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtDescript)
        Me.Controls.Add(Me.C1NEach)
        Me.Controls.Add(Me.C1NTotal)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblOtherTax2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.C1NOtherTax2)
        Me.Controls.Add(Me.C1NPst)
        Me.Controls.Add(Me.LblOtherTax1)
        Me.Controls.Add(Me.LblPst)
        Me.Controls.Add(Me.C1NOtherTax1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EstPart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Estimates - Parts Detail"
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NEach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGEstPart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLevyEach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLevy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSubTot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ChkChgGst As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblGst As System.Windows.Forms.Label
    Friend WithEvents C1NGST As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents C1NTotal As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOtherTax2 As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax2 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOtherTax1 As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax1 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblPst As System.Windows.Forms.Label
    Friend WithEvents C1NPst As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents C1NPrice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents C1NEach As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkChgOtherTax2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgOtherTax1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgPst As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtPartNo As System.Windows.Forms.TextBox
    Friend WithEvents C1NQty As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents TxtDescript As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents LblEstimate As System.Windows.Forms.Label
    Friend WithEvents DbGEstPart As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
    Friend WithEvents ChkChgOtherTax4 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgOtherTax3 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LblOtherTax4 As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax4 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOtherTax3 As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax3 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblChg As Label
    Friend WithEvents C1NLevyEach As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label7 As Label
    Friend WithEvents C1NLevy As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label8 As Label
    Friend WithEvents C1NSubTot As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label9 As Label
    Friend WithEvents GroupBox6 As GroupBox
End Class
