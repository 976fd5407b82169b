Partial Class DCInvDet
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DCInvDet))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Label40 = New System.Windows.Forms.Label
        Me.LblConf = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.LblBodyStyle = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.LblEngineSerial = New System.Windows.Forms.Label
        Me.LblFleet = New System.Windows.Forms.Label
        Me.LblWarrantyDate = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.LblModel = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.LblSixId = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LblServiceDue = New System.Windows.Forms.Label
        Me.LblHoursDue = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.LblDueDate = New System.Windows.Forms.Label
        Me.LblKmMpDue = New System.Windows.Forms.Label
        Me.LblAmt_Paid = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.LblMileageDue = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LblInterest = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.LblOtherTax2Text = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LblOtherTax2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LblOtherTax1Text = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.LblOtherTax1 = New System.Windows.Forms.Label
        Me.LblPstText = New System.Windows.Forms.Label
        Me.LblOrderNum = New System.Windows.Forms.Label
        Me.LblPst = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LblGstText = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.LblGst = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.LblSubTot = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.LblDisCount = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblSupplies = New System.Windows.Forms.Label
        Me.lblLabourCap = New System.Windows.Forms.Label
        Me.LblLabour = New System.Windows.Forms.Label
        Me.lblPhoneCap = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblFaxCap = New System.Windows.Forms.Label
        Me.LblInvDate = New System.Windows.Forms.Label
        Me.LblParts = New System.Windows.Forms.Label
        Me.LblInvoice = New System.Windows.Forms.Label
        Me.LblOutStand = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.LblTotal = New System.Windows.Forms.Label
        Me.LblCust_Id = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.LblContact = New System.Windows.Forms.Label
        Me.LblCompany = New System.Windows.Forms.Label
        Me.LblAddr1 = New System.Windows.Forms.Label
        Me.LblAddr2 = New System.Windows.Forms.Label
        Me.LblCity = New System.Windows.Forms.Label
        Me.LblProvince = New System.Windows.Forms.Label
        Me.LblPhone = New System.Windows.Forms.Label
        Me.LblPostalCode = New System.Windows.Forms.Label
        Me.LblFax = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.LblCellNo = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.LblPlateNo = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.LblUnitNo = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.LblDecal = New System.Windows.Forms.Label
        Me.LblMVDate = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.LblYear = New System.Windows.Forms.Label
        Me.LblPstNo = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.LblPstNoText = New System.Windows.Forms.Label
        Me.LblMake = New System.Windows.Forms.Label
        Me.LblHours = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.LblVeh_Id = New System.Windows.Forms.Label
        Me.LblKmMp = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.LblMileage = New System.Windows.Forms.Label
        Me.LblRegNo = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.LblPoNum = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.LblCredit = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.LblDebit = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.TxtNotes = New System.Windows.Forms.TextBox
        Me.BtnSave = New System.Windows.Forms.Button
        Me.Label31 = New System.Windows.Forms.Label
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.C1NTotAdj = New C1.Win.C1Input.C1NumericEdit
        Me.C1NPstAdj = New C1.Win.C1Input.C1NumericEdit
        Me.C1NGstAdj = New C1.Win.C1Input.C1NumericEdit
        Me.Label42 = New System.Windows.Forms.Label
        Me.LblGSTADJ = New System.Windows.Forms.Label
        Me.C1NPartsAdj = New C1.Win.C1Input.C1NumericEdit
        Me.C1DTransDate = New C1.Win.C1Input.C1DateEdit
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.LblPstAdj = New System.Windows.Forms.Label
        Me.C1NLabourAdj = New C1.Win.C1Input.C1NumericEdit
        Me.lblLabourAdjCap = New System.Windows.Forms.Label
        Me.C1NSuppliesAdj = New C1.Win.C1Input.C1NumericEdit
        Me.Label48 = New System.Windows.Forms.Label
        Me.C1NOTax1Adj = New C1.Win.C1Input.C1NumericEdit
        Me.LblOTax1Adj = New System.Windows.Forms.Label
        Me.C1NOTax2Adj = New C1.Win.C1Input.C1NumericEdit
        Me.LblOTax2Adj = New System.Windows.Forms.Label
        Me.LblOtherTax3Text = New System.Windows.Forms.Label
        Me.LblOtherTax3 = New System.Windows.Forms.Label
        Me.LblOtherTax4Text = New System.Windows.Forms.Label
        Me.LblOtherTax4 = New System.Windows.Forms.Label
        Me.C1NOTax3Adj = New C1.Win.C1Input.C1NumericEdit
        Me.LblOTax3Adj = New System.Windows.Forms.Label
        Me.C1NOTax4Adj = New C1.Win.C1Input.C1NumericEdit
        Me.LblOTax4Adj = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.LblLevy = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.LblServiceCall = New System.Windows.Forms.Label
        Me.C1NServiceCallAdj = New C1.Win.C1Input.C1NumericEdit
        Me.Label43 = New System.Windows.Forms.Label
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTotAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPstAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NGstAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPartsAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DTransDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLabourAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSuppliesAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOTax1Adj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOTax2Adj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOTax3Adj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOTax4Adj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NServiceCallAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(289, 307)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(137, 18)
        Me.Label40.TabIndex = 398
        Me.Label40.Text = "Decal Confirmation #:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblConf
        '
        Me.LblConf.BackColor = System.Drawing.Color.White
        Me.LblConf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblConf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblConf.ForeColor = System.Drawing.Color.Black
        Me.LblConf.Location = New System.Drawing.Point(427, 307)
        Me.LblConf.Name = "LblConf"
        Me.LblConf.Size = New System.Drawing.Size(227, 18)
        Me.LblConf.TabIndex = 399
        Me.LblConf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(351, 238)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(75, 19)
        Me.Label39.TabIndex = 396
        Me.Label39.Text = "Body Style:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblBodyStyle
        '
        Me.LblBodyStyle.BackColor = System.Drawing.Color.White
        Me.LblBodyStyle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblBodyStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBodyStyle.ForeColor = System.Drawing.Color.Black
        Me.LblBodyStyle.Location = New System.Drawing.Point(427, 238)
        Me.LblBodyStyle.Name = "LblBodyStyle"
        Me.LblBodyStyle.Size = New System.Drawing.Size(258, 19)
        Me.LblBodyStyle.TabIndex = 397
        Me.LblBodyStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblBodyStyle.UseMnemonic = False
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(322, 332)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(104, 20)
        Me.Label37.TabIndex = 394
        Me.Label37.Text = "Engine Serial #:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblEngineSerial
        '
        Me.LblEngineSerial.BackColor = System.Drawing.Color.White
        Me.LblEngineSerial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEngineSerial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEngineSerial.ForeColor = System.Drawing.Color.Black
        Me.LblEngineSerial.Location = New System.Drawing.Point(427, 332)
        Me.LblEngineSerial.Name = "LblEngineSerial"
        Me.LblEngineSerial.Size = New System.Drawing.Size(227, 20)
        Me.LblEngineSerial.TabIndex = 395
        Me.LblEngineSerial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblEngineSerial.UseMnemonic = False
        '
        'LblFleet
        '
        Me.LblFleet.BackColor = System.Drawing.Color.Silver
        Me.LblFleet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFleet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFleet.ForeColor = System.Drawing.Color.Navy
        Me.LblFleet.Location = New System.Drawing.Point(502, 98)
        Me.LblFleet.Name = "LblFleet"
        Me.LblFleet.Size = New System.Drawing.Size(152, 19)
        Me.LblFleet.TabIndex = 393
        Me.LblFleet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblWarrantyDate
        '
        Me.LblWarrantyDate.BackColor = System.Drawing.Color.White
        Me.LblWarrantyDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblWarrantyDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblWarrantyDate.ForeColor = System.Drawing.Color.Black
        Me.LblWarrantyDate.Location = New System.Drawing.Point(833, 332)
        Me.LblWarrantyDate.Name = "LblWarrantyDate"
        Me.LblWarrantyDate.Size = New System.Drawing.Size(122, 18)
        Me.LblWarrantyDate.TabIndex = 392
        Me.LblWarrantyDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(677, 332)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(152, 18)
        Me.Label38.TabIndex = 391
        Me.Label38.Text = "Warranty Expiry Date:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Gray
        Me.GroupBox6.Location = New System.Drawing.Point(164, 506)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(143, 3)
        Me.GroupBox6.TabIndex = 390
        Me.GroupBox6.TabStop = False
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(322, 216)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(104, 19)
        Me.Label35.TabIndex = 388
        Me.Label35.Text = "Model:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblModel
        '
        Me.LblModel.BackColor = System.Drawing.Color.White
        Me.LblModel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblModel.ForeColor = System.Drawing.Color.Black
        Me.LblModel.Location = New System.Drawing.Point(427, 216)
        Me.LblModel.Name = "LblModel"
        Me.LblModel.Size = New System.Drawing.Size(258, 19)
        Me.LblModel.TabIndex = 389
        Me.LblModel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblModel.UseMnemonic = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(-1, 283)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(118, 18)
        Me.Label13.TabIndex = 386
        Me.Label13.Text = "Last 6/8 Digits of VIN:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSixId
        '
        Me.LblSixId.BackColor = System.Drawing.Color.White
        Me.LblSixId.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSixId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSixId.ForeColor = System.Drawing.Color.Black
        Me.LblSixId.Location = New System.Drawing.Point(118, 283)
        Me.LblSixId.Name = "LblSixId"
        Me.LblSixId.Size = New System.Drawing.Size(107, 18)
        Me.LblSixId.TabIndex = 387
        Me.LblSixId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblSixId.UseMnemonic = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(0, 188)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1054, 2)
        Me.GroupBox5.TabIndex = 385
        Me.GroupBox5.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 360)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1054, 2)
        Me.GroupBox3.TabIndex = 347
        Me.GroupBox3.TabStop = False
        '
        'LblServiceDue
        '
        Me.LblServiceDue.BackColor = System.Drawing.Color.White
        Me.LblServiceDue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblServiceDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblServiceDue.ForeColor = System.Drawing.Color.Black
        Me.LblServiceDue.Location = New System.Drawing.Point(833, 240)
        Me.LblServiceDue.Name = "LblServiceDue"
        Me.LblServiceDue.Size = New System.Drawing.Size(117, 18)
        Me.LblServiceDue.TabIndex = 379
        Me.LblServiceDue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblHoursDue
        '
        Me.LblHoursDue.BackColor = System.Drawing.Color.White
        Me.LblHoursDue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblHoursDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHoursDue.ForeColor = System.Drawing.Color.Black
        Me.LblHoursDue.Location = New System.Drawing.Point(943, 262)
        Me.LblHoursDue.Name = "LblHoursDue"
        Me.LblHoursDue.Size = New System.Drawing.Size(78, 18)
        Me.LblHoursDue.TabIndex = 384
        Me.LblHoursDue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(684, 240)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(148, 18)
        Me.Label34.TabIndex = 378
        Me.Label34.Text = "Next Service Date:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDueDate
        '
        Me.LblDueDate.BackColor = System.Drawing.Color.LightGray
        Me.LblDueDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDueDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDueDate.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblDueDate.Location = New System.Drawing.Point(679, 9)
        Me.LblDueDate.Name = "LblDueDate"
        Me.LblDueDate.Size = New System.Drawing.Size(288, 19)
        Me.LblDueDate.TabIndex = 383
        Me.LblDueDate.Text = "Due Date:"
        Me.LblDueDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblKmMpDue
        '
        Me.LblKmMpDue.BackColor = System.Drawing.Color.White
        Me.LblKmMpDue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKmMpDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblKmMpDue.ForeColor = System.Drawing.Color.Black
        Me.LblKmMpDue.Location = New System.Drawing.Point(943, 217)
        Me.LblKmMpDue.Name = "LblKmMpDue"
        Me.LblKmMpDue.Size = New System.Drawing.Size(40, 18)
        Me.LblKmMpDue.TabIndex = 382
        Me.LblKmMpDue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblAmt_Paid
        '
        Me.LblAmt_Paid.BackColor = System.Drawing.Color.PowderBlue
        Me.LblAmt_Paid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblAmt_Paid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAmt_Paid.ForeColor = System.Drawing.Color.Black
        Me.LblAmt_Paid.Location = New System.Drawing.Point(833, 443)
        Me.LblAmt_Paid.Name = "LblAmt_Paid"
        Me.LblAmt_Paid.Size = New System.Drawing.Size(150, 18)
        Me.LblAmt_Paid.TabIndex = 369
        Me.LblAmt_Paid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(659, 443)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(173, 18)
        Me.Label32.TabIndex = 368
        Me.Label32.Text = "Amount Paid:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblMileageDue
        '
        Me.LblMileageDue.BackColor = System.Drawing.Color.White
        Me.LblMileageDue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMileageDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMileageDue.ForeColor = System.Drawing.Color.Black
        Me.LblMileageDue.Location = New System.Drawing.Point(833, 217)
        Me.LblMileageDue.Name = "LblMileageDue"
        Me.LblMileageDue.Size = New System.Drawing.Size(101, 18)
        Me.LblMileageDue.TabIndex = 381
        Me.LblMileageDue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(372, 510)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 18)
        Me.Label8.TabIndex = 367
        Me.Label8.Text = "Overdue Interest:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 18)
        Me.Label1.TabIndex = 289
        Me.Label1.Text = "Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblInterest
        '
        Me.LblInterest.BackColor = System.Drawing.Color.White
        Me.LblInterest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInterest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInterest.ForeColor = System.Drawing.Color.Black
        Me.LblInterest.Location = New System.Drawing.Point(513, 510)
        Me.LblInterest.Name = "LblInterest"
        Me.LblInterest.Size = New System.Drawing.Size(117, 18)
        Me.LblInterest.TabIndex = 366
        Me.LblInterest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(726, 217)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(106, 18)
        Me.Label36.TabIndex = 380
        Me.Label36.Text = "Service Due:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax2Text
        '
        Me.LblOtherTax2Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax2Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2Text.Location = New System.Drawing.Point(364, 433)
        Me.LblOtherTax2Text.Name = "LblOtherTax2Text"
        Me.LblOtherTax2Text.Size = New System.Drawing.Size(148, 18)
        Me.LblOtherTax2Text.TabIndex = 365
        Me.LblOtherTax2Text.Text = "Other Tax / Fees 2:"
        Me.LblOtherTax2Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 18)
        Me.Label2.TabIndex = 290
        Me.Label2.Text = "Customer Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax2
        '
        Me.LblOtherTax2.BackColor = System.Drawing.Color.White
        Me.LblOtherTax2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax2.Location = New System.Drawing.Point(513, 433)
        Me.LblOtherTax2.Name = "LblOtherTax2"
        Me.LblOtherTax2.Size = New System.Drawing.Size(117, 18)
        Me.LblOtherTax2.TabIndex = 364
        Me.LblOtherTax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 18)
        Me.Label3.TabIndex = 291
        Me.Label3.Text = "Address Line 1:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax1Text
        '
        Me.LblOtherTax1Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax1Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1Text.Location = New System.Drawing.Point(364, 410)
        Me.LblOtherTax1Text.Name = "LblOtherTax1Text"
        Me.LblOtherTax1Text.Size = New System.Drawing.Size(148, 18)
        Me.LblOtherTax1Text.TabIndex = 363
        Me.LblOtherTax1Text.Text = "Other Tax / Fees 1:"
        Me.LblOtherTax1Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 18)
        Me.Label4.TabIndex = 292
        Me.Label4.Text = "Address Line 2:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax1
        '
        Me.LblOtherTax1.BackColor = System.Drawing.Color.White
        Me.LblOtherTax1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax1.Location = New System.Drawing.Point(513, 410)
        Me.LblOtherTax1.Name = "LblOtherTax1"
        Me.LblOtherTax1.Size = New System.Drawing.Size(117, 18)
        Me.LblOtherTax1.TabIndex = 362
        Me.LblOtherTax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPstText
        '
        Me.LblPstText.BackColor = System.Drawing.Color.Transparent
        Me.LblPstText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstText.Location = New System.Drawing.Point(372, 387)
        Me.LblPstText.Name = "LblPstText"
        Me.LblPstText.Size = New System.Drawing.Size(140, 18)
        Me.LblPstText.TabIndex = 361
        Me.LblPstText.Text = "PST:"
        Me.LblPstText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOrderNum
        '
        Me.LblOrderNum.BackColor = System.Drawing.Color.White
        Me.LblOrderNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOrderNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOrderNum.ForeColor = System.Drawing.Color.Red
        Me.LblOrderNum.Location = New System.Drawing.Point(767, 162)
        Me.LblOrderNum.Name = "LblOrderNum"
        Me.LblOrderNum.Size = New System.Drawing.Size(142, 18)
        Me.LblOrderNum.TabIndex = 377
        Me.LblOrderNum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPst
        '
        Me.LblPst.BackColor = System.Drawing.Color.White
        Me.LblPst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPst.ForeColor = System.Drawing.Color.Black
        Me.LblPst.Location = New System.Drawing.Point(513, 387)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(117, 18)
        Me.LblPst.TabIndex = 360
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 18)
        Me.Label5.TabIndex = 293
        Me.Label5.Text = "City:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblGstText
        '
        Me.LblGstText.BackColor = System.Drawing.Color.Transparent
        Me.LblGstText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGstText.Location = New System.Drawing.Point(372, 365)
        Me.LblGstText.Name = "LblGstText"
        Me.LblGstText.Size = New System.Drawing.Size(140, 18)
        Me.LblGstText.TabIndex = 359
        Me.LblGstText.Text = "GST:"
        Me.LblGstText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(616, 162)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(150, 18)
        Me.Label33.TabIndex = 376
        Me.Label33.Text = "Work Order Number:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblGst
        '
        Me.LblGst.BackColor = System.Drawing.Color.White
        Me.LblGst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblGst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGst.ForeColor = System.Drawing.Color.Black
        Me.LblGst.Location = New System.Drawing.Point(513, 365)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(117, 18)
        Me.LblGst.TabIndex = 358
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 18)
        Me.Label6.TabIndex = 294
        Me.Label6.Text = "Province / State:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(12, 515)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(152, 18)
        Me.Label30.TabIndex = 357
        Me.Label30.Text = "Sub-Total:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSubTot
        '
        Me.LblSubTot.BackColor = System.Drawing.Color.White
        Me.LblSubTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSubTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSubTot.ForeColor = System.Drawing.Color.Black
        Me.LblSubTot.Location = New System.Drawing.Point(164, 515)
        Me.LblSubTot.Name = "LblSubTot"
        Me.LblSubTot.Size = New System.Drawing.Size(143, 18)
        Me.LblSubTot.TabIndex = 356
        Me.LblSubTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(296, 162)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 18)
        Me.Label7.TabIndex = 288
        Me.Label7.Text = "Postal /Zip Code:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(66, 512)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(242, 0)
        Me.GroupBox4.TabIndex = 355
        Me.GroupBox4.TabStop = False
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(12, 482)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(152, 18)
        Me.Label29.TabIndex = 354
        Me.Label29.Text = "- Discount $$:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(475, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 18)
        Me.Label10.TabIndex = 297
        Me.Label10.Text = "Contact:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDisCount
        '
        Me.LblDisCount.BackColor = System.Drawing.Color.White
        Me.LblDisCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDisCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDisCount.ForeColor = System.Drawing.Color.Red
        Me.LblDisCount.Location = New System.Drawing.Point(164, 482)
        Me.LblDisCount.Name = "LblDisCount"
        Me.LblDisCount.Size = New System.Drawing.Size(143, 18)
        Me.LblDisCount.TabIndex = 353
        Me.LblDisCount.Text = "0.00"
        Me.LblDisCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(12, 410)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(152, 18)
        Me.Label28.TabIndex = 352
        Me.Label28.Text = "Shop Supplies:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 35)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1054, 2)
        Me.GroupBox1.TabIndex = 298
        Me.GroupBox1.TabStop = False
        '
        'LblSupplies
        '
        Me.LblSupplies.BackColor = System.Drawing.Color.White
        Me.LblSupplies.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSupplies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSupplies.ForeColor = System.Drawing.Color.Black
        Me.LblSupplies.Location = New System.Drawing.Point(164, 410)
        Me.LblSupplies.Name = "LblSupplies"
        Me.LblSupplies.Size = New System.Drawing.Size(143, 18)
        Me.LblSupplies.TabIndex = 351
        Me.LblSupplies.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabourCap
        '
        Me.lblLabourCap.BackColor = System.Drawing.Color.Transparent
        Me.lblLabourCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabourCap.Location = New System.Drawing.Point(12, 387)
        Me.lblLabourCap.Name = "lblLabourCap"
        Me.lblLabourCap.Size = New System.Drawing.Size(152, 18)
        Me.lblLabourCap.TabIndex = 350
        Me.lblLabourCap.Text = "Labour:"
        Me.lblLabourCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLabour
        '
        Me.LblLabour.BackColor = System.Drawing.Color.White
        Me.LblLabour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLabour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLabour.ForeColor = System.Drawing.Color.Black
        Me.LblLabour.Location = New System.Drawing.Point(164, 387)
        Me.LblLabour.Name = "LblLabour"
        Me.LblLabour.Size = New System.Drawing.Size(143, 18)
        Me.LblLabour.TabIndex = 349
        Me.LblLabour.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPhoneCap
        '
        Me.lblPhoneCap.BackColor = System.Drawing.Color.Transparent
        Me.lblPhoneCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhoneCap.Location = New System.Drawing.Point(616, 72)
        Me.lblPhoneCap.Name = "lblPhoneCap"
        Me.lblPhoneCap.Size = New System.Drawing.Size(150, 18)
        Me.lblPhoneCap.TabIndex = 295
        Me.lblPhoneCap.Text = "Telephone #:"
        Me.lblPhoneCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 365)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(152, 18)
        Me.Label11.TabIndex = 348
        Me.Label11.Text = "Parts:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFaxCap
        '
        Me.lblFaxCap.BackColor = System.Drawing.Color.Transparent
        Me.lblFaxCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFaxCap.Location = New System.Drawing.Point(616, 117)
        Me.lblFaxCap.Name = "lblFaxCap"
        Me.lblFaxCap.Size = New System.Drawing.Size(150, 18)
        Me.lblFaxCap.TabIndex = 296
        Me.lblFaxCap.Text = "FAX #:"
        Me.lblFaxCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblInvDate
        '
        Me.LblInvDate.BackColor = System.Drawing.Color.LightGray
        Me.LblInvDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvDate.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblInvDate.Location = New System.Drawing.Point(89, 9)
        Me.LblInvDate.Name = "LblInvDate"
        Me.LblInvDate.Size = New System.Drawing.Size(288, 19)
        Me.LblInvDate.TabIndex = 301
        Me.LblInvDate.Text = "Invoice Date:"
        Me.LblInvDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblParts
        '
        Me.LblParts.BackColor = System.Drawing.Color.White
        Me.LblParts.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblParts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblParts.ForeColor = System.Drawing.Color.Black
        Me.LblParts.Location = New System.Drawing.Point(164, 365)
        Me.LblParts.Name = "LblParts"
        Me.LblParts.Size = New System.Drawing.Size(143, 18)
        Me.LblParts.TabIndex = 319
        Me.LblParts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblInvoice
        '
        Me.LblInvoice.BackColor = System.Drawing.Color.LightGray
        Me.LblInvoice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LblInvoice.Font = New System.Drawing.Font("Times New Roman", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvoice.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblInvoice.Location = New System.Drawing.Point(446, 5)
        Me.LblInvoice.Name = "LblInvoice"
        Me.LblInvoice.Size = New System.Drawing.Size(164, 24)
        Me.LblInvoice.TabIndex = 302
        Me.LblInvoice.Text = "Invoice Number"
        Me.LblInvoice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblOutStand
        '
        Me.LblOutStand.BackColor = System.Drawing.Color.PowderBlue
        Me.LblOutStand.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOutStand.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOutStand.ForeColor = System.Drawing.Color.Black
        Me.LblOutStand.Location = New System.Drawing.Point(833, 466)
        Me.LblOutStand.Name = "LblOutStand"
        Me.LblOutStand.Size = New System.Drawing.Size(150, 18)
        Me.LblOutStand.TabIndex = 318
        Me.LblOutStand.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Red
        Me.GroupBox2.Location = New System.Drawing.Point(-1, 193)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(969, 0)
        Me.GroupBox2.TabIndex = 303
        Me.GroupBox2.TabStop = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(659, 466)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(173, 18)
        Me.Label14.TabIndex = 317
        Me.Label14.Text = "Total Outstanding:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotal
        '
        Me.LblTotal.BackColor = System.Drawing.Color.PowderBlue
        Me.LblTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotal.ForeColor = System.Drawing.Color.Black
        Me.LblTotal.Location = New System.Drawing.Point(833, 376)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(150, 18)
        Me.LblTotal.TabIndex = 316
        Me.LblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCust_Id
        '
        Me.LblCust_Id.BackColor = System.Drawing.Color.White
        Me.LblCust_Id.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCust_Id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCust_Id.ForeColor = System.Drawing.Color.Black
        Me.LblCust_Id.Location = New System.Drawing.Point(118, 51)
        Me.LblCust_Id.Name = "LblCust_Id"
        Me.LblCust_Id.Size = New System.Drawing.Size(235, 18)
        Me.LblCust_Id.TabIndex = 305
        Me.LblCust_Id.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCust_Id.UseMnemonic = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(659, 376)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(173, 18)
        Me.Label9.TabIndex = 300
        Me.Label9.Text = "Invoice Total:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblContact
        '
        Me.LblContact.BackColor = System.Drawing.Color.White
        Me.LblContact.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblContact.ForeColor = System.Drawing.Color.Black
        Me.LblContact.Location = New System.Drawing.Point(583, 51)
        Me.LblContact.Name = "LblContact"
        Me.LblContact.Size = New System.Drawing.Size(334, 18)
        Me.LblContact.TabIndex = 306
        Me.LblContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblContact.UseMnemonic = False
        '
        'LblCompany
        '
        Me.LblCompany.BackColor = System.Drawing.Color.White
        Me.LblCompany.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCompany.ForeColor = System.Drawing.Color.Black
        Me.LblCompany.Location = New System.Drawing.Point(118, 72)
        Me.LblCompany.Name = "LblCompany"
        Me.LblCompany.Size = New System.Drawing.Size(483, 18)
        Me.LblCompany.TabIndex = 307
        Me.LblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCompany.UseMnemonic = False
        '
        'LblAddr1
        '
        Me.LblAddr1.BackColor = System.Drawing.Color.White
        Me.LblAddr1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblAddr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAddr1.ForeColor = System.Drawing.Color.Black
        Me.LblAddr1.Location = New System.Drawing.Point(118, 94)
        Me.LblAddr1.Name = "LblAddr1"
        Me.LblAddr1.Size = New System.Drawing.Size(368, 18)
        Me.LblAddr1.TabIndex = 308
        Me.LblAddr1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblAddr1.UseMnemonic = False
        '
        'LblAddr2
        '
        Me.LblAddr2.BackColor = System.Drawing.Color.White
        Me.LblAddr2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblAddr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAddr2.ForeColor = System.Drawing.Color.Black
        Me.LblAddr2.Location = New System.Drawing.Point(118, 117)
        Me.LblAddr2.Name = "LblAddr2"
        Me.LblAddr2.Size = New System.Drawing.Size(368, 18)
        Me.LblAddr2.TabIndex = 309
        Me.LblAddr2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblAddr2.UseMnemonic = False
        '
        'LblCity
        '
        Me.LblCity.BackColor = System.Drawing.Color.White
        Me.LblCity.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCity.ForeColor = System.Drawing.Color.Black
        Me.LblCity.Location = New System.Drawing.Point(118, 140)
        Me.LblCity.Name = "LblCity"
        Me.LblCity.Size = New System.Drawing.Size(260, 18)
        Me.LblCity.TabIndex = 310
        Me.LblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCity.UseMnemonic = False
        '
        'LblProvince
        '
        Me.LblProvince.BackColor = System.Drawing.Color.White
        Me.LblProvince.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblProvince.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblProvince.ForeColor = System.Drawing.Color.Black
        Me.LblProvince.Location = New System.Drawing.Point(118, 162)
        Me.LblProvince.Name = "LblProvince"
        Me.LblProvince.Size = New System.Drawing.Size(52, 18)
        Me.LblProvince.TabIndex = 311
        Me.LblProvince.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPhone
        '
        Me.LblPhone.BackColor = System.Drawing.Color.White
        Me.LblPhone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhone.ForeColor = System.Drawing.Color.Black
        Me.LblPhone.Location = New System.Drawing.Point(767, 72)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(125, 18)
        Me.LblPhone.TabIndex = 312
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPostalCode
        '
        Me.LblPostalCode.BackColor = System.Drawing.Color.White
        Me.LblPostalCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPostalCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPostalCode.ForeColor = System.Drawing.Color.Black
        Me.LblPostalCode.Location = New System.Drawing.Point(427, 162)
        Me.LblPostalCode.Name = "LblPostalCode"
        Me.LblPostalCode.Size = New System.Drawing.Size(132, 18)
        Me.LblPostalCode.TabIndex = 314
        Me.LblPostalCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblFax
        '
        Me.LblFax.BackColor = System.Drawing.Color.White
        Me.LblFax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFax.ForeColor = System.Drawing.Color.Black
        Me.LblFax.Location = New System.Drawing.Point(767, 117)
        Me.LblFax.Name = "LblFax"
        Me.LblFax.Size = New System.Drawing.Size(125, 18)
        Me.LblFax.TabIndex = 315
        Me.LblFax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(616, 94)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(150, 18)
        Me.Label17.TabIndex = 320
        Me.Label17.Text = "Cellular #:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCellNo
        '
        Me.LblCellNo.BackColor = System.Drawing.Color.White
        Me.LblCellNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCellNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCellNo.ForeColor = System.Drawing.Color.Black
        Me.LblCellNo.Location = New System.Drawing.Point(767, 94)
        Me.LblCellNo.Name = "LblCellNo"
        Me.LblCellNo.Size = New System.Drawing.Size(125, 18)
        Me.LblCellNo.TabIndex = 321
        Me.LblCellNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(13, 193)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(104, 19)
        Me.Label18.TabIndex = 322
        Me.Label18.Text = "Plate No.:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPlateNo
        '
        Me.LblPlateNo.BackColor = System.Drawing.Color.White
        Me.LblPlateNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPlateNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPlateNo.ForeColor = System.Drawing.Color.Black
        Me.LblPlateNo.Location = New System.Drawing.Point(118, 193)
        Me.LblPlateNo.Name = "LblPlateNo"
        Me.LblPlateNo.Size = New System.Drawing.Size(151, 19)
        Me.LblPlateNo.TabIndex = 323
        Me.LblPlateNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblPlateNo.UseMnemonic = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(13, 215)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(104, 20)
        Me.Label16.TabIndex = 324
        Me.Label16.Text = "Unit No.:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblUnitNo
        '
        Me.LblUnitNo.BackColor = System.Drawing.Color.White
        Me.LblUnitNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblUnitNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUnitNo.ForeColor = System.Drawing.Color.Black
        Me.LblUnitNo.Location = New System.Drawing.Point(118, 215)
        Me.LblUnitNo.Name = "LblUnitNo"
        Me.LblUnitNo.Size = New System.Drawing.Size(151, 20)
        Me.LblUnitNo.TabIndex = 325
        Me.LblUnitNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblUnitNo.UseMnemonic = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(322, 283)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 18)
        Me.Label19.TabIndex = 326
        Me.Label19.Text = "Decal No.:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDecal
        '
        Me.LblDecal.BackColor = System.Drawing.Color.White
        Me.LblDecal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDecal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDecal.ForeColor = System.Drawing.Color.Black
        Me.LblDecal.Location = New System.Drawing.Point(427, 283)
        Me.LblDecal.Name = "LblDecal"
        Me.LblDecal.Size = New System.Drawing.Size(151, 18)
        Me.LblDecal.TabIndex = 327
        Me.LblDecal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblMVDate
        '
        Me.LblMVDate.BackColor = System.Drawing.Color.White
        Me.LblMVDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMVDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMVDate.ForeColor = System.Drawing.Color.Black
        Me.LblMVDate.Location = New System.Drawing.Point(833, 286)
        Me.LblMVDate.Name = "LblMVDate"
        Me.LblMVDate.Size = New System.Drawing.Size(122, 18)
        Me.LblMVDate.TabIndex = 346
        Me.LblMVDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(322, 262)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(104, 18)
        Me.Label20.TabIndex = 328
        Me.Label20.Text = "Model Year:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(677, 286)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(152, 18)
        Me.Label27.TabIndex = 345
        Me.Label27.Text = "Decal Expiry Date:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblYear
        '
        Me.LblYear.BackColor = System.Drawing.Color.White
        Me.LblYear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblYear.ForeColor = System.Drawing.Color.Black
        Me.LblYear.Location = New System.Drawing.Point(427, 262)
        Me.LblYear.Name = "LblYear"
        Me.LblYear.Size = New System.Drawing.Size(52, 18)
        Me.LblYear.TabIndex = 329
        Me.LblYear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPstNo
        '
        Me.LblPstNo.BackColor = System.Drawing.Color.White
        Me.LblPstNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPstNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstNo.ForeColor = System.Drawing.Color.Black
        Me.LblPstNo.Location = New System.Drawing.Point(767, 140)
        Me.LblPstNo.Name = "LblPstNo"
        Me.LblPstNo.Size = New System.Drawing.Size(142, 18)
        Me.LblPstNo.TabIndex = 344
        Me.LblPstNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(322, 193)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(104, 19)
        Me.Label21.TabIndex = 330
        Me.Label21.Text = "Make:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPstNoText
        '
        Me.LblPstNoText.BackColor = System.Drawing.Color.Transparent
        Me.LblPstNoText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstNoText.Location = New System.Drawing.Point(616, 140)
        Me.LblPstNoText.Name = "LblPstNoText"
        Me.LblPstNoText.Size = New System.Drawing.Size(150, 18)
        Me.LblPstNoText.TabIndex = 343
        Me.LblPstNoText.Text = "P.S.T #:"
        Me.LblPstNoText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblMake
        '
        Me.LblMake.BackColor = System.Drawing.Color.White
        Me.LblMake.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMake.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMake.ForeColor = System.Drawing.Color.Black
        Me.LblMake.Location = New System.Drawing.Point(427, 193)
        Me.LblMake.Name = "LblMake"
        Me.LblMake.Size = New System.Drawing.Size(258, 19)
        Me.LblMake.TabIndex = 331
        Me.LblMake.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblMake.UseMnemonic = False
        '
        'LblHours
        '
        Me.LblHours.BackColor = System.Drawing.Color.White
        Me.LblHours.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHours.ForeColor = System.Drawing.Color.Black
        Me.LblHours.Location = New System.Drawing.Point(833, 262)
        Me.LblHours.Name = "LblHours"
        Me.LblHours.Size = New System.Drawing.Size(93, 18)
        Me.LblHours.TabIndex = 342
        Me.LblHours.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(13, 238)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(104, 20)
        Me.Label22.TabIndex = 332
        Me.Label22.Text = "Vehicle ID:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(741, 262)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(91, 18)
        Me.Label26.TabIndex = 341
        Me.Label26.Text = "Hours:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblVeh_Id
        '
        Me.LblVeh_Id.BackColor = System.Drawing.Color.White
        Me.LblVeh_Id.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblVeh_Id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVeh_Id.ForeColor = System.Drawing.Color.Black
        Me.LblVeh_Id.Location = New System.Drawing.Point(118, 238)
        Me.LblVeh_Id.Name = "LblVeh_Id"
        Me.LblVeh_Id.Size = New System.Drawing.Size(227, 20)
        Me.LblVeh_Id.TabIndex = 333
        Me.LblVeh_Id.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblVeh_Id.UseMnemonic = False
        '
        'LblKmMp
        '
        Me.LblKmMp.BackColor = System.Drawing.Color.White
        Me.LblKmMp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKmMp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblKmMp.ForeColor = System.Drawing.Color.Black
        Me.LblKmMp.Location = New System.Drawing.Point(943, 193)
        Me.LblKmMp.Name = "LblKmMp"
        Me.LblKmMp.Size = New System.Drawing.Size(40, 19)
        Me.LblKmMp.TabIndex = 340
        Me.LblKmMp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(13, 262)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(104, 18)
        Me.Label23.TabIndex = 334
        Me.Label23.Text = "Reg. No.:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblMileage
        '
        Me.LblMileage.BackColor = System.Drawing.Color.White
        Me.LblMileage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMileage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMileage.ForeColor = System.Drawing.Color.Black
        Me.LblMileage.Location = New System.Drawing.Point(833, 193)
        Me.LblMileage.Name = "LblMileage"
        Me.LblMileage.Size = New System.Drawing.Size(101, 19)
        Me.LblMileage.TabIndex = 339
        Me.LblMileage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblRegNo
        '
        Me.LblRegNo.BackColor = System.Drawing.Color.White
        Me.LblRegNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRegNo.ForeColor = System.Drawing.Color.Black
        Me.LblRegNo.Location = New System.Drawing.Point(118, 262)
        Me.LblRegNo.Name = "LblRegNo"
        Me.LblRegNo.Size = New System.Drawing.Size(176, 18)
        Me.LblRegNo.TabIndex = 335
        Me.LblRegNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblRegNo.UseMnemonic = False
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(741, 193)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(91, 19)
        Me.Label25.TabIndex = 338
        Me.Label25.Text = "Mileage:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(728, 307)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(104, 18)
        Me.Label24.TabIndex = 336
        Me.Label24.Text = "P.O. #:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPoNum
        '
        Me.LblPoNum.BackColor = System.Drawing.Color.White
        Me.LblPoNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPoNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPoNum.ForeColor = System.Drawing.Color.Black
        Me.LblPoNum.Location = New System.Drawing.Point(833, 307)
        Me.LblPoNum.Name = "LblPoNum"
        Me.LblPoNum.Size = New System.Drawing.Size(176, 18)
        Me.LblPoNum.TabIndex = 337
        Me.LblPoNum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblPoNum.UseMnemonic = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(692, 420)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(140, 18)
        Me.Label12.TabIndex = 404
        Me.Label12.Text = "Credit Note:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCredit
        '
        Me.LblCredit.BackColor = System.Drawing.Color.White
        Me.LblCredit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCredit.ForeColor = System.Drawing.Color.Black
        Me.LblCredit.Location = New System.Drawing.Point(833, 420)
        Me.LblCredit.Name = "LblCredit"
        Me.LblCredit.Size = New System.Drawing.Size(117, 18)
        Me.LblCredit.TabIndex = 403
        Me.LblCredit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(692, 398)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(140, 18)
        Me.Label41.TabIndex = 402
        Me.Label41.Text = "Debit Note:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDebit
        '
        Me.LblDebit.BackColor = System.Drawing.Color.White
        Me.LblDebit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDebit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDebit.ForeColor = System.Drawing.Color.Black
        Me.LblDebit.Location = New System.Drawing.Point(833, 398)
        Me.LblDebit.Name = "LblDebit"
        Me.LblDebit.Size = New System.Drawing.Size(117, 18)
        Me.LblDebit.TabIndex = 401
        Me.LblDebit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(0, 746)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(1054, 2)
        Me.GroupBox8.TabIndex = 422
        Me.GroupBox8.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Black
        Me.GroupBox9.Location = New System.Drawing.Point(0, 541)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(1054, 2)
        Me.GroupBox9.TabIndex = 421
        Me.GroupBox9.TabStop = False
        '
        'TxtNotes
        '
        Me.TxtNotes.BackColor = System.Drawing.Color.White
        Me.TxtNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNotes.Location = New System.Drawing.Point(164, 653)
        Me.TxtNotes.MaxLength = 100
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNotes.Size = New System.Drawing.Size(506, 83)
        Me.TxtNotes.TabIndex = 12
        Me.TxtNotes.Tag = ""
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(377, 754)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 13
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(20, 677)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(143, 18)
        Me.Label31.TabIndex = 417
        Me.Label31.Text = "Transaction Notes:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(553, 754)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 14
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'C1NTotAdj
        '
        Me.C1NTotAdj.BackColor = System.Drawing.Color.White
        Me.C1NTotAdj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NTotAdj.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NTotAdj.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NTotAdj.Location = New System.Drawing.Point(165, 550)
        Me.C1NTotAdj.Name = "C1NTotAdj"
        Me.C1NTotAdj.Size = New System.Drawing.Size(153, 19)
        Me.C1NTotAdj.TabIndex = 0
        Me.C1NTotAdj.Tag = Nothing
        Me.C1NTotAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NTotAdj.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'C1NPstAdj
        '
        Me.C1NPstAdj.BackColor = System.Drawing.Color.White
        Me.C1NPstAdj.Enabled = False
        Me.C1NPstAdj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPstAdj.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPstAdj.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPstAdj.Location = New System.Drawing.Point(874, 576)
        Me.C1NPstAdj.Name = "C1NPstAdj"
        Me.C1NPstAdj.Size = New System.Drawing.Size(131, 19)
        Me.C1NPstAdj.TabIndex = 7
        Me.C1NPstAdj.Tag = Nothing
        Me.C1NPstAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPstAdj.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'C1NGstAdj
        '
        Me.C1NGstAdj.BackColor = System.Drawing.Color.White
        Me.C1NGstAdj.Enabled = False
        Me.C1NGstAdj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NGstAdj.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NGstAdj.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NGstAdj.Location = New System.Drawing.Point(874, 549)
        Me.C1NGstAdj.Name = "C1NGstAdj"
        Me.C1NGstAdj.Size = New System.Drawing.Size(131, 19)
        Me.C1NGstAdj.TabIndex = 6
        Me.C1NGstAdj.Tag = Nothing
        Me.C1NGstAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NGstAdj.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(21, 575)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(143, 18)
        Me.Label42.TabIndex = 418
        Me.Label42.Text = "Post Transaction Date:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblGSTADJ
        '
        Me.LblGSTADJ.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGSTADJ.Location = New System.Drawing.Point(674, 549)
        Me.LblGSTADJ.Name = "LblGSTADJ"
        Me.LblGSTADJ.Size = New System.Drawing.Size(198, 18)
        Me.LblGSTADJ.TabIndex = 415
        Me.LblGSTADJ.Text = "GST Adjustment:"
        Me.LblGSTADJ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPartsAdj
        '
        Me.C1NPartsAdj.BackColor = System.Drawing.Color.White
        Me.C1NPartsAdj.Enabled = False
        Me.C1NPartsAdj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPartsAdj.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPartsAdj.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPartsAdj.Location = New System.Drawing.Point(513, 550)
        Me.C1NPartsAdj.Name = "C1NPartsAdj"
        Me.C1NPartsAdj.Size = New System.Drawing.Size(152, 19)
        Me.C1NPartsAdj.TabIndex = 2
        Me.C1NPartsAdj.Tag = Nothing
        Me.C1NPartsAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPartsAdj.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'C1DTransDate
        '
        Me.C1DTransDate.BackColor = System.Drawing.Color.White
        Me.C1DTransDate.Calendar.DayNameLength = 1
        Me.C1DTransDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DTransDate.EmptyAsNull = True
        Me.C1DTransDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DTransDate.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDate
        Me.C1DTransDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DTransDate.Location = New System.Drawing.Point(165, 575)
        Me.C1DTransDate.Name = "C1DTransDate"
        Me.C1DTransDate.Size = New System.Drawing.Size(153, 19)
        Me.C1DTransDate.TabIndex = 1
        Me.C1DTransDate.Tag = Nothing
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(59, 550)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(106, 18)
        Me.Label44.TabIndex = 416
        Me.Label44.Text = "Total Adjustment:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(345, 550)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(167, 18)
        Me.Label45.TabIndex = 414
        Me.Label45.Text = "Parts Adjustment:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPstAdj
        '
        Me.LblPstAdj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstAdj.Location = New System.Drawing.Point(677, 576)
        Me.LblPstAdj.Name = "LblPstAdj"
        Me.LblPstAdj.Size = New System.Drawing.Size(196, 18)
        Me.LblPstAdj.TabIndex = 420
        Me.LblPstAdj.Text = "PST Adjustment:"
        Me.LblPstAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NLabourAdj
        '
        Me.C1NLabourAdj.BackColor = System.Drawing.Color.White
        Me.C1NLabourAdj.Enabled = False
        Me.C1NLabourAdj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NLabourAdj.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NLabourAdj.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLabourAdj.Location = New System.Drawing.Point(513, 577)
        Me.C1NLabourAdj.Name = "C1NLabourAdj"
        Me.C1NLabourAdj.Size = New System.Drawing.Size(152, 19)
        Me.C1NLabourAdj.TabIndex = 3
        Me.C1NLabourAdj.Tag = Nothing
        Me.C1NLabourAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NLabourAdj.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblLabourAdjCap
        '
        Me.lblLabourAdjCap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabourAdjCap.Location = New System.Drawing.Point(342, 577)
        Me.lblLabourAdjCap.Name = "lblLabourAdjCap"
        Me.lblLabourAdjCap.Size = New System.Drawing.Size(170, 18)
        Me.lblLabourAdjCap.TabIndex = 424
        Me.lblLabourAdjCap.Text = "Labour Adjustment:"
        Me.lblLabourAdjCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NSuppliesAdj
        '
        Me.C1NSuppliesAdj.BackColor = System.Drawing.Color.White
        Me.C1NSuppliesAdj.Enabled = False
        Me.C1NSuppliesAdj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NSuppliesAdj.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NSuppliesAdj.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSuppliesAdj.Location = New System.Drawing.Point(513, 627)
        Me.C1NSuppliesAdj.Name = "C1NSuppliesAdj"
        Me.C1NSuppliesAdj.Size = New System.Drawing.Size(152, 19)
        Me.C1NSuppliesAdj.TabIndex = 5
        Me.C1NSuppliesAdj.Tag = Nothing
        Me.C1NSuppliesAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NSuppliesAdj.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(339, 627)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(173, 18)
        Me.Label48.TabIndex = 426
        Me.Label48.Text = "Supplies Adjustment:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOTax1Adj
        '
        Me.C1NOTax1Adj.BackColor = System.Drawing.Color.White
        Me.C1NOTax1Adj.Enabled = False
        Me.C1NOTax1Adj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NOTax1Adj.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOTax1Adj.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOTax1Adj.Location = New System.Drawing.Point(874, 601)
        Me.C1NOTax1Adj.Name = "C1NOTax1Adj"
        Me.C1NOTax1Adj.Size = New System.Drawing.Size(131, 19)
        Me.C1NOTax1Adj.TabIndex = 8
        Me.C1NOTax1Adj.Tag = Nothing
        Me.C1NOTax1Adj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOTax1Adj.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'LblOTax1Adj
        '
        Me.LblOTax1Adj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOTax1Adj.Location = New System.Drawing.Point(677, 601)
        Me.LblOTax1Adj.Name = "LblOTax1Adj"
        Me.LblOTax1Adj.Size = New System.Drawing.Size(196, 18)
        Me.LblOTax1Adj.TabIndex = 428
        Me.LblOTax1Adj.Text = "Other Tax / Fees 1:"
        Me.LblOTax1Adj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOTax2Adj
        '
        Me.C1NOTax2Adj.BackColor = System.Drawing.Color.White
        Me.C1NOTax2Adj.Enabled = False
        Me.C1NOTax2Adj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NOTax2Adj.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOTax2Adj.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOTax2Adj.Location = New System.Drawing.Point(874, 628)
        Me.C1NOTax2Adj.Name = "C1NOTax2Adj"
        Me.C1NOTax2Adj.Size = New System.Drawing.Size(131, 19)
        Me.C1NOTax2Adj.TabIndex = 9
        Me.C1NOTax2Adj.Tag = Nothing
        Me.C1NOTax2Adj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOTax2Adj.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'LblOTax2Adj
        '
        Me.LblOTax2Adj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOTax2Adj.Location = New System.Drawing.Point(677, 628)
        Me.LblOTax2Adj.Name = "LblOTax2Adj"
        Me.LblOTax2Adj.Size = New System.Drawing.Size(196, 18)
        Me.LblOTax2Adj.TabIndex = 430
        Me.LblOTax2Adj.Text = "Other Tax / Fees 2:"
        Me.LblOTax2Adj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax3Text
        '
        Me.LblOtherTax3Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax3Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3Text.Location = New System.Drawing.Point(364, 457)
        Me.LblOtherTax3Text.Name = "LblOtherTax3Text"
        Me.LblOtherTax3Text.Size = New System.Drawing.Size(148, 18)
        Me.LblOtherTax3Text.TabIndex = 432
        Me.LblOtherTax3Text.Text = "Other Tax / Fees 3:"
        Me.LblOtherTax3Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax3
        '
        Me.LblOtherTax3.BackColor = System.Drawing.Color.White
        Me.LblOtherTax3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax3.Location = New System.Drawing.Point(513, 457)
        Me.LblOtherTax3.Name = "LblOtherTax3"
        Me.LblOtherTax3.Size = New System.Drawing.Size(117, 18)
        Me.LblOtherTax3.TabIndex = 431
        Me.LblOtherTax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax4Text
        '
        Me.LblOtherTax4Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax4Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4Text.Location = New System.Drawing.Point(364, 482)
        Me.LblOtherTax4Text.Name = "LblOtherTax4Text"
        Me.LblOtherTax4Text.Size = New System.Drawing.Size(148, 18)
        Me.LblOtherTax4Text.TabIndex = 434
        Me.LblOtherTax4Text.Text = "Other Tax / Fees 4:"
        Me.LblOtherTax4Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax4
        '
        Me.LblOtherTax4.BackColor = System.Drawing.Color.White
        Me.LblOtherTax4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax4.Location = New System.Drawing.Point(513, 482)
        Me.LblOtherTax4.Name = "LblOtherTax4"
        Me.LblOtherTax4.Size = New System.Drawing.Size(117, 18)
        Me.LblOtherTax4.TabIndex = 433
        Me.LblOtherTax4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOTax3Adj
        '
        Me.C1NOTax3Adj.BackColor = System.Drawing.Color.White
        Me.C1NOTax3Adj.Enabled = False
        Me.C1NOTax3Adj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NOTax3Adj.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOTax3Adj.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOTax3Adj.Location = New System.Drawing.Point(874, 653)
        Me.C1NOTax3Adj.Name = "C1NOTax3Adj"
        Me.C1NOTax3Adj.Size = New System.Drawing.Size(131, 19)
        Me.C1NOTax3Adj.TabIndex = 10
        Me.C1NOTax3Adj.Tag = Nothing
        Me.C1NOTax3Adj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOTax3Adj.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'LblOTax3Adj
        '
        Me.LblOTax3Adj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOTax3Adj.Location = New System.Drawing.Point(677, 653)
        Me.LblOTax3Adj.Name = "LblOTax3Adj"
        Me.LblOTax3Adj.Size = New System.Drawing.Size(196, 18)
        Me.LblOTax3Adj.TabIndex = 436
        Me.LblOTax3Adj.Text = "Other Tax / Fees 3:"
        Me.LblOTax3Adj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOTax4Adj
        '
        Me.C1NOTax4Adj.BackColor = System.Drawing.Color.White
        Me.C1NOTax4Adj.Enabled = False
        Me.C1NOTax4Adj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NOTax4Adj.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOTax4Adj.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOTax4Adj.Location = New System.Drawing.Point(874, 678)
        Me.C1NOTax4Adj.Name = "C1NOTax4Adj"
        Me.C1NOTax4Adj.Size = New System.Drawing.Size(131, 19)
        Me.C1NOTax4Adj.TabIndex = 11
        Me.C1NOTax4Adj.Tag = Nothing
        Me.C1NOTax4Adj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOTax4Adj.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'LblOTax4Adj
        '
        Me.LblOTax4Adj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOTax4Adj.Location = New System.Drawing.Point(677, 678)
        Me.LblOTax4Adj.Name = "LblOTax4Adj"
        Me.LblOTax4Adj.Size = New System.Drawing.Size(196, 18)
        Me.LblOTax4Adj.TabIndex = 438
        Me.LblOTax4Adj.Text = "Other Tax / Fees 4:"
        Me.LblOTax4Adj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(12, 433)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(152, 18)
        Me.Label15.TabIndex = 584
        Me.Label15.Text = "Environmental Handling Levy:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLevy
        '
        Me.LblLevy.BackColor = System.Drawing.Color.White
        Me.LblLevy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLevy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLevy.ForeColor = System.Drawing.Color.Black
        Me.LblLevy.Location = New System.Drawing.Point(164, 433)
        Me.LblLevy.Name = "LblLevy"
        Me.LblLevy.Size = New System.Drawing.Size(143, 18)
        Me.LblLevy.TabIndex = 583
        Me.LblLevy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(4, 457)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(160, 18)
        Me.Label52.TabIndex = 586
        Me.Label52.Text = "Service Call:"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblServiceCall
        '
        Me.LblServiceCall.BackColor = System.Drawing.Color.White
        Me.LblServiceCall.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblServiceCall.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblServiceCall.ForeColor = System.Drawing.Color.Black
        Me.LblServiceCall.Location = New System.Drawing.Point(164, 457)
        Me.LblServiceCall.Name = "LblServiceCall"
        Me.LblServiceCall.Size = New System.Drawing.Size(143, 18)
        Me.LblServiceCall.TabIndex = 585
        Me.LblServiceCall.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NServiceCallAdj
        '
        Me.C1NServiceCallAdj.BackColor = System.Drawing.Color.White
        Me.C1NServiceCallAdj.Enabled = False
        Me.C1NServiceCallAdj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NServiceCallAdj.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NServiceCallAdj.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NServiceCallAdj.Location = New System.Drawing.Point(513, 602)
        Me.C1NServiceCallAdj.Name = "C1NServiceCallAdj"
        Me.C1NServiceCallAdj.Size = New System.Drawing.Size(152, 19)
        Me.C1NServiceCallAdj.TabIndex = 4
        Me.C1NServiceCallAdj.Tag = Nothing
        Me.C1NServiceCallAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NServiceCallAdj.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(342, 602)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(170, 18)
        Me.Label43.TabIndex = 588
        Me.Label43.Text = "Service Calls:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'DCInvDet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1051, 792)
        Me.Controls.Add(Me.C1NServiceCallAdj)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.LblServiceCall)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.LblLevy)
        Me.Controls.Add(Me.C1NOTax4Adj)
        Me.Controls.Add(Me.LblOTax4Adj)
        Me.Controls.Add(Me.C1NOTax3Adj)
        Me.Controls.Add(Me.LblOTax3Adj)
        Me.Controls.Add(Me.LblOtherTax4Text)
        Me.Controls.Add(Me.LblOtherTax4)
        Me.Controls.Add(Me.LblOtherTax3Text)
        Me.Controls.Add(Me.LblOtherTax3)
        Me.Controls.Add(Me.C1NOTax2Adj)
        Me.Controls.Add(Me.LblOTax2Adj)
        Me.Controls.Add(Me.C1NOTax1Adj)
        Me.Controls.Add(Me.LblOTax1Adj)
        Me.Controls.Add(Me.C1NSuppliesAdj)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.C1NLabourAdj)
        Me.Controls.Add(Me.lblLabourAdjCap)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.C1NTotAdj)
        Me.Controls.Add(Me.C1NPstAdj)
        Me.Controls.Add(Me.C1NGstAdj)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.LblGSTADJ)
        Me.Controls.Add(Me.C1NPartsAdj)
        Me.Controls.Add(Me.C1DTransDate)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.LblPstAdj)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LblCredit)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.LblDebit)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.LblConf)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.LblBodyStyle)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.LblEngineSerial)
        Me.Controls.Add(Me.LblFleet)
        Me.Controls.Add(Me.LblWarrantyDate)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.LblModel)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.LblSixId)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.LblServiceDue)
        Me.Controls.Add(Me.LblHoursDue)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.LblDueDate)
        Me.Controls.Add(Me.LblKmMpDue)
        Me.Controls.Add(Me.LblAmt_Paid)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.LblMileageDue)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblInterest)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.LblOtherTax2Text)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblOtherTax2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblOtherTax1Text)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblOtherTax1)
        Me.Controls.Add(Me.LblPstText)
        Me.Controls.Add(Me.LblOrderNum)
        Me.Controls.Add(Me.LblPst)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LblGstText)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.LblGst)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.LblSubTot)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.LblDisCount)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblSupplies)
        Me.Controls.Add(Me.lblLabourCap)
        Me.Controls.Add(Me.LblLabour)
        Me.Controls.Add(Me.lblPhoneCap)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblFaxCap)
        Me.Controls.Add(Me.LblInvDate)
        Me.Controls.Add(Me.LblParts)
        Me.Controls.Add(Me.LblInvoice)
        Me.Controls.Add(Me.LblOutStand)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.LblTotal)
        Me.Controls.Add(Me.LblCust_Id)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LblContact)
        Me.Controls.Add(Me.LblCompany)
        Me.Controls.Add(Me.LblAddr1)
        Me.Controls.Add(Me.LblAddr2)
        Me.Controls.Add(Me.LblCity)
        Me.Controls.Add(Me.LblProvince)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.LblPostalCode)
        Me.Controls.Add(Me.LblFax)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.LblCellNo)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.LblPlateNo)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.LblUnitNo)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.LblDecal)
        Me.Controls.Add(Me.LblMVDate)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.LblYear)
        Me.Controls.Add(Me.LblPstNo)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.LblPstNoText)
        Me.Controls.Add(Me.LblMake)
        Me.Controls.Add(Me.LblHours)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.LblVeh_Id)
        Me.Controls.Add(Me.LblKmMp)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.LblMileage)
        Me.Controls.Add(Me.LblRegNo)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.LblPoNum)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DCInvDet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Debit / Credit Note"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTotAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPstAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NGstAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPartsAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DTransDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLabourAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSuppliesAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOTax1Adj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOTax2Adj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOTax3Adj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOTax4Adj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NServiceCallAdj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
