Partial Class InvHead

    ''' <summary>
    ''' Creates and places the controls that InvHead's designer file declares. Captions use the
    ''' designer's otherwise unused labels.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TxtCust_Id = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkAcct = New System.Windows.Forms.CheckBox()
        Me.LblFleet = New System.Windows.Forms.Label()
        Me.TxtCompany = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtComp2 = New System.Windows.Forms.TextBox()
        Me.TxtAddr1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtAddr2 = New System.Windows.Forms.TextBox()
        Me.TxtCity = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtProvince = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtPostalCode = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox()
        Me.TxtContact = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblPstNo = New System.Windows.Forms.Label()
        Me.TxtPstNo = New System.Windows.Forms.TextBox()
        Me.LblBal = New System.Windows.Forms.Label()
        Me.LblInvoice = New System.Windows.Forms.Label()
        Me.LblInvStat = New System.Windows.Forms.Label()
        Me.LblWONUM = New System.Windows.Forms.Label()
        Me.C1DInvDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1DDueDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtPoNum = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtUserWO = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtCustRef = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtCostCenter = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.C1CGLCode = New C1.Win.C1List.C1Combo()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtMech = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ChkChgPst = New System.Windows.Forms.CheckBox()
        Me.ChkSupYn = New System.Windows.Forms.CheckBox()
        Me.ChkInsInv = New System.Windows.Forms.CheckBox()
        Me.TxtClaimNo = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.C1NYear = New C1.Win.C1Input.C1NumericEdit()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.C1CMake = New C1.Win.C1List.C1Combo()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.BtnMake = New System.Windows.Forms.Button()
        Me.TxtModel = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtBodyStyle = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtUnitNo = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtPlateNo = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtRegNo = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtVeh_Id = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxtSixId = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtEngineSerial = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TxtDecal = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.C1DMVDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.C1NMileage = New C1.Win.C1Input.C1NumericEdit()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.CmbKmMp = New System.Windows.Forms.ComboBox()
        Me.C1NHours = New C1.Win.C1Input.C1NumericEdit()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.C1DWarrantyDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtInspection_No = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.C1DInspection_Date = New C1.Win.C1Input.C1DateEdit()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TxtIns_Policy = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.C1DIns_From = New C1.Win.C1Input.C1DateEdit()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.C1DInsTo = New C1.Win.C1Input.C1DateEdit()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.C1DServiceDue = New C1.Win.C1Input.C1DateEdit()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.C1NMileageDue = New C1.Win.C1Input.C1NumericEdit()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.CmbKmMpDue = New System.Windows.Forms.ComboBox()
        Me.C1NHoursDue = New C1.Win.C1Input.C1NumericEdit()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TxtRemarks = New System.Windows.Forms.TextBox()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.GroupBox1.Location = New System.Drawing.Point(10, 8)
        Me.GroupBox1.Size = New System.Drawing.Size(480, 300)
        Me.GroupBox1.Text = "Customer"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox2.Location = New System.Drawing.Point(500, 8)
        Me.GroupBox2.Size = New System.Drawing.Size(490, 300)
        Me.GroupBox2.Text = "Invoice"
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox3.Location = New System.Drawing.Point(10, 314)
        Me.GroupBox3.Size = New System.Drawing.Size(980, 165)
        Me.GroupBox3.Text = "Vehicle"
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox4.Location = New System.Drawing.Point(10, 485)
        Me.GroupBox4.Size = New System.Drawing.Size(600, 60)
        Me.GroupBox4.Text = "Next Service Due"
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox5.Location = New System.Drawing.Point(620, 485)
        Me.GroupBox5.Size = New System.Drawing.Size(370, 66)
        Me.GroupBox5.Text = "Remarks"
        Me.GroupBox5.Name = "GroupBox5"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Customer:"
        Me.TxtCust_Id.Location = New System.Drawing.Point(81, 20)
        Me.TxtCust_Id.Name = "TxtCust_Id"
        Me.TxtCust_Id.Size = New System.Drawing.Size(150, 20)
        Me.TxtCust_Id.TabIndex = 0
        Me.TxtCust_Id.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCust_Id.MaxLength = 20
        Me.ChkAcct.Location = New System.Drawing.Point(330, 20)
        Me.ChkAcct.Name = "ChkAcct"
        Me.ChkAcct.Size = New System.Drawing.Size(110, 20)
        Me.ChkAcct.TabIndex = 1
        Me.ChkAcct.Text = "On Account"
        Me.LblFleet.Location = New System.Drawing.Point(10, 270)
        Me.LblFleet.Name = "LblFleet"
        Me.LblFleet.Size = New System.Drawing.Size(200, 20)
        Me.LblFleet.TabIndex = 2
        Me.LblFleet.ForeColor = System.Drawing.Color.Red
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Company:"
        Me.TxtCompany.Location = New System.Drawing.Point(74, 46)
        Me.TxtCompany.Name = "TxtCompany"
        Me.TxtCompany.Size = New System.Drawing.Size(340, 20)
        Me.TxtCompany.TabIndex = 3
        Me.TxtCompany.MaxLength = 50
        Me.TxtComp2.Location = New System.Drawing.Point(88, 72)
        Me.TxtComp2.Name = "TxtComp2"
        Me.TxtComp2.Size = New System.Drawing.Size(340, 20)
        Me.TxtComp2.TabIndex = 4
        Me.TxtComp2.MaxLength = 50
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Address:"
        Me.TxtAddr1.Location = New System.Drawing.Point(74, 98)
        Me.TxtAddr1.Name = "TxtAddr1"
        Me.TxtAddr1.Size = New System.Drawing.Size(340, 20)
        Me.TxtAddr1.TabIndex = 5
        Me.TxtAddr1.MaxLength = 50
        Me.TxtAddr2.Location = New System.Drawing.Point(88, 124)
        Me.TxtAddr2.Name = "TxtAddr2"
        Me.TxtAddr2.Size = New System.Drawing.Size(340, 20)
        Me.TxtAddr2.TabIndex = 6
        Me.TxtAddr2.MaxLength = 50
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "City:"
        Me.TxtCity.Location = New System.Drawing.Point(70, 150)
        Me.TxtCity.Name = "TxtCity"
        Me.TxtCity.Size = New System.Drawing.Size(160, 20)
        Me.TxtCity.TabIndex = 7
        Me.TxtCity.MaxLength = 30
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(260, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Prov:"
        Me.TxtProvince.Location = New System.Drawing.Point(320, 150)
        Me.TxtProvince.Name = "TxtProvince"
        Me.TxtProvince.Size = New System.Drawing.Size(60, 20)
        Me.TxtProvince.TabIndex = 8
        Me.TxtProvince.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProvince.MaxLength = 20
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 179)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Postal:"
        Me.TxtPostalCode.Location = New System.Drawing.Point(70, 176)
        Me.TxtPostalCode.Name = "TxtPostalCode"
        Me.TxtPostalCode.Size = New System.Drawing.Size(100, 20)
        Me.TxtPostalCode.TabIndex = 9
        Me.TxtPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPostalCode.MaxLength = 10
        Me.LblPhone.Location = New System.Drawing.Point(200, 179)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(50, 20)
        Me.LblPhone.TabIndex = 10
        Me.LblPhone.Text = "Phone:"
        Me.LblPhone.AutoSize = True
        Me.TdbPhone.Location = New System.Drawing.Point(255, 176)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(130, 20)
        Me.TdbPhone.TabIndex = 11
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 205)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Contact:"
        Me.TxtContact.Location = New System.Drawing.Point(74, 202)
        Me.TxtContact.Name = "TxtContact"
        Me.TxtContact.Size = New System.Drawing.Size(220, 20)
        Me.TxtContact.TabIndex = 12
        Me.TxtContact.MaxLength = 40
        Me.LblPstNo.Location = New System.Drawing.Point(10, 231)
        Me.LblPstNo.Name = "LblPstNo"
        Me.LblPstNo.Size = New System.Drawing.Size(120, 20)
        Me.LblPstNo.TabIndex = 13
        Me.LblPstNo.Text = "Prov/State Tax #:"
        Me.TxtPstNo.Location = New System.Drawing.Point(135, 228)
        Me.TxtPstNo.Name = "TxtPstNo"
        Me.TxtPstNo.Size = New System.Drawing.Size(150, 20)
        Me.TxtPstNo.TabIndex = 14
        Me.TxtPstNo.MaxLength = 20
        Me.LblBal.Location = New System.Drawing.Point(230, 270)
        Me.LblBal.Name = "LblBal"
        Me.LblBal.Size = New System.Drawing.Size(230, 20)
        Me.LblBal.TabIndex = 15
        Me.LblBal.ForeColor = System.Drawing.Color.Navy
        Me.LblInvoice.Location = New System.Drawing.Point(10, 20)
        Me.LblInvoice.Name = "LblInvoice"
        Me.LblInvoice.Size = New System.Drawing.Size(140, 20)
        Me.LblInvoice.TabIndex = 16
        Me.LblInvoice.ForeColor = System.Drawing.Color.Navy
        Me.LblInvStat.Location = New System.Drawing.Point(160, 20)
        Me.LblInvStat.Name = "LblInvStat"
        Me.LblInvStat.Size = New System.Drawing.Size(120, 20)
        Me.LblInvStat.TabIndex = 17
        Me.LblInvStat.ForeColor = System.Drawing.Color.Red
        Me.LblWONUM.Location = New System.Drawing.Point(290, 20)
        Me.LblWONUM.Name = "LblWONUM"
        Me.LblWONUM.Size = New System.Drawing.Size(180, 20)
        Me.LblWONUM.TabIndex = 18
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Invoice Date:"
        Me.C1DInvDate.Location = New System.Drawing.Point(109, 46)
        Me.C1DInvDate.Name = "C1DInvDate"
        Me.C1DInvDate.Size = New System.Drawing.Size(130, 20)
        Me.C1DInvDate.TabIndex = 19
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(250, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Due Date:"
        Me.C1DDueDate.Location = New System.Drawing.Point(321, 46)
        Me.C1DDueDate.Name = "C1DDueDate"
        Me.C1DDueDate.Size = New System.Drawing.Size(130, 20)
        Me.C1DDueDate.TabIndex = 20
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "P.O #:"
        Me.TxtPoNum.Location = New System.Drawing.Point(70, 72)
        Me.TxtPoNum.Name = "TxtPoNum"
        Me.TxtPoNum.Size = New System.Drawing.Size(130, 20)
        Me.TxtPoNum.TabIndex = 21
        Me.TxtPoNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPoNum.MaxLength = 20
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(250, 75)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "W/O #:"
        Me.TxtUserWO.Location = New System.Drawing.Point(310, 72)
        Me.TxtUserWO.Name = "TxtUserWO"
        Me.TxtUserWO.Size = New System.Drawing.Size(130, 20)
        Me.TxtUserWO.TabIndex = 22
        Me.TxtUserWO.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUserWO.MaxLength = 20
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 101)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Cust. Ref:"
        Me.TxtCustRef.Location = New System.Drawing.Point(88, 98)
        Me.TxtCustRef.Name = "TxtCustRef"
        Me.TxtCustRef.Size = New System.Drawing.Size(130, 20)
        Me.TxtCustRef.TabIndex = 23
        Me.TxtCustRef.MaxLength = 30
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(250, 101)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Cost Ctr:"
        Me.TxtCostCenter.Location = New System.Drawing.Point(321, 98)
        Me.TxtCostCenter.Name = "TxtCostCenter"
        Me.TxtCostCenter.Size = New System.Drawing.Size(130, 20)
        Me.TxtCostCenter.TabIndex = 24
        Me.TxtCostCenter.MaxLength = 20
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 127)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "GL Code:"
        Me.C1CGLCode.Location = New System.Drawing.Point(74, 124)
        Me.C1CGLCode.Name = "C1CGLCode"
        Me.C1CGLCode.Size = New System.Drawing.Size(200, 20)
        Me.C1CGLCode.TabIndex = 25
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 153)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Mechanic:"
        Me.TxtMech.Location = New System.Drawing.Point(81, 150)
        Me.TxtMech.Name = "TxtMech"
        Me.TxtMech.Size = New System.Drawing.Size(300, 20)
        Me.TxtMech.TabIndex = 26
        Me.TxtMech.MaxLength = 50
        Me.ChkChgPst.Location = New System.Drawing.Point(10, 180)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(140, 20)
        Me.ChkChgPst.TabIndex = 27
        Me.ChkChgPst.Text = "Charge Prov. Tax"
        Me.ChkSupYn.Location = New System.Drawing.Point(160, 180)
        Me.ChkSupYn.Name = "ChkSupYn"
        Me.ChkSupYn.Size = New System.Drawing.Size(150, 20)
        Me.ChkSupYn.TabIndex = 28
        Me.ChkSupYn.Text = "Shop Supplies"
        Me.ChkInsInv.Location = New System.Drawing.Point(320, 180)
        Me.ChkInsInv.Name = "ChkInsInv"
        Me.ChkInsInv.Size = New System.Drawing.Size(150, 20)
        Me.ChkInsInv.TabIndex = 29
        Me.ChkInsInv.Text = "Insurance Claim"
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 209)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Claim #:"
        Me.TxtClaimNo.Location = New System.Drawing.Point(74, 206)
        Me.TxtClaimNo.Name = "TxtClaimNo"
        Me.TxtClaimNo.Size = New System.Drawing.Size(150, 20)
        Me.TxtClaimNo.TabIndex = 30
        Me.TxtClaimNo.MaxLength = 20
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Year:"
        Me.C1NYear.Location = New System.Drawing.Point(70, 20)
        Me.C1NYear.Name = "C1NYear"
        Me.C1NYear.Size = New System.Drawing.Size(60, 20)
        Me.C1NYear.TabIndex = 31
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(150, 23)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Make:"
        Me.C1CMake.Location = New System.Drawing.Point(210, 20)
        Me.C1CMake.Name = "C1CMake"
        Me.C1CMake.Size = New System.Drawing.Size(150, 20)
        Me.C1CMake.TabIndex = 32
        Me.BtnMake.Location = New System.Drawing.Point(370, 19)
        Me.BtnMake.Name = "BtnMake"
        Me.BtnMake.Size = New System.Drawing.Size(30, 22)
        Me.BtnMake.TabIndex = 33
        Me.BtnMake.Text = "..."
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(410, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Model:"
        Me.TxtModel.Location = New System.Drawing.Point(470, 20)
        Me.TxtModel.Name = "TxtModel"
        Me.TxtModel.Size = New System.Drawing.Size(150, 20)
        Me.TxtModel.TabIndex = 34
        Me.TxtModel.MaxLength = 30
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(640, 23)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Body:"
        Me.TxtBodyStyle.Location = New System.Drawing.Point(700, 20)
        Me.TxtBodyStyle.Name = "TxtBodyStyle"
        Me.TxtBodyStyle.Size = New System.Drawing.Size(150, 20)
        Me.TxtBodyStyle.TabIndex = 35
        Me.TxtBodyStyle.MaxLength = 30
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 51)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Unit #:"
        Me.TxtUnitNo.Location = New System.Drawing.Point(70, 48)
        Me.TxtUnitNo.Name = "TxtUnitNo"
        Me.TxtUnitNo.Size = New System.Drawing.Size(120, 20)
        Me.TxtUnitNo.TabIndex = 36
        Me.TxtUnitNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUnitNo.MaxLength = 15
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(200, 51)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Plate #:"
        Me.TxtPlateNo.Location = New System.Drawing.Point(264, 48)
        Me.TxtPlateNo.Name = "TxtPlateNo"
        Me.TxtPlateNo.Size = New System.Drawing.Size(120, 20)
        Me.TxtPlateNo.TabIndex = 37
        Me.TxtPlateNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPlateNo.MaxLength = 15
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(410, 51)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Reg. #:"
        Me.TxtRegNo.Location = New System.Drawing.Point(470, 48)
        Me.TxtRegNo.Name = "TxtRegNo"
        Me.TxtRegNo.Size = New System.Drawing.Size(120, 20)
        Me.TxtRegNo.TabIndex = 38
        Me.TxtRegNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRegNo.MaxLength = 15
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(640, 51)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "VIN:"
        Me.TxtVeh_Id.Location = New System.Drawing.Point(700, 48)
        Me.TxtVeh_Id.Name = "TxtVeh_Id"
        Me.TxtVeh_Id.Size = New System.Drawing.Size(180, 20)
        Me.TxtVeh_Id.TabIndex = 39
        Me.TxtVeh_Id.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVeh_Id.MaxLength = 20
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(10, 79)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Six Id:"
        Me.TxtSixId.Location = New System.Drawing.Point(70, 76)
        Me.TxtSixId.Name = "TxtSixId"
        Me.TxtSixId.Size = New System.Drawing.Size(100, 20)
        Me.TxtSixId.TabIndex = 40
        Me.TxtSixId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSixId.MaxLength = 8
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(200, 79)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Engine #:"
        Me.TxtEngineSerial.Location = New System.Drawing.Point(271, 76)
        Me.TxtEngineSerial.Name = "TxtEngineSerial"
        Me.TxtEngineSerial.Size = New System.Drawing.Size(120, 20)
        Me.TxtEngineSerial.TabIndex = 41
        Me.TxtEngineSerial.MaxLength = 30
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(410, 79)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "Decal #:"
        Me.TxtDecal.Location = New System.Drawing.Point(474, 76)
        Me.TxtDecal.Name = "TxtDecal"
        Me.TxtDecal.Size = New System.Drawing.Size(120, 20)
        Me.TxtDecal.TabIndex = 42
        Me.TxtDecal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDecal.MaxLength = 15
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(640, 79)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "MVI Expiry:"
        Me.C1DMVDate.Location = New System.Drawing.Point(725, 76)
        Me.C1DMVDate.Name = "C1DMVDate"
        Me.C1DMVDate.Size = New System.Drawing.Size(120, 20)
        Me.C1DMVDate.TabIndex = 43
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(10, 107)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "Mileage:"
        Me.C1NMileage.Location = New System.Drawing.Point(74, 104)
        Me.C1NMileage.Name = "C1NMileage"
        Me.C1NMileage.Size = New System.Drawing.Size(90, 20)
        Me.C1NMileage.TabIndex = 44
        Me.CmbKmMp.Location = New System.Drawing.Point(170, 104)
        Me.CmbKmMp.Name = "CmbKmMp"
        Me.CmbKmMp.Size = New System.Drawing.Size(60, 20)
        Me.CmbKmMp.TabIndex = 45
        Me.CmbKmMp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKmMp.Items.AddRange(New Object() {"KM", "MILE"})
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(250, 107)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Hours:"
        Me.C1NHours.Location = New System.Drawing.Point(310, 104)
        Me.C1NHours.Name = "C1NHours"
        Me.C1NHours.Size = New System.Drawing.Size(80, 20)
        Me.C1NHours.TabIndex = 46
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(410, 107)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "Warranty:"
        Me.C1DWarrantyDate.Location = New System.Drawing.Point(481, 104)
        Me.C1DWarrantyDate.Name = "C1DWarrantyDate"
        Me.C1DWarrantyDate.Size = New System.Drawing.Size(120, 20)
        Me.C1DWarrantyDate.TabIndex = 47
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(640, 107)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "Insp. #:"
        Me.TxtInspection_No.Location = New System.Drawing.Point(704, 104)
        Me.TxtInspection_No.Name = "TxtInspection_No"
        Me.TxtInspection_No.Size = New System.Drawing.Size(120, 20)
        Me.TxtInspection_No.TabIndex = 48
        Me.TxtInspection_No.MaxLength = 20
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(10, 135)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "Insp. Date:"
        Me.C1DInspection_Date.Location = New System.Drawing.Point(95, 132)
        Me.C1DInspection_Date.Name = "C1DInspection_Date"
        Me.C1DInspection_Date.Size = New System.Drawing.Size(110, 20)
        Me.C1DInspection_Date.TabIndex = 49
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(250, 135)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "Policy #:"
        Me.TxtIns_Policy.Location = New System.Drawing.Point(321, 132)
        Me.TxtIns_Policy.Name = "TxtIns_Policy"
        Me.TxtIns_Policy.Size = New System.Drawing.Size(140, 20)
        Me.TxtIns_Policy.TabIndex = 50
        Me.TxtIns_Policy.MaxLength = 30
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(500, 135)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "Ins. From:"
        Me.C1DIns_From.Location = New System.Drawing.Point(578, 132)
        Me.C1DIns_From.Name = "C1DIns_From"
        Me.C1DIns_From.Size = New System.Drawing.Size(110, 20)
        Me.C1DIns_From.TabIndex = 51
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(730, 135)
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "Ins. To:"
        Me.C1DInsTo.Location = New System.Drawing.Point(794, 132)
        Me.C1DInsTo.Name = "C1DInsTo"
        Me.C1DInsTo.Size = New System.Drawing.Size(110, 20)
        Me.C1DInsTo.TabIndex = 52
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(10, 25)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "Service Due:"
        Me.C1DServiceDue.Location = New System.Drawing.Point(102, 22)
        Me.C1DServiceDue.Name = "C1DServiceDue"
        Me.C1DServiceDue.Size = New System.Drawing.Size(110, 20)
        Me.C1DServiceDue.TabIndex = 53
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(230, 25)
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "Mileage:"
        Me.C1NMileageDue.Location = New System.Drawing.Point(294, 22)
        Me.C1NMileageDue.Name = "C1NMileageDue"
        Me.C1NMileageDue.Size = New System.Drawing.Size(90, 20)
        Me.C1NMileageDue.TabIndex = 54
        Me.CmbKmMpDue.Location = New System.Drawing.Point(390, 22)
        Me.CmbKmMpDue.Name = "CmbKmMpDue"
        Me.CmbKmMpDue.Size = New System.Drawing.Size(60, 20)
        Me.CmbKmMpDue.TabIndex = 55
        Me.CmbKmMpDue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKmMpDue.Items.AddRange(New Object() {"KM", "MILE"})
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(460, 25)
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "Hours:"
        Me.C1NHoursDue.Location = New System.Drawing.Point(520, 22)
        Me.C1NHoursDue.Name = "C1NHoursDue"
        Me.C1NHoursDue.Size = New System.Drawing.Size(70, 20)
        Me.C1NHoursDue.TabIndex = 56
        Me.TxtRemarks.Location = New System.Drawing.Point(8, 18)
        Me.TxtRemarks.Name = "TxtRemarks"
        Me.TxtRemarks.Size = New System.Drawing.Size(354, 40)
        Me.TxtRemarks.TabIndex = 57
        Me.TxtRemarks.Multiline = True
        Me.TxtRemarks.MaxLength = 250
        Me.BtnSave.Location = New System.Drawing.Point(380, 600)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 27)
        Me.BtnSave.TabIndex = 58
        Me.BtnSave.Text = "&Save"
        Me.BtnCancel.Location = New System.Drawing.Point(520, 600)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 27)
        Me.BtnCancel.TabIndex = 59
        Me.BtnCancel.Text = "&Cancel"
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtCust_Id)
        Me.GroupBox1.Controls.Add(Me.ChkAcct)
        Me.GroupBox1.Controls.Add(Me.LblFleet)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtCompany)
        Me.GroupBox1.Controls.Add(Me.TxtComp2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TxtAddr1)
        Me.GroupBox1.Controls.Add(Me.TxtAddr2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TxtCity)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtProvince)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TxtPostalCode)
        Me.GroupBox1.Controls.Add(Me.LblPhone)
        Me.GroupBox1.Controls.Add(Me.TdbPhone)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TxtContact)
        Me.GroupBox1.Controls.Add(Me.LblPstNo)
        Me.GroupBox1.Controls.Add(Me.TxtPstNo)
        Me.GroupBox1.Controls.Add(Me.LblBal)
        Me.GroupBox2.Controls.Add(Me.LblInvoice)
        Me.GroupBox2.Controls.Add(Me.LblInvStat)
        Me.GroupBox2.Controls.Add(Me.LblWONUM)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.C1DInvDate)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.C1DDueDate)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.TxtPoNum)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.TxtUserWO)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.TxtCustRef)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.TxtCostCenter)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.C1CGLCode)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.TxtMech)
        Me.GroupBox2.Controls.Add(Me.ChkChgPst)
        Me.GroupBox2.Controls.Add(Me.ChkSupYn)
        Me.GroupBox2.Controls.Add(Me.ChkInsInv)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.TxtClaimNo)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.C1NYear)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.C1CMake)
        Me.GroupBox3.Controls.Add(Me.BtnMake)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.TxtModel)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.TxtBodyStyle)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.TxtUnitNo)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.TxtPlateNo)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.TxtRegNo)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.TxtVeh_Id)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.TxtSixId)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.TxtEngineSerial)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.TxtDecal)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.C1DMVDate)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.C1NMileage)
        Me.GroupBox3.Controls.Add(Me.CmbKmMp)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.C1NHours)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.C1DWarrantyDate)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.TxtInspection_No)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.C1DInspection_Date)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.TxtIns_Policy)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.C1DIns_From)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.C1DInsTo)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.C1DServiceDue)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.C1NMileageDue)
        Me.GroupBox4.Controls.Add(Me.CmbKmMpDue)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.C1NHoursDue)
        Me.GroupBox5.Controls.Add(Me.TxtRemarks)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1000, 640)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InvHead"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoice Header"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
