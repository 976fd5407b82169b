Partial Class FrmInvoice
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInvoice))
        Me.MSInvMenu = New System.Windows.Forms.MenuStrip()
        Me.MnuInvFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvFindInvSch = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvFindQuickSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvFindSearchByDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvFindSearchByLabourCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvFindSearchByPartCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvFindSearchByWarranty = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvEditInvoiceHeader = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvEditInvoicePartsDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvEditInvoiceLabourDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvEditInvoiceServiceCall = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvEditShopSupplies = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvEditDiscount = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvEditCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvEditTransferOneTimeCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvParts = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvLabour = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvServiceCall = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvPartPO = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvPartPOPurchaseOrders = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvPartPOViewPurchaseOrders = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvPrevious = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvNotes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvNotesEnterEditNotes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvNotesDeleteNotes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvHours = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvSubLet = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvView = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvViewInvoiceHeader = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvViewPartsDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvViewLabourDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvViewServiceCall = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvViewInvoiceNotes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvViewWorkOrderDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvViewCustomerInformation = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvViewVehicleInvoiceHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvViewVehiceLeinHolders = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuViewPartsOrdered = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvStatusCloseDisplayedInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvStatusReOpenClosedInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvStatusMarkRemoveInvoiseDisplayedAsBadDebt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvStatusVOIDInvoiceDisplayed = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvPrintInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvPrintWorkOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvPrintAddressOnEnvelope = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvPrintAllOutstanding = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvPayment = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvPaymentOnAccountCustomers = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvPaymentOnAccountPaymentOnInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvPaymentOnAccountReceipts = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvPaymentOnAccountOverdueChargesApply = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvPaymentOnAccountCCForm = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvPaymentCashCustomers = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvPaymentCashCustomersPayment = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvPaymentCashCustomersReversePayment = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvPaymentAllTransactions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvPaymentCustomerTotalOutstanding = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvPaymentCustomerTotalCostMargin = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvDeductible = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvDeductibleInsured = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvDeductiblePayment = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvDeductiblePrintDeductibleInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvAppointment = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvVehicle = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvVehicleLienHolders = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvVehicleALLLienHolders = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvVehicleReminder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuInvVehicleDocuments = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvSMSText = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSFind = New System.Windows.Forms.ToolStripButton()
        Me.TSFindQS = New System.Windows.Forms.ToolStripButton()
        Me.TSFindDetail = New System.Windows.Forms.ToolStripButton()
        Me.TSNew = New System.Windows.Forms.ToolStripButton()
        Me.TSParts = New System.Windows.Forms.ToolStripButton()
        Me.TSLabour = New System.Windows.Forms.ToolStripButton()
        Me.TSServiceCall = New System.Windows.Forms.ToolStripButton()
        Me.TSPartsPO = New System.Windows.Forms.ToolStripButton()
        Me.TSPrevious = New System.Windows.Forms.ToolStripButton()
        Me.TSNext = New System.Windows.Forms.ToolStripButton()
        Me.TSNOTES = New System.Windows.Forms.ToolStripButton()
        Me.TSSubLet = New System.Windows.Forms.ToolStripButton()
        Me.TSClose = New System.Windows.Forms.ToolStripButton()
        Me.TSPrint = New System.Windows.Forms.ToolStripButton()
        Me.TSDiscount = New System.Windows.Forms.ToolStripButton()
        Me.TSReminder = New System.Windows.Forms.ToolStripButton()
        Me.TSSMSText = New System.Windows.Forms.ToolStripButton()
        Me.TSExit = New System.Windows.Forms.ToolStripButton()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.LblClaimNo = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.LblServiceCall = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.LblLevy = New System.Windows.Forms.Label()
        Me.LblReferredBy = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.LnkCreditCard = New System.Windows.Forms.LinkLabel()
        Me.LblOtherTax4Text = New System.Windows.Forms.Label()
        Me.LblOtherTax4 = New System.Windows.Forms.Label()
        Me.LblOtherTax3Text = New System.Windows.Forms.Label()
        Me.LblOtherTax3 = New System.Windows.Forms.Label()
        Me.LblInsTo = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LblIns_Policy = New System.Windows.Forms.Label()
        Me.LblIns_From = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.LblInspection_No = New System.Windows.Forms.Label()
        Me.LblInspection_date = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.LblCostCenter = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.LblGlCode = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.LblCustRef = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.LblChg = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.LblCredit = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.LblDebit = New System.Windows.Forms.Label()
        Me.LblCustBal = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.LblConf = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.LblBodyStyle = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.LblEngineSerial = New System.Windows.Forms.Label()
        Me.LlEMail = New System.Windows.Forms.LinkLabel()
        Me.LblFleet = New System.Windows.Forms.Label()
        Me.LblWarrantyDate = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.LblModel = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LblSixId = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LblServiceDue = New System.Windows.Forms.Label()
        Me.LblHoursDue = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ChkSupYn = New System.Windows.Forms.CheckBox()
        Me.LblDueDate = New System.Windows.Forms.Label()
        Me.ChkAcct = New System.Windows.Forms.CheckBox()
        Me.LblKmMpDue = New System.Windows.Forms.Label()
        Me.LblAmt_Paid = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.LblMileageDue = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblInterest = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.LblOtherTax2Text = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblOtherTax2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblOtherTax1Text = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblOtherTax1 = New System.Windows.Forms.Label()
        Me.LblPstText = New System.Windows.Forms.Label()
        Me.LblOrderNum = New System.Windows.Forms.Label()
        Me.LblPst = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblGstText = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.LblGst = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.LblBadDebt = New System.Windows.Forms.Label()
        Me.LblSubTot = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LblMech = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LblDisCount = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblSupplies = New System.Windows.Forms.Label()
        Me.LblVoid = New System.Windows.Forms.Label()
        Me.LblLabourCap = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LblLabour = New System.Windows.Forms.Label()
        Me.LblPhoneCap = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LblFaxCap = New System.Windows.Forms.Label()
        Me.LblInvDate = New System.Windows.Forms.Label()
        Me.LblParts = New System.Windows.Forms.Label()
        Me.LblInvoice = New System.Windows.Forms.Label()
        Me.LblOutStand = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LblPosted = New System.Windows.Forms.Label()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.LblCust_Id = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LblContact = New System.Windows.Forms.Label()
        Me.ChkChgPst = New System.Windows.Forms.CheckBox()
        Me.LblCompany = New System.Windows.Forms.Label()
        Me.LblAddr1 = New System.Windows.Forms.Label()
        Me.LblAddr2 = New System.Windows.Forms.Label()
        Me.LblCity = New System.Windows.Forms.Label()
        Me.LblProvince = New System.Windows.Forms.Label()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.LblRemarks = New System.Windows.Forms.Label()
        Me.LblPostalCode = New System.Windows.Forms.Label()
        Me.LblFax = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LblCellNo = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LblPlateNo = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LblUnitNo = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.LblDecal = New System.Windows.Forms.Label()
        Me.LblMVDate = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.LblYear = New System.Windows.Forms.Label()
        Me.LblPstNo = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LblPstNoText = New System.Windows.Forms.Label()
        Me.LblMake = New System.Windows.Forms.Label()
        Me.LblHours = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.LblVeh_Id = New System.Windows.Forms.Label()
        Me.LblKmMp = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.LblMileage = New System.Windows.Forms.Label()
        Me.LblRegNo = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LblPoNum = New System.Windows.Forms.Label()
        Me.LblUserWO = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.LblFeeGSTText = New System.Windows.Forms.Label()
        Me.LblFeePSTText = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.LblFeeAmount = New System.Windows.Forms.Label()
        Me.LblFeeGst = New System.Windows.Forms.Label()
        Me.LblFeePst = New System.Windows.Forms.Label()
        Me.LblFeeTotal = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.LblInvTotal = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.MSInvMenu.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MSInvMenu
        '
        Me.MSInvMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuInvFind, Me.MnuInvNew, Me.MnuInvEdit, Me.MnuInvParts, Me.MnuInvLabour, Me.MnuInvServiceCall, Me.MnuInvPartPO, Me.MnuInvPrevious, Me.MnuInvNext, Me.MnuInvNotes, Me.MnuInvHours, Me.MnuInvSubLet, Me.MnuInvView, Me.MnuInvStatus, Me.MnuInvPrint, Me.MnuInvPayment, Me.MnuInvDeductible, Me.MnuInvAppointment, Me.MnuInvVehicle, Me.MnuInvSMSText, Me.MnuInvExit})
        Me.MSInvMenu.Location = New System.Drawing.Point(0, 0)
        Me.MSInvMenu.Name = "MSInvMenu"
        Me.MSInvMenu.Size = New System.Drawing.Size(1382, 24)
        Me.MSInvMenu.TabIndex = 251
        Me.MSInvMenu.Text = "Invoice"
        '
        'MnuInvFind
        '
        Me.MnuInvFind.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuInvFindInvSch, Me.MnuInvFindQuickSearch, Me.MnuInvFindSearchByDetail, Me.ToolStripSeparator11, Me.MnuInvFindSearchByLabourCode, Me.MnuInvFindSearchByPartCode, Me.ToolStripSeparator22, Me.MnuInvFindSearchByWarranty})
        Me.MnuInvFind.Name = "MnuInvFind"
        Me.MnuInvFind.Size = New System.Drawing.Size(42, 20)
        Me.MnuInvFind.Text = "&Find"
        Me.MnuInvFind.ToolTipText = "Search Previously created Invoices"
        '
        'MnuInvFindInvSch
        '
        Me.MnuInvFindInvSch.Name = "MnuInvFindInvSch"
        Me.MnuInvFindInvSch.Size = New System.Drawing.Size(317, 22)
        Me.MnuInvFindInvSch.Text = "&Search Invoice by Customer / Invoice Number"
        Me.MnuInvFindInvSch.ToolTipText = "Search Invoice by Customer and Invoice Number"
        '
        'MnuInvFindQuickSearch
        '
        Me.MnuInvFindQuickSearch.Name = "MnuInvFindQuickSearch"
        Me.MnuInvFindQuickSearch.Size = New System.Drawing.Size(317, 22)
        Me.MnuInvFindQuickSearch.Text = "&Quick Search"
        Me.MnuInvFindQuickSearch.ToolTipText = "Search Invoice by Invoice Number or Work Order Number"
        '
        'MnuInvFindSearchByDetail
        '
        Me.MnuInvFindSearchByDetail.Name = "MnuInvFindSearchByDetail"
        Me.MnuInvFindSearchByDetail.Size = New System.Drawing.Size(317, 22)
        Me.MnuInvFindSearchByDetail.Text = "Search &Detail Search of Invoice"
        Me.MnuInvFindSearchByDetail.ToolTipText = "Search Invoice by Vehicle Information"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(314, 6)
        '
        'MnuInvFindSearchByLabourCode
        '
        Me.MnuInvFindSearchByLabourCode.Name = "MnuInvFindSearchByLabourCode"
        Me.MnuInvFindSearchByLabourCode.Size = New System.Drawing.Size(317, 22)
        Me.MnuInvFindSearchByLabourCode.Text = "Search Invoice by &Labour Code"
        '
        'MnuInvFindSearchByPartCode
        '
        Me.MnuInvFindSearchByPartCode.Name = "MnuInvFindSearchByPartCode"
        Me.MnuInvFindSearchByPartCode.Size = New System.Drawing.Size(317, 22)
        Me.MnuInvFindSearchByPartCode.Text = "Search Invoice by &Part Code"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(314, 6)
        '
        'MnuInvFindSearchByWarranty
        '
        Me.MnuInvFindSearchByWarranty.Name = "MnuInvFindSearchByWarranty"
        Me.MnuInvFindSearchByWarranty.Size = New System.Drawing.Size(317, 22)
        Me.MnuInvFindSearchByWarranty.Text = "Search by &Warranty Expiry Date"
        '
        'MnuInvNew
        '
        Me.MnuInvNew.Name = "MnuInvNew"
        Me.MnuInvNew.Size = New System.Drawing.Size(43, 20)
        Me.MnuInvNew.Text = "&New"
        Me.MnuInvNew.ToolTipText = "Create A New Invoice"
        '
        'MnuInvEdit
        '
        Me.MnuInvEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuInvEditInvoiceHeader, Me.MnuInvEditInvoicePartsDetail, Me.MnuInvEditInvoiceLabourDetail, Me.MnuInvEditInvoiceServiceCall, Me.ToolStripSeparator2, Me.MnuInvEditShopSupplies, Me.MnuInvEditDiscount, Me.ToolStripSeparator1, Me.MnuInvEditCustomer, Me.ToolStripSeparator21, Me.MnuInvEditTransferOneTimeCustomer})
        Me.MnuInvEdit.Name = "MnuInvEdit"
        Me.MnuInvEdit.Size = New System.Drawing.Size(39, 20)
        Me.MnuInvEdit.Text = "&Edit"
        Me.MnuInvEdit.ToolTipText = "Edit (Change) Invoice"
        '
        'MnuInvEditInvoiceHeader
        '
        Me.MnuInvEditInvoiceHeader.Name = "MnuInvEditInvoiceHeader"
        Me.MnuInvEditInvoiceHeader.Size = New System.Drawing.Size(364, 22)
        Me.MnuInvEditInvoiceHeader.Text = "&Invoice Header"
        Me.MnuInvEditInvoiceHeader.ToolTipText = "Edit (Modify) Customer / Vehicle information on the Invoice"
        '
        'MnuInvEditInvoicePartsDetail
        '
        Me.MnuInvEditInvoicePartsDetail.Name = "MnuInvEditInvoicePartsDetail"
        Me.MnuInvEditInvoicePartsDetail.Size = New System.Drawing.Size(364, 22)
        Me.MnuInvEditInvoicePartsDetail.Text = "Invoice &Parts Detail"
        Me.MnuInvEditInvoicePartsDetail.ToolTipText = "Change (Modify) Invoiced Parts"
        '
        'MnuInvEditInvoiceLabourDetail
        '
        Me.MnuInvEditInvoiceLabourDetail.Name = "MnuInvEditInvoiceLabourDetail"
        Me.MnuInvEditInvoiceLabourDetail.Size = New System.Drawing.Size(364, 22)
        Me.MnuInvEditInvoiceLabourDetail.Text = "Invoice &Labour Detail"
        Me.MnuInvEditInvoiceLabourDetail.ToolTipText = "Change (Modify) Invoice Labour "
        '
        'MnuInvEditInvoiceServiceCall
        '
        Me.MnuInvEditInvoiceServiceCall.Name = "MnuInvEditInvoiceServiceCall"
        Me.MnuInvEditInvoiceServiceCall.Size = New System.Drawing.Size(364, 22)
        Me.MnuInvEditInvoiceServiceCall.Text = "Ser&vice Call"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(361, 6)
        '
        'MnuInvEditShopSupplies
        '
        Me.MnuInvEditShopSupplies.Name = "MnuInvEditShopSupplies"
        Me.MnuInvEditShopSupplies.Size = New System.Drawing.Size(364, 22)
        Me.MnuInvEditShopSupplies.Text = "S&hop Supplies"
        Me.MnuInvEditShopSupplies.ToolTipText = "Manually Enter Shop Supplies amount"
        '
        'MnuInvEditDiscount
        '
        Me.MnuInvEditDiscount.Name = "MnuInvEditDiscount"
        Me.MnuInvEditDiscount.Size = New System.Drawing.Size(364, 22)
        Me.MnuInvEditDiscount.Text = "&Discount"
        Me.MnuInvEditDiscount.ToolTipText = "Enter Discount on the displayed Invoice"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(361, 6)
        '
        'MnuInvEditCustomer
        '
        Me.MnuInvEditCustomer.Name = "MnuInvEditCustomer"
        Me.MnuInvEditCustomer.Size = New System.Drawing.Size(364, 22)
        Me.MnuInvEditCustomer.Text = "&Customer"
        Me.MnuInvEditCustomer.ToolTipText = "Change (Modify) on account Customer Profile"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(361, 6)
        '
        'MnuInvEditTransferOneTimeCustomer
        '
        Me.MnuInvEditTransferOneTimeCustomer.Name = "MnuInvEditTransferOneTimeCustomer"
        Me.MnuInvEditTransferOneTimeCustomer.Size = New System.Drawing.Size(364, 22)
        Me.MnuInvEditTransferOneTimeCustomer.Text = "Transfer One-Time Customer to On-Account Cus&tomer"
        '
        'MnuInvParts
        '
        Me.MnuInvParts.Name = "MnuInvParts"
        Me.MnuInvParts.Size = New System.Drawing.Size(45, 20)
        Me.MnuInvParts.Text = "&Parts"
        Me.MnuInvParts.ToolTipText = "Invoice Parts"
        '
        'MnuInvLabour
        '
        Me.MnuInvLabour.Name = "MnuInvLabour"
        Me.MnuInvLabour.Size = New System.Drawing.Size(56, 20)
        Me.MnuInvLabour.Text = "&Labour"
        Me.MnuInvLabour.ToolTipText = "Invoice Labour"
        '
        'MnuInvServiceCall
        '
        Me.MnuInvServiceCall.Name = "MnuInvServiceCall"
        Me.MnuInvServiceCall.Size = New System.Drawing.Size(79, 20)
        Me.MnuInvServiceCall.Text = "Service &Call"
        '
        'MnuInvPartPO
        '
        Me.MnuInvPartPO.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuInvPartPOPurchaseOrders, Me.ToolStripSeparator24, Me.MnuInvPartPOViewPurchaseOrders})
        Me.MnuInvPartPO.Name = "MnuInvPartPO"
        Me.MnuInvPartPO.Size = New System.Drawing.Size(69, 20)
        Me.MnuInvPartPO.Text = "P&arts P/O"
        '
        'MnuInvPartPOPurchaseOrders
        '
        Me.MnuInvPartPOPurchaseOrders.Name = "MnuInvPartPOPurchaseOrders"
        Me.MnuInvPartPOPurchaseOrders.Size = New System.Drawing.Size(255, 22)
        Me.MnuInvPartPOPurchaseOrders.Text = "Parts Purchase &Order"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(252, 6)
        '
        'MnuInvPartPOViewPurchaseOrders
        '
        Me.MnuInvPartPOViewPurchaseOrders.Name = "MnuInvPartPOViewPurchaseOrders"
        Me.MnuInvPartPOViewPurchaseOrders.Size = New System.Drawing.Size(255, 22)
        Me.MnuInvPartPOViewPurchaseOrders.Text = "View &P/O Numbers on this Invoice"
        '
        'MnuInvPrevious
        '
        Me.MnuInvPrevious.Name = "MnuInvPrevious"
        Me.MnuInvPrevious.Size = New System.Drawing.Size(64, 20)
        Me.MnuInvPrevious.Text = "Pre&vious"
        Me.MnuInvPrevious.ToolTipText = "Move to Previous Invoice"
        '
        'MnuInvNext
        '
        Me.MnuInvNext.Name = "MnuInvNext"
        Me.MnuInvNext.Size = New System.Drawing.Size(44, 20)
        Me.MnuInvNext.Text = "Nex&t"
        Me.MnuInvNext.ToolTipText = "Move to Next Invoice"
        '
        'MnuInvNotes
        '
        Me.MnuInvNotes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuInvNotesEnterEditNotes, Me.MnuInvNotesDeleteNotes})
        Me.MnuInvNotes.Name = "MnuInvNotes"
        Me.MnuInvNotes.Size = New System.Drawing.Size(50, 20)
        Me.MnuInvNotes.Text = "N&otes"
        Me.MnuInvNotes.ToolTipText = "Notes to be attached to the Invoice"
        '
        'MnuInvNotesEnterEditNotes
        '
        Me.MnuInvNotesEnterEditNotes.Name = "MnuInvNotesEnterEditNotes"
        Me.MnuInvNotesEnterEditNotes.Size = New System.Drawing.Size(161, 22)
        Me.MnuInvNotesEnterEditNotes.Text = "Enter / &Edit Note"
        Me.MnuInvNotesEnterEditNotes.ToolTipText = "Enter / Modify notes to be attached and printed to the displayed invoice"
        '
        'MnuInvNotesDeleteNotes
        '
        Me.MnuInvNotesDeleteNotes.Name = "MnuInvNotesDeleteNotes"
        Me.MnuInvNotesDeleteNotes.Size = New System.Drawing.Size(161, 22)
        Me.MnuInvNotesDeleteNotes.Text = "&Delete Note"
        Me.MnuInvNotesDeleteNotes.ToolTipText = "Delete (Remove) Notes previously entered"
        '
        'MnuInvHours
        '
        Me.MnuInvHours.Name = "MnuInvHours"
        Me.MnuInvHours.Size = New System.Drawing.Size(51, 20)
        Me.MnuInvHours.Text = "&Hours"
        '
        'MnuInvSubLet
        '
        Me.MnuInvSubLet.Name = "MnuInvSubLet"
        Me.MnuInvSubLet.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuInvSubLet.Size = New System.Drawing.Size(52, 20)
        Me.MnuInvSubLet.Text = "Su&blet"
        '
        'MnuInvView
        '
        Me.MnuInvView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuInvViewInvoiceHeader, Me.MnuInvViewPartsDetail, Me.MnuInvViewLabourDetail, Me.MnuInvViewServiceCall, Me.MnuInvViewInvoiceNotes, Me.MnuInvViewWorkOrderDetail, Me.ToolStripSeparator3, Me.MnuInvViewCustomerInformation, Me.ToolStripSeparator4, Me.MnuInvViewVehicleInvoiceHistory, Me.ToolStripSeparator20, Me.MnuInvViewVehiceLeinHolders, Me.ToolStripSeparator23, Me.MnuViewPartsOrdered})
        Me.MnuInvView.Name = "MnuInvView"
        Me.MnuInvView.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuInvView.Size = New System.Drawing.Size(44, 20)
        Me.MnuInvView.Text = "&View"
        Me.MnuInvView.ToolTipText = "View Invoice and related links"
        '
        'MnuInvViewInvoiceHeader
        '
        Me.MnuInvViewInvoiceHeader.Name = "MnuInvViewInvoiceHeader"
        Me.MnuInvViewInvoiceHeader.Size = New System.Drawing.Size(368, 22)
        Me.MnuInvViewInvoiceHeader.Text = "Invoice &Header"
        Me.MnuInvViewInvoiceHeader.ToolTipText = "View Invoice Header (Customer and Vehicle information)"
        '
        'MnuInvViewPartsDetail
        '
        Me.MnuInvViewPartsDetail.Name = "MnuInvViewPartsDetail"
        Me.MnuInvViewPartsDetail.Size = New System.Drawing.Size(368, 22)
        Me.MnuInvViewPartsDetail.Text = "&Parts Detail"
        Me.MnuInvViewPartsDetail.ToolTipText = "View Invoice Parts detail"
        '
        'MnuInvViewLabourDetail
        '
        Me.MnuInvViewLabourDetail.Name = "MnuInvViewLabourDetail"
        Me.MnuInvViewLabourDetail.Size = New System.Drawing.Size(368, 22)
        Me.MnuInvViewLabourDetail.Text = "&Labour Detail"
        Me.MnuInvViewLabourDetail.ToolTipText = "View Invoice Labour Detail"
        '
        'MnuInvViewServiceCall
        '
        Me.MnuInvViewServiceCall.Name = "MnuInvViewServiceCall"
        Me.MnuInvViewServiceCall.Size = New System.Drawing.Size(368, 22)
        Me.MnuInvViewServiceCall.Text = "Service C&all"
        '
        'MnuInvViewInvoiceNotes
        '
        Me.MnuInvViewInvoiceNotes.Name = "MnuInvViewInvoiceNotes"
        Me.MnuInvViewInvoiceNotes.Size = New System.Drawing.Size(368, 22)
        Me.MnuInvViewInvoiceNotes.Text = "Invoice &Notes"
        Me.MnuInvViewInvoiceNotes.ToolTipText = "View Invoice Notes"
        '
        'MnuInvViewWorkOrderDetail
        '
        Me.MnuInvViewWorkOrderDetail.Name = "MnuInvViewWorkOrderDetail"
        Me.MnuInvViewWorkOrderDetail.Size = New System.Drawing.Size(368, 22)
        Me.MnuInvViewWorkOrderDetail.Text = "&Work Order Detail"
        Me.MnuInvViewWorkOrderDetail.ToolTipText = "View Work Order Detail attached to the displayed Invoice"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(365, 6)
        '
        'MnuInvViewCustomerInformation
        '
        Me.MnuInvViewCustomerInformation.Name = "MnuInvViewCustomerInformation"
        Me.MnuInvViewCustomerInformation.Size = New System.Drawing.Size(368, 22)
        Me.MnuInvViewCustomerInformation.Text = "&Customer Information"
        Me.MnuInvViewCustomerInformation.ToolTipText = "View Customer Profile"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(365, 6)
        '
        'MnuInvViewVehicleInvoiceHistory
        '
        Me.MnuInvViewVehicleInvoiceHistory.Name = "MnuInvViewVehicleInvoiceHistory"
        Me.MnuInvViewVehicleInvoiceHistory.Size = New System.Drawing.Size(368, 22)
        Me.MnuInvViewVehicleInvoiceHistory.Text = "Vehic&le Invoice History"
        Me.MnuInvViewVehicleInvoiceHistory.ToolTipText = "View Vehicle Invoice history on Displayed Invoice "
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(365, 6)
        '
        'MnuInvViewVehiceLeinHolders
        '
        Me.MnuInvViewVehiceLeinHolders.Name = "MnuInvViewVehiceLeinHolders"
        Me.MnuInvViewVehiceLeinHolders.Size = New System.Drawing.Size(368, 22)
        Me.MnuInvViewVehiceLeinHolders.Text = "All L&ien Holders on Customer Vehicle(s)"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(365, 6)
        '
        'MnuViewPartsOrdered
        '
        Me.MnuViewPartsOrdered.Name = "MnuViewPartsOrdered"
        Me.MnuViewPartsOrdered.Size = New System.Drawing.Size(368, 22)
        Me.MnuViewPartsOrdered.Text = "Parts Purchase&d and transferred to Work Order - Invoice"
        '
        'MnuInvStatus
        '
        Me.MnuInvStatus.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuInvStatusCloseDisplayedInvoice, Me.MnuInvStatusReOpenClosedInvoice, Me.ToolStripSeparator5, Me.MnuInvStatusMarkRemoveInvoiseDisplayedAsBadDebt, Me.ToolStripSeparator6, Me.MnuInvStatusVOIDInvoiceDisplayed})
        Me.MnuInvStatus.Name = "MnuInvStatus"
        Me.MnuInvStatus.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuInvStatus.Size = New System.Drawing.Size(51, 20)
        Me.MnuInvStatus.Text = "Stat&us"
        Me.MnuInvStatus.ToolTipText = "Invoice Status (Open, Closed, Void, Bad Debt)"
        '
        'MnuInvStatusCloseDisplayedInvoice
        '
        Me.MnuInvStatusCloseDisplayedInvoice.Name = "MnuInvStatusCloseDisplayedInvoice"
        Me.MnuInvStatusCloseDisplayedInvoice.Size = New System.Drawing.Size(309, 22)
        Me.MnuInvStatusCloseDisplayedInvoice.Text = "Close &Displayed Invoice"
        Me.MnuInvStatusCloseDisplayedInvoice.ToolTipText = "Close (Post) Invoice so no additions or changes will be allowed"
        '
        'MnuInvStatusReOpenClosedInvoice
        '
        Me.MnuInvStatusReOpenClosedInvoice.Name = "MnuInvStatusReOpenClosedInvoice"
        Me.MnuInvStatusReOpenClosedInvoice.Size = New System.Drawing.Size(309, 22)
        Me.MnuInvStatusReOpenClosedInvoice.Text = "&Re-Open Closed Invoice"
        Me.MnuInvStatusReOpenClosedInvoice.ToolTipText = "Re-Open Invoice to modify/ change invoice data"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(306, 6)
        '
        'MnuInvStatusMarkRemoveInvoiseDisplayedAsBadDebt
        '
        Me.MnuInvStatusMarkRemoveInvoiseDisplayedAsBadDebt.Name = "MnuInvStatusMarkRemoveInvoiseDisplayedAsBadDebt"
        Me.MnuInvStatusMarkRemoveInvoiseDisplayedAsBadDebt.Size = New System.Drawing.Size(309, 22)
        Me.MnuInvStatusMarkRemoveInvoiseDisplayedAsBadDebt.Text = "&Mark/Remove Invoice Displayed as Bad Debt"
        Me.MnuInvStatusMarkRemoveInvoiseDisplayedAsBadDebt.ToolTipText = "Mark/Remove displayed Invoice as Bad Debt"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(306, 6)
        '
        'MnuInvStatusVOIDInvoiceDisplayed
        '
        Me.MnuInvStatusVOIDInvoiceDisplayed.Name = "MnuInvStatusVOIDInvoiceDisplayed"
        Me.MnuInvStatusVOIDInvoiceDisplayed.Size = New System.Drawing.Size(309, 22)
        Me.MnuInvStatusVOIDInvoiceDisplayed.Text = "&VOID Invoice Displayed"
        Me.MnuInvStatusVOIDInvoiceDisplayed.ToolTipText = "Mark Invoice as VOID - Once marked as Void Invoice # cannot be used again"
        '
        'MnuInvPrint
        '
        Me.MnuInvPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuInvPrintInvoice, Me.MnuInvPrintWorkOrder, Me.ToolStripSeparator12, Me.MnuInvPrintAddressOnEnvelope, Me.ToolStripSeparator14, Me.MnuInvPrintAllOutstanding})
        Me.MnuInvPrint.Name = "MnuInvPrint"
        Me.MnuInvPrint.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuInvPrint.Size = New System.Drawing.Size(44, 20)
        Me.MnuInvPrint.Text = "P&rint"
        Me.MnuInvPrint.ToolTipText = "Print Invoice / Envelopes"
        '
        'MnuInvPrintInvoice
        '
        Me.MnuInvPrintInvoice.Name = "MnuInvPrintInvoice"
        Me.MnuInvPrintInvoice.Size = New System.Drawing.Size(416, 22)
        Me.MnuInvPrintInvoice.Text = "&Invoice"
        Me.MnuInvPrintInvoice.ToolTipText = "Print Invoice Displayed"
        '
        'MnuInvPrintWorkOrder
        '
        Me.MnuInvPrintWorkOrder.Name = "MnuInvPrintWorkOrder"
        Me.MnuInvPrintWorkOrder.Size = New System.Drawing.Size(416, 22)
        Me.MnuInvPrintWorkOrder.Text = "&Work Order"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(413, 6)
        '
        'MnuInvPrintAddressOnEnvelope
        '
        Me.MnuInvPrintAddressOnEnvelope.Name = "MnuInvPrintAddressOnEnvelope"
        Me.MnuInvPrintAddressOnEnvelope.Size = New System.Drawing.Size(416, 22)
        Me.MnuInvPrintAddressOnEnvelope.Text = "&Address on Envelope"
        Me.MnuInvPrintAddressOnEnvelope.ToolTipText = "Print Customer address displayed  on Envelope"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(413, 6)
        '
        'MnuInvPrintAllOutstanding
        '
        Me.MnuInvPrintAllOutstanding.Name = "MnuInvPrintAllOutstanding"
        Me.MnuInvPrintAllOutstanding.Size = New System.Drawing.Size(416, 22)
        Me.MnuInvPrintAllOutstanding.Text = "Print All &Outstanding Invoice of On Account Customer Displayed"
        '
        'MnuInvPayment
        '
        Me.MnuInvPayment.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuInvPaymentOnAccountCustomers, Me.MnuInvPaymentCashCustomers, Me.ToolStripSeparator7, Me.MnuInvPaymentAllTransactions, Me.ToolStripSeparator8, Me.MnuInvPaymentCustomerTotalOutstanding, Me.ToolStripSeparator13, Me.MnuInvPaymentCustomerTotalCostMargin})
        Me.MnuInvPayment.Name = "MnuInvPayment"
        Me.MnuInvPayment.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuInvPayment.Size = New System.Drawing.Size(66, 20)
        Me.MnuInvPayment.Text = "Pa&yment"
        Me.MnuInvPayment.ToolTipText = "Payment (Receipts) on Invoice Displayed"
        '
        'MnuInvPaymentOnAccountCustomers
        '
        Me.MnuInvPaymentOnAccountCustomers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuInvPaymentOnAccountPaymentOnInvoice, Me.ToolStripSeparator17, Me.MnuInvPaymentOnAccountReceipts, Me.ToolStripSeparator16, Me.MnuInvPaymentOnAccountOverdueChargesApply, Me.ToolStripSeparator15, Me.MnuInvPaymentOnAccountCCForm})
        Me.MnuInvPaymentOnAccountCustomers.Name = "MnuInvPaymentOnAccountCustomers"
        Me.MnuInvPaymentOnAccountCustomers.Size = New System.Drawing.Size(308, 22)
        Me.MnuInvPaymentOnAccountCustomers.Text = "&On Account Customers"
        Me.MnuInvPaymentOnAccountCustomers.ToolTipText = "Applies to On-Account Customers "
        '
        'MnuInvPaymentOnAccountPaymentOnInvoice
        '
        Me.MnuInvPaymentOnAccountPaymentOnInvoice.Name = "MnuInvPaymentOnAccountPaymentOnInvoice"
        Me.MnuInvPaymentOnAccountPaymentOnInvoice.Size = New System.Drawing.Size(268, 22)
        Me.MnuInvPaymentOnAccountPaymentOnInvoice.Text = "Enter Payment on &Invoice Displayed"
        Me.MnuInvPaymentOnAccountPaymentOnInvoice.ToolTipText = "Enter payment (Receipt) on Invoice Displayed"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(265, 6)
        '
        'MnuInvPaymentOnAccountReceipts
        '
        Me.MnuInvPaymentOnAccountReceipts.Name = "MnuInvPaymentOnAccountReceipts"
        Me.MnuInvPaymentOnAccountReceipts.Size = New System.Drawing.Size(268, 22)
        Me.MnuInvPaymentOnAccountReceipts.Text = "Enter &Receipts - Payments"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(265, 6)
        '
        'MnuInvPaymentOnAccountOverdueChargesApply
        '
        Me.MnuInvPaymentOnAccountOverdueChargesApply.Name = "MnuInvPaymentOnAccountOverdueChargesApply"
        Me.MnuInvPaymentOnAccountOverdueChargesApply.Size = New System.Drawing.Size(268, 22)
        Me.MnuInvPaymentOnAccountOverdueChargesApply.Text = "&Overdue Charges (Apply Interest)"
        Me.MnuInvPaymentOnAccountOverdueChargesApply.ToolTipText = "Apply Overdue charges (Interest charges) on Invoice Displayed"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(265, 6)
        '
        'MnuInvPaymentOnAccountCCForm
        '
        Me.MnuInvPaymentOnAccountCCForm.Name = "MnuInvPaymentOnAccountCCForm"
        Me.MnuInvPaymentOnAccountCCForm.Size = New System.Drawing.Size(268, 22)
        Me.MnuInvPaymentOnAccountCCForm.Text = "Print &Credit Card Authorization Form"
        '
        'MnuInvPaymentCashCustomers
        '
        Me.MnuInvPaymentCashCustomers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuInvPaymentCashCustomersPayment, Me.MnuInvPaymentCashCustomersReversePayment})
        Me.MnuInvPaymentCashCustomers.Name = "MnuInvPaymentCashCustomers"
        Me.MnuInvPaymentCashCustomers.Size = New System.Drawing.Size(308, 22)
        Me.MnuInvPaymentCashCustomers.Text = "&Cash Customers"
        Me.MnuInvPaymentCashCustomers.ToolTipText = "Cash Customer (One-Time)"
        '
        'MnuInvPaymentCashCustomersPayment
        '
        Me.MnuInvPaymentCashCustomersPayment.Name = "MnuInvPaymentCashCustomersPayment"
        Me.MnuInvPaymentCashCustomersPayment.Size = New System.Drawing.Size(263, 22)
        Me.MnuInvPaymentCashCustomersPayment.Text = "Enter Payment on &Invoice Displayed"
        Me.MnuInvPaymentCashCustomersPayment.ToolTipText = "Receive Payment on Invoice Displayed"
        '
        'MnuInvPaymentCashCustomersReversePayment
        '
        Me.MnuInvPaymentCashCustomersReversePayment.Name = "MnuInvPaymentCashCustomersReversePayment"
        Me.MnuInvPaymentCashCustomersReversePayment.Size = New System.Drawing.Size(263, 22)
        Me.MnuInvPaymentCashCustomersReversePayment.Text = "&Reverse Payment on Invoice"
        Me.MnuInvPaymentCashCustomersReversePayment.ToolTipText = "Reverse payment on Invoice Displayed"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(305, 6)
        '
        'MnuInvPaymentAllTransactions
        '
        Me.MnuInvPaymentAllTransactions.Name = "MnuInvPaymentAllTransactions"
        Me.MnuInvPaymentAllTransactions.Size = New System.Drawing.Size(308, 22)
        Me.MnuInvPaymentAllTransactions.Text = "Display All &Transactions on Invoice"
        Me.MnuInvPaymentAllTransactions.ToolTipText = "Display Invoice Postings and paymnets received transactions"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(305, 6)
        '
        'MnuInvPaymentCustomerTotalOutstanding
        '
        Me.MnuInvPaymentCustomerTotalOutstanding.Name = "MnuInvPaymentCustomerTotalOutstanding"
        Me.MnuInvPaymentCustomerTotalOutstanding.Size = New System.Drawing.Size(308, 22)
        Me.MnuInvPaymentCustomerTotalOutstanding.Text = "Display Customer Total O&utstanding Balance"
        Me.MnuInvPaymentCustomerTotalOutstanding.ToolTipText = "Display outstanding Balance on all invoices for Customer - On-Account Customers o" & _
    "nly"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(305, 6)
        '
        'MnuInvPaymentCustomerTotalCostMargin
        '
        Me.MnuInvPaymentCustomerTotalCostMargin.Name = "MnuInvPaymentCustomerTotalCostMargin"
        Me.MnuInvPaymentCustomerTotalCostMargin.Size = New System.Drawing.Size(308, 22)
        Me.MnuInvPaymentCustomerTotalCostMargin.Text = "Display In&voice Cost/Sales Breakdown "
        '
        'MnuInvDeductible
        '
        Me.MnuInvDeductible.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuInvDeductibleInsured, Me.ToolStripSeparator9, Me.MnuInvDeductiblePayment, Me.ToolStripSeparator10, Me.MnuInvDeductiblePrintDeductibleInvoice})
        Me.MnuInvDeductible.Name = "MnuInvDeductible"
        Me.MnuInvDeductible.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuInvDeductible.Size = New System.Drawing.Size(76, 20)
        Me.MnuInvDeductible.Text = "&Deductible"
        Me.MnuInvDeductible.ToolTipText = "Applies to Insurance Claim Invoices only"
        '
        'MnuInvDeductibleInsured
        '
        Me.MnuInvDeductibleInsured.Name = "MnuInvDeductibleInsured"
        Me.MnuInvDeductibleInsured.Size = New System.Drawing.Size(265, 22)
        Me.MnuInvDeductibleInsured.Text = "Deductible and  Insured Information"
        Me.MnuInvDeductibleInsured.ToolTipText = "Enter deductible amount and Insured information"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(262, 6)
        '
        'MnuInvDeductiblePayment
        '
        Me.MnuInvDeductiblePayment.Name = "MnuInvDeductiblePayment"
        Me.MnuInvDeductiblePayment.Size = New System.Drawing.Size(265, 22)
        Me.MnuInvDeductiblePayment.Text = "Deductible &Payment"
        Me.MnuInvDeductiblePayment.ToolTipText = "Receive Deductible payment from the Insured"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(262, 6)
        '
        'MnuInvDeductiblePrintDeductibleInvoice
        '
        Me.MnuInvDeductiblePrintDeductibleInvoice.Name = "MnuInvDeductiblePrintDeductibleInvoice"
        Me.MnuInvDeductiblePrintDeductibleInvoice.Size = New System.Drawing.Size(265, 22)
        Me.MnuInvDeductiblePrintDeductibleInvoice.Text = "Print &Deductible Invoice"
        Me.MnuInvDeductiblePrintDeductibleInvoice.ToolTipText = "Print Deductible Invoice"
        '
        'MnuInvAppointment
        '
        Me.MnuInvAppointment.Name = "MnuInvAppointment"
        Me.MnuInvAppointment.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuInvAppointment.Size = New System.Drawing.Size(90, 20)
        Me.MnuInvAppointment.Text = "Appoint&ment"
        '
        'MnuInvVehicle
        '
        Me.MnuInvVehicle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuInvVehicleLienHolders, Me.MnuInvVehicleALLLienHolders, Me.ToolStripSeparator18, Me.MnuInvVehicleReminder, Me.ToolStripSeparator19, Me.MnuInvVehicleDocuments})
        Me.MnuInvVehicle.Name = "MnuInvVehicle"
        Me.MnuInvVehicle.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuInvVehicle.Size = New System.Drawing.Size(56, 20)
        Me.MnuInvVehicle.Text = "&Vehicle"
        '
        'MnuInvVehicleLienHolders
        '
        Me.MnuInvVehicleLienHolders.Name = "MnuInvVehicleLienHolders"
        Me.MnuInvVehicleLienHolders.Size = New System.Drawing.Size(282, 22)
        Me.MnuInvVehicleLienHolders.Text = "&Lien Holders On Vehicle"
        '
        'MnuInvVehicleALLLienHolders
        '
        Me.MnuInvVehicleALLLienHolders.Name = "MnuInvVehicleALLLienHolders"
        Me.MnuInvVehicleALLLienHolders.Size = New System.Drawing.Size(282, 22)
        Me.MnuInvVehicleALLLienHolders.Text = "All Lien Holders on &Customer Vehicle(s)"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(279, 6)
        '
        'MnuInvVehicleReminder
        '
        Me.MnuInvVehicleReminder.Name = "MnuInvVehicleReminder"
        Me.MnuInvVehicleReminder.Size = New System.Drawing.Size(282, 22)
        Me.MnuInvVehicleReminder.Text = "&Reminder"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(279, 6)
        '
        'MnuInvVehicleDocuments
        '
        Me.MnuInvVehicleDocuments.Name = "MnuInvVehicleDocuments"
        Me.MnuInvVehicleDocuments.Size = New System.Drawing.Size(282, 22)
        Me.MnuInvVehicleDocuments.Text = "&Documents"
        '
        'MnuInvSMSText
        '
        Me.MnuInvSMSText.Name = "MnuInvSMSText"
        Me.MnuInvSMSText.Size = New System.Drawing.Size(66, 20)
        Me.MnuInvSMSText.Text = "&SMS Text"
        '
        'MnuInvExit
        '
        Me.MnuInvExit.Name = "MnuInvExit"
        Me.MnuInvExit.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuInvExit.Size = New System.Drawing.Size(38, 20)
        Me.MnuInvExit.Text = "E&xit"
        Me.MnuInvExit.ToolTipText = "Cloase and Exit Invoice Screen"
        '
        'ToolStrip
        '
        Me.ToolStrip.BackColor = System.Drawing.Color.LightGray
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSFind, Me.TSFindQS, Me.TSFindDetail, Me.TSNew, Me.TSParts, Me.TSLabour, Me.TSServiceCall, Me.TSPartsPO, Me.TSPrevious, Me.TSNext, Me.TSNOTES, Me.TSSubLet, Me.TSClose, Me.TSPrint, Me.TSDiscount, Me.TSReminder, Me.TSSMSText, Me.TSExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1382, 27)
        Me.ToolStrip.TabIndex = 252
        '
        'TSFind
        '
        Me.TSFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSFind.Image = CType(resources.GetObject("TSFind.Image"), System.Drawing.Image)
        Me.TSFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSFind.Name = "TSFind"
        Me.TSFind.Size = New System.Drawing.Size(24, 24)
        Me.TSFind.Text = "Find"
        Me.TSFind.ToolTipText = "Search Invoice"
        '
        'TSFindQS
        '
        Me.TSFindQS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSFindQS.Image = CType(resources.GetObject("TSFindQS.Image"), System.Drawing.Image)
        Me.TSFindQS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSFindQS.Name = "TSFindQS"
        Me.TSFindQS.Size = New System.Drawing.Size(24, 24)
        Me.TSFindQS.Text = "Quick Search"
        Me.TSFindQS.ToolTipText = "Quick Invoice Search by Invoice Number or Work Order Number"
        '
        'TSFindDetail
        '
        Me.TSFindDetail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSFindDetail.Image = CType(resources.GetObject("TSFindDetail.Image"), System.Drawing.Image)
        Me.TSFindDetail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSFindDetail.Name = "TSFindDetail"
        Me.TSFindDetail.Size = New System.Drawing.Size(24, 24)
        Me.TSFindDetail.Text = "Search Detail"
        Me.TSFindDetail.ToolTipText = "Search Detail"
        '
        'TSNew
        '
        Me.TSNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSNew.Image = CType(resources.GetObject("TSNew.Image"), System.Drawing.Image)
        Me.TSNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSNew.Name = "TSNew"
        Me.TSNew.Size = New System.Drawing.Size(24, 24)
        Me.TSNew.Text = "New"
        Me.TSNew.ToolTipText = "New Invoice"
        '
        'TSParts
        '
        Me.TSParts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSParts.Image = CType(resources.GetObject("TSParts.Image"), System.Drawing.Image)
        Me.TSParts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSParts.Name = "TSParts"
        Me.TSParts.Size = New System.Drawing.Size(24, 24)
        Me.TSParts.Text = "Parts"
        Me.TSParts.ToolTipText = "Invoice Parts"
        '
        'TSLabour
        '
        Me.TSLabour.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSLabour.Image = CType(resources.GetObject("TSLabour.Image"), System.Drawing.Image)
        Me.TSLabour.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSLabour.Name = "TSLabour"
        Me.TSLabour.Size = New System.Drawing.Size(24, 24)
        Me.TSLabour.Text = "Labour"
        Me.TSLabour.ToolTipText = "Invoice Labour"
        '
        'TSServiceCall
        '
        Me.TSServiceCall.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSServiceCall.Image = CType(resources.GetObject("TSServiceCall.Image"), System.Drawing.Image)
        Me.TSServiceCall.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSServiceCall.Name = "TSServiceCall"
        Me.TSServiceCall.Size = New System.Drawing.Size(24, 24)
        Me.TSServiceCall.Text = "Service Call"
        '
        'TSPartsPO
        '
        Me.TSPartsPO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSPartsPO.Image = CType(resources.GetObject("TSPartsPO.Image"), System.Drawing.Image)
        Me.TSPartsPO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSPartsPO.Name = "TSPartsPO"
        Me.TSPartsPO.Size = New System.Drawing.Size(24, 24)
        Me.TSPartsPO.Text = "Part P/O"
        Me.TSPartsPO.ToolTipText = "Enter Parts Purchase Order"
        '
        'TSPrevious
        '
        Me.TSPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSPrevious.Image = CType(resources.GetObject("TSPrevious.Image"), System.Drawing.Image)
        Me.TSPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSPrevious.Name = "TSPrevious"
        Me.TSPrevious.Size = New System.Drawing.Size(24, 24)
        Me.TSPrevious.Text = "Previous"
        Me.TSPrevious.ToolTipText = "Move to Previous Invoice"
        '
        'TSNext
        '
        Me.TSNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSNext.Image = CType(resources.GetObject("TSNext.Image"), System.Drawing.Image)
        Me.TSNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSNext.Name = "TSNext"
        Me.TSNext.Size = New System.Drawing.Size(24, 24)
        Me.TSNext.Text = "Next"
        Me.TSNext.ToolTipText = "Move to Next Invoice"
        '
        'TSNOTES
        '
        Me.TSNOTES.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSNOTES.Image = CType(resources.GetObject("TSNOTES.Image"), System.Drawing.Image)
        Me.TSNOTES.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSNOTES.Name = "TSNOTES"
        Me.TSNOTES.Size = New System.Drawing.Size(24, 24)
        Me.TSNOTES.Text = "Notes"
        '
        'TSSubLet
        '
        Me.TSSubLet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSSubLet.Image = CType(resources.GetObject("TSSubLet.Image"), System.Drawing.Image)
        Me.TSSubLet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSubLet.Name = "TSSubLet"
        Me.TSSubLet.Size = New System.Drawing.Size(24, 24)
        Me.TSSubLet.Text = "Sublet"
        Me.TSSubLet.ToolTipText = "Invoice Sublet Job Request"
        '
        'TSClose
        '
        Me.TSClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSClose.Image = CType(resources.GetObject("TSClose.Image"), System.Drawing.Image)
        Me.TSClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSClose.Name = "TSClose"
        Me.TSClose.Size = New System.Drawing.Size(24, 24)
        Me.TSClose.Text = "Post"
        Me.TSClose.ToolTipText = "Close and Post Invoice"
        '
        'TSPrint
        '
        Me.TSPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSPrint.Image = CType(resources.GetObject("TSPrint.Image"), System.Drawing.Image)
        Me.TSPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSPrint.Name = "TSPrint"
        Me.TSPrint.Size = New System.Drawing.Size(24, 24)
        Me.TSPrint.Text = "Print"
        Me.TSPrint.ToolTipText = "Print Invoice"
        '
        'TSDiscount
        '
        Me.TSDiscount.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSDiscount.Image = CType(resources.GetObject("TSDiscount.Image"), System.Drawing.Image)
        Me.TSDiscount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSDiscount.Name = "TSDiscount"
        Me.TSDiscount.Size = New System.Drawing.Size(24, 24)
        Me.TSDiscount.Text = "Discount"
        Me.TSDiscount.ToolTipText = "Discount on Invoice"
        '
        'TSReminder
        '
        Me.TSReminder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSReminder.Image = CType(resources.GetObject("TSReminder.Image"), System.Drawing.Image)
        Me.TSReminder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSReminder.Name = "TSReminder"
        Me.TSReminder.Size = New System.Drawing.Size(24, 24)
        Me.TSReminder.Text = "Reminder"
        Me.TSReminder.ToolTipText = "Next Service Due Reminder"
        '
        'TSSMSText
        '
        Me.TSSMSText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSSMSText.Image = CType(resources.GetObject("TSSMSText.Image"), System.Drawing.Image)
        Me.TSSMSText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSMSText.Name = "TSSMSText"
        Me.TSSMSText.Size = New System.Drawing.Size(24, 24)
        Me.TSSMSText.Text = "SMS Text"
        '
        'TSExit
        '
        Me.TSExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSExit.Image = CType(resources.GetObject("TSExit.Image"), System.Drawing.Image)
        Me.TSExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSExit.Name = "TSExit"
        Me.TSExit.Size = New System.Drawing.Size(24, 24)
        Me.TSExit.Text = "Exit"
        Me.TSExit.ToolTipText = "Close and Exit Invoice Screen"
        '
        'LblClaimNo
        '
        Me.LblClaimNo.BackColor = System.Drawing.Color.White
        Me.LblClaimNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblClaimNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblClaimNo.ForeColor = System.Drawing.Color.Black
        Me.LblClaimNo.Location = New System.Drawing.Point(1014, 505)
        Me.LblClaimNo.Name = "LblClaimNo"
        Me.LblClaimNo.Size = New System.Drawing.Size(151, 18)
        Me.LblClaimNo.TabIndex = 733
        Me.LblClaimNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(900, 505)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(113, 18)
        Me.Label54.TabIndex = 732
        Me.Label54.Text = "Insurance Claim #:"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(20, 674)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(160, 18)
        Me.Label52.TabIndex = 731
        Me.Label52.Text = "Service Call:"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblServiceCall
        '
        Me.LblServiceCall.BackColor = System.Drawing.Color.White
        Me.LblServiceCall.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblServiceCall.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblServiceCall.ForeColor = System.Drawing.Color.Black
        Me.LblServiceCall.Location = New System.Drawing.Point(180, 674)
        Me.LblServiceCall.Name = "LblServiceCall"
        Me.LblServiceCall.Size = New System.Drawing.Size(143, 18)
        Me.LblServiceCall.TabIndex = 730
        Me.LblServiceCall.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(20, 650)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(160, 18)
        Me.Label48.TabIndex = 729
        Me.Label48.Text = "Environmental Handling Levy:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLevy
        '
        Me.LblLevy.BackColor = System.Drawing.Color.White
        Me.LblLevy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLevy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLevy.ForeColor = System.Drawing.Color.Black
        Me.LblLevy.Location = New System.Drawing.Point(180, 650)
        Me.LblLevy.Name = "LblLevy"
        Me.LblLevy.Size = New System.Drawing.Size(143, 18)
        Me.LblLevy.TabIndex = 728
        Me.LblLevy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblReferredBy
        '
        Me.LblReferredBy.BackColor = System.Drawing.Color.White
        Me.LblReferredBy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblReferredBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblReferredBy.ForeColor = System.Drawing.Color.Black
        Me.LblReferredBy.Location = New System.Drawing.Point(904, 476)
        Me.LblReferredBy.Name = "LblReferredBy"
        Me.LblReferredBy.Size = New System.Drawing.Size(266, 18)
        Me.LblReferredBy.TabIndex = 727
        Me.LblReferredBy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(751, 476)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(152, 18)
        Me.Label51.TabIndex = 726
        Me.Label51.Text = "Customer Referred By:"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LnkCreditCard
        '
        Me.LnkCreditCard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LnkCreditCard.CausesValidation = False
        Me.LnkCreditCard.LinkColor = System.Drawing.Color.Black
        Me.LnkCreditCard.Location = New System.Drawing.Point(1153, 310)
        Me.LnkCreditCard.Name = "LnkCreditCard"
        Me.LnkCreditCard.Size = New System.Drawing.Size(91, 25)
        Me.LnkCreditCard.TabIndex = 725
        Me.LnkCreditCard.TabStop = True
        Me.LnkCreditCard.Text = "Credit Card"
        Me.LnkCreditCard.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblOtherTax4Text
        '
        Me.LblOtherTax4Text.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblOtherTax4Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4Text.Location = New System.Drawing.Point(408, 696)
        Me.LblOtherTax4Text.Name = "LblOtherTax4Text"
        Me.LblOtherTax4Text.Size = New System.Drawing.Size(148, 18)
        Me.LblOtherTax4Text.TabIndex = 724
        Me.LblOtherTax4Text.Text = "Other Tax / Fees 4:"
        Me.LblOtherTax4Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax4
        '
        Me.LblOtherTax4.BackColor = System.Drawing.Color.White
        Me.LblOtherTax4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax4.Location = New System.Drawing.Point(557, 696)
        Me.LblOtherTax4.Name = "LblOtherTax4"
        Me.LblOtherTax4.Size = New System.Drawing.Size(136, 18)
        Me.LblOtherTax4.TabIndex = 723
        Me.LblOtherTax4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax3Text
        '
        Me.LblOtherTax3Text.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblOtherTax3Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3Text.Location = New System.Drawing.Point(408, 674)
        Me.LblOtherTax3Text.Name = "LblOtherTax3Text"
        Me.LblOtherTax3Text.Size = New System.Drawing.Size(148, 18)
        Me.LblOtherTax3Text.TabIndex = 722
        Me.LblOtherTax3Text.Text = "Other Tax / Fees 3:"
        Me.LblOtherTax3Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax3
        '
        Me.LblOtherTax3.BackColor = System.Drawing.Color.White
        Me.LblOtherTax3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax3.Location = New System.Drawing.Point(557, 674)
        Me.LblOtherTax3.Name = "LblOtherTax3"
        Me.LblOtherTax3.Size = New System.Drawing.Size(136, 18)
        Me.LblOtherTax3.TabIndex = 721
        Me.LblOtherTax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblInsTo
        '
        Me.LblInsTo.BackColor = System.Drawing.Color.White
        Me.LblInsTo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInsTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInsTo.ForeColor = System.Drawing.Color.Black
        Me.LblInsTo.Location = New System.Drawing.Point(904, 440)
        Me.LblInsTo.Name = "LblInsTo"
        Me.LblInsTo.Size = New System.Drawing.Size(151, 18)
        Me.LblInsTo.TabIndex = 720
        Me.LblInsTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(751, 440)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(152, 18)
        Me.Label49.TabIndex = 719
        Me.Label49.Text = "Insured To Date:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 440)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(118, 18)
        Me.Label15.TabIndex = 717
        Me.Label15.Text = "Insurance Policy  #:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblIns_Policy
        '
        Me.LblIns_Policy.BackColor = System.Drawing.Color.White
        Me.LblIns_Policy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblIns_Policy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIns_Policy.ForeColor = System.Drawing.Color.Black
        Me.LblIns_Policy.Location = New System.Drawing.Point(126, 440)
        Me.LblIns_Policy.Name = "LblIns_Policy"
        Me.LblIns_Policy.Size = New System.Drawing.Size(151, 18)
        Me.LblIns_Policy.TabIndex = 718
        Me.LblIns_Policy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblIns_Policy.UseMnemonic = False
        '
        'LblIns_From
        '
        Me.LblIns_From.BackColor = System.Drawing.Color.White
        Me.LblIns_From.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblIns_From.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIns_From.ForeColor = System.Drawing.Color.Black
        Me.LblIns_From.Location = New System.Drawing.Point(435, 440)
        Me.LblIns_From.Name = "LblIns_From"
        Me.LblIns_From.Size = New System.Drawing.Size(151, 18)
        Me.LblIns_From.TabIndex = 716
        Me.LblIns_From.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(330, 440)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(104, 18)
        Me.Label50.TabIndex = 715
        Me.Label50.Text = "Insured From Date:"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(7, 476)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(118, 18)
        Me.Label47.TabIndex = 713
        Me.Label47.Text = "Ins. Sticker #:"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblInspection_No
        '
        Me.LblInspection_No.BackColor = System.Drawing.Color.White
        Me.LblInspection_No.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInspection_No.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInspection_No.ForeColor = System.Drawing.Color.Black
        Me.LblInspection_No.Location = New System.Drawing.Point(126, 476)
        Me.LblInspection_No.Name = "LblInspection_No"
        Me.LblInspection_No.Size = New System.Drawing.Size(176, 18)
        Me.LblInspection_No.TabIndex = 714
        Me.LblInspection_No.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblInspection_No.UseMnemonic = False
        '
        'LblInspection_date
        '
        Me.LblInspection_date.BackColor = System.Drawing.Color.White
        Me.LblInspection_date.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInspection_date.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInspection_date.ForeColor = System.Drawing.Color.Black
        Me.LblInspection_date.Location = New System.Drawing.Point(435, 476)
        Me.LblInspection_date.Name = "LblInspection_date"
        Me.LblInspection_date.Size = New System.Drawing.Size(151, 18)
        Me.LblInspection_date.TabIndex = 712
        Me.LblInspection_date.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(330, 476)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(104, 18)
        Me.Label46.TabIndex = 711
        Me.Label46.Text = "Inspection Date:"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCostCenter
        '
        Me.LblCostCenter.BackColor = System.Drawing.Color.White
        Me.LblCostCenter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCostCenter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCostCenter.ForeColor = System.Drawing.Color.Black
        Me.LblCostCenter.Location = New System.Drawing.Point(1014, 533)
        Me.LblCostCenter.Name = "LblCostCenter"
        Me.LblCostCenter.Size = New System.Drawing.Size(107, 18)
        Me.LblCostCenter.TabIndex = 710
        Me.LblCostCenter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(895, 533)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(118, 18)
        Me.Label45.TabIndex = 709
        Me.Label45.Text = "Cost Center:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblGlCode
        '
        Me.LblGlCode.BackColor = System.Drawing.Color.White
        Me.LblGlCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblGlCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGlCode.ForeColor = System.Drawing.Color.Black
        Me.LblGlCode.Location = New System.Drawing.Point(904, 385)
        Me.LblGlCode.Name = "LblGlCode"
        Me.LblGlCode.Size = New System.Drawing.Size(122, 18)
        Me.LblGlCode.TabIndex = 708
        Me.LblGlCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(751, 385)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(152, 18)
        Me.Label43.TabIndex = 707
        Me.Label43.Text = "GL Code:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCustRef
        '
        Me.LblCustRef.BackColor = System.Drawing.Color.White
        Me.LblCustRef.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCustRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustRef.ForeColor = System.Drawing.Color.Black
        Me.LblCustRef.Location = New System.Drawing.Point(571, 222)
        Me.LblCustRef.Name = "LblCustRef"
        Me.LblCustRef.Size = New System.Drawing.Size(176, 18)
        Me.LblCustRef.TabIndex = 706
        Me.LblCustRef.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(448, 222)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(119, 18)
        Me.Label44.TabIndex = 705
        Me.Label44.Text = "Customer Reference:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblChg
        '
        Me.LblChg.BackColor = System.Drawing.Color.Silver
        Me.LblChg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblChg.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblChg.ForeColor = System.Drawing.Color.Navy
        Me.LblChg.Location = New System.Drawing.Point(1044, 407)
        Me.LblChg.Name = "LblChg"
        Me.LblChg.Size = New System.Drawing.Size(322, 19)
        Me.LblChg.TabIndex = 704
        Me.LblChg.Text = "Updated by:"
        Me.LblChg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(1078, 649)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(137, 18)
        Me.Label41.TabIndex = 703
        Me.Label41.Text = "Credit Note:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCredit
        '
        Me.LblCredit.BackColor = System.Drawing.Color.White
        Me.LblCredit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCredit.ForeColor = System.Drawing.Color.Black
        Me.LblCredit.Location = New System.Drawing.Point(1216, 649)
        Me.LblCredit.Name = "LblCredit"
        Me.LblCredit.Size = New System.Drawing.Size(137, 18)
        Me.LblCredit.TabIndex = 702
        Me.LblCredit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(1078, 627)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(137, 18)
        Me.Label42.TabIndex = 701
        Me.Label42.Text = "Debit Note:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDebit
        '
        Me.LblDebit.BackColor = System.Drawing.Color.White
        Me.LblDebit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDebit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDebit.ForeColor = System.Drawing.Color.Black
        Me.LblDebit.Location = New System.Drawing.Point(1216, 627)
        Me.LblDebit.Name = "LblDebit"
        Me.LblDebit.Size = New System.Drawing.Size(137, 18)
        Me.LblDebit.TabIndex = 700
        Me.LblDebit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCustBal
        '
        Me.LblCustBal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblCustBal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCustBal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustBal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblCustBal.Location = New System.Drawing.Point(741, 755)
        Me.LblCustBal.Name = "LblCustBal"
        Me.LblCustBal.Size = New System.Drawing.Size(625, 19)
        Me.LblCustBal.TabIndex = 699
        Me.LblCustBal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(265, 385)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(169, 18)
        Me.Label40.TabIndex = 697
        Me.Label40.Text = "MVI Decal Confirmation #:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblConf
        '
        Me.LblConf.BackColor = System.Drawing.Color.White
        Me.LblConf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblConf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblConf.ForeColor = System.Drawing.Color.Black
        Me.LblConf.Location = New System.Drawing.Point(435, 385)
        Me.LblConf.Name = "LblConf"
        Me.LblConf.Size = New System.Drawing.Size(227, 18)
        Me.LblConf.TabIndex = 698
        Me.LblConf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(359, 316)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(75, 19)
        Me.Label39.TabIndex = 695
        Me.Label39.Text = "Body Style:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblBodyStyle
        '
        Me.LblBodyStyle.BackColor = System.Drawing.Color.White
        Me.LblBodyStyle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblBodyStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBodyStyle.ForeColor = System.Drawing.Color.Black
        Me.LblBodyStyle.Location = New System.Drawing.Point(435, 316)
        Me.LblBodyStyle.Name = "LblBodyStyle"
        Me.LblBodyStyle.Size = New System.Drawing.Size(258, 19)
        Me.LblBodyStyle.TabIndex = 696
        Me.LblBodyStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblBodyStyle.UseMnemonic = False
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(330, 410)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(104, 20)
        Me.Label37.TabIndex = 693
        Me.Label37.Text = "Engine Serial #:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblEngineSerial
        '
        Me.LblEngineSerial.BackColor = System.Drawing.Color.White
        Me.LblEngineSerial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEngineSerial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEngineSerial.ForeColor = System.Drawing.Color.Black
        Me.LblEngineSerial.Location = New System.Drawing.Point(435, 410)
        Me.LblEngineSerial.Name = "LblEngineSerial"
        Me.LblEngineSerial.Size = New System.Drawing.Size(227, 20)
        Me.LblEngineSerial.TabIndex = 694
        Me.LblEngineSerial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblEngineSerial.UseMnemonic = False
        '
        'LlEMail
        '
        Me.LlEMail.Location = New System.Drawing.Point(1044, 385)
        Me.LlEMail.Name = "LlEMail"
        Me.LlEMail.Size = New System.Drawing.Size(322, 18)
        Me.LlEMail.TabIndex = 692
        Me.LlEMail.TabStop = True
        Me.LlEMail.Text = "E-Mail"
        '
        'LblFleet
        '
        Me.LblFleet.BackColor = System.Drawing.Color.LightGray
        Me.LblFleet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFleet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFleet.ForeColor = System.Drawing.Color.Blue
        Me.LblFleet.Location = New System.Drawing.Point(558, 177)
        Me.LblFleet.Name = "LblFleet"
        Me.LblFleet.Size = New System.Drawing.Size(152, 19)
        Me.LblFleet.TabIndex = 691
        Me.LblFleet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblWarrantyDate
        '
        Me.LblWarrantyDate.BackColor = System.Drawing.Color.White
        Me.LblWarrantyDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblWarrantyDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblWarrantyDate.ForeColor = System.Drawing.Color.Black
        Me.LblWarrantyDate.Location = New System.Drawing.Point(904, 407)
        Me.LblWarrantyDate.Name = "LblWarrantyDate"
        Me.LblWarrantyDate.Size = New System.Drawing.Size(122, 18)
        Me.LblWarrantyDate.TabIndex = 690
        Me.LblWarrantyDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(751, 407)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(152, 18)
        Me.Label38.TabIndex = 689
        Me.Label38.Text = "Warranty Expiry Date:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Gray
        Me.GroupBox7.Location = New System.Drawing.Point(0, 55)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1384, 2)
        Me.GroupBox7.TabIndex = 688
        Me.GroupBox7.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Gray
        Me.GroupBox6.Location = New System.Drawing.Point(180, 720)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(143, 3)
        Me.GroupBox6.TabIndex = 687
        Me.GroupBox6.TabStop = False
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(330, 294)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(104, 19)
        Me.Label35.TabIndex = 685
        Me.Label35.Text = "Model:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblModel
        '
        Me.LblModel.BackColor = System.Drawing.Color.White
        Me.LblModel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblModel.ForeColor = System.Drawing.Color.Black
        Me.LblModel.Location = New System.Drawing.Point(435, 294)
        Me.LblModel.Name = "LblModel"
        Me.LblModel.Size = New System.Drawing.Size(258, 19)
        Me.LblModel.TabIndex = 686
        Me.LblModel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblModel.UseMnemonic = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(7, 361)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(118, 18)
        Me.Label13.TabIndex = 683
        Me.Label13.Text = "Last 6/8 Digits of VIN:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSixId
        '
        Me.LblSixId.BackColor = System.Drawing.Color.White
        Me.LblSixId.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSixId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSixId.ForeColor = System.Drawing.Color.Black
        Me.LblSixId.Location = New System.Drawing.Point(126, 361)
        Me.LblSixId.Name = "LblSixId"
        Me.LblSixId.Size = New System.Drawing.Size(107, 18)
        Me.LblSixId.TabIndex = 684
        Me.LblSixId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblSixId.UseMnemonic = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(0, 254)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1384, 2)
        Me.GroupBox5.TabIndex = 682
        Me.GroupBox5.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 565)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1384, 2)
        Me.GroupBox3.TabIndex = 644
        Me.GroupBox3.TabStop = False
        '
        'LblServiceDue
        '
        Me.LblServiceDue.BackColor = System.Drawing.Color.White
        Me.LblServiceDue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblServiceDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblServiceDue.ForeColor = System.Drawing.Color.Black
        Me.LblServiceDue.Location = New System.Drawing.Point(904, 315)
        Me.LblServiceDue.Name = "LblServiceDue"
        Me.LblServiceDue.Size = New System.Drawing.Size(117, 18)
        Me.LblServiceDue.TabIndex = 676
        Me.LblServiceDue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblHoursDue
        '
        Me.LblHoursDue.BackColor = System.Drawing.Color.White
        Me.LblHoursDue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblHoursDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHoursDue.ForeColor = System.Drawing.Color.Black
        Me.LblHoursDue.Location = New System.Drawing.Point(1014, 337)
        Me.LblHoursDue.Name = "LblHoursDue"
        Me.LblHoursDue.Size = New System.Drawing.Size(78, 18)
        Me.LblHoursDue.TabIndex = 681
        Me.LblHoursDue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(751, 315)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(152, 18)
        Me.Label34.TabIndex = 675
        Me.Label34.Text = "Next Service Date:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkSupYn
        '
        Me.ChkSupYn.BackColor = System.Drawing.Color.Transparent
        Me.ChkSupYn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSupYn.Location = New System.Drawing.Point(1063, 581)
        Me.ChkSupYn.Name = "ChkSupYn"
        Me.ChkSupYn.Size = New System.Drawing.Size(197, 19)
        Me.ChkSupYn.TabIndex = 668
        Me.ChkSupYn.Tag = "SUPYN"
        Me.ChkSupYn.Text = "Calculate Shop Supplies $$ Automatically"
        Me.ChkSupYn.UseVisualStyleBackColor = False
        '
        'LblDueDate
        '
        Me.LblDueDate.BackColor = System.Drawing.Color.Silver
        Me.LblDueDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDueDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDueDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblDueDate.Location = New System.Drawing.Point(929, 64)
        Me.LblDueDate.Name = "LblDueDate"
        Me.LblDueDate.Size = New System.Drawing.Size(288, 19)
        Me.LblDueDate.TabIndex = 680
        Me.LblDueDate.Text = "Due Date:"
        Me.LblDueDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChkAcct
        '
        Me.ChkAcct.BackColor = System.Drawing.Color.Transparent
        Me.ChkAcct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAcct.Location = New System.Drawing.Point(717, 581)
        Me.ChkAcct.Name = "ChkAcct"
        Me.ChkAcct.Size = New System.Drawing.Size(121, 19)
        Me.ChkAcct.TabIndex = 667
        Me.ChkAcct.Tag = "ACCT"
        Me.ChkAcct.Text = "ON Account"
        Me.ChkAcct.UseVisualStyleBackColor = False
        '
        'LblKmMpDue
        '
        Me.LblKmMpDue.BackColor = System.Drawing.Color.White
        Me.LblKmMpDue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKmMpDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblKmMpDue.ForeColor = System.Drawing.Color.Black
        Me.LblKmMpDue.Location = New System.Drawing.Point(1014, 292)
        Me.LblKmMpDue.Name = "LblKmMpDue"
        Me.LblKmMpDue.Size = New System.Drawing.Size(40, 18)
        Me.LblKmMpDue.TabIndex = 679
        Me.LblKmMpDue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblAmt_Paid
        '
        Me.LblAmt_Paid.BackColor = System.Drawing.Color.PowderBlue
        Me.LblAmt_Paid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblAmt_Paid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAmt_Paid.ForeColor = System.Drawing.Color.Black
        Me.LblAmt_Paid.Location = New System.Drawing.Point(1216, 682)
        Me.LblAmt_Paid.Name = "LblAmt_Paid"
        Me.LblAmt_Paid.Size = New System.Drawing.Size(150, 18)
        Me.LblAmt_Paid.TabIndex = 666
        Me.LblAmt_Paid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(1078, 682)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(137, 18)
        Me.Label32.TabIndex = 665
        Me.Label32.Text = "Amount Paid:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblMileageDue
        '
        Me.LblMileageDue.BackColor = System.Drawing.Color.White
        Me.LblMileageDue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMileageDue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMileageDue.ForeColor = System.Drawing.Color.Black
        Me.LblMileageDue.Location = New System.Drawing.Point(904, 292)
        Me.LblMileageDue.Name = "LblMileageDue"
        Me.LblMileageDue.Size = New System.Drawing.Size(101, 18)
        Me.LblMileageDue.TabIndex = 678
        Me.LblMileageDue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(408, 723)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(148, 18)
        Me.Label8.TabIndex = 664
        Me.Label8.Text = "Overdue Interest:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 18)
        Me.Label1.TabIndex = 587
        Me.Label1.Text = "Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblInterest
        '
        Me.LblInterest.BackColor = System.Drawing.Color.White
        Me.LblInterest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInterest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInterest.ForeColor = System.Drawing.Color.Black
        Me.LblInterest.Location = New System.Drawing.Point(557, 723)
        Me.LblInterest.Name = "LblInterest"
        Me.LblInterest.Size = New System.Drawing.Size(136, 18)
        Me.LblInterest.TabIndex = 663
        Me.LblInterest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(751, 292)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(152, 18)
        Me.Label36.TabIndex = 677
        Me.Label36.Text = "Service Due:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax2Text
        '
        Me.LblOtherTax2Text.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblOtherTax2Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2Text.Location = New System.Drawing.Point(408, 650)
        Me.LblOtherTax2Text.Name = "LblOtherTax2Text"
        Me.LblOtherTax2Text.Size = New System.Drawing.Size(148, 18)
        Me.LblOtherTax2Text.TabIndex = 662
        Me.LblOtherTax2Text.Text = "Other Tax / Fees 2:"
        Me.LblOtherTax2Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 18)
        Me.Label2.TabIndex = 588
        Me.Label2.Text = "Customer Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax2
        '
        Me.LblOtherTax2.BackColor = System.Drawing.Color.White
        Me.LblOtherTax2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax2.Location = New System.Drawing.Point(557, 650)
        Me.LblOtherTax2.Name = "LblOtherTax2"
        Me.LblOtherTax2.Size = New System.Drawing.Size(136, 18)
        Me.LblOtherTax2.TabIndex = 661
        Me.LblOtherTax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 154)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 18)
        Me.Label3.TabIndex = 589
        Me.Label3.Text = "Address Line 1:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax1Text
        '
        Me.LblOtherTax1Text.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblOtherTax1Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1Text.Location = New System.Drawing.Point(408, 627)
        Me.LblOtherTax1Text.Name = "LblOtherTax1Text"
        Me.LblOtherTax1Text.Size = New System.Drawing.Size(148, 18)
        Me.LblOtherTax1Text.TabIndex = 660
        Me.LblOtherTax1Text.Text = "Other Tax / Fees 1:"
        Me.LblOtherTax1Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 177)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 18)
        Me.Label4.TabIndex = 590
        Me.Label4.Text = "Address Line 2:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax1
        '
        Me.LblOtherTax1.BackColor = System.Drawing.Color.White
        Me.LblOtherTax1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax1.Location = New System.Drawing.Point(557, 627)
        Me.LblOtherTax1.Name = "LblOtherTax1"
        Me.LblOtherTax1.Size = New System.Drawing.Size(136, 18)
        Me.LblOtherTax1.TabIndex = 659
        Me.LblOtherTax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPstText
        '
        Me.LblPstText.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblPstText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstText.Location = New System.Drawing.Point(408, 604)
        Me.LblPstText.Name = "LblPstText"
        Me.LblPstText.Size = New System.Drawing.Size(148, 18)
        Me.LblPstText.TabIndex = 658
        Me.LblPstText.Text = "PST:"
        Me.LblPstText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOrderNum
        '
        Me.LblOrderNum.BackColor = System.Drawing.Color.White
        Me.LblOrderNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOrderNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOrderNum.ForeColor = System.Drawing.Color.Red
        Me.LblOrderNum.Location = New System.Drawing.Point(904, 222)
        Me.LblOrderNum.Name = "LblOrderNum"
        Me.LblOrderNum.Size = New System.Drawing.Size(142, 18)
        Me.LblOrderNum.TabIndex = 674
        Me.LblOrderNum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPst
        '
        Me.LblPst.BackColor = System.Drawing.Color.White
        Me.LblPst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPst.ForeColor = System.Drawing.Color.Black
        Me.LblPst.Location = New System.Drawing.Point(557, 604)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(136, 18)
        Me.LblPst.TabIndex = 657
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 18)
        Me.Label5.TabIndex = 591
        Me.Label5.Text = "City:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblGstText
        '
        Me.LblGstText.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblGstText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGstText.Location = New System.Drawing.Point(408, 582)
        Me.LblGstText.Name = "LblGstText"
        Me.LblGstText.Size = New System.Drawing.Size(148, 18)
        Me.LblGstText.TabIndex = 656
        Me.LblGstText.Text = "GST:"
        Me.LblGstText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(753, 222)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(150, 18)
        Me.Label33.TabIndex = 673
        Me.Label33.Text = "Work Order Number:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblGst
        '
        Me.LblGst.BackColor = System.Drawing.Color.White
        Me.LblGst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblGst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGst.ForeColor = System.Drawing.Color.Black
        Me.LblGst.Location = New System.Drawing.Point(557, 582)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(136, 18)
        Me.LblGst.TabIndex = 655
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 222)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(118, 18)
        Me.Label6.TabIndex = 592
        Me.Label6.Text = "Province / State:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(20, 729)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(160, 18)
        Me.Label30.TabIndex = 654
        Me.Label30.Text = "Sub-Total:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblBadDebt
        '
        Me.LblBadDebt.BackColor = System.Drawing.Color.Silver
        Me.LblBadDebt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblBadDebt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBadDebt.ForeColor = System.Drawing.Color.Red
        Me.LblBadDebt.Location = New System.Drawing.Point(1104, 180)
        Me.LblBadDebt.Name = "LblBadDebt"
        Me.LblBadDebt.Size = New System.Drawing.Size(100, 21)
        Me.LblBadDebt.TabIndex = 672
        Me.LblBadDebt.Text = "Bad Debt"
        Me.LblBadDebt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblSubTot
        '
        Me.LblSubTot.BackColor = System.Drawing.Color.White
        Me.LblSubTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSubTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSubTot.ForeColor = System.Drawing.Color.Black
        Me.LblSubTot.Location = New System.Drawing.Point(180, 729)
        Me.LblSubTot.Name = "LblSubTot"
        Me.LblSubTot.Size = New System.Drawing.Size(143, 18)
        Me.LblSubTot.TabIndex = 653
        Me.LblSubTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(185, 222)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 18)
        Me.Label7.TabIndex = 586
        Me.Label7.Text = "Postal /Zip Code:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox4.Location = New System.Drawing.Point(82, 726)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(242, 0)
        Me.GroupBox4.TabIndex = 652
        Me.GroupBox4.TabStop = False
        '
        'LblMech
        '
        Me.LblMech.BackColor = System.Drawing.Color.White
        Me.LblMech.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMech.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMech.ForeColor = System.Drawing.Color.Black
        Me.LblMech.Location = New System.Drawing.Point(126, 505)
        Me.LblMech.Name = "LblMech"
        Me.LblMech.Size = New System.Drawing.Size(646, 18)
        Me.LblMech.TabIndex = 671
        Me.LblMech.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblMech.UseMnemonic = False
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(20, 696)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(160, 18)
        Me.Label29.TabIndex = 651
        Me.Label29.Text = "- Discount $$:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(599, 111)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 18)
        Me.Label10.TabIndex = 595
        Me.Label10.Text = "Contact:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDisCount
        '
        Me.LblDisCount.BackColor = System.Drawing.Color.White
        Me.LblDisCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDisCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDisCount.ForeColor = System.Drawing.Color.Red
        Me.LblDisCount.Location = New System.Drawing.Point(180, 696)
        Me.LblDisCount.Name = "LblDisCount"
        Me.LblDisCount.Size = New System.Drawing.Size(143, 18)
        Me.LblDisCount.TabIndex = 650
        Me.LblDisCount.Text = "0.00"
        Me.LblDisCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(7, 505)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(118, 18)
        Me.Label31.TabIndex = 670
        Me.Label31.Text = "Service Technician:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(20, 627)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(160, 18)
        Me.Label28.TabIndex = 649
        Me.Label28.Text = "Shop Supplies:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 95)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1384, 2)
        Me.GroupBox1.TabIndex = 596
        Me.GroupBox1.TabStop = False
        '
        'LblSupplies
        '
        Me.LblSupplies.BackColor = System.Drawing.Color.White
        Me.LblSupplies.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSupplies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSupplies.ForeColor = System.Drawing.Color.Black
        Me.LblSupplies.Location = New System.Drawing.Point(180, 627)
        Me.LblSupplies.Name = "LblSupplies"
        Me.LblSupplies.Size = New System.Drawing.Size(143, 18)
        Me.LblSupplies.TabIndex = 648
        Me.LblSupplies.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblVoid
        '
        Me.LblVoid.BackColor = System.Drawing.Color.Silver
        Me.LblVoid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblVoid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVoid.ForeColor = System.Drawing.Color.Red
        Me.LblVoid.Location = New System.Drawing.Point(1090, 146)
        Me.LblVoid.Name = "LblVoid"
        Me.LblVoid.Size = New System.Drawing.Size(124, 19)
        Me.LblVoid.TabIndex = 669
        Me.LblVoid.Text = "VOID"
        Me.LblVoid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblLabourCap
        '
        Me.LblLabourCap.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblLabourCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLabourCap.Location = New System.Drawing.Point(20, 604)
        Me.LblLabourCap.Name = "LblLabourCap"
        Me.LblLabourCap.Size = New System.Drawing.Size(160, 18)
        Me.LblLabourCap.TabIndex = 647
        Me.LblLabourCap.Text = "Labour:"
        Me.LblLabourCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(7, 533)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(118, 18)
        Me.Label12.TabIndex = 597
        Me.Label12.Text = "Remarks:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLabour
        '
        Me.LblLabour.BackColor = System.Drawing.Color.White
        Me.LblLabour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLabour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLabour.ForeColor = System.Drawing.Color.Black
        Me.LblLabour.Location = New System.Drawing.Point(180, 604)
        Me.LblLabour.Name = "LblLabour"
        Me.LblLabour.Size = New System.Drawing.Size(143, 18)
        Me.LblLabour.TabIndex = 646
        Me.LblLabour.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPhoneCap
        '
        Me.LblPhoneCap.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblPhoneCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhoneCap.Location = New System.Drawing.Point(753, 132)
        Me.LblPhoneCap.Name = "LblPhoneCap"
        Me.LblPhoneCap.Size = New System.Drawing.Size(150, 18)
        Me.LblPhoneCap.TabIndex = 593
        Me.LblPhoneCap.Text = "Telephone #:"
        Me.LblPhoneCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(20, 582)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(160, 18)
        Me.Label11.TabIndex = 645
        Me.Label11.Text = "Parts:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFaxCap
        '
        Me.LblFaxCap.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblFaxCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFaxCap.Location = New System.Drawing.Point(753, 177)
        Me.LblFaxCap.Name = "LblFaxCap"
        Me.LblFaxCap.Size = New System.Drawing.Size(150, 18)
        Me.LblFaxCap.TabIndex = 594
        Me.LblFaxCap.Text = "FAX #:"
        Me.LblFaxCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblInvDate
        '
        Me.LblInvDate.BackColor = System.Drawing.Color.Silver
        Me.LblInvDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblInvDate.Location = New System.Drawing.Point(164, 64)
        Me.LblInvDate.Name = "LblInvDate"
        Me.LblInvDate.Size = New System.Drawing.Size(288, 19)
        Me.LblInvDate.TabIndex = 599
        Me.LblInvDate.Text = "Invoice Date:"
        Me.LblInvDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblParts
        '
        Me.LblParts.BackColor = System.Drawing.Color.White
        Me.LblParts.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblParts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblParts.ForeColor = System.Drawing.Color.Black
        Me.LblParts.Location = New System.Drawing.Point(180, 582)
        Me.LblParts.Name = "LblParts"
        Me.LblParts.Size = New System.Drawing.Size(143, 18)
        Me.LblParts.TabIndex = 616
        Me.LblParts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblInvoice
        '
        Me.LblInvoice.BackColor = System.Drawing.Color.LightGray
        Me.LblInvoice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LblInvoice.Font = New System.Drawing.Font("Times New Roman", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvoice.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblInvoice.Location = New System.Drawing.Point(583, 60)
        Me.LblInvoice.Name = "LblInvoice"
        Me.LblInvoice.Size = New System.Drawing.Size(164, 23)
        Me.LblInvoice.TabIndex = 600
        Me.LblInvoice.Text = "Invoice Number"
        Me.LblInvoice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblOutStand
        '
        Me.LblOutStand.BackColor = System.Drawing.Color.PowderBlue
        Me.LblOutStand.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOutStand.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOutStand.ForeColor = System.Drawing.Color.Black
        Me.LblOutStand.Location = New System.Drawing.Point(1216, 705)
        Me.LblOutStand.Name = "LblOutStand"
        Me.LblOutStand.Size = New System.Drawing.Size(150, 18)
        Me.LblOutStand.TabIndex = 615
        Me.LblOutStand.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(1078, 705)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(137, 18)
        Me.Label14.TabIndex = 614
        Me.Label14.Text = "Total Outstanding:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPosted
        '
        Me.LblPosted.BackColor = System.Drawing.Color.Silver
        Me.LblPosted.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPosted.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPosted.ForeColor = System.Drawing.Color.Red
        Me.LblPosted.Location = New System.Drawing.Point(1090, 112)
        Me.LblPosted.Name = "LblPosted"
        Me.LblPosted.Size = New System.Drawing.Size(124, 19)
        Me.LblPosted.TabIndex = 601
        Me.LblPosted.Text = "Posted"
        Me.LblPosted.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblTotal
        '
        Me.LblTotal.BackColor = System.Drawing.Color.PowderBlue
        Me.LblTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotal.ForeColor = System.Drawing.Color.Black
        Me.LblTotal.Location = New System.Drawing.Point(903, 729)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(143, 18)
        Me.LblTotal.TabIndex = 613
        Me.LblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCust_Id
        '
        Me.LblCust_Id.BackColor = System.Drawing.Color.White
        Me.LblCust_Id.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCust_Id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCust_Id.ForeColor = System.Drawing.Color.Black
        Me.LblCust_Id.Location = New System.Drawing.Point(126, 111)
        Me.LblCust_Id.Name = "LblCust_Id"
        Me.LblCust_Id.Size = New System.Drawing.Size(235, 18)
        Me.LblCust_Id.TabIndex = 602
        Me.LblCust_Id.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCust_Id.UseMnemonic = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(765, 729)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(137, 18)
        Me.Label9.TabIndex = 598
        Me.Label9.Text = "Invoice Total:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblContact
        '
        Me.LblContact.BackColor = System.Drawing.Color.White
        Me.LblContact.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblContact.ForeColor = System.Drawing.Color.Black
        Me.LblContact.Location = New System.Drawing.Point(707, 111)
        Me.LblContact.Name = "LblContact"
        Me.LblContact.Size = New System.Drawing.Size(334, 18)
        Me.LblContact.TabIndex = 603
        Me.LblContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblContact.UseMnemonic = False
        '
        'ChkChgPst
        '
        Me.ChkChgPst.BackColor = System.Drawing.Color.Transparent
        Me.ChkChgPst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkChgPst.Location = New System.Drawing.Point(858, 581)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(183, 19)
        Me.ChkChgPst.TabIndex = 585
        Me.ChkChgPst.Tag = "CHGPST"
        Me.ChkChgPst.Text = "Charge PST"
        Me.ChkChgPst.UseVisualStyleBackColor = False
        '
        'LblCompany
        '
        Me.LblCompany.BackColor = System.Drawing.Color.White
        Me.LblCompany.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCompany.ForeColor = System.Drawing.Color.Black
        Me.LblCompany.Location = New System.Drawing.Point(126, 132)
        Me.LblCompany.Name = "LblCompany"
        Me.LblCompany.Size = New System.Drawing.Size(483, 18)
        Me.LblCompany.TabIndex = 604
        Me.LblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCompany.UseMnemonic = False
        '
        'LblAddr1
        '
        Me.LblAddr1.BackColor = System.Drawing.Color.White
        Me.LblAddr1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblAddr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAddr1.ForeColor = System.Drawing.Color.Black
        Me.LblAddr1.Location = New System.Drawing.Point(126, 154)
        Me.LblAddr1.Name = "LblAddr1"
        Me.LblAddr1.Size = New System.Drawing.Size(368, 18)
        Me.LblAddr1.TabIndex = 605
        Me.LblAddr1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblAddr1.UseMnemonic = False
        '
        'LblAddr2
        '
        Me.LblAddr2.BackColor = System.Drawing.Color.White
        Me.LblAddr2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblAddr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAddr2.ForeColor = System.Drawing.Color.Black
        Me.LblAddr2.Location = New System.Drawing.Point(126, 177)
        Me.LblAddr2.Name = "LblAddr2"
        Me.LblAddr2.Size = New System.Drawing.Size(368, 18)
        Me.LblAddr2.TabIndex = 606
        Me.LblAddr2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblAddr2.UseMnemonic = False
        '
        'LblCity
        '
        Me.LblCity.BackColor = System.Drawing.Color.White
        Me.LblCity.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCity.ForeColor = System.Drawing.Color.Black
        Me.LblCity.Location = New System.Drawing.Point(126, 200)
        Me.LblCity.Name = "LblCity"
        Me.LblCity.Size = New System.Drawing.Size(260, 18)
        Me.LblCity.TabIndex = 607
        Me.LblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCity.UseMnemonic = False
        '
        'LblProvince
        '
        Me.LblProvince.BackColor = System.Drawing.Color.White
        Me.LblProvince.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblProvince.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblProvince.ForeColor = System.Drawing.Color.Black
        Me.LblProvince.Location = New System.Drawing.Point(126, 222)
        Me.LblProvince.Name = "LblProvince"
        Me.LblProvince.Size = New System.Drawing.Size(52, 18)
        Me.LblProvince.TabIndex = 608
        Me.LblProvince.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPhone
        '
        Me.LblPhone.BackColor = System.Drawing.Color.White
        Me.LblPhone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhone.ForeColor = System.Drawing.Color.Black
        Me.LblPhone.Location = New System.Drawing.Point(904, 132)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(125, 18)
        Me.LblPhone.TabIndex = 609
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblRemarks
        '
        Me.LblRemarks.BackColor = System.Drawing.Color.White
        Me.LblRemarks.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRemarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRemarks.ForeColor = System.Drawing.Color.Black
        Me.LblRemarks.Location = New System.Drawing.Point(125, 533)
        Me.LblRemarks.Name = "LblRemarks"
        Me.LblRemarks.Size = New System.Drawing.Size(751, 18)
        Me.LblRemarks.TabIndex = 610
        Me.LblRemarks.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblRemarks.UseMnemonic = False
        '
        'LblPostalCode
        '
        Me.LblPostalCode.BackColor = System.Drawing.Color.White
        Me.LblPostalCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPostalCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPostalCode.ForeColor = System.Drawing.Color.Black
        Me.LblPostalCode.Location = New System.Drawing.Point(290, 222)
        Me.LblPostalCode.Name = "LblPostalCode"
        Me.LblPostalCode.Size = New System.Drawing.Size(132, 18)
        Me.LblPostalCode.TabIndex = 611
        Me.LblPostalCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblFax
        '
        Me.LblFax.BackColor = System.Drawing.Color.White
        Me.LblFax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFax.ForeColor = System.Drawing.Color.Black
        Me.LblFax.Location = New System.Drawing.Point(904, 177)
        Me.LblFax.Name = "LblFax"
        Me.LblFax.Size = New System.Drawing.Size(125, 18)
        Me.LblFax.TabIndex = 612
        Me.LblFax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(753, 154)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(150, 18)
        Me.Label17.TabIndex = 617
        Me.Label17.Text = "Cellular #:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCellNo
        '
        Me.LblCellNo.BackColor = System.Drawing.Color.White
        Me.LblCellNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCellNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCellNo.ForeColor = System.Drawing.Color.Black
        Me.LblCellNo.Location = New System.Drawing.Point(904, 154)
        Me.LblCellNo.Name = "LblCellNo"
        Me.LblCellNo.Size = New System.Drawing.Size(125, 18)
        Me.LblCellNo.TabIndex = 618
        Me.LblCellNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(7, 271)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(118, 19)
        Me.Label18.TabIndex = 619
        Me.Label18.Text = "Plate No.:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPlateNo
        '
        Me.LblPlateNo.BackColor = System.Drawing.Color.White
        Me.LblPlateNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPlateNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPlateNo.ForeColor = System.Drawing.Color.Black
        Me.LblPlateNo.Location = New System.Drawing.Point(126, 271)
        Me.LblPlateNo.Name = "LblPlateNo"
        Me.LblPlateNo.Size = New System.Drawing.Size(151, 19)
        Me.LblPlateNo.TabIndex = 620
        Me.LblPlateNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblPlateNo.UseMnemonic = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(7, 293)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(118, 20)
        Me.Label16.TabIndex = 621
        Me.Label16.Text = "Unit No.:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblUnitNo
        '
        Me.LblUnitNo.BackColor = System.Drawing.Color.White
        Me.LblUnitNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblUnitNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUnitNo.ForeColor = System.Drawing.Color.Black
        Me.LblUnitNo.Location = New System.Drawing.Point(126, 293)
        Me.LblUnitNo.Name = "LblUnitNo"
        Me.LblUnitNo.Size = New System.Drawing.Size(151, 20)
        Me.LblUnitNo.TabIndex = 622
        Me.LblUnitNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblUnitNo.UseMnemonic = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(330, 361)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 18)
        Me.Label19.TabIndex = 623
        Me.Label19.Text = "MVI Decal No.:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDecal
        '
        Me.LblDecal.BackColor = System.Drawing.Color.White
        Me.LblDecal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDecal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDecal.ForeColor = System.Drawing.Color.Black
        Me.LblDecal.Location = New System.Drawing.Point(435, 361)
        Me.LblDecal.Name = "LblDecal"
        Me.LblDecal.Size = New System.Drawing.Size(151, 18)
        Me.LblDecal.TabIndex = 624
        Me.LblDecal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblMVDate
        '
        Me.LblMVDate.BackColor = System.Drawing.Color.White
        Me.LblMVDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMVDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMVDate.ForeColor = System.Drawing.Color.Black
        Me.LblMVDate.Location = New System.Drawing.Point(904, 361)
        Me.LblMVDate.Name = "LblMVDate"
        Me.LblMVDate.Size = New System.Drawing.Size(122, 18)
        Me.LblMVDate.TabIndex = 643
        Me.LblMVDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(330, 340)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(104, 18)
        Me.Label20.TabIndex = 625
        Me.Label20.Text = "Model Year:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(751, 361)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(152, 18)
        Me.Label27.TabIndex = 642
        Me.Label27.Text = "MVI Decal Expiry Date:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblYear
        '
        Me.LblYear.BackColor = System.Drawing.Color.White
        Me.LblYear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblYear.ForeColor = System.Drawing.Color.Black
        Me.LblYear.Location = New System.Drawing.Point(435, 340)
        Me.LblYear.Name = "LblYear"
        Me.LblYear.Size = New System.Drawing.Size(52, 18)
        Me.LblYear.TabIndex = 626
        Me.LblYear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPstNo
        '
        Me.LblPstNo.BackColor = System.Drawing.Color.White
        Me.LblPstNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPstNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstNo.ForeColor = System.Drawing.Color.Black
        Me.LblPstNo.Location = New System.Drawing.Point(904, 200)
        Me.LblPstNo.Name = "LblPstNo"
        Me.LblPstNo.Size = New System.Drawing.Size(142, 18)
        Me.LblPstNo.TabIndex = 641
        Me.LblPstNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(330, 271)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(104, 19)
        Me.Label21.TabIndex = 627
        Me.Label21.Text = "Make:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPstNoText
        '
        Me.LblPstNoText.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblPstNoText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstNoText.Location = New System.Drawing.Point(753, 200)
        Me.LblPstNoText.Name = "LblPstNoText"
        Me.LblPstNoText.Size = New System.Drawing.Size(150, 18)
        Me.LblPstNoText.TabIndex = 640
        Me.LblPstNoText.Text = "P.S.T #:"
        Me.LblPstNoText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblMake
        '
        Me.LblMake.BackColor = System.Drawing.Color.White
        Me.LblMake.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMake.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMake.ForeColor = System.Drawing.Color.Black
        Me.LblMake.Location = New System.Drawing.Point(435, 271)
        Me.LblMake.Name = "LblMake"
        Me.LblMake.Size = New System.Drawing.Size(258, 19)
        Me.LblMake.TabIndex = 628
        Me.LblMake.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblMake.UseMnemonic = False
        '
        'LblHours
        '
        Me.LblHours.BackColor = System.Drawing.Color.White
        Me.LblHours.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHours.ForeColor = System.Drawing.Color.Black
        Me.LblHours.Location = New System.Drawing.Point(904, 337)
        Me.LblHours.Name = "LblHours"
        Me.LblHours.Size = New System.Drawing.Size(93, 18)
        Me.LblHours.TabIndex = 639
        Me.LblHours.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(7, 316)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(118, 20)
        Me.Label22.TabIndex = 629
        Me.Label22.Text = "Vehicle ID:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(751, 337)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(152, 18)
        Me.Label26.TabIndex = 638
        Me.Label26.Text = "Hours:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblVeh_Id
        '
        Me.LblVeh_Id.BackColor = System.Drawing.Color.White
        Me.LblVeh_Id.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblVeh_Id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVeh_Id.ForeColor = System.Drawing.Color.Black
        Me.LblVeh_Id.Location = New System.Drawing.Point(126, 316)
        Me.LblVeh_Id.Name = "LblVeh_Id"
        Me.LblVeh_Id.Size = New System.Drawing.Size(227, 20)
        Me.LblVeh_Id.TabIndex = 630
        Me.LblVeh_Id.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblVeh_Id.UseMnemonic = False
        '
        'LblKmMp
        '
        Me.LblKmMp.BackColor = System.Drawing.Color.White
        Me.LblKmMp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKmMp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblKmMp.ForeColor = System.Drawing.Color.Black
        Me.LblKmMp.Location = New System.Drawing.Point(1014, 268)
        Me.LblKmMp.Name = "LblKmMp"
        Me.LblKmMp.Size = New System.Drawing.Size(40, 19)
        Me.LblKmMp.TabIndex = 637
        Me.LblKmMp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(7, 340)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(118, 18)
        Me.Label23.TabIndex = 631
        Me.Label23.Text = "Reg. No.:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblMileage
        '
        Me.LblMileage.BackColor = System.Drawing.Color.White
        Me.LblMileage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMileage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMileage.ForeColor = System.Drawing.Color.Black
        Me.LblMileage.Location = New System.Drawing.Point(904, 268)
        Me.LblMileage.Name = "LblMileage"
        Me.LblMileage.Size = New System.Drawing.Size(101, 19)
        Me.LblMileage.TabIndex = 636
        Me.LblMileage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblRegNo
        '
        Me.LblRegNo.BackColor = System.Drawing.Color.White
        Me.LblRegNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRegNo.ForeColor = System.Drawing.Color.Black
        Me.LblRegNo.Location = New System.Drawing.Point(126, 340)
        Me.LblRegNo.Name = "LblRegNo"
        Me.LblRegNo.Size = New System.Drawing.Size(176, 18)
        Me.LblRegNo.TabIndex = 632
        Me.LblRegNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblRegNo.UseMnemonic = False
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(751, 268)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(152, 19)
        Me.Label25.TabIndex = 635
        Me.Label25.Text = "Mileage:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(7, 410)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(118, 18)
        Me.Label24.TabIndex = 633
        Me.Label24.Text = "P.O. #:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPoNum
        '
        Me.LblPoNum.BackColor = System.Drawing.Color.White
        Me.LblPoNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPoNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPoNum.ForeColor = System.Drawing.Color.Black
        Me.LblPoNum.Location = New System.Drawing.Point(126, 410)
        Me.LblPoNum.Name = "LblPoNum"
        Me.LblPoNum.Size = New System.Drawing.Size(176, 18)
        Me.LblPoNum.TabIndex = 634
        Me.LblPoNum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblPoNum.UseMnemonic = False
        '
        'LblUserWO
        '
        Me.LblUserWO.BackColor = System.Drawing.Color.White
        Me.LblUserWO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblUserWO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUserWO.ForeColor = System.Drawing.Color.Black
        Me.LblUserWO.Location = New System.Drawing.Point(1211, 222)
        Me.LblUserWO.Name = "LblUserWO"
        Me.LblUserWO.Size = New System.Drawing.Size(142, 18)
        Me.LblUserWO.TabIndex = 735
        Me.LblUserWO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(1060, 222)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(150, 18)
        Me.Label53.TabIndex = 734
        Me.Label53.Text = "Manual Work Order Number:"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(903, 723)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(143, 3)
        Me.GroupBox2.TabIndex = 736
        Me.GroupBox2.TabStop = False
        '
        'Label55
        '
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label55.Location = New System.Drawing.Point(714, 696)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(188, 18)
        Me.Label55.TabIndex = 744
        Me.Label55.Text = "Total Processing Fee Amount:"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFeeGSTText
        '
        Me.LblFeeGSTText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LblFeeGSTText.Location = New System.Drawing.Point(710, 650)
        Me.LblFeeGSTText.Name = "LblFeeGSTText"
        Me.LblFeeGSTText.Size = New System.Drawing.Size(191, 18)
        Me.LblFeeGSTText.TabIndex = 743
        Me.LblFeeGSTText.Text = "GST:"
        Me.LblFeeGSTText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFeePSTText
        '
        Me.LblFeePSTText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LblFeePSTText.Location = New System.Drawing.Point(707, 674)
        Me.LblFeePSTText.Name = "LblFeePSTText"
        Me.LblFeePSTText.Size = New System.Drawing.Size(194, 18)
        Me.LblFeePSTText.TabIndex = 742
        Me.LblFeePSTText.Text = "PST:"
        Me.LblFeePSTText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label58.Location = New System.Drawing.Point(714, 627)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(188, 18)
        Me.Label58.TabIndex = 741
        Me.Label58.Text = "Credit CardProcessing Fee Amount:"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFeeAmount
        '
        Me.LblFeeAmount.BackColor = System.Drawing.Color.White
        Me.LblFeeAmount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFeeAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFeeAmount.ForeColor = System.Drawing.Color.Black
        Me.LblFeeAmount.Location = New System.Drawing.Point(904, 627)
        Me.LblFeeAmount.Name = "LblFeeAmount"
        Me.LblFeeAmount.Size = New System.Drawing.Size(125, 18)
        Me.LblFeeAmount.TabIndex = 745
        Me.LblFeeAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFeeGst
        '
        Me.LblFeeGst.BackColor = System.Drawing.Color.White
        Me.LblFeeGst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFeeGst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFeeGst.ForeColor = System.Drawing.Color.Black
        Me.LblFeeGst.Location = New System.Drawing.Point(904, 650)
        Me.LblFeeGst.Name = "LblFeeGst"
        Me.LblFeeGst.Size = New System.Drawing.Size(125, 18)
        Me.LblFeeGst.TabIndex = 746
        Me.LblFeeGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFeePst
        '
        Me.LblFeePst.BackColor = System.Drawing.Color.White
        Me.LblFeePst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFeePst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFeePst.ForeColor = System.Drawing.Color.Black
        Me.LblFeePst.Location = New System.Drawing.Point(904, 674)
        Me.LblFeePst.Name = "LblFeePst"
        Me.LblFeePst.Size = New System.Drawing.Size(125, 18)
        Me.LblFeePst.TabIndex = 747
        Me.LblFeePst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFeeTotal
        '
        Me.LblFeeTotal.BackColor = System.Drawing.Color.White
        Me.LblFeeTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFeeTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFeeTotal.ForeColor = System.Drawing.Color.Black
        Me.LblFeeTotal.Location = New System.Drawing.Point(904, 696)
        Me.LblFeeTotal.Name = "LblFeeTotal"
        Me.LblFeeTotal.Size = New System.Drawing.Size(125, 18)
        Me.LblFeeTotal.TabIndex = 748
        Me.LblFeeTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label56.Location = New System.Drawing.Point(408, 755)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(148, 18)
        Me.Label56.TabIndex = 750
        Me.Label56.Text = "Total:"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblInvTotal
        '
        Me.LblInvTotal.BackColor = System.Drawing.Color.White
        Me.LblInvTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvTotal.ForeColor = System.Drawing.Color.Black
        Me.LblInvTotal.Location = New System.Drawing.Point(557, 755)
        Me.LblInvTotal.Name = "LblInvTotal"
        Me.LblInvTotal.Size = New System.Drawing.Size(136, 18)
        Me.LblInvTotal.TabIndex = 749
        Me.LblInvTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Gray
        Me.GroupBox8.Location = New System.Drawing.Point(557, 749)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(143, 3)
        Me.GroupBox8.TabIndex = 751
        Me.GroupBox8.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'FrmInvoice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1382, 783)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.LblInvTotal)
        Me.Controls.Add(Me.LblFeeTotal)
        Me.Controls.Add(Me.LblFeePst)
        Me.Controls.Add(Me.LblFeeGst)
        Me.Controls.Add(Me.LblFeeAmount)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.LblFeeGSTText)
        Me.Controls.Add(Me.LblFeePSTText)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LblUserWO)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.LblClaimNo)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.LblServiceCall)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.LblLevy)
        Me.Controls.Add(Me.LblReferredBy)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.LnkCreditCard)
        Me.Controls.Add(Me.LblOtherTax4Text)
        Me.Controls.Add(Me.LblOtherTax4)
        Me.Controls.Add(Me.LblOtherTax3Text)
        Me.Controls.Add(Me.LblOtherTax3)
        Me.Controls.Add(Me.LblInsTo)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.LblIns_Policy)
        Me.Controls.Add(Me.LblIns_From)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.LblInspection_No)
        Me.Controls.Add(Me.LblInspection_date)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.LblCostCenter)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.LblGlCode)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.LblCustRef)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.LblChg)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.LblCredit)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.LblDebit)
        Me.Controls.Add(Me.LblCustBal)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.LblConf)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.LblBodyStyle)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.LblEngineSerial)
        Me.Controls.Add(Me.LlEMail)
        Me.Controls.Add(Me.LblFleet)
        Me.Controls.Add(Me.LblWarrantyDate)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.GroupBox7)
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
        Me.Controls.Add(Me.ChkSupYn)
        Me.Controls.Add(Me.LblDueDate)
        Me.Controls.Add(Me.ChkAcct)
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
        Me.Controls.Add(Me.LblBadDebt)
        Me.Controls.Add(Me.LblSubTot)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.LblMech)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.LblDisCount)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblSupplies)
        Me.Controls.Add(Me.LblVoid)
        Me.Controls.Add(Me.LblLabourCap)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LblLabour)
        Me.Controls.Add(Me.LblPhoneCap)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LblFaxCap)
        Me.Controls.Add(Me.LblInvDate)
        Me.Controls.Add(Me.LblParts)
        Me.Controls.Add(Me.LblInvoice)
        Me.Controls.Add(Me.LblOutStand)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.LblPosted)
        Me.Controls.Add(Me.LblTotal)
        Me.Controls.Add(Me.LblCust_Id)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LblContact)
        Me.Controls.Add(Me.ChkChgPst)
        Me.Controls.Add(Me.LblCompany)
        Me.Controls.Add(Me.LblAddr1)
        Me.Controls.Add(Me.LblAddr2)
        Me.Controls.Add(Me.LblCity)
        Me.Controls.Add(Me.LblProvince)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.LblRemarks)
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
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MSInvMenu)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmInvoice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoice"
        Me.MSInvMenu.ResumeLayout(False)
        Me.MSInvMenu.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
