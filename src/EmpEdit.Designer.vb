<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmpEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmpEdit))
        Me.ChkActive = New System.Windows.Forms.CheckBox()
        Me.C1DBirthDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.C1DEndDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.C1DStartDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TdbSinNo = New C1.Win.C1Input.C1TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TdbCellNo = New C1.Win.C1Input.C1TextBox()
        Me.TxtLastName = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.TxtCountry = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtEMail = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtPosition = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtPostalCode = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtProvince = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtCity = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtAddr2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtAddr1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtFirstName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtId = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.C1NHourRate = New C1.Win.C1Input.C1NumericEdit()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.C1NSalary = New C1.Win.C1Input.C1NumericEdit()
        Me.Label18 = New System.Windows.Forms.Label()
        CType(Me.C1DBirthDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DEndDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DStartDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbSinNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbCellNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NHourRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSalary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkActive
        '
        Me.ChkActive.Checked = True
        Me.ChkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkActive.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkActive.Location = New System.Drawing.Point(490, 12)
        Me.ChkActive.Name = "ChkActive"
        Me.ChkActive.Size = New System.Drawing.Size(219, 20)
        Me.ChkActive.TabIndex = 1
        Me.ChkActive.Text = "Active - Current Employee"
        '
        'C1DBirthDate
        '
        Me.C1DBirthDate.BackColor = System.Drawing.Color.White
        Me.C1DBirthDate.Calendar.DayNameLength = 1
        Me.C1DBirthDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DBirthDate.Calendar.MinDate = Date.MinValue
        Me.C1DBirthDate.EmptyAsNull = True
        Me.C1DBirthDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DBirthDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DBirthDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DBirthDate.Location = New System.Drawing.Point(521, 258)
        Me.C1DBirthDate.Name = "C1DBirthDate"
        Me.C1DBirthDate.Size = New System.Drawing.Size(142, 19)
        Me.C1DBirthDate.TabIndex = 14
        Me.C1DBirthDate.Tag = "BIRTHDATE"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(366, 258)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(154, 18)
        Me.Label17.TabIndex = 172
        Me.Label17.Text = "Birth Date:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DEndDate
        '
        Me.C1DEndDate.BackColor = System.Drawing.Color.White
        Me.C1DEndDate.Calendar.DayNameLength = 1
        Me.C1DEndDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DEndDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DEndDate.EmptyAsNull = True
        Me.C1DEndDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DEndDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DEndDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DEndDate.Location = New System.Drawing.Point(521, 285)
        Me.C1DEndDate.Name = "C1DEndDate"
        Me.C1DEndDate.Size = New System.Drawing.Size(142, 19)
        Me.C1DEndDate.TabIndex = 16
        Me.C1DEndDate.Tag = "ENDDATE"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(366, 285)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(154, 18)
        Me.Label15.TabIndex = 170
        Me.Label15.Text = "Last Date Employed:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DStartDate
        '
        Me.C1DStartDate.BackColor = System.Drawing.Color.White
        Me.C1DStartDate.Calendar.DayNameLength = 1
        Me.C1DStartDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DStartDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DStartDate.EmptyAsNull = True
        Me.C1DStartDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DStartDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DStartDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DStartDate.Location = New System.Drawing.Point(203, 285)
        Me.C1DStartDate.Name = "C1DStartDate"
        Me.C1DStartDate.Size = New System.Drawing.Size(141, 19)
        Me.C1DStartDate.TabIndex = 15
        Me.C1DStartDate.Tag = "STARTDATE"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(48, 258)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(154, 18)
        Me.Label14.TabIndex = 163
        Me.Label14.Text = "Employee S.I.N/S.S.N:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbSinNo
        '
        Me.TdbSinNo.DisplayFormat.CustomFormat = "999 999 999"
        Me.TdbSinNo.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbSinNo.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbSinNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbSinNo.Label = Me.Label14
        Me.TdbSinNo.Location = New System.Drawing.Point(203, 258)
        Me.TdbSinNo.Name = "TdbSinNo"
        Me.TdbSinNo.Size = New System.Drawing.Size(147, 19)
        Me.TdbSinNo.TabIndex = 13
        Me.TdbSinNo.Tag = "SINNO"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 249)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(722, 2)
        Me.GroupBox2.TabIndex = 161
        Me.GroupBox2.TabStop = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(48, 285)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(154, 18)
        Me.Label9.TabIndex = 160
        Me.Label9.Text = "Start Date:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(383, 194)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 18)
        Me.Label8.TabIndex = 154
        Me.Label8.Text = "Cellular #:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbCellNo
        '
        Me.TdbCellNo.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbCellNo.DisplayFormat.EmptyAsNull = False
        Me.TdbCellNo.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbCellNo.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbCellNo.EditFormat.EmptyAsNull = False
        Me.TdbCellNo.EditFormat.Inherit = CType(462, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbCellNo.EmptyAsNull = True
        Me.TdbCellNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbCellNo.Label = Me.Label8
        Me.TdbCellNo.Location = New System.Drawing.Point(456, 194)
        Me.TdbCellNo.Name = "TdbCellNo"
        Me.TdbCellNo.Size = New System.Drawing.Size(160, 19)
        Me.TdbCellNo.TabIndex = 11
        Me.TdbCellNo.Tag = "CELLNO"
        '
        'TxtLastName
        '
        Me.TxtLastName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLastName.Location = New System.Drawing.Point(203, 61)
        Me.TxtLastName.MaxLength = 30
        Me.TxtLastName.Name = "TxtLastName"
        Me.TxtLastName.Size = New System.Drawing.Size(311, 21)
        Me.TxtLastName.TabIndex = 3
        Me.TxtLastName.Tag = "LASTNAME"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(48, 61)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(154, 18)
        Me.Label16.TabIndex = 152
        Me.Label16.Text = "Last Name:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbPhone
        '
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.EmptyAsNull = False
        Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbPhone.EditFormat.EmptyAsNull = False
        Me.TdbPhone.EditFormat.Inherit = CType(462, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbPhone.EmptyAsNull = True
        Me.TdbPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbPhone.Label = Me.LblPhone
        Me.TdbPhone.Location = New System.Drawing.Point(203, 195)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(163, 19)
        Me.TdbPhone.TabIndex = 10
        Me.TdbPhone.Tag = "PHONE"
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhone.Location = New System.Drawing.Point(48, 195)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(154, 18)
        Me.LblPhone.TabIndex = 131
        Me.LblPhone.Text = "Telephone #:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCountry
        '
        Me.TxtCountry.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCountry.Location = New System.Drawing.Point(203, 173)
        Me.TxtCountry.MaxLength = 25
        Me.TxtCountry.Name = "TxtCountry"
        Me.TxtCountry.Size = New System.Drawing.Size(247, 21)
        Me.TxtCountry.TabIndex = 9
        Me.TxtCountry.Tag = "COUNTRY"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(48, 173)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(154, 18)
        Me.Label13.TabIndex = 137
        Me.Label13.Text = "Country:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(221, 400)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 20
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
        Me.BtnCancel.Location = New System.Drawing.Point(381, 400)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 21
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 380)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(722, 2)
        Me.GroupBox1.TabIndex = 135
        Me.GroupBox1.TabStop = False
        '
        'TxtEMail
        '
        Me.TxtEMail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEMail.Location = New System.Drawing.Point(203, 222)
        Me.TxtEMail.MaxLength = 40
        Me.TxtEMail.Name = "TxtEMail"
        Me.TxtEMail.Size = New System.Drawing.Size(405, 21)
        Me.TxtEMail.TabIndex = 12
        Me.TxtEMail.Tag = "EMAIL"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(48, 222)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(154, 18)
        Me.Label11.TabIndex = 134
        Me.Label11.Text = "E-Mail Address:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPosition
        '
        Me.TxtPosition.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPosition.Location = New System.Drawing.Point(203, 312)
        Me.TxtPosition.MaxLength = 20
        Me.TxtPosition.Name = "TxtPosition"
        Me.TxtPosition.Size = New System.Drawing.Size(239, 21)
        Me.TxtPosition.TabIndex = 17
        Me.TxtPosition.Tag = "POSITION"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(48, 312)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(154, 18)
        Me.Label10.TabIndex = 133
        Me.Label10.Text = "Position:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPostalCode
        '
        Me.TxtPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPostalCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPostalCode.Location = New System.Drawing.Point(434, 151)
        Me.TxtPostalCode.MaxLength = 11
        Me.TxtPostalCode.Name = "TxtPostalCode"
        Me.TxtPostalCode.Size = New System.Drawing.Size(132, 21)
        Me.TxtPostalCode.TabIndex = 8
        Me.TxtPostalCode.Tag = "POSTALCODE"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(282, 151)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(151, 18)
        Me.Label7.TabIndex = 124
        Me.Label7.Text = "Postal /Zip Code:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtProvince
        '
        Me.TxtProvince.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProvince.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProvince.Location = New System.Drawing.Point(203, 151)
        Me.TxtProvince.MaxLength = 2
        Me.TxtProvince.Name = "TxtProvince"
        Me.TxtProvince.Size = New System.Drawing.Size(42, 21)
        Me.TxtProvince.TabIndex = 7
        Me.TxtProvince.Tag = "PROVINCE"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(48, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(154, 18)
        Me.Label6.TabIndex = 130
        Me.Label6.Text = "Province / State:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCity
        '
        Me.TxtCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCity.Location = New System.Drawing.Point(203, 129)
        Me.TxtCity.MaxLength = 25
        Me.TxtCity.Name = "TxtCity"
        Me.TxtCity.Size = New System.Drawing.Size(237, 21)
        Me.TxtCity.TabIndex = 6
        Me.TxtCity.Tag = "CITY"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(48, 129)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(154, 18)
        Me.Label5.TabIndex = 129
        Me.Label5.Text = "City:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtAddr2
        '
        Me.TxtAddr2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddr2.Location = New System.Drawing.Point(203, 107)
        Me.TxtAddr2.MaxLength = 40
        Me.TxtAddr2.Name = "TxtAddr2"
        Me.TxtAddr2.Size = New System.Drawing.Size(369, 21)
        Me.TxtAddr2.TabIndex = 5
        Me.TxtAddr2.Tag = "ADDR2"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(48, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(154, 18)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "Address Line 2:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtAddr1
        '
        Me.TxtAddr1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddr1.Location = New System.Drawing.Point(203, 84)
        Me.TxtAddr1.MaxLength = 40
        Me.TxtAddr1.Name = "TxtAddr1"
        Me.TxtAddr1.Size = New System.Drawing.Size(369, 21)
        Me.TxtAddr1.TabIndex = 4
        Me.TxtAddr1.Tag = "ADDR1"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(48, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(154, 18)
        Me.Label3.TabIndex = 127
        Me.Label3.Text = "Address Line 1:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtFirstName
        '
        Me.TxtFirstName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFirstName.Location = New System.Drawing.Point(203, 39)
        Me.TxtFirstName.MaxLength = 25
        Me.TxtFirstName.Name = "TxtFirstName"
        Me.TxtFirstName.Size = New System.Drawing.Size(263, 21)
        Me.TxtFirstName.TabIndex = 2
        Me.TxtFirstName.Tag = "FIRSTNAME"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(48, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(154, 18)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "First Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtId
        '
        Me.TxtId.BackColor = System.Drawing.Color.White
        Me.TxtId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtId.Location = New System.Drawing.Point(203, 12)
        Me.TxtId.MaxLength = 20
        Me.TxtId.Name = "TxtId"
        Me.TxtId.Size = New System.Drawing.Size(203, 21)
        Me.TxtId.TabIndex = 0
        Me.TxtId.Tag = "ID"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(48, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 18)
        Me.Label1.TabIndex = 125
        Me.Label1.Text = "Employee ID:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NHourRate
        '
        Me.C1NHourRate.BackColor = System.Drawing.Color.White
        Me.C1NHourRate.DataType = GetType(Double)
        Me.C1NHourRate.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NHourRate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NHourRate.Location = New System.Drawing.Point(203, 339)
        Me.C1NHourRate.Name = "C1NHourRate"
        Me.C1NHourRate.Size = New System.Drawing.Size(150, 19)
        Me.C1NHourRate.TabIndex = 18
        Me.C1NHourRate.Tag = "HOURRATE"
        Me.C1NHourRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(17, 339)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(187, 18)
        Me.Label12.TabIndex = 184
        Me.Label12.Text = "Pay - Hourly Rate:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NSalary
        '
        Me.C1NSalary.BackColor = System.Drawing.Color.White
        Me.C1NSalary.DataType = GetType(Double)
        Me.C1NSalary.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NSalary.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSalary.Location = New System.Drawing.Point(521, 339)
        Me.C1NSalary.Name = "C1NSalary"
        Me.C1NSalary.Size = New System.Drawing.Size(150, 19)
        Me.C1NSalary.TabIndex = 19
        Me.C1NSalary.Tag = "SALARY"
        Me.C1NSalary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(361, 339)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(161, 18)
        Me.Label18.TabIndex = 186
        Me.Label18.Text = "Pay - Salary:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'EmpEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(721, 438)
        Me.Controls.Add(Me.C1NSalary)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.C1NHourRate)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtLastName)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.ChkActive)
        Me.Controls.Add(Me.TxtFirstName)
        Me.Controls.Add(Me.TdbCellNo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtId)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.C1DBirthDate)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtCountry)
        Me.Controls.Add(Me.C1DEndDate)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TxtPosition)
        Me.Controls.Add(Me.TxtEMail)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtPostalCode)
        Me.Controls.Add(Me.C1DStartDate)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.TxtProvince)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtCity)
        Me.Controls.Add(Me.TdbSinNo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TxtAddr2)
        Me.Controls.Add(Me.TxtAddr1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EmpEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Employee Information"
        CType(Me.C1DBirthDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DEndDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DStartDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbSinNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbCellNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NHourRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSalary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TdbCellNo As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents TxtCountry As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtEMail As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtProvince As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtLastName As System.Windows.Forms.TextBox
    Friend WithEvents TxtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents TxtId As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TdbSinNo As C1.Win.C1Input.C1TextBox
    Friend WithEvents TxtPosition As System.Windows.Forms.TextBox
    Friend WithEvents C1DStartDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents C1DEndDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents C1DBirthDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ChkActive As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents C1NHourRate As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents C1NSalary As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label18 As System.Windows.Forms.Label
End Class
