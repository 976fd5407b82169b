' Customer and truck lookup dialogs return their pick through the shared SysVar.iStrData field,
' which each method sets to a space first and reads only when the dialog returns OK. The dialog is
' then disposed. The constructor runs designer setup, then stores the invoice number and mode.
Imports C1.Win.C1Input
Partial Public Class InvHead
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal nInv As Long, ByVal cM As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Mode is normalized, so " edit " becomes "EDIT".
        cMode = cM.ToString.Trim.ToUpper
        nInvNo = nInv
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub LookCustId()
        SysVar.iStrData = " "
        Dim frmLook As New LookCust(Me.TxtCust_Id.Text.ToString, "CUSTID")
        If frmLook.ShowDialog = Windows.Forms.DialogResult.OK Then
            cOldCustCode = ""
            Me.TxtCust_Id.Text = SysVar.iStrData.ToString.Trim
        End If
        frmLook.Dispose()
    End Sub

    Private Sub LookCustPhone()
        SysVar.iStrData = " "
        Dim frmLook As New LookCust((TdbPhone.Value).ToString, "PHONE")
        If frmLook.ShowDialog = Windows.Forms.DialogResult.OK Then
            TdbPhone.Value = SysVar.iStrData.ToString.Trim
        End If
        frmLook.Dispose()
    End Sub
    Private Sub LookTruck(cW As String, cData As String)
        Dim cCust_Id As String
        Dim nTruck_Id As Long
        cCust_Id = TxtCust_Id.Text.ToString.Trim
        nTruck_Id = 0
        SysVar.iStrData = " "
        Dim frmLook As New LookTruck(cCust_Id.ToString, cW.ToString, cData.ToString, "TRUCKID")
        If frmLook.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Val reads the leading number, so "12A" gives 12 and text with no leading digits
            ' gives 0.
            nTruck_Id = CLng(Val(SysVar.iStrData.ToString))
        End If
        frmLook.Dispose()
        ' A zero or cancelled result leaves the truck details unchanged.
        If nTruck_Id > 0 Then
            UpdateTruckInfo(nTruck_Id)
        End If
    End Sub
End Class
