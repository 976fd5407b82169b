Imports C1.Win.C1TrueDBGrid
Imports VistaDB.Provider
Public Class ApVDet
    Private nTransNo As Long

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' nTrans picks which PAYDET rows load, matched against PAYTRANS.
    ''' </summary>
    Friend Sub New(ByVal nTrans As Long)
        Me.New()

        nTransNo = nTrans
    End Sub
    Private Sub OpenDatabases()
        Dim LbAgain As Boolean = True

        ' Repeats the query after each error message; the loop ends once Fill and binding
        ' both succeed or the user chooses Cancel.
        Do While LbAgain = True
            Dim cmdSelect As VistaDBCommand = Nothing
            Dim dataAdapt As New VistaDBDataAdapter
            Dim dSet As DataSet
            Try

                'Loads database to data grid
                cmdSelect = New VistaDBCommand("SELECT * FROM PAYDET WHERE PAYTRANS = " & nTransNo, SysVar.TConn)
                'assign command object to the data adapter
                dataAdapt.SelectCommand = cmdSelect
                'create an instance of the payment detail DataSet
                dSet = New DataSet
                dataAdapt.Fill(dSet, "PAYDET")
                'bind payment detail DataSet to C1TrueDBGrid DbGPayDet
                DbGPayDet.SetDataBinding(dSet, "PAYDET", True)


                LbAgain = False
            Catch ExceptionError As Exception
                If MsgBox(ExceptionError.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payable Invoice payment Database Connection - SQL Error") = MsgBoxResult.Cancel Then LbAgain = False
            Finally
                If cmdSelect IsNot Nothing Then cmdSelect.Dispose()
                dataAdapt.Dispose()
            End Try
        Loop
    End Sub
    Private Sub ApVDet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        nTransNo = Nothing
    End Sub
    Private Sub ApVDet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit View Payable Payments Detail screen")
        OpenDatabases()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes a modally shown form and returns OK.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub DbGPayDet_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGPayDet.FormatText
        ' Column 4 shows a 1-based row number in place of its stored value, e.g. grid row 0 shows
        ' "1".
        If e.ColIndex = 4 Then e.Value = CStr(e.Row + 1)
    End Sub
End Class
