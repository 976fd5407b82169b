<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditDecal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditDecal))
        Me.TxtModel = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.TxtCust_Id = New System.Windows.Forms.TextBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCustName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtAddr1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtAddr2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtCity = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtProvince = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxtPostalCode = New System.Windows.Forms.TextBox()
        Me.CmbKmMp = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtContact = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.TxtRegNo = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox()
        Me.C1DMVDate = New C1.Win.C1Input.C1DateEdit()
        Me.C1NMileage = New C1.Win.C1Input.C1NumericEdit()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtVeh_Id = New System.Windows.Forms.TextBox()
        Me.TxtSixId = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtComp2 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LblInvStat = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1DInsDate = New C1.Win.C1Input.C1DateEdit()
        Me.TxtPlateNo = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtDecal = New System.Windows.Forms.TextBox()
        Me.C1NYear = New C1.Win.C1Input.C1NumericEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtUnitNo = New System.Windows.Forms.TextBox()
        Me.LblEmpName = New System.Windows.Forms.Label()
        Me.TxtEmpId = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtCompany = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TxtConfirmation = New System.Windows.Forms.TextBox()
        Me.C1CMake = New C1.Win.C1List.C1Combo()
        Me.BtnMake = New System.Windows.Forms.Button()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DMVDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NMileage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DInsDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CMake, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtModel
        '
        Me.TxtModel.BackColor = System.Drawing.Color.White
        Me.TxtModel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtModel.Location = New System.Drawing.Point(529, 411)
        Me.TxtModel.MaxLength = 20
        Me.TxtModel.Name = "TxtModel"
        Me.TxtModel.Size = New System.Drawing.Size(231, 21)
        Me.TxtModel.TabIndex = 22
        Me.TxtModel.Tag = "MODEL"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(402, 411)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(126, 18)
        Me.Label27.TabIndex = 414
        Me.Label27.Text = "Model:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(396, 187)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(155, 18)
        Me.Label1.TabIndex = 379
        Me.Label1.Text = "Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(333, 605)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 28)
        Me.BtnSave.TabIndex = 27
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'TxtCust_Id
        '
        Me.TxtCust_Id.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCust_Id.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCust_Id.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCust_Id.Location = New System.Drawing.Point(556, 187)
        Me.TxtCust_Id.MaxLength = 20
        Me.TxtCust_Id.Name = "TxtCust_Id"
        Me.TxtCust_Id.Size = New System.Drawing.Size(205, 21)
        Me.TxtCust_Id.TabIndex = 7
        Me.TxtCust_Id.Tag = "CUST_ID"
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(556, 605)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 28)
        Me.BtnCancel.TabIndex = 28
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 586)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(993, 2)
        Me.GroupBox1.TabIndex = 388
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(60, 219)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 18)
        Me.Label2.TabIndex = 380
        Me.Label2.Text = "Customer Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCustName
        '
        Me.TxtCustName.BackColor = System.Drawing.Color.White
        Me.TxtCustName.Enabled = False
        Me.TxtCustName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCustName.Location = New System.Drawing.Point(187, 219)
        Me.TxtCustName.MaxLength = 50
        Me.TxtCustName.Name = "TxtCustName"
        Me.TxtCustName.Size = New System.Drawing.Size(504, 21)
        Me.TxtCustName.TabIndex = 8
        Me.TxtCustName.Tag = "COMPANY"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(60, 267)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 18)
        Me.Label3.TabIndex = 381
        Me.Label3.Text = "Address Line 1:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtAddr1
        '
        Me.TxtAddr1.BackColor = System.Drawing.Color.White
        Me.TxtAddr1.Enabled = False
        Me.TxtAddr1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddr1.Location = New System.Drawing.Point(187, 267)
        Me.TxtAddr1.MaxLength = 40
        Me.TxtAddr1.Name = "TxtAddr1"
        Me.TxtAddr1.Size = New System.Drawing.Size(375, 21)
        Me.TxtAddr1.TabIndex = 10
        Me.TxtAddr1.Tag = "ADDR1"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(60, 291)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 18)
        Me.Label4.TabIndex = 382
        Me.Label4.Text = "Address Line 2:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtAddr2
        '
        Me.TxtAddr2.BackColor = System.Drawing.Color.White
        Me.TxtAddr2.Enabled = False
        Me.TxtAddr2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddr2.Location = New System.Drawing.Point(187, 291)
        Me.TxtAddr2.MaxLength = 40
        Me.TxtAddr2.Name = "TxtAddr2"
        Me.TxtAddr2.Size = New System.Drawing.Size(375, 21)
        Me.TxtAddr2.TabIndex = 11
        Me.TxtAddr2.Tag = "ADDR2"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(60, 315)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 18)
        Me.Label5.TabIndex = 383
        Me.Label5.Text = "City:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCity
        '
        Me.TxtCity.BackColor = System.Drawing.Color.White
        Me.TxtCity.Enabled = False
        Me.TxtCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCity.Location = New System.Drawing.Point(187, 315)
        Me.TxtCity.MaxLength = 25
        Me.TxtCity.Name = "TxtCity"
        Me.TxtCity.Size = New System.Drawing.Size(240, 21)
        Me.TxtCity.TabIndex = 12
        Me.TxtCity.Tag = "CITY"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(692, 267)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(126, 18)
        Me.Label6.TabIndex = 384
        Me.Label6.Text = "Province / State:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtProvince
        '
        Me.TxtProvince.BackColor = System.Drawing.Color.White
        Me.TxtProvince.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProvince.Enabled = False
        Me.TxtProvince.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProvince.Location = New System.Drawing.Point(819, 267)
        Me.TxtProvince.MaxLength = 2
        Me.TxtProvince.Name = "TxtProvince"
        Me.TxtProvince.Size = New System.Drawing.Size(44, 21)
        Me.TxtProvince.TabIndex = 13
        Me.TxtProvince.Tag = "PROVINCE"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(692, 291)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(126, 18)
        Me.Label7.TabIndex = 378
        Me.Label7.Text = "Postal /Zip Code:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(684, 461)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(77, 18)
        Me.Label24.TabIndex = 406
        Me.Label24.Text = "KM/Miles:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPostalCode
        '
        Me.TxtPostalCode.BackColor = System.Drawing.Color.White
        Me.TxtPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPostalCode.Enabled = False
        Me.TxtPostalCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPostalCode.Location = New System.Drawing.Point(819, 291)
        Me.TxtPostalCode.MaxLength = 11
        Me.TxtPostalCode.Name = "TxtPostalCode"
        Me.TxtPostalCode.Size = New System.Drawing.Size(135, 21)
        Me.TxtPostalCode.TabIndex = 14
        Me.TxtPostalCode.Tag = "POSTALCODE"
        '
        'CmbKmMp
        '
        Me.CmbKmMp.BackColor = System.Drawing.Color.White
        Me.CmbKmMp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKmMp.Items.AddRange(New Object() {"KM", "M"})
        Me.CmbKmMp.Location = New System.Drawing.Point(761, 458)
        Me.CmbKmMp.Name = "CmbKmMp"
        Me.CmbKmMp.Size = New System.Drawing.Size(88, 21)
        Me.CmbKmMp.TabIndex = 25
        Me.CmbKmMp.Tag = "KMMP"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(428, 315)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(127, 18)
        Me.Label10.TabIndex = 386
        Me.Label10.Text = "Contact:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtContact
        '
        Me.TxtContact.BackColor = System.Drawing.Color.White
        Me.TxtContact.Enabled = False
        Me.TxtContact.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtContact.Location = New System.Drawing.Point(556, 315)
        Me.TxtContact.MaxLength = 30
        Me.TxtContact.Name = "TxtContact"
        Me.TxtContact.Size = New System.Drawing.Size(304, 21)
        Me.TxtContact.TabIndex = 15
        Me.TxtContact.Tag = "CONTACT"
        '
        'lblPhone
        '
        Me.lblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhone.Location = New System.Drawing.Point(60, 187)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(126, 18)
        Me.lblPhone.TabIndex = 385
        Me.lblPhone.Text = "Telephone #:"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRegNo
        '
        Me.TxtRegNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtRegNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRegNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRegNo.Location = New System.Drawing.Point(186, 460)
        Me.TxtRegNo.MaxLength = 15
        Me.TxtRegNo.Name = "TxtRegNo"
        Me.TxtRegNo.Size = New System.Drawing.Size(153, 21)
        Me.TxtRegNo.TabIndex = 19
        Me.TxtRegNo.Tag = "REGNO"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(402, 460)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(126, 18)
        Me.Label22.TabIndex = 404
        Me.Label22.Text = "Mileage:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(59, 460)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(126, 18)
        Me.Label20.TabIndex = 402
        Me.Label20.Text = "Reg. Number:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbPhone
        '
        Me.TdbPhone.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.FormatType = CType(2, C1.Win.C1Input.FormatTypeEnum)
        Me.TdbPhone.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbPhone.Label = Me.lblPhone
        Me.TdbPhone.Location = New System.Drawing.Point(187, 187)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(151, 19)
        Me.TdbPhone.TabIndex = 6
        Me.TdbPhone.Tag = "PHONE"
        '
        'C1DMVDate
        '
        Me.C1DMVDate.BackColor = System.Drawing.Color.White
        Me.C1DMVDate.Calendar.DayNameLength = 1
        Me.C1DMVDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DMVDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DMVDate.EmptyAsNull = True
        Me.C1DMVDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DMVDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DMVDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DMVDate.Location = New System.Drawing.Point(810, 33)
        Me.C1DMVDate.Name = "C1DMVDate"
        Me.C1DMVDate.Size = New System.Drawing.Size(143, 19)
        Me.C1DMVDate.TabIndex = 2
        Me.C1DMVDate.Tag = "MVDATE"
        '
        'C1NMileage
        '
        Me.C1NMileage.BackColor = System.Drawing.Color.White
        Me.C1NMileage.DataType = GetType(Double)
        Me.C1NMileage.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NMileage.Location = New System.Drawing.Point(529, 460)
        Me.C1NMileage.Name = "C1NMileage"
        Me.C1NMileage.Size = New System.Drawing.Size(154, 18)
        Me.C1NMileage.TabIndex = 24
        Me.C1NMileage.Tag = "MILEAGE"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(670, 33)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(139, 18)
        Me.Label18.TabIndex = 401
        Me.Label18.Text = "MVI Decal Expiry Date:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(60, 243)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(126, 18)
        Me.Label16.TabIndex = 389
        Me.Label16.Text = "Name Line 2:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVeh_Id
        '
        Me.TxtVeh_Id.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVeh_Id.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVeh_Id.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVeh_Id.Location = New System.Drawing.Point(186, 436)
        Me.TxtVeh_Id.MaxLength = 20
        Me.TxtVeh_Id.Name = "TxtVeh_Id"
        Me.TxtVeh_Id.Size = New System.Drawing.Size(231, 21)
        Me.TxtVeh_Id.TabIndex = 18
        Me.TxtVeh_Id.Tag = "VEH_ID"
        '
        'TxtSixId
        '
        Me.TxtSixId.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSixId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSixId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSixId.Location = New System.Drawing.Point(186, 484)
        Me.TxtSixId.MaxLength = 8
        Me.TxtSixId.Name = "TxtSixId"
        Me.TxtSixId.Size = New System.Drawing.Size(106, 21)
        Me.TxtSixId.TabIndex = 20
        Me.TxtSixId.Tag = "SIXID"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(59, 436)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(126, 18)
        Me.Label17.TabIndex = 400
        Me.Label17.Text = "Vehicle ID (VIN):"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtComp2
        '
        Me.TxtComp2.BackColor = System.Drawing.Color.White
        Me.TxtComp2.Enabled = False
        Me.TxtComp2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtComp2.Location = New System.Drawing.Point(187, 243)
        Me.TxtComp2.MaxLength = 50
        Me.TxtComp2.Name = "TxtComp2"
        Me.TxtComp2.Size = New System.Drawing.Size(504, 21)
        Me.TxtComp2.TabIndex = 9
        Me.TxtComp2.Tag = "COMP2"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(402, 387)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(126, 18)
        Me.Label15.TabIndex = 399
        Me.Label15.Text = "Make:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(59, 484)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(126, 18)
        Me.Label21.TabIndex = 403
        Me.Label21.Text = "Last 8 Digits of VIN:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblInvStat
        '
        Me.LblInvStat.BackColor = System.Drawing.Color.Silver
        Me.LblInvStat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvStat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvStat.ForeColor = System.Drawing.Color.Navy
        Me.LblInvStat.Location = New System.Drawing.Point(811, 189)
        Me.LblInvStat.Name = "LblInvStat"
        Me.LblInvStat.Size = New System.Drawing.Size(152, 19)
        Me.LblInvStat.TabIndex = 393
        Me.LblInvStat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 343)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(993, 2)
        Me.GroupBox3.TabIndex = 394
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(0, 147)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(993, 2)
        Me.GroupBox4.TabIndex = 395
        Me.GroupBox4.TabStop = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(394, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(126, 18)
        Me.Label8.TabIndex = 396
        Me.Label8.Text = "Inspection Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DInsDate
        '
        Me.C1DInsDate.BackColor = System.Drawing.Color.White
        Me.C1DInsDate.Calendar.DayNameLength = 1
        Me.C1DInsDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DInsDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DInsDate.EmptyAsNull = True
        Me.C1DInsDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DInsDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DInsDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DInsDate.Location = New System.Drawing.Point(521, 33)
        Me.C1DInsDate.Name = "C1DInsDate"
        Me.C1DInsDate.Size = New System.Drawing.Size(143, 19)
        Me.C1DInsDate.TabIndex = 1
        Me.C1DInsDate.Tag = "INSDATE"
        '
        'TxtPlateNo
        '
        Me.TxtPlateNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtPlateNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPlateNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPlateNo.Location = New System.Drawing.Point(186, 387)
        Me.TxtPlateNo.MaxLength = 15
        Me.TxtPlateNo.Name = "TxtPlateNo"
        Me.TxtPlateNo.Size = New System.Drawing.Size(151, 21)
        Me.TxtPlateNo.TabIndex = 16
        Me.TxtPlateNo.Tag = "MAKE"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(59, 387)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(126, 18)
        Me.Label11.TabIndex = 387
        Me.Label11.Text = "Plate Number:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(59, 33)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(126, 18)
        Me.Label19.TabIndex = 390
        Me.Label19.Text = "MVI Decal Number:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(402, 436)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(126, 18)
        Me.Label13.TabIndex = 397
        Me.Label13.Text = "Model Year:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDecal
        '
        Me.TxtDecal.BackColor = System.Drawing.Color.White
        Me.TxtDecal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDecal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDecal.Location = New System.Drawing.Point(186, 33)
        Me.TxtDecal.MaxLength = 15
        Me.TxtDecal.Name = "TxtDecal"
        Me.TxtDecal.Size = New System.Drawing.Size(165, 21)
        Me.TxtDecal.TabIndex = 0
        Me.TxtDecal.Tag = "DECAL"
        '
        'C1NYear
        '
        Me.C1NYear.BackColor = System.Drawing.Color.White
        Me.C1NYear.DataType = GetType(Integer)
        Me.C1NYear.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NYear.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NYear.Location = New System.Drawing.Point(529, 436)
        Me.C1NYear.Name = "C1NYear"
        Me.C1NYear.Size = New System.Drawing.Size(106, 18)
        Me.C1NYear.TabIndex = 23
        Me.C1NYear.Tag = "YEAR"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(59, 411)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(126, 18)
        Me.Label9.TabIndex = 392
        Me.Label9.Text = "UNIT Number:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUnitNo
        '
        Me.TxtUnitNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtUnitNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUnitNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUnitNo.Location = New System.Drawing.Point(186, 411)
        Me.TxtUnitNo.MaxLength = 15
        Me.TxtUnitNo.Name = "TxtUnitNo"
        Me.TxtUnitNo.Size = New System.Drawing.Size(151, 21)
        Me.TxtUnitNo.TabIndex = 17
        Me.TxtUnitNo.Tag = "UNITNO"
        '
        'LblEmpName
        '
        Me.LblEmpName.BackColor = System.Drawing.Color.Gainsboro
        Me.LblEmpName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEmpName.Location = New System.Drawing.Point(399, 90)
        Me.LblEmpName.Name = "LblEmpName"
        Me.LblEmpName.Size = New System.Drawing.Size(465, 20)
        Me.LblEmpName.TabIndex = 436
        Me.LblEmpName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtEmpId
        '
        Me.TxtEmpId.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtEmpId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEmpId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmpId.Location = New System.Drawing.Point(187, 89)
        Me.TxtEmpId.MaxLength = 20
        Me.TxtEmpId.Name = "TxtEmpId"
        Me.TxtEmpId.Size = New System.Drawing.Size(206, 21)
        Me.TxtEmpId.TabIndex = 4
        Me.TxtEmpId.Tag = "EMPID"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(5, 89)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(181, 18)
        Me.Label26.TabIndex = 435
        Me.Label26.Text = "Inspected By: Employee ID:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(60, 116)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(126, 18)
        Me.Label12.TabIndex = 438
        Me.Label12.Text = "Company Name:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCompany
        '
        Me.TxtCompany.BackColor = System.Drawing.Color.White
        Me.TxtCompany.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCompany.Location = New System.Drawing.Point(187, 116)
        Me.TxtCompany.MaxLength = 50
        Me.TxtCompany.Name = "TxtCompany"
        Me.TxtCompany.Size = New System.Drawing.Size(574, 21)
        Me.TxtCompany.TabIndex = 5
        Me.TxtCompany.Tag = "COMPANY"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(59, 539)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(126, 18)
        Me.Label14.TabIndex = 440
        Me.Label14.Text = "Notes:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNotes
        '
        Me.TxtNotes.BackColor = System.Drawing.Color.White
        Me.TxtNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNotes.Location = New System.Drawing.Point(186, 521)
        Me.TxtNotes.MaxLength = 200
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.Size = New System.Drawing.Size(792, 52)
        Me.TxtNotes.TabIndex = 26
        Me.TxtNotes.Tag = "NOTES"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.LightGray
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label23.Location = New System.Drawing.Point(186, 152)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(576, 21)
        Me.Label23.TabIndex = 441
        Me.Label23.Text = "CUSTOMER"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.LightGray
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label25.Location = New System.Drawing.Point(184, 359)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(576, 21)
        Me.Label25.TabIndex = 442
        Me.Label25.Text = "VEHICLE"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(5, 60)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(181, 18)
        Me.Label28.TabIndex = 444
        Me.Label28.Text = "MVI Confirmation Number:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtConfirmation
        '
        Me.TxtConfirmation.BackColor = System.Drawing.Color.White
        Me.TxtConfirmation.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtConfirmation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtConfirmation.Location = New System.Drawing.Point(186, 60)
        Me.TxtConfirmation.MaxLength = 15
        Me.TxtConfirmation.Name = "TxtConfirmation"
        Me.TxtConfirmation.Size = New System.Drawing.Size(165, 21)
        Me.TxtConfirmation.TabIndex = 3
        Me.TxtConfirmation.Tag = "CONFIRMATION"
        '
        'C1CMake
        '
        Me.C1CMake.Caption = ""
        Me.C1CMake.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.C1CMake.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.C1CMake.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.C1CMake.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.C1CMake.Images.Add(CType(resources.GetObject("C1CMake.Images"), System.Drawing.Image))
        Me.C1CMake.Location = New System.Drawing.Point(529, 387)
        Me.C1CMake.MatchEntryTimeout = CType(2000, Long)
        Me.C1CMake.MaxDropDownItems = CType(5, Short)
        Me.C1CMake.MaxLength = 32767
        Me.C1CMake.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1CMake.Name = "C1CMake"
        Me.C1CMake.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1CMake.Size = New System.Drawing.Size(202, 21)
        Me.C1CMake.TabIndex = 21
        Me.C1CMake.PropBag = resources.GetString("C1CMake.PropBag")
        '
        'BtnMake
        '
        Me.BtnMake.AccessibleDescription = ""
        Me.BtnMake.AccessibleName = ""
        Me.BtnMake.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnMake.Image = CType(resources.GetObject("BtnMake.Image"), System.Drawing.Image)
        Me.BtnMake.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnMake.Location = New System.Drawing.Point(737, 386)
        Me.BtnMake.Name = "BtnMake"
        Me.BtnMake.Size = New System.Drawing.Size(28, 22)
        Me.BtnMake.TabIndex = 451
        Me.BtnMake.UseVisualStyleBackColor = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'EditDecal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(991, 644)
        Me.Controls.Add(Me.BtnMake)
        Me.Controls.Add(Me.C1CMake)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.TxtConfirmation)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtCompany)
        Me.Controls.Add(Me.LblEmpName)
        Me.Controls.Add(Me.TxtEmpId)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.TxtModel)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.TxtCust_Id)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtCustName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtAddr1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtAddr2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtCity)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtProvince)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.TxtPostalCode)
        Me.Controls.Add(Me.CmbKmMp)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtContact)
        Me.Controls.Add(Me.lblPhone)
        Me.Controls.Add(Me.TxtRegNo)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.C1DMVDate)
        Me.Controls.Add(Me.C1NMileage)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TxtVeh_Id)
        Me.Controls.Add(Me.TxtSixId)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TxtComp2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.LblInvStat)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.C1DInsDate)
        Me.Controls.Add(Me.TxtPlateNo)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TxtDecal)
        Me.Controls.Add(Me.C1NYear)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtUnitNo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditDecal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MVI Decal"
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DMVDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NMileage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DInsDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CMake, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtModel As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents TxtCust_Id As System.Windows.Forms.TextBox
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtCustName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtProvince As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TxtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents CmbKmMp As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtContact As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents TxtRegNo As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents C1DMVDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents C1NMileage As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtVeh_Id As System.Windows.Forms.TextBox
    Friend WithEvents TxtSixId As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtComp2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LblInvStat As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents C1DInsDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents TxtPlateNo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtDecal As System.Windows.Forms.TextBox
    Friend WithEvents C1NYear As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtUnitNo As System.Windows.Forms.TextBox
    Friend WithEvents LblEmpName As System.Windows.Forms.Label
    Friend WithEvents TxtEmpId As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtCompany As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TxtConfirmation As System.Windows.Forms.TextBox
    Friend WithEvents C1CMake As C1.Win.C1List.C1Combo
    Friend WithEvents BtnMake As System.Windows.Forms.Button
End Class
