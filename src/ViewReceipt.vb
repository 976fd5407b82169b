' Shows the transactions of one invoice in the DbGInvDet grid and, for the selected transaction,
' its 'AR' fee rows in DbGFees. The invoice number comes in through the Friend constructor; Load
' displays it and calls OpenDatabases, which fills the transaction grid and then calls
' OpenFeesList with column 5 of the current row. Changing rows reloads the fees, and the receipt
' button opens PrPayRec for a payment row. Both loaders query SysVar.TConn and retry after an
' error until the user cancels.
Option Compare Text
Imports C1.Win.C1TrueDBGrid
Imports VistaDB.Provider
Public Class ViewReceipt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays 0 if the parameterless constructor is used, because only the Friend constructor
    ''' assigns it.
    ''' </summary>
    Dim nInvNo As Long

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Friend Sub New(ByVal nInv As Long)
        Me.New()
        'Add any initialization after the InitializeComponent() call
        nInvNo = nInv
    End Sub


    Private Sub OpenDatabases()
        Dim TrnDS As New DataSet
        Dim VistaDBDataAdapter1 As VistaDBDataAdapter = Nothing
        Dim boolDBetry As Boolean = True

        ' The loop repeats the query after each error message and ends when a fill succeeds or
        ' the user cancels, which leaves the transaction list empty.
        While boolDBetry = True
            Try
                VistaDBDataAdapter1 = New VistaDBDataAdapter()
                VistaDBDataAdapter1.SelectCommand = New VistaDBCommand("SELECT * FROM TRANS WHERE INVOICE = @Invoice", SysVar.TConn)
                VistaDBDataAdapter1.SelectCommand.Parameters.AddWithValue("@Invoice", nInvNo)
                ' Fill adds rows to an existing table, so clearing first keeps a retry from
                ' building on rows left by an earlier attempt.
                TrnDS.Clear()
                VistaDBDataAdapter1.Fill(TrnDS, "TRANS")

                DbGInvDet.SetDataBinding(TrnDS, "TRANS", True)
                If TrnDS.Tables("TRANS").Rows.Count > 0 Then
                    ' Column 5 holds the transaction number, and Val reads only the leading
                    ' digits, so "12A" gives 12 and non-numeric text gives 0.
                    OpenFeesList(Val(DbGInvDet(DbGInvDet.Bookmark, 5).ToString)) 'opens the fees
                Else
                    ' With no transactions the fee grid is still bound, using transaction number
                    ' 0.
                    OpenFeesList(0)
                End If

                boolDBetry = False
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Receipts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    boolDBetry = False
                End If
            Finally
                ' A new adapter and command are made on each attempt, so both are disposed here
                ' whether or not the fill succeeded.
                If VistaDBDataAdapter1 IsNot Nothing Then VistaDBDataAdapter1.SelectCommand.Dispose() : VistaDBDataAdapter1.Dispose()
            End Try
        End While
    End Sub

    Private Sub OpenFeesList(ByVal nTrans As Long)
        Dim TrnFDS As New DataSet
        Dim VistaDBDataAdapter1 As VistaDBDataAdapter = Nothing
        Dim boolDBetry As Boolean = True

        While boolDBetry = True
            Try
                VistaDBDataAdapter1 = New VistaDBDataAdapter()
                ' The type is fixed to 'AR' and only the transaction number is passed as a
                ' parameter.
                VistaDBDataAdapter1.SelectCommand = New VistaDBCommand("SELECT * FROM FEES WHERE TRANSTYPE = " & "'AR'" & " AND TRANSNO = @TransNo", SysVar.TConn)
                VistaDBDataAdapter1.SelectCommand.Parameters.AddWithValue("@TransNo", nTrans)
                VistaDBDataAdapter1.Fill(TrnFDS, "FEES")

                DbGFees.SetDataBinding(TrnFDS, "FEES", True)

                boolDBetry = False
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Credit Card Processing Fees Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    boolDBetry = False
                End If
            Finally
                If VistaDBDataAdapter1 IsNot Nothing Then VistaDBDataAdapter1.SelectCommand.Dispose() : VistaDBDataAdapter1.Dispose()
            End Try
        End While
    End Sub

    Private Sub ViewReceipt_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        nInvNo = Nothing
        GC.Collect()
    End Sub

    Private Sub ViewReceipt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit View Receipts screen")
        ToolTip.SetToolTip(BtnReceipt, "Print Receipt - Must highlight payment line to print")
        LblInvoice.Text = nInvNo
        OpenDatabases()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' When the form is shown with ShowDialog, setting DialogResult closes it and returns No to
        ' the caller.
        Me.DialogResult = Windows.Forms.DialogResult.No

    End Sub

    Private Sub DbGInvDet_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGInvDet.FormatText
        ' Column 4 holds a one-letter type code that is shown as a padded label, and any other
        ' code is shown unchanged. Option Compare Text makes these comparisons case-insensitive.
        If e.ColIndex = 4 Then
            If e.Value = "I" Then e.Value = "INVOICE    "
            If e.Value = "P" Then e.Value = "PAYMENT    "
            If e.Value = "X" Then e.Value = "DEBIT NOTE "
            If e.Value = "Y" Then e.Value = "CREDIT NOTE"
            If e.Value = "N" Then e.Value = "INTEREST"
        End If
        ' Column 6 shows a 1-based line number in place of its stored value, so grid row 0
        ' displays as 1.
        If e.ColIndex = 6 Then
            e.Value = e.Row + 1
        End If
    End Sub

    Private Sub BtnReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReceipt.Click
        ' A negative Bookmark means no row is selected, so nothing happens.
        If DbGInvDet.Bookmark >= 0 Then
            Dim nType As String = DbGInvDet(DbGInvDet.Bookmark, 4).ToString
            ' Both the raw code and the label are accepted. Column 5 is then read as the payment
            ' number.
            If nType.ToString.Trim = "P" Or nType.ToString.Trim = "PAYMENT" Then
                Dim npayNo As Long = Val(DbGInvDet(DbGInvDet.Bookmark, 5).ToString)
                Dim newReceipt As New PrPayRec(npayNo)
                ' Both buttons stay disabled while the receipt dialog is open and are re-enabled
                ' once it has been disposed.
                BtnExit.Enabled = False
                BtnReceipt.Enabled = False
                newReceipt.ShowDialog(Me)
                newReceipt.Dispose()
                BtnExit.Enabled = True
                BtnReceipt.Enabled = True
            End If
        End If
    End Sub

    Private Sub DbGFees_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGFees.FormatText
        ' Gives the fee rows the same 1-based numbering as the transaction grid.
        If e.ColIndex = 6 Then
            e.Value = e.Row + 1
        End If
    End Sub

    Private Sub DbGInvDet_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGInvDet.RowColChange
        Dim nLastRow As Integer = e.LastRow
        Dim nCurRow As Integer = DbGInvDet.Row
        ' Without a current row, the fee grid is reloaded for transaction 0.
        If DbGInvDet.Bookmark < 0 Then OpenFeesList(0) : Exit Sub
        ' RowColChange also fires when only the column changes, so the fees are reloaded only when
        ' the row actually moves.
        If nCurRow = nLastRow Then
            Exit Sub
        End If
        OpenFeesList(Val(DbGInvDet(DbGInvDet.Bookmark, 5).ToString))

    End Sub
End Class
