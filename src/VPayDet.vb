' Shows the payment detail for one transaction in two grids. On load, one grid gets the TRANS rows
' for the stored transaction number, ordered by invoice, and the other gets that transaction's AR
' rows from FEES. Both queries use SysVar.TConn and nTransNo, so the number must be passed to the
' Friend constructor before Load runs.
Imports C1.Win.C1TrueDBGrid
Imports VistaDB.Provider

Public Class VPayDet
    ''' <summary>
    ''' Filters both queries. It is set only by the Friend constructor, stays 0 with the
    ''' parameterless one, and is reset to 0 on closing.
    ''' </summary>
    Private nTransNo As Long

    Public Sub New()
        MyBase.New
        Me.InitializeComponent()
    End Sub

    Friend Sub New(ByVal nTrans As Long)
        Me.New()
        Me.nTransNo = nTrans
    End Sub

    Private Sub OpenDatabases()
        Dim CheckDatabase As Boolean = True
        Dim ds As New DataSet
        ' Repeats the query after each error message until the fill succeeds or the user cancels,
        ' so the window does not show until the receipts load or the user gives up.
        Do While CheckDatabase = True
            Try
                Dim da As New VistaDBDataAdapter
                da.SelectCommand = New VistaDBCommand("SELECT * FROM TRANS WHERE TRANSNO = @TRANSNO ORDER BY INVOICE", SysVar.TConn)
                da.SelectCommand.Parameters.AddWithValue("@TRANSNO", nTransNo)
                da.Fill(ds, "TRANS")
                DbGPayDet.SetDataBinding(ds, "TRANS", True)
                ' The loop ends only after both the fill and the grid binding succeed.
                CheckDatabase = False
                da.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Receipts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    CheckDatabase = False
                End If
            End Try
        Loop
    End Sub

    Private Sub OpenFeesList()
        Dim CheckDatabase As Boolean = True
        Dim ds As New DataSet
        ' This uses the same retry-or-cancel loop as OpenDatabases. On Cancel the fees grid stays
        ' unbound, but the form still opens.
        Do While CheckDatabase = True
            Try
                Dim da As New VistaDBDataAdapter
                da.SelectCommand = New VistaDBCommand("SELECT * FROM FEES WHERE TRANSTYPE = 'AR' AND TRANSNO = @TRANSNO", SysVar.TConn)
                da.SelectCommand.Parameters.AddWithValue("@TRANSNO", nTransNo)
                da.Fill(ds, "FEES")
                DbGFees.SetDataBinding(ds, "FEES", True)
                CheckDatabase = False
                da.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Credit Card Processing Fees Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    CheckDatabase = False
                End If
            End Try
        Loop
    End Sub

    Private Sub VPayDet_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        nTransNo = 0
        GC.Collect()
    End Sub

    Private Sub VPayDet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit View Payments Detail screen")
        ' Receipts load before fees, and either one can pause for retry prompts before the form
        ' appears.
        Call OpenDatabases()
        Call OpenFeesList()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes a form shown modally and returns OK to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DbGPayDet_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGPayDet.FormatText
        ' Column 6 shows a one-based row number in place of its bound value. For example, row 0
        ' shows "1" and row 4 shows "5".
        If e.ColIndex = 6 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

    Private Sub DbGFees_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGFees.FormatText
        ' This gives the fees grid the same one-based numbering in column 6.
        If e.ColIndex = 6 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

End Class
