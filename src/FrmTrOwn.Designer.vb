<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTrOwn
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTrOwn))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.C1NAmount = New C1.Win.C1Input.C1NumericEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.LblCustomer = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCompany = New System.Windows.Forms.TextBox()
        Me.TxtAddr1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtAddr2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtCity = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtProvince = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtPostalCode = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtEMail = New System.Windows.Forms.TextBox()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.TxtContact = New System.Windows.Forms.TextBox()
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TdbFax = New C1.Win.C1Input.C1TextBox()
        Me.LblFax = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.C1DFROMDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1DToDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LstInvoice = New System.Windows.Forms.ListBox()
        Me.DbGTrOwn = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbFax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DFROMDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGTrOwn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 562)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(963, 2)
        Me.GroupBox2.TabIndex = 236
        Me.GroupBox2.TabStop = False
        '
        'C1NAmount
        '
        Me.C1NAmount.BackColor = System.Drawing.Color.White
        Me.C1NAmount.DataType = GetType(Double)
        Me.C1NAmount.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NAmount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NAmount.Location = New System.Drawing.Point(705, 579)
        Me.C1NAmount.Name = "C1NAmount"
        Me.C1NAmount.Size = New System.Drawing.Size(152, 18)
        Me.C1NAmount.TabIndex = 17
        Me.C1NAmount.Tag = "AMOUNT"
        Me.C1NAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(60, 629)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 18)
        Me.Label4.TabIndex = 228
        Me.Label4.Text = "Notes:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(847, 627)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 28)
        Me.BtnSave.TabIndex = 19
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
        Me.BtnCancel.Location = New System.Drawing.Point(847, 673)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 28)
        Me.BtnCancel.TabIndex = 20
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 368)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(963, 2)
        Me.GroupBox1.TabIndex = 225
        Me.GroupBox1.TabStop = False
        '
        'TxtNotes
        '
        Me.TxtNotes.BackColor = System.Drawing.Color.White
        Me.TxtNotes.Location = New System.Drawing.Point(169, 607)
        Me.TxtNotes.MaxLength = 250
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNotes.Size = New System.Drawing.Size(638, 121)
        Me.TxtNotes.TabIndex = 18
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(740, 336)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 26)
        Me.BtnExit.TabIndex = 4
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnDel
        '
        Me.BtnDel.AccessibleDescription = ""
        Me.BtnDel.AccessibleName = ""
        Me.BtnDel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDel.Location = New System.Drawing.Point(514, 336)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(85, 26)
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
        Me.BtnEdit.Location = New System.Drawing.Point(100, 336)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(85, 26)
        Me.BtnEdit.TabIndex = 1
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(298, 336)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(85, 26)
        Me.BtnAdd.TabIndex = 2
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 328)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(963, 2)
        Me.GbHorvRule.TabIndex = 223
        Me.GbHorvRule.TabStop = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(615, 579)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 18)
        Me.Label5.TabIndex = 230
        Me.Label5.Text = "Amount $$:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCustomer
        '
        Me.LblCustomer.BackColor = System.Drawing.Color.LightGray
        Me.LblCustomer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustomer.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblCustomer.Location = New System.Drawing.Point(153, 9)
        Me.LblCustomer.Name = "LblCustomer"
        Me.LblCustomer.Size = New System.Drawing.Size(620, 21)
        Me.LblCustomer.TabIndex = 237
        Me.LblCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblCustomer.UseMnemonic = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 376)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 18)
        Me.Label1.TabIndex = 251
        Me.Label1.Text = "Company Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCompany
        '
        Me.TxtCompany.BackColor = System.Drawing.Color.White
        Me.TxtCompany.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCompany.Location = New System.Drawing.Point(169, 376)
        Me.TxtCompany.MaxLength = 50
        Me.TxtCompany.Name = "TxtCompany"
        Me.TxtCompany.Size = New System.Drawing.Size(541, 21)
        Me.TxtCompany.TabIndex = 5
        Me.TxtCompany.Tag = "COMPANY"
        '
        'TxtAddr1
        '
        Me.TxtAddr1.BackColor = System.Drawing.Color.White
        Me.TxtAddr1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddr1.Location = New System.Drawing.Point(170, 403)
        Me.TxtAddr1.MaxLength = 40
        Me.TxtAddr1.Name = "TxtAddr1"
        Me.TxtAddr1.Size = New System.Drawing.Size(402, 21)
        Me.TxtAddr1.TabIndex = 6
        Me.TxtAddr1.Tag = "ADDR1"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 403)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(165, 18)
        Me.Label3.TabIndex = 252
        Me.Label3.Text = "Address Line 1:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 427)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(165, 18)
        Me.Label7.TabIndex = 253
        Me.Label7.Text = "Address Line 2:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtAddr2
        '
        Me.TxtAddr2.BackColor = System.Drawing.Color.White
        Me.TxtAddr2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddr2.Location = New System.Drawing.Point(170, 427)
        Me.TxtAddr2.MaxLength = 40
        Me.TxtAddr2.Name = "TxtAddr2"
        Me.TxtAddr2.Size = New System.Drawing.Size(402, 21)
        Me.TxtAddr2.TabIndex = 7
        Me.TxtAddr2.Tag = "ADDR2"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 454)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(165, 18)
        Me.Label8.TabIndex = 254
        Me.Label8.Text = "City:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCity
        '
        Me.TxtCity.BackColor = System.Drawing.Color.White
        Me.TxtCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCity.Location = New System.Drawing.Point(170, 454)
        Me.TxtCity.MaxLength = 25
        Me.TxtCity.Name = "TxtCity"
        Me.TxtCity.Size = New System.Drawing.Size(259, 21)
        Me.TxtCity.TabIndex = 8
        Me.TxtCity.Tag = "CITY"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 481)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(165, 18)
        Me.Label9.TabIndex = 255
        Me.Label9.Text = "Province / State:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtProvince
        '
        Me.TxtProvince.BackColor = System.Drawing.Color.White
        Me.TxtProvince.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProvince.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProvince.Location = New System.Drawing.Point(170, 481)
        Me.TxtProvince.MaxLength = 2
        Me.TxtProvince.Name = "TxtProvince"
        Me.TxtProvince.Size = New System.Drawing.Size(47, 21)
        Me.TxtProvince.TabIndex = 9
        Me.TxtProvince.Tag = "PROVINCE"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(224, 481)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(166, 18)
        Me.Label10.TabIndex = 250
        Me.Label10.Text = "Postal /Zip Code:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPostalCode
        '
        Me.TxtPostalCode.BackColor = System.Drawing.Color.White
        Me.TxtPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPostalCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPostalCode.Location = New System.Drawing.Point(391, 481)
        Me.TxtPostalCode.MaxLength = 11
        Me.TxtPostalCode.Name = "TxtPostalCode"
        Me.TxtPostalCode.Size = New System.Drawing.Size(143, 21)
        Me.TxtPostalCode.TabIndex = 10
        Me.TxtPostalCode.Tag = "POSTALCODE"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(2, 535)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(165, 18)
        Me.Label11.TabIndex = 259
        Me.Label11.Text = "E-Mail Address:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEMail
        '
        Me.TxtEMail.BackColor = System.Drawing.Color.White
        Me.TxtEMail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEMail.Location = New System.Drawing.Point(169, 535)
        Me.TxtEMail.MaxLength = 40
        Me.TxtEMail.Name = "TxtEMail"
        Me.TxtEMail.Size = New System.Drawing.Size(440, 21)
        Me.TxtEMail.TabIndex = 12
        Me.TxtEMail.Tag = "EMAIL"
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhone.Location = New System.Drawing.Point(582, 403)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(120, 18)
        Me.LblPhone.TabIndex = 256
        Me.LblPhone.Text = "Telephone #:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtContact
        '
        Me.TxtContact.BackColor = System.Drawing.Color.White
        Me.TxtContact.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtContact.Location = New System.Drawing.Point(169, 508)
        Me.TxtContact.MaxLength = 30
        Me.TxtContact.Name = "TxtContact"
        Me.TxtContact.Size = New System.Drawing.Size(326, 21)
        Me.TxtContact.TabIndex = 11
        Me.TxtContact.Tag = "CONTACT"
        '
        'TdbPhone
        '
        Me.TdbPhone.BackColor = System.Drawing.Color.White
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.EmptyAsNull = False
        Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbPhone.EmptyAsNull = True
        Me.TdbPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbPhone.Label = Me.LblPhone
        Me.TdbPhone.Location = New System.Drawing.Point(705, 403)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(162, 19)
        Me.TdbPhone.TabIndex = 13
        Me.TdbPhone.Tag = "PHONE"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(1, 509)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(167, 18)
        Me.Label12.TabIndex = 258
        Me.Label12.Text = "Contact:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbFax
        '
        Me.TdbFax.BackColor = System.Drawing.Color.White
        Me.TdbFax.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbFax.DisplayFormat.EmptyAsNull = False
        Me.TdbFax.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbFax.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbFax.EmptyAsNull = True
        Me.TdbFax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbFax.Label = Me.LblFax
        Me.TdbFax.Location = New System.Drawing.Point(705, 430)
        Me.TdbFax.Name = "TdbFax"
        Me.TdbFax.Size = New System.Drawing.Size(162, 19)
        Me.TdbFax.TabIndex = 14
        Me.TdbFax.Tag = "FAX"
        '
        'LblFax
        '
        Me.LblFax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFax.Location = New System.Drawing.Point(582, 430)
        Me.LblFax.Name = "LblFax"
        Me.LblFax.Size = New System.Drawing.Size(120, 18)
        Me.LblFax.TabIndex = 257
        Me.LblFax.Text = "FAX:"
        Me.LblFax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(26, 581)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(142, 18)
        Me.Label26.TabIndex = 261
        Me.Label26.Text = "Lien/Loan From Date:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DFROMDate
        '
        Me.C1DFROMDate.BackColor = System.Drawing.Color.White
        Me.C1DFROMDate.Calendar.DayNameLength = 1
        Me.C1DFROMDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DFROMDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DFROMDate.EmptyAsNull = True
        Me.C1DFROMDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DFROMDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DFROMDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DFROMDate.Location = New System.Drawing.Point(169, 581)
        Me.C1DFROMDate.Name = "C1DFROMDate"
        Me.C1DFROMDate.Size = New System.Drawing.Size(141, 18)
        Me.C1DFROMDate.TabIndex = 15
        Me.C1DFROMDate.Tag = "FROMDATE"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(322, 581)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 18)
        Me.Label2.TabIndex = 263
        Me.Label2.Text = "Lien/Loan TO Date:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DToDate
        '
        Me.C1DToDate.BackColor = System.Drawing.Color.White
        Me.C1DToDate.Calendar.DayNameLength = 1
        Me.C1DToDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DToDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DToDate.EmptyAsNull = True
        Me.C1DToDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DToDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DToDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DToDate.Location = New System.Drawing.Point(455, 581)
        Me.C1DToDate.Name = "C1DToDate"
        Me.C1DToDate.Size = New System.Drawing.Size(141, 18)
        Me.C1DToDate.TabIndex = 16
        Me.C1DToDate.Tag = "TODATE"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(506, 505)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(166, 18)
        Me.Label6.TabIndex = 265
        Me.Label6.Text = "Lien Linked to Invoice(s):"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LstInvoice
        '
        Me.LstInvoice.FormattingEnabled = True
        Me.LstInvoice.Location = New System.Drawing.Point(678, 461)
        Me.LstInvoice.Name = "LstInvoice"
        Me.LstInvoice.Size = New System.Drawing.Size(112, 95)
        Me.LstInvoice.TabIndex = 264
        '
        'DbGTrOwn
        '
        Me.DbGTrOwn.AllowUpdate = False
        Me.DbGTrOwn.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGTrOwn.Caption = "Vehicle Lien/Owners List"
        Me.DbGTrOwn.CaptionHeight = 17
        Me.DbGTrOwn.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGTrOwn.ForeColor = System.Drawing.Color.Red
        Me.DbGTrOwn.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGTrOwn.Images.Add(CType(resources.GetObject("DbGTrOwn.Images"), System.Drawing.Image))
        Me.DbGTrOwn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGTrOwn.Location = New System.Drawing.Point(12, 47)
        Me.DbGTrOwn.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGTrOwn.Name = "DbGTrOwn"
        Me.DbGTrOwn.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGTrOwn.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGTrOwn.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGTrOwn.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGTrOwn.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGTrOwn.RowHeight = 18
        Me.DbGTrOwn.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGTrOwn.Size = New System.Drawing.Size(939, 275)
        Me.DbGTrOwn.TabIndex = 0
        Me.DbGTrOwn.Text = "Vehicle Lien/Owners List"
        Me.DbGTrOwn.UseCompatibleTextRendering = False
        Me.DbGTrOwn.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGTrOwn.PropBag = resources.GetString("DbGTrOwn.PropBag")
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'FrmTrOwn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(959, 740)
        Me.Controls.Add(Me.DbGTrOwn)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LstInvoice)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C1DToDate)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.C1DFROMDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtCompany)
        Me.Controls.Add(Me.TxtAddr1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtAddr2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtCity)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtProvince)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtPostalCode)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtEMail)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.TxtContact)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TdbFax)
        Me.Controls.Add(Me.LblFax)
        Me.Controls.Add(Me.LblCustomer)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.C1NAmount)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.Label5)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTrOwn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vehicle Lien / Owners List"
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbFax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DFROMDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGTrOwn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents C1NAmount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents LblCustomer As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCompany As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtProvince As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtEMail As System.Windows.Forms.TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents TxtContact As System.Windows.Forms.TextBox
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TdbFax As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblFax As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents C1DFROMDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents C1DToDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents LstInvoice As System.Windows.Forms.ListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DbGTrOwn As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
End Class
