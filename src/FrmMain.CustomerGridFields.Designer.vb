Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents MnuHelpFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSystemPartsDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuGlobalChangePartPrice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuPartsCategory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsPartsSalesList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSystemChequelayout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsPartsCategory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuReportsInvListClosedInvNum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsLein As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuSystemPostingPeriod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReceiptsDBCR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuReportsSalesSummaryTaxes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuTablesEmployee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReminder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator44 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuReportsInvLabCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DbGCust As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents C1SizerL As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ToolStripSeparator45 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuTablesGLCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuGlobalChangePartCat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsPartsLocation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsInvoiceListByGLCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsWorkOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsWorkOrderList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsWorkOrderDetailList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsDecal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsMVExpiry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsDecalInspection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsDecalExpiryFromVehicle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsQWOList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuTablesVehicleMake As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator48 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuTablesCellProvider As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuTablesTxtMessages As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator49 As System.Windows.Forms.ToolStripSeparator

End Class
