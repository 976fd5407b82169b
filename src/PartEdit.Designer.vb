<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PartEdit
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PartEdit))
        Me.ChkReOrder = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.C1NReOrdQty = New C1.Win.C1Input.C1NumericEdit()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.C1NCost = New C1.Win.C1Input.C1NumericEdit()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.C1NQtyOut = New C1.Win.C1Input.C1NumericEdit()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.C1NQtyIn = New C1.Win.C1Input.C1NumericEdit()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbUnit = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.C1NQty = New C1.Win.C1Input.C1NumericEdit()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxtLocation = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtSize = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtFactPartNo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtBarCode = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtMake = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ChkChgOtherTax2 = New System.Windows.Forms.CheckBox()
        Me.ChkChgOtherTax1 = New System.Windows.Forms.CheckBox()
        Me.ChkChgPst = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.C1NPrice = New C1.Win.C1Input.C1NumericEdit()
        Me.TxtDesc = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtPartNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1NFleetPrice = New C1.Win.C1Input.C1NumericEdit()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ChkChgGst = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ChkOverRideTax = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.C1NCoreQty = New C1.Win.C1Input.C1NumericEdit()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.C1NCoreQtyOut = New C1.Win.C1Input.C1NumericEdit()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.C1NCoreQtyIn = New C1.Win.C1Input.C1NumericEdit()
        Me.ChkCorePart = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.C1NCorePrice = New C1.Win.C1Input.C1NumericEdit()
        Me.ChkActive = New System.Windows.Forms.CheckBox()
        Me.C1NPrice2 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.C1NPrice3 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtCatCode = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.PBLogo = New System.Windows.Forms.PictureBox()
        Me.BtnUpLoad = New System.Windows.Forms.Button()
        Me.BtnRemove = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.LblChg = New System.Windows.Forms.Label()
        Me.LblVendor = New System.Windows.Forms.Label()
        Me.TxtVendor = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LblCatCode = New System.Windows.Forms.Label()
        Me.OfDialog = New System.Windows.Forms.OpenFileDialog()
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        Me.ChkChgOtherTax3 = New System.Windows.Forms.CheckBox()
        Me.ChkChgOtherTax4 = New System.Windows.Forms.CheckBox()
        Me.C1NLevy = New C1.Win.C1Input.C1NumericEdit()
        Me.Label25 = New System.Windows.Forms.Label()
        CType(Me.C1NReOrdQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NQtyOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NQtyIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFleetPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCoreQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCoreQtyOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCoreQtyIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCorePrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPrice2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPrice3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLevy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkReOrder
        '
        Me.ChkReOrder.Location = New System.Drawing.Point(193, 610)
        Me.ChkReOrder.Name = "ChkReOrder"
        Me.ChkReOrder.Size = New System.Drawing.Size(159, 19)
        Me.ChkReOrder.TabIndex = 25
        Me.ChkReOrder.Text = "On Re-Order List"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(397, 610)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(130, 18)
        Me.Label14.TabIndex = 162
        Me.Label14.Text = "Re-Order at Quantity:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NReOrdQty
        '
        Me.C1NReOrdQty.DataType = GetType(Double)
        Me.C1NReOrdQty.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NReOrdQty.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NReOrdQty.Location = New System.Drawing.Point(528, 610)
        Me.C1NReOrdQty.Name = "C1NReOrdQty"
        Me.C1NReOrdQty.Size = New System.Drawing.Size(144, 18)
        Me.C1NReOrdQty.TabIndex = 26
        Me.C1NReOrdQty.Tag = "REORDQTY"
        Me.C1NReOrdQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NReOrdQty.Value = 0R
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(9, 287)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(130, 18)
        Me.Label13.TabIndex = 160
        Me.Label13.Text = "Cost Per Unit:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCost
        '
        Me.C1NCost.DataType = GetType(Double)
        Me.C1NCost.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NCost.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCost.Location = New System.Drawing.Point(140, 287)
        Me.C1NCost.Name = "C1NCost"
        Me.C1NCost.Size = New System.Drawing.Size(143, 18)
        Me.C1NCost.TabIndex = 12
        Me.C1NCost.Tag = "COST"
        Me.C1NCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCost.Value = 0R
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(621, 287)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(130, 18)
        Me.Label12.TabIndex = 158
        Me.Label12.Text = "Quantity Sold:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NQtyOut
        '
        Me.C1NQtyOut.BackColor = System.Drawing.Color.White
        Me.C1NQtyOut.DataType = GetType(Double)
        Me.C1NQtyOut.Enabled = False
        Me.C1NQtyOut.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NQtyOut.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NQtyOut.Location = New System.Drawing.Point(752, 287)
        Me.C1NQtyOut.Name = "C1NQtyOut"
        Me.C1NQtyOut.Size = New System.Drawing.Size(144, 18)
        Me.C1NQtyOut.TabIndex = 31
        Me.C1NQtyOut.Tag = "QTYOUT"
        Me.C1NQtyOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NQtyOut.Value = 0R
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(621, 255)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(130, 18)
        Me.Label11.TabIndex = 156
        Me.Label11.Text = "Quantity Received:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NQtyIn
        '
        Me.C1NQtyIn.BackColor = System.Drawing.Color.White
        Me.C1NQtyIn.DataType = GetType(Double)
        Me.C1NQtyIn.Enabled = False
        Me.C1NQtyIn.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NQtyIn.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NQtyIn.Location = New System.Drawing.Point(752, 255)
        Me.C1NQtyIn.Name = "C1NQtyIn"
        Me.C1NQtyIn.Size = New System.Drawing.Size(144, 18)
        Me.C1NQtyIn.TabIndex = 30
        Me.C1NQtyIn.Tag = Nothing
        Me.C1NQtyIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NQtyIn.Value = 0R
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(332, 255)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(135, 18)
        Me.Label10.TabIndex = 154
        Me.Label10.Text = "Unit Type:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbUnit
        '
        Me.CmbUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbUnit.Items.AddRange(New Object() {"EACH", "PAIR", "DOZEN", "MM", "FOOT", "METRE", "CM", "INCH", "YARD", "LITRE"})
        Me.CmbUnit.Location = New System.Drawing.Point(468, 255)
        Me.CmbUnit.Name = "CmbUnit"
        Me.CmbUnit.Size = New System.Drawing.Size(96, 21)
        Me.CmbUnit.TabIndex = 11
        Me.CmbUnit.Tag = "UNIT"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(9, 255)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(130, 18)
        Me.Label9.TabIndex = 152
        Me.Label9.Text = "Quantity in Stock:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NQty
        '
        Me.C1NQty.BackColor = System.Drawing.Color.White
        Me.C1NQty.DataType = GetType(Double)
        Me.C1NQty.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NQty.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NQty.Location = New System.Drawing.Point(140, 255)
        Me.C1NQty.Name = "C1NQty"
        Me.C1NQty.Size = New System.Drawing.Size(143, 18)
        Me.C1NQty.TabIndex = 10
        Me.C1NQty.Tag = Nothing
        Me.C1NQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NQty.Value = 0R
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 239)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(930, 2)
        Me.GroupBox2.TabIndex = 150
        Me.GroupBox2.TabStop = False
        '
        'TxtLocation
        '
        Me.TxtLocation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLocation.Location = New System.Drawing.Point(576, 162)
        Me.TxtLocation.MaxLength = 25
        Me.TxtLocation.Name = "TxtLocation"
        Me.TxtLocation.Size = New System.Drawing.Size(185, 21)
        Me.TxtLocation.TabIndex = 7
        Me.TxtLocation.Tag = "SIZE"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(445, 162)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 18)
        Me.Label8.TabIndex = 149
        Me.Label8.Text = "Location:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSize
        '
        Me.TxtSize.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSize.Location = New System.Drawing.Point(576, 138)
        Me.TxtSize.MaxLength = 25
        Me.TxtSize.Name = "TxtSize"
        Me.TxtSize.Size = New System.Drawing.Size(161, 21)
        Me.TxtSize.TabIndex = 6
        Me.TxtSize.Tag = "SIZE"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(445, 138)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 18)
        Me.Label7.TabIndex = 147
        Me.Label7.Text = "Size:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtFactPartNo
        '
        Me.TxtFactPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFactPartNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFactPartNo.Location = New System.Drawing.Point(140, 162)
        Me.TxtFactPartNo.MaxLength = 25
        Me.TxtFactPartNo.Name = "TxtFactPartNo"
        Me.TxtFactPartNo.Size = New System.Drawing.Size(277, 21)
        Me.TxtFactPartNo.TabIndex = 5
        Me.TxtFactPartNo.Tag = "FACTPARTNO"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 18)
        Me.Label6.TabIndex = 145
        Me.Label6.Text = "Manufacturer Part #:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtBarCode
        '
        Me.TxtBarCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBarCode.Location = New System.Drawing.Point(140, 138)
        Me.TxtBarCode.MaxLength = 25
        Me.TxtBarCode.Name = "TxtBarCode"
        Me.TxtBarCode.Size = New System.Drawing.Size(277, 21)
        Me.TxtBarCode.TabIndex = 4
        Me.TxtBarCode.Tag = "BARCODE"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 18)
        Me.Label5.TabIndex = 143
        Me.Label5.Text = "Barcode #:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMake
        '
        Me.TxtMake.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMake.Location = New System.Drawing.Point(140, 114)
        Me.TxtMake.MaxLength = 30
        Me.TxtMake.Name = "TxtMake"
        Me.TxtMake.Size = New System.Drawing.Size(349, 21)
        Me.TxtMake.TabIndex = 3
        Me.TxtMake.Tag = "MAKE"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 18)
        Me.Label4.TabIndex = 141
        Me.Label4.Text = "Make/Model:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkChgOtherTax2
        '
        Me.ChkChgOtherTax2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax2.Location = New System.Drawing.Point(308, 478)
        Me.ChkChgOtherTax2.Name = "ChkChgOtherTax2"
        Me.ChkChgOtherTax2.Size = New System.Drawing.Size(256, 19)
        Me.ChkChgOtherTax2.TabIndex = 21
        Me.ChkChgOtherTax2.Text = "Charge Other Tax 2"
        '
        'ChkChgOtherTax1
        '
        Me.ChkChgOtherTax1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax1.Location = New System.Drawing.Point(308, 453)
        Me.ChkChgOtherTax1.Name = "ChkChgOtherTax1"
        Me.ChkChgOtherTax1.Size = New System.Drawing.Size(256, 19)
        Me.ChkChgOtherTax1.TabIndex = 20
        Me.ChkChgOtherTax1.Text = "Charge Other Tax 1"
        '
        'ChkChgPst
        '
        Me.ChkChgPst.Checked = True
        Me.ChkChgPst.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkChgPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgPst.Location = New System.Drawing.Point(65, 453)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(232, 19)
        Me.ChkChgPst.TabIndex = 18
        Me.ChkChgPst.Text = "Charge PST"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(289, 287)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(177, 18)
        Me.Label3.TabIndex = 139
        Me.Label3.Text = "1: Selling Price Per Unit:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPrice
        '
        Me.C1NPrice.DataType = GetType(Double)
        Me.C1NPrice.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPrice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPrice.Location = New System.Drawing.Point(468, 287)
        Me.C1NPrice.Name = "C1NPrice"
        Me.C1NPrice.Size = New System.Drawing.Size(143, 18)
        Me.C1NPrice.TabIndex = 13
        Me.C1NPrice.Tag = "PRICE"
        Me.C1NPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPrice.Value = 0R
        '
        'TxtDesc
        '
        Me.TxtDesc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDesc.Location = New System.Drawing.Point(140, 45)
        Me.TxtDesc.MaxLength = 200
        Me.TxtDesc.Multiline = True
        Me.TxtDesc.Name = "TxtDesc"
        Me.TxtDesc.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtDesc.Size = New System.Drawing.Size(643, 63)
        Me.TxtDesc.TabIndex = 2
        Me.TxtDesc.Tag = "DESC"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 18)
        Me.Label1.TabIndex = 137
        Me.Label1.Text = "Description:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(342, 748)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 32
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
        Me.BtnCancel.Location = New System.Drawing.Point(486, 748)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 33
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(-1, 637)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(930, 2)
        Me.GroupBox1.TabIndex = 135
        Me.GroupBox1.TabStop = False
        '
        'TxtPartNo
        '
        Me.TxtPartNo.BackColor = System.Drawing.Color.White
        Me.TxtPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPartNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPartNo.Location = New System.Drawing.Point(140, 21)
        Me.TxtPartNo.MaxLength = 20
        Me.TxtPartNo.Name = "TxtPartNo"
        Me.TxtPartNo.Size = New System.Drawing.Size(232, 21)
        Me.TxtPartNo.TabIndex = 0
        Me.TxtPartNo.Tag = "PARTNO"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 18)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Part Code:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NFleetPrice
        '
        Me.C1NFleetPrice.DataType = GetType(Double)
        Me.C1NFleetPrice.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NFleetPrice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFleetPrice.Location = New System.Drawing.Point(467, 379)
        Me.C1NFleetPrice.Name = "C1NFleetPrice"
        Me.C1NFleetPrice.Size = New System.Drawing.Size(143, 18)
        Me.C1NFleetPrice.TabIndex = 16
        Me.C1NFleetPrice.Tag = "FLEETPRICE"
        Me.C1NFleetPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFleetPrice.Value = 0R
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(284, 379)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(182, 18)
        Me.Label15.TabIndex = 164
        Me.Label15.Text = "Fleet Selling Price Per Unit:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkChgGst
        '
        Me.ChkChgGst.Checked = True
        Me.ChkChgGst.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkChgGst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgGst.Location = New System.Drawing.Point(65, 478)
        Me.ChkChgGst.Name = "ChkChgGst"
        Me.ChkChgGst.Size = New System.Drawing.Size(232, 19)
        Me.ChkChgGst.TabIndex = 19
        Me.ChkChgGst.Text = "Charge GST"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 411)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(625, 2)
        Me.GroupBox3.TabIndex = 166
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(-1, 602)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(930, 2)
        Me.GroupBox4.TabIndex = 167
        Me.GroupBox4.TabStop = False
        '
        'ChkOverRideTax
        '
        Me.ChkOverRideTax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkOverRideTax.Location = New System.Drawing.Point(36, 559)
        Me.ChkOverRideTax.Name = "ChkOverRideTax"
        Me.ChkOverRideTax.Size = New System.Drawing.Size(536, 19)
        Me.ChkOverRideTax.TabIndex = 24
        Me.ChkOverRideTax.Text = "Charge ALL Sales Tax checked- Over-ride all other exemptions / settings "
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(-1, 739)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(930, 2)
        Me.GroupBox5.TabIndex = 168
        Me.GroupBox5.TabStop = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.LemonChiffon
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 642)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(130, 22)
        Me.Label16.TabIndex = 169
        Me.Label16.Text = "Part Core Detail"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label16.UseMnemonic = False
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(44, 672)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(148, 18)
        Me.Label17.TabIndex = 171
        Me.Label17.Text = "Core Quantity in Stock:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCoreQty
        '
        Me.C1NCoreQty.BackColor = System.Drawing.Color.White
        Me.C1NCoreQty.DataType = GetType(Double)
        Me.C1NCoreQty.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NCoreQty.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCoreQty.Location = New System.Drawing.Point(193, 672)
        Me.C1NCoreQty.Name = "C1NCoreQty"
        Me.C1NCoreQty.Size = New System.Drawing.Size(143, 18)
        Me.C1NCoreQty.TabIndex = 28
        Me.C1NCoreQty.Tag = Nothing
        Me.C1NCoreQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCoreQty.Value = 0R
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(490, 704)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(189, 18)
        Me.Label18.TabIndex = 175
        Me.Label18.Text = "Core Quantity Returned:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCoreQtyOut
        '
        Me.C1NCoreQtyOut.BackColor = System.Drawing.Color.White
        Me.C1NCoreQtyOut.DataType = GetType(Double)
        Me.C1NCoreQtyOut.Enabled = False
        Me.C1NCoreQtyOut.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NCoreQtyOut.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCoreQtyOut.Location = New System.Drawing.Point(680, 704)
        Me.C1NCoreQtyOut.Name = "C1NCoreQtyOut"
        Me.C1NCoreQtyOut.Size = New System.Drawing.Size(144, 18)
        Me.C1NCoreQtyOut.TabIndex = 30
        Me.C1NCoreQtyOut.Tag = "COREQTYOUT"
        Me.C1NCoreQtyOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCoreQtyOut.Value = 0R
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(487, 672)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(192, 18)
        Me.Label19.TabIndex = 174
        Me.Label19.Text = "Core Quantity Received:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCoreQtyIn
        '
        Me.C1NCoreQtyIn.BackColor = System.Drawing.Color.White
        Me.C1NCoreQtyIn.DataType = GetType(Double)
        Me.C1NCoreQtyIn.Enabled = False
        Me.C1NCoreQtyIn.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NCoreQtyIn.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCoreQtyIn.Location = New System.Drawing.Point(680, 672)
        Me.C1NCoreQtyIn.Name = "C1NCoreQtyIn"
        Me.C1NCoreQtyIn.Size = New System.Drawing.Size(144, 18)
        Me.C1NCoreQtyIn.TabIndex = 29
        Me.C1NCoreQtyIn.Tag = Nothing
        Me.C1NCoreQtyIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCoreQtyIn.Value = 0R
        '
        'ChkCorePart
        '
        Me.ChkCorePart.Location = New System.Drawing.Point(193, 647)
        Me.ChkCorePart.Name = "ChkCorePart"
        Me.ChkCorePart.Size = New System.Drawing.Size(245, 19)
        Me.ChkCorePart.TabIndex = 27
        Me.ChkCorePart.Text = "Core Returns on this Part"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(61, 704)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(130, 18)
        Me.Label20.TabIndex = 178
        Me.Label20.Text = "Each Core Price:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCorePrice
        '
        Me.C1NCorePrice.DataType = GetType(Double)
        Me.C1NCorePrice.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NCorePrice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCorePrice.Location = New System.Drawing.Point(192, 704)
        Me.C1NCorePrice.Name = "C1NCorePrice"
        Me.C1NCorePrice.Size = New System.Drawing.Size(143, 18)
        Me.C1NCorePrice.TabIndex = 29
        Me.C1NCorePrice.Tag = "COREPRICE"
        Me.C1NCorePrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCorePrice.Value = 0R
        '
        'ChkActive
        '
        Me.ChkActive.Checked = True
        Me.ChkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkActive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkActive.Location = New System.Drawing.Point(576, 22)
        Me.ChkActive.Name = "ChkActive"
        Me.ChkActive.Size = New System.Drawing.Size(232, 19)
        Me.ChkActive.TabIndex = 1
        Me.ChkActive.Text = "Current Item"
        '
        'C1NPrice2
        '
        Me.C1NPrice2.DataType = GetType(Double)
        Me.C1NPrice2.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPrice2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPrice2.Location = New System.Drawing.Point(468, 313)
        Me.C1NPrice2.Name = "C1NPrice2"
        Me.C1NPrice2.Size = New System.Drawing.Size(143, 18)
        Me.C1NPrice2.TabIndex = 14
        Me.C1NPrice2.Tag = "PRICE2"
        Me.C1NPrice2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPrice2.Value = 0R
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(292, 313)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(174, 18)
        Me.Label21.TabIndex = 184
        Me.Label21.Text = "2: Selling Price Per Unit:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPrice3
        '
        Me.C1NPrice3.DataType = GetType(Double)
        Me.C1NPrice3.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPrice3.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPrice3.Location = New System.Drawing.Point(468, 339)
        Me.C1NPrice3.Name = "C1NPrice3"
        Me.C1NPrice3.Size = New System.Drawing.Size(143, 18)
        Me.C1NPrice3.TabIndex = 15
        Me.C1NPrice3.Tag = "PRICE3"
        Me.C1NPrice3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPrice3.Value = 0R
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(292, 339)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(175, 18)
        Me.Label22.TabIndex = 186
        Me.Label22.Text = "3: Selling Price Per Unit:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCatCode
        '
        Me.TxtCatCode.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.TxtCatCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCatCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCatCode.Location = New System.Drawing.Point(140, 189)
        Me.TxtCatCode.MaxLength = 20
        Me.TxtCatCode.Name = "TxtCatCode"
        Me.TxtCatCode.Size = New System.Drawing.Size(212, 21)
        Me.TxtCatCode.TabIndex = 8
        Me.TxtCatCode.Tag = "CATCODE"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(9, 189)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(130, 18)
        Me.Label23.TabIndex = 188
        Me.Label23.Text = "Part Category Code:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Gray
        Me.GroupBox6.Location = New System.Drawing.Point(622, 313)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(2, 290)
        Me.GroupBox6.TabIndex = 190
        Me.GroupBox6.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Gray
        Me.GroupBox7.Location = New System.Drawing.Point(624, 313)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(305, 2)
        Me.GroupBox7.TabIndex = 191
        Me.GroupBox7.TabStop = False
        '
        'PBLogo
        '
        Me.PBLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PBLogo.Location = New System.Drawing.Point(638, 321)
        Me.PBLogo.Name = "PBLogo"
        Me.PBLogo.Size = New System.Drawing.Size(276, 232)
        Me.PBLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBLogo.TabIndex = 192
        Me.PBLogo.TabStop = False
        '
        'BtnUpLoad
        '
        Me.BtnUpLoad.AccessibleDescription = ""
        Me.BtnUpLoad.AccessibleName = ""
        Me.BtnUpLoad.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnUpLoad.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnUpLoad.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnUpLoad.Location = New System.Drawing.Point(652, 571)
        Me.BtnUpLoad.Name = "BtnUpLoad"
        Me.BtnUpLoad.Size = New System.Drawing.Size(99, 25)
        Me.BtnUpLoad.TabIndex = 30
        Me.BtnUpLoad.Text = "&Upload Picture"
        Me.BtnUpLoad.UseVisualStyleBackColor = False
        '
        'BtnRemove
        '
        Me.BtnRemove.AccessibleDescription = ""
        Me.BtnRemove.AccessibleName = ""
        Me.BtnRemove.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnRemove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnRemove.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnRemove.Location = New System.Drawing.Point(781, 571)
        Me.BtnRemove.Name = "BtnRemove"
        Me.BtnRemove.Size = New System.Drawing.Size(115, 25)
        Me.BtnRemove.TabIndex = 31
        Me.BtnRemove.Text = "&Remove Picture"
        Me.BtnRemove.UseVisualStyleBackColor = False
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Gray
        Me.GroupBox8.Location = New System.Drawing.Point(623, 559)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(305, 2)
        Me.GroupBox8.TabIndex = 193
        Me.GroupBox8.TabStop = False
        '
        'LblChg
        '
        Me.LblChg.BackColor = System.Drawing.Color.DarkGray
        Me.LblChg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblChg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblChg.ForeColor = System.Drawing.Color.Navy
        Me.LblChg.Location = New System.Drawing.Point(523, 644)
        Me.LblChg.Name = "LblChg"
        Me.LblChg.Size = New System.Drawing.Size(370, 19)
        Me.LblChg.TabIndex = 410
        Me.LblChg.Text = "Updated by:"
        Me.LblChg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblVendor
        '
        Me.LblVendor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor.Location = New System.Drawing.Point(358, 216)
        Me.LblVendor.Name = "LblVendor"
        Me.LblVendor.Size = New System.Drawing.Size(480, 20)
        Me.LblVendor.TabIndex = 413
        '
        'TxtVendor
        '
        Me.TxtVendor.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVendor.Location = New System.Drawing.Point(140, 216)
        Me.TxtVendor.MaxLength = 20
        Me.TxtVendor.Name = "TxtVendor"
        Me.TxtVendor.Size = New System.Drawing.Size(212, 21)
        Me.TxtVendor.TabIndex = 9
        Me.TxtVendor.Tag = "VENDOR"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(21, 216)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(118, 18)
        Me.Label24.TabIndex = 412
        Me.Label24.Text = "Vendor Code:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCatCode
        '
        Me.LblCatCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCatCode.Location = New System.Drawing.Point(358, 189)
        Me.LblCatCode.Name = "LblCatCode"
        Me.LblCatCode.Size = New System.Drawing.Size(480, 20)
        Me.LblCatCode.TabIndex = 189
        '
        'ChkChgOtherTax3
        '
        Me.ChkChgOtherTax3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax3.Location = New System.Drawing.Point(308, 503)
        Me.ChkChgOtherTax3.Name = "ChkChgOtherTax3"
        Me.ChkChgOtherTax3.Size = New System.Drawing.Size(256, 19)
        Me.ChkChgOtherTax3.TabIndex = 22
        Me.ChkChgOtherTax3.Text = "Charge Other Tax 3"
        '
        'ChkChgOtherTax4
        '
        Me.ChkChgOtherTax4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax4.Location = New System.Drawing.Point(308, 524)
        Me.ChkChgOtherTax4.Name = "ChkChgOtherTax4"
        Me.ChkChgOtherTax4.Size = New System.Drawing.Size(256, 19)
        Me.ChkChgOtherTax4.TabIndex = 23
        Me.ChkChgOtherTax4.Text = "Charge Other Tax 4"
        '
        'C1NLevy
        '
        Me.C1NLevy.DataType = GetType(Double)
        Me.C1NLevy.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NLevy.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLevy.Location = New System.Drawing.Point(308, 419)
        Me.C1NLevy.Name = "C1NLevy"
        Me.C1NLevy.Size = New System.Drawing.Size(143, 18)
        Me.C1NLevy.TabIndex = 17
        Me.C1NLevy.Tag = "LEVY"
        Me.C1NLevy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NLevy.Value = 0R
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(13, 419)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(293, 18)
        Me.Label25.TabIndex = 499
        Me.Label25.Text = "Environment Handling Fee (Levy) Charge Per Unit:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PartEdit
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(928, 781)
        Me.Controls.Add(Me.C1NLevy)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.ChkChgOtherTax4)
        Me.Controls.Add(Me.ChkChgOtherTax3)
        Me.Controls.Add(Me.LblVendor)
        Me.Controls.Add(Me.TxtVendor)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.LblChg)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.BtnRemove)
        Me.Controls.Add(Me.BtnUpLoad)
        Me.Controls.Add(Me.PBLogo)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.LblCatCode)
        Me.Controls.Add(Me.TxtCatCode)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.C1NPrice3)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.C1NPrice2)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.ChkActive)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.C1NCorePrice)
        Me.Controls.Add(Me.ChkCorePart)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.C1NCoreQtyOut)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.C1NCoreQtyIn)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.C1NCoreQty)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.ChkOverRideTax)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ChkChgGst)
        Me.Controls.Add(Me.C1NFleetPrice)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.ChkReOrder)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.C1NReOrdQty)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TxtPartNo)
        Me.Controls.Add(Me.C1NCost)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.C1NQtyOut)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.C1NQtyIn)
        Me.Controls.Add(Me.TxtDesc)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.C1NPrice)
        Me.Controls.Add(Me.CmbUnit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ChkChgPst)
        Me.Controls.Add(Me.C1NQty)
        Me.Controls.Add(Me.ChkChgOtherTax1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ChkChgOtherTax2)
        Me.Controls.Add(Me.TxtLocation)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtMake)
        Me.Controls.Add(Me.TxtSize)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtBarCode)
        Me.Controls.Add(Me.TxtFactPartNo)
        Me.Controls.Add(Me.Label6)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PartEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parts Inventory Record"
        CType(Me.C1NReOrdQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NQtyOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NQtyIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFleetPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCoreQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCoreQtyOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCoreQtyIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCorePrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPrice2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPrice3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLevy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChkChgOtherTax2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgOtherTax1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgPst As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents C1NPrice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TxtDesc As System.Windows.Forms.TextBox
    Friend WithEvents TxtPartNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtMake As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtBarCode As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtFactPartNo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtSize As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents C1NQty As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents CmbUnit As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents C1NQtyIn As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents C1NQtyOut As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents C1NCost As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents C1NReOrdQty As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkReOrder As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents C1NFleetPrice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ChkChgGst As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkOverRideTax As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents C1NCoreQty As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents C1NCoreQtyOut As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents C1NCoreQtyIn As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkCorePart As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents C1NCorePrice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkActive As System.Windows.Forms.CheckBox
    Friend WithEvents C1NPrice2 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents C1NPrice3 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TxtCatCode As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LblCatCode As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents PBLogo As System.Windows.Forms.PictureBox
    Friend WithEvents BtnUpLoad As System.Windows.Forms.Button
    Friend WithEvents BtnRemove As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents OfDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LblChg As System.Windows.Forms.Label
    Friend WithEvents LblVendor As System.Windows.Forms.Label
    Friend WithEvents TxtVendor As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
    Friend WithEvents ChkChgOtherTax3 As CheckBox
    Friend WithEvents ChkChgOtherTax4 As CheckBox
    Friend WithEvents C1NLevy As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label25 As Label
End Class
