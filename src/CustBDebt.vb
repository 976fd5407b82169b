' For one customer, either marks every outstanding closed invoice as bad debt with an as-of date,
' or clears that flag and date. The two check boxes act as an opposite pair that also relabels the
' save button. Saving first loads the matching invoice numbers into a DataSet. It then finds,
' locks, edits, posts and unlocks each invoice through the shared invoice table, and finally
' recalculates the customer's credit limit.
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports VistaDB
Imports System.Data
Imports C1.Win.C1Input

Public Class CustBDebt
    ''' <summary>
    ''' Customer code passed to the constructor. The load handler needs it to look up the company
    ''' name, save pads it to 20 characters, and closing the form clears it.
    ''' </summary>
    Private cCustId As String

    ''' <summary>
    ''' Runs the parameterless constructor first so the controls exist before the customer code is
    ''' stored.
    ''' </summary>
    Friend Sub New(ByVal cCode As String)
        Me.New()

        cCustId = cCode.ToString
    End Sub
    Private Sub CustBDebt_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) _
        Handles Me.FormClosing

        cCustId = Nothing
        GC.Collect()
    End Sub
    Private Sub CustBDebt_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) _
        Handles MyBase.KeyDown

        ' Turns Enter into Tab so the user moves between fields. Suppressing the key press stops
        ' the Enter from also being handled as a normal key.
        If e.KeyCode = Keys.Enter Then             ' If "Enter"
            SendKeys.Send("{Tab}")                 ' Send a "Tab"
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub
    Private Sub CustBDebt_Load(ByVal sender As Object, ByVal e As EventArgs) _
        Handles MyBase.Load

        SysVar.iDispArList = True

        ToolTip.SetToolTip(ChkBadDebt, "Check to Mark all outstanding Invoices " & _
                                       "as Bad Debt")
        ToolTip.SetToolTip(ChkRemove, "Check to Remove all Outstanding Invoices " & _
                                      "marked as Bad Debt")

        ToolTip.SetToolTip(C1DAsOfBD, "Date to Mark Bad Debt on " & _
                                     "Invoices")

        ToolTip.SetToolTip(BtnSave, "Save and Exit")
        ToolTip.SetToolTip(BtnCancel, "Cancel and Exit")

        ' Starts in marking mode with today's date as the default as-of date.
        ChkBadDebt.Checked = True
        C1DAsOfBD.Value = Now.Date

        LblName.Text = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID",
                          cCustId.ToString, "COMPANY", "")

    End Sub
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles BtnCancel.Click

        ' Cancel and a finished save both close the dialog with No.
        DialogResult = DialogResult.No

    End Sub
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles BtnSave.Click

        Dim nCtr As Integer
        Dim nInvoice As Long

        If ChkBadDebt.Checked Then
            If MsgBox("Mark all Outstanding Invoices by Customer as Bad Debt?",
                       MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1,
                       "Mark as Bad Debt") = MsgBoxResult.No Then
                Exit Sub
            End If
            ' Only marking needs a date, because removal clears AsOfBd instead of setting it.
            If C1DAsOfBD.ValueIsDbNull Then
                MsgBox("Please Enter Date Invoices to be Marked as Bad Debt",
                        MsgBoxStyle.Critical,
                        "Mark Invoices as Bad Debt")
                Exit Sub
            End If
        Else
            If MsgBox("Remove all Bad Debt Invoices by Customer?",
                       MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1,
                       "Remove Bad Debt Invoices") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Cursor.Current = Cursors.WaitCursor

        ' Codes shorter than 20 characters after trimming go through SysFunc.FillInSpace with
        ' width 20. Longer codes are used as trimmed. The padded value is also what
        ' UpdateCreditLimit receives later.
        cCustId = cCustId.ToString.Trim
        If cCustId.ToString.Length < 20 Then
            cCustId = SysFunc.FillInSpace(cCustId.ToString, 20)
        End If

        Dim bOpen As Boolean = True
        Dim dsInvoice As New DataSet

        Dim cSelect As String = "SELECT CUST_ID, INVOICE, VOID, STATUS, " &
                                "BADDEBT FROM INVOICE WHERE CUST_ID = " &
                                SysFunc.PrepareStr(cCustId.ToString)

        ' Candidates are non-void invoices whose STATUS is 'DUE ' (with its trailing space) and
        ' whose INVSTAT is 'CLOSED'.
        cSelect = cSelect.ToString & " AND VOID = False" &
                                     " AND STATUS = 'DUE '" &
                                     " AND INVSTAT = 'CLOSED'"

        ' The BADDEBT clause keeps only invoices whose flag will actually change. The check-box
        ' handlers leave exactly one box checked, so exactly one of these two clauses is added.
        If ChkBadDebt.Checked Then
            cSelect = cSelect.ToString & " AND BADDEBT = False"
        End If
        If ChkRemove.Checked Then
            cSelect = cSelect.ToString & " AND BADDEBT = True"
        End If

        ' Repeats the query until Fill succeeds or the user cancels. Each failure shows its message
        ' and offers to run the same query again.
        While bOpen
            Try                                  ' done if open w/o excepton
                Using dtAdapter As New VistaDB.Provider.VistaDBDataAdapter
                    Using dtCommand As New VistaDB.Provider.VistaDBCommand _
                                             (cSelect.ToString, SysVar.TConn)
                        dtAdapter.SelectCommand = dtCommand
                        dtAdapter.Fill(dsInvoice, "INVOICE")
                        ' Reached only when Fill returns without an exception, which ends the
                        ' retry loop.
                        bOpen = False
                    End Using
                End Using

            Catch excp As Exception
                If MsgBox(excp.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Invoice " &
                       "Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    ' Cancelling here leaves without changing any invoice.
                    dsInvoice.Dispose()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
            End Try
        End While

        For nCtr = 0 To dsInvoice.Tables("INVOICE").Rows.Count - 1
            nInvoice = CLng(dsInvoice.Tables("INVOICE").Rows(nCtr)("INVOICE"))

            ' The DataSet supplies only invoice numbers. Each invoice is found again through the
            ' INVOICE_INVOICE index so the edit goes through the live table. Invoices that are not
            ' found or cannot be locked are skipped without any message.
            If SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False) Then

                If DBFOpen.LockRecord(SysVar.TInvoiceTable, "Invoice Record") Then
                    If ChkRemove.Checked Then
                        SysVar.TInvoiceTable.PutBoolean("BadDebt", False)
                        SysVar.TInvoiceTable.PutNull("AsOfBd")
                    Else
                        SysVar.TInvoiceTable.PutBoolean("BadDebt", True)
                        SysVar.TInvoiceTable.PutDateTime("AsOfBd", CDate(C1DAsOfBD.Value))
                    End If
                    ' Post writes the edited fields before the row lock taken by LockRecord is
                    ' released.
                    SysVar.TInvoiceTable.Post()
                    SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)
                End If

            End If

        Next nCtr

        dsInvoice.Dispose()                      ' Reclaims memory

        ' Recalculated once, after every invoice has been processed.
        SysFunc.UpdateCreditLimit(cCustId.ToString)

        If ChkBadDebt.Checked Then
            MsgBox("All Outstanding Invoices by Customer Marked as Bad Debt?",
                   MsgBoxStyle.Information + MsgBoxStyle.OkOnly,
                   "Mark as Bad Debt")
        Else
            MsgBox("Removed all Bad Debt Invoices by Customer?",
                   MsgBoxStyle.Information + MsgBoxStyle.OkOnly,
                   "Remove Bad Debt Invoices")
        End If
        Cursor.Current = Cursors.Default

        DialogResult = DialogResult.No

    End Sub
    ''' <summary>
    ''' Keeps the two boxes opposite. Unchecking this box checks ChkRemove, and ChkRemove's handler
    ''' then sets this box to False again. Setting Checked to its current value raises no event, so
    ''' the chain stops after one round trip.
    ''' </summary>
    Private Sub ChkBadDebt_CheckedChanged(ByVal sender As Object, _
                                          ByVal e As EventArgs) _
        Handles ChkBadDebt.CheckedChanged

        If Not ChkBadDebt.Checked Then
            ChkRemove.Checked = True
            BtnSave.Text = "&Remove Bad Debt"
        Else
            BtnSave.Text = "&Mark Bad Debt"
            ChkRemove.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Mirror of ChkBadDebt_CheckedChanged: the button label always names the action that save will
    ''' perform.
    ''' </summary>
    Private Sub ChkRemove_CheckedChanged(ByVal sender As Object, _
                                         ByVal e As EventArgs) _
        Handles ChkRemove.CheckedChanged

        If Not ChkRemove.Checked Then
            ChkBadDebt.Checked = True
            BtnSave.Text = "&Mark Bad Debt"
        Else
            ChkBadDebt.Checked = False
            BtnSave.Text = "&Remove Bad Debt"
        End If
    End Sub
End Class
