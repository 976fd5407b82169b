Partial Class FrmInvoice
    Inherits System.Windows.Forms.Form

    Friend WithEvents MSInvMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents MnuInvFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvFindInvSch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvFindQuickSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvFindSearchByDetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuInvFindSearchByLabourCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvFindSearchByPartCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuInvFindSearchByWarranty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvEditInvoiceHeader As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvEditInvoicePartsDetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvEditInvoiceLabourDetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvEditInvoiceServiceCall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuInvEditShopSupplies As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvEditDiscount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuInvEditCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuInvEditTransferOneTimeCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvParts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvLabour As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvServiceCall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvPartPO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvPrevious As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvNotes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvNotesEnterEditNotes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvNotesDeleteNotes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvHours As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvSubLet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvViewInvoiceHeader As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvViewPartsDetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvViewLabourDetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvViewServiceCall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvViewInvoiceNotes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuInvViewWorkOrderDetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuInvViewCustomerInformation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator

End Class
