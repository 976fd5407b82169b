Partial Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    Friend WithEvents MSMainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents MnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuFileCreateNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFileOpenExisting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFileReIndex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuFileBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuWorkOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvoicing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuParts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPartsInventory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPartsPO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPartsReceiveInAdj As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReciepts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReceiptsApplyPayments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuReceiptsRevPayment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuTables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuTablesCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuTablesPartsInventory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuTablesLabourRates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuTablesVendor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuTablesPaymentType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPrintInvoice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsStatements As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsInvListClosed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsInvoiceListOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsAgedAr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsCashCustomerSalesOutstanding As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuReportsTablesList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsTableCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsTableLabour As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsTableVendor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuReportsParts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsPartsInventory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsPartsPurchasebyVendor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsPartsTransaction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsPartsReorderList As System.Windows.Forms.ToolStripMenuItem
#End Region

End Class
