' Runs a data check that passes every invoice's number and date to SysFunc.PostInvoiceBalanceAmt,
' then every customer id to SysFunc.UpdateCreditLimit, showing a running count in LblMsg. When
' constructed with lGo True, Load runs the check at once behind a status form; otherwise the user
' starts it from the Check button after confirming. Both paths disable the two buttons while
' CheckPostingIntegrity runs. The check reads invoices through the shared connection SysVar.TConn
' and walks the shared cursor SysVar.TCustomerTable.
Option Compare Text

Public Class DataInteg
    ''' <summary>
    ''' Set once by the constructor and read only by Load.
    ''' </summary>
    Private ReadOnly lUp As Boolean
    Public Sub New(ByVal lGo As Boolean)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        lUp = lGo
    End Sub

    Private Sub DataInteg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim UpFrmstat As FrmStatus

        'ToolTips
        ToolTip.SetToolTip(Me.BtnCheck, "Check Invoice and A/R Data link and integrity")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Check Data Integrity Screen")

        Cursor.Current = Cursors.Default
        ' With lGo True the screen runs on open, then closes itself through Exit.
        If lUp = True Then
            UpFrmstat = New FrmStatus()
            UpFrmstat.Show("Checking Data Integrity.... Please wait.....")
            ' Repaints before the long check blocks the UI thread, so the status form and screen
            ' show while it runs.
            Me.Refresh()
            BtnExit.Enabled = False
            BtnCheck.Enabled = False
            If SysVar.iUserId.ToString.Trim = "ZZ" Then
            End If
            CheckPostingIntegrity()
            UpFrmstat.Dispose()
            BtnExit.Enabled = True
            BtnCheck.Enabled = True
            BtnExit_Click(sender, e)
        End If
    End Sub

    Private Sub BtnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCheck.Click
        If MsgBox("Check Data Integrity?", MsgBoxStyle.YesNo, "Data Integrity Check") = MsgBoxResult.Yes Then
            Me.Refresh()
            BtnExit.Enabled = False
            BtnCheck.Enabled = False

            ' With Option Compare Text this test also matches a lower-case id.
            If SysVar.iUserId.ToString.Trim = "ZZ" Then
                MsgBox("Do you want Update amounts from the postings file?", MsgBoxStyle.YesNo, "Update Invoice Amounts from Original Postings")
            End If
            CheckPostingIntegrity()

            BtnExit.Enabled = True
            BtnCheck.Enabled = True
        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub CheckPostingIntegrity()
        Dim iRecCount As Long = 0
        Dim lInvoiceNo As Long
        Dim i As Integer
        LblMsg.Text = "Records Checked: " & iRecCount
        ' The loops run on the UI thread, so Refresh is what makes each new count appear before
        ' the check ends.
        LblMsg.Refresh()

        Dim dsInvoice As New DataSet
        Dim lOpen As Boolean = True
        Dim strInv As String = "SELECT INVOICE, CUST_ID, INVDATE FROM INVOICE ORDER BY INVOICE"
        ' Repeats the fill after each error message until the invoice rows have loaded; Cancel
        ' leaves without checking anything.
        While lOpen = True
            Try
                ' Each attempt builds and disposes its own adapter and command, while a retry
                ' fills the same dataset.
                Using talAdapter As New VistaDB.Provider.VistaDBDataAdapter
                    Using talCommand As New VistaDB.Provider.VistaDBCommand(strInv.ToString, SysVar.TConn)
                        talAdapter.SelectCommand = talCommand
                        talAdapter.Fill(dsInvoice, "INVOICE")
                        lOpen = False
                    End Using
                End Using
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Transactions Table Connection - SQL Error") = MsgBoxResult.Cancel Then
                    dsInvoice.Dispose()
                    Exit Sub
                End If
            End Try
        End While
        ' Rows come in invoice-number order; an empty table goes straight to the customer pass.
        For i = 0 To dsInvoice.Tables("INVOICE").Rows.Count - 1
            iRecCount += 1
            lInvoiceNo = CType(dsInvoice.Tables("INVOICE").Rows(i)("INVOICE"), Long)
            LblMsg.Text = "Records Checked: " & iRecCount & "  " & lInvoiceNo
            LblMsg.Refresh()
            ' .Date drops the time of day, so an INVDATE stamped 14:30 is passed as midnight of
            ' that day.
            SysFunc.PostInvoiceBalanceAmt(lInvoiceNo, CType(dsInvoice.Tables("INVOICE").Rows(i)("INVDATE"), Date).Date, False)
        Next
        dsInvoice.Dispose()

        'UPDATE CREDITS PROCESSED
        Dim sCustomer As String
        ' The counter restarts, so from here the label counts customers rather than invoices.
        iRecCount = 0
        ' Rewinds the shared customer table; the loop leaves it at end of table for any later
        ' user.
        SysVar.TCustomerTable.First()
        While SysVar.TCustomerTable.EndOfTable = False
            iRecCount += 1
            sCustomer = DBFOpen.GetStrData(SysVar.TCustomerTable, "Cust_Id").ToString.Trim
            LblMsg.Text = "Records Checked: " & iRecCount & "  " & sCustomer.ToString
            LblMsg.Refresh()
            ' The trimmed id is displayed, then passed through SysFunc.FillInSpace with width 20
            ' before UpdateCreditLimit.
            sCustomer = SysFunc.FillInSpace(sCustomer.ToString, 20)
            SysFunc.UpdateCreditLimit(sCustomer.ToString)
            ' Without this advance EndOfTable would never turn True and the loop would not end.
            SysVar.TCustomerTable.Next()
        End While
        MsgBox("Done")
    End Sub
End Class
