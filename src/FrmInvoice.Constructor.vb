' Builds the form's controls first, then stores nInvSent in nStartInv.
Imports VB = Microsoft.VisualBasic
Partial Public Class FrmInvoice
    Inherits System.Windows.Forms.Form

    Public Sub New(nInvSent As Long)
        InitializeComponent()
        nStartInv = nInvSent
    End Sub
End Class
