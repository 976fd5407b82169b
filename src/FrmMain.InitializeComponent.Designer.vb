Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.StatBar = New System.Windows.Forms.StatusBar()
        Me.StatBarPan1 = New System.Windows.Forms.StatusBarPanel()
        Me.StatBarPan2 = New System.Windows.Forms.StatusBarPanel()
        Me.MSMainMenu = New System.Windows.Forms.MenuStrip()
        Me.MnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileOpenExisting = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileCreateNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuFileReIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuFileBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAppointments = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWorkOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWorkOrderHeader = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator53 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuWorkOrderOpenWOList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuInvoicing = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuParts = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPartsInventory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuPartsPO = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPartsReceiveInAdj = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPartsPriceVendor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuPartsCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuPartsReturnsCore = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuPartsInventoryInActive = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuPartsInActiveInventoryZero = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReciepts = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReceiptsApplyPayments = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReceiptsDBCR = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReceiptsRevPayment = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator51 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReceiptsOutstandingList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMVDecal = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDecalPurchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuDecalAssignDecal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuDecaltoExpire = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator49 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuDecalExpiryRange = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuTables = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuTablesCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuTablesPartsInventory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator52 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuTablesLabourCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuTablesLabourRates = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuTablesVendor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuTablesPaymentType = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator50 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuTablesPartsCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuTablesPOType = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuTablesEmployee = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator45 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuTablesGLCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator47 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuTablesVehicleMake = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator48 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuTablesCellProvider = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuTablesTxtMessages = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator46 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuTablesWorkOrderRequets = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPrintInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsStatements = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsEmailOutStandingList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsInvListClosed = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsInvListClosedInvNum = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsInvoiceListOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsALLInvoiceList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsInvoiceListDueDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsInvoiceListByCustomerUnit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsInvoiceListByGLCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsInvoicePaidListByCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsAgedAr = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsPaidUnPaidList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsCustomerReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsSalesSummary = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsOutInvoicebyCust = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsOutStandingbyCust = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsSalesRanking = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator62 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsCashCustomerSalesOutstanding = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsBadDebt = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsBadDebtListbyCust = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsBadDebtListbyDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsEmployee = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsEmployeeHoursList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsEmployeeHoursCost = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator43 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsSubLetJobs = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsInvoiceCostProfit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsSalesSummaryTaxes = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsSales = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsInvoiceSalesDetailTaxes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsReciepts = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsRecieptsDetailList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsReceiptsSummaryList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator61 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsReceiptsCreditCardsList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator60 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsReceiptsDeposits = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsInvLabCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsWorkOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsWorkOrderList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsWorkOrderDetailList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsQWOList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsWOListToInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsWOOpenList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsTablesList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsTableCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsTableLabour = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsTableVendor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsParts = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsPartsInventory = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsPartsPurchasebyVendor = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsPartsTransaction = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsPartsCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsPartsLocation = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsPartsSalesPurchase = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsPartsInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsPartsReorderList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsPartsCostList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsPartsSalesList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsPartsPOList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsPartsCoreList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsPartsCoreTrans = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsPartsOutstandingCore = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsDecal = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsMVExpiry = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsDecalInspection = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsDecalExpiryFromVehicle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator59 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsDecalCustomerTruckList = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsLein = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsLeinVehicleLeinHolders = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsLienInvoices = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsAppointments = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsScheduleMaint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReportsMisc = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsMiscLetterHead = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsMiscFaxCover = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReportsMiscInspections = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPayables = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPayablesInvoices = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator58 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuPayablesPayments = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPayablesPaymentsInvDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuPayablesType = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuPayablesReverse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuPayablesReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPayablesReportsOutstandingList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPayablesReportsOutDueList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPayablesReportListbyInvDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPayablesReportsListbyAcctype = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator57 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuPayablesReportsPaidList = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPayablesReportsPaidListByPayType = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator55 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuPayablesReportsDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEstimates = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReminder = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGlobal = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGlobalChangeCustCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGlobalChangePartsCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGlobalChangeLabourCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGlobalChangeVendor = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGlobalChangeEmployeeCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuGlobalChangeMergeCust = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGlobalChangeMergePart = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGlobalChangeMergeUnitNo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuGlobalChangePartCat = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGlobalChangeLabourCat = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGlobalChangePOType = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuGlobalChangePartPrice = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGlobalChangeCustLabourRates = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator54 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuGlobalTransferOneTimeCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemChangePassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuSystemSysDefaults = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemSalesTax = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemPostingPeriod = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemLogo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator40 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuSystemPartsDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemEstimatesDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemWODefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemEMailDef = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuSystemChequelayout = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemInvoiceFormat = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemGridLayout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuSystemScheduler = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemSchedulerRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuSystemDocumentEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator56 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuSystemAllInventoryToZero = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemResetInventory = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemDataIntegrity = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuSystemLicense = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemFileUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemTruckIDUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSystemArchive = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuHelpFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMenu = New System.Windows.Forms.ToolStrip()
        Me.TSMenuAppointment = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuWorkOrder = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuInvoice = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuReceipts = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuCustBalance = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuCustomer = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuLabour = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuParts = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuPayables = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuEstimates = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuExit = New System.Windows.Forms.ToolStripButton()
        Me.LblCopyRight = New System.Windows.Forms.Label()
        Me.DbGCust = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.C1SizerL = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.MnuPayablesPrintCheque = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.StatBarPan1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatBarPan2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MSMainMenu.SuspendLayout()
        Me.TSMenu.SuspendLayout()
        CType(Me.DbGCust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SizerL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatBar
        '
        Me.StatBar.Location = New System.Drawing.Point(0, 800)
        Me.StatBar.Name = "StatBar"
        Me.StatBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatBarPan1, Me.StatBarPan2})
        Me.StatBar.ShowPanels = True
        Me.StatBar.Size = New System.Drawing.Size(1443, 24)
        Me.StatBar.TabIndex = 1
        Me.StatBar.Text = "Truck Repair Shop Invoicing System"
        '
        'StatBarPan1
        '
        Me.StatBarPan1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatBarPan1.Name = "StatBarPan1"
        Me.StatBarPan1.Text = "Truck Repair Shop Invoicing System"
        Me.StatBarPan1.Width = 1226
        '
        'StatBarPan2
        '
        Me.StatBarPan2.Name = "StatBarPan2"
        Me.StatBarPan2.Width = 200
        '
        'MSMainMenu
        '
        Me.MSMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFile, Me.MnuAppointments, Me.MnuWorkOrder, Me.MnuInvoicing, Me.MnuCustomer, Me.MnuParts, Me.MnuReciepts, Me.MnuMVDecal, Me.MnuTables, Me.MnuPrintInvoice, Me.MnuReports, Me.MnuPayables, Me.MnuEstimates, Me.MnuReminder, Me.MnuGlobal, Me.MnuSystem, Me.MnuHelpFile})
        Me.MSMainMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MSMainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MSMainMenu.Name = "MSMainMenu"
        Me.MSMainMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MSMainMenu.ShowItemToolTips = True
        Me.MSMainMenu.Size = New System.Drawing.Size(1443, 24)
        Me.MSMainMenu.TabIndex = 2
        Me.MSMainMenu.Text = "Main Menu"
        '
        'MnuFile
        '
        Me.MnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFileOpenExisting, Me.MnuFileCreateNew, Me.ToolStripSeparator1, Me.MnuFileReIndex, Me.ToolStripSeparator2, Me.MnuFileBackup, Me.ToolStripSeparator3, Me.MnuFileExit})
        Me.MnuFile.Name = "MnuFile"
        Me.MnuFile.Size = New System.Drawing.Size(37, 20)
        Me.MnuFile.Text = "&File"
        '
        'MnuFileOpenExisting
        '
        Me.MnuFileOpenExisting.Name = "MnuFileOpenExisting"
        Me.MnuFileOpenExisting.Size = New System.Drawing.Size(266, 22)
        Me.MnuFileOpenExisting.Text = "&Open an Existing Company Data File"
        '
        'MnuFileCreateNew
        '
        Me.MnuFileCreateNew.Name = "MnuFileCreateNew"
        Me.MnuFileCreateNew.Size = New System.Drawing.Size(266, 22)
        Me.MnuFileCreateNew.Text = "Create a &New Company Data File"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(263, 6)
        '
        'MnuFileReIndex
        '
        Me.MnuFileReIndex.Name = "MnuFileReIndex"
        Me.MnuFileReIndex.Size = New System.Drawing.Size(266, 22)
        Me.MnuFileReIndex.Text = "&Re-Index Data File"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(263, 6)
        '
        'MnuFileBackup
        '
        Me.MnuFileBackup.Name = "MnuFileBackup"
        Me.MnuFileBackup.Size = New System.Drawing.Size(266, 22)
        Me.MnuFileBackup.Text = "&Backup Data File"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(263, 6)
        '
        'MnuFileExit
        '
        Me.MnuFileExit.Name = "MnuFileExit"
        Me.MnuFileExit.Size = New System.Drawing.Size(266, 22)
        Me.MnuFileExit.Text = "&Exit"
        '
        'MnuAppointments
        '
        Me.MnuAppointments.Name = "MnuAppointments"
        Me.MnuAppointments.Size = New System.Drawing.Size(95, 20)
        Me.MnuAppointments.Text = "Appointme&nts"
        '
        'MnuWorkOrder
        '
        Me.MnuWorkOrder.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuWorkOrderHeader, Me.ToolStripSeparator53, Me.MnuWorkOrderOpenWOList})
        Me.MnuWorkOrder.Name = "MnuWorkOrder"
        Me.MnuWorkOrder.Size = New System.Drawing.Size(85, 20)
        Me.MnuWorkOrder.Text = "&Work Orders"
        '
        'MnuWorkOrderHeader
        '
        Me.MnuWorkOrderHeader.Name = "MnuWorkOrderHeader"
        Me.MnuWorkOrderHeader.Size = New System.Drawing.Size(188, 22)
        Me.MnuWorkOrderHeader.Text = "Wor&k Order"
        '
        'ToolStripSeparator53
        '
        Me.ToolStripSeparator53.Name = "ToolStripSeparator53"
        Me.ToolStripSeparator53.Size = New System.Drawing.Size(185, 6)
        '
        'MnuWorkOrderOpenWOList
        '
        Me.MnuWorkOrderOpenWOList.Name = "MnuWorkOrderOpenWOList"
        Me.MnuWorkOrderOpenWOList.Size = New System.Drawing.Size(188, 22)
        Me.MnuWorkOrderOpenWOList.Text = "&Open Work Order List"
        '
        'MnuInvoicing
        '
        Me.MnuInvoicing.Name = "MnuInvoicing"
        Me.MnuInvoicing.Size = New System.Drawing.Size(57, 20)
        Me.MnuInvoicing.Text = "&Invoice"
        '
        'MnuCustomer
        '
        Me.MnuCustomer.Name = "MnuCustomer"
        Me.MnuCustomer.Size = New System.Drawing.Size(71, 20)
        Me.MnuCustomer.Text = "&Customer"
        '
        'MnuParts
        '
        Me.MnuParts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuPartsInventory, Me.ToolStripSeparator23, Me.MnuPartsPO, Me.MnuPartsReceiveInAdj, Me.MnuPartsPriceVendor, Me.ToolStripSeparator37, Me.MnuPartsCategory, Me.ToolStripSeparator24, Me.MnuPartsReturnsCore, Me.ToolStripSeparator27, Me.MnuPartsInventoryInActive, Me.ToolStripSeparator28, Me.MnuPartsInActiveInventoryZero})
        Me.MnuParts.Name = "MnuParts"
        Me.MnuParts.Size = New System.Drawing.Size(45, 20)
        Me.MnuParts.Text = "&Parts"
        '
        'MnuPartsInventory
        '
        Me.MnuPartsInventory.Name = "MnuPartsInventory"
        Me.MnuPartsInventory.Size = New System.Drawing.Size(340, 22)
        Me.MnuPartsInventory.Text = "&Parts Inventory"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(337, 6)
        '
        'MnuPartsPO
        '
        Me.MnuPartsPO.Name = "MnuPartsPO"
        Me.MnuPartsPO.Size = New System.Drawing.Size(340, 22)
        Me.MnuPartsPO.Text = "Parts Purchase &Orders (P.O #'s)"
        '
        'MnuPartsReceiveInAdj
        '
        Me.MnuPartsReceiveInAdj.Name = "MnuPartsReceiveInAdj"
        Me.MnuPartsReceiveInAdj.Size = New System.Drawing.Size(340, 22)
        Me.MnuPartsReceiveInAdj.Text = "&Receive Parts Inventory"
        '
        'MnuPartsPriceVendor
        '
        Me.MnuPartsPriceVendor.Name = "MnuPartsPriceVendor"
        Me.MnuPartsPriceVendor.Size = New System.Drawing.Size(340, 22)
        Me.MnuPartsPriceVendor.Text = "Change Parts Price By &Vendor"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(337, 6)
        '
        'MnuPartsCategory
        '
        Me.MnuPartsCategory.Name = "MnuPartsCategory"
        Me.MnuPartsCategory.Size = New System.Drawing.Size(340, 22)
        Me.MnuPartsCategory.Text = "Parts Cate&gory"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(337, 6)
        '
        'MnuPartsReturnsCore
        '
        Me.MnuPartsReturnsCore.Name = "MnuPartsReturnsCore"
        Me.MnuPartsReturnsCore.Size = New System.Drawing.Size(340, 22)
        Me.MnuPartsReturnsCore.Text = "Parts Returns / &Core Returns"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(337, 6)
        '
        'MnuPartsInventoryInActive
        '
        Me.MnuPartsInventoryInActive.Name = "MnuPartsInventoryInActive"
        Me.MnuPartsInventoryInActive.Size = New System.Drawing.Size(340, 22)
        Me.MnuPartsInventoryInActive.Text = "Mark Inventory Items as In-&Active"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(337, 6)
        '
        'MnuPartsInActiveInventoryZero
        '
        Me.MnuPartsInActiveInventoryZero.Name = "MnuPartsInActiveInventoryZero"
        Me.MnuPartsInActiveInventoryZero.Size = New System.Drawing.Size(340, 22)
        Me.MnuPartsInActiveInventoryZero.Text = "Set All IN-ACTIVE Inventory Items Quantity to &Zero"
        '
        'MnuReciepts
        '
        Me.MnuReciepts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuReceiptsApplyPayments, Me.ToolStripSeparator4, Me.MnuReceiptsDBCR, Me.ToolStripSeparator18, Me.MnuReceiptsRevPayment, Me.ToolStripSeparator51, Me.MnuReceiptsOutstandingList})
        Me.MnuReciepts.Name = "MnuReciepts"
        Me.MnuReciepts.Size = New System.Drawing.Size(63, 20)
        Me.MnuReciepts.Text = "&Receipts"
        '
        'MnuReceiptsApplyPayments
        '
        Me.MnuReceiptsApplyPayments.Name = "MnuReceiptsApplyPayments"
        Me.MnuReceiptsApplyPayments.Size = New System.Drawing.Size(232, 22)
        Me.MnuReceiptsApplyPayments.Text = "&Apply Payments (Receipts)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(229, 6)
        '
        'MnuReceiptsDBCR
        '
        Me.MnuReceiptsDBCR.Name = "MnuReceiptsDBCR"
        Me.MnuReceiptsDBCR.Size = New System.Drawing.Size(232, 22)
        Me.MnuReceiptsDBCR.Text = "&Debit / Credit Note"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(229, 6)
        '
        'MnuReceiptsRevPayment
        '
        Me.MnuReceiptsRevPayment.Name = "MnuReceiptsRevPayment"
        Me.MnuReceiptsRevPayment.Size = New System.Drawing.Size(232, 22)
        Me.MnuReceiptsRevPayment.Text = "&Reverse Payment"
        '
        'ToolStripSeparator51
        '
        Me.ToolStripSeparator51.Name = "ToolStripSeparator51"
        Me.ToolStripSeparator51.Size = New System.Drawing.Size(229, 6)
        '
        'MnuReceiptsOutstandingList
        '
        Me.MnuReceiptsOutstandingList.Name = "MnuReceiptsOutstandingList"
        Me.MnuReceiptsOutstandingList.Size = New System.Drawing.Size(232, 22)
        Me.MnuReceiptsOutstandingList.Text = "&Outstanding List by Customer"
        '
        'MnuMVDecal
        '
        Me.MnuMVDecal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuDecalPurchase, Me.ToolStripSeparator31, Me.MnuDecalAssignDecal, Me.ToolStripSeparator30, Me.MnuDecaltoExpire, Me.ToolStripSeparator49, Me.MnuDecalExpiryRange})
        Me.MnuMVDecal.Name = "MnuMVDecal"
        Me.MnuMVDecal.Size = New System.Drawing.Size(72, 20)
        Me.MnuMVDecal.Text = "MVI &Decal"
        '
        'MnuDecalPurchase
        '
        Me.MnuDecalPurchase.Name = "MnuDecalPurchase"
        Me.MnuDecalPurchase.Size = New System.Drawing.Size(425, 22)
        Me.MnuDecalPurchase.Text = "&Purchase MVI Decal"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(422, 6)
        '
        'MnuDecalAssignDecal
        '
        Me.MnuDecalAssignDecal.Name = "MnuDecalAssignDecal"
        Me.MnuDecalAssignDecal.Size = New System.Drawing.Size(425, 22)
        Me.MnuDecalAssignDecal.Text = "&Assign MVI Decal (Inspection)"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(422, 6)
        '
        'MnuDecaltoExpire
        '
        Me.MnuDecaltoExpire.Name = "MnuDecaltoExpire"
        Me.MnuDecaltoExpire.Size = New System.Drawing.Size(425, 22)
        Me.MnuDecaltoExpire.Text = "Display MVI Decals to &Expire"
        '
        'ToolStripSeparator49
        '
        Me.ToolStripSeparator49.Name = "ToolStripSeparator49"
        Me.ToolStripSeparator49.Size = New System.Drawing.Size(422, 6)
        '
        'MnuDecalExpiryRange
        '
        Me.MnuDecalExpiryRange.Name = "MnuDecalExpiryRange"
        Me.MnuDecalExpiryRange.Size = New System.Drawing.Size(425, 22)
        Me.MnuDecalExpiryRange.Text = "Display MVI Decals Expiring by E&xpiry Date Range and or Customer"
        '
        'MnuTables
        '
        Me.MnuTables.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuTablesCustomer, Me.MnuTablesPartsInventory, Me.ToolStripSeparator52, Me.MnuTablesLabourCategory, Me.MnuTablesLabourRates, Me.ToolStripSeparator5, Me.MnuTablesVendor, Me.ToolStripSeparator6, Me.MnuTablesPaymentType, Me.ToolStripSeparator50, Me.MnuTablesPartsCategory, Me.MnuTablesPOType, Me.ToolStripSeparator42, Me.MnuTablesEmployee, Me.ToolStripSeparator45, Me.MnuTablesGLCode, Me.ToolStripSeparator47, Me.MnuTablesVehicleMake, Me.ToolStripSeparator48, Me.MnuTablesCellProvider, Me.MnuTablesTxtMessages, Me.ToolStripSeparator46, Me.MnuTablesWorkOrderRequets})
        Me.MnuTables.Name = "MnuTables"
        Me.MnuTables.Size = New System.Drawing.Size(51, 20)
        Me.MnuTables.Text = "&Tables"
        '
        'MnuTablesCustomer
        '
        Me.MnuTablesCustomer.Name = "MnuTablesCustomer"
        Me.MnuTablesCustomer.Size = New System.Drawing.Size(209, 22)
        Me.MnuTablesCustomer.Text = "On-Account &Customer"
        '
        'MnuTablesPartsInventory
        '
        Me.MnuTablesPartsInventory.Name = "MnuTablesPartsInventory"
        Me.MnuTablesPartsInventory.Size = New System.Drawing.Size(209, 22)
        Me.MnuTablesPartsInventory.Text = "&Parts Inventory"
        '
        'ToolStripSeparator52
        '
        Me.ToolStripSeparator52.Name = "ToolStripSeparator52"
        Me.ToolStripSeparator52.Size = New System.Drawing.Size(206, 6)
        '
        'MnuTablesLabourCategory
        '
        Me.MnuTablesLabourCategory.Name = "MnuTablesLabourCategory"
        Me.MnuTablesLabourCategory.Size = New System.Drawing.Size(209, 22)
        Me.MnuTablesLabourCategory.Text = "Labour C&ategory"
        '
        'MnuTablesLabourRates
        '
        Me.MnuTablesLabourRates.Name = "MnuTablesLabourRates"
        Me.MnuTablesLabourRates.Size = New System.Drawing.Size(209, 22)
        Me.MnuTablesLabourRates.Text = "&Labour Rates Table"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(206, 6)
        '
        'MnuTablesVendor
        '
        Me.MnuTablesVendor.Name = "MnuTablesVendor"
        Me.MnuTablesVendor.Size = New System.Drawing.Size(209, 22)
        Me.MnuTablesVendor.Text = "&Vendor (Supplier)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(206, 6)
        '
        'MnuTablesPaymentType
        '
        Me.MnuTablesPaymentType.Name = "MnuTablesPaymentType"
        Me.MnuTablesPaymentType.Size = New System.Drawing.Size(209, 22)
        Me.MnuTablesPaymentType.Text = "&Payment Type"
        '
        'ToolStripSeparator50
        '
        Me.ToolStripSeparator50.Name = "ToolStripSeparator50"
        Me.ToolStripSeparator50.Size = New System.Drawing.Size(206, 6)
        '
        'MnuTablesPartsCategory
        '
        Me.MnuTablesPartsCategory.Name = "MnuTablesPartsCategory"
        Me.MnuTablesPartsCategory.Size = New System.Drawing.Size(209, 22)
        Me.MnuTablesPartsCategory.Text = "Parts Categor&y"
        '
        'MnuTablesPOType
        '
        Me.MnuTablesPOType.Name = "MnuTablesPOType"
        Me.MnuTablesPOType.Size = New System.Drawing.Size(209, 22)
        Me.MnuTablesPOType.Text = "PO (Purchase &Order) Type"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        Me.ToolStripSeparator42.Size = New System.Drawing.Size(206, 6)
        '
        'MnuTablesEmployee
        '
        Me.MnuTablesEmployee.Name = "MnuTablesEmployee"
        Me.MnuTablesEmployee.Size = New System.Drawing.Size(209, 22)
        Me.MnuTablesEmployee.Text = "Emp&loyee"
        '
        'ToolStripSeparator45
        '
        Me.ToolStripSeparator45.Name = "ToolStripSeparator45"
        Me.ToolStripSeparator45.Size = New System.Drawing.Size(206, 6)
        '
        'MnuTablesGLCode
        '
        Me.MnuTablesGLCode.Name = "MnuTablesGLCode"
        Me.MnuTablesGLCode.Size = New System.Drawing.Size(209, 22)
        Me.MnuTablesGLCode.Text = "&GL Code"
        '
        'ToolStripSeparator47
        '
        Me.ToolStripSeparator47.Name = "ToolStripSeparator47"
        Me.ToolStripSeparator47.Size = New System.Drawing.Size(206, 6)
        '
        'MnuTablesVehicleMake
        '
        Me.MnuTablesVehicleMake.Name = "MnuTablesVehicleMake"
        Me.MnuTablesVehicleMake.Size = New System.Drawing.Size(209, 22)
        Me.MnuTablesVehicleMake.Text = "Ve&hicle Make List"
        '
        'ToolStripSeparator48
        '
        Me.ToolStripSeparator48.Name = "ToolStripSeparator48"
        Me.ToolStripSeparator48.Size = New System.Drawing.Size(206, 6)
        '
        'MnuTablesCellProvider
        '
        Me.MnuTablesCellProvider.Name = "MnuTablesCellProvider"
        Me.MnuTablesCellProvider.Size = New System.Drawing.Size(209, 22)
        Me.MnuTablesCellProvider.Text = "Cellular Pro&vider List"
        '
        'MnuTablesTxtMessages
        '
        Me.MnuTablesTxtMessages.Name = "MnuTablesTxtMessages"
        Me.MnuTablesTxtMessages.Size = New System.Drawing.Size(209, 22)
        Me.MnuTablesTxtMessages.Text = "SMS (text) &Messages"
        '
        'ToolStripSeparator46
        '
        Me.ToolStripSeparator46.Name = "ToolStripSeparator46"
        Me.ToolStripSeparator46.Size = New System.Drawing.Size(206, 6)
        '
        'MnuTablesWorkOrderRequets
        '
        Me.MnuTablesWorkOrderRequets.Name = "MnuTablesWorkOrderRequets"
        Me.MnuTablesWorkOrderRequets.Size = New System.Drawing.Size(209, 22)
        Me.MnuTablesWorkOrderRequets.Text = "&Work Order Requests List"
        '
        'MnuPrintInvoice
        '
        Me.MnuPrintInvoice.Name = "MnuPrintInvoice"
        Me.MnuPrintInvoice.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuPrintInvoice.Size = New System.Drawing.Size(85, 20)
        Me.MnuPrintInvoice.Text = "Print Inv&oice"
        '
        'MnuReports
        '
        Me.MnuReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuReportsStatements, Me.MnuReportsEmailOutStandingList, Me.MnuReportsInvListClosed, Me.MnuReportsInvListClosedInvNum, Me.MnuReportsInvoiceListOpen, Me.MnuReportsALLInvoiceList, Me.MnuReportsInvoiceListDueDate, Me.MnuReportsInvoiceListByCustomerUnit, Me.MnuReportsInvoiceListByGLCode, Me.MnuReportsInvoicePaidListByCustomer, Me.ToolStripSeparator33, Me.MnuReportsAgedAr, Me.MnuReportsPaidUnPaidList, Me.ToolStripSeparator26, Me.MnuReportsCustomerReports, Me.ToolStripSeparator62, Me.MnuReportsCashCustomerSalesOutstanding, Me.MnuReportsBadDebt, Me.ToolStripSeparator21, Me.MnuReportsEmployee, Me.ToolStripSeparator43, Me.MnuReportsSubLetJobs, Me.MnuReportsInvoiceCostProfit, Me.ToolStripSeparator7, Me.MnuReportsSalesSummaryTaxes, Me.MnuReportsSales, Me.MnuReportsInvoiceSalesDetailTaxes, Me.ToolStripSeparator44, Me.MnuReportsReciepts, Me.ToolStripSeparator41, Me.MnuReportsInvLabCode, Me.ToolStripSeparator34, Me.MnuReportsWorkOrder, Me.ToolStripSeparator8, Me.MnuReportsTablesList, Me.ToolStripSeparator9, Me.MnuReportsParts, Me.ToolStripSeparator11, Me.MnuReportsDecal, Me.ToolStripSeparator32, Me.MnuReportsLein, Me.ToolStripSeparator39, Me.MnuReportsAppointments, Me.MnuReportsScheduleMaint, Me.ToolStripSeparator12, Me.MnuReportsMisc})
        Me.MnuReports.Name = "MnuReports"
        Me.MnuReports.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuReports.Size = New System.Drawing.Size(59, 20)
        Me.MnuReports.Text = "R&eports"
        '
        'MnuReportsStatements
        '
        Me.MnuReportsStatements.Name = "MnuReportsStatements"
        Me.MnuReportsStatements.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsStatements.Text = "Print &Statements"
        '
        'MnuReportsEmailOutStandingList
        '
        Me.MnuReportsEmailOutStandingList.Name = "MnuReportsEmailOutStandingList"
        Me.MnuReportsEmailOutStandingList.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsEmailOutStandingList.Text = "E-Mail / Print Customer Outstandin&g Invoice Statement"
        '
        'MnuReportsInvListClosed
        '
        Me.MnuReportsInvListClosed.Name = "MnuReportsInvListClosed"
        Me.MnuReportsInvListClosed.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsInvListClosed.Text = "Print Invoice &List (Closed Invoices) by Invoice Date - Order by Customer"
        '
        'MnuReportsInvListClosedInvNum
        '
        Me.MnuReportsInvListClosedInvNum.Name = "MnuReportsInvListClosedInvNum"
        Me.MnuReportsInvListClosedInvNum.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsInvListClosedInvNum.Text = "Print Invoices List (Closed Invoices) by Invoice Date - Order By Invoice N&umber"
        '
        'MnuReportsInvoiceListOpen
        '
        Me.MnuReportsInvoiceListOpen.Name = "MnuReportsInvoiceListOpen"
        Me.MnuReportsInvoiceListOpen.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsInvoiceListOpen.Text = "Print Invoice List (&Open Invoices) by Invoice Date"
        '
        'MnuReportsALLInvoiceList
        '
        Me.MnuReportsALLInvoiceList.Name = "MnuReportsALLInvoiceList"
        Me.MnuReportsALLInvoiceList.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsALLInvoiceList.Text = "Print Invoice List (OPEN and CLOS&ED) By Invoice Date"
        '
        'MnuReportsInvoiceListDueDate
        '
        Me.MnuReportsInvoiceListDueDate.Name = "MnuReportsInvoiceListDueDate"
        Me.MnuReportsInvoiceListDueDate.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsInvoiceListDueDate.Text = "Print Invoice List b&y Invoice Due Date"
        '
        'MnuReportsInvoiceListByCustomerUnit
        '
        Me.MnuReportsInvoiceListByCustomerUnit.Name = "MnuReportsInvoiceListByCustomerUnit"
        Me.MnuReportsInvoiceListByCustomerUnit.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsInvoiceListByCustomerUnit.Text = "Print Invoice List by Customer and &Unit Number"
        '
        'MnuReportsInvoiceListByGLCode
        '
        Me.MnuReportsInvoiceListByGLCode.Name = "MnuReportsInvoiceListByGLCode"
        Me.MnuReportsInvoiceListByGLCode.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsInvoiceListByGLCode.Text = "Print Invoice List by &GL Code"
        '
        'MnuReportsInvoicePaidListByCustomer
        '
        Me.MnuReportsInvoicePaidListByCustomer.Name = "MnuReportsInvoicePaidListByCustomer"
        Me.MnuReportsInvoicePaidListByCustomer.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsInvoicePaidListByCustomer.Text = "Print Paid Invoice List by C&ustomer by Payment Date"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(485, 6)
        '
        'MnuReportsAgedAr
        '
        Me.MnuReportsAgedAr.Name = "MnuReportsAgedAr"
        Me.MnuReportsAgedAr.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsAgedAr.Text = "Print A/R &Aging List"
        '
        'MnuReportsPaidUnPaidList
        '
        Me.MnuReportsPaidUnPaidList.Name = "MnuReportsPaidUnPaidList"
        Me.MnuReportsPaidUnPaidList.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsPaidUnPaidList.Text = "Print Paid/O&utstanding Invoice List"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(485, 6)
        '
        'MnuReportsCustomerReports
        '
        Me.MnuReportsCustomerReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuReportsSalesSummary, Me.MnuReportsOutInvoicebyCust, Me.MnuReportsOutStandingbyCust, Me.MnuReportsSalesRanking})
        Me.MnuReportsCustomerReports.Name = "MnuReportsCustomerReports"
        Me.MnuReportsCustomerReports.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsCustomerReports.Text = "Print Custo&mer Sales and Invoice Reports"
        '
        'MnuReportsSalesSummary
        '
        Me.MnuReportsSalesSummary.Name = "MnuReportsSalesSummary"
        Me.MnuReportsSalesSummary.Size = New System.Drawing.Size(369, 22)
        Me.MnuReportsSalesSummary.Text = "Print Sales Su&mmary by Customer and Invoice Date"
        '
        'MnuReportsOutInvoicebyCust
        '
        Me.MnuReportsOutInvoicebyCust.Name = "MnuReportsOutInvoicebyCust"
        Me.MnuReportsOutInvoicebyCust.Size = New System.Drawing.Size(369, 22)
        Me.MnuReportsOutInvoicebyCust.Text = "Print Customer Outstanding In&voice List"
        '
        'MnuReportsOutStandingbyCust
        '
        Me.MnuReportsOutStandingbyCust.Name = "MnuReportsOutStandingbyCust"
        Me.MnuReportsOutStandingbyCust.Size = New System.Drawing.Size(369, 22)
        Me.MnuReportsOutStandingbyCust.Text = "Print O&utstanding Summary List by Customer"
        '
        'MnuReportsSalesRanking
        '
        Me.MnuReportsSalesRanking.Name = "MnuReportsSalesRanking"
        Me.MnuReportsSalesRanking.Size = New System.Drawing.Size(369, 22)
        Me.MnuReportsSalesRanking.Text = "Print Sales Ranked Top to &Bottom By Invoice Date Range"
        '
        'ToolStripSeparator62
        '
        Me.ToolStripSeparator62.Name = "ToolStripSeparator62"
        Me.ToolStripSeparator62.Size = New System.Drawing.Size(485, 6)
        '
        'MnuReportsCashCustomerSalesOutstanding
        '
        Me.MnuReportsCashCustomerSalesOutstanding.Name = "MnuReportsCashCustomerSalesOutstanding"
        Me.MnuReportsCashCustomerSalesOutstanding.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsCashCustomerSalesOutstanding.Text = "Print Cash Customer (One-Time) Outstan&ding Invoice List"
        '
        'MnuReportsBadDebt
        '
        Me.MnuReportsBadDebt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuReportsBadDebtListbyCust, Me.MnuReportsBadDebtListbyDate})
        Me.MnuReportsBadDebt.Name = "MnuReportsBadDebt"
        Me.MnuReportsBadDebt.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsBadDebt.Text = "Bad &Debt Reports"
        '
        'MnuReportsBadDebtListbyCust
        '
        Me.MnuReportsBadDebtListbyCust.Name = "MnuReportsBadDebtListbyCust"
        Me.MnuReportsBadDebtListbyCust.Size = New System.Drawing.Size(353, 22)
        Me.MnuReportsBadDebtListbyCust.Text = "Print Bad De&bt List by Customer"
        '
        'MnuReportsBadDebtListbyDate
        '
        Me.MnuReportsBadDebtListbyDate.Name = "MnuReportsBadDebtListbyDate"
        Me.MnuReportsBadDebtListbyDate.Size = New System.Drawing.Size(353, 22)
        Me.MnuReportsBadDebtListbyDate.Text = "Print Bad Debt List by &Write-Off (Bad Debt Date) Date"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(485, 6)
        '
        'MnuReportsEmployee
        '
        Me.MnuReportsEmployee.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuReportsEmployeeHoursList, Me.MnuReportsEmployeeHoursCost})
        Me.MnuReportsEmployee.Name = "MnuReportsEmployee"
        Me.MnuReportsEmployee.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsEmployee.Text = "Print Employee &Hours and Cost Reports"
        '
        'MnuReportsEmployeeHoursList
        '
        Me.MnuReportsEmployeeHoursList.Name = "MnuReportsEmployeeHoursList"
        Me.MnuReportsEmployeeHoursList.Size = New System.Drawing.Size(281, 22)
        Me.MnuReportsEmployeeHoursList.Text = "Print Technicians &Hours List by Invoice"
        '
        'MnuReportsEmployeeHoursCost
        '
        Me.MnuReportsEmployeeHoursCost.Name = "MnuReportsEmployeeHoursCost"
        Me.MnuReportsEmployeeHoursCost.Size = New System.Drawing.Size(281, 22)
        Me.MnuReportsEmployeeHoursCost.Text = "Print Employee Hours (&Cost) by Invoice"
        '
        'ToolStripSeparator43
        '
        Me.ToolStripSeparator43.Name = "ToolStripSeparator43"
        Me.ToolStripSeparator43.Size = New System.Drawing.Size(485, 6)
        '
        'MnuReportsSubLetJobs
        '
        Me.MnuReportsSubLetJobs.Name = "MnuReportsSubLetJobs"
        Me.MnuReportsSubLetJobs.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsSubLetJobs.Text = "Print Sublet &Jobs Request List"
        '
        'MnuReportsInvoiceCostProfit
        '
        Me.MnuReportsInvoiceCostProfit.Name = "MnuReportsInvoiceCostProfit"
        Me.MnuReportsInvoiceCostProfit.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsInvoiceCostProfit.Text = "Print Invoice Cost/Pro&fit List"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(485, 6)
        '
        'MnuReportsSalesSummaryTaxes
        '
        Me.MnuReportsSalesSummaryTaxes.Name = "MnuReportsSalesSummaryTaxes"
        Me.MnuReportsSalesSummaryTaxes.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsSalesSummaryTaxes.Text = "Print Sales Tax Submission by &Transaction Date Range"
        '
        'MnuReportsSales
        '
        Me.MnuReportsSales.Name = "MnuReportsSales"
        Me.MnuReportsSales.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsSales.Text = "Print Sales and Payment List b&y Invoice Date"
        '
        'MnuReportsInvoiceSalesDetailTaxes
        '
        Me.MnuReportsInvoiceSalesDetailTaxes.Name = "MnuReportsInvoiceSalesDetailTaxes"
        Me.MnuReportsInvoiceSalesDetailTaxes.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsInvoiceSalesDetailTaxes.Text = "Print Invoice Sales Ta&x Detail List"
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        Me.ToolStripSeparator44.Size = New System.Drawing.Size(485, 6)
        '
        'MnuReportsReciepts
        '
        Me.MnuReportsReciepts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuReportsRecieptsDetailList, Me.MnuReportsReceiptsSummaryList, Me.ToolStripSeparator61, Me.MnuReportsReceiptsCreditCardsList, Me.ToolStripSeparator60, Me.MnuReportsReceiptsDeposits})
        Me.MnuReportsReciepts.Name = "MnuReportsReciepts"
        Me.MnuReportsReciepts.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsReciepts.Text = "Print &Receipts and Deposit Reports"
        '
        'MnuReportsRecieptsDetailList
        '
        Me.MnuReportsRecieptsDetailList.Name = "MnuReportsRecieptsDetailList"
        Me.MnuReportsRecieptsDetailList.Size = New System.Drawing.Size(319, 22)
        Me.MnuReportsRecieptsDetailList.Text = "Print &Receipts List (Detail)"
        '
        'MnuReportsReceiptsSummaryList
        '
        Me.MnuReportsReceiptsSummaryList.Name = "MnuReportsReceiptsSummaryList"
        Me.MnuReportsReceiptsSummaryList.Size = New System.Drawing.Size(319, 22)
        Me.MnuReportsReceiptsSummaryList.Text = "Print Receipts Sum&mary List"
        '
        'ToolStripSeparator61
        '
        Me.ToolStripSeparator61.Name = "ToolStripSeparator61"
        Me.ToolStripSeparator61.Size = New System.Drawing.Size(316, 6)
        '
        'MnuReportsReceiptsCreditCardsList
        '
        Me.MnuReportsReceiptsCreditCardsList.Name = "MnuReportsReceiptsCreditCardsList"
        Me.MnuReportsReceiptsCreditCardsList.Size = New System.Drawing.Size(319, 22)
        Me.MnuReportsReceiptsCreditCardsList.Text = "Print &Credit Card Processing Fees Received List"
        '
        'ToolStripSeparator60
        '
        Me.ToolStripSeparator60.Name = "ToolStripSeparator60"
        Me.ToolStripSeparator60.Size = New System.Drawing.Size(316, 6)
        '
        'MnuReportsReceiptsDeposits
        '
        Me.MnuReportsReceiptsDeposits.Name = "MnuReportsReceiptsDeposits"
        Me.MnuReportsReceiptsDeposits.Size = New System.Drawing.Size(319, 22)
        Me.MnuReportsReceiptsDeposits.Text = "Print Pre-Payments / Dep&osits on File List"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        Me.ToolStripSeparator41.Size = New System.Drawing.Size(485, 6)
        '
        'MnuReportsInvLabCode
        '
        Me.MnuReportsInvLabCode.Name = "MnuReportsInvLabCode"
        Me.MnuReportsInvLabCode.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsInvLabCode.Text = "Print Invoice Detail by Labo&ur Code"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(485, 6)
        '
        'MnuReportsWorkOrder
        '
        Me.MnuReportsWorkOrder.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuReportsWorkOrderList, Me.MnuReportsWorkOrderDetailList, Me.MnuReportsQWOList, Me.MnuReportsWOListToInvoice, Me.MnuReportsWOOpenList})
        Me.MnuReportsWorkOrder.Name = "MnuReportsWorkOrder"
        Me.MnuReportsWorkOrder.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsWorkOrder.Text = "&Work Order Reports"
        '
        'MnuReportsWorkOrderList
        '
        Me.MnuReportsWorkOrderList.Name = "MnuReportsWorkOrderList"
        Me.MnuReportsWorkOrderList.Size = New System.Drawing.Size(402, 22)
        Me.MnuReportsWorkOrderList.Text = "Print &Work Order Summary List"
        '
        'MnuReportsWorkOrderDetailList
        '
        Me.MnuReportsWorkOrderDetailList.Name = "MnuReportsWorkOrderDetailList"
        Me.MnuReportsWorkOrderDetailList.Size = New System.Drawing.Size(402, 22)
        Me.MnuReportsWorkOrderDetailList.Text = "Print W&ork Order Detail List By Customer and Work Or&der Date"
        '
        'MnuReportsQWOList
        '
        Me.MnuReportsQWOList.Name = "MnuReportsQWOList"
        Me.MnuReportsQWOList.Size = New System.Drawing.Size(402, 22)
        Me.MnuReportsQWOList.Text = "Print Quick Work Order &List"
        '
        'MnuReportsWOListToInvoice
        '
        Me.MnuReportsWOListToInvoice.Name = "MnuReportsWOListToInvoice"
        Me.MnuReportsWOListToInvoice.Size = New System.Drawing.Size(402, 22)
        Me.MnuReportsWOListToInvoice.Text = "Print Work Order&s to Invoice"
        '
        'MnuReportsWOOpenList
        '
        Me.MnuReportsWOOpenList.Name = "MnuReportsWOOpenList"
        Me.MnuReportsWOOpenList.Size = New System.Drawing.Size(402, 22)
        Me.MnuReportsWOOpenList.Text = "Print &Open Work Orders"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(485, 6)
        '
        'MnuReportsTablesList
        '
        Me.MnuReportsTablesList.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuReportsTableCustomer, Me.MnuReportsTableLabour, Me.MnuReportsTableVendor})
        Me.MnuReportsTablesList.Name = "MnuReportsTablesList"
        Me.MnuReportsTablesList.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsTablesList.Text = "Ta&ble List"
        '
        'MnuReportsTableCustomer
        '
        Me.MnuReportsTableCustomer.Name = "MnuReportsTableCustomer"
        Me.MnuReportsTableCustomer.Size = New System.Drawing.Size(196, 22)
        Me.MnuReportsTableCustomer.Text = "Print Customer &List"
        '
        'MnuReportsTableLabour
        '
        Me.MnuReportsTableLabour.Name = "MnuReportsTableLabour"
        Me.MnuReportsTableLabour.Size = New System.Drawing.Size(196, 22)
        Me.MnuReportsTableLabour.Text = "Print &Labour Codes List"
        '
        'MnuReportsTableVendor
        '
        Me.MnuReportsTableVendor.Name = "MnuReportsTableVendor"
        Me.MnuReportsTableVendor.Size = New System.Drawing.Size(196, 22)
        Me.MnuReportsTableVendor.Text = "Print &Vendor List"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(485, 6)
        '
        'MnuReportsParts
        '
        Me.MnuReportsParts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuReportsPartsInventory, Me.MnuReportsPartsPurchasebyVendor, Me.MnuReportsPartsTransaction, Me.MnuReportsPartsCategory, Me.MnuReportsPartsLocation, Me.MnuReportsPartsSalesPurchase, Me.MnuReportsPartsInvoice, Me.ToolStripSeparator38, Me.MnuReportsPartsReorderList, Me.MnuReportsPartsCostList, Me.MnuReportsPartsSalesList, Me.ToolStripSeparator10, Me.MnuReportsPartsPOList, Me.ToolStripSeparator25, Me.MnuReportsPartsCoreList, Me.MnuReportsPartsCoreTrans, Me.MnuReportsPartsOutstandingCore})
        Me.MnuReportsParts.Name = "MnuReportsParts"
        Me.MnuReportsParts.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsParts.Text = "P&arts Reports"
        '
        'MnuReportsPartsInventory
        '
        Me.MnuReportsPartsInventory.Name = "MnuReportsPartsInventory"
        Me.MnuReportsPartsInventory.Size = New System.Drawing.Size(277, 22)
        Me.MnuReportsPartsInventory.Text = "Print Parts &Inventory List"
        '
        'MnuReportsPartsPurchasebyVendor
        '
        Me.MnuReportsPartsPurchasebyVendor.Name = "MnuReportsPartsPurchasebyVendor"
        Me.MnuReportsPartsPurchasebyVendor.Size = New System.Drawing.Size(277, 22)
        Me.MnuReportsPartsPurchasebyVendor.Text = "Print Parts &Purchase List by Vendor"
        '
        'MnuReportsPartsTransaction
        '
        Me.MnuReportsPartsTransaction.Name = "MnuReportsPartsTransaction"
        Me.MnuReportsPartsTransaction.Size = New System.Drawing.Size(277, 22)
        Me.MnuReportsPartsTransaction.Text = "Print Parts Transactions &List"
        '
        'MnuReportsPartsCategory
        '
        Me.MnuReportsPartsCategory.Name = "MnuReportsPartsCategory"
        Me.MnuReportsPartsCategory.Size = New System.Drawing.Size(277, 22)
        Me.MnuReportsPartsCategory.Text = "Parts List by Parts &Category"
        '
        'MnuReportsPartsLocation
        '
        Me.MnuReportsPartsLocation.Name = "MnuReportsPartsLocation"
        Me.MnuReportsPartsLocation.Size = New System.Drawing.Size(277, 22)
        Me.MnuReportsPartsLocation.Text = "Print Parts Inventory List &by Location"
        '
        'MnuReportsPartsSalesPurchase
        '
        Me.MnuReportsPartsSalesPurchase.Name = "MnuReportsPartsSalesPurchase"
        Me.MnuReportsPartsSalesPurchase.Size = New System.Drawing.Size(277, 22)
        Me.MnuReportsPartsSalesPurchase.Text = "Print Parts Sales/Purchase &List"
        '
        'MnuReportsPartsInvoice
        '
        Me.MnuReportsPartsInvoice.Name = "MnuReportsPartsInvoice"
        Me.MnuReportsPartsInvoice.Size = New System.Drawing.Size(277, 22)
        Me.MnuReportsPartsInvoice.Text = "Print Parts Payable In&voice Detail List"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        Me.ToolStripSeparator38.Size = New System.Drawing.Size(274, 6)
        '
        'MnuReportsPartsReorderList
        '
        Me.MnuReportsPartsReorderList.Name = "MnuReportsPartsReorderList"
        Me.MnuReportsPartsReorderList.Size = New System.Drawing.Size(277, 22)
        Me.MnuReportsPartsReorderList.Text = "Print Parts &Re-Order List"
        '
        'MnuReportsPartsCostList
        '
        Me.MnuReportsPartsCostList.Name = "MnuReportsPartsCostList"
        Me.MnuReportsPartsCostList.Size = New System.Drawing.Size(277, 22)
        Me.MnuReportsPartsCostList.Text = "Print Parts Inventory Co&st List"
        '
        'MnuReportsPartsSalesList
        '
        Me.MnuReportsPartsSalesList.Name = "MnuReportsPartsSalesList"
        Me.MnuReportsPartsSalesList.Size = New System.Drawing.Size(277, 22)
        Me.MnuReportsPartsSalesList.Text = "Print Parts Sales List by Custo&mer"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(274, 6)
        '
        'MnuReportsPartsPOList
        '
        Me.MnuReportsPartsPOList.Name = "MnuReportsPartsPOList"
        Me.MnuReportsPartsPOList.Size = New System.Drawing.Size(277, 22)
        Me.MnuReportsPartsPOList.Text = "Print Purchase Order (P.&O) List"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(274, 6)
        '
        'MnuReportsPartsCoreList
        '
        Me.MnuReportsPartsCoreList.Name = "MnuReportsPartsCoreList"
        Me.MnuReportsPartsCoreList.Size = New System.Drawing.Size(277, 22)
        Me.MnuReportsPartsCoreList.Text = "Parts &Core Inventory List"
        '
        'MnuReportsPartsCoreTrans
        '
        Me.MnuReportsPartsCoreTrans.Name = "MnuReportsPartsCoreTrans"
        Me.MnuReportsPartsCoreTrans.Size = New System.Drawing.Size(277, 22)
        Me.MnuReportsPartsCoreTrans.Text = "Print P&arts Core Inventory Transactions"
        '
        'MnuReportsPartsOutstandingCore
        '
        Me.MnuReportsPartsOutstandingCore.Name = "MnuReportsPartsOutstandingCore"
        Me.MnuReportsPartsOutstandingCore.Size = New System.Drawing.Size(277, 22)
        Me.MnuReportsPartsOutstandingCore.Text = "Print O&utstanding Parts Core List"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(485, 6)
        '
        'MnuReportsDecal
        '
        Me.MnuReportsDecal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuReportsMVExpiry, Me.MnuReportsDecalInspection, Me.MnuReportsDecalExpiryFromVehicle, Me.ToolStripSeparator59, Me.MnuReportsDecalCustomerTruckList})
        Me.MnuReportsDecal.Name = "MnuReportsDecal"
        Me.MnuReportsDecal.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsDecal.Text = "MVI Decal Rep&orts"
        '
        'MnuReportsMVExpiry
        '
        Me.MnuReportsMVExpiry.Name = "MnuReportsMVExpiry"
        Me.MnuReportsMVExpiry.Size = New System.Drawing.Size(311, 22)
        Me.MnuReportsMVExpiry.Text = "Print MVI Decal E&xpiry List"
        '
        'MnuReportsDecalInspection
        '
        Me.MnuReportsDecalInspection.Name = "MnuReportsDecalInspection"
        Me.MnuReportsDecalInspection.Size = New System.Drawing.Size(311, 22)
        Me.MnuReportsDecalInspection.Text = "Print MVI Decal List by Inspecti&on Date"
        '
        'MnuReportsDecalExpiryFromVehicle
        '
        Me.MnuReportsDecalExpiryFromVehicle.Name = "MnuReportsDecalExpiryFromVehicle"
        Me.MnuReportsDecalExpiryFromVehicle.Size = New System.Drawing.Size(311, 22)
        Me.MnuReportsDecalExpiryFromVehicle.Text = "Print MVI Decal Expiry List - From &Vehicle List"
        '
        'ToolStripSeparator59
        '
        Me.ToolStripSeparator59.Name = "ToolStripSeparator59"
        Me.ToolStripSeparator59.Size = New System.Drawing.Size(308, 6)
        '
        'MnuReportsDecalCustomerTruckList
        '
        Me.MnuReportsDecalCustomerTruckList.Name = "MnuReportsDecalCustomerTruckList"
        Me.MnuReportsDecalCustomerTruckList.Size = New System.Drawing.Size(311, 22)
        Me.MnuReportsDecalCustomerTruckList.Text = "Print &Customer Vehicle List"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        Me.ToolStripSeparator32.Size = New System.Drawing.Size(485, 6)
        '
        'MnuReportsLein
        '
        Me.MnuReportsLein.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuReportsLeinVehicleLeinHolders, Me.MnuReportsLienInvoices})
        Me.MnuReportsLein.Name = "MnuReportsLein"
        Me.MnuReportsLein.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsLein.Text = "Print Vehi&cle Lien Reports"
        '
        'MnuReportsLeinVehicleLeinHolders
        '
        Me.MnuReportsLeinVehicleLeinHolders.Name = "MnuReportsLeinVehicleLeinHolders"
        Me.MnuReportsLeinVehicleLeinHolders.Size = New System.Drawing.Size(336, 22)
        Me.MnuReportsLeinVehicleLeinHolders.Text = "Print Vehi&cle Lien Holders List"
        '
        'MnuReportsLienInvoices
        '
        Me.MnuReportsLienInvoices.Name = "MnuReportsLienInvoices"
        Me.MnuReportsLienInvoices.Size = New System.Drawing.Size(336, 22)
        Me.MnuReportsLienInvoices.Text = "Print Outstanding Invoices With/Without Lien List"
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        Me.ToolStripSeparator39.Size = New System.Drawing.Size(485, 6)
        '
        'MnuReportsAppointments
        '
        Me.MnuReportsAppointments.Name = "MnuReportsAppointments"
        Me.MnuReportsAppointments.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsAppointments.Text = "App&ointments List"
        '
        'MnuReportsScheduleMaint
        '
        Me.MnuReportsScheduleMaint.Name = "MnuReportsScheduleMaint"
        Me.MnuReportsScheduleMaint.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsScheduleMaint.Text = "Schedu&led Maintenance List"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(485, 6)
        '
        'MnuReportsMisc
        '
        Me.MnuReportsMisc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuReportsMiscLetterHead, Me.MnuReportsMiscFaxCover, Me.MnuReportsMiscInspections})
        Me.MnuReportsMisc.Name = "MnuReportsMisc"
        Me.MnuReportsMisc.Size = New System.Drawing.Size(488, 22)
        Me.MnuReportsMisc.Text = "&Miscellaneous"
        '
        'MnuReportsMiscLetterHead
        '
        Me.MnuReportsMiscLetterHead.Name = "MnuReportsMiscLetterHead"
        Me.MnuReportsMiscLetterHead.Size = New System.Drawing.Size(226, 22)
        Me.MnuReportsMiscLetterHead.Text = "Print &Letterhead"
        '
        'MnuReportsMiscFaxCover
        '
        Me.MnuReportsMiscFaxCover.Name = "MnuReportsMiscFaxCover"
        Me.MnuReportsMiscFaxCover.Size = New System.Drawing.Size(226, 22)
        Me.MnuReportsMiscFaxCover.Text = "Print &Fax Cover Sheet"
        '
        'MnuReportsMiscInspections
        '
        Me.MnuReportsMiscInspections.Name = "MnuReportsMiscInspections"
        Me.MnuReportsMiscInspections.Size = New System.Drawing.Size(226, 22)
        Me.MnuReportsMiscInspections.Text = "Print &Blank Inspections Sheet"
        '
        'MnuPayables
        '
        Me.MnuPayables.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuPayablesInvoices, Me.ToolStripSeparator58, Me.MnuPayablesPayments, Me.MnuPayablesPaymentsInvDate, Me.ToolStripSeparator13, Me.MnuPayablesType, Me.ToolStripSeparator14, Me.MnuPayablesReverse, Me.ToolStripSeparator15, Me.MnuPayablesReports, Me.MnuPayablesPrintCheque})
        Me.MnuPayables.Name = "MnuPayables"
        Me.MnuPayables.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuPayables.Size = New System.Drawing.Size(65, 20)
        Me.MnuPayables.Text = "Pa&yables"
        '
        'MnuPayablesInvoices
        '
        Me.MnuPayablesInvoices.Name = "MnuPayablesInvoices"
        Me.MnuPayablesInvoices.Size = New System.Drawing.Size(338, 22)
        Me.MnuPayablesInvoices.Text = "Payables &Invoices"
        '
        'ToolStripSeparator58
        '
        Me.ToolStripSeparator58.Name = "ToolStripSeparator58"
        Me.ToolStripSeparator58.Size = New System.Drawing.Size(335, 6)
        '
        'MnuPayablesPayments
        '
        Me.MnuPayablesPayments.Name = "MnuPayablesPayments"
        Me.MnuPayablesPayments.Size = New System.Drawing.Size(338, 22)
        Me.MnuPayablesPayments.Text = "Enter Payables &Payments by Payables Due Date"
        '
        'MnuPayablesPaymentsInvDate
        '
        Me.MnuPayablesPaymentsInvDate.Name = "MnuPayablesPaymentsInvDate"
        Me.MnuPayablesPaymentsInvDate.Size = New System.Drawing.Size(338, 22)
        Me.MnuPayablesPaymentsInvDate.Text = "Enter Payables Payments by Payables &Invoice Date"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(335, 6)
        '
        'MnuPayablesType
        '
        Me.MnuPayablesType.Name = "MnuPayablesType"
        Me.MnuPayablesType.Size = New System.Drawing.Size(338, 22)
        Me.MnuPayablesType.Text = "Payables T&ype Table"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(335, 6)
        '
        'MnuPayablesReverse
        '
        Me.MnuPayablesReverse.Name = "MnuPayablesReverse"
        Me.MnuPayablesReverse.Size = New System.Drawing.Size(338, 22)
        Me.MnuPayablesReverse.Text = "&Reverse Payables Payments"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(335, 6)
        '
        'MnuPayablesReports
        '
        Me.MnuPayablesReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuPayablesReportsOutstandingList, Me.MnuPayablesReportsOutDueList, Me.MnuPayablesReportListbyInvDate, Me.MnuPayablesReportsListbyAcctype, Me.ToolStripSeparator57, Me.MnuPayablesReportsPaidList, Me.MnuPayablesReportsPaidListByPayType, Me.ToolStripSeparator55, Me.MnuPayablesReportsDetail})
        Me.MnuPayablesReports.Name = "MnuPayablesReports"
        Me.MnuPayablesReports.Size = New System.Drawing.Size(338, 22)
        Me.MnuPayablesReports.Text = "Payables Repor&ts"
        '
        'MnuPayablesReportsOutstandingList
        '
        Me.MnuPayablesReportsOutstandingList.Name = "MnuPayablesReportsOutstandingList"
        Me.MnuPayablesReportsOutstandingList.Size = New System.Drawing.Size(371, 22)
        Me.MnuPayablesReportsOutstandingList.Text = "Payables &Aging List (Outstanding)"
        '
        'MnuPayablesReportsOutDueList
        '
        Me.MnuPayablesReportsOutDueList.Name = "MnuPayablesReportsOutDueList"
        Me.MnuPayablesReportsOutDueList.Size = New System.Drawing.Size(371, 22)
        Me.MnuPayablesReportsOutDueList.Text = "Print &Outstanding Payables List by Due Date"
        '
        'MnuPayablesReportListbyInvDate
        '
        Me.MnuPayablesReportListbyInvDate.Name = "MnuPayablesReportListbyInvDate"
        Me.MnuPayablesReportListbyInvDate.Size = New System.Drawing.Size(371, 22)
        Me.MnuPayablesReportListbyInvDate.Text = "Print Payables List by &Invoice Date / Summary by Vendor"
        '
        'MnuPayablesReportsListbyAcctype
        '
        Me.MnuPayablesReportsListbyAcctype.Name = "MnuPayablesReportsListbyAcctype"
        Me.MnuPayablesReportsListbyAcctype.Size = New System.Drawing.Size(371, 22)
        Me.MnuPayablesReportsListbyAcctype.Text = "Print Payables by Payables  Account &Type"
        '
        'ToolStripSeparator57
        '
        Me.ToolStripSeparator57.Name = "ToolStripSeparator57"
        Me.ToolStripSeparator57.Size = New System.Drawing.Size(368, 6)
        '
        'MnuPayablesReportsPaidList
        '
        Me.MnuPayablesReportsPaidList.Name = "MnuPayablesReportsPaidList"
        Me.MnuPayablesReportsPaidList.Size = New System.Drawing.Size(371, 22)
        Me.MnuPayablesReportsPaidList.Text = "Print Payables P&aid List by Date Paid"
        '
        'MnuPayablesReportsPaidListByPayType
        '
        Me.MnuPayablesReportsPaidListByPayType.Name = "MnuPayablesReportsPaidListByPayType"
        Me.MnuPayablesReportsPaidListByPayType.Size = New System.Drawing.Size(371, 22)
        Me.MnuPayablesReportsPaidListByPayType.Text = "Print Pa&yables Paid List by Payment Type and Date Paid"
        '
        'ToolStripSeparator55
        '
        Me.ToolStripSeparator55.Name = "ToolStripSeparator55"
        Me.ToolStripSeparator55.Size = New System.Drawing.Size(368, 6)
        '
        'MnuPayablesReportsDetail
        '
        Me.MnuPayablesReportsDetail.Name = "MnuPayablesReportsDetail"
        Me.MnuPayablesReportsDetail.Size = New System.Drawing.Size(371, 22)
        Me.MnuPayablesReportsDetail.Text = "Print Payables &Detail List"
        '
        'MnuEstimates
        '
        Me.MnuEstimates.Name = "MnuEstimates"
        Me.MnuEstimates.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuEstimates.Size = New System.Drawing.Size(69, 20)
        Me.MnuEstimates.Text = "Esti&mates"
        '
        'MnuReminder
        '
        Me.MnuReminder.Name = "MnuReminder"
        Me.MnuReminder.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuReminder.Size = New System.Drawing.Size(110, 20)
        Me.MnuReminder.Text = "Service Remi&nder"
        '
        'MnuGlobal
        '
        Me.MnuGlobal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuGlobalChangeCustCode, Me.MnuGlobalChangePartsCode, Me.MnuGlobalChangeLabourCode, Me.MnuGlobalChangeVendor, Me.MnuGlobalChangeEmployeeCode, Me.ToolStripSeparator16, Me.MnuGlobalChangeMergeCust, Me.MnuGlobalChangeMergePart, Me.MnuGlobalChangeMergeUnitNo, Me.ToolStripSeparator29, Me.MnuGlobalChangePartCat, Me.MnuGlobalChangeLabourCat, Me.MnuGlobalChangePOType, Me.ToolStripSeparator36, Me.MnuGlobalChangePartPrice, Me.MnuGlobalChangeCustLabourRates, Me.ToolStripSeparator54, Me.MnuGlobalTransferOneTimeCustomer})
        Me.MnuGlobal.Name = "MnuGlobal"
        Me.MnuGlobal.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuGlobal.Size = New System.Drawing.Size(53, 20)
        Me.MnuGlobal.Text = "&Global"
        '
        'MnuGlobalChangeCustCode
        '
        Me.MnuGlobalChangeCustCode.Name = "MnuGlobalChangeCustCode"
        Me.MnuGlobalChangeCustCode.Size = New System.Drawing.Size(365, 22)
        Me.MnuGlobalChangeCustCode.Text = "Change &Customer Code"
        '
        'MnuGlobalChangePartsCode
        '
        Me.MnuGlobalChangePartsCode.Name = "MnuGlobalChangePartsCode"
        Me.MnuGlobalChangePartsCode.Size = New System.Drawing.Size(365, 22)
        Me.MnuGlobalChangePartsCode.Text = "Change &Parts Code"
        '
        'MnuGlobalChangeLabourCode
        '
        Me.MnuGlobalChangeLabourCode.Name = "MnuGlobalChangeLabourCode"
        Me.MnuGlobalChangeLabourCode.Size = New System.Drawing.Size(365, 22)
        Me.MnuGlobalChangeLabourCode.Text = "Change &Labour Code"
        '
        'MnuGlobalChangeVendor
        '
        Me.MnuGlobalChangeVendor.Name = "MnuGlobalChangeVendor"
        Me.MnuGlobalChangeVendor.Size = New System.Drawing.Size(365, 22)
        Me.MnuGlobalChangeVendor.Text = "Change &Vendor Code"
        '
        'MnuGlobalChangeEmployeeCode
        '
        Me.MnuGlobalChangeEmployeeCode.Name = "MnuGlobalChangeEmployeeCode"
        Me.MnuGlobalChangeEmployeeCode.Size = New System.Drawing.Size(365, 22)
        Me.MnuGlobalChangeEmployeeCode.Text = "Change E&mployee ID"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(362, 6)
        '
        'MnuGlobalChangeMergeCust
        '
        Me.MnuGlobalChangeMergeCust.Name = "MnuGlobalChangeMergeCust"
        Me.MnuGlobalChangeMergeCust.Size = New System.Drawing.Size(365, 22)
        Me.MnuGlobalChangeMergeCust.Text = "Merge Cu&stomer Code"
        '
        'MnuGlobalChangeMergePart
        '
        Me.MnuGlobalChangeMergePart.Name = "MnuGlobalChangeMergePart"
        Me.MnuGlobalChangeMergePart.Size = New System.Drawing.Size(365, 22)
        Me.MnuGlobalChangeMergePart.Text = "&Merge Inventory Part Code"
        '
        'MnuGlobalChangeMergeUnitNo
        '
        Me.MnuGlobalChangeMergeUnitNo.Name = "MnuGlobalChangeMergeUnitNo"
        Me.MnuGlobalChangeMergeUnitNo.Size = New System.Drawing.Size(365, 22)
        Me.MnuGlobalChangeMergeUnitNo.Text = "Merge Ve&hicle Unit Numbers"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(362, 6)
        '
        'MnuGlobalChangePartCat
        '
        Me.MnuGlobalChangePartCat.Name = "MnuGlobalChangePartCat"
        Me.MnuGlobalChangePartCat.Size = New System.Drawing.Size(365, 22)
        Me.MnuGlobalChangePartCat.Text = "Change Parts Cate&gory Code"
        '
        'MnuGlobalChangeLabourCat
        '
        Me.MnuGlobalChangeLabourCat.Name = "MnuGlobalChangeLabourCat"
        Me.MnuGlobalChangeLabourCat.Size = New System.Drawing.Size(365, 22)
        Me.MnuGlobalChangeLabourCat.Text = "Change Labour C&ategory Code"
        '
        'MnuGlobalChangePOType
        '
        Me.MnuGlobalChangePOType.Name = "MnuGlobalChangePOType"
        Me.MnuGlobalChangePOType.Size = New System.Drawing.Size(365, 22)
        Me.MnuGlobalChangePOType.Text = "Change P&O (Purchase Order) Type Code"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(362, 6)
        '
        'MnuGlobalChangePartPrice
        '
        Me.MnuGlobalChangePartPrice.Name = "MnuGlobalChangePartPrice"
        Me.MnuGlobalChangePartPrice.Size = New System.Drawing.Size(365, 22)
        Me.MnuGlobalChangePartPrice.Text = "Update Inventory Items &Selling Prices by Parts Category"
        '
        'MnuGlobalChangeCustLabourRates
        '
        Me.MnuGlobalChangeCustLabourRates.Name = "MnuGlobalChangeCustLabourRates"
        Me.MnuGlobalChangeCustLabourRates.Size = New System.Drawing.Size(365, 22)
        Me.MnuGlobalChangeCustLabourRates.Text = "Update C&ustomer Labour Rates"
        '
        'ToolStripSeparator54
        '
        Me.ToolStripSeparator54.Name = "ToolStripSeparator54"
        Me.ToolStripSeparator54.Size = New System.Drawing.Size(362, 6)
        '
        'MnuGlobalTransferOneTimeCustomer
        '
        Me.MnuGlobalTransferOneTimeCustomer.Name = "MnuGlobalTransferOneTimeCustomer"
        Me.MnuGlobalTransferOneTimeCustomer.Size = New System.Drawing.Size(365, 22)
        Me.MnuGlobalTransferOneTimeCustomer.Text = "Transfer One-Time Customer to On-Accoun&t Customer"
        '
        'MnuSystem
        '
        Me.MnuSystem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuSystemUser, Me.MnuSystemChangePassword, Me.ToolStripSeparator17, Me.MnuSystemSysDefaults, Me.MnuSystemSalesTax, Me.MnuSystemPostingPeriod, Me.MnuSystemLogo, Me.ToolStripSeparator40, Me.MnuSystemPartsDefault, Me.MnuSystemEstimatesDefault, Me.MnuSystemWODefault, Me.MnuSystemEMailDef, Me.ToolStripSeparator19, Me.MnuSystemChequelayout, Me.MnuSystemInvoiceFormat, Me.MnuSystemGridLayout, Me.ToolStripSeparator35, Me.MnuSystemScheduler, Me.MnuSystemSchedulerRemove, Me.ToolStripSeparator20, Me.MnuSystemDocumentEditor, Me.ToolStripSeparator56, Me.MnuSystemAllInventoryToZero, Me.MnuSystemResetInventory, Me.MnuSystemDataIntegrity, Me.ToolStripSeparator22, Me.MnuSystemLicense, Me.MnuSystemAbout, Me.MnuSystemFileUpdate, Me.MnuSystemTruckIDUpdate, Me.MnuSystemArchive})
        Me.MnuSystem.Name = "MnuSystem"
        Me.MnuSystem.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuSystem.Size = New System.Drawing.Size(57, 20)
        Me.MnuSystem.Text = "&System"
        '
        'MnuSystemUser
        '
        Me.MnuSystemUser.Name = "MnuSystemUser"
        Me.MnuSystemUser.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemUser.Text = "&User Maintenance"
        '
        'MnuSystemChangePassword
        '
        Me.MnuSystemChangePassword.Name = "MnuSystemChangePassword"
        Me.MnuSystemChangePassword.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemChangePassword.Text = "Change &Password"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(294, 6)
        '
        'MnuSystemSysDefaults
        '
        Me.MnuSystemSysDefaults.Name = "MnuSystemSysDefaults"
        Me.MnuSystemSysDefaults.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemSysDefaults.Text = "&Company and Invoice Defaults"
        '
        'MnuSystemSalesTax
        '
        Me.MnuSystemSalesTax.Name = "MnuSystemSalesTax"
        Me.MnuSystemSalesTax.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemSalesTax.Text = "Sales &Tax Defaults"
        '
        'MnuSystemPostingPeriod
        '
        Me.MnuSystemPostingPeriod.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MnuSystemPostingPeriod.Name = "MnuSystemPostingPeriod"
        Me.MnuSystemPostingPeriod.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemPostingPeriod.Text = "Set Transactions Posting Per&iod"
        '
        'MnuSystemLogo
        '
        Me.MnuSystemLogo.Name = "MnuSystemLogo"
        Me.MnuSystemLogo.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemLogo.Text = "Select &Logo File"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        Me.ToolStripSeparator40.Size = New System.Drawing.Size(294, 6)
        '
        'MnuSystemPartsDefault
        '
        Me.MnuSystemPartsDefault.Name = "MnuSystemPartsDefault"
        Me.MnuSystemPartsDefault.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemPartsDefault.Text = "&Parts Inventory Defaults "
        '
        'MnuSystemEstimatesDefault
        '
        Me.MnuSystemEstimatesDefault.Name = "MnuSystemEstimatesDefault"
        Me.MnuSystemEstimatesDefault.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemEstimatesDefault.Text = "&Estimates Defaults"
        '
        'MnuSystemWODefault
        '
        Me.MnuSystemWODefault.Name = "MnuSystemWODefault"
        Me.MnuSystemWODefault.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemWODefault.Text = "&Work Order Defaults"
        '
        'MnuSystemEMailDef
        '
        Me.MnuSystemEMailDef.Name = "MnuSystemEMailDef"
        Me.MnuSystemEMailDef.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemEMailDef.Text = "Set E-&Mail Defaults"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(294, 6)
        '
        'MnuSystemChequelayout
        '
        Me.MnuSystemChequelayout.Name = "MnuSystemChequelayout"
        Me.MnuSystemChequelayout.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemChequelayout.Text = "Cheque &Layout Designer"
        '
        'MnuSystemInvoiceFormat
        '
        Me.MnuSystemInvoiceFormat.Name = "MnuSystemInvoiceFormat"
        Me.MnuSystemInvoiceFormat.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemInvoiceFormat.Text = "&Invoice  Format"
        '
        'MnuSystemGridLayout
        '
        Me.MnuSystemGridLayout.Name = "MnuSystemGridLayout"
        Me.MnuSystemGridLayout.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemGridLayout.Text = "Reset all Grid Layout to Defa&ult Settings"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(294, 6)
        '
        'MnuSystemScheduler
        '
        Me.MnuSystemScheduler.Name = "MnuSystemScheduler"
        Me.MnuSystemScheduler.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemScheduler.Text = "Appointment Sched&uler"
        '
        'MnuSystemSchedulerRemove
        '
        Me.MnuSystemSchedulerRemove.Name = "MnuSystemSchedulerRemove"
        Me.MnuSystemSchedulerRemove.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemSchedulerRemove.Text = "&Remove Appointments"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(294, 6)
        '
        'MnuSystemDocumentEditor
        '
        Me.MnuSystemDocumentEditor.Name = "MnuSystemDocumentEditor"
        Me.MnuSystemDocumentEditor.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemDocumentEditor.Text = "&Document Editor"
        '
        'ToolStripSeparator56
        '
        Me.ToolStripSeparator56.Name = "ToolStripSeparator56"
        Me.ToolStripSeparator56.Size = New System.Drawing.Size(294, 6)
        '
        'MnuSystemAllInventoryToZero
        '
        Me.MnuSystemAllInventoryToZero.Name = "MnuSystemAllInventoryToZero"
        Me.MnuSystemAllInventoryToZero.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemAllInventoryToZero.Text = "Set All Inventory Items Quantity to &Zero"
        '
        'MnuSystemResetInventory
        '
        Me.MnuSystemResetInventory.Name = "MnuSystemResetInventory"
        Me.MnuSystemResetInventory.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemResetInventory.Text = "Reset Inventory Items (Ourchases - Sales)"
        '
        'MnuSystemDataIntegrity
        '
        Me.MnuSystemDataIntegrity.Name = "MnuSystemDataIntegrity"
        Me.MnuSystemDataIntegrity.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemDataIntegrity.Text = "Data Inte&grity Check"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(294, 6)
        '
        'MnuSystemLicense
        '
        Me.MnuSystemLicense.Name = "MnuSystemLicense"
        Me.MnuSystemLicense.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemLicense.Text = "License Key Co&de"
        '
        'MnuSystemAbout
        '
        Me.MnuSystemAbout.Name = "MnuSystemAbout"
        Me.MnuSystemAbout.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemAbout.Text = "&About Truck Repair Shop Invoicing System"
        '
        'MnuSystemFileUpdate
        '
        Me.MnuSystemFileUpdate.Name = "MnuSystemFileUpdate"
        Me.MnuSystemFileUpdate.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemFileUpdate.Text = "Fix Transaction Date"
        '
        'MnuSystemTruckIDUpdate
        '
        Me.MnuSystemTruckIDUpdate.Name = "MnuSystemTruckIDUpdate"
        Me.MnuSystemTruckIDUpdate.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemTruckIDUpdate.Text = "Invoice Audit"
        '
        'MnuSystemArchive
        '
        Me.MnuSystemArchive.Name = "MnuSystemArchive"
        Me.MnuSystemArchive.Size = New System.Drawing.Size(297, 22)
        Me.MnuSystemArchive.Text = "Archive Data"
        '
        'MnuHelpFile
        '
        Me.MnuHelpFile.Name = "MnuHelpFile"
        Me.MnuHelpFile.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuHelpFile.Size = New System.Drawing.Size(44, 20)
        Me.MnuHelpFile.Text = "&Help"
        '
        'TSMenu
        '
        Me.TSMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.TSMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMenuAppointment, Me.TSMenuWorkOrder, Me.TSMenuInvoice, Me.TSMenuReceipts, Me.TSMenuCustBalance, Me.TSMenuCustomer, Me.TSMenuLabour, Me.TSMenuParts, Me.TSMenuPayables, Me.TSMenuEstimates, Me.TSMenuExit})
        Me.TSMenu.Location = New System.Drawing.Point(0, 24)
        Me.TSMenu.Name = "TSMenu"
        Me.TSMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.TSMenu.Size = New System.Drawing.Size(1443, 27)
        Me.TSMenu.Stretch = True
        Me.TSMenu.TabIndex = 3
        '
        'TSMenuAppointment
        '
        Me.TSMenuAppointment.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuAppointment.Image = CType(resources.GetObject("TSMenuAppointment.Image"), System.Drawing.Image)
        Me.TSMenuAppointment.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuAppointment.Name = "TSMenuAppointment"
        Me.TSMenuAppointment.Size = New System.Drawing.Size(24, 24)
        Me.TSMenuAppointment.Text = "Appointments"
        Me.TSMenuAppointment.ToolTipText = "Schedule Appointemnts"
        '
        'TSMenuWorkOrder
        '
        Me.TSMenuWorkOrder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuWorkOrder.Image = CType(resources.GetObject("TSMenuWorkOrder.Image"), System.Drawing.Image)
        Me.TSMenuWorkOrder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuWorkOrder.Name = "TSMenuWorkOrder"
        Me.TSMenuWorkOrder.Size = New System.Drawing.Size(24, 24)
        Me.TSMenuWorkOrder.Text = "Work Order"
        Me.TSMenuWorkOrder.ToolTipText = "Work Order"
        '
        'TSMenuInvoice
        '
        Me.TSMenuInvoice.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuInvoice.Image = CType(resources.GetObject("TSMenuInvoice.Image"), System.Drawing.Image)
        Me.TSMenuInvoice.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuInvoice.Name = "TSMenuInvoice"
        Me.TSMenuInvoice.Size = New System.Drawing.Size(24, 24)
        Me.TSMenuInvoice.Text = "Invoice"
        '
        'TSMenuReceipts
        '
        Me.TSMenuReceipts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuReceipts.Image = CType(resources.GetObject("TSMenuReceipts.Image"), System.Drawing.Image)
        Me.TSMenuReceipts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuReceipts.Name = "TSMenuReceipts"
        Me.TSMenuReceipts.Size = New System.Drawing.Size(24, 24)
        Me.TSMenuReceipts.Text = "Receipts"
        Me.TSMenuReceipts.ToolTipText = "Receipts (Receive Payments)"
        '
        'TSMenuCustBalance
        '
        Me.TSMenuCustBalance.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuCustBalance.Image = CType(resources.GetObject("TSMenuCustBalance.Image"), System.Drawing.Image)
        Me.TSMenuCustBalance.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuCustBalance.Name = "TSMenuCustBalance"
        Me.TSMenuCustBalance.Size = New System.Drawing.Size(24, 24)
        Me.TSMenuCustBalance.Text = "Outstanding List"
        '
        'TSMenuCustomer
        '
        Me.TSMenuCustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuCustomer.Image = CType(resources.GetObject("TSMenuCustomer.Image"), System.Drawing.Image)
        Me.TSMenuCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuCustomer.Name = "TSMenuCustomer"
        Me.TSMenuCustomer.Size = New System.Drawing.Size(24, 24)
        Me.TSMenuCustomer.Text = "Customer"
        Me.TSMenuCustomer.ToolTipText = "Customer Profile Maintenance"
        '
        'TSMenuLabour
        '
        Me.TSMenuLabour.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuLabour.Image = CType(resources.GetObject("TSMenuLabour.Image"), System.Drawing.Image)
        Me.TSMenuLabour.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuLabour.Name = "TSMenuLabour"
        Me.TSMenuLabour.Size = New System.Drawing.Size(24, 24)
        Me.TSMenuLabour.Text = "Labour"
        Me.TSMenuLabour.ToolTipText = "Labour Rates Definitions List"
        '
        'TSMenuParts
        '
        Me.TSMenuParts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuParts.Image = CType(resources.GetObject("TSMenuParts.Image"), System.Drawing.Image)
        Me.TSMenuParts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuParts.Name = "TSMenuParts"
        Me.TSMenuParts.Size = New System.Drawing.Size(24, 24)
        Me.TSMenuParts.Text = "Parts"
        '
        'TSMenuPayables
        '
        Me.TSMenuPayables.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuPayables.Image = CType(resources.GetObject("TSMenuPayables.Image"), System.Drawing.Image)
        Me.TSMenuPayables.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuPayables.Name = "TSMenuPayables"
        Me.TSMenuPayables.Size = New System.Drawing.Size(24, 24)
        Me.TSMenuPayables.Text = "Payables"
        Me.TSMenuPayables.ToolTipText = "Payables Invoice"
        '
        'TSMenuEstimates
        '
        Me.TSMenuEstimates.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuEstimates.Image = CType(resources.GetObject("TSMenuEstimates.Image"), System.Drawing.Image)
        Me.TSMenuEstimates.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuEstimates.Name = "TSMenuEstimates"
        Me.TSMenuEstimates.Size = New System.Drawing.Size(24, 24)
        Me.TSMenuEstimates.Text = "Estimate"
        '
        'TSMenuExit
        '
        Me.TSMenuExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuExit.Image = CType(resources.GetObject("TSMenuExit.Image"), System.Drawing.Image)
        Me.TSMenuExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuExit.Name = "TSMenuExit"
        Me.TSMenuExit.Size = New System.Drawing.Size(24, 24)
        Me.TSMenuExit.Text = "Exit"
        Me.TSMenuExit.ToolTipText = "Close Truck Repair Shop Invoicing System"
        '
        'LblCopyRight
        '
        Me.LblCopyRight.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LblCopyRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCopyRight.Location = New System.Drawing.Point(0, 779)
        Me.LblCopyRight.Name = "LblCopyRight"
        Me.LblCopyRight.Size = New System.Drawing.Size(1431, 22)
        Me.LblCopyRight.TabIndex = 4
        Me.LblCopyRight.Text = resources.GetString("LblCopyRight.Text")
        Me.LblCopyRight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblCopyRight.UseMnemonic = False
        '
        'DbGCust
        '
        Me.DbGCust.AllowUpdate = False
        Me.DbGCust.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGCust.Caption = "Customers with Outstanding Balance "
        Me.DbGCust.ColumnFooters = True
        Me.DbGCust.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGCust.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbGCust.ForeColor = System.Drawing.Color.Red
        Me.DbGCust.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGCust.Images.Add(CType(resources.GetObject("DbGCust.Images"), System.Drawing.Image))
        Me.DbGCust.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGCust.Location = New System.Drawing.Point(808, 54)
        Me.DbGCust.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGCust.Name = "DbGCust"
        Me.DbGCust.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGCust.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGCust.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGCust.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGCust.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGCust.RowHeight = 18
        Me.DbGCust.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGCust.Size = New System.Drawing.Size(623, 722)
        Me.DbGCust.TabIndex = 5
        Me.DbGCust.Text = "Customers with Outstanding Balance "
        Me.DbGCust.UseCompatibleTextRendering = False
        Me.DbGCust.Visible = False
        Me.DbGCust.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGCust.PropBag = resources.GetString("DbGCust.PropBag")
        '
        'MnuPayablesPrintCheque
        '
        Me.MnuPayablesPrintCheque.Name = "MnuPayablesPrintCheque"
        Me.MnuPayablesPrintCheque.Size = New System.Drawing.Size(338, 22)
        Me.MnuPayablesPrintCheque.Text = "Print Che&que"
        '
        'C1SizerL
        '
        Me.C1SizerL.SetAutoResize(Me, True)
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1443, 824)
        Me.Controls.Add(Me.DbGCust)
        Me.Controls.Add(Me.LblCopyRight)
        Me.Controls.Add(Me.TSMenu)
        Me.Controls.Add(Me.StatBar)
        Me.Controls.Add(Me.MSMainMenu)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MSMainMenu
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Truck Repair Shop Invoicing System"
        CType(Me.StatBarPan1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatBarPan2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MSMainMenu.ResumeLayout(False)
        Me.MSMainMenu.PerformLayout()
        Me.TSMenu.ResumeLayout(False)
        Me.TSMenu.PerformLayout()
        CType(Me.DbGCust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SizerL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
