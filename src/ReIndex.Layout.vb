Partial Class ReIndex

    ''' <summary>
    ''' Creates and places the controls that ReIndex's designer file declares. Captions use the
    ''' designer's otherwise unused labels.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ChkCustomer = New System.Windows.Forms.CheckBox()
        Me.TxtCustomerDate = New System.Windows.Forms.TextBox()
        Me.TxtCustomerUser = New System.Windows.Forms.TextBox()
        Me.ChkInvoice = New System.Windows.Forms.CheckBox()
        Me.TxtInvoiceDate = New System.Windows.Forms.TextBox()
        Me.TxtInvoiceUser = New System.Windows.Forms.TextBox()
        Me.ChkInvPart = New System.Windows.Forms.CheckBox()
        Me.TxtInvPartDate = New System.Windows.Forms.TextBox()
        Me.TxtInvPartUser = New System.Windows.Forms.TextBox()
        Me.ChkInvLab = New System.Windows.Forms.CheckBox()
        Me.TxtInvLabDate = New System.Windows.Forms.TextBox()
        Me.TxtInvLabUser = New System.Windows.Forms.TextBox()
        Me.ChkTrans = New System.Windows.Forms.CheckBox()
        Me.TxtTransDate = New System.Windows.Forms.TextBox()
        Me.TxtTransUser = New System.Windows.Forms.TextBox()
        Me.ChkCash = New System.Windows.Forms.CheckBox()
        Me.TxtCashDate = New System.Windows.Forms.TextBox()
        Me.TxtCashUser = New System.Windows.Forms.TextBox()
        Me.ChkDeposit = New System.Windows.Forms.CheckBox()
        Me.TxtDepositDate = New System.Windows.Forms.TextBox()
        Me.TxtDepositUser = New System.Windows.Forms.TextBox()
        Me.ChkCashCust = New System.Windows.Forms.CheckBox()
        Me.TxtCashCustDate = New System.Windows.Forms.TextBox()
        Me.TxtCashCustUser = New System.Windows.Forms.TextBox()
        Me.ChkPaytype = New System.Windows.Forms.CheckBox()
        Me.TxtPayTypeDate = New System.Windows.Forms.TextBox()
        Me.TxtPayTypeUser = New System.Windows.Forms.TextBox()
        Me.ChkPassWd = New System.Windows.Forms.CheckBox()
        Me.TxtPassWdDate = New System.Windows.Forms.TextBox()
        Me.TxtPasswdUser = New System.Windows.Forms.TextBox()
        Me.ChkStaff = New System.Windows.Forms.CheckBox()
        Me.TxtStaffDate = New System.Windows.Forms.TextBox()
        Me.TxtStaffUser = New System.Windows.Forms.TextBox()
        Me.ChkLabour = New System.Windows.Forms.CheckBox()
        Me.TxtLabourDate = New System.Windows.Forms.TextBox()
        Me.TxtLabourUser = New System.Windows.Forms.TextBox()
        Me.ChkParts = New System.Windows.Forms.CheckBox()
        Me.TxtPartsDate = New System.Windows.Forms.TextBox()
        Me.TxtPartsUser = New System.Windows.Forms.TextBox()
        Me.ChkInAdj = New System.Windows.Forms.CheckBox()
        Me.TxtInAdjDate = New System.Windows.Forms.TextBox()
        Me.TxtInAdjUser = New System.Windows.Forms.TextBox()
        Me.ChkPO = New System.Windows.Forms.CheckBox()
        Me.TxtPODate = New System.Windows.Forms.TextBox()
        Me.TxtPOUser = New System.Windows.Forms.TextBox()
        Me.ChkPartRet = New System.Windows.Forms.CheckBox()
        Me.TxtPartRetDate = New System.Windows.Forms.TextBox()
        Me.TxtPartRetUser = New System.Windows.Forms.TextBox()
        Me.ChkEstimate = New System.Windows.Forms.CheckBox()
        Me.TxtEstimateDate = New System.Windows.Forms.TextBox()
        Me.TxtEstimateUser = New System.Windows.Forms.TextBox()
        Me.ChkEstPart = New System.Windows.Forms.CheckBox()
        Me.TxtEstPartDate = New System.Windows.Forms.TextBox()
        Me.TxtEstPartUser = New System.Windows.Forms.TextBox()
        Me.ChkEstLab = New System.Windows.Forms.CheckBox()
        Me.TxtEstLabDate = New System.Windows.Forms.TextBox()
        Me.TxtEstLabUser = New System.Windows.Forms.TextBox()
        Me.ChkWorder = New System.Windows.Forms.CheckBox()
        Me.TxtWorderDate = New System.Windows.Forms.TextBox()
        Me.TxtWorderUser = New System.Windows.Forms.TextBox()
        Me.ChkVendor = New System.Windows.Forms.CheckBox()
        Me.TxtVendorDate = New System.Windows.Forms.TextBox()
        Me.TxtVendorUser = New System.Windows.Forms.TextBox()
        Me.ChkPayable = New System.Windows.Forms.CheckBox()
        Me.TxtPayableDate = New System.Windows.Forms.TextBox()
        Me.TxtPayableUser = New System.Windows.Forms.TextBox()
        Me.ChkPayCash = New System.Windows.Forms.CheckBox()
        Me.TxtPayCashDate = New System.Windows.Forms.TextBox()
        Me.TxtPayCashUser = New System.Windows.Forms.TextBox()
        Me.ChkApType = New System.Windows.Forms.CheckBox()
        Me.TxtApTypeDate = New System.Windows.Forms.TextBox()
        Me.TxtApTypeUser = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.PBar = New System.Windows.Forms.ProgressBar()
        Me.BtnIndex = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.ChkCustomer.Location = New System.Drawing.Point(10, 40)
        Me.ChkCustomer.Name = "ChkCustomer"
        Me.ChkCustomer.Size = New System.Drawing.Size(220, 20)
        Me.ChkCustomer.TabIndex = 0
        Me.ChkCustomer.Text = "Customers"
        Me.TxtCustomerDate.Location = New System.Drawing.Point(235, 40)
        Me.TxtCustomerDate.Name = "TxtCustomerDate"
        Me.TxtCustomerDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtCustomerDate.TabIndex = 1
        Me.TxtCustomerDate.ReadOnly = True
        Me.TxtCustomerDate.TabStop = False
        Me.TxtCustomerUser.Location = New System.Drawing.Point(370, 40)
        Me.TxtCustomerUser.Name = "TxtCustomerUser"
        Me.TxtCustomerUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtCustomerUser.TabIndex = 2
        Me.TxtCustomerUser.ReadOnly = True
        Me.TxtCustomerUser.TabStop = False
        Me.ChkInvoice.Location = New System.Drawing.Point(10, 68)
        Me.ChkInvoice.Name = "ChkInvoice"
        Me.ChkInvoice.Size = New System.Drawing.Size(220, 20)
        Me.ChkInvoice.TabIndex = 3
        Me.ChkInvoice.Text = "Invoices"
        Me.TxtInvoiceDate.Location = New System.Drawing.Point(235, 68)
        Me.TxtInvoiceDate.Name = "TxtInvoiceDate"
        Me.TxtInvoiceDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtInvoiceDate.TabIndex = 4
        Me.TxtInvoiceDate.ReadOnly = True
        Me.TxtInvoiceDate.TabStop = False
        Me.TxtInvoiceUser.Location = New System.Drawing.Point(370, 68)
        Me.TxtInvoiceUser.Name = "TxtInvoiceUser"
        Me.TxtInvoiceUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtInvoiceUser.TabIndex = 5
        Me.TxtInvoiceUser.ReadOnly = True
        Me.TxtInvoiceUser.TabStop = False
        Me.ChkInvPart.Location = New System.Drawing.Point(10, 96)
        Me.ChkInvPart.Name = "ChkInvPart"
        Me.ChkInvPart.Size = New System.Drawing.Size(220, 20)
        Me.ChkInvPart.TabIndex = 6
        Me.ChkInvPart.Text = "Invoice Detail - Parts"
        Me.TxtInvPartDate.Location = New System.Drawing.Point(235, 96)
        Me.TxtInvPartDate.Name = "TxtInvPartDate"
        Me.TxtInvPartDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtInvPartDate.TabIndex = 7
        Me.TxtInvPartDate.ReadOnly = True
        Me.TxtInvPartDate.TabStop = False
        Me.TxtInvPartUser.Location = New System.Drawing.Point(370, 96)
        Me.TxtInvPartUser.Name = "TxtInvPartUser"
        Me.TxtInvPartUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtInvPartUser.TabIndex = 8
        Me.TxtInvPartUser.ReadOnly = True
        Me.TxtInvPartUser.TabStop = False
        Me.ChkInvLab.Location = New System.Drawing.Point(10, 124)
        Me.ChkInvLab.Name = "ChkInvLab"
        Me.ChkInvLab.Size = New System.Drawing.Size(220, 20)
        Me.ChkInvLab.TabIndex = 9
        Me.ChkInvLab.Text = "Invoice Detail - Labour"
        Me.TxtInvLabDate.Location = New System.Drawing.Point(235, 124)
        Me.TxtInvLabDate.Name = "TxtInvLabDate"
        Me.TxtInvLabDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtInvLabDate.TabIndex = 10
        Me.TxtInvLabDate.ReadOnly = True
        Me.TxtInvLabDate.TabStop = False
        Me.TxtInvLabUser.Location = New System.Drawing.Point(370, 124)
        Me.TxtInvLabUser.Name = "TxtInvLabUser"
        Me.TxtInvLabUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtInvLabUser.TabIndex = 11
        Me.TxtInvLabUser.ReadOnly = True
        Me.TxtInvLabUser.TabStop = False
        Me.ChkTrans.Location = New System.Drawing.Point(10, 152)
        Me.ChkTrans.Name = "ChkTrans"
        Me.ChkTrans.Size = New System.Drawing.Size(220, 20)
        Me.ChkTrans.TabIndex = 12
        Me.ChkTrans.Text = "A/R Transactions"
        Me.TxtTransDate.Location = New System.Drawing.Point(235, 152)
        Me.TxtTransDate.Name = "TxtTransDate"
        Me.TxtTransDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtTransDate.TabIndex = 13
        Me.TxtTransDate.ReadOnly = True
        Me.TxtTransDate.TabStop = False
        Me.TxtTransUser.Location = New System.Drawing.Point(370, 152)
        Me.TxtTransUser.Name = "TxtTransUser"
        Me.TxtTransUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtTransUser.TabIndex = 14
        Me.TxtTransUser.ReadOnly = True
        Me.TxtTransUser.TabStop = False
        Me.ChkCash.Location = New System.Drawing.Point(10, 180)
        Me.ChkCash.Name = "ChkCash"
        Me.ChkCash.Size = New System.Drawing.Size(220, 20)
        Me.ChkCash.TabIndex = 15
        Me.ChkCash.Text = "A/R Receipts"
        Me.TxtCashDate.Location = New System.Drawing.Point(235, 180)
        Me.TxtCashDate.Name = "TxtCashDate"
        Me.TxtCashDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtCashDate.TabIndex = 16
        Me.TxtCashDate.ReadOnly = True
        Me.TxtCashDate.TabStop = False
        Me.TxtCashUser.Location = New System.Drawing.Point(370, 180)
        Me.TxtCashUser.Name = "TxtCashUser"
        Me.TxtCashUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtCashUser.TabIndex = 17
        Me.TxtCashUser.ReadOnly = True
        Me.TxtCashUser.TabStop = False
        Me.ChkDeposit.Location = New System.Drawing.Point(10, 208)
        Me.ChkDeposit.Name = "ChkDeposit"
        Me.ChkDeposit.Size = New System.Drawing.Size(220, 20)
        Me.ChkDeposit.TabIndex = 18
        Me.ChkDeposit.Text = "Deposits"
        Me.TxtDepositDate.Location = New System.Drawing.Point(235, 208)
        Me.TxtDepositDate.Name = "TxtDepositDate"
        Me.TxtDepositDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtDepositDate.TabIndex = 19
        Me.TxtDepositDate.ReadOnly = True
        Me.TxtDepositDate.TabStop = False
        Me.TxtDepositUser.Location = New System.Drawing.Point(370, 208)
        Me.TxtDepositUser.Name = "TxtDepositUser"
        Me.TxtDepositUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtDepositUser.TabIndex = 20
        Me.TxtDepositUser.ReadOnly = True
        Me.TxtDepositUser.TabStop = False
        Me.ChkCashCust.Location = New System.Drawing.Point(10, 236)
        Me.ChkCashCust.Name = "ChkCashCust"
        Me.ChkCashCust.Size = New System.Drawing.Size(220, 20)
        Me.ChkCashCust.TabIndex = 21
        Me.ChkCashCust.Text = "One-Time Customers"
        Me.TxtCashCustDate.Location = New System.Drawing.Point(235, 236)
        Me.TxtCashCustDate.Name = "TxtCashCustDate"
        Me.TxtCashCustDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtCashCustDate.TabIndex = 22
        Me.TxtCashCustDate.ReadOnly = True
        Me.TxtCashCustDate.TabStop = False
        Me.TxtCashCustUser.Location = New System.Drawing.Point(370, 236)
        Me.TxtCashCustUser.Name = "TxtCashCustUser"
        Me.TxtCashCustUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtCashCustUser.TabIndex = 23
        Me.TxtCashCustUser.ReadOnly = True
        Me.TxtCashCustUser.TabStop = False
        Me.ChkPaytype.Location = New System.Drawing.Point(10, 264)
        Me.ChkPaytype.Name = "ChkPaytype"
        Me.ChkPaytype.Size = New System.Drawing.Size(220, 20)
        Me.ChkPaytype.TabIndex = 24
        Me.ChkPaytype.Text = "Payment Types"
        Me.TxtPayTypeDate.Location = New System.Drawing.Point(235, 264)
        Me.TxtPayTypeDate.Name = "TxtPayTypeDate"
        Me.TxtPayTypeDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtPayTypeDate.TabIndex = 25
        Me.TxtPayTypeDate.ReadOnly = True
        Me.TxtPayTypeDate.TabStop = False
        Me.TxtPayTypeUser.Location = New System.Drawing.Point(370, 264)
        Me.TxtPayTypeUser.Name = "TxtPayTypeUser"
        Me.TxtPayTypeUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtPayTypeUser.TabIndex = 26
        Me.TxtPayTypeUser.ReadOnly = True
        Me.TxtPayTypeUser.TabStop = False
        Me.ChkPassWd.Location = New System.Drawing.Point(10, 292)
        Me.ChkPassWd.Name = "ChkPassWd"
        Me.ChkPassWd.Size = New System.Drawing.Size(220, 20)
        Me.ChkPassWd.TabIndex = 27
        Me.ChkPassWd.Text = "Users / Passwords"
        Me.TxtPassWdDate.Location = New System.Drawing.Point(235, 292)
        Me.TxtPassWdDate.Name = "TxtPassWdDate"
        Me.TxtPassWdDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtPassWdDate.TabIndex = 28
        Me.TxtPassWdDate.ReadOnly = True
        Me.TxtPassWdDate.TabStop = False
        Me.TxtPasswdUser.Location = New System.Drawing.Point(370, 292)
        Me.TxtPasswdUser.Name = "TxtPasswdUser"
        Me.TxtPasswdUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtPasswdUser.TabIndex = 29
        Me.TxtPasswdUser.ReadOnly = True
        Me.TxtPasswdUser.TabStop = False
        Me.ChkStaff.Location = New System.Drawing.Point(10, 320)
        Me.ChkStaff.Name = "ChkStaff"
        Me.ChkStaff.Size = New System.Drawing.Size(220, 20)
        Me.ChkStaff.TabIndex = 30
        Me.ChkStaff.Text = "Employees"
        Me.TxtStaffDate.Location = New System.Drawing.Point(235, 320)
        Me.TxtStaffDate.Name = "TxtStaffDate"
        Me.TxtStaffDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtStaffDate.TabIndex = 31
        Me.TxtStaffDate.ReadOnly = True
        Me.TxtStaffDate.TabStop = False
        Me.TxtStaffUser.Location = New System.Drawing.Point(370, 320)
        Me.TxtStaffUser.Name = "TxtStaffUser"
        Me.TxtStaffUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtStaffUser.TabIndex = 32
        Me.TxtStaffUser.ReadOnly = True
        Me.TxtStaffUser.TabStop = False
        Me.ChkLabour.Location = New System.Drawing.Point(10, 348)
        Me.ChkLabour.Name = "ChkLabour"
        Me.ChkLabour.Size = New System.Drawing.Size(220, 20)
        Me.ChkLabour.TabIndex = 33
        Me.ChkLabour.Text = "Labour Codes"
        Me.TxtLabourDate.Location = New System.Drawing.Point(235, 348)
        Me.TxtLabourDate.Name = "TxtLabourDate"
        Me.TxtLabourDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtLabourDate.TabIndex = 34
        Me.TxtLabourDate.ReadOnly = True
        Me.TxtLabourDate.TabStop = False
        Me.TxtLabourUser.Location = New System.Drawing.Point(370, 348)
        Me.TxtLabourUser.Name = "TxtLabourUser"
        Me.TxtLabourUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtLabourUser.TabIndex = 35
        Me.TxtLabourUser.ReadOnly = True
        Me.TxtLabourUser.TabStop = False
        Me.ChkParts.Location = New System.Drawing.Point(480, 40)
        Me.ChkParts.Name = "ChkParts"
        Me.ChkParts.Size = New System.Drawing.Size(220, 20)
        Me.ChkParts.TabIndex = 36
        Me.ChkParts.Text = "Parts Inventory"
        Me.TxtPartsDate.Location = New System.Drawing.Point(705, 40)
        Me.TxtPartsDate.Name = "TxtPartsDate"
        Me.TxtPartsDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtPartsDate.TabIndex = 37
        Me.TxtPartsDate.ReadOnly = True
        Me.TxtPartsDate.TabStop = False
        Me.TxtPartsUser.Location = New System.Drawing.Point(840, 40)
        Me.TxtPartsUser.Name = "TxtPartsUser"
        Me.TxtPartsUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtPartsUser.TabIndex = 38
        Me.TxtPartsUser.ReadOnly = True
        Me.TxtPartsUser.TabStop = False
        Me.ChkInAdj.Location = New System.Drawing.Point(480, 68)
        Me.ChkInAdj.Name = "ChkInAdj"
        Me.ChkInAdj.Size = New System.Drawing.Size(220, 20)
        Me.ChkInAdj.TabIndex = 39
        Me.ChkInAdj.Text = "Inventory Adjustments"
        Me.TxtInAdjDate.Location = New System.Drawing.Point(705, 68)
        Me.TxtInAdjDate.Name = "TxtInAdjDate"
        Me.TxtInAdjDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtInAdjDate.TabIndex = 40
        Me.TxtInAdjDate.ReadOnly = True
        Me.TxtInAdjDate.TabStop = False
        Me.TxtInAdjUser.Location = New System.Drawing.Point(840, 68)
        Me.TxtInAdjUser.Name = "TxtInAdjUser"
        Me.TxtInAdjUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtInAdjUser.TabIndex = 41
        Me.TxtInAdjUser.ReadOnly = True
        Me.TxtInAdjUser.TabStop = False
        Me.ChkPO.Location = New System.Drawing.Point(480, 96)
        Me.ChkPO.Name = "ChkPO"
        Me.ChkPO.Size = New System.Drawing.Size(220, 20)
        Me.ChkPO.TabIndex = 42
        Me.ChkPO.Text = "Purchase Orders"
        Me.TxtPODate.Location = New System.Drawing.Point(705, 96)
        Me.TxtPODate.Name = "TxtPODate"
        Me.TxtPODate.Size = New System.Drawing.Size(130, 20)
        Me.TxtPODate.TabIndex = 43
        Me.TxtPODate.ReadOnly = True
        Me.TxtPODate.TabStop = False
        Me.TxtPOUser.Location = New System.Drawing.Point(840, 96)
        Me.TxtPOUser.Name = "TxtPOUser"
        Me.TxtPOUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtPOUser.TabIndex = 44
        Me.TxtPOUser.ReadOnly = True
        Me.TxtPOUser.TabStop = False
        Me.ChkPartRet.Location = New System.Drawing.Point(480, 124)
        Me.ChkPartRet.Name = "ChkPartRet"
        Me.ChkPartRet.Size = New System.Drawing.Size(220, 20)
        Me.ChkPartRet.TabIndex = 45
        Me.ChkPartRet.Text = "Parts Returns"
        Me.TxtPartRetDate.Location = New System.Drawing.Point(705, 124)
        Me.TxtPartRetDate.Name = "TxtPartRetDate"
        Me.TxtPartRetDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtPartRetDate.TabIndex = 46
        Me.TxtPartRetDate.ReadOnly = True
        Me.TxtPartRetDate.TabStop = False
        Me.TxtPartRetUser.Location = New System.Drawing.Point(840, 124)
        Me.TxtPartRetUser.Name = "TxtPartRetUser"
        Me.TxtPartRetUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtPartRetUser.TabIndex = 47
        Me.TxtPartRetUser.ReadOnly = True
        Me.TxtPartRetUser.TabStop = False
        Me.ChkEstimate.Location = New System.Drawing.Point(480, 152)
        Me.ChkEstimate.Name = "ChkEstimate"
        Me.ChkEstimate.Size = New System.Drawing.Size(220, 20)
        Me.ChkEstimate.TabIndex = 48
        Me.ChkEstimate.Text = "Estimates"
        Me.TxtEstimateDate.Location = New System.Drawing.Point(705, 152)
        Me.TxtEstimateDate.Name = "TxtEstimateDate"
        Me.TxtEstimateDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtEstimateDate.TabIndex = 49
        Me.TxtEstimateDate.ReadOnly = True
        Me.TxtEstimateDate.TabStop = False
        Me.TxtEstimateUser.Location = New System.Drawing.Point(840, 152)
        Me.TxtEstimateUser.Name = "TxtEstimateUser"
        Me.TxtEstimateUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtEstimateUser.TabIndex = 50
        Me.TxtEstimateUser.ReadOnly = True
        Me.TxtEstimateUser.TabStop = False
        Me.ChkEstPart.Location = New System.Drawing.Point(480, 180)
        Me.ChkEstPart.Name = "ChkEstPart"
        Me.ChkEstPart.Size = New System.Drawing.Size(220, 20)
        Me.ChkEstPart.TabIndex = 51
        Me.ChkEstPart.Text = "Estimate Detail - Parts"
        Me.TxtEstPartDate.Location = New System.Drawing.Point(705, 180)
        Me.TxtEstPartDate.Name = "TxtEstPartDate"
        Me.TxtEstPartDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtEstPartDate.TabIndex = 52
        Me.TxtEstPartDate.ReadOnly = True
        Me.TxtEstPartDate.TabStop = False
        Me.TxtEstPartUser.Location = New System.Drawing.Point(840, 180)
        Me.TxtEstPartUser.Name = "TxtEstPartUser"
        Me.TxtEstPartUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtEstPartUser.TabIndex = 53
        Me.TxtEstPartUser.ReadOnly = True
        Me.TxtEstPartUser.TabStop = False
        Me.ChkEstLab.Location = New System.Drawing.Point(480, 208)
        Me.ChkEstLab.Name = "ChkEstLab"
        Me.ChkEstLab.Size = New System.Drawing.Size(220, 20)
        Me.ChkEstLab.TabIndex = 54
        Me.ChkEstLab.Text = "Estimate Detail - Labour"
        Me.TxtEstLabDate.Location = New System.Drawing.Point(705, 208)
        Me.TxtEstLabDate.Name = "TxtEstLabDate"
        Me.TxtEstLabDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtEstLabDate.TabIndex = 55
        Me.TxtEstLabDate.ReadOnly = True
        Me.TxtEstLabDate.TabStop = False
        Me.TxtEstLabUser.Location = New System.Drawing.Point(840, 208)
        Me.TxtEstLabUser.Name = "TxtEstLabUser"
        Me.TxtEstLabUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtEstLabUser.TabIndex = 56
        Me.TxtEstLabUser.ReadOnly = True
        Me.TxtEstLabUser.TabStop = False
        Me.ChkWorder.Location = New System.Drawing.Point(480, 236)
        Me.ChkWorder.Name = "ChkWorder"
        Me.ChkWorder.Size = New System.Drawing.Size(220, 20)
        Me.ChkWorder.TabIndex = 57
        Me.ChkWorder.Text = "Work Orders"
        Me.TxtWorderDate.Location = New System.Drawing.Point(705, 236)
        Me.TxtWorderDate.Name = "TxtWorderDate"
        Me.TxtWorderDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtWorderDate.TabIndex = 58
        Me.TxtWorderDate.ReadOnly = True
        Me.TxtWorderDate.TabStop = False
        Me.TxtWorderUser.Location = New System.Drawing.Point(840, 236)
        Me.TxtWorderUser.Name = "TxtWorderUser"
        Me.TxtWorderUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtWorderUser.TabIndex = 59
        Me.TxtWorderUser.ReadOnly = True
        Me.TxtWorderUser.TabStop = False
        Me.ChkVendor.Location = New System.Drawing.Point(480, 264)
        Me.ChkVendor.Name = "ChkVendor"
        Me.ChkVendor.Size = New System.Drawing.Size(220, 20)
        Me.ChkVendor.TabIndex = 60
        Me.ChkVendor.Text = "Vendors"
        Me.TxtVendorDate.Location = New System.Drawing.Point(705, 264)
        Me.TxtVendorDate.Name = "TxtVendorDate"
        Me.TxtVendorDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtVendorDate.TabIndex = 61
        Me.TxtVendorDate.ReadOnly = True
        Me.TxtVendorDate.TabStop = False
        Me.TxtVendorUser.Location = New System.Drawing.Point(840, 264)
        Me.TxtVendorUser.Name = "TxtVendorUser"
        Me.TxtVendorUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtVendorUser.TabIndex = 62
        Me.TxtVendorUser.ReadOnly = True
        Me.TxtVendorUser.TabStop = False
        Me.ChkPayable.Location = New System.Drawing.Point(480, 292)
        Me.ChkPayable.Name = "ChkPayable"
        Me.ChkPayable.Size = New System.Drawing.Size(220, 20)
        Me.ChkPayable.TabIndex = 63
        Me.ChkPayable.Text = "Payables"
        Me.TxtPayableDate.Location = New System.Drawing.Point(705, 292)
        Me.TxtPayableDate.Name = "TxtPayableDate"
        Me.TxtPayableDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtPayableDate.TabIndex = 64
        Me.TxtPayableDate.ReadOnly = True
        Me.TxtPayableDate.TabStop = False
        Me.TxtPayableUser.Location = New System.Drawing.Point(840, 292)
        Me.TxtPayableUser.Name = "TxtPayableUser"
        Me.TxtPayableUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtPayableUser.TabIndex = 65
        Me.TxtPayableUser.ReadOnly = True
        Me.TxtPayableUser.TabStop = False
        Me.ChkPayCash.Location = New System.Drawing.Point(480, 320)
        Me.ChkPayCash.Name = "ChkPayCash"
        Me.ChkPayCash.Size = New System.Drawing.Size(220, 20)
        Me.ChkPayCash.TabIndex = 66
        Me.ChkPayCash.Text = "Payables Payments"
        Me.TxtPayCashDate.Location = New System.Drawing.Point(705, 320)
        Me.TxtPayCashDate.Name = "TxtPayCashDate"
        Me.TxtPayCashDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtPayCashDate.TabIndex = 67
        Me.TxtPayCashDate.ReadOnly = True
        Me.TxtPayCashDate.TabStop = False
        Me.TxtPayCashUser.Location = New System.Drawing.Point(840, 320)
        Me.TxtPayCashUser.Name = "TxtPayCashUser"
        Me.TxtPayCashUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtPayCashUser.TabIndex = 68
        Me.TxtPayCashUser.ReadOnly = True
        Me.TxtPayCashUser.TabStop = False
        Me.ChkApType.Location = New System.Drawing.Point(480, 348)
        Me.ChkApType.Name = "ChkApType"
        Me.ChkApType.Size = New System.Drawing.Size(220, 20)
        Me.ChkApType.TabIndex = 69
        Me.ChkApType.Text = "Payables Types"
        Me.TxtApTypeDate.Location = New System.Drawing.Point(705, 348)
        Me.TxtApTypeDate.Name = "TxtApTypeDate"
        Me.TxtApTypeDate.Size = New System.Drawing.Size(130, 20)
        Me.TxtApTypeDate.TabIndex = 70
        Me.TxtApTypeDate.ReadOnly = True
        Me.TxtApTypeDate.TabStop = False
        Me.TxtApTypeUser.Location = New System.Drawing.Point(840, 348)
        Me.TxtApTypeUser.Name = "TxtApTypeUser"
        Me.TxtApTypeUser.Size = New System.Drawing.Size(95, 20)
        Me.TxtApTypeUser.TabIndex = 71
        Me.TxtApTypeUser.ReadOnly = True
        Me.TxtApTypeUser.TabStop = False
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(600, 20)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Tick the files to Pack and Re-Index.   Last done on / by:"
        Me.Label1.AutoSize = True
        Me.LblMsg.Location = New System.Drawing.Point(10, 386)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(920, 20)
        Me.LblMsg.TabIndex = 73
        Me.LblMsg.ForeColor = System.Drawing.Color.Navy
        Me.PBar.Location = New System.Drawing.Point(10, 410)
        Me.PBar.Name = "PBar"
        Me.PBar.Size = New System.Drawing.Size(920, 20)
        Me.PBar.TabIndex = 74
        Me.BtnIndex.Location = New System.Drawing.Point(330, 445)
        Me.BtnIndex.Name = "BtnIndex"
        Me.BtnIndex.Size = New System.Drawing.Size(110, 27)
        Me.BtnIndex.TabIndex = 75
        Me.BtnIndex.Text = "&Re-Index"
        Me.BtnExit.Location = New System.Drawing.Point(490, 445)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(110, 27)
        Me.BtnExit.TabIndex = 76
        Me.BtnExit.Text = "E&xit"
        Me.Controls.Add(Me.ChkCustomer)
        Me.Controls.Add(Me.TxtCustomerDate)
        Me.Controls.Add(Me.TxtCustomerUser)
        Me.Controls.Add(Me.ChkInvoice)
        Me.Controls.Add(Me.TxtInvoiceDate)
        Me.Controls.Add(Me.TxtInvoiceUser)
        Me.Controls.Add(Me.ChkInvPart)
        Me.Controls.Add(Me.TxtInvPartDate)
        Me.Controls.Add(Me.TxtInvPartUser)
        Me.Controls.Add(Me.ChkInvLab)
        Me.Controls.Add(Me.TxtInvLabDate)
        Me.Controls.Add(Me.TxtInvLabUser)
        Me.Controls.Add(Me.ChkTrans)
        Me.Controls.Add(Me.TxtTransDate)
        Me.Controls.Add(Me.TxtTransUser)
        Me.Controls.Add(Me.ChkCash)
        Me.Controls.Add(Me.TxtCashDate)
        Me.Controls.Add(Me.TxtCashUser)
        Me.Controls.Add(Me.ChkDeposit)
        Me.Controls.Add(Me.TxtDepositDate)
        Me.Controls.Add(Me.TxtDepositUser)
        Me.Controls.Add(Me.ChkCashCust)
        Me.Controls.Add(Me.TxtCashCustDate)
        Me.Controls.Add(Me.TxtCashCustUser)
        Me.Controls.Add(Me.ChkPaytype)
        Me.Controls.Add(Me.TxtPayTypeDate)
        Me.Controls.Add(Me.TxtPayTypeUser)
        Me.Controls.Add(Me.ChkPassWd)
        Me.Controls.Add(Me.TxtPassWdDate)
        Me.Controls.Add(Me.TxtPasswdUser)
        Me.Controls.Add(Me.ChkStaff)
        Me.Controls.Add(Me.TxtStaffDate)
        Me.Controls.Add(Me.TxtStaffUser)
        Me.Controls.Add(Me.ChkLabour)
        Me.Controls.Add(Me.TxtLabourDate)
        Me.Controls.Add(Me.TxtLabourUser)
        Me.Controls.Add(Me.ChkParts)
        Me.Controls.Add(Me.TxtPartsDate)
        Me.Controls.Add(Me.TxtPartsUser)
        Me.Controls.Add(Me.ChkInAdj)
        Me.Controls.Add(Me.TxtInAdjDate)
        Me.Controls.Add(Me.TxtInAdjUser)
        Me.Controls.Add(Me.ChkPO)
        Me.Controls.Add(Me.TxtPODate)
        Me.Controls.Add(Me.TxtPOUser)
        Me.Controls.Add(Me.ChkPartRet)
        Me.Controls.Add(Me.TxtPartRetDate)
        Me.Controls.Add(Me.TxtPartRetUser)
        Me.Controls.Add(Me.ChkEstimate)
        Me.Controls.Add(Me.TxtEstimateDate)
        Me.Controls.Add(Me.TxtEstimateUser)
        Me.Controls.Add(Me.ChkEstPart)
        Me.Controls.Add(Me.TxtEstPartDate)
        Me.Controls.Add(Me.TxtEstPartUser)
        Me.Controls.Add(Me.ChkEstLab)
        Me.Controls.Add(Me.TxtEstLabDate)
        Me.Controls.Add(Me.TxtEstLabUser)
        Me.Controls.Add(Me.ChkWorder)
        Me.Controls.Add(Me.TxtWorderDate)
        Me.Controls.Add(Me.TxtWorderUser)
        Me.Controls.Add(Me.ChkVendor)
        Me.Controls.Add(Me.TxtVendorDate)
        Me.Controls.Add(Me.TxtVendorUser)
        Me.Controls.Add(Me.ChkPayable)
        Me.Controls.Add(Me.TxtPayableDate)
        Me.Controls.Add(Me.TxtPayableUser)
        Me.Controls.Add(Me.ChkPayCash)
        Me.Controls.Add(Me.TxtPayCashDate)
        Me.Controls.Add(Me.TxtPayCashUser)
        Me.Controls.Add(Me.ChkApType)
        Me.Controls.Add(Me.TxtApTypeDate)
        Me.Controls.Add(Me.TxtApTypeUser)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.PBar)
        Me.Controls.Add(Me.BtnIndex)
        Me.Controls.Add(Me.BtnExit)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(945, 485)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReIndex"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pack and Re-Index Data File"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
