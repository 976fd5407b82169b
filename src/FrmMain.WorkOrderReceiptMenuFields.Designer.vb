Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents MnuDecalExpiryRange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator50 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuTablesPartsCategory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuTablesPOType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuGlobalChangePOType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsWOListToInvoice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator51 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuReceiptsOutstandingList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMenuCustBalance As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator52 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuTablesLabourCategory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuGlobalChangeLabourCat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuWorkOrderHeader As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator53 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuWorkOrderOpenWOList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPartsInActiveInventoryZero As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSystemAllInventoryToZero As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSystemInvoiceFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPartsPriceVendor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator54 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuGlobalTransferOneTimeCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsWOOpenList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsPartsInvoice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator55 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuPayablesReportsDetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSystemDocumentEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator56 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuReportsAppointments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsScheduleMaint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator57 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuPayablesReportsPaidListByPayType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator46 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuTablesWorkOrderRequets As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator58 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuPayablesPaymentsInvDate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsEmployee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsEmployeeHoursList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsEmployeeHoursCost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsReciepts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsRecieptsDetailList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsReceiptsSummaryList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsReceiptsDeposits As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsLeinVehicleLeinHolders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsLienInvoices As System.Windows.Forms.ToolStripMenuItem
End Class
