Partial Public Class DCInvDet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the invoice number and the cT string. Both are only stored here; nothing is read or
    ''' loaded in the constructor.
    ''' </summary>
    Public Sub New(ByVal nInv As Long, ByVal cT As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The fields are set only after InitializeComponent returns, so any event raised while the
        ' controls are being built sees nInvNum as 0 and cWhich as Nothing.
        nInvNum = nInv
        ' cT must not be Nothing, because calling ToString on a null reference throws
        ' NullReferenceException and the form is never shown.
        cWhich = cT.ToString
    End Sub
End Class
