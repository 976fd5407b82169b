' Lists a customer's cash receipts from the CASH table, highest transaction number first, and lets
' the user view or reverse the highlighted one. A customer code can be typed or chosen with a
' lookup dialog on F5 or double-click, and validating it reloads the grid. View and Reverse both
' take the transaction number from column 6 of the highlighted row. Reversing locks the receipt,
' removes each TRANS detail line with its OFFSET rows and reposts that line's invoice, deletes
' matching FEES rows, then deletes the receipt and updates the customer's credit limit. dsCash is
' replaced by every load and disposed when the form closes.
Imports VistaDB.DDA
Imports VistaDB.Provider

Public Class Reverse

    ''' <summary>
    ''' Holds the data behind DbGCash; LoadData assigns a new DataSet on each successful query.
    ''' </summary>
    Private dsCash As DataSet

    Private Sub LookCustomer()
        ' The lookup dialog hands its choice back through SysVar.iStrData, so the field is reset
        ' before the dialog opens and is copied into the text box only when the dialog returns OK.
        SysVar.iStrData = " "

        Dim LookCust As New LookCust(Me.TxtSchCustCode.Text.ToString, "CUSTID")

        If LookCust.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.TxtSchCustCode.Text = SysVar.iStrData.ToString
        End If

        LookCust.Dispose()
    End Sub

    Private Sub LoadData()
        Dim VProcess As Boolean = True

        Cursor.Current = Cursors.WaitCursor

        Dim iCustCode As String = Me.TxtSchCustCode.Text.ToString.Trim.ToUpper

        ' A blank code becomes twenty Z characters, so the query still runs and the grid is
        ' rebound to rows for that key rather than keeping the previous customer's rows.
        If iCustCode.ToString.Trim.Length = 0 Then
            iCustCode = New String("Z"c, 20)
        End If

        ' FillInSpace with 20 is also applied by the Validating handler before its customer
        ' lookup, so both use the same form of the key.
        iCustCode = SysFunc.FillInSpace(iCustCode.ToString, 20)

        ' After each error message the query is run again. The loop ends after a successful fill
        ' or on Cancel.
        Do While VProcess
            Dim VistaDBDataAdapter As New VistaDBDataAdapter
            Try
                VistaDBDataAdapter.SelectCommand = New VistaDBCommand("SELECT * FROM CASH WHERE CUST_ID = @CustId" & _
                                                " ORDER BY TRANSNO DESC", _
                                                SysVar.TConn)
                VistaDBDataAdapter.SelectCommand.Parameters.AddWithValue("@CustId", iCustCode.ToString)

                dsCash = New DataSet
                VistaDBDataAdapter.Fill(dsCash, "CASH")
                ' The True argument keeps the grid's designed columns; the column 6 reads and the
                ' column 7 row numbers elsewhere in this form depend on that layout.
                Me.DbGCash.SetDataBinding(dsCash, "CASH", True)

                VProcess = False
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Receipts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    VProcess = False
                End If
            Finally
                ' A new adapter and command are made on each pass, so each retry disposes its own
                ' pair here.
                VistaDBDataAdapter.SelectCommand.Dispose() : VistaDBDataAdapter.Dispose()
            End Try
        Loop

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Reverse_FormClosing(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                Handles Me.FormClosing
        ' Only the DataSet from the latest load is still referenced here.
        If Not (dsCash Is Nothing) Then dsCash.Dispose()
        GC.Collect()
    End Sub

    Private Sub Reverse_KeyDown(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.KeyEventArgs) _
                           Handles Me.KeyDown
        ' Enter is turned into Tab to move to the next control, and the original key press is
        ' suppressed so the focused control never receives it.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub Reverse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                          Handles MyBase.Load

        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Reverse Payments screen")
        ToolTip.SetToolTip(Me.BtnView, "Detail List of Invoices Paid by Highlighted Payment")

        ToolTip.SetToolTip(Me.BtnReverse, "Reverse Highlighted Receipt - " & _
                                          "This will reverse payment on all Invoices Paid by this receipt")
        ToolTip.SetToolTip(Me.TxtSchCustCode, "Enter Customer Code or Press F5 or Double click to browse customer file. Customer Payment to Reverse")
        ' LoadData and the Validating handler also upper-case the code, so typed and pasted text
        ' end up the same.
        Me.TxtSchCustCode.CharacterCasing = CharacterCasing.Upper

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                          Handles BtnExit.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnReverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                             Handles BtnReverse.Click
        ' A Bookmark below zero means no row is highlighted, e.g. an empty grid, and nothing
        ' happens.
        If Me.DbGCash.Bookmark >= 0 Then
            If MsgBox("Are you Sure you want to reverse the highlighted payment?", _
                      MsgBoxStyle.YesNo, "Reverse Customer Payment") = MsgBoxResult.Yes Then

                Dim VistaDBTable As IVistaDBTable = DBFOpen.OpenOneFile("CASH")
                Dim VTtable As IVistaDBTable = DBFOpen.OpenOneFile("TRANS")

                Dim iCToCust As String
                ' Val reads the leading number from the cell text, e.g. "1234" gives 1234; text
                ' with no leading digits gives 0.
                Dim nTrans As Long = CLng(Val(Me.DbGCash(Me.DbGCash.Bookmark, 6).ToString))

                ' If no receipt has this number, nothing is changed and control goes straight to
                ' closing the tables.
                If VistaDBTable.Find("TRANSNO:" & nTrans.ToString, "CASH_TRANSNO", _
                                     False, False) Then
                    ' The customer is read now because the receipt row is deleted before the
                    ' credit limit is updated.
                    iCToCust = DBFOpen.GetStrData(VistaDBTable, "Cust_Id").ToString

                    ' This receipt lock is held for the whole reversal and is released on each
                    ' later way out; here nothing is locked yet, so no unlock is needed.
                    If Not DBFOpen.LockRecord(VistaDBTable, "A/R Receipts File") Then
                        MsgBox("Payments File locked by Another User. CANNOT Reverse until " & _
                               "lock released from the other user!", MsgBoxStyle.Critical, _
                               "Reverse Payment")
                        GoTo SkipAll
                    End If

                    Cursor.Current = Cursors.WaitCursor

                    ' The controls stay disabled while records are removed so the highlighted row
                    ' cannot change under the reversal.
                    Me.BtnReverse.Enabled = False
                    Me.BtnView.Enabled = False
                    Me.DbGCash.Enabled = False
                    Me.TxtSchCustCode.Enabled = False

                    Dim VProcess As Boolean = True

                    ' Each pass finds the next detail line for this transaction number and removes
                    ' it. The loop ends when no line is left, or at a line that cannot be locked,
                    ' which stops the reversal.
                    Do While VProcess
                        ' Each deleted line drops out of the index, so the same search finds the
                        ' next remaining line.
                        If Not VTtable.Find("TRANSNO:" & nTrans.ToString, "TRANS_TRANSNO", _
                                        False, False) Then
                            Exit Do
                        End If

                        If DBFOpen.LockRecord(VTtable, "A/R Transactions Detail File") Then
                            ' The invoice number is read before the delete, because that line's
                            ' invoice is reposted after the row is gone.
                            Dim ninv As Long = DBFOpen.GetInt64Data(VTtable, "Invoice")
                            VTtable.Delete()
                            VTtable.Post()
                            VTtable.Unlock(VTtable.CurrentRow.RowId)

                            ' Called once per detail line, each time with the same transaction
                            ' number.
                            DBFOpen.DeleteInt64RecordFromTable("OFFSET", "TRANSNO", nTrans)

                            Call SysFunc.PostInvoiceBalanceAmt(ninv, Now.Date, True)
                        Else
                            ' Lines already deleted stay deleted; only the receipt lock is
                            ' released so another user or a later attempt can continue.
                            VistaDBTable.Unlock(VistaDBTable.CurrentRow.RowId)
                            Cursor.Current = Cursors.Default
                            MsgBox("Payment Detail locked by Another User. CANNOT finish Reverse until " & _
                                   "lock released from the other user!", MsgBoxStyle.Critical, "Reverse Payment")
                            Me.BtnReverse.Enabled = True
                            Me.BtnView.Enabled = True
                            Me.DbGCash.Enabled = True
                            Me.TxtSchCustCode.Enabled = True
                            GoTo SkipAll
                        End If
                    Loop

                    ' Cancel on the fees delete stops as a locked line does: the payment stays,
                    ' and reversing it again finishes the job.
                    If Not DeleteFeesRec(nTrans) Then
                        VistaDBTable.Unlock(VistaDBTable.CurrentRow.RowId)
                        Cursor.Current = Cursors.Default
                        Me.BtnReverse.Enabled = True
                        Me.BtnView.Enabled = True
                        Me.DbGCash.Enabled = True
                        Me.TxtSchCustCode.Enabled = True
                        GoTo SkipAll
                    End If

                    ' The receipt goes last, after its detail lines and fees, so a stopped
                    ' reversal always leaves it in the list to run again.
                    VistaDBTable.Delete()
                    VistaDBTable.Post()
                    VistaDBTable.Unlock(VistaDBTable.CurrentRow.RowId)

                    ' Uses the customer read before the receipt was deleted.
                    Call SysFunc.UpdateCreditLimit(iCToCust.ToString)

                    Cursor.Current = Cursors.Default

                    MsgBox("Payment Reversed", MsgBoxStyle.OkOnly, "Reverse Highlighted Payment")

                    Me.BtnReverse.Enabled = True
                    Me.BtnView.Enabled = True
                    Me.DbGCash.Enabled = True
                    Me.TxtSchCustCode.Enabled = True

                    ' Reloads the grid so the reversed receipt no longer shows.
                    Call LoadData()
                End If
' Every path after the two tables are opened ends here, so both are closed and disposed.
SkipAll:
                VTtable.Close()
                VistaDBTable.Close()
                VTtable.Dispose()
                VistaDBTable.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True once the delete statement runs, even if no rows match, and False only when the
    ''' user chooses Cancel after an error; Retry runs it again.
    ''' </summary>
    Private Function DeleteFeesRec(ByVal nTrans As Long) As Boolean
        Dim VProcess As Boolean = True
        ' nTrans is a Long, so the text holds only digits, e.g. 1234 gives "... AND TRANSNO =
        ' 1234".
        Dim sqlStmt As String = "DELETE FROM FEES WHERE TRANSTYPE = 'AR' AND TRANSNO = " & CStr(nTrans)

        Do While VProcess
            Dim VistaDBDataAdapter As New VistaDBDataAdapter
            Try
                ' The adapter is used only to hold the command, which is executed directly rather
                ' than through an update.
                VistaDBDataAdapter.DeleteCommand = New VistaDBCommand(sqlStmt.ToString, SysVar.TConn)
                VistaDBDataAdapter.DeleteCommand.ExecuteNonQuery()
                VProcess = False
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Credit Card Processing Fees Database Connection - " & _
                       "SQL Error") = MsgBoxResult.Cancel Then
                    ' Returning from inside Try still runs the Finally block, so the command and
                    ' adapter are disposed on this path as well.
                    Return False
                End If
            Finally
                VistaDBDataAdapter.DeleteCommand.Dispose() : VistaDBDataAdapter.Dispose()
            End Try
        Loop
        Return True
    End Function

    Private Sub TxtSchCustCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
                                Handles TxtSchCustCode.DoubleClick
        Call LookCustomer()
    End Sub

    Private Sub TxtSchCustCode_KeyDown(ByVal sender As Object, _
          ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSchCustCode.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            Call LookCustomer()
        End If
    End Sub

    Private Sub TxtSchCustCode_Validating(ByVal sender As System.Object, _
                         ByVal e As System.ComponentModel.CancelEventArgs) _
                         Handles TxtSchCustCode.Validating

        ' e.Cancel is never set, so focus always leaves the box, and each branch below reloads the
        ' grid with whatever code was typed.
        Dim iCustCode As String = Me.TxtSchCustCode.Text.ToString.ToUpper.Trim

        ' Cleared first so an unknown or blank code shows no name left over from before.
        Me.LblCompany.ResetText()

        If iCustCode.ToString.Trim.Length > 0 Then
            iCustCode = SysFunc.FillInSpace(iCustCode.ToString, 20)
            Dim iCustName As String = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", _
                                                                  "CUST_ID", iCustCode.ToString, _
                                                                  "COMPANY", "").ToString.Trim

            ' An empty name is taken to mean the code was not found.
            If iCustName.ToString.Trim.Length > 0 Then
                Me.LblCompany.Text = iCustName.ToString.Trim
                Call LoadData()
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                Call LoadData()
            End If
        Else
            MsgBox("Blank Customer Code.", MsgBoxStyle.Critical, "Customer Code Validation")
            Call LoadData()
        End If
    End Sub

    Private Sub BtnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                       Handles BtnView.Click
        If Me.DbGCash.Bookmark >= 0 Then
            ' The number comes from column 6 of the highlighted row, as in the reverse handler,
            ' and is passed to the detail dialog, which is shown modally and disposed afterwards.
            Dim nTrans As Long = CLng(Val(Me.DbGCash(Me.DbGCash.Bookmark, 6).ToString))
            Dim VPayDet As New VPayDet(nTrans)
            VPayDet.ShowDialog(Me)
            VPayDet.Dispose()
        End If
    End Sub

    Private Sub DbGCash_FormatText(ByVal sender As System.Object, _
        ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGCash.FormatText

        ' Column 7 shows a 1-based row position instead of data, e.g. row 0 shows "1".
        If e.ColIndex = 7 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
End Class
