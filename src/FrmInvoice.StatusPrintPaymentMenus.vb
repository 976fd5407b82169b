' Menu handlers on the invoice form that re-open, void or mark a posted invoice as bad debt, print
' it or related documents, and start payment or overdue-charge dialogs. Most handlers first read
' the invoice number from LblInvoice, call SetInvoicePosition with False and then test LblVoid and
' LblPosted to reject void or open invoices. They then position the shared SysVar.TInvoiceTable on
' the invoice with Find before reading, locking or writing it. After a change is saved or a dialog
' returns OK, SetInvoicePosition is called again with True. Option Compare Text makes every string
' "=" test here case-insensitive.
Option Compare Text

Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Provider

Imports C1.Win.FlexReport
Imports C1.Win.FlexReport.CustomFields

Partial Public Class FrmInvoice
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Re-opens a closed invoice only when no payment ("P") or overdue interest ("N") transaction
  ''' exists for it. Once the user confirms and the header row is locked, there are two outcomes. If
  ''' SysFunc.AllTransInCurrentPeriod is true, the amounts are saved to REOPEN, TRANS and OFFSET
  ''' rows are removed and the header is reset to OPEN. Otherwise the header is only unlocked and
  ''' nothing changes, with no message.
  ''' </summary>
  Private Sub MnuInvStatusReOpenClosedInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvStatusReOpenClosedInvoice.Click
    'Re-Open Closed Invoices. Leaves Invoice Transactions
    '   Space is also created on the REOPEN table for payments to be made after Invoice has been Re-Opened
    If Not SysFunc.ScrAccess(SysVar.INVOICE_REOPEN, "W") Then Exit Sub

    ' Val reads leading digits, so "123abc" gives 123, and text with no leading digits gives 0.
    Dim InvNo As Int64 = Val(LblInvoice.Text.ToString)
    Dim CustId As String

    ' The labels tested below are read after this call; the same call with True comes only after a
    ' change is saved.
    Call SetInvoicePosition(InvNo, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)

    ' Under Option Compare Text, "Open" or "open" also match here.
    If LblPosted.Text.ToString.Trim.ToUpper = "OPEN" Then
      MsgBox("Open Invoice!", MsgBoxStyle.Critical, "Re-Open CLOSED Invoice")
      Exit Sub
    End If
    If LblVoid.Text.ToString.Trim.ToUpper = "VOID" Then
      MsgBox("VOID Invoice! - Cannot change status of a Void Invoice.", MsgBoxStyle.Critical, "Re-Open CLOSED Invoice")
      Exit Sub
    End If

    Cursor.Current = Cursors.WaitCursor

    Dim ContinReopen As Boolean = True
    Dim OpenTrans As Boolean = True
    Dim TransDS As New DataSet
    ' InvNo is an Int64, so only digits are joined into the SQL text.
    Dim SqlStr As String = "SELECT INVOICE, TRANSTYPE FROM TRANS WHERE INVOICE = " & InvNo

    SqlStr = SqlStr.ToString & " ORDER BY INVOICE"
    ' The body runs once: success clears OpenTrans, and failure leaves the sub after disposing the
    ' DataSet and restoring the cursor.
    Do While OpenTrans = True
      Try
        Dim TransAdapter As New VistaDBDataAdapter With {.SelectCommand = New VistaDBCommand(SqlStr.ToString, SysVar.TConn)}
        TransAdapter.Fill(TransDS, "TRANS")
        OpenTrans = False
        TransAdapter.Dispose()
      Catch ex As Exception
        MsgBox(ex.Message, MsgBoxStyle.Critical, "A/R Transactions Database Connection - SQL Error")
        TransDS.Dispose()
        Cursor.Current = Cursors.Default
        Exit Sub
      End Try
    Loop

    Dim TransPTR As Integer
    ' Stops at the first "P" or "N" row. Any other transaction type, or no rows at all, leaves
    ' ContinReopen True.
    For TransPTR = 0 To TransDS.Tables("TRANS").Rows.Count - 1
      If TransDS.Tables("TRANS").Rows(TransPTR).Item("TRANSTYPE").ToString.Trim.ToUpper = "P" Then
        ContinReopen = False
        MsgBox("CANNOT Re-Open this Invoice. Payment Posted against invoice.", MsgBoxStyle.Critical, "Re-Open Invoice")
        Exit For
      ElseIf TransDS.Tables("TRANS").Rows(TransPTR).Item("TRANSTYPE").ToString.Trim.ToUpper = "N" Then
        MsgBox("CANNOT Re-Open this Invoice. Overdue Interest Posted against invoice.", MsgBoxStyle.Critical, "Re-Open Invoice")
        ContinReopen = False
        Exit For
      End If
    Next

    TransDS.Dispose()

    If Not ContinReopen Then
      Cursor.Current = Cursors.Default
      Exit Sub
    End If

    If MsgBox("Re-Open Closed Invoice?", MsgBoxStyle.YesNo, "Re-Open Posted Invoice") = MsgBoxResult.No Then
      Cursor.Current = Cursors.Default
      Exit Sub
    End If

    ' The result of Find is not checked; the lock and every write below act on whatever row Find
    ' leaves current.
    SysVar.TInvoiceTable.Find("INVOICE:" & InvNo, "INVOICE_INVOICE", False, False)
    If Not DBFOpen.LockRecord(SysVar.TInvoiceTable, "Invoice Header Record") Then
      Cursor.Current = Cursors.Default
      MsgBox("Invoice Record locked by another user. Cannot Re-Open", MsgBoxStyle.Critical, "Re-Open Closed Invoice")
      Exit Sub
    End If

    ' Read before the header is changed, so the same customer's credit limit can be updated after
    ' the post.
    CustId = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString

    ' When this is false the invoice stays closed and is only unlocked in the Else branch.
    If SysFunc.AllTransInCurrentPeriod(InvNo) Then
      ' A REOPEN record is written only when TRANS rows exist for the invoice, just before they
      ' are deleted below.
      If DBFOpen.CheckIfRecordExistsInt64("TRANS", "INVOICE", InvNo) Then
        Dim ReopenId As Int64 = SysFunc.ReturnNextInt64Id("REOPEN", "REOPENID")

        Dim REOPNTable As IVistaDBTable = DBFOpen.OpenOneFile("REOPEN")
        REOPNTable.Insert()

        REOPNTable.PutInt64("ReopenId", ReopenId)
        REOPNTable.PutInt64("Invoice", InvNo)
        REOPNTable.PutString("UserId", SysVar.iUserId.ToString.Trim.ToUpper)
        REOPNTable.PutDateTime("ChgDate", Now)

#Region "Credit Back TOTAL to Customer Credit"
        ' Copies the header's money fields and dates as they stood while closed. They go into the
        ' new REOPEN row before Debit, Credit and Amt_Paid are cleared further down.
        With New With {SysVar.TInvoiceTable} ' a Module is no With target; this holds its table
          REOPNTable.PutDouble("Parts", DBFOpen.GetDoubleData(.TInvoiceTable, "Parts"))
          REOPNTable.PutDouble("Labour", DBFOpen.GetDoubleData(.TInvoiceTable, "Labour"))
          REOPNTable.PutDouble("Discount", DBFOpen.GetDoubleData(.TInvoiceTable, "Discount"))

          REOPNTable.PutDouble("Supplies", DBFOpen.GetDoubleData(.TInvoiceTable, "Supplies"))
          REOPNTable.PutDouble("Interest", DBFOpen.GetDoubleData(.TInvoiceTable, "Interest"))

          REOPNTable.PutDouble("PST", DBFOpen.GetDoubleData(.TInvoiceTable, "PST"))
          REOPNTable.PutDouble("GST", DBFOpen.GetDoubleData(.TInvoiceTable, "GST"))
          REOPNTable.PutDouble("OtherTax1", DBFOpen.GetDoubleData(.TInvoiceTable, "OtherTax1"))
          REOPNTable.PutDouble("OtherTax2", DBFOpen.GetDoubleData(.TInvoiceTable, "OtherTax2"))
          REOPNTable.PutDouble("OtherTax3", DBFOpen.GetDoubleData(.TInvoiceTable, "OtherTax3"))
          REOPNTable.PutDouble("OtherTax4", DBFOpen.GetDoubleData(.TInvoiceTable, "OtherTax4"))

          REOPNTable.PutDouble("Levy", DBFOpen.GetDoubleData(.TInvoiceTable, "Levy"))
          REOPNTable.PutDouble("ServiceCall", DBFOpen.GetDoubleData(.TInvoiceTable, "ServiceCall"))

          REOPNTable.PutDouble("Total", DBFOpen.GetDoubleData(.TInvoiceTable, "Total"))
          ' A null InvDate leaves both InvDate and TransDate unset on the REOPEN row.
          If Not .TInvoiceTable.Get("InvDate").IsNull Then
            REOPNTable.PutDateTime("InvDate", CDate(.TInvoiceTable.Get("InvDate").Value))
            REOPNTable.PutDateTime("TransDate", CDate(.TInvoiceTable.Get("InvDate").Value))
          End If
        End With
#End Region

        ' The row is posted before its lock is released and the table closed; the REOPEN table is
        ' opened only for this one insert.
        REOPNTable.Post()
        REOPNTable.Unlock(REOPNTable.CurrentRow.RowId)
        REOPNTable.Close()
        REOPNTable.Dispose()
      End If

      'NOTE -   The HOURSUNA table is not reversed. Unused hours are lost.
      DBFOpen.DeleteInt64RecordFromTable("TRANS", "INVOICE", InvNo)
      ' Both transaction and offset rows for the invoice go, so the customer's ledger no longer
      ' carries it.
      DBFOpen.DeleteInt64RecordFromTable("OFFSET", "INVOICE", InvNo)

      SysVar.TInvoiceTable.PutDouble("Debit", 0)
      SysVar.TInvoiceTable.PutDouble("Credit", 0)
      SysVar.TInvoiceTable.PutDouble("Amt_Paid", 0)

      ' With the payment fields zeroed, the whole Total is owing again: a Total of 250.00 gives an
      ' OutStand of 250.00.
      SysVar.TInvoiceTable.PutDouble("OutStand", DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Total"))
      SysVar.TInvoiceTable.PutString("InvStat", "OPEN")

      SysVar.TInvoiceTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
      SysVar.TInvoiceTable.PutDateTime("ChgDate", Now)

      ' Posting before unlocking keeps the header locked until the OPEN status and amounts are
      ' saved.
      SysVar.TInvoiceTable.Post()
      SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)

      ' Called only after the header is posted and unlocked.
      SysFunc.UpdateCreditLimit(CustId.ToString)
    Else
      SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)
    End If

    Call SetInvoicePosition(InvNo, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
    Cursor.Current = Cursors.Default
  End Sub

  ''' <summary>
  ''' Opens the BadDebt dialog for a closed, non-void invoice that still has an amount outstanding.
  ''' If Find fails, the OutStand check is skipped and the dialog still opens. The access check
  ''' comes after the status checks, so a user without access sees the status messages but no
  ''' dialog.
  ''' </summary>
  Private Sub MnuInvStatusMarkRemoveInvoiseDisplayedAsBadDebt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvStatusMarkRemoveInvoiseDisplayedAsBadDebt.Click
    Dim InvNo As Int64 = Val(LblInvoice.Text.ToString)

    Call SetInvoicePosition(InvNo, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
    If LblVoid.Visible Then
      MsgBox("Void Invoice - No Detail", MsgBoxStyle.Critical, "Mark/Remove Invoice as Bad Debt")
      Exit Sub
    End If

    If LblPosted.Text.ToString.Trim.ToUpper = "OPEN" Then
      MsgBox("OPEN Invoice. Close and Post Invoice before Invoice can be marked as Bad Debt", MsgBoxStyle.Critical, "Mark/Remove Invoice as Bad Debt")
      Exit Sub
    End If

    If SysVar.TInvoiceTable.Find("INVOICE:" & InvNo, "INVOICE_INVOICE", False, False) Then
      ' An exact zero counts as paid; any non-zero OutStand, including a negative one, passes.
      If DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "OutStand") = 0 Then
        MsgBox("Paid Invoice. Cannot Mark Paid Invoice as Bad Debt", MsgBoxStyle.Information, "Mark/Remove Invoice as Bad Debt")
        Exit Sub
      End If
    End If

    If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") Then
      Dim BDInv As New BadDebt(InvNo)
      If BDInv.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then Call SetInvoicePosition(InvNo, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
      BDInv.Dispose()
    End If
  End Sub

  ''' <summary>
  ''' Voids a closed invoice. The invoice's rows are deleted from the note, interest, employee
  ''' hours, transaction, offset, labour and call tables. Parts issued on the invoice are returned
  ''' to PARTS, and the header is zeroed and flagged Void and CLOSED. The header stays locked from
  ''' LockRecord until the final Post, and each "No" answer releases it.
  ''' </summary>
  Private Sub MnuInvStatusVOIDInvoiceDisplayed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvStatusVOIDInvoiceDisplayed.Click
    'Void Posted Invoice

    Dim InvNo As Int64 = Val(LblInvoice.Text.ToString)
    Dim CustId As String

    Call SetInvoicePosition(InvNo, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
    If LblVoid.Visible Then
      MsgBox("Void Invoice - No Detail or Transactions", MsgBoxStyle.Critical, "VOID Invoice")
      Exit Sub
    End If

    If LblPosted.Text.ToString.Trim.ToUpper = "OPEN" Then
      MsgBox("OPEN Invoice. CANNOT Mark OPEN Invoice as VOID", MsgBoxStyle.Critical, "VOID Invoice")
      Exit Sub
    End If

    If Not SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") Then Exit Sub

    If Not SysVar.TInvoiceTable.Find("INVOICE:" & InvNo, "INVOICE_INVOICE", False, False) Then Exit Sub

    CustId = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString

    ' Only a "PAID" status blocks on TRANS rows; other statuses go on even when transactions
    ' exist, and those rows are deleted below.
    If DBFOpen.GetStrData(SysVar.TInvoiceTable, "Status").ToString.Trim = "PAID" Then
      If DBFOpen.CheckIfRecordExistsInt64("TRANS", "INVOICE", InvNo) Then
        MsgBox("Payment on file against this Invoice.  Reverse the Payment against this Invoice before Invoice can be marked as Void", MsgBoxStyle.Critical, "VOID Invoice")
        Exit Sub
      End If
    End If

    ' Locked before the two confirmations, so both "No" paths must unlock the row themselves.
    If Not DBFOpen.LockRecord(SysVar.TInvoiceTable, "Invoice Header Record") Then
      MsgBox("Invoice Record locked by another user. Cannot VOID Invoice", MsgBoxStyle.Critical, "VOID Invoice")
      Exit Sub
    End If

    If MsgBox("VOID Displayed Invoice?", MsgBoxStyle.YesNo, "VOID Invoice Displayed") = MsgBoxResult.No Then
      SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)
      Exit Sub
    End If

    If MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "VOID Invoice Displayed") = MsgBoxResult.No Then
      SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)
      Exit Sub
    End If

    Cursor.Current = Cursors.WaitCursor

    DBFOpen.DeleteInt64RecordFromTable("INVNOTE", "INVOICE", InvNo)
    DBFOpen.DeleteInt64RecordFromTable("INTEREST", "INVOICE", InvNo)
    DBFOpen.DeleteInt64RecordFromTable("EMPHOURS", "INVOICE", InvNo)

    DBFOpen.DeleteInt64RecordFromTable("TRANS", "INVOICE", InvNo)
    DBFOpen.DeleteInt64RecordFromTable("OFFSET", "INVOICE", InvNo)
    DBFOpen.DeleteInt64RecordFromTable("INVLAB", "INVOICE", InvNo)
    DBFOpen.DeleteInt64RecordFromTable("INVCALL", "INVOICE", InvNo)

    Dim FinishedWork As Boolean = True
    Dim PartNo As String
    Dim PartQty As Int64
    Dim PartQAvail As Int64
    Dim CoreQty As Int64

    Dim PartsTable As IVistaDBTable = DBFOpen.OpenOneFile("PARTS")

    ' The Find calls in the loop name this same index explicitly.
    SysVar.TInvPartTable.ActiveIndex = "INVPART_INVOICE"

    ' FinishedWork is never cleared. The loop ends only through Exit Do, when no INVPART row is
    ' left for the invoice or a row cannot be locked. Each pass deletes the row it found, so the
    ' next Find returns the next remaining part line.
    Do While FinishedWork
      'Start by returning all parts issued back to inventory and update Stock-take & core information where needed

      If Not SysVar.TInvPartTable.Find("INVOICE:" & InvNo, "INVPART_INVOICE", False, False) Then Exit Do

      ' If this lock fails the loop stops, and any part lines left are removed by the bulk delete
      ' after the loop without their quantities being returned.
      If DBFOpen.LockRecord(SysVar.TInvPartTable, "Invoice Parts Record") Then
        PartNo = DBFOpen.GetStrData(SysVar.TInvPartTable, "PartNo").ToString
        PartQty = DBFOpen.GetInt64Data(SysVar.TInvPartTable, "Qty")
        CoreQty = DBFOpen.GetInt64Data(SysVar.TInvPartTable, "CoreQty")
        ' PartNo, Qty and CoreQty are read before Delete, since the row is gone afterwards.
        SysVar.TInvPartTable.Delete()
        SysVar.TInvPartTable.Post()
        SysVar.TInvPartTable.Unlock(SysVar.TInvPartTable.CurrentRow.RowId)

        PartNo = PartNo.ToString.Trim
        ' Passed through SysFunc.FillInSpace with width 20 when shorter. This is the same call
        ' used on CustId before that handler's query, and it is applied before the PARTS_PARTNO
        ' lookup.
        If PartNo.ToString.Length < 20 Then PartNo = SysFunc.FillInSpace(PartNo.ToString, 20)

        If PartNo.ToString.Trim.Length > 0 Then
          If PartsTable.Find("PARTNO:" & SysFunc.PrepareStr(PartNo.ToString), "PARTS_PARTNO", False, False) Then
            ' The invoice part row is already deleted at this point. If the part is not found or
            ' cannot be locked, its quantity is not added back.
            If DBFOpen.LockRecord(PartsTable, "Parts Inventory Record") Then
              ' Stock comes back from "out" to on hand: Qty 5 and QtyOut 3 with an invoice Qty of
              ' 2 become Qty 7 and QtyOut 1.
              PartQAvail = DBFOpen.GetInt64Data(PartsTable, "Qty") + PartQty
              PartsTable.PutInt64("Qty", PartQAvail)
              PartQAvail = DBFOpen.GetInt64Data(PartsTable, "QtyOut") - PartQty
              PartsTable.PutInt64("QtyOut", PartQAvail)

              If Not DBFOpen.GetBooleanData(PartsTable, "COREPART") Then
                'Increase Stock-take
                'Part is not a core part - No Core amount to be returned
                PartsTable.Post()
                PartsTable.Unlock(PartsTable.CurrentRow.RowId)
              Else
                ' For core parts the invoice's CoreQty is also taken back: CoreQty 4 and CoreQtyIn
                ' 4 with a line CoreQty of 1 become 3 and 3.
                PartQAvail = DBFOpen.GetInt64Data(PartsTable, "CoreQty") - CoreQty
                PartsTable.PutInt64("CoreQty", PartQAvail)
                PartQAvail = DBFOpen.GetInt64Data(PartsTable, "CoreQtyIn") - CoreQty
                PartsTable.PutInt64("CoreQtyIn", PartQAvail)

                PartsTable.Post()
                PartsTable.Unlock(PartsTable.CurrentRow.RowId)
              End If
            End If
          End If
        End If
      Else
        Exit Do
      End If
    Loop

    PartsTable.Close()
    PartsTable.Dispose()

    ' Clears any INVPART rows the loop left behind.
    DBFOpen.DeleteInt64RecordFromTable("INVPART", "INVOICE", InvNo)

    ' The header row is still locked from before the confirmations. Only InvStat, Void and the
    ' money fields change here; Status is left as it was.
    SysVar.TInvoiceTable.PutString("InvStat", "CLOSED")
    SysVar.TInvoiceTable.PutBoolean("Void", True)

    SysVar.TInvoiceTable.PutDouble("Total", 0)
    SysVar.TInvoiceTable.PutDouble("Parts", 0)
    SysVar.TInvoiceTable.PutDouble("Labour", 0)
    SysVar.TInvoiceTable.PutDouble("Discount", 0)
    SysVar.TInvoiceTable.PutDouble("DispPer", 0)
    SysVar.TInvoiceTable.PutDouble("Gst", 0)
    SysVar.TInvoiceTable.PutDouble("Pst", 0)
    SysVar.TInvoiceTable.PutDouble("OtherTax1", 0)
    SysVar.TInvoiceTable.PutDouble("OtherTax2", 0)
    SysVar.TInvoiceTable.PutDouble("OtherTax3", 0)
    SysVar.TInvoiceTable.PutDouble("OtherTax4", 0)
    SysVar.TInvoiceTable.PutDouble("OutStand", 0)
    SysVar.TInvoiceTable.PutDouble("Levy", 0)
    SysVar.TInvoiceTable.PutDouble("ServiceCall", 0)

    SysVar.TInvoiceTable.PutDouble("SubTot", 0)
    SysVar.TInvoiceTable.PutDouble("Supplies", 0)
    SysVar.TInvoiceTable.PutDouble("Interest", 0)
    SysVar.TInvoiceTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
    SysVar.TInvoiceTable.PutDateTime("ChgDate", Now)

    SysVar.TInvoiceTable.Post()
    SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)

    ' Runs after the zeroed header is posted and unlocked.
    SysFunc.UpdateCreditLimit(CustId.ToString)

    Call SetInvoicePosition(InvNo, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
  End Sub

  ''' <summary>
  ''' Prints one invoice with "WV" access. An OPEN invoice is first passed to the close handler, and
  ''' printing goes ahead afterwards whatever that handler did.
  ''' </summary>
  Private Sub MnuInvPrintInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvPrintInvoice.Click
    If Not SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then Exit Sub

    Dim InvNo As Int64 = Val(LblInvoice.Text.ToString)

    Call SetInvoicePosition(InvNo, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)

    If LblVoid.Visible Then
      MsgBox("Void Invoice - No Detail", MsgBoxStyle.Critical, "Print Invoice")
      Exit Sub
    End If

    If LblPosted.Text.ToString.Trim.ToUpper = "OPEN" Then MnuInvStatusCloseDisplayedInvoice_Click(sender, e)

    Cursor.Current = Cursors.WaitCursor
    Dim ShowInvDS As New DataSet
    ' "ONE" mode gets an empty DataSet and the invoice number, the reverse of the "ALL" call in
    ' MnuInvPrintAllOutstanding_Click.
    Dim InvForm As New PrInvoice(InvNo, ShowInvDS, "ONE", " ")
    InvForm.ShowDialog(Me)
    InvForm.Dispose()
    ShowInvDS.Dispose()
    Cursor.Current = Cursors.Default
  End Sub

  ''' <summary>
  ''' Prints the work order linked to the invoice only when LblOrderNum holds a positive number.
  ''' </summary>
  Private Sub MnuInvPrintWorkOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvPrintWorkOrder.Click
    Dim OrderNo As Int64 = Val(LblOrderNum.Text.ToString)

    If OrderNo > 0 Then
      Dim WkForm As New PrWO(OrderNo, False)
      WkForm.ShowDialog(Me)
      WkForm.Dispose()
      Exit Sub
    End If
  End Sub

  ''' <summary>
  ''' Opens the envelope form for the displayed customer, but only when an invoice number greater
  ''' than zero is shown.
  ''' </summary>
  Private Sub MnuInvPrintAddressOnEnvelope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvPrintAddressOnEnvelope.Click
    Dim CustId As String = LblCust_Id.Text.ToString.Trim
    Dim InvOn As Int64 = Val(LblInvoice.Text.ToString)

    If InvOn > 0 Then
      Dim EnvForm As New FrmEnv(CustId.ToString, InvOn, "CUSTOMER")
      EnvForm.ShowDialog(Me)
      EnvForm.Dispose()
    End If
  End Sub

  ''' <summary>
  ''' Selects the customer's non-void invoices whose STATUS is 'DUE ', ordered by company and
  ''' invoice. It passes them to PrInvoice in "ALL" mode, or shows a message when none match.
  ''' </summary>
  Private Sub MnuInvPrintAllOutstanding_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvPrintAllOutstanding.Click
    Dim CustId As String = LblCust_Id.Text.ToString.Trim

    If CustId.ToString.Length <= 0 Then Exit Sub
    If Not SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then Exit Sub

    Cursor.Current = Cursors.WaitCursor

    Dim InvNo As Int64 = Val(LblInvoice.Text.ToString)

    ' Widened with SysFunc.FillInSpace to 20 before SysFunc.PrepareStr builds the literal for
    ' CUST_ID.
    CustId = SysFunc.FillInSpace(CustId.ToString, 20)

    Dim OutstandInvDS As New DataSet
    Dim SqlStr As String = "SELECT CUST_ID, INVOICE.INVOICE, INVDATE, COMPANY, VOID FROM INVOICE" & " WHERE VOID = False"


    SqlStr = SqlStr.ToString & " AND CUST_ID = " & SysFunc.PrepareStr(CustId.ToString)
    SqlStr = SqlStr.ToString & " AND STATUS = 'DUE '"

    SqlStr = SqlStr.ToString & "  ORDER BY COMPANY, INVOICE"


    Cursor.Current = Cursors.WaitCursor
    Try
      Dim TempAdapter As New VistaDBDataAdapter(SqlStr.ToString, SysVar.TConn)
      OutstandInvDS = New DataSet
      TempAdapter.Fill(OutstandInvDS, "INVOICE")
      TempAdapter.Dispose()
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
      OutstandInvDS.Dispose()
      Cursor.Current = Cursors.Default
      Exit Sub
    End Try
    Cursor.Current = Cursors.Default

    ' The "INVOICE" table exists here because Fill succeeded; a failed Fill left the sub in the
    ' Catch.
    If OutstandInvDS.Tables("INVOICE").Rows.Count = 0 Then
      MsgBox("No Outstanding Invoices found!", MsgBoxStyle.Information, "Print Outstanding Invoices for On-Account Customer")
    Else
      ' Invoice number 0 is passed because the rows to print come from the DataSet.
      Dim PrOutInv As New PrInvoice(0, OutstandInvDS, "ALL", " ")
      PrOutInv.ShowDialog(Me)
      PrOutInv.Dispose()
      Cursor.Current = Cursors.Default
    End If
    OutstandInvDS.Dispose()
  End Sub

  ''' <summary>
  ''' Opens the single-invoice payment dialog when the invoice is DUE and on account and the user
  ''' has A/R write access. Closed non-account invoices get an information message, and account
  ''' invoices that are not DUE are reported as paid.
  ''' </summary>
  Private Sub MnuInvPaymentOnAccountPaymentOnInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvPaymentOnAccountPaymentOnInvoice.Click
    Dim InvNo As Int64 = Val(LblInvoice.Text.ToString)

    Call SetInvoicePosition(InvNo, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
    If LblVoid.Visible Then
      MsgBox("Void Invoice - No Detail or Transactions", MsgBoxStyle.Critical, "Invoice Receipt")
      Exit Sub
    End If

    If LblPosted.Text.ToString.Trim.ToUpper = "OPEN" Then
      MsgBox("OPEN Invoice. Close and Post Invoice before Payment can be posted", MsgBoxStyle.Critical, "Invoice Payments")
      Exit Sub
    End If

    If SysVar.TInvoiceTable.Find("INVOICE:" & InvNo, "INVOICE_INVOICE", False, False) Then
      ' "And" evaluates both sides, so Acct is read even when Status is not DUE.
      If DBFOpen.GetStrData(SysVar.TInvoiceTable, "Status").ToString.Trim = "DUE" And DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "Acct") Then
        If SysFunc.ScrAccess(SysVar.AR_MAINTENANCE, "W") Then
          Dim PayForm As New OnePay(InvNo)
          If PayForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then Call SetInvoicePosition(InvNo, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
          PayForm.Dispose()
        End If
      ElseIf Not DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "Acct") Then
        MsgBox("This option if for Account Customers only", MsgBoxStyle.Information, "Payment on Invoice Displayed")
      Else
        MsgBox("Invoice Paid For", MsgBoxStyle.Critical, "Enter Invoice Receipts")
      End If
    End If
  End Sub

  ''' <summary>
  ''' Opens the customer receipts dialog for the displayed customer. Whatever the dialog returns,
  ''' the table is then repositioned on the displayed invoice and LoadInvRec reloads the form.
  ''' </summary>
  Private Sub MnuInvPaymentOnAccountReceipts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvPaymentOnAccountReceipts.Click
    Dim CustId As String = LblCust_Id.Text.ToString.Trim


    If CustId.ToString.Length <= 0 Then Exit Sub
    If Not SysFunc.ScrAccess(SysVar.AR_MAINTENANCE, "W") Then Exit Sub

    Cursor.Current = Cursors.WaitCursor

    Dim InvNo As Int64 = Val(LblInvoice.Text.ToString)


    Dim ShowCustPayDialog As New PayInv(CustId.ToString)
    ShowCustPayDialog.ShowDialog(Me)
    ShowCustPayDialog.Dispose()

    ' Repositions SysVar.TInvoiceTable on the displayed invoice before LoadInvRec reads it.
    SysVar.TInvoiceTable.Find("INVOICE:" & InvNo, "INVOICE_INVOICE", False, False)
    Call LoadInvRec()
  End Sub

  ''' <summary>
  ''' Opens the overdue-charge form for a closed account invoice: in "EDIT" mode when Status is DUE,
  ''' otherwise in "VIEW". The access check asks for "WV", so view-only users can still open it.
  ''' </summary>
  Private Sub MnuInvPaymentOnAccountOverdueChargesApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvPaymentOnAccountOverdueChargesApply.Click
    Dim InvNo As Int64 = Val(LblInvoice.Text.ToString)
    Dim EdnViewMode As String

    Call SetInvoicePosition(InvNo, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
    If LblVoid.Visible Then
      MsgBox("Void Invoice - No Detail or Transactions", MsgBoxStyle.Critical, "Invoice Overdue Charges")
      Exit Sub
    End If

    If LblPosted.Text.ToString.Trim.ToUpper = "OPEN" Then
      MsgBox("OPEN Invoice. Close and Post Invoice before Overdue Charges can be posted", MsgBoxStyle.Critical, "Invoice Overdue Charges")
      Exit Sub
    End If

    If SysVar.TInvoiceTable.Find("INVOICE:" & InvNo, "INVOICE_INVOICE", False, False) Then
      If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "Acct") Then
        If DBFOpen.GetStrData(SysVar.TInvoiceTable, "Status").ToString.Trim = "DUE" Then
          EdnViewMode = "EDIT"
        Else
          EdnViewMode = "VIEW"
        End If

        If SysFunc.ScrAccess(SysVar.AR_MAINTENANCE, "WV") Then
          'Create form to credit/debit Customer for overdue charges based on invoice
          Dim Overdue As New FrmInt(InvNo, EdnViewMode.ToString)
          If Overdue.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then Call SetInvoicePosition(InvNo, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
          Overdue.Dispose()
        End If

      Else
        MsgBox("This option if for Account Customers only", MsgBoxStyle.Information, "Invoice Overdue Charges")
      End If
    End If
  End Sub

  ''' <summary>
  ''' Opens the credit card form for the displayed customer with the invoice's OutStand amount, or 0
  ''' when the invoice is not found. CustId is passed untrimmed, unlike the other handlers here.
  ''' </summary>
  Private Sub MnuInvPaymentOnAccountCCForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvPaymentOnAccountCCForm.Click
    If Not SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") Then Exit Sub

    Dim CustId As String = LblCust_Id.Text.ToString
    Dim InvNo As Int64 = Val(LblInvoice.Text.ToString)
    Dim InvTotal As Double = 0
    If SysVar.TInvoiceTable.Find("INVOICE:" & InvNo, "INVOICE_INVOICE", False, False) Then InvTotal = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "OutStand")

    Dim RCCAF As New PrCCAF(CustId.ToString, InvTotal)
    RCCAF.ShowDialog(Me)
    RCCAF.Dispose()
  End Sub
End Class
