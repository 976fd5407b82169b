' Menu commands for the invoice form work from the invoice number shown in LblInvoice. Most
' handlers refresh the position with SetInvoicePosition, refuse void invoices, check ScrAccess,
' and open a modal child form that they dispose when it closes. Previous and Next run
' CheckPostInv, move the shared TInvoiceTable cursor and reload the display with LoadInvRec.
' Closing an invoice locks its row and then takes one of two paths. A zero total is marked PAID
' with no transaction. Otherwise one TRANS row is inserted from SQL text, the invoice is marked
' CLOSED and DUE, and the handler posts offsets through PostOffSetAccounts and updates the credit
' limit. Option Compare Text makes this file's string comparisons case-insensitive.
Option Compare Text
Partial Public Class FrmInvoice
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region
    Private Sub MnuInvEditTransferOneTimeCustomer_Click(sender As Object, e As EventArgs) Handles MnuInvEditTransferOneTimeCustomer.Click
        ' Edit commands in this file pass "W" to ScrAccess and view commands pass "WV". When
        ' ScrAccess returns False, the handler does nothing more.
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") Then
            ' The wait cursor covers the dialog's construction and is set back to the default only
            ' after the dialog is disposed.
            Cursor.Current = Cursors.WaitCursor
            Dim FrmC As New CashCust()
            FrmC.ShowDialog(Me)
            FrmC.Dispose()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuInvParts_Click(sender As Object, e As EventArgs) Handles MnuInvParts.Click
        ' This item reuses the edit handler with the same sender and arguments, so both menu items
        ' share one code path.
        MnuInvEditInvoicePartsDetail_Click(sender, e)
    End Sub

    Private Sub MnuInvLabour_Click(sender As Object, e As EventArgs) Handles MnuInvLabour.Click
        MnuInvEditInvoiceLabourDetail_Click(sender, e)
    End Sub

    Private Sub MnuInvServiceCall_Click(sender As Object, e As EventArgs) Handles MnuInvServiceCall.Click
        MnuInvEditInvoiceServiceCall_Click(sender, e)
    End Sub
    Private Sub MnuInvPartPOPurchaseOrders_Click(sender As Object, e As EventArgs) Handles MnuInvPartPOPurchaseOrders.Click
        ' Val reads the leading number in the label, so "1234" gives 1234 and blank or non-numeric
        ' text gives 0. The Double result is then converted to Int64.
        Dim Inv As Int64 = Val(LblInvoice.Text.ToString)
        ' The void test below reads LblVoid.Visible, so this repositioning call has to run before
        ' that test.
        SetInvoicePosition(Inv, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblVoid.Visible Then
            MsgBox("Void Invoice - No Detail or Transactions", MsgBoxStyle.Critical, "Invoice Parts Purchase Orders")
            Exit Sub
        Else
            ' There is no message here when access is refused; the handler simply ends.
            If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then
                Dim FrmPO = New POHeader(Inv, 0)
                FrmPO.ShowDialog(Me)
                FrmPO.Dispose()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub MnuInvPartPOViewPurchaseOrders_Click(sender As Object, e As EventArgs) Handles MnuInvPartPOViewPurchaseOrders.Click
        Dim Inv As Int64 = Val(LblInvoice.Text.ToString)
        ' Unlike the purchase-order entry above, this view has no void check; it only requires a
        ' positive invoice number.
        If Inv > 0 Then
            If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then
                Dim FrmPV = New FrmViewPO(Inv)
                FrmPV.ShowDialog(Me)
                FrmPV.Dispose()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub MnuInvPrevious_Click(sender As Object, e As EventArgs) Handles MnuInvPrevious.Click
        ' CheckPostInv runs before the cursor moves, so the record being left is dealt with while
        ' it is still current.
        CheckPostInv(False)
        ' The index is set from cIndex on every move, so Previous and Next follow that index's
        ' ordering.
        TInvoiceTable.ActiveIndex = cIndex.ToString
        TInvoiceTable.MoveBy(-1)
        ' Moving back from the first row lands before the start, and First returns the cursor to
        ' it. On the first invoice, Previous therefore stays put.
        If TInvoiceTable.StartOfTable Then
            TInvoiceTable.First()
        End If
        ' LoadInvRec refreshes the form from whatever row the cursor now sits on.
        LoadInvRec()
    End Sub

    Private Sub MnuInvNext_Click(sender As Object, e As EventArgs) Handles MnuInvNext.Click
        CheckPostInv(False)
        TInvoiceTable.ActiveIndex = cIndex.ToString
        TInvoiceTable.MoveBy(1)
        ' Stepping past the last row is undone by moving back one, so Next on the last invoice
        ' keeps it displayed.
        If TInvoiceTable.EndOfTable Then
            TInvoiceTable.MoveBy(-1)
        End If
        LoadInvRec()
    End Sub

    Private Sub MnuInvNotesEnterEditNotes_Click(sender As Object, e As EventArgs) Handles MnuInvNotesEnterEditNotes.Click
        ' InvNote opens in "EDIT" mode here; the view command passes "VIEW" for the same form.
        Dim Action As String = "EDIT"
        Dim Inv As Int64 = Val(LblInvoice.Text.ToString)
        SetInvoicePosition(Inv, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblVoid.Visible Then
            MsgBox("Void Invoice - No Detail", MsgBoxStyle.Critical, "Add/Edit Invoice Notes")
            Exit Sub
        Else
            If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") Then
                Dim FrmIN = New InvNote(Inv, Action)
                FrmIN.ShowDialog(Me)
                FrmIN.Dispose()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub MnuInvNotesDeleteNotes_Click(sender As Object, e As EventArgs) Handles MnuInvNotesDeleteNotes.Click
        Dim Inv As Int64 = Val(LblInvoice.Text.ToString)
        SetInvoicePosition(Inv, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblVoid.Visible Then
            MsgBox("Void Invoice - No Detail", MsgBoxStyle.Critical, "Delete Invoice Notes")
            Exit Sub
        Else
            If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") Then
                ' The handler continues only when INVNOTE has a record keyed by this invoice
                ' number. With no notes it ends silently.
                If CheckIfRecordExistsInt64("INVNOTE", "INVOICE", Inv) Then
                    ' Previewing the notes is optional and separate from the deletion question
                    ' that follows, so declining the preview still lets the user delete.
                    If MsgBox("View Invoice Notes before deleting?", MsgBoxStyle.YesNo, "Delete Notes Entered") = MsgBoxResult.Yes Then
                        Dim FrmIN = New InvNote(Inv, "VIEW")
                        FrmIN.ShowDialog(Me)
                        FrmIN.Dispose()
                    End If
                    If MsgBox("Delete Invoice Notes?", MsgBoxStyle.YesNo, "Delete Notes Entered") = MsgBoxResult.Yes Then
                        ' This removes the INVNOTE data keyed by this invoice number in INVOICE.
                        ' There is no undo once the confirmation is accepted.
                        DeleteInt64RecordFromTable("INVNOTE", "INVOICE", Inv)
                        MsgBox("Invoice Notes Deleted!", MsgBoxStyle.Information, "Delete Invoice Record")
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub MnuInvHours_Click(sender As Object, e As EventArgs) Handles MnuInvHours.Click
        ' The access check comes before the labels are read, and there is no void check or
        ' repositioning for hours.
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
            Dim Inv As Int64 = Val(LblInvoice.Text.ToString)
            ' The order number is trimmed and parsed with Val, so a blank order label passes 0 to
            ' EmpHours.
            Dim Ord As Int64 = Val(LblOrderNum.Text.ToString.Trim)
            Dim Frm = New EmpHours(Inv, 0, "EDIT", False, 0, " ", Ord)
            Frm.ShowDialog(Me)
            Frm.Dispose()
            Exit Sub
        End If
    End Sub

    Private Sub MnuInvSubLet_Click(sender As Object, e As EventArgs) Handles MnuInvSubLet.Click
        Dim Inv As Int64 = Val(LblInvoice.Text.ToString)
        ' Sublets need only a positive invoice number; there is no access or void check here.
        If Inv > 0 Then
            Dim Frm = New SubLet(Inv)
            Frm.ShowDialog(Me)
            Frm.Dispose()
            Exit Sub
        End If
    End Sub

    Private Sub MnuInvViewInvoiceHeader_Click(sender As Object, e As EventArgs) Handles MnuInvViewInvoiceHeader.Click
        Dim Inv As Int64 = Val(LblInvoice.Text.ToString)
        SetInvoicePosition(Inv, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        ' Here access is checked before the void test, the reverse of the other view handlers.
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
            If LblVoid.Visible Then
                MsgBox("Void Invoice - No Detail", MsgBoxStyle.Critical, "Invoice Header")
                Exit Sub
            Else
                If Inv > 0 Then
                    Dim FrmIH = New InvHead(Inv, "VIEW")
                    FrmIH.ShowDialog(Me)
                    FrmIH.Dispose()
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub MnuInvViewPartsDetail_Click(sender As Object, e As EventArgs) Handles MnuInvViewPartsDetail.Click
        Dim Inv As Int64 = Val(LblInvoice.Text.ToString)
        SetInvoicePosition(Inv, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblVoid.Visible Then
            MsgBox("Void Invoice - No Detail", MsgBoxStyle.Critical, "View Parts Detail")
            Exit Sub
        Else
            ' iRetOpen is a class-level flag. Nothing in this handler clears it, so the loop
            ' alternates the parts and labour views until code run from those forms sets it False.
            iRetOpen = True
            If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
                While iRetOpen
                    Dim FrmIP = New InvPart(Inv, "VIEW")
                    FrmIP.ShowDialog(Me)
                    FrmIP.Dispose()
                    ' The flag is tested again between the two forms, so clearing it while the
                    ' parts view is open skips the labour view and ends the loop.
                    If iRetOpen Then
                        Dim FrmIL = New InvLab(Inv, "VIEW")
                        FrmIL.ShowDialog(Me)
                        FrmIL.Dispose()
                    End If
                End While
                Exit Sub
            End If
        End If

    End Sub

    Private Sub MnuInvViewLabourDetail_Click(sender As Object, e As EventArgs) Handles MnuInvViewLabourDetail.Click
        Dim Inv As Int64 = Val(LblInvoice.Text.ToString)
        SetInvoicePosition(Inv, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblVoid.Visible Then
            MsgBox("Void Invoice - No Detail", MsgBoxStyle.Critical, cLabSpell.ToString + " Detail")
            Exit Sub
        Else
            ' This mirrors the parts view with labour shown first. The same class-level iRetOpen
            ' flag must be cleared elsewhere to leave the loop.
            iRetOpen = True
            If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
                ' Inv is re-read from the label after SetInvoicePosition, so the forms get
                ' whatever number the label shows now.
                Inv = Val(LblInvoice.Text.ToString)
                While iRetOpen
                    Dim FrmIL = New InvLab(Inv, "VIEW")
                    FrmIL.ShowDialog(Me)
                    FrmIL.Dispose()
                    If iRetOpen Then
                        Dim FrmIP = New InvPart(Inv, "VIEW")
                        FrmIP.ShowDialog(Me)
                        FrmIP.Dispose()
                    End If
                End While
            End If
        End If
    End Sub

    Private Sub MnuInvViewServiceCall_Click(sender As Object, e As EventArgs) Handles MnuInvViewServiceCall.Click
        Dim Inv As Int64 = Val(LblInvoice.Text.ToString)
        SetInvoicePosition(Inv, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblVoid.Visible Then
            MsgBox("Void Invoice - No Detail", MsgBoxStyle.Critical, cLabSpell.ToString + " Detail")
            Exit Sub
        Else
            If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
                ' The invoice number is re-read after the repositioning call, as in the labour
                ' view.
                Inv = Val(LblInvoice.Text.ToString)
                Dim FrmIS = New InvServiceCall(Inv, "VIEW")
                FrmIS.ShowDialog(Me)
                FrmIS.Dispose()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub MnuInvViewInvoiceNotes_Click(sender As Object, e As EventArgs) Handles MnuInvViewInvoiceNotes.Click
        Dim Inv As Int64 = Val(LblInvoice.Text.ToString)
        SetInvoicePosition(Inv, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        Dim Action As String = "VIEW"
        If LblVoid.Visible Then
            MsgBox("Void Invoice - No Detail", MsgBoxStyle.Critical, "Parts Detail")
            Exit Sub
        Else
            If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
                Inv = Val(LblInvoice.Text.ToString)
                Dim FrmIN = New InvNote(Inv, Action)
                FrmIN.ShowDialog(Me)
                FrmIN.Dispose()
                Exit Sub
            End If
        End If

    End Sub

    Private Sub MnuInvViewWorkOrderDetail_Click(sender As Object, e As EventArgs) Handles MnuInvViewWorkOrderDetail.Click
        ' The work order comes from LblOrderNum. A blank label gives 0 and no form opens.
        Dim REPAIRORDERNO As Int64 = Val(LblOrderNum.Text)
        Dim Action As String = "VIEW"
        If REPAIRORDERNO > 0 Then
            If ScrAccess(SysVar.WORKORDER_MAINTENANCE, "WV") Then
                Dim FrmWO As New WODet(REPAIRORDERNO, Action.ToString)
                FrmWO.ShowDialog(Me)
                FrmWO.Dispose()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub MnuInvViewCustomerInformation_Click(sender As Object, e As EventArgs) Handles MnuInvViewCustomerInformation.Click
        ' An empty customer id after trimming means no form is opened and no message is shown.
        Dim Cust As String = LblCust_Id.Text.ToString.Trim
        If Cust.ToString.Length > 0 Then
            If ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "WV") Then
                Dim FrmClose As New CustEdit(Cust.ToString, False, "VIEW")
                FrmClose.ShowDialog(Me)
                FrmClose.Dispose()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub MnuInvViewVehicleInvoiceHistory_Click(sender As Object, e As EventArgs) Handles MnuInvViewVehicleInvoiceHistory.Click
        Dim Inv As Int64 = Val(LblInvoice.Text.ToString)
        Dim FrmCI As CTInv
        If Inv > 0 Then
            ' Find moves the shared TInvoiceTable cursor to this invoice's row through the
            ' INVOICE_INVOICE index. TRUCKID is then read from that row.
            If TInvoiceTable.Find("INVOICE:" & Inv, "INVOICE_INVOICE", False, False) Then
                Dim Truck As Int64 = GetInt64Data(TInvoiceTable, "TRUCKID")
                ' A TRUCKID of 0 means no vehicle history form is shown. This handler has no
                ' access check.
                If Truck > 0 Then
                    FrmCI = New CTInv(Truck)
                    FrmCI.ShowDialog(Me)
                    FrmCI.Dispose()
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub MnuInvViewVehiceLeinHolders_Click(sender As Object, e As EventArgs) Handles MnuInvViewVehiceLeinHolders.Click
        Dim Cust As String = LblCust_Id.Text.ToString.Trim
        ' Lien holders are looked up by customer id. A blank id gets the on-account message
        ' instead of a form.
        If Cust.ToString.Length > 0 Then
            If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
                Dim FrmLien = New FrmLienCust(Cust.ToString)
                FrmLien.ShowDialog(Me)
                FrmLien.Dispose()
                Exit Sub
            End If
        Else
            MsgBox("Lien Holders for On-Account customers only.", MsgBoxStyle.Information, "Customer Vehicles Lien Holders")
            Exit Sub
        End If
    End Sub

    Private Sub MnuViewPartsOrdered_Click(sender As Object, e As EventArgs) Handles MnuViewPartsOrdered.Click
        Dim nInvNum As Int64 = Val(LblInvoice.Text.ToString)
        ' CheckPostInv runs before the search dialog, because choosing a result repositions the
        ' form.
        CheckPostInv(False)
        Dim FrmW As New SchInvWarranty(nInvNum)
        ' Only OK changes the displayed invoice, taking the chosen number from the shared
        ' iInvoiceNum. Cancel leaves the current invoice as it was.
        If FrmW.ShowDialog(Me) = DialogResult.OK Then
            nInvNum = iInvoiceNum
            SetInvoicePosition(nInvNum, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
        End If
        FrmW.Dispose()
    End Sub

    Private Sub MnuInvStatusCloseDisplayedInvoice_Click(sender As Object, e As EventArgs) Handles MnuInvStatusCloseDisplayedInvoice.Click
        'Close current Invoice. Create TRANS for invoice.
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") Then
            Dim Inv As Int64 = Val(LblInvoice.Text.ToString)
            SetInvoicePosition(Inv, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
            ' Both status checks compare label text, so a closed or void invoice is refused before
            ' any confirmation or lock.
            If LblPosted.Text.ToString.Trim.ToUpper = "CLOSED" Then
                MsgBox("Invoice Already Closed!", MsgBoxStyle.Critical, "Close Invoice")
                Exit Sub
            ElseIf LblVoid.Text.ToString.Trim.ToUpper = "VOID" Then
                MsgBox("VOID Invoice! Cannot Close or Use Void Invoice.", MsgBoxStyle.Critical, "Close Invoice")
                Exit Sub
            End If
            If MsgBox("Close (Post) Invoice?", MsgBoxStyle.YesNo, "Close Open (Post) Invoice") = MsgBoxResult.No Then
                Exit Sub
            End If
            ' The number is re-read after confirmation so that the Find below and the TRANS row
            ' use the label's current value.
            Inv = Val(LblInvoice.Text.ToString)
            Cursor.Current = Cursors.WaitCursor
            If TInvoiceTable.Find("INVOICE:" & Inv, "INVOICE_INVOICE", False, False) Then
                'Changed to Close (Post) Invoice with Zero money values
                'Zero values will not get posted to TRANS table
                Dim CustId As String = GetStrData(TInvoiceTable, "Cust_Id").ToString
                ' From here on, every exit path must call Unlock on the current row, or the
                ' invoice stays locked for other users.
                If Not LockRecord(TInvoiceTable, "Invoice Record") Then
                    Cursor.Current = Cursors.Default
                    MsgBox("Invoice Record locked by another user. Cannot Post", MsgBoxStyle.Critical, "Post Invoice")
                    Exit Sub
                End If
                Dim cSql As String
                ' A total of exactly 0 takes the no-transaction path. It writes no TRANS row and
                ' posts no offsets or credit limit update.
                If GetDoubleData(TInvoiceTable, "Total") = 0 Then
                    Cursor.Current = Cursors.Default
                    ' Yes marks the invoice CLOSED and PAID and reloads it. No only releases the
                    ' lock and leaves the invoice open.
                    If MsgBox("No Dollar value to Post.  Close Invoice?", MsgBoxStyle.YesNo, "Close Invoice") = MsgBoxResult.Yes Then
                        'Set call status to Closed
                        TInvoiceTable.PutString("InvStat", "CLOSED")
                        'Set PostFlag (status field) to PAID no Trans required
                        TInvoiceTable.PutString("Status", "PAID")
                        TInvoiceTable.PutString("UserId", iUserId.ToString.Trim)
                        TInvoiceTable.PutDateTime("ChgDate", Now)
                        TInvoiceTable.Post()
                        TInvoiceTable.Unlock(TInvoiceTable.CurrentRow.RowId)
                        LoadInvRec()
                    Else
                        TInvoiceTable.Unlock(TInvoiceTable.CurrentRow.RowId)
                    End If
                    Exit Sub
                End If
                Dim dPDate As DateTime
                ' dPDate saves the shared dPostDate. It is swapped for the invoice date while
                ' posting and put back on both the cancel path and the success path.
                dPDate = dPostDate
                If Not TInvoiceTable.Get("InvDate").IsNull Then
                    dPostDate = TInvoiceTable.Get("InvDate").Value
                End If
                ' The TRANSNO is reserved before the insert and reused by PostOffSetAccounts, so
                ' the offset entries carry the same transaction number.
                Dim nTr As Int64 = ReturnNextInt64Id("TRANS", "TRANSNO")
                Dim lPost As Boolean = True
                ' A null InvDate falls back to today for INVDATE, and in that case TRANSDATE uses
                ' the unchanged shared dPostDate.
                Dim InvDate As DateTime = Now
                If Not TInvoiceTable.Get("InvDate").IsNull Then
                    InvDate = TInvoiceTable.Get("InvDate").Value
                End If
                Dim cCommand As String
                Dim cFields As String
                Dim cValues As String
                cFields = "(TRANSNO, CUST_ID, TRANSTYPE, TRANSDATE, INVOICE, INVDATE, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, LEVY, SERVICECALL, TOTAL, PAYTYPE, CHEQNO, NOTES, DEDPAY, DEDUCTIBLE, REOPEN, CHGDATE, USERID)"
                ' Dates are written with an invariant-culture month-name format. The customer id
                ' is trimmed and upper-cased, then passed through PrepareStr before being placed
                ' in the text.
                cValues = "VALUES (" & nTr.ToString & "," & PrepareStr(CustId.Trim.ToUpper) & ", 'I', '" & dPostDate.Date.ToString("MMMM dd, yyyy", System.Globalization.CultureInfo.InvariantCulture) & "'," & Inv.ToString & ", '" & InvDate.Date.ToString("MMMM dd, yyyy", System.Globalization.CultureInfo.InvariantCulture) & "',"
                ' Tax amounts are read from the invoice row in the same order as the GST through
                ' OTHERTAX4 columns listed in cFields.
                cValues += GetDoubleData(TInvoiceTable, "Gst").ToString & "," & GetDoubleData(TInvoiceTable, "Pst").ToString & "," & GetDoubleData(TInvoiceTable, "OtherTax1").ToString & ", " & GetDoubleData(TInvoiceTable, "OtherTax2").ToString
                cValues += ", " & GetDoubleData(TInvoiceTable, "OtherTax3").ToString & ", " & GetDoubleData(TInvoiceTable, "OtherTax4").ToString
                cValues += ", " & GetDoubleData(TInvoiceTable, "Levy").ToString & ", " & GetDoubleData(TInvoiceTable, "ServiceCall").ToString
                ' CHGDATE is formatted from Now, so it carries the current date and time.
                ' PAYTYPE and CHEQNO are single blanks, DEDPAY and REOPEN
                ' are False, and DEDUCTIBLE is 0.
                cValues += ", " & GetDoubleData(TInvoiceTable, "Total").ToString & ",' ',' ','Invoice Posting', False, 0, False, '" & Now.ToString("MMMM dd, yyyy hh:mm tt", System.Globalization.CultureInfo.InvariantCulture) & "', " & PrepareStr(iUserId.ToString.Trim) & ")"
                ' The statement is built once and reused unchanged by every retry below.
                cSql = "INSERT INTO TRANS " + cFields.ToString.Trim + " " + cValues.ToString
                ' Each error is shown to the user, who may retry the same INSERT or cancel.
                ' Cancelling unlocks the invoice row and leaves it open.
                While lPost
                    ' A fresh adapter is created for each attempt and disposed in Finally, so
                    ' retries do not accumulate adapters.
                    Dim DS As New VistaDB.Provider.VistaDBDataAdapter
                    Try
                        DS.InsertCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, TConn)
                        DS.InsertCommand.ExecuteNonQuery()
                        ' Clearing lPost only after ExecuteNonQuery succeeds is what ends the
                        ' retry loop.
                        lPost = False
                    Catch Exp As Exception
                        ' Retry repeats the same INSERT. Cancel releases the lock, restores
                        ' dPostDate and leaves the invoice open with no TRANS row.
                        If MsgBox(Exp.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "A/R Transactions Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                            TInvoiceTable.Unlock(TInvoiceTable.CurrentRow.RowId)
                            dPostDate = dPDate
                            Cursor.Current = Cursors.Default
                            Exit Sub
                        End If
                    Finally
                        DS.Dispose()
                    End Try
                End While
                'Set call status to Closed
                TInvoiceTable.PutString("InvStat", "CLOSED")
                'Set PostFlag (status field) to DUE
                TInvoiceTable.PutString("Status", "DUE")
                'Set User Id and Date updated
                TInvoiceTable.PutString("UserId", iUserId.ToString.Trim)
                ' The status is set to DUE rather than PAID because a receivable TRANS row now
                ' exists for the total.
                TInvoiceTable.PutDateTime("ChgDate", Now)
                TInvoiceTable.Post()
                ' The invoice row is unlocked before the offsets are posted. PostOffSetAccounts
                ' still reads amounts from this current row.
                TInvoiceTable.Unlock(TInvoiceTable.CurrentRow.RowId)

                'Set Additional Invoice offset accounts
                CustId = GetStrData(TInvoiceTable, "Cust_Id").ToString
                ' lNeg True gives the offset entries signs opposite to the invoice amounts, except
                ' for the discount.
                PostOffSetAccounts(nTr, Inv, True)
                UpdateCreditLimit(CustId.ToString)
                dPostDate = dPDate
                ' True is passed here, as after the invoice search, so the form refreshes to show
                ' the now-closed invoice.
                SetInvoicePosition(Inv, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub
    ''' <summary>
    ''' This reads twelve amount columns from the current TInvoiceTable row and calls PostOffset for
    ''' each nonzero one, using the given transaction number and type "I". With lNeg True every
    ''' amount is negated except Discount, which keeps its sign; lNeg False reverses this. For
    ''' example, Parts 100 and Discount 10 with lNeg True post PARTS -100 and DISCOUNT 10. The table
    ''' must still be positioned on the invoice being posted.
    ''' </summary>
    Private Sub PostOffSetAccounts(nTr As Int64, nInvNum As Int64, lNeg As Boolean)
        Dim dVal As Double
        Dim cCust As String
        cCust = GetStrData(TInvoiceTable, "Cust_Id").ToString
        dVal = GetDoubleData(TInvoiceTable, "Parts")
        ' Zero amounts are skipped, so no zero-value offset entries are created.
        If dVal <> 0 Then
            PostOffset(cCust.ToString, nTr, nInvNum, IIf(lNeg, dVal * -1, dVal), "I", "PARTS")
        End If
        dVal = GetDoubleData(TInvoiceTable, "Labour")
        If dVal <> 0 Then
            PostOffset(cCust.ToString, nTr, nInvNum, IIf(lNeg, dVal * -1, dVal), "I", "LABOUR")
        End If
        dVal = GetDoubleData(TInvoiceTable, "Discount")
        If dVal <> 0 Then
            ' The discount's sign rule is the reverse of the other amounts: with lNeg True it is
            ' posted as stored.
            PostOffset(cCust.ToString, nTr, nInvNum, IIf(lNeg, dVal, dVal * -1), "I", "DISCOUNT")
        End If
        dVal = GetDoubleData(TInvoiceTable, "Supplies")
        If dVal <> 0 Then
            PostOffset(cCust.ToString, nTr, nInvNum, IIf(lNeg, dVal * -1, dVal), "I", "SUPPLIES")
        End If
        dVal = GetDoubleData(TInvoiceTable, "PST")
        If dVal <> 0 Then
            PostOffset(cCust.ToString, nTr, nInvNum, IIf(lNeg, dVal * -1, dVal), "I", "PST")
        End If
        dVal = GetDoubleData(TInvoiceTable, "GST")
        If dVal <> 0 Then
            PostOffset(cCust.ToString, nTr, nInvNum, IIf(lNeg, dVal * -1, dVal), "I", "GST")
        End If
        dVal = GetDoubleData(TInvoiceTable, "OtherTAX1")
        If dVal <> 0 Then
            ' The four other-tax columns post under the short codes OTAX1 through OTAX4, not under
            ' their column names.
            PostOffset(cCust.ToString, nTr, nInvNum, IIf(lNeg, dVal * -1, dVal), "I", "OTAX1")
        End If
        dVal = GetDoubleData(TInvoiceTable, "OtherTAX2")
        If dVal <> 0 Then
            PostOffset(cCust.ToString, nTr, nInvNum, IIf(lNeg, dVal * -1, dVal), "I", "OTAX2")
        End If
        dVal = GetDoubleData(TInvoiceTable, "OtherTAX3")
        If dVal <> 0 Then
            PostOffset(cCust.ToString, nTr, nInvNum, IIf(lNeg, dVal * -1, dVal), "I", "OTAX3")
        End If
        dVal = GetDoubleData(TInvoiceTable, "OtherTAX4")
        If dVal <> 0 Then
            PostOffset(cCust.ToString, nTr, nInvNum, IIf(lNeg, dVal * -1, dVal), "I", "OTAX4")
        End If
        dVal = GetDoubleData(TInvoiceTable, "Levy")
        If dVal <> 0 Then
            PostOffset(cCust.ToString, nTr, nInvNum, IIf(lNeg, dVal * -1, dVal), "I", "LEVY")
        End If
        dVal = GetDoubleData(TInvoiceTable, "ServiceCall")
        If dVal <> 0 Then
            ' The ServiceCall amount posts under the code SERVICE, the last of the twelve offset
            ' categories.
            PostOffset(cCust.ToString, nTr, nInvNum, IIf(lNeg, dVal * -1, dVal), "I", "SERVICE")
        End If
    End Sub

End Class
