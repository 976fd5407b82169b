<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Vendor
#Region "Windows Form Designer generated code "
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents ChkChgGst As System.Windows.Forms.CheckBox
	Friend WithEvents ChkChgPst As System.Windows.Forms.CheckBox
	Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
	Friend WithEvents TxtPstNo As System.Windows.Forms.TextBox
	Friend WithEvents LblPstNo As System.Windows.Forms.Label
	Friend WithEvents TdbContPhone As C1.Win.C1Input.C1TextBox
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents TdbPhone2 As C1.Win.C1Input.C1TextBox
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents TxtEmail2 As System.Windows.Forms.TextBox
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents TdbCellNo2 As C1.Win.C1Input.C1TextBox
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents TxtContact2 As System.Windows.Forms.TextBox
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents TdbPhone3 As C1.Win.C1Input.C1TextBox
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents TxtEmail3 As System.Windows.Forms.TextBox
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents TdbCellNo3 As C1.Win.C1Input.C1TextBox
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents TxtContact3 As System.Windows.Forms.TextBox
	Friend WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	Friend WithEvents TdbFax2 As C1.Win.C1Input.C1TextBox
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents TdbFax3 As C1.Win.C1Input.C1TextBox
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
	Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
	Friend WithEvents Label26 As System.Windows.Forms.Label
	Friend WithEvents LblChg As System.Windows.Forms.Label

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents TxtProvince As System.Windows.Forms.TextBox
    Friend WithEvents TxtCity As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents TxtVendor As System.Windows.Forms.TextBox
    Friend WithEvents TxtCountry As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents TdbFax As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtContact As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TdbCellNo As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtEMail As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtWebSite As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtAccNo As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Vendor))
        Me.TxtAccNo = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtWebSite = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtEMail = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TdbCellNo = New C1.Win.C1Input.C1TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtContact = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TdbFax = New C1.Win.C1Input.C1TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.TxtCountry = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxtPostalCode = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtProvince = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtCity = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtAddr2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtAddr1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtVendor = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ChkChgGst = New System.Windows.Forms.CheckBox()
        Me.ChkChgPst = New System.Windows.Forms.CheckBox()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.TxtPstNo = New System.Windows.Forms.TextBox()
        Me.LblPstNo = New System.Windows.Forms.Label()
        Me.TdbContPhone = New C1.Win.C1Input.C1TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TdbPhone2 = New C1.Win.C1Input.C1TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtEmail2 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TdbCellNo2 = New C1.Win.C1Input.C1TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtContact2 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TdbPhone3 = New C1.Win.C1Input.C1TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtEmail3 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TdbCellNo3 = New C1.Win.C1Input.C1TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtContact3 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TdbFax2 = New C1.Win.C1Input.C1TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TdbFax3 = New C1.Win.C1Input.C1TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.LblChg = New System.Windows.Forms.Label()
        CType(Me.TdbCellNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbFax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbContPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbPhone2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbCellNo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbPhone3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbCellNo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbFax2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbFax3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtAccNo
        '
        Me.TxtAccNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtAccNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAccNo.Location = New System.Drawing.Point(132, 474)
        Me.TxtAccNo.MaxLength = 15
        Me.TxtAccNo.Name = "TxtAccNo"
        Me.TxtAccNo.Size = New System.Drawing.Size(192, 21)
        Me.TxtAccNo.TabIndex = 25
        Me.TxtAccNo.Tag = "ACCNO"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(11, 474)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 18)
        Me.Label13.TabIndex = 178
        Me.Label13.Text = "Account #:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtWebSite
        '
        Me.TxtWebSite.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtWebSite.Location = New System.Drawing.Point(132, 180)
        Me.TxtWebSite.MaxLength = 40
        Me.TxtWebSite.Name = "TxtWebSite"
        Me.TxtWebSite.Size = New System.Drawing.Size(490, 21)
        Me.TxtWebSite.TabIndex = 10
        Me.TxtWebSite.Tag = "WEBSITE"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(11, 180)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 18)
        Me.Label12.TabIndex = 176
        Me.Label12.Text = "Web-Site Address:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEMail
        '
        Me.TxtEMail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEMail.Location = New System.Drawing.Point(132, 251)
        Me.TxtEMail.MaxLength = 40
        Me.TxtEMail.Name = "TxtEMail"
        Me.TxtEMail.Size = New System.Drawing.Size(420, 21)
        Me.TxtEMail.TabIndex = 12
        Me.TxtEMail.Tag = "EMAIL"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(11, 251)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 18)
        Me.Label11.TabIndex = 174
        Me.Label11.Text = "E-Mail Address:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbCellNo
        '
        Me.TdbCellNo.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbCellNo.DisplayFormat.EmptyAsNull = False
        Me.TdbCellNo.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbCellNo.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbCellNo.EmptyAsNull = True
        Me.TdbCellNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbCellNo.Location = New System.Drawing.Point(717, 253)
        Me.TdbCellNo.Name = "TdbCellNo"
        Me.TdbCellNo.Size = New System.Drawing.Size(144, 19)
        Me.TdbCellNo.TabIndex = 14
        Me.TdbCellNo.Tag = "CELLNO"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(595, 253)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(121, 18)
        Me.Label10.TabIndex = 172
        Me.Label10.Text = "Cellular #:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtContact
        '
        Me.TxtContact.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtContact.Location = New System.Drawing.Point(132, 227)
        Me.TxtContact.MaxLength = 30
        Me.TxtContact.Name = "TxtContact"
        Me.TxtContact.Size = New System.Drawing.Size(326, 21)
        Me.TxtContact.TabIndex = 11
        Me.TxtContact.Tag = "CONTACT"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 227)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 18)
        Me.Label9.TabIndex = 170
        Me.Label9.Text = "Vendor Contact:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbFax
        '
        Me.TdbFax.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbFax.DisplayFormat.EmptyAsNull = False
        Me.TdbFax.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbFax.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbFax.EmptyAsNull = True
        Me.TdbFax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbFax.Location = New System.Drawing.Point(408, 154)
        Me.TdbFax.Name = "TdbFax"
        Me.TdbFax.Size = New System.Drawing.Size(144, 19)
        Me.TdbFax.TabIndex = 9
        Me.TdbFax.Tag = "FAX"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(286, 154)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(121, 18)
        Me.Label3.TabIndex = 168
        Me.Label3.Text = "Fax #:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbPhone
        '
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.EmptyAsNull = False
        Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbPhone.EmptyAsNull = True
        Me.TdbPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbPhone.Location = New System.Drawing.Point(132, 155)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(145, 19)
        Me.TdbPhone.TabIndex = 8
        Me.TdbPhone.Tag = "PHONE"
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhone.Location = New System.Drawing.Point(11, 155)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(120, 18)
        Me.LblPhone.TabIndex = 166
        Me.LblPhone.Text = "Telephone #:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCountry
        '
        Me.TxtCountry.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCountry.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCountry.Location = New System.Drawing.Point(700, 119)
        Me.TxtCountry.MaxLength = 25
        Me.TxtCountry.Name = "TxtCountry"
        Me.TxtCountry.Size = New System.Drawing.Size(213, 21)
        Me.TxtCountry.TabIndex = 7
        Me.TxtCountry.Tag = "COUNTRY"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(578, 119)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(121, 18)
        Me.Label15.TabIndex = 164
        Me.Label15.Text = "Country:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 207)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(940, 2)
        Me.GroupBox2.TabIndex = 150
        Me.GroupBox2.TabStop = False
        '
        'TxtPostalCode
        '
        Me.TxtPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPostalCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPostalCode.Location = New System.Drawing.Point(700, 95)
        Me.TxtPostalCode.MaxLength = 11
        Me.TxtPostalCode.Name = "TxtPostalCode"
        Me.TxtPostalCode.Size = New System.Drawing.Size(128, 21)
        Me.TxtPostalCode.TabIndex = 6
        Me.TxtPostalCode.Tag = "POSTALCODE"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(578, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(121, 18)
        Me.Label8.TabIndex = 149
        Me.Label8.Text = "Postal Code / Zip:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtProvince
        '
        Me.TxtProvince.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProvince.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProvince.Location = New System.Drawing.Point(700, 71)
        Me.TxtProvince.MaxLength = 2
        Me.TxtProvince.Name = "TxtProvince"
        Me.TxtProvince.Size = New System.Drawing.Size(40, 21)
        Me.TxtProvince.TabIndex = 5
        Me.TxtProvince.Tag = "PROVINCE"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(578, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(121, 18)
        Me.Label7.TabIndex = 147
        Me.Label7.Text = "Province / State:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCity
        '
        Me.TxtCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCity.Location = New System.Drawing.Point(132, 119)
        Me.TxtCity.MaxLength = 25
        Me.TxtCity.Name = "TxtCity"
        Me.TxtCity.Size = New System.Drawing.Size(258, 21)
        Me.TxtCity.TabIndex = 4
        Me.TxtCity.Tag = "CITY"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 119)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 18)
        Me.Label6.TabIndex = 145
        Me.Label6.Text = "City:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtAddr2
        '
        Me.TxtAddr2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddr2.Location = New System.Drawing.Point(132, 95)
        Me.TxtAddr2.MaxLength = 25
        Me.TxtAddr2.Name = "TxtAddr2"
        Me.TxtAddr2.Size = New System.Drawing.Size(326, 21)
        Me.TxtAddr2.TabIndex = 3
        Me.TxtAddr2.Tag = "ADDR2"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 95)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 18)
        Me.Label5.TabIndex = 143
        Me.Label5.Text = "Address Line 2:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtAddr1
        '
        Me.TxtAddr1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddr1.Location = New System.Drawing.Point(132, 71)
        Me.TxtAddr1.MaxLength = 40
        Me.TxtAddr1.Name = "TxtAddr1"
        Me.TxtAddr1.Size = New System.Drawing.Size(326, 21)
        Me.TxtAddr1.TabIndex = 2
        Me.TxtAddr1.Tag = "ADDR1"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 18)
        Me.Label4.TabIndex = 141
        Me.Label4.Text = "Address Line 1:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtName
        '
        Me.TxtName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtName.Location = New System.Drawing.Point(132, 47)
        Me.TxtName.MaxLength = 50
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(480, 21)
        Me.TxtName.TabIndex = 1
        Me.TxtName.Tag = "NAME"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        Me.Label1.TabIndex = 137
        Me.Label1.Text = "Vendor Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(344, 577)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(95, 28)
        Me.BtnSave.TabIndex = 30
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
        Me.BtnCancel.Location = New System.Drawing.Point(501, 577)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(95, 28)
        Me.BtnCancel.TabIndex = 31
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 532)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(940, 2)
        Me.GroupBox1.TabIndex = 135
        Me.GroupBox1.TabStop = False
        '
        'TxtVendor
        '
        Me.TxtVendor.BackColor = System.Drawing.Color.White
        Me.TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVendor.Location = New System.Drawing.Point(132, 23)
        Me.TxtVendor.MaxLength = 20
        Me.TxtVendor.Name = "TxtVendor"
        Me.TxtVendor.Size = New System.Drawing.Size(217, 21)
        Me.TxtVendor.TabIndex = 0
        Me.TxtVendor.Tag = "VENDOR"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 18)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Vendor Code:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 465)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(940, 2)
        Me.GroupBox3.TabIndex = 179
        Me.GroupBox3.TabStop = False
        '
        'ChkChgGst
        '
        Me.ChkChgGst.Checked = True
        Me.ChkChgGst.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkChgGst.Location = New System.Drawing.Point(639, 475)
        Me.ChkChgGst.Name = "ChkChgGst"
        Me.ChkChgGst.Size = New System.Drawing.Size(232, 19)
        Me.ChkChgGst.TabIndex = 27
        Me.ChkChgGst.Text = "Apply GST"
        '
        'ChkChgPst
        '
        Me.ChkChgPst.Location = New System.Drawing.Point(364, 475)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(232, 19)
        Me.ChkChgPst.TabIndex = 26
        Me.ChkChgPst.Text = "Apply PST"
        '
        'TxtPstNo
        '
        Me.TxtPstNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPstNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPstNo.Location = New System.Drawing.Point(364, 500)
        Me.TxtPstNo.MaxLength = 15
        Me.TxtPstNo.Name = "TxtPstNo"
        Me.TxtPstNo.Size = New System.Drawing.Size(160, 21)
        Me.TxtPstNo.TabIndex = 28
        Me.TxtPstNo.Tag = "PSTNO"
        '
        'LblPstNo
        '
        Me.LblPstNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstNo.Location = New System.Drawing.Point(197, 500)
        Me.LblPstNo.Name = "LblPstNo"
        Me.LblPstNo.Size = New System.Drawing.Size(166, 18)
        Me.LblPstNo.TabIndex = 181
        Me.LblPstNo.Text = "PST #:"
        Me.LblPstNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbContPhone
        '
        Me.TdbContPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbContPhone.DisplayFormat.EmptyAsNull = False
        Me.TdbContPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbContPhone.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbContPhone.EmptyAsNull = True
        Me.TdbContPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbContPhone.Location = New System.Drawing.Point(717, 227)
        Me.TdbContPhone.Name = "TdbContPhone"
        Me.TdbContPhone.Size = New System.Drawing.Size(145, 19)
        Me.TdbContPhone.TabIndex = 13
        Me.TdbContPhone.Tag = "CONTPHONE"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(596, 227)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 18)
        Me.Label14.TabIndex = 183
        Me.Label14.Text = "Telephone #:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbPhone2
        '
        Me.TdbPhone2.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone2.DisplayFormat.EmptyAsNull = False
        Me.TdbPhone2.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone2.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbPhone2.EmptyAsNull = True
        Me.TdbPhone2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbPhone2.Location = New System.Drawing.Point(717, 298)
        Me.TdbPhone2.Name = "TdbPhone2"
        Me.TdbPhone2.Size = New System.Drawing.Size(145, 19)
        Me.TdbPhone2.TabIndex = 17
        Me.TdbPhone2.Tag = "PHONE2"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(596, 298)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 18)
        Me.Label16.TabIndex = 191
        Me.Label16.Text = "Telephone #:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEmail2
        '
        Me.TxtEmail2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmail2.Location = New System.Drawing.Point(132, 322)
        Me.TxtEmail2.MaxLength = 40
        Me.TxtEmail2.Name = "TxtEmail2"
        Me.TxtEmail2.Size = New System.Drawing.Size(420, 21)
        Me.TxtEmail2.TabIndex = 16
        Me.TxtEmail2.Tag = "EMAIL2"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(11, 322)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 18)
        Me.Label17.TabIndex = 189
        Me.Label17.Text = "E-Mail Address:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbCellNo2
        '
        Me.TdbCellNo2.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbCellNo2.DisplayFormat.EmptyAsNull = False
        Me.TdbCellNo2.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbCellNo2.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbCellNo2.EmptyAsNull = True
        Me.TdbCellNo2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbCellNo2.Location = New System.Drawing.Point(717, 324)
        Me.TdbCellNo2.Name = "TdbCellNo2"
        Me.TdbCellNo2.Size = New System.Drawing.Size(144, 19)
        Me.TdbCellNo2.TabIndex = 18
        Me.TdbCellNo2.Tag = "CELLNO2"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(595, 324)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(121, 18)
        Me.Label18.TabIndex = 188
        Me.Label18.Text = "Cellular #:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtContact2
        '
        Me.TxtContact2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtContact2.Location = New System.Drawing.Point(132, 298)
        Me.TxtContact2.MaxLength = 30
        Me.TxtContact2.Name = "TxtContact2"
        Me.TxtContact2.Size = New System.Drawing.Size(326, 21)
        Me.TxtContact2.TabIndex = 15
        Me.TxtContact2.Tag = "CONTACT2"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(11, 298)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 18)
        Me.Label19.TabIndex = 187
        Me.Label19.Text = "Accounts Contact:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(0, 278)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(940, 2)
        Me.GroupBox4.TabIndex = 192
        Me.GroupBox4.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(0, 349)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(940, 2)
        Me.GroupBox5.TabIndex = 193
        Me.GroupBox5.TabStop = False
        '
        'TdbPhone3
        '
        Me.TdbPhone3.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone3.DisplayFormat.EmptyAsNull = False
        Me.TdbPhone3.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone3.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbPhone3.EmptyAsNull = True
        Me.TdbPhone3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbPhone3.Location = New System.Drawing.Point(717, 369)
        Me.TdbPhone3.Name = "TdbPhone3"
        Me.TdbPhone3.Size = New System.Drawing.Size(145, 19)
        Me.TdbPhone3.TabIndex = 21
        Me.TdbPhone3.Tag = "PHONE3"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(596, 369)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 18)
        Me.Label20.TabIndex = 201
        Me.Label20.Text = "Telephone #:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEmail3
        '
        Me.TxtEmail3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmail3.Location = New System.Drawing.Point(132, 393)
        Me.TxtEmail3.MaxLength = 40
        Me.TxtEmail3.Name = "TxtEmail3"
        Me.TxtEmail3.Size = New System.Drawing.Size(420, 21)
        Me.TxtEmail3.TabIndex = 20
        Me.TxtEmail3.Tag = "EMAIL3"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(11, 393)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(120, 18)
        Me.Label21.TabIndex = 199
        Me.Label21.Text = "E-Mail Address:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbCellNo3
        '
        Me.TdbCellNo3.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbCellNo3.DisplayFormat.EmptyAsNull = False
        Me.TdbCellNo3.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbCellNo3.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbCellNo3.EmptyAsNull = True
        Me.TdbCellNo3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbCellNo3.Location = New System.Drawing.Point(717, 395)
        Me.TdbCellNo3.Name = "TdbCellNo3"
        Me.TdbCellNo3.Size = New System.Drawing.Size(144, 19)
        Me.TdbCellNo3.TabIndex = 22
        Me.TdbCellNo3.Tag = "CELLNO3"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(595, 395)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(121, 18)
        Me.Label22.TabIndex = 198
        Me.Label22.Text = "Cellular #:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtContact3
        '
        Me.TxtContact3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtContact3.Location = New System.Drawing.Point(132, 369)
        Me.TxtContact3.MaxLength = 30
        Me.TxtContact3.Name = "TxtContact3"
        Me.TxtContact3.Size = New System.Drawing.Size(326, 21)
        Me.TxtContact3.TabIndex = 19
        Me.TxtContact3.Tag = "CONTACT3"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(11, 369)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(120, 18)
        Me.Label23.TabIndex = 197
        Me.Label23.Text = "Other Contact:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Gray
        Me.GroupBox6.Location = New System.Drawing.Point(0, 420)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(940, 2)
        Me.GroupBox6.TabIndex = 202
        Me.GroupBox6.TabStop = False
        '
        'TdbFax2
        '
        Me.TdbFax2.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbFax2.DisplayFormat.EmptyAsNull = False
        Me.TdbFax2.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbFax2.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbFax2.EmptyAsNull = True
        Me.TdbFax2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbFax2.Location = New System.Drawing.Point(132, 440)
        Me.TdbFax2.Name = "TdbFax2"
        Me.TdbFax2.Size = New System.Drawing.Size(144, 19)
        Me.TdbFax2.TabIndex = 23
        Me.TdbFax2.Tag = "FAX2"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(10, 440)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(121, 18)
        Me.Label24.TabIndex = 204
        Me.Label24.Text = "Fax 2 #:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbFax3
        '
        Me.TdbFax3.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbFax3.DisplayFormat.EmptyAsNull = False
        Me.TdbFax3.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbFax3.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbFax3.EmptyAsNull = True
        Me.TdbFax3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbFax3.Location = New System.Drawing.Point(452, 440)
        Me.TdbFax3.Name = "TdbFax3"
        Me.TdbFax3.Size = New System.Drawing.Size(144, 19)
        Me.TdbFax3.TabIndex = 24
        Me.TdbFax3.Tag = "FAX3"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(330, 440)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(121, 18)
        Me.Label25.TabIndex = 206
        Me.Label25.Text = "Fax  # 3:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Gray
        Me.GroupBox7.Location = New System.Drawing.Point(0, 569)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(940, 2)
        Me.GroupBox7.TabIndex = 207
        Me.GroupBox7.TabStop = False
        '
        'TxtNotes
        '
        Me.TxtNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNotes.Location = New System.Drawing.Point(132, 540)
        Me.TxtNotes.MaxLength = 100
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.Size = New System.Drawing.Size(791, 21)
        Me.TxtNotes.TabIndex = 29
        Me.TxtNotes.Tag = "NOTES"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(11, 540)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(120, 18)
        Me.Label26.TabIndex = 209
        Me.Label26.Text = "Notes/Comments:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblChg
        '
        Me.LblChg.BackColor = System.Drawing.Color.Silver
        Me.LblChg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblChg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblChg.ForeColor = System.Drawing.Color.Navy
        Me.LblChg.Location = New System.Drawing.Point(543, 9)
        Me.LblChg.Name = "LblChg"
        Me.LblChg.Size = New System.Drawing.Size(370, 19)
        Me.LblChg.TabIndex = 411
        Me.LblChg.Text = "Updated by:"
        Me.LblChg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Vendor
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(935, 610)
        Me.Controls.Add(Me.LblChg)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.TdbFax3)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.TdbFax2)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.TdbPhone3)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TxtEmail3)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TdbCellNo3)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.TxtContact3)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.TdbPhone2)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TxtEmail2)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TdbCellNo2)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TxtContact2)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TdbContPhone)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtPstNo)
        Me.Controls.Add(Me.LblPstNo)
        Me.Controls.Add(Me.ChkChgGst)
        Me.Controls.Add(Me.ChkChgPst)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.TxtAccNo)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.TxtWebSite)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtVendor)
        Me.Controls.Add(Me.TxtEMail)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.TdbCellNo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtName)
        Me.Controls.Add(Me.TxtContact)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtAddr1)
        Me.Controls.Add(Me.TdbFax)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtAddr2)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.TxtCity)
        Me.Controls.Add(Me.TxtCountry)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TxtProvince)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtPostalCode)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Vendor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vendor (Supplier) Information"
        CType(Me.TdbCellNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbFax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbContPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbPhone2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbCellNo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbPhone3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbCellNo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbFax2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbFax3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
