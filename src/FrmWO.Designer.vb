Partial Class FrmWO
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWO))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSFind = New System.Windows.Forms.ToolStripButton()
        Me.TSFindQS = New System.Windows.Forms.ToolStripButton()
        Me.TSNew = New System.Windows.Forms.ToolStripButton()
        Me.TSRequest = New System.Windows.Forms.ToolStripButton()
        Me.TSParts = New System.Windows.Forms.ToolStripButton()
        Me.TSLabour = New System.Windows.Forms.ToolStripButton()
        Me.TSPartsPO = New System.Windows.Forms.ToolStripButton()
        Me.TSPrevious = New System.Windows.Forms.ToolStripButton()
        Me.TSNext = New System.Windows.Forms.ToolStripButton()
        Me.TSPrint = New System.Windows.Forms.ToolStripButton()
        Me.TSInvoice = New System.Windows.Forms.ToolStripButton()
        Me.TSReminder = New System.Windows.Forms.ToolStripButton()
        Me.TSSMSText = New System.Windows.Forms.ToolStripButton()
        Me.TSExit = New System.Windows.Forms.ToolStripButton()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.MSWOMenu = New System.Windows.Forms.MenuStrip()
        Me.MnuWOFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOFindWOSch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuWOFindQuickSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWONew = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOEditWOHeader = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuWOEditWORequest = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOEditWOPartsDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOEditWOLabourDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuWOEditShopSupplies = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuWOEditCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOTransferOneTimeCustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOService = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOParts = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOLabour = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOPartPO = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOHours = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOPrevious = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWONext = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOView = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOViewWOHeader = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOViewWOSRequest = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOViewPartsDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOViewLabourDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuWOViewCustomerInformation = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuWOViewPartsWO = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOPrintWORequest = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuWOPrintWorkOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWODeductible = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWODeductibleInsured = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOToInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOAppointment = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOReminder = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOSMSText = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWOExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblCustBal = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.LblConf = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.LblBodyStyle = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.LblEngineSerial = New System.Windows.Forms.Label()
        Me.LlEMail = New System.Windows.Forms.LinkLabel()
        Me.LblFleet = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.LblModel = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LblSixId = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ChkSupYn = New System.Windows.Forms.CheckBox()
        Me.ChkAcct = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblOtherTax2Text = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblOtherTax2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblOtherTax1Text = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblOtherTax1 = New System.Windows.Forms.Label()
        Me.LblPstText = New System.Windows.Forms.Label()
        Me.LblInvoice = New System.Windows.Forms.Label()
        Me.LblPst = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblGstText = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.LblGst = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.LblSubTot = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LblMech = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblSupplies = New System.Windows.Forms.Label()
        Me.LblLabCap = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LblLabour = New System.Windows.Forms.Label()
        Me.LblPhoneCap = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LblFaxCap = New System.Windows.Forms.Label()
        Me.LblOrdDate = New System.Windows.Forms.Label()
        Me.LblParts = New System.Windows.Forms.Label()
        Me.LblOrderNum = New System.Windows.Forms.Label()
        Me.LblInvoiced = New System.Windows.Forms.Label()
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
        Me.Label23 = New System.Windows.Forms.Label()
        Me.LblRegNo = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LblPoNum = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LblMileage = New System.Windows.Forms.Label()
        Me.LblKmMp = New System.Windows.Forms.Label()
        Me.LblPickUpDate = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LblCustRef = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.LblChg = New System.Windows.Forms.Label()
        Me.LblGlCode = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.LblCostCenter = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.LblInspection_No = New System.Windows.Forms.Label()
        Me.LblInspection_date = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.LblInsTo = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LblIns_Policy = New System.Windows.Forms.Label()
        Me.LblIns_From = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.LblAssignedUser = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.LblOtherTax3Text = New System.Windows.Forms.Label()
        Me.LblOtherTax3 = New System.Windows.Forms.Label()
        Me.LblOtherTax4Text = New System.Windows.Forms.Label()
        Me.LblOtherTax4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblLevy = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LblEngineType = New System.Windows.Forms.Label()
        Me.LblTransmissionType = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.LblClaimNo = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.LblUserWO = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MSWOMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.BackColor = System.Drawing.Color.Gainsboro
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSFind, Me.TSFindQS, Me.TSNew, Me.TSRequest, Me.TSParts, Me.TSLabour, Me.TSPartsPO, Me.TSPrevious, Me.TSNext, Me.TSPrint, Me.TSInvoice, Me.TSReminder, Me.TSSMSText, Me.TSExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1185, 27)
        Me.ToolStrip.TabIndex = 251
        '
        'TSFind
        '
        Me.TSFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSFind.Image = CType(resources.GetObject("TSFind.Image"), System.Drawing.Image)
        Me.TSFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSFind.Name = "TSFind"
        Me.TSFind.Size = New System.Drawing.Size(24, 24)
        Me.TSFind.Text = "Find"
        Me.TSFind.ToolTipText = "Search Work Order"
        '
        'TSFindQS
        '
        Me.TSFindQS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSFindQS.Image = CType(resources.GetObject("TSFindQS.Image"), System.Drawing.Image)
        Me.TSFindQS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSFindQS.Name = "TSFindQS"
        Me.TSFindQS.Size = New System.Drawing.Size(24, 24)
        Me.TSFindQS.Text = "Quick Search"
        Me.TSFindQS.ToolTipText = "Quick Work Order Search by Work Order Number or Work Order Number"
        '
        'TSNew
        '
        Me.TSNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSNew.Image = CType(resources.GetObject("TSNew.Image"), System.Drawing.Image)
        Me.TSNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSNew.Name = "TSNew"
        Me.TSNew.Size = New System.Drawing.Size(24, 24)
        Me.TSNew.Text = "New"
        Me.TSNew.ToolTipText = "New Work Order"
        '
        'TSRequest
        '
        Me.TSRequest.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSRequest.Image = CType(resources.GetObject("TSRequest.Image"), System.Drawing.Image)
        Me.TSRequest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSRequest.Name = "TSRequest"
        Me.TSRequest.Size = New System.Drawing.Size(24, 24)
        Me.TSRequest.Text = "Request"
        Me.TSRequest.ToolTipText = "Work Request"
        '
        'TSParts
        '
        Me.TSParts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSParts.Image = CType(resources.GetObject("TSParts.Image"), System.Drawing.Image)
        Me.TSParts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSParts.Name = "TSParts"
        Me.TSParts.Size = New System.Drawing.Size(24, 24)
        Me.TSParts.Text = "Parts"
        Me.TSParts.ToolTipText = "Work Order Parts"
        '
        'TSLabour
        '
        Me.TSLabour.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSLabour.Image = CType(resources.GetObject("TSLabour.Image"), System.Drawing.Image)
        Me.TSLabour.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSLabour.Name = "TSLabour"
        Me.TSLabour.Size = New System.Drawing.Size(24, 24)
        Me.TSLabour.Text = "Labour"
        Me.TSLabour.ToolTipText = "Work Order Labour"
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
        Me.TSPrevious.ToolTipText = "Move to Previous Work Order"
        '
        'TSNext
        '
        Me.TSNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSNext.Image = CType(resources.GetObject("TSNext.Image"), System.Drawing.Image)
        Me.TSNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSNext.Name = "TSNext"
        Me.TSNext.Size = New System.Drawing.Size(24, 24)
        Me.TSNext.Text = "Next"
        Me.TSNext.ToolTipText = "Move to Next Work Order"
        '
        'TSPrint
        '
        Me.TSPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSPrint.Image = CType(resources.GetObject("TSPrint.Image"), System.Drawing.Image)
        Me.TSPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSPrint.Name = "TSPrint"
        Me.TSPrint.Size = New System.Drawing.Size(24, 24)
        Me.TSPrint.Text = "Print"
        Me.TSPrint.ToolTipText = "Print Work Order"
        '
        'TSInvoice
        '
        Me.TSInvoice.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSInvoice.Image = CType(resources.GetObject("TSInvoice.Image"), System.Drawing.Image)
        Me.TSInvoice.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSInvoice.Name = "TSInvoice"
        Me.TSInvoice.Size = New System.Drawing.Size(24, 24)
        Me.TSInvoice.Text = "Invoice"
        Me.TSInvoice.ToolTipText = "Invoice Work Order"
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
        Me.TSExit.ToolTipText = "Close and Exit Work Order Screen"
        '
        'MSWOMenu
        '
        Me.MSWOMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuWOFind, Me.MnuWONew, Me.MnuWOEdit, Me.MnuWOService, Me.MnuWOParts, Me.MnuWOLabour, Me.MnuWOPartPO, Me.MnuWOHours, Me.MnuWOPrevious, Me.MnuWONext, Me.MnuWOCancel, Me.MnuWOView, Me.MnuWOPrint, Me.MnuWODeductible, Me.MnuWOToInvoice, Me.MnuWOAppointment, Me.MnuWOReminder, Me.MnuWOSMSText, Me.MnuWOExit})
        Me.MSWOMenu.Location = New System.Drawing.Point(0, 0)
        Me.MSWOMenu.Name = "MSWOMenu"
        Me.MSWOMenu.Size = New System.Drawing.Size(1185, 24)
        Me.MSWOMenu.TabIndex = 252
        Me.MSWOMenu.Text = "MenuStrip1"
        '
        'MnuWOFind
        '
        Me.MnuWOFind.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuWOFindWOSch, Me.ToolStripSeparator11, Me.MnuWOFindQuickSearch})
        Me.MnuWOFind.Name = "MnuWOFind"
        Me.MnuWOFind.Size = New System.Drawing.Size(82, 20)
        Me.MnuWOFind.Text = "&Find/Search"
        Me.MnuWOFind.ToolTipText = "Search Previously created Invoices"
        '
        'MnuWOFindWOSch
        '
        Me.MnuWOFindWOSch.Name = "MnuWOFindWOSch"
        Me.MnuWOFindWOSch.Size = New System.Drawing.Size(363, 22)
        Me.MnuWOFindWOSch.Text = "&Search Work Order by Customer / Work Order Number"
        Me.MnuWOFindWOSch.ToolTipText = "Search Work Order by Customer and Work Order Number"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(360, 6)
        '
        'MnuWOFindQuickSearch
        '
        Me.MnuWOFindQuickSearch.Name = "MnuWOFindQuickSearch"
        Me.MnuWOFindQuickSearch.Size = New System.Drawing.Size(363, 22)
        Me.MnuWOFindQuickSearch.Text = "&Quick Search"
        Me.MnuWOFindQuickSearch.ToolTipText = "Search Invoice by Invoice Number or Work Order Number"
        '
        'MnuWONew
        '
        Me.MnuWONew.Name = "MnuWONew"
        Me.MnuWONew.Size = New System.Drawing.Size(43, 20)
        Me.MnuWONew.Text = "&New"
        Me.MnuWONew.ToolTipText = "Create A New Invoice"
        '
        'MnuWOEdit
        '
        Me.MnuWOEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuWOEditWOHeader, Me.ToolStripSeparator6, Me.MnuWOEditWORequest, Me.MnuWOEditWOPartsDetail, Me.MnuWOEditWOLabourDetail, Me.ToolStripSeparator2, Me.MnuWOEditShopSupplies, Me.ToolStripSeparator1, Me.MnuWOEditCustomer, Me.MnuWOTransferOneTimeCustomer})
        Me.MnuWOEdit.Name = "MnuWOEdit"
        Me.MnuWOEdit.Size = New System.Drawing.Size(39, 20)
        Me.MnuWOEdit.Text = "&Edit"
        Me.MnuWOEdit.ToolTipText = "Edit (Change) Invoice"
        '
        'MnuWOEditWOHeader
        '
        Me.MnuWOEditWOHeader.Name = "MnuWOEditWOHeader"
        Me.MnuWOEditWOHeader.Size = New System.Drawing.Size(364, 22)
        Me.MnuWOEditWOHeader.Text = "&Work Order Header"
        Me.MnuWOEditWOHeader.ToolTipText = "Edit (Modify) Customer / Vehicle information on the Work Order"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(361, 6)
        '
        'MnuWOEditWORequest
        '
        Me.MnuWOEditWORequest.Name = "MnuWOEditWORequest"
        Me.MnuWOEditWORequest.Size = New System.Drawing.Size(364, 22)
        Me.MnuWOEditWORequest.Text = "Work Order &Service Request"
        '
        'MnuWOEditWOPartsDetail
        '
        Me.MnuWOEditWOPartsDetail.Name = "MnuWOEditWOPartsDetail"
        Me.MnuWOEditWOPartsDetail.Size = New System.Drawing.Size(364, 22)
        Me.MnuWOEditWOPartsDetail.Text = "Work Order &Parts Detail"
        Me.MnuWOEditWOPartsDetail.ToolTipText = "Change (Modify) Work Order Parts"
        '
        'MnuWOEditWOLabourDetail
        '
        Me.MnuWOEditWOLabourDetail.Name = "MnuWOEditWOLabourDetail"
        Me.MnuWOEditWOLabourDetail.Size = New System.Drawing.Size(364, 22)
        Me.MnuWOEditWOLabourDetail.Text = "Work Order &Labour Detail"
        Me.MnuWOEditWOLabourDetail.ToolTipText = "Change (Modify) Work Order Labour "
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(361, 6)
        '
        'MnuWOEditShopSupplies
        '
        Me.MnuWOEditShopSupplies.Name = "MnuWOEditShopSupplies"
        Me.MnuWOEditShopSupplies.Size = New System.Drawing.Size(364, 22)
        Me.MnuWOEditShopSupplies.Text = "S&hop Supplies"
        Me.MnuWOEditShopSupplies.ToolTipText = "Manually Enter Shop Supplies amount"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(361, 6)
        '
        'MnuWOEditCustomer
        '
        Me.MnuWOEditCustomer.Name = "MnuWOEditCustomer"
        Me.MnuWOEditCustomer.Size = New System.Drawing.Size(364, 22)
        Me.MnuWOEditCustomer.Text = "&Customer"
        Me.MnuWOEditCustomer.ToolTipText = "Change (Modify) on account Customer Profile"
        '
        'MnuWOTransferOneTimeCustomer
        '
        Me.MnuWOTransferOneTimeCustomer.Name = "MnuWOTransferOneTimeCustomer"
        Me.MnuWOTransferOneTimeCustomer.Size = New System.Drawing.Size(364, 22)
        Me.MnuWOTransferOneTimeCustomer.Text = "Transfer One-Time Customer to On-Account Cus&tomer"
        '
        'MnuWOService
        '
        Me.MnuWOService.Name = "MnuWOService"
        Me.MnuWOService.Size = New System.Drawing.Size(61, 20)
        Me.MnuWOService.Text = "Re&quest"
        '
        'MnuWOParts
        '
        Me.MnuWOParts.Name = "MnuWOParts"
        Me.MnuWOParts.Size = New System.Drawing.Size(45, 20)
        Me.MnuWOParts.Text = "&Parts"
        Me.MnuWOParts.ToolTipText = "Work Order Parts"
        '
        'MnuWOLabour
        '
        Me.MnuWOLabour.Name = "MnuWOLabour"
        Me.MnuWOLabour.Size = New System.Drawing.Size(56, 20)
        Me.MnuWOLabour.Text = "&Labour"
        Me.MnuWOLabour.ToolTipText = "Work Order Labour"
        '
        'MnuWOPartPO
        '
        Me.MnuWOPartPO.Name = "MnuWOPartPO"
        Me.MnuWOPartPO.Size = New System.Drawing.Size(69, 20)
        Me.MnuWOPartPO.Text = "P&arts P/O"
        Me.MnuWOPartPO.ToolTipText = "Parts Purchase Orders"
        '
        'MnuWOHours
        '
        Me.MnuWOHours.Name = "MnuWOHours"
        Me.MnuWOHours.Size = New System.Drawing.Size(51, 20)
        Me.MnuWOHours.Text = "&Hours"
        '
        'MnuWOPrevious
        '
        Me.MnuWOPrevious.Name = "MnuWOPrevious"
        Me.MnuWOPrevious.Size = New System.Drawing.Size(64, 20)
        Me.MnuWOPrevious.Text = "Pre&vious"
        Me.MnuWOPrevious.ToolTipText = "Move to Previous Work Orders"
        '
        'MnuWONext
        '
        Me.MnuWONext.Name = "MnuWONext"
        Me.MnuWONext.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuWONext.Size = New System.Drawing.Size(44, 20)
        Me.MnuWONext.Text = "Nex&t"
        Me.MnuWONext.ToolTipText = "Move to Next Work Orders"
        '
        'MnuWOCancel
        '
        Me.MnuWOCancel.Name = "MnuWOCancel"
        Me.MnuWOCancel.Size = New System.Drawing.Size(83, 20)
        Me.MnuWOCancel.Text = "&Cancel W/O"
        '
        'MnuWOView
        '
        Me.MnuWOView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuWOViewWOHeader, Me.MnuWOViewWOSRequest, Me.MnuWOViewPartsDetail, Me.MnuWOViewLabourDetail, Me.ToolStripSeparator3, Me.MnuWOViewCustomerInformation, Me.ToolStripSeparator4, Me.MnuWOViewPartsWO})
        Me.MnuWOView.Name = "MnuWOView"
        Me.MnuWOView.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuWOView.Size = New System.Drawing.Size(44, 20)
        Me.MnuWOView.Text = "&View"
        Me.MnuWOView.ToolTipText = "View Invoice and related links"
        '
        'MnuWOViewWOHeader
        '
        Me.MnuWOViewWOHeader.Name = "MnuWOViewWOHeader"
        Me.MnuWOViewWOHeader.Size = New System.Drawing.Size(368, 22)
        Me.MnuWOViewWOHeader.Text = "Work Order &Header"
        Me.MnuWOViewWOHeader.ToolTipText = "View Work Order Header (Customer and Vehicle information)"
        '
        'MnuWOViewWOSRequest
        '
        Me.MnuWOViewWOSRequest.Name = "MnuWOViewWOSRequest"
        Me.MnuWOViewWOSRequest.Size = New System.Drawing.Size(368, 22)
        Me.MnuWOViewWOSRequest.Text = "Work Order &Service Request"
        '
        'MnuWOViewPartsDetail
        '
        Me.MnuWOViewPartsDetail.Name = "MnuWOViewPartsDetail"
        Me.MnuWOViewPartsDetail.Size = New System.Drawing.Size(368, 22)
        Me.MnuWOViewPartsDetail.Text = "&Parts Detail"
        Me.MnuWOViewPartsDetail.ToolTipText = "View Work Order Parts detail"
        '
        'MnuWOViewLabourDetail
        '
        Me.MnuWOViewLabourDetail.Name = "MnuWOViewLabourDetail"
        Me.MnuWOViewLabourDetail.Size = New System.Drawing.Size(368, 22)
        Me.MnuWOViewLabourDetail.Text = "&Labour Detail"
        Me.MnuWOViewLabourDetail.ToolTipText = "View Work Order Labour Detail"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(365, 6)
        '
        'MnuWOViewCustomerInformation
        '
        Me.MnuWOViewCustomerInformation.Name = "MnuWOViewCustomerInformation"
        Me.MnuWOViewCustomerInformation.Size = New System.Drawing.Size(368, 22)
        Me.MnuWOViewCustomerInformation.Text = "&Customer Information"
        Me.MnuWOViewCustomerInformation.ToolTipText = "View Customer Profile"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(365, 6)
        '
        'MnuWOViewPartsWO
        '
        Me.MnuWOViewPartsWO.Name = "MnuWOViewPartsWO"
        Me.MnuWOViewPartsWO.Size = New System.Drawing.Size(368, 22)
        Me.MnuWOViewPartsWO.Text = "Parts Purchase&d and transferred to Work Order - Invoice"
        '
        'MnuWOPrint
        '
        Me.MnuWOPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuWOPrintWORequest, Me.ToolStripSeparator5, Me.MnuWOPrintWorkOrder})
        Me.MnuWOPrint.Name = "MnuWOPrint"
        Me.MnuWOPrint.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuWOPrint.Size = New System.Drawing.Size(44, 20)
        Me.MnuWOPrint.Text = "P&rint"
        Me.MnuWOPrint.ToolTipText = "Print Work Order - Request and Work Order"
        '
        'MnuWOPrintWORequest
        '
        Me.MnuWOPrintWORequest.Name = "MnuWOPrintWORequest"
        Me.MnuWOPrintWORequest.Size = New System.Drawing.Size(180, 22)
        Me.MnuWOPrintWORequest.Text = "&Work Order Request"
        Me.MnuWOPrintWORequest.ToolTipText = "Print Work Order Request Displayed"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(177, 6)
        '
        'MnuWOPrintWorkOrder
        '
        Me.MnuWOPrintWorkOrder.Name = "MnuWOPrintWorkOrder"
        Me.MnuWOPrintWorkOrder.Size = New System.Drawing.Size(180, 22)
        Me.MnuWOPrintWorkOrder.Text = "Work &Order"
        Me.MnuWOPrintWorkOrder.ToolTipText = "Print Work Order"
        '
        'MnuWODeductible
        '
        Me.MnuWODeductible.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuWODeductibleInsured})
        Me.MnuWODeductible.Name = "MnuWODeductible"
        Me.MnuWODeductible.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuWODeductible.Size = New System.Drawing.Size(76, 20)
        Me.MnuWODeductible.Text = "&Deductible"
        Me.MnuWODeductible.ToolTipText = "Applies to Insurance Claim Work Order only"
        '
        'MnuWODeductibleInsured
        '
        Me.MnuWODeductibleInsured.Name = "MnuWODeductibleInsured"
        Me.MnuWODeductibleInsured.Size = New System.Drawing.Size(265, 22)
        Me.MnuWODeductibleInsured.Text = "Deductible and  Insured Information"
        Me.MnuWODeductibleInsured.ToolTipText = "Enter deductible amount and Insured information"
        '
        'MnuWOToInvoice
        '
        Me.MnuWOToInvoice.Name = "MnuWOToInvoice"
        Me.MnuWOToInvoice.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuWOToInvoice.Size = New System.Drawing.Size(57, 20)
        Me.MnuWOToInvoice.Text = "&Invoice"
        '
        'MnuWOAppointment
        '
        Me.MnuWOAppointment.Name = "MnuWOAppointment"
        Me.MnuWOAppointment.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuWOAppointment.Size = New System.Drawing.Size(90, 20)
        Me.MnuWOAppointment.Text = "Appoint&ment"
        '
        'MnuWOReminder
        '
        Me.MnuWOReminder.Name = "MnuWOReminder"
        Me.MnuWOReminder.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuWOReminder.Size = New System.Drawing.Size(70, 20)
        Me.MnuWOReminder.Text = "Remi&nder"
        '
        'MnuWOSMSText
        '
        Me.MnuWOSMSText.Name = "MnuWOSMSText"
        Me.MnuWOSMSText.Size = New System.Drawing.Size(66, 20)
        Me.MnuWOSMSText.Text = "&SMS Text"
        '
        'MnuWOExit
        '
        Me.MnuWOExit.Name = "MnuWOExit"
        Me.MnuWOExit.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuWOExit.Size = New System.Drawing.Size(38, 20)
        Me.MnuWOExit.Text = "E&xit"
        Me.MnuWOExit.ToolTipText = "Cloase and Exit Work Order Screen"
        '
        'LblCustBal
        '
        Me.LblCustBal.BackColor = System.Drawing.Color.Silver
        Me.LblCustBal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCustBal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustBal.ForeColor = System.Drawing.Color.Navy
        Me.LblCustBal.Location = New System.Drawing.Point(336, 735)
        Me.LblCustBal.Name = "LblCustBal"
        Me.LblCustBal.Size = New System.Drawing.Size(436, 19)
        Me.LblCustBal.TabIndex = 402
        Me.LblCustBal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(343, 391)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(137, 18)
        Me.Label40.TabIndex = 400
        Me.Label40.Text = "MVI Decal Confirmation #:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblConf
        '
        Me.LblConf.BackColor = System.Drawing.Color.White
        Me.LblConf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblConf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblConf.ForeColor = System.Drawing.Color.Black
        Me.LblConf.Location = New System.Drawing.Point(481, 391)
        Me.LblConf.Name = "LblConf"
        Me.LblConf.Size = New System.Drawing.Size(227, 18)
        Me.LblConf.TabIndex = 401
        Me.LblConf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(405, 322)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(75, 19)
        Me.Label39.TabIndex = 398
        Me.Label39.Text = "Body Style:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblBodyStyle
        '
        Me.LblBodyStyle.BackColor = System.Drawing.Color.White
        Me.LblBodyStyle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblBodyStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBodyStyle.ForeColor = System.Drawing.Color.Black
        Me.LblBodyStyle.Location = New System.Drawing.Point(481, 322)
        Me.LblBodyStyle.Name = "LblBodyStyle"
        Me.LblBodyStyle.Size = New System.Drawing.Size(258, 19)
        Me.LblBodyStyle.TabIndex = 399
        Me.LblBodyStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblBodyStyle.UseMnemonic = False
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(376, 416)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(104, 20)
        Me.Label37.TabIndex = 396
        Me.Label37.Text = "Engine Serial #:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblEngineSerial
        '
        Me.LblEngineSerial.BackColor = System.Drawing.Color.White
        Me.LblEngineSerial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEngineSerial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEngineSerial.ForeColor = System.Drawing.Color.Black
        Me.LblEngineSerial.Location = New System.Drawing.Point(481, 416)
        Me.LblEngineSerial.Name = "LblEngineSerial"
        Me.LblEngineSerial.Size = New System.Drawing.Size(227, 20)
        Me.LblEngineSerial.TabIndex = 397
        Me.LblEngineSerial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblEngineSerial.UseMnemonic = False
        '
        'LlEMail
        '
        Me.LlEMail.Location = New System.Drawing.Point(774, 72)
        Me.LlEMail.Name = "LlEMail"
        Me.LlEMail.Size = New System.Drawing.Size(368, 18)
        Me.LlEMail.TabIndex = 395
        Me.LlEMail.TabStop = True
        Me.LlEMail.Text = "E-Mail"
        '
        'LblFleet
        '
        Me.LblFleet.BackColor = System.Drawing.Color.LightGray
        Me.LblFleet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFleet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFleet.ForeColor = System.Drawing.Color.Blue
        Me.LblFleet.Location = New System.Drawing.Point(1006, 152)
        Me.LblFleet.Name = "LblFleet"
        Me.LblFleet.Size = New System.Drawing.Size(152, 19)
        Me.LblFleet.TabIndex = 394
        Me.LblFleet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Gray
        Me.GroupBox6.Location = New System.Drawing.Point(171, 687)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(143, 3)
        Me.GroupBox6.TabIndex = 391
        Me.GroupBox6.TabStop = False
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(376, 300)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(104, 19)
        Me.Label35.TabIndex = 389
        Me.Label35.Text = "Model:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblModel
        '
        Me.LblModel.BackColor = System.Drawing.Color.White
        Me.LblModel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblModel.ForeColor = System.Drawing.Color.Black
        Me.LblModel.Location = New System.Drawing.Point(481, 300)
        Me.LblModel.Name = "LblModel"
        Me.LblModel.Size = New System.Drawing.Size(258, 19)
        Me.LblModel.TabIndex = 390
        Me.LblModel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblModel.UseMnemonic = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(53, 367)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(118, 18)
        Me.Label13.TabIndex = 387
        Me.Label13.Text = "Last 6/8 Digits of VIN:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSixId
        '
        Me.LblSixId.BackColor = System.Drawing.Color.White
        Me.LblSixId.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSixId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSixId.ForeColor = System.Drawing.Color.Black
        Me.LblSixId.Location = New System.Drawing.Point(172, 367)
        Me.LblSixId.Name = "LblSixId"
        Me.LblSixId.Size = New System.Drawing.Size(107, 18)
        Me.LblSixId.TabIndex = 388
        Me.LblSixId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblSixId.UseMnemonic = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(0, 264)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1185, 2)
        Me.GroupBox5.TabIndex = 386
        Me.GroupBox5.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 576)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1185, 2)
        Me.GroupBox3.TabIndex = 348
        Me.GroupBox3.TabStop = False
        '
        'ChkSupYn
        '
        Me.ChkSupYn.BackColor = System.Drawing.Color.Transparent
        Me.ChkSupYn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSupYn.Location = New System.Drawing.Point(738, 684)
        Me.ChkSupYn.Name = "ChkSupYn"
        Me.ChkSupYn.Size = New System.Drawing.Size(258, 19)
        Me.ChkSupYn.TabIndex = 372
        Me.ChkSupYn.Tag = "SUPYN"
        Me.ChkSupYn.Text = "Calculate Shop Supplies $$ Automatically"
        Me.ChkSupYn.UseVisualStyleBackColor = False
        '
        'ChkAcct
        '
        Me.ChkAcct.BackColor = System.Drawing.Color.Transparent
        Me.ChkAcct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAcct.Location = New System.Drawing.Point(738, 659)
        Me.ChkAcct.Name = "ChkAcct"
        Me.ChkAcct.Size = New System.Drawing.Size(152, 19)
        Me.ChkAcct.TabIndex = 371
        Me.ChkAcct.Tag = "ACCT"
        Me.ChkAcct.Text = "ON Account"
        Me.ChkAcct.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(67, 121)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 18)
        Me.Label1.TabIndex = 290
        Me.Label1.Text = "Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax2Text
        '
        Me.LblOtherTax2Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax2Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2Text.Location = New System.Drawing.Point(352, 660)
        Me.LblOtherTax2Text.Name = "LblOtherTax2Text"
        Me.LblOtherTax2Text.Size = New System.Drawing.Size(148, 18)
        Me.LblOtherTax2Text.TabIndex = 366
        Me.LblOtherTax2Text.Text = "Other Tax 2:"
        Me.LblOtherTax2Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(67, 142)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 18)
        Me.Label2.TabIndex = 291
        Me.Label2.Text = "Customer Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax2
        '
        Me.LblOtherTax2.BackColor = System.Drawing.Color.White
        Me.LblOtherTax2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax2.Location = New System.Drawing.Point(501, 660)
        Me.LblOtherTax2.Name = "LblOtherTax2"
        Me.LblOtherTax2.Size = New System.Drawing.Size(117, 18)
        Me.LblOtherTax2.TabIndex = 365
        Me.LblOtherTax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(67, 164)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 18)
        Me.Label3.TabIndex = 292
        Me.Label3.Text = "Address Line 1:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax1Text
        '
        Me.LblOtherTax1Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax1Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1Text.Location = New System.Drawing.Point(352, 637)
        Me.LblOtherTax1Text.Name = "LblOtherTax1Text"
        Me.LblOtherTax1Text.Size = New System.Drawing.Size(148, 18)
        Me.LblOtherTax1Text.TabIndex = 364
        Me.LblOtherTax1Text.Text = "Other Tax 1:"
        Me.LblOtherTax1Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(67, 187)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 18)
        Me.Label4.TabIndex = 293
        Me.Label4.Text = "Address Line 2:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax1
        '
        Me.LblOtherTax1.BackColor = System.Drawing.Color.White
        Me.LblOtherTax1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax1.Location = New System.Drawing.Point(501, 637)
        Me.LblOtherTax1.Name = "LblOtherTax1"
        Me.LblOtherTax1.Size = New System.Drawing.Size(117, 18)
        Me.LblOtherTax1.TabIndex = 363
        Me.LblOtherTax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPstText
        '
        Me.LblPstText.BackColor = System.Drawing.Color.Transparent
        Me.LblPstText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstText.Location = New System.Drawing.Point(360, 614)
        Me.LblPstText.Name = "LblPstText"
        Me.LblPstText.Size = New System.Drawing.Size(140, 18)
        Me.LblPstText.TabIndex = 362
        Me.LblPstText.Text = "PST:"
        Me.LblPstText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblInvoice
        '
        Me.LblInvoice.BackColor = System.Drawing.Color.White
        Me.LblInvoice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvoice.ForeColor = System.Drawing.Color.Red
        Me.LblInvoice.Location = New System.Drawing.Point(821, 232)
        Me.LblInvoice.Name = "LblInvoice"
        Me.LblInvoice.Size = New System.Drawing.Size(142, 18)
        Me.LblInvoice.TabIndex = 378
        Me.LblInvoice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPst
        '
        Me.LblPst.BackColor = System.Drawing.Color.White
        Me.LblPst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPst.ForeColor = System.Drawing.Color.Black
        Me.LblPst.Location = New System.Drawing.Point(501, 614)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(117, 18)
        Me.LblPst.TabIndex = 361
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(67, 210)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 18)
        Me.Label5.TabIndex = 294
        Me.Label5.Text = "City:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblGstText
        '
        Me.LblGstText.BackColor = System.Drawing.Color.Transparent
        Me.LblGstText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGstText.Location = New System.Drawing.Point(360, 592)
        Me.LblGstText.Name = "LblGstText"
        Me.LblGstText.Size = New System.Drawing.Size(140, 18)
        Me.LblGstText.TabIndex = 360
        Me.LblGstText.Text = "GST:"
        Me.LblGstText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(670, 232)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(150, 18)
        Me.Label33.TabIndex = 377
        Me.Label33.Text = "Invoice Number:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblGst
        '
        Me.LblGst.BackColor = System.Drawing.Color.White
        Me.LblGst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblGst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGst.ForeColor = System.Drawing.Color.Black
        Me.LblGst.Location = New System.Drawing.Point(501, 592)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(117, 18)
        Me.LblGst.TabIndex = 359
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(67, 232)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 18)
        Me.Label6.TabIndex = 295
        Me.Label6.Text = "Province / State:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(16, 696)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(155, 18)
        Me.Label30.TabIndex = 358
        Me.Label30.Text = "Sub-Total:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSubTot
        '
        Me.LblSubTot.BackColor = System.Drawing.Color.White
        Me.LblSubTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSubTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSubTot.ForeColor = System.Drawing.Color.Black
        Me.LblSubTot.Location = New System.Drawing.Point(171, 696)
        Me.LblSubTot.Name = "LblSubTot"
        Me.LblSubTot.Size = New System.Drawing.Size(143, 18)
        Me.LblSubTot.TabIndex = 357
        Me.LblSubTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(350, 232)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 18)
        Me.Label7.TabIndex = 289
        Me.Label7.Text = "Postal /Zip Code:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(73, 693)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(242, 0)
        Me.GroupBox4.TabIndex = 356
        Me.GroupBox4.TabStop = False
        '
        'LblMech
        '
        Me.LblMech.BackColor = System.Drawing.Color.White
        Me.LblMech.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMech.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMech.ForeColor = System.Drawing.Color.Black
        Me.LblMech.Location = New System.Drawing.Point(172, 526)
        Me.LblMech.Name = "LblMech"
        Me.LblMech.Size = New System.Drawing.Size(646, 18)
        Me.LblMech.TabIndex = 375
        Me.LblMech.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblMech.UseMnemonic = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(529, 121)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 18)
        Me.Label10.TabIndex = 298
        Me.Label10.Text = "Contact:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(67, 526)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(104, 18)
        Me.Label31.TabIndex = 374
        Me.Label31.Text = "Service Technician:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(16, 637)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(155, 18)
        Me.Label28.TabIndex = 353
        Me.Label28.Text = "Shop Supplies:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 105)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1185, 2)
        Me.GroupBox1.TabIndex = 299
        Me.GroupBox1.TabStop = False
        '
        'LblSupplies
        '
        Me.LblSupplies.BackColor = System.Drawing.Color.White
        Me.LblSupplies.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSupplies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSupplies.ForeColor = System.Drawing.Color.Black
        Me.LblSupplies.Location = New System.Drawing.Point(171, 637)
        Me.LblSupplies.Name = "LblSupplies"
        Me.LblSupplies.Size = New System.Drawing.Size(143, 18)
        Me.LblSupplies.TabIndex = 352
        Me.LblSupplies.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLabCap
        '
        Me.LblLabCap.BackColor = System.Drawing.Color.Transparent
        Me.LblLabCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLabCap.Location = New System.Drawing.Point(16, 614)
        Me.LblLabCap.Name = "LblLabCap"
        Me.LblLabCap.Size = New System.Drawing.Size(155, 18)
        Me.LblLabCap.TabIndex = 351
        Me.LblLabCap.Text = "Labour:"
        Me.LblLabCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(66, 555)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 18)
        Me.Label12.TabIndex = 300
        Me.Label12.Text = "Remarks:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLabour
        '
        Me.LblLabour.BackColor = System.Drawing.Color.White
        Me.LblLabour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLabour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLabour.ForeColor = System.Drawing.Color.Black
        Me.LblLabour.Location = New System.Drawing.Point(171, 614)
        Me.LblLabour.Name = "LblLabour"
        Me.LblLabour.Size = New System.Drawing.Size(143, 18)
        Me.LblLabour.TabIndex = 350
        Me.LblLabour.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPhoneCap
        '
        Me.LblPhoneCap.BackColor = System.Drawing.Color.Transparent
        Me.LblPhoneCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhoneCap.Location = New System.Drawing.Point(670, 142)
        Me.LblPhoneCap.Name = "LblPhoneCap"
        Me.LblPhoneCap.Size = New System.Drawing.Size(150, 18)
        Me.LblPhoneCap.TabIndex = 296
        Me.LblPhoneCap.Text = "Telephone #:"
        Me.LblPhoneCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 592)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(155, 18)
        Me.Label11.TabIndex = 349
        Me.Label11.Text = "Parts:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFaxCap
        '
        Me.LblFaxCap.BackColor = System.Drawing.Color.Transparent
        Me.LblFaxCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFaxCap.Location = New System.Drawing.Point(670, 187)
        Me.LblFaxCap.Name = "LblFaxCap"
        Me.LblFaxCap.Size = New System.Drawing.Size(150, 18)
        Me.LblFaxCap.TabIndex = 297
        Me.LblFaxCap.Text = "FAX #:"
        Me.LblFaxCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOrdDate
        '
        Me.LblOrdDate.BackColor = System.Drawing.Color.Silver
        Me.LblOrdDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOrdDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOrdDate.ForeColor = System.Drawing.Color.Navy
        Me.LblOrdDate.Location = New System.Drawing.Point(144, 71)
        Me.LblOrdDate.Name = "LblOrdDate"
        Me.LblOrdDate.Size = New System.Drawing.Size(288, 19)
        Me.LblOrdDate.TabIndex = 302
        Me.LblOrdDate.Text = "Work Order Date:"
        Me.LblOrdDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblParts
        '
        Me.LblParts.BackColor = System.Drawing.Color.White
        Me.LblParts.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblParts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblParts.ForeColor = System.Drawing.Color.Black
        Me.LblParts.Location = New System.Drawing.Point(171, 592)
        Me.LblParts.Name = "LblParts"
        Me.LblParts.Size = New System.Drawing.Size(143, 18)
        Me.LblParts.TabIndex = 320
        Me.LblParts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOrderNum
        '
        Me.LblOrderNum.BackColor = System.Drawing.Color.Silver
        Me.LblOrderNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOrderNum.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LblOrderNum.Font = New System.Drawing.Font("Times New Roman", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOrderNum.ForeColor = System.Drawing.Color.Navy
        Me.LblOrderNum.Location = New System.Drawing.Point(501, 67)
        Me.LblOrderNum.Name = "LblOrderNum"
        Me.LblOrderNum.Size = New System.Drawing.Size(164, 23)
        Me.LblOrderNum.TabIndex = 303
        Me.LblOrderNum.Text = "Order Number"
        Me.LblOrderNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblInvoiced
        '
        Me.LblInvoiced.BackColor = System.Drawing.Color.Silver
        Me.LblInvoiced.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvoiced.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvoiced.ForeColor = System.Drawing.Color.Red
        Me.LblInvoiced.Location = New System.Drawing.Point(1018, 121)
        Me.LblInvoiced.Name = "LblInvoiced"
        Me.LblInvoiced.Size = New System.Drawing.Size(124, 19)
        Me.LblInvoiced.TabIndex = 305
        Me.LblInvoiced.Text = "TO INVOICE"
        Me.LblInvoiced.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblTotal
        '
        Me.LblTotal.BackColor = System.Drawing.Color.PowderBlue
        Me.LblTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotal.ForeColor = System.Drawing.Color.Black
        Me.LblTotal.Location = New System.Drawing.Point(868, 614)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(150, 18)
        Me.LblTotal.TabIndex = 317
        Me.LblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCust_Id
        '
        Me.LblCust_Id.BackColor = System.Drawing.Color.White
        Me.LblCust_Id.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCust_Id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCust_Id.ForeColor = System.Drawing.Color.Black
        Me.LblCust_Id.Location = New System.Drawing.Point(172, 121)
        Me.LblCust_Id.Name = "LblCust_Id"
        Me.LblCust_Id.Size = New System.Drawing.Size(235, 18)
        Me.LblCust_Id.TabIndex = 306
        Me.LblCust_Id.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCust_Id.UseMnemonic = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(694, 614)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(173, 18)
        Me.Label9.TabIndex = 301
        Me.Label9.Text = "Work Order Total:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblContact
        '
        Me.LblContact.BackColor = System.Drawing.Color.White
        Me.LblContact.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblContact.ForeColor = System.Drawing.Color.Black
        Me.LblContact.Location = New System.Drawing.Point(637, 121)
        Me.LblContact.Name = "LblContact"
        Me.LblContact.Size = New System.Drawing.Size(334, 18)
        Me.LblContact.TabIndex = 307
        Me.LblContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblContact.UseMnemonic = False
        '
        'ChkChgPst
        '
        Me.ChkChgPst.BackColor = System.Drawing.Color.Transparent
        Me.ChkChgPst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkChgPst.Location = New System.Drawing.Point(900, 659)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(183, 19)
        Me.ChkChgPst.TabIndex = 288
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
        Me.LblCompany.Location = New System.Drawing.Point(172, 142)
        Me.LblCompany.Name = "LblCompany"
        Me.LblCompany.Size = New System.Drawing.Size(483, 18)
        Me.LblCompany.TabIndex = 308
        Me.LblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCompany.UseMnemonic = False
        '
        'LblAddr1
        '
        Me.LblAddr1.BackColor = System.Drawing.Color.White
        Me.LblAddr1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblAddr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAddr1.ForeColor = System.Drawing.Color.Black
        Me.LblAddr1.Location = New System.Drawing.Point(172, 164)
        Me.LblAddr1.Name = "LblAddr1"
        Me.LblAddr1.Size = New System.Drawing.Size(368, 18)
        Me.LblAddr1.TabIndex = 309
        Me.LblAddr1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblAddr1.UseMnemonic = False
        '
        'LblAddr2
        '
        Me.LblAddr2.BackColor = System.Drawing.Color.White
        Me.LblAddr2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblAddr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAddr2.ForeColor = System.Drawing.Color.Black
        Me.LblAddr2.Location = New System.Drawing.Point(172, 187)
        Me.LblAddr2.Name = "LblAddr2"
        Me.LblAddr2.Size = New System.Drawing.Size(368, 18)
        Me.LblAddr2.TabIndex = 310
        Me.LblAddr2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblAddr2.UseMnemonic = False
        '
        'LblCity
        '
        Me.LblCity.BackColor = System.Drawing.Color.White
        Me.LblCity.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCity.ForeColor = System.Drawing.Color.Black
        Me.LblCity.Location = New System.Drawing.Point(172, 210)
        Me.LblCity.Name = "LblCity"
        Me.LblCity.Size = New System.Drawing.Size(260, 18)
        Me.LblCity.TabIndex = 311
        Me.LblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCity.UseMnemonic = False
        '
        'LblProvince
        '
        Me.LblProvince.BackColor = System.Drawing.Color.White
        Me.LblProvince.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblProvince.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblProvince.ForeColor = System.Drawing.Color.Black
        Me.LblProvince.Location = New System.Drawing.Point(172, 232)
        Me.LblProvince.Name = "LblProvince"
        Me.LblProvince.Size = New System.Drawing.Size(52, 18)
        Me.LblProvince.TabIndex = 312
        Me.LblProvince.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPhone
        '
        Me.LblPhone.BackColor = System.Drawing.Color.White
        Me.LblPhone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhone.ForeColor = System.Drawing.Color.Black
        Me.LblPhone.Location = New System.Drawing.Point(821, 142)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(125, 18)
        Me.LblPhone.TabIndex = 313
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblRemarks
        '
        Me.LblRemarks.BackColor = System.Drawing.Color.White
        Me.LblRemarks.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRemarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRemarks.ForeColor = System.Drawing.Color.Black
        Me.LblRemarks.Location = New System.Drawing.Point(171, 555)
        Me.LblRemarks.Name = "LblRemarks"
        Me.LblRemarks.Size = New System.Drawing.Size(751, 18)
        Me.LblRemarks.TabIndex = 314
        Me.LblRemarks.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblRemarks.UseMnemonic = False
        '
        'LblPostalCode
        '
        Me.LblPostalCode.BackColor = System.Drawing.Color.White
        Me.LblPostalCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPostalCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPostalCode.ForeColor = System.Drawing.Color.Black
        Me.LblPostalCode.Location = New System.Drawing.Point(481, 232)
        Me.LblPostalCode.Name = "LblPostalCode"
        Me.LblPostalCode.Size = New System.Drawing.Size(132, 18)
        Me.LblPostalCode.TabIndex = 315
        Me.LblPostalCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblFax
        '
        Me.LblFax.BackColor = System.Drawing.Color.White
        Me.LblFax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFax.ForeColor = System.Drawing.Color.Black
        Me.LblFax.Location = New System.Drawing.Point(821, 187)
        Me.LblFax.Name = "LblFax"
        Me.LblFax.Size = New System.Drawing.Size(125, 18)
        Me.LblFax.TabIndex = 316
        Me.LblFax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(670, 164)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(150, 18)
        Me.Label17.TabIndex = 321
        Me.Label17.Text = "Cellular #:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCellNo
        '
        Me.LblCellNo.BackColor = System.Drawing.Color.White
        Me.LblCellNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCellNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCellNo.ForeColor = System.Drawing.Color.Black
        Me.LblCellNo.Location = New System.Drawing.Point(821, 164)
        Me.LblCellNo.Name = "LblCellNo"
        Me.LblCellNo.Size = New System.Drawing.Size(125, 18)
        Me.LblCellNo.TabIndex = 322
        Me.LblCellNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(67, 277)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(104, 19)
        Me.Label18.TabIndex = 323
        Me.Label18.Text = "Plate No.:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPlateNo
        '
        Me.LblPlateNo.BackColor = System.Drawing.Color.White
        Me.LblPlateNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPlateNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPlateNo.ForeColor = System.Drawing.Color.Black
        Me.LblPlateNo.Location = New System.Drawing.Point(172, 277)
        Me.LblPlateNo.Name = "LblPlateNo"
        Me.LblPlateNo.Size = New System.Drawing.Size(151, 19)
        Me.LblPlateNo.TabIndex = 324
        Me.LblPlateNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblPlateNo.UseMnemonic = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(67, 299)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(104, 20)
        Me.Label16.TabIndex = 325
        Me.Label16.Text = "Unit No.:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblUnitNo
        '
        Me.LblUnitNo.BackColor = System.Drawing.Color.White
        Me.LblUnitNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblUnitNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUnitNo.ForeColor = System.Drawing.Color.Black
        Me.LblUnitNo.Location = New System.Drawing.Point(172, 299)
        Me.LblUnitNo.Name = "LblUnitNo"
        Me.LblUnitNo.Size = New System.Drawing.Size(151, 20)
        Me.LblUnitNo.TabIndex = 326
        Me.LblUnitNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblUnitNo.UseMnemonic = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(376, 367)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 18)
        Me.Label19.TabIndex = 327
        Me.Label19.Text = "MVI Decal No.:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDecal
        '
        Me.LblDecal.BackColor = System.Drawing.Color.White
        Me.LblDecal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDecal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDecal.ForeColor = System.Drawing.Color.Black
        Me.LblDecal.Location = New System.Drawing.Point(481, 367)
        Me.LblDecal.Name = "LblDecal"
        Me.LblDecal.Size = New System.Drawing.Size(151, 18)
        Me.LblDecal.TabIndex = 328
        Me.LblDecal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblMVDate
        '
        Me.LblMVDate.BackColor = System.Drawing.Color.White
        Me.LblMVDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMVDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMVDate.ForeColor = System.Drawing.Color.Black
        Me.LblMVDate.Location = New System.Drawing.Point(911, 370)
        Me.LblMVDate.Name = "LblMVDate"
        Me.LblMVDate.Size = New System.Drawing.Size(122, 18)
        Me.LblMVDate.TabIndex = 347
        Me.LblMVDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(376, 346)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(104, 18)
        Me.Label20.TabIndex = 329
        Me.Label20.Text = "Model Year:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(758, 370)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(152, 18)
        Me.Label27.TabIndex = 346
        Me.Label27.Text = "MVI Decal Expiry Date:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblYear
        '
        Me.LblYear.BackColor = System.Drawing.Color.White
        Me.LblYear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblYear.ForeColor = System.Drawing.Color.Black
        Me.LblYear.Location = New System.Drawing.Point(481, 346)
        Me.LblYear.Name = "LblYear"
        Me.LblYear.Size = New System.Drawing.Size(52, 18)
        Me.LblYear.TabIndex = 330
        Me.LblYear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPstNo
        '
        Me.LblPstNo.BackColor = System.Drawing.Color.White
        Me.LblPstNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPstNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstNo.ForeColor = System.Drawing.Color.Black
        Me.LblPstNo.Location = New System.Drawing.Point(821, 210)
        Me.LblPstNo.Name = "LblPstNo"
        Me.LblPstNo.Size = New System.Drawing.Size(142, 18)
        Me.LblPstNo.TabIndex = 345
        Me.LblPstNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(376, 277)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(104, 19)
        Me.Label21.TabIndex = 331
        Me.Label21.Text = "Make:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPstNoText
        '
        Me.LblPstNoText.BackColor = System.Drawing.Color.Transparent
        Me.LblPstNoText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstNoText.Location = New System.Drawing.Point(670, 210)
        Me.LblPstNoText.Name = "LblPstNoText"
        Me.LblPstNoText.Size = New System.Drawing.Size(150, 18)
        Me.LblPstNoText.TabIndex = 344
        Me.LblPstNoText.Text = "P.S.T #:"
        Me.LblPstNoText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblMake
        '
        Me.LblMake.BackColor = System.Drawing.Color.White
        Me.LblMake.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMake.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMake.ForeColor = System.Drawing.Color.Black
        Me.LblMake.Location = New System.Drawing.Point(481, 277)
        Me.LblMake.Name = "LblMake"
        Me.LblMake.Size = New System.Drawing.Size(258, 19)
        Me.LblMake.TabIndex = 332
        Me.LblMake.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblMake.UseMnemonic = False
        '
        'LblHours
        '
        Me.LblHours.BackColor = System.Drawing.Color.White
        Me.LblHours.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHours.ForeColor = System.Drawing.Color.Black
        Me.LblHours.Location = New System.Drawing.Point(887, 301)
        Me.LblHours.Name = "LblHours"
        Me.LblHours.Size = New System.Drawing.Size(101, 18)
        Me.LblHours.TabIndex = 343
        Me.LblHours.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(67, 322)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(104, 20)
        Me.Label22.TabIndex = 333
        Me.Label22.Text = "Vehicle ID:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(795, 301)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(91, 18)
        Me.Label26.TabIndex = 342
        Me.Label26.Text = "Hours:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblVeh_Id
        '
        Me.LblVeh_Id.BackColor = System.Drawing.Color.White
        Me.LblVeh_Id.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblVeh_Id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVeh_Id.ForeColor = System.Drawing.Color.Black
        Me.LblVeh_Id.Location = New System.Drawing.Point(172, 322)
        Me.LblVeh_Id.Name = "LblVeh_Id"
        Me.LblVeh_Id.Size = New System.Drawing.Size(227, 20)
        Me.LblVeh_Id.TabIndex = 334
        Me.LblVeh_Id.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblVeh_Id.UseMnemonic = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(67, 346)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(104, 18)
        Me.Label23.TabIndex = 335
        Me.Label23.Text = "Reg. No.:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblRegNo
        '
        Me.LblRegNo.BackColor = System.Drawing.Color.White
        Me.LblRegNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRegNo.ForeColor = System.Drawing.Color.Black
        Me.LblRegNo.Location = New System.Drawing.Point(172, 346)
        Me.LblRegNo.Name = "LblRegNo"
        Me.LblRegNo.Size = New System.Drawing.Size(176, 18)
        Me.LblRegNo.TabIndex = 336
        Me.LblRegNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblRegNo.UseMnemonic = False
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(67, 416)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(104, 18)
        Me.Label24.TabIndex = 337
        Me.Label24.Text = "P.O. #:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPoNum
        '
        Me.LblPoNum.BackColor = System.Drawing.Color.White
        Me.LblPoNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPoNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPoNum.ForeColor = System.Drawing.Color.Black
        Me.LblPoNum.Location = New System.Drawing.Point(172, 416)
        Me.LblPoNum.Name = "LblPoNum"
        Me.LblPoNum.Size = New System.Drawing.Size(176, 18)
        Me.LblPoNum.TabIndex = 338
        Me.LblPoNum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblPoNum.UseMnemonic = False
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(795, 277)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(91, 19)
        Me.Label25.TabIndex = 339
        Me.Label25.Text = "Mileage:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblMileage
        '
        Me.LblMileage.BackColor = System.Drawing.Color.White
        Me.LblMileage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMileage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMileage.ForeColor = System.Drawing.Color.Black
        Me.LblMileage.Location = New System.Drawing.Point(887, 277)
        Me.LblMileage.Name = "LblMileage"
        Me.LblMileage.Size = New System.Drawing.Size(101, 19)
        Me.LblMileage.TabIndex = 340
        Me.LblMileage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblKmMp
        '
        Me.LblKmMp.BackColor = System.Drawing.Color.White
        Me.LblKmMp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKmMp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblKmMp.ForeColor = System.Drawing.Color.Black
        Me.LblKmMp.Location = New System.Drawing.Point(997, 277)
        Me.LblKmMp.Name = "LblKmMp"
        Me.LblKmMp.Size = New System.Drawing.Size(40, 19)
        Me.LblKmMp.TabIndex = 341
        Me.LblKmMp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPickUpDate
        '
        Me.LblPickUpDate.BackColor = System.Drawing.Color.White
        Me.LblPickUpDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPickUpDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPickUpDate.ForeColor = System.Drawing.Color.Black
        Me.LblPickUpDate.Location = New System.Drawing.Point(911, 416)
        Me.LblPickUpDate.Name = "LblPickUpDate"
        Me.LblPickUpDate.Size = New System.Drawing.Size(183, 18)
        Me.LblPickUpDate.TabIndex = 404
        Me.LblPickUpDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(758, 416)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(152, 18)
        Me.Label14.TabIndex = 403
        Me.Label14.Text = "Pick-Up Date and Time:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCustRef
        '
        Me.LblCustRef.BackColor = System.Drawing.Color.White
        Me.LblCustRef.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCustRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustRef.ForeColor = System.Drawing.Color.Black
        Me.LblCustRef.Location = New System.Drawing.Point(911, 346)
        Me.LblCustRef.Name = "LblCustRef"
        Me.LblCustRef.Size = New System.Drawing.Size(176, 18)
        Me.LblCustRef.TabIndex = 413
        Me.LblCustRef.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(791, 346)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(119, 18)
        Me.Label44.TabIndex = 412
        Me.Label44.Text = "Customer Reference:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblChg
        '
        Me.LblChg.BackColor = System.Drawing.Color.Silver
        Me.LblChg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblChg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblChg.ForeColor = System.Drawing.Color.Navy
        Me.LblChg.Location = New System.Drawing.Point(727, 581)
        Me.LblChg.Name = "LblChg"
        Me.LblChg.Size = New System.Drawing.Size(370, 19)
        Me.LblChg.TabIndex = 414
        Me.LblChg.Text = "Updated by:"
        Me.LblChg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblGlCode
        '
        Me.LblGlCode.BackColor = System.Drawing.Color.White
        Me.LblGlCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblGlCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGlCode.ForeColor = System.Drawing.Color.Black
        Me.LblGlCode.Location = New System.Drawing.Point(911, 391)
        Me.LblGlCode.Name = "LblGlCode"
        Me.LblGlCode.Size = New System.Drawing.Size(122, 18)
        Me.LblGlCode.TabIndex = 416
        Me.LblGlCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(758, 392)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(152, 18)
        Me.Label29.TabIndex = 415
        Me.Label29.Text = "GL Code:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCostCenter
        '
        Me.LblCostCenter.BackColor = System.Drawing.Color.White
        Me.LblCostCenter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCostCenter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCostCenter.ForeColor = System.Drawing.Color.Black
        Me.LblCostCenter.Location = New System.Drawing.Point(911, 526)
        Me.LblCostCenter.Name = "LblCostCenter"
        Me.LblCostCenter.Size = New System.Drawing.Size(107, 18)
        Me.LblCostCenter.TabIndex = 422
        Me.LblCostCenter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(824, 526)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(86, 18)
        Me.Label45.TabIndex = 421
        Me.Label45.Text = "Cost Center:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(67, 498)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(104, 18)
        Me.Label47.TabIndex = 427
        Me.Label47.Text = "Ins. Sticker #:"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblInspection_No
        '
        Me.LblInspection_No.BackColor = System.Drawing.Color.White
        Me.LblInspection_No.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInspection_No.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInspection_No.ForeColor = System.Drawing.Color.Black
        Me.LblInspection_No.Location = New System.Drawing.Point(172, 498)
        Me.LblInspection_No.Name = "LblInspection_No"
        Me.LblInspection_No.Size = New System.Drawing.Size(176, 18)
        Me.LblInspection_No.TabIndex = 428
        Me.LblInspection_No.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblInspection_No.UseMnemonic = False
        '
        'LblInspection_date
        '
        Me.LblInspection_date.BackColor = System.Drawing.Color.White
        Me.LblInspection_date.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInspection_date.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInspection_date.ForeColor = System.Drawing.Color.Black
        Me.LblInspection_date.Location = New System.Drawing.Point(481, 498)
        Me.LblInspection_date.Name = "LblInspection_date"
        Me.LblInspection_date.Size = New System.Drawing.Size(151, 18)
        Me.LblInspection_date.TabIndex = 426
        Me.LblInspection_date.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(376, 498)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(104, 18)
        Me.Label46.TabIndex = 425
        Me.Label46.Text = "Inspection Date:"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblInsTo
        '
        Me.LblInsTo.BackColor = System.Drawing.Color.White
        Me.LblInsTo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInsTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInsTo.ForeColor = System.Drawing.Color.Black
        Me.LblInsTo.Location = New System.Drawing.Point(911, 475)
        Me.LblInsTo.Name = "LblInsTo"
        Me.LblInsTo.Size = New System.Drawing.Size(151, 18)
        Me.LblInsTo.TabIndex = 436
        Me.LblInsTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(806, 475)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(104, 18)
        Me.Label49.TabIndex = 435
        Me.Label49.Text = "Insured To Date:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(67, 475)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 18)
        Me.Label15.TabIndex = 433
        Me.Label15.Text = "Insurance Policy  #:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblIns_Policy
        '
        Me.LblIns_Policy.BackColor = System.Drawing.Color.White
        Me.LblIns_Policy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblIns_Policy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIns_Policy.ForeColor = System.Drawing.Color.Black
        Me.LblIns_Policy.Location = New System.Drawing.Point(172, 475)
        Me.LblIns_Policy.Name = "LblIns_Policy"
        Me.LblIns_Policy.Size = New System.Drawing.Size(151, 18)
        Me.LblIns_Policy.TabIndex = 434
        Me.LblIns_Policy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblIns_Policy.UseMnemonic = False
        '
        'LblIns_From
        '
        Me.LblIns_From.BackColor = System.Drawing.Color.White
        Me.LblIns_From.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblIns_From.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblIns_From.ForeColor = System.Drawing.Color.Black
        Me.LblIns_From.Location = New System.Drawing.Point(481, 475)
        Me.LblIns_From.Name = "LblIns_From"
        Me.LblIns_From.Size = New System.Drawing.Size(151, 18)
        Me.LblIns_From.TabIndex = 432
        Me.LblIns_From.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(376, 475)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(104, 18)
        Me.Label50.TabIndex = 431
        Me.Label50.Text = "Insured From Date:"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblAssignedUser
        '
        Me.LblAssignedUser.BackColor = System.Drawing.Color.White
        Me.LblAssignedUser.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblAssignedUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAssignedUser.ForeColor = System.Drawing.Color.Black
        Me.LblAssignedUser.Location = New System.Drawing.Point(966, 736)
        Me.LblAssignedUser.Name = "LblAssignedUser"
        Me.LblAssignedUser.Size = New System.Drawing.Size(176, 18)
        Me.LblAssignedUser.TabIndex = 438
        Me.LblAssignedUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(846, 736)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(119, 18)
        Me.Label32.TabIndex = 437
        Me.Label32.Text = "Work Order By:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax3Text
        '
        Me.LblOtherTax3Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax3Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3Text.Location = New System.Drawing.Point(352, 684)
        Me.LblOtherTax3Text.Name = "LblOtherTax3Text"
        Me.LblOtherTax3Text.Size = New System.Drawing.Size(148, 18)
        Me.LblOtherTax3Text.TabIndex = 440
        Me.LblOtherTax3Text.Text = "Other Tax 3:"
        Me.LblOtherTax3Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax3
        '
        Me.LblOtherTax3.BackColor = System.Drawing.Color.White
        Me.LblOtherTax3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax3.Location = New System.Drawing.Point(501, 684)
        Me.LblOtherTax3.Name = "LblOtherTax3"
        Me.LblOtherTax3.Size = New System.Drawing.Size(117, 18)
        Me.LblOtherTax3.TabIndex = 439
        Me.LblOtherTax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax4Text
        '
        Me.LblOtherTax4Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax4Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4Text.Location = New System.Drawing.Point(352, 707)
        Me.LblOtherTax4Text.Name = "LblOtherTax4Text"
        Me.LblOtherTax4Text.Size = New System.Drawing.Size(148, 18)
        Me.LblOtherTax4Text.TabIndex = 442
        Me.LblOtherTax4Text.Text = "Other Tax 4:"
        Me.LblOtherTax4Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax4
        '
        Me.LblOtherTax4.BackColor = System.Drawing.Color.White
        Me.LblOtherTax4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax4.Location = New System.Drawing.Point(501, 707)
        Me.LblOtherTax4.Name = "LblOtherTax4"
        Me.LblOtherTax4.Size = New System.Drawing.Size(117, 18)
        Me.LblOtherTax4.TabIndex = 441
        Me.LblOtherTax4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 660)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(155, 18)
        Me.Label8.TabIndex = 566
        Me.Label8.Text = "Environment Handling Levy:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLevy
        '
        Me.LblLevy.BackColor = System.Drawing.Color.White
        Me.LblLevy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLevy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLevy.ForeColor = System.Drawing.Color.Black
        Me.LblLevy.Location = New System.Drawing.Point(171, 660)
        Me.LblLevy.Name = "LblLevy"
        Me.LblLevy.Size = New System.Drawing.Size(143, 18)
        Me.LblLevy.TabIndex = 565
        Me.LblLevy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(376, 443)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(104, 20)
        Me.Label34.TabIndex = 567
        Me.Label34.Text = "Engine Type:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblEngineType
        '
        Me.LblEngineType.BackColor = System.Drawing.Color.White
        Me.LblEngineType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEngineType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEngineType.ForeColor = System.Drawing.Color.Black
        Me.LblEngineType.Location = New System.Drawing.Point(481, 443)
        Me.LblEngineType.Name = "LblEngineType"
        Me.LblEngineType.Size = New System.Drawing.Size(227, 20)
        Me.LblEngineType.TabIndex = 568
        Me.LblEngineType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblEngineType.UseMnemonic = False
        '
        'LblTransmissionType
        '
        Me.LblTransmissionType.BackColor = System.Drawing.Color.White
        Me.LblTransmissionType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTransmissionType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTransmissionType.ForeColor = System.Drawing.Color.Black
        Me.LblTransmissionType.Location = New System.Drawing.Point(911, 443)
        Me.LblTransmissionType.Name = "LblTransmissionType"
        Me.LblTransmissionType.Size = New System.Drawing.Size(183, 18)
        Me.LblTransmissionType.TabIndex = 570
        Me.LblTransmissionType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(758, 443)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(152, 18)
        Me.Label38.TabIndex = 569
        Me.Label38.Text = "Transmission Type:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblClaimNo
        '
        Me.LblClaimNo.BackColor = System.Drawing.Color.White
        Me.LblClaimNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblClaimNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblClaimNo.ForeColor = System.Drawing.Color.Black
        Me.LblClaimNo.Location = New System.Drawing.Point(911, 498)
        Me.LblClaimNo.Name = "LblClaimNo"
        Me.LblClaimNo.Size = New System.Drawing.Size(151, 18)
        Me.LblClaimNo.TabIndex = 586
        Me.LblClaimNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(797, 498)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(113, 18)
        Me.Label54.TabIndex = 585
        Me.Label54.Text = "Insurance Claim #:"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblUserWO
        '
        Me.LblUserWO.BackColor = System.Drawing.Color.White
        Me.LblUserWO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblUserWO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUserWO.ForeColor = System.Drawing.Color.Black
        Me.LblUserWO.Location = New System.Drawing.Point(171, 735)
        Me.LblUserWO.Name = "LblUserWO"
        Me.LblUserWO.Size = New System.Drawing.Size(142, 18)
        Me.LblUserWO.TabIndex = 588
        Me.LblUserWO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(20, 735)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(150, 18)
        Me.Label41.TabIndex = 587
        Me.Label41.Text = "Manual Work Order Number:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(1185, 764)
        Me.Controls.Add(Me.LblUserWO)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.LblClaimNo)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.LblTransmissionType)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.LblEngineType)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LblLevy)
        Me.Controls.Add(Me.LblOtherTax4Text)
        Me.Controls.Add(Me.LblOtherTax4)
        Me.Controls.Add(Me.LblOtherTax3Text)
        Me.Controls.Add(Me.LblOtherTax3)
        Me.Controls.Add(Me.LblAssignedUser)
        Me.Controls.Add(Me.Label32)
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
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.LblChg)
        Me.Controls.Add(Me.LblCustRef)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.LblPickUpDate)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.LblCustBal)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.LblConf)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.LblBodyStyle)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.LblEngineSerial)
        Me.Controls.Add(Me.LlEMail)
        Me.Controls.Add(Me.LblFleet)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.LblModel)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.LblSixId)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ChkSupYn)
        Me.Controls.Add(Me.ChkAcct)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblOtherTax2Text)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblOtherTax2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblOtherTax1Text)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblOtherTax1)
        Me.Controls.Add(Me.LblPstText)
        Me.Controls.Add(Me.LblInvoice)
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
        Me.Controls.Add(Me.LblMech)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblSupplies)
        Me.Controls.Add(Me.LblLabCap)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LblLabour)
        Me.Controls.Add(Me.LblPhoneCap)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LblFaxCap)
        Me.Controls.Add(Me.LblOrdDate)
        Me.Controls.Add(Me.LblParts)
        Me.Controls.Add(Me.LblOrderNum)
        Me.Controls.Add(Me.LblInvoiced)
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
        Me.Controls.Add(Me.MSWOMenu)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "FrmWO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Work Order"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MSWOMenu.ResumeLayout(False)
        Me.MSWOMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
