Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents MnuReportsMiscInspections As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuReportsInvoiceSalesDetailTaxes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuGlobalChangeCustLabourRates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator59 As ToolStripSeparator
    Friend WithEvents MnuReportsDecalCustomerTruckList As ToolStripMenuItem
    Friend WithEvents MnuSystemArchive As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator61 As ToolStripSeparator
    Friend WithEvents MnuReportsReceiptsCreditCardsList As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator60 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator62 As ToolStripSeparator
    Friend WithEvents MnuReportsPartsSalesPurchase As ToolStripMenuItem
    Friend WithEvents MnuSystemResetInventory As ToolStripMenuItem
    Friend WithEvents MnuReportsALLInvoiceList As ToolStripMenuItem
    Friend WithEvents MnuReportsEmailOutStandingList As ToolStripMenuItem
    Friend WithEvents MnuReportsBadDebt As ToolStripMenuItem
    Friend WithEvents MnuReportsBadDebtListbyCust As ToolStripMenuItem
    Friend WithEvents MnuReportsBadDebtListbyDate As ToolStripMenuItem
    Friend WithEvents MnuReportsPaidUnPaidList As ToolStripMenuItem
    Friend WithEvents MnuReportsCustomerReports As ToolStripMenuItem
    Friend WithEvents MnuReportsSalesSummary As ToolStripMenuItem
    Friend WithEvents MnuReportsOutInvoicebyCust As ToolStripMenuItem
    Friend WithEvents MnuReportsOutStandingbyCust As ToolStripMenuItem
    Friend WithEvents MnuReportsSalesRanking As ToolStripMenuItem
    Friend WithEvents MnuReportsSales As ToolStripMenuItem
    Friend WithEvents MnuPayablesPrintCheque As ToolStripMenuItem
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents StatBar As System.Windows.Forms.StatusBar
    Friend WithEvents StatBarPan1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatBarPan2 As System.Windows.Forms.StatusBarPanel

#End Region

End Class
