Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuReportsPartsPOList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuReportsMisc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsMiscLetterHead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsMiscFaxCover As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPayables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPayablesInvoices As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPayablesPayments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuPayablesType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuPayablesReverse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuPayablesReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPayablesReportsOutstandingList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPayablesReportsOutDueList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPayablesReportListbyInvDate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPayablesReportsListbyAcctype As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPayablesReportsPaidList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuGlobal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuGlobalChangeCustCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuGlobalChangePartsCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuGlobalChangeLabourCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuGlobalChangeVendor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuGlobalChangeEmployeeCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuGlobalChangeMergeCust As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuGlobalChangeMergePart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEstimates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSystem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSystemUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSystemChangePassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuSystemSysDefaults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSystemEstimatesDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSystemWODefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSystemSalesTax As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSystemLogo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuSystemGridLayout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuSystemDataIntegrity As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuSystemLicense As System.Windows.Forms.ToolStripMenuItem

End Class
