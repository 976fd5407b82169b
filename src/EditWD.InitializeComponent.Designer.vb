Partial Class EditWD
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditWD))
        Me.LblOrderNum = New System.Windows.Forms.Label()
        Me.TxtMech = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CmbKmMp = New System.Windows.Forms.ComboBox()
        Me.TxtPoNum = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.C1NMileage = New C1.Win.C1Input.C1NumericEdit()
        Me.TxtSixId = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtRegNo = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.C1DMVDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtVeh_Id = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.C1NHours = New C1.Win.C1Input.C1NumericEdit()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.C1NYear = New C1.Win.C1Input.C1NumericEdit()
        Me.ChkSupYn = New System.Windows.Forms.CheckBox()
        Me.ChkChgPst = New System.Windows.Forms.CheckBox()
        Me.ChkAcct = New System.Windows.Forms.CheckBox()
        Me.C1DOrdDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblInvoice = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtUnitNo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtPstNo = New System.Windows.Forms.TextBox()
        Me.LblPstNo = New System.Windows.Forms.Label()
        Me.TxtDecal = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtComp2 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtPlateNo = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtContact = New System.Windows.Forms.TextBox()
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
        Me.TxtCompany = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCust_Id = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.TxtModel = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.LblFleet = New System.Windows.Forms.Label()
        Me.TxtEngineSerial = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TxtBodyStyle = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtRemarks = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LblStart = New System.Windows.Forms.Label()
        Me.C1DPickupDate = New C1.Win.C1Input.C1DateEdit()
        Me.LblBal = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TxtCustRef = New System.Windows.Forms.TextBox()
        Me.C1CGLCode = New C1.Win.C1List.C1Combo()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TxtCostCenter = New System.Windows.Forms.TextBox()
        Me.C1CMake = New C1.Win.C1List.C1Combo()
        Me.BtnMake = New System.Windows.Forms.Button()
        Me.C1CAssignedUser = New C1.Win.C1List.C1Combo()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.C1DInspection_Date = New C1.Win.C1Input.C1DateEdit()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TxtInspection_No = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TxtIns_Policy = New System.Windows.Forms.TextBox()
        Me.C1DIns_From = New C1.Win.C1Input.C1DateEdit()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.C1DInsTo = New C1.Win.C1Input.C1DateEdit()
        Me.ChkInsInv = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TxtTransmissionType = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TxtEngineType = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TxtClaimNo = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TxtUserWO = New System.Windows.Forms.TextBox()
        CType(Me.C1NMileage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DMVDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DOrdDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DPickupDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CGLCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CMake, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CAssignedUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DInspection_Date, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DIns_From, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DInsTo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblOrderNum
        '
        Me.LblOrderNum.BackColor = System.Drawing.Color.LightGray
        Me.LblOrderNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOrderNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOrderNum.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblOrderNum.Location = New System.Drawing.Point(390, 9)
        Me.LblOrderNum.Name = "LblOrderNum"
        Me.LblOrderNum.Size = New System.Drawing.Size(150, 21)
        Me.LblOrderNum.TabIndex = 254
        Me.LblOrderNum.Text = "Order Number"
        Me.LblOrderNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtMech
        '
        Me.TxtMech.BackColor = System.Drawing.Color.White
        Me.TxtMech.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMech.Location = New System.Drawing.Point(152, 681)
        Me.TxtMech.MaxLength = 60
        Me.TxtMech.Name = "TxtMech"
        Me.TxtMech.Size = New System.Drawing.Size(556, 21)
        Me.TxtMech.TabIndex = 46
        Me.TxtMech.Tag = "MECH"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label26.Location = New System.Drawing.Point(25, 681)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(126, 18)
        Me.Label26.TabIndex = 253
        Me.Label26.Text = "Work to be Done by:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(653, 369)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(115, 18)
        Me.Label24.TabIndex = 249
        Me.Label24.Text = "KM/Miles:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbKmMp
        '
        Me.CmbKmMp.BackColor = System.Drawing.Color.White
        Me.CmbKmMp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKmMp.Items.AddRange(New Object() {"KM", "M"})
        Me.CmbKmMp.Location = New System.Drawing.Point(769, 367)
        Me.CmbKmMp.Name = "CmbKmMp"
        Me.CmbKmMp.Size = New System.Drawing.Size(87, 23)
        Me.CmbKmMp.TabIndex = 30
        Me.CmbKmMp.Tag = "KMMP"
        '
        'TxtPoNum
        '
        Me.TxtPoNum.BackColor = System.Drawing.Color.White
        Me.TxtPoNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPoNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPoNum.Location = New System.Drawing.Point(478, 420)
        Me.TxtPoNum.MaxLength = 15
        Me.TxtPoNum.Name = "TxtPoNum"
        Me.TxtPoNum.Size = New System.Drawing.Size(148, 21)
        Me.TxtPoNum.TabIndex = 32
        Me.TxtPoNum.Tag = "PONUM"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(415, 420)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(62, 18)
        Me.Label23.TabIndex = 247
        Me.Label23.Text = "P.O. #:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(353, 367)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(124, 18)
        Me.Label22.TabIndex = 245
        Me.Label22.Text = "Mileage:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NMileage
        '
        Me.C1NMileage.BackColor = System.Drawing.Color.White
        Me.C1NMileage.DataType = GetType(Double)
        Me.C1NMileage.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NMileage.Location = New System.Drawing.Point(478, 367)
        Me.C1NMileage.Name = "C1NMileage"
        Me.C1NMileage.Size = New System.Drawing.Size(150, 19)
        Me.C1NMileage.TabIndex = 29
        Me.C1NMileage.Tag = "MILEAGE"
        '
        'TxtSixId
        '
        Me.TxtSixId.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSixId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSixId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSixId.Location = New System.Drawing.Point(152, 367)
        Me.TxtSixId.MaxLength = 8
        Me.TxtSixId.Name = "TxtSixId"
        Me.TxtSixId.Size = New System.Drawing.Size(110, 21)
        Me.TxtSixId.TabIndex = 19
        Me.TxtSixId.Tag = "SIXID"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(12, 367)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(139, 18)
        Me.Label21.TabIndex = 243
        Me.Label21.Text = "Last 6/ 8 Digits of VIN:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRegNo
        '
        Me.TxtRegNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtRegNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRegNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRegNo.Location = New System.Drawing.Point(152, 344)
        Me.TxtRegNo.MaxLength = 15
        Me.TxtRegNo.Name = "TxtRegNo"
        Me.TxtRegNo.Size = New System.Drawing.Size(185, 21)
        Me.TxtRegNo.TabIndex = 18
        Me.TxtRegNo.Tag = "REGNO"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(27, 344)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(124, 18)
        Me.Label20.TabIndex = 241
        Me.Label20.Text = "Reg. Number:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DMVDate
        '
        Me.C1DMVDate.BackColor = System.Drawing.Color.White
        Me.C1DMVDate.Calendar.DayNameLength = 1
        Me.C1DMVDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DMVDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DMVDate.EmptyAsNull = True
        Me.C1DMVDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DMVDate.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDate
        Me.C1DMVDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DMVDate.Location = New System.Drawing.Point(769, 344)
        Me.C1DMVDate.Name = "C1DMVDate"
        Me.C1DMVDate.Size = New System.Drawing.Size(140, 19)
        Me.C1DMVDate.TabIndex = 28
        Me.C1DMVDate.Tag = "MVDATE"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(630, 344)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(138, 18)
        Me.Label18.TabIndex = 239
        Me.Label18.Text = "MVI Decal Expiry Date:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVeh_Id
        '
        Me.TxtVeh_Id.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVeh_Id.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVeh_Id.Location = New System.Drawing.Point(152, 321)
        Me.TxtVeh_Id.MaxLength = 20
        Me.TxtVeh_Id.Name = "TxtVeh_Id"
        Me.TxtVeh_Id.Size = New System.Drawing.Size(235, 21)
        Me.TxtVeh_Id.TabIndex = 17
        Me.TxtVeh_Id.Tag = "VEH_ID"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(27, 321)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(124, 18)
        Me.Label17.TabIndex = 237
        Me.Label17.Text = "Vehicle ID (VIN):"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(353, 276)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 18)
        Me.Label15.TabIndex = 235
        Me.Label15.Text = "Make:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(402, 393)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 18)
        Me.Label14.TabIndex = 233
        Me.Label14.Text = "Hours:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NHours
        '
        Me.C1NHours.BackColor = System.Drawing.Color.White
        Me.C1NHours.DataType = GetType(Double)
        Me.C1NHours.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NHours.Location = New System.Drawing.Point(479, 393)
        Me.C1NHours.Name = "C1NHours"
        Me.C1NHours.Size = New System.Drawing.Size(149, 19)
        Me.C1NHours.TabIndex = 31
        Me.C1NHours.Tag = "HOURS"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(390, 321)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 18)
        Me.Label13.TabIndex = 231
        Me.Label13.Text = "Model Year:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NYear
        '
        Me.C1NYear.BackColor = System.Drawing.Color.White
        Me.C1NYear.DataType = GetType(Integer)
        Me.C1NYear.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.C1NYear.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NYear.Location = New System.Drawing.Point(478, 321)
        Me.C1NYear.Name = "C1NYear"
        Me.C1NYear.Size = New System.Drawing.Size(102, 19)
        Me.C1NYear.TabIndex = 26
        Me.C1NYear.Tag = "YEAR"
        '
        'ChkSupYn
        '
        Me.ChkSupYn.BackColor = System.Drawing.Color.Transparent
        Me.ChkSupYn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSupYn.Location = New System.Drawing.Point(643, 212)
        Me.ChkSupYn.Name = "ChkSupYn"
        Me.ChkSupYn.Size = New System.Drawing.Size(292, 23)
        Me.ChkSupYn.TabIndex = 13
        Me.ChkSupYn.Tag = "SUPYN"
        Me.ChkSupYn.Text = "Calculate Shop Supplies $$ Automatically"
        Me.ChkSupYn.UseVisualStyleBackColor = False
        '
        'ChkChgPst
        '
        Me.ChkChgPst.BackColor = System.Drawing.Color.Transparent
        Me.ChkChgPst.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkChgPst.Location = New System.Drawing.Point(452, 212)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(172, 23)
        Me.ChkChgPst.TabIndex = 12
        Me.ChkChgPst.Tag = "CHGPST"
        Me.ChkChgPst.Text = "Charge PST"
        Me.ChkChgPst.UseVisualStyleBackColor = False
        '
        'ChkAcct
        '
        Me.ChkAcct.BackColor = System.Drawing.Color.Transparent
        Me.ChkAcct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAcct.Location = New System.Drawing.Point(332, 212)
        Me.ChkAcct.Name = "ChkAcct"
        Me.ChkAcct.Size = New System.Drawing.Size(101, 23)
        Me.ChkAcct.TabIndex = 11
        Me.ChkAcct.Tag = "ACCT"
        Me.ChkAcct.Text = "ON Account"
        Me.ChkAcct.UseVisualStyleBackColor = False
        '
        'C1DOrdDate
        '
        Me.C1DOrdDate.BackColor = System.Drawing.Color.White
        Me.C1DOrdDate.Calendar.DayNameLength = 1
        Me.C1DOrdDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DOrdDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DOrdDate.EditFormat.Inherit = CType(214, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.C1DOrdDate.EditFormat.NullText = " "
        Me.C1DOrdDate.EmptyAsNull = True
        Me.C1DOrdDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DOrdDate.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDate
        Me.C1DOrdDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DOrdDate.Location = New System.Drawing.Point(152, 212)
        Me.C1DOrdDate.Name = "C1DOrdDate"
        Me.C1DOrdDate.NullText = " "
        Me.C1DOrdDate.Size = New System.Drawing.Size(138, 19)
        Me.C1DOrdDate.TabIndex = 10
        Me.C1DOrdDate.Tag = "ORDDATE"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(25, 212)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(126, 18)
        Me.Label8.TabIndex = 170
        Me.Label8.Text = "Work Order Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(0, 267)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(935, 2)
        Me.GroupBox4.TabIndex = 166
        Me.GroupBox4.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 203)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(935, 3)
        Me.GroupBox3.TabIndex = 165
        Me.GroupBox3.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 36)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(935, 3)
        Me.GroupBox2.TabIndex = 163
        Me.GroupBox2.TabStop = False
        '
        'LblInvoice
        '
        Me.LblInvoice.BackColor = System.Drawing.Color.LightGray
        Me.LblInvoice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvoice.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblInvoice.Location = New System.Drawing.Point(709, 9)
        Me.LblInvoice.Name = "LblInvoice"
        Me.LblInvoice.Size = New System.Drawing.Size(150, 21)
        Me.LblInvoice.TabIndex = 162
        Me.LblInvoice.Text = "Invoice Number"
        Me.LblInvoice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.LightGray
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label12.Location = New System.Drawing.Point(97, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(164, 21)
        Me.Label12.TabIndex = 161
        Me.Label12.Text = "Work Order"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtUnitNo
        '
        Me.TxtUnitNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtUnitNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUnitNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUnitNo.Location = New System.Drawing.Point(152, 298)
        Me.TxtUnitNo.MaxLength = 15
        Me.TxtUnitNo.Name = "TxtUnitNo"
        Me.TxtUnitNo.Size = New System.Drawing.Size(146, 21)
        Me.TxtUnitNo.TabIndex = 16
        Me.TxtUnitNo.Tag = "UNITNO"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(25, 298)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(126, 18)
        Me.Label9.TabIndex = 160
        Me.Label9.Text = "UNIT Number:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPstNo
        '
        Me.TxtPstNo.BackColor = System.Drawing.Color.White
        Me.TxtPstNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPstNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPstNo.Location = New System.Drawing.Point(152, 516)
        Me.TxtPstNo.MaxLength = 15
        Me.TxtPstNo.Name = "TxtPstNo"
        Me.TxtPstNo.Size = New System.Drawing.Size(148, 21)
        Me.TxtPstNo.TabIndex = 34
        Me.TxtPstNo.Tag = "PSTNO"
        '
        'LblPstNo
        '
        Me.LblPstNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstNo.Location = New System.Drawing.Point(3, 516)
        Me.LblPstNo.Name = "LblPstNo"
        Me.LblPstNo.Size = New System.Drawing.Size(148, 18)
        Me.LblPstNo.TabIndex = 158
        Me.LblPstNo.Text = "PST #:"
        Me.LblPstNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDecal
        '
        Me.TxtDecal.BackColor = System.Drawing.Color.White
        Me.TxtDecal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDecal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDecal.Location = New System.Drawing.Point(478, 344)
        Me.TxtDecal.MaxLength = 15
        Me.TxtDecal.Name = "TxtDecal"
        Me.TxtDecal.Size = New System.Drawing.Size(146, 21)
        Me.TxtDecal.TabIndex = 27
        Me.TxtDecal.Tag = "DECAL"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(351, 344)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(126, 18)
        Me.Label19.TabIndex = 156
        Me.Label19.Text = "MVI Decal Number:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtComp2
        '
        Me.TxtComp2.BackColor = System.Drawing.Color.White
        Me.TxtComp2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtComp2.Location = New System.Drawing.Point(152, 103)
        Me.TxtComp2.MaxLength = 50
        Me.TxtComp2.Name = "TxtComp2"
        Me.TxtComp2.Size = New System.Drawing.Size(491, 21)
        Me.TxtComp2.TabIndex = 3
        Me.TxtComp2.Tag = "COMP2"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(25, 103)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(126, 18)
        Me.Label16.TabIndex = 152
        Me.Label16.Text = "Name Line 2:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbPhone
        '
        Me.TdbPhone.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.EmptyAsNull = False
        Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbPhone.EmptyAsNull = True
        Me.TdbPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbPhone.Label = Me.LblPhone
        Me.TdbPhone.Location = New System.Drawing.Point(152, 53)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(146, 19)
        Me.TdbPhone.TabIndex = 0
        Me.TdbPhone.Tag = "PHONE"
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhone.Location = New System.Drawing.Point(25, 53)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(126, 18)
        Me.LblPhone.TabIndex = 131
        Me.LblPhone.Text = "Telephone #:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(343, 743)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 49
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
        Me.BtnCancel.Location = New System.Drawing.Point(513, 743)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 50
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 735)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(935, 2)
        Me.GroupBox1.TabIndex = 135
        Me.GroupBox1.TabStop = False
        '
        'TxtPlateNo
        '
        Me.TxtPlateNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtPlateNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPlateNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPlateNo.Location = New System.Drawing.Point(152, 276)
        Me.TxtPlateNo.MaxLength = 15
        Me.TxtPlateNo.Name = "TxtPlateNo"
        Me.TxtPlateNo.Size = New System.Drawing.Size(146, 21)
        Me.TxtPlateNo.TabIndex = 15
        Me.TxtPlateNo.Tag = "MAKE"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(25, 276)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(126, 18)
        Me.Label11.TabIndex = 134
        Me.Label11.Text = "Plate Number:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtContact
        '
        Me.TxtContact.BackColor = System.Drawing.Color.White
        Me.TxtContact.Enabled = False
        Me.TxtContact.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtContact.Location = New System.Drawing.Point(513, 172)
        Me.TxtContact.MaxLength = 30
        Me.TxtContact.Name = "TxtContact"
        Me.TxtContact.Size = New System.Drawing.Size(297, 21)
        Me.TxtContact.TabIndex = 9
        Me.TxtContact.Tag = "CONTACT"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(387, 172)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(125, 18)
        Me.Label10.TabIndex = 133
        Me.Label10.Text = "Contact:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPostalCode
        '
        Me.TxtPostalCode.BackColor = System.Drawing.Color.White
        Me.TxtPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPostalCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPostalCode.Location = New System.Drawing.Point(769, 149)
        Me.TxtPostalCode.MaxLength = 11
        Me.TxtPostalCode.Name = "TxtPostalCode"
        Me.TxtPostalCode.Size = New System.Drawing.Size(132, 21)
        Me.TxtPostalCode.TabIndex = 8
        Me.TxtPostalCode.Tag = "POSTALCODE"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(644, 149)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(124, 18)
        Me.Label7.TabIndex = 124
        Me.Label7.Text = "Postal /Zip Code:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtProvince
        '
        Me.TxtProvince.BackColor = System.Drawing.Color.White
        Me.TxtProvince.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProvince.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProvince.Location = New System.Drawing.Point(769, 126)
        Me.TxtProvince.MaxLength = 2
        Me.TxtProvince.Name = "TxtProvince"
        Me.TxtProvince.Size = New System.Drawing.Size(43, 21)
        Me.TxtProvince.TabIndex = 7
        Me.TxtProvince.Tag = "PROVINCE"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(644, 126)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 18)
        Me.Label6.TabIndex = 130
        Me.Label6.Text = "Province / State:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCity
        '
        Me.TxtCity.BackColor = System.Drawing.Color.White
        Me.TxtCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCity.Location = New System.Drawing.Point(152, 172)
        Me.TxtCity.MaxLength = 25
        Me.TxtCity.Name = "TxtCity"
        Me.TxtCity.Size = New System.Drawing.Size(234, 21)
        Me.TxtCity.TabIndex = 6
        Me.TxtCity.Tag = "CITY"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(25, 172)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 18)
        Me.Label5.TabIndex = 129
        Me.Label5.Text = "City:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtAddr2
        '
        Me.TxtAddr2.BackColor = System.Drawing.Color.White
        Me.TxtAddr2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddr2.Location = New System.Drawing.Point(152, 149)
        Me.TxtAddr2.MaxLength = 40
        Me.TxtAddr2.Name = "TxtAddr2"
        Me.TxtAddr2.Size = New System.Drawing.Size(366, 21)
        Me.TxtAddr2.TabIndex = 5
        Me.TxtAddr2.Tag = "ADDR2"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(25, 149)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 18)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "Address Line 2:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtAddr1
        '
        Me.TxtAddr1.BackColor = System.Drawing.Color.White
        Me.TxtAddr1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddr1.Location = New System.Drawing.Point(152, 126)
        Me.TxtAddr1.MaxLength = 40
        Me.TxtAddr1.Name = "TxtAddr1"
        Me.TxtAddr1.Size = New System.Drawing.Size(366, 21)
        Me.TxtAddr1.TabIndex = 4
        Me.TxtAddr1.Tag = "ADDR1"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(25, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 18)
        Me.Label3.TabIndex = 127
        Me.Label3.Text = "Address Line 1:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCompany
        '
        Me.TxtCompany.BackColor = System.Drawing.Color.White
        Me.TxtCompany.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCompany.Location = New System.Drawing.Point(152, 80)
        Me.TxtCompany.MaxLength = 50
        Me.TxtCompany.Name = "TxtCompany"
        Me.TxtCompany.Size = New System.Drawing.Size(491, 21)
        Me.TxtCompany.TabIndex = 2
        Me.TxtCompany.Tag = "COMPANY"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(25, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 18)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Customer Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCust_Id
        '
        Me.TxtCust_Id.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCust_Id.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCust_Id.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCust_Id.Location = New System.Drawing.Point(513, 53)
        Me.TxtCust_Id.MaxLength = 20
        Me.TxtCust_Id.Name = "TxtCust_Id"
        Me.TxtCust_Id.Size = New System.Drawing.Size(200, 21)
        Me.TxtCust_Id.TabIndex = 1
        Me.TxtCust_Id.Tag = "CUST_ID"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(360, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 18)
        Me.Label1.TabIndex = 125
        Me.Label1.Text = "Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtModel
        '
        Me.TxtModel.BackColor = System.Drawing.Color.White
        Me.TxtModel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtModel.Location = New System.Drawing.Point(478, 298)
        Me.TxtModel.MaxLength = 20
        Me.TxtModel.Name = "TxtModel"
        Me.TxtModel.Size = New System.Drawing.Size(254, 21)
        Me.TxtModel.TabIndex = 25
        Me.TxtModel.Tag = "MODEL"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(351, 298)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(126, 18)
        Me.Label27.TabIndex = 275
        Me.Label27.Text = "Model:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFleet
        '
        Me.LblFleet.BackColor = System.Drawing.Color.Silver
        Me.LblFleet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFleet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFleet.ForeColor = System.Drawing.Color.Navy
        Me.LblFleet.Location = New System.Drawing.Point(749, 278)
        Me.LblFleet.Name = "LblFleet"
        Me.LblFleet.Size = New System.Drawing.Size(152, 19)
        Me.LblFleet.TabIndex = 277
        Me.LblFleet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtEngineSerial
        '
        Me.TxtEngineSerial.BackColor = System.Drawing.Color.White
        Me.TxtEngineSerial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEngineSerial.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEngineSerial.Location = New System.Drawing.Point(152, 393)
        Me.TxtEngineSerial.MaxLength = 20
        Me.TxtEngineSerial.Name = "TxtEngineSerial"
        Me.TxtEngineSerial.Size = New System.Drawing.Size(244, 21)
        Me.TxtEngineSerial.TabIndex = 20
        Me.TxtEngineSerial.Tag = "ENGINESERIAL"
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(25, 393)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(126, 18)
        Me.Label28.TabIndex = 335
        Me.Label28.Text = "Engine Serial #:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtBodyStyle
        '
        Me.TxtBodyStyle.BackColor = System.Drawing.Color.White
        Me.TxtBodyStyle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBodyStyle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBodyStyle.Location = New System.Drawing.Point(152, 420)
        Me.TxtBodyStyle.MaxLength = 20
        Me.TxtBodyStyle.Name = "TxtBodyStyle"
        Me.TxtBodyStyle.Size = New System.Drawing.Size(244, 21)
        Me.TxtBodyStyle.TabIndex = 21
        Me.TxtBodyStyle.Tag = "BODYSTYLE"
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(25, 420)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(126, 18)
        Me.Label29.TabIndex = 337
        Me.Label29.Text = "Body Style:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRemarks
        '
        Me.TxtRemarks.BackColor = System.Drawing.Color.White
        Me.TxtRemarks.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRemarks.Location = New System.Drawing.Point(152, 654)
        Me.TxtRemarks.MaxLength = 60
        Me.TxtRemarks.Name = "TxtRemarks"
        Me.TxtRemarks.Size = New System.Drawing.Size(556, 21)
        Me.TxtRemarks.TabIndex = 45
        Me.TxtRemarks.Tag = "REMARKS"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label25.Location = New System.Drawing.Point(25, 654)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(126, 18)
        Me.Label25.TabIndex = 339
        Me.Label25.Text = "Remarks:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblStart
        '
        Me.LblStart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblStart.Location = New System.Drawing.Point(0, 629)
        Me.LblStart.Name = "LblStart"
        Me.LblStart.Size = New System.Drawing.Size(151, 18)
        Me.LblStart.TabIndex = 342
        Me.LblStart.Text = "Pick-Up Date & Time:"
        Me.LblStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblStart.UseMnemonic = False
        '
        'C1DPickupDate
        '
        Me.C1DPickupDate.BackColor = System.Drawing.Color.White
        Me.C1DPickupDate.Calendar.DayNameLength = 1
        Me.C1DPickupDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DPickupDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DPickupDate.EmptyAsNull = True
        Me.C1DPickupDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DPickupDate.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDateShortTime
        Me.C1DPickupDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DPickupDate.Location = New System.Drawing.Point(152, 629)
        Me.C1DPickupDate.Name = "C1DPickupDate"
        Me.C1DPickupDate.Size = New System.Drawing.Size(193, 19)
        Me.C1DPickupDate.TabIndex = 43
        Me.C1DPickupDate.Tag = "PICKUPDATE"
        '
        'LblBal
        '
        Me.LblBal.BackColor = System.Drawing.Color.LightGray
        Me.LblBal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblBal.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblBal.Location = New System.Drawing.Point(661, 81)
        Me.LblBal.Name = "LblBal"
        Me.LblBal.Size = New System.Drawing.Size(268, 20)
        Me.LblBal.TabIndex = 343
        Me.LblBal.Text = "Total Outstanding:"
        Me.LblBal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblBal.Visible = False
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(350, 629)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(134, 18)
        Me.Label30.TabIndex = 345
        Me.Label30.Text = "Customer Reference:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCustRef
        '
        Me.TxtCustRef.BackColor = System.Drawing.Color.White
        Me.TxtCustRef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCustRef.Location = New System.Drawing.Point(485, 629)
        Me.TxtCustRef.MaxLength = 20
        Me.TxtCustRef.Name = "TxtCustRef"
        Me.TxtCustRef.Size = New System.Drawing.Size(240, 21)
        Me.TxtCustRef.TabIndex = 44
        Me.TxtCustRef.Tag = "CUSTREF"
        '
        'C1CGLCode
        '
        Me.C1CGLCode.Caption = ""
        Me.C1CGLCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.C1CGLCode.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.C1CGLCode.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.C1CGLCode.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.C1CGLCode.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1CGLCode.Images.Add(CType(resources.GetObject("C1CGLCode.Images"), System.Drawing.Image))
        Me.C1CGLCode.Location = New System.Drawing.Point(152, 239)
        Me.C1CGLCode.MatchEntryTimeout = CType(2000, Long)
        Me.C1CGLCode.MaxDropDownItems = CType(5, Short)
        Me.C1CGLCode.MaxLength = 32767
        Me.C1CGLCode.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1CGLCode.Name = "C1CGLCode"
        Me.C1CGLCode.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1CGLCode.Size = New System.Drawing.Size(269, 21)
        Me.C1CGLCode.TabIndex = 14
        Me.C1CGLCode.PropBag = resources.GetString("C1CGLCode.PropBag")
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label31.Location = New System.Drawing.Point(39, 239)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(112, 18)
        Me.Label31.TabIndex = 347
        Me.Label31.Text = "GL Code:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(0, 602)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(151, 18)
        Me.Label38.TabIndex = 353
        Me.Label38.Text = "Cost Center:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCostCenter
        '
        Me.TxtCostCenter.BackColor = System.Drawing.Color.White
        Me.TxtCostCenter.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCostCenter.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCostCenter.Location = New System.Drawing.Point(152, 602)
        Me.TxtCostCenter.MaxLength = 10
        Me.TxtCostCenter.Name = "TxtCostCenter"
        Me.TxtCostCenter.Size = New System.Drawing.Size(120, 21)
        Me.TxtCostCenter.TabIndex = 42
        Me.TxtCostCenter.Tag = "COSTCENTER"
        '
        'C1CMake
        '
        Me.C1CMake.Caption = ""
        Me.C1CMake.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.C1CMake.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.C1CMake.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.C1CMake.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.C1CMake.EditorFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1CMake.Images.Add(CType(resources.GetObject("C1CMake.Images"), System.Drawing.Image))
        Me.C1CMake.Location = New System.Drawing.Point(478, 274)
        Me.C1CMake.MatchEntryTimeout = CType(2000, Long)
        Me.C1CMake.MaxDropDownItems = CType(5, Short)
        Me.C1CMake.MaxLength = 32767
        Me.C1CMake.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1CMake.Name = "C1CMake"
        Me.C1CMake.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1CMake.Size = New System.Drawing.Size(202, 22)
        Me.C1CMake.TabIndex = 24
        Me.C1CMake.PropBag = resources.GetString("C1CMake.PropBag")
        '
        'BtnMake
        '
        Me.BtnMake.AccessibleDescription = ""
        Me.BtnMake.AccessibleName = ""
        Me.BtnMake.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnMake.Image = CType(resources.GetObject("BtnMake.Image"), System.Drawing.Image)
        Me.BtnMake.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnMake.Location = New System.Drawing.Point(686, 274)
        Me.BtnMake.Name = "BtnMake"
        Me.BtnMake.Size = New System.Drawing.Size(28, 22)
        Me.BtnMake.TabIndex = 450
        Me.BtnMake.UseVisualStyleBackColor = False
        '
        'C1CAssignedUser
        '
        Me.C1CAssignedUser.Caption = ""
        Me.C1CAssignedUser.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.C1CAssignedUser.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.C1CAssignedUser.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.C1CAssignedUser.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.C1CAssignedUser.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1CAssignedUser.Images.Add(CType(resources.GetObject("C1CAssignedUser.Images"), System.Drawing.Image))
        Me.C1CAssignedUser.Location = New System.Drawing.Point(152, 708)
        Me.C1CAssignedUser.MatchEntryTimeout = CType(2000, Long)
        Me.C1CAssignedUser.MaxDropDownItems = CType(5, Short)
        Me.C1CAssignedUser.MaxLength = 32767
        Me.C1CAssignedUser.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1CAssignedUser.Name = "C1CAssignedUser"
        Me.C1CAssignedUser.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1CAssignedUser.Size = New System.Drawing.Size(269, 21)
        Me.C1CAssignedUser.TabIndex = 47
        Me.C1CAssignedUser.PropBag = resources.GetString("C1CAssignedUser.PropBag")
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label32.Location = New System.Drawing.Point(39, 708)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(112, 18)
        Me.Label32.TabIndex = 468
        Me.Label32.Text = "Work Order By:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DInspection_Date
        '
        Me.C1DInspection_Date.BackColor = System.Drawing.Color.White
        Me.C1DInspection_Date.Calendar.DayNameLength = 1
        Me.C1DInspection_Date.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DInspection_Date.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DInspection_Date.EmptyAsNull = True
        Me.C1DInspection_Date.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DInspection_Date.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDate
        Me.C1DInspection_Date.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DInspection_Date.Location = New System.Drawing.Point(485, 575)
        Me.C1DInspection_Date.Name = "C1DInspection_Date"
        Me.C1DInspection_Date.Size = New System.Drawing.Size(143, 19)
        Me.C1DInspection_Date.TabIndex = 40
        Me.C1DInspection_Date.Tag = "INSPECTION_DATE"
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(364, 574)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(120, 18)
        Me.Label39.TabIndex = 456
        Me.Label39.Text = "Inspection Date:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtInspection_No
        '
        Me.TxtInspection_No.BackColor = System.Drawing.Color.White
        Me.TxtInspection_No.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtInspection_No.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtInspection_No.Location = New System.Drawing.Point(152, 575)
        Me.TxtInspection_No.MaxLength = 20
        Me.TxtInspection_No.Name = "TxtInspection_No"
        Me.TxtInspection_No.Size = New System.Drawing.Size(194, 21)
        Me.TxtInspection_No.TabIndex = 39
        Me.TxtInspection_No.Tag = "INSPECTION_NO"
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(25, 575)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(126, 18)
        Me.Label40.TabIndex = 455
        Me.Label40.Text = "Inspection Sticker #:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(25, 548)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(126, 18)
        Me.Label41.TabIndex = 466
        Me.Label41.Text = "Insurance Policy #:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtIns_Policy
        '
        Me.TxtIns_Policy.BackColor = System.Drawing.Color.White
        Me.TxtIns_Policy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtIns_Policy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIns_Policy.Location = New System.Drawing.Point(152, 548)
        Me.TxtIns_Policy.MaxLength = 15
        Me.TxtIns_Policy.Name = "TxtIns_Policy"
        Me.TxtIns_Policy.Size = New System.Drawing.Size(174, 21)
        Me.TxtIns_Policy.TabIndex = 36
        Me.TxtIns_Policy.Tag = "INS_POLICY"
        '
        'C1DIns_From
        '
        Me.C1DIns_From.BackColor = System.Drawing.Color.White
        Me.C1DIns_From.Calendar.DayNameLength = 1
        Me.C1DIns_From.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DIns_From.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DIns_From.EmptyAsNull = True
        Me.C1DIns_From.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DIns_From.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDate
        Me.C1DIns_From.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DIns_From.Location = New System.Drawing.Point(485, 548)
        Me.C1DIns_From.Name = "C1DIns_From"
        Me.C1DIns_From.Size = New System.Drawing.Size(143, 19)
        Me.C1DIns_From.TabIndex = 37
        Me.C1DIns_From.Tag = "INS_FROM"
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(340, 548)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(144, 18)
        Me.Label42.TabIndex = 465
        Me.Label42.Text = "Insurance From Date:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(632, 548)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(151, 18)
        Me.Label43.TabIndex = 464
        Me.Label43.Text = "Insurance Expiry Date:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DInsTo
        '
        Me.C1DInsTo.BackColor = System.Drawing.Color.White
        Me.C1DInsTo.Calendar.DayNameLength = 1
        Me.C1DInsTo.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DInsTo.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DInsTo.EmptyAsNull = True
        Me.C1DInsTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DInsTo.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDate
        Me.C1DInsTo.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DInsTo.Location = New System.Drawing.Point(784, 548)
        Me.C1DInsTo.Name = "C1DInsTo"
        Me.C1DInsTo.Size = New System.Drawing.Size(143, 19)
        Me.C1DInsTo.TabIndex = 38
        Me.C1DInsTo.Tag = "INSFROM"
        '
        'ChkInsInv
        '
        Me.ChkInsInv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkInsInv.Location = New System.Drawing.Point(485, 518)
        Me.ChkInsInv.Name = "ChkInsInv"
        Me.ChkInsInv.Size = New System.Drawing.Size(195, 19)
        Me.ChkInsInv.TabIndex = 35
        Me.ChkInsInv.Text = "Insurance Claim Work Order"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(0, 508)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(935, 2)
        Me.GroupBox5.TabIndex = 469
        Me.GroupBox5.TabStop = False
        '
        'TxtTransmissionType
        '
        Me.TxtTransmissionType.BackColor = System.Drawing.Color.White
        Me.TxtTransmissionType.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTransmissionType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTransmissionType.Location = New System.Drawing.Point(152, 474)
        Me.TxtTransmissionType.MaxLength = 20
        Me.TxtTransmissionType.Name = "TxtTransmissionType"
        Me.TxtTransmissionType.Size = New System.Drawing.Size(244, 21)
        Me.TxtTransmissionType.TabIndex = 23
        Me.TxtTransmissionType.Tag = "TRANSMISSION TYPE"
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(25, 475)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(126, 18)
        Me.Label33.TabIndex = 473
        Me.Label33.Text = "Transmission Type:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEngineType
        '
        Me.TxtEngineType.BackColor = System.Drawing.Color.White
        Me.TxtEngineType.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEngineType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEngineType.Location = New System.Drawing.Point(152, 447)
        Me.TxtEngineType.MaxLength = 20
        Me.TxtEngineType.Name = "TxtEngineType"
        Me.TxtEngineType.Size = New System.Drawing.Size(244, 21)
        Me.TxtEngineType.TabIndex = 22
        Me.TxtEngineType.Tag = "ENGINETYPE"
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(25, 448)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(126, 18)
        Me.Label34.TabIndex = 472
        Me.Label34.Text = "Engine Type:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtClaimNo
        '
        Me.TxtClaimNo.BackColor = System.Drawing.Color.White
        Me.TxtClaimNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtClaimNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtClaimNo.Location = New System.Drawing.Point(784, 574)
        Me.TxtClaimNo.MaxLength = 15
        Me.TxtClaimNo.Name = "TxtClaimNo"
        Me.TxtClaimNo.Size = New System.Drawing.Size(144, 21)
        Me.TxtClaimNo.TabIndex = 41
        Me.TxtClaimNo.Tag = "CLAIMNO"
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(628, 574)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(156, 18)
        Me.Label45.TabIndex = 475
        Me.Label45.Text = "Insurance Claim Number:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(598, 707)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(134, 18)
        Me.Label35.TabIndex = 477
        Me.Label35.Text = "Manual W/O Number:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUserWO
        '
        Me.TxtUserWO.BackColor = System.Drawing.Color.White
        Me.TxtUserWO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUserWO.Location = New System.Drawing.Point(733, 707)
        Me.TxtUserWO.MaxLength = 15
        Me.TxtUserWO.Name = "TxtUserWO"
        Me.TxtUserWO.Size = New System.Drawing.Size(190, 21)
        Me.TxtUserWO.TabIndex = 48
        Me.TxtUserWO.Tag = "USERWO"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'EditWD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(935, 779)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.TxtUserWO)
        Me.Controls.Add(Me.TxtClaimNo)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.TxtTransmissionType)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.TxtEngineType)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.C1CAssignedUser)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.TxtIns_Policy)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.C1DIns_From)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.C1DInsTo)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.C1DInspection_Date)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.TxtInspection_No)
        Me.Controls.Add(Me.BtnMake)
        Me.Controls.Add(Me.C1CMake)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.TxtCostCenter)
        Me.Controls.Add(Me.C1CGLCode)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.TxtCustRef)
        Me.Controls.Add(Me.LblBal)
        Me.Controls.Add(Me.C1DPickupDate)
        Me.Controls.Add(Me.LblStart)
        Me.Controls.Add(Me.ChkInsInv)
        Me.Controls.Add(Me.TxtRemarks)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.TxtBodyStyle)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.TxtEngineSerial)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.LblFleet)
        Me.Controls.Add(Me.TxtModel)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TxtMech)
        Me.Controls.Add(Me.LblOrderNum)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CmbKmMp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtPoNum)
        Me.Controls.Add(Me.TxtCust_Id)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.TxtCompany)
        Me.Controls.Add(Me.C1NMileage)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtSixId)
        Me.Controls.Add(Me.TxtAddr1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtRegNo)
        Me.Controls.Add(Me.TxtAddr2)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.C1DMVDate)
        Me.Controls.Add(Me.TxtCity)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtVeh_Id)
        Me.Controls.Add(Me.TxtProvince)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtPostalCode)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtContact)
        Me.Controls.Add(Me.C1NHours)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.C1NYear)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.ChkSupYn)
        Me.Controls.Add(Me.TxtComp2)
        Me.Controls.Add(Me.ChkChgPst)
        Me.Controls.Add(Me.LblInvoice)
        Me.Controls.Add(Me.ChkAcct)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.C1DOrdDate)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.TxtPlateNo)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtUnitNo)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.TxtPstNo)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.LblPstNo)
        Me.Controls.Add(Me.TxtDecal)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditWD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Work Order Header"
        CType(Me.C1NMileage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DMVDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DOrdDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DPickupDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CGLCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CMake, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CAssignedUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DInspection_Date, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DIns_From, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DInsTo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
