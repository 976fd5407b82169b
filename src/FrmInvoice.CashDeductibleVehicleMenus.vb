' Handles the invoice form's payment, deductible, vehicle, appointment, text message, exit, credit
' card and toolbar actions. Most handlers read the invoice number from LblInvoice, position the
' shared SysVar.TInvoiceTable on that invoice with Find, check its header fields (Status, Acct,
' InsInv, TruckId) and the void/posted labels, check permission through SysFunc.ScrAccess, and
' then open a modal dialog. Reversing a cash payment is the one path that writes data here: it
' locks the invoice header, deletes the payment rows from TRANS together with their CASH, OFFSET
' and FEES rows, makes a second pass through OFFSET by SQL, and resets the header to unpaid.
' Option Compare Text makes the "=" string tests below case-insensitive.
Option Compare Text

Imports System.Drawing.Printing

Imports VistaDB.Provider
Imports VistaDB.DDA

Partial Public Class FrmInvoice
    Inherits System.Windows.Forms.Form

#Region "Menu Payment Option - Receipts"

    ''' <summary>
    ''' Takes a payment from a non-account (cash) customer. It is offered only for a closed,
    ''' non-void invoice whose header has Status "DUE" and Acct False.
    ''' </summary>
    Private Sub MnuInvPaymentCashCustomersPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvPaymentCashCustomersPayment.Click
        Dim nInv As Int64
        ' Val reads only leading numeric text, so an empty or non-numeric label gives 0 and "1042
        ' " gives 1042.
        nInv = CLng(Val(LblInvoice.Text.ToString))
        ' The last argument is False on this first call. It is passed as True only after a payment
        ' dialog returns OK.
        SetInvoicePosition(nInv, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblVoid.Visible = True Then
            MsgBox("Void Invoice - No Detail or Transactions", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Invoice Payment")
            Exit Sub
        End If
        If LblPosted.Text.ToString.Trim.ToUpper = "OPEN" Then
            MsgBox("OPEN Invoice. Close and Post Invoice before Payment can be posted", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Invoice Payments")
            Exit Sub
        End If
        ' If the header is not found, the handler ends without a message.
        If SysVar.TInvoiceTable.Find("INVOICE:" & nInv, "INVOICE_INVOICE", False, False) = True Then
            ' "And" evaluates both reads. Status is compared after Trim, so a stored "due " still
            ' counts as due.
            If DBFOpen.GetStrData(SysVar.TInvoiceTable, "Status").ToString.Trim = "DUE" And DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "Acct") = False Then
                If SysFunc.ScrAccess(SysVar.AR_MAINTENANCE, "W") = True Then
                    Dim AcctPay As New CashPay(nInv)
                    ' The position is refreshed only when CashPay reports OK. Cancelling leaves
                    ' the form as it was.
                    If AcctPay.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        SetInvoicePosition(nInv, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
                    End If
                    AcctPay.Dispose()
                End If
            ElseIf DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "Acct") = True Then
                MsgBox("This option if for Non-Account Customers only", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Payment on Invoice Displayed")
            Else
                MsgBox("Invoice Paid For", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Enter Invoice Receipts")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Undoes every payment ('P') transaction posted against a one-time customer's invoice and
    ''' returns the header to an unpaid state. Account customer reversals are sent elsewhere by the
    ''' message below.
    ''' </summary>
    Private Sub MnuInvPaymentCashCustomersReversePayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvPaymentCashCustomersReversePayment.Click
        ' The permission check comes first, so a user without write access gets no message or
        ' prompt.
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then Exit Sub
        Dim nInv As Int64
        nInv = CLng(Val(LblInvoice.Text.ToString))
        ' The header must exist for the Acct test to read it. A missing invoice exits silently.
        If SysVar.TInvoiceTable.Find("INVOICE:" & nInv, "INVOICE_INVOICE", False, False) = False Then Exit Sub
        If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "Acct") = True Then
            MsgBox("Account Customer.  Cannot Reverse Account Customer Invoice Payment. Use Reverse Payment under Receipts Menu.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Reverse One-Time Customer Invoice Payment")
            Exit Sub
        End If
        If LblPosted.Text.ToString.Trim.ToUpper = "OPEN" Then
            MsgBox("Open Invoice - No Payments Posted!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Reverse One-Time Customer Payment")
            Exit Sub
        End If
        If LblVoid.Text.ToString.Trim.ToUpper = "VOID" Then
            MsgBox("VOID Invoice! - Cannot reverse payment. No Details.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Reverse One-Time Customer Payment")
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The wait cursor is already showing while the confirmation is up, so each exit path
        ' resets it.
        If MsgBox("Reverse Invoice Payment?", MsgBoxStyle.YesNo, "Reverse Invoice Payment") = vbNo Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
        ' Repositions the shared invoice table on this header so the lock, the Put calls and the
        ' final Unlock all act on the same row.
        SysVar.TInvoiceTable.Find("INVOICE:" & nInv, "INVOICE_INVOICE", False, False)
        ' Holding the header lock for the whole reversal keeps other users from changing the
        ' invoice while its transactions are removed. Every exit below releases it.
        If DBFOpen.LockRecord(SysVar.TInvoiceTable, "Invoice Header Record") = False Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox("Invoice Record locked by another user. Cannot Reverse Payment", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Reverse One-Time Customer Invoice Payment")
            Exit Sub
        End If
        Dim TransContinue As Boolean = True
        Dim nTransNo As Int64
        ' Opens a separate TRANS table handle. The lock-failure branch and the normal end both
        ' close and dispose it.
        Dim TransTable As VistaDB.DDA.IVistaDBTable = DBFOpen.OpenOneFile("TRANS")
        TransTable.ActiveIndex = "TRANS_INVOICE"
        Do While TransContinue = True
            ' Each pass searches again from the index instead of stepping to the next row, because
            ' the row just deleted is gone. For invoice 1042 with payments 501 and 502, pass one
            ' removes 501, pass two removes 502, and pass three finds nothing and leaves the loop.
            If TransTable.Find("INVOICE:" & nInv & ";TRANSTYPE:" & "'P'", "TRANS_INVOICE", False, False) = False Then
                Exit Do
            End If
            If DBFOpen.LockRecord(TransTable, "A/R Transactions Record") = True Then
                ' The transaction number is read before the delete. The CASH, OFFSET and FEES
                ' cleanup below keys on it.
                nTransNo = DBFOpen.GetInt64Data(TransTable, "TransNo")
                TransTable.Delete()
                TransTable.Post()
                TransTable.Unlock(TransTable.CurrentRow.RowId)
                ' Removes the cash receipt and offset rows tied to this transaction number, then
                ' its AR fee rows.
                DBFOpen.DeleteInt64RecordFromTable("CASH", "TRANSNO", nTransNo)
                DBFOpen.DeleteInt64RecordFromTable("OFFSET", "TRANSNO", nTransNo)
                DeleteFeesRec(nTransNo)
            Else
                ' Another user holds this transaction. The handle and the header lock are released
                ' before reporting, and the header fields are not reset.
                TransTable.Close()
                TransTable.Dispose()
                SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                MsgBox("A/R Transactions Record locked by another user. Cannot Reverse Payment", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Reverse One-Time Customer Invoice Payment")
                Exit Sub
            End If
        Loop
        TransTable.Close()
        TransTable.Dispose()
        ' A second pass that starts from OFFSET rather than TRANS. It catches payment rows linked
        ' to the invoice in OFFSET that the TRANS index search did not reach.
        DoubleCheckDelete(nInv)
        ' Resets the header so it reads as unpaid: outstanding back to the full total, status
        ' "DUE" and paid amount zero. The cash payment menu tests exactly this status.
        SysVar.TInvoiceTable.PutDouble("Outstand", DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Total"))
        SysVar.TInvoiceTable.PutString("Status", "DUE")
        SysVar.TInvoiceTable.PutDouble("Amt_Paid", 0)
        SysVar.TInvoiceTable.PutNull("BdPaid")
        SysVar.TInvoiceTable.Post()
        ' The header is posted before it is unlocked, so the reset values are stored while the
        ' lock is still held.
        SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)
        ' Reloads the form from the updated record, so the labels show the new status and balance.
        LoadInvRec()
        MsgBox("Payment Reversed", MsgBoxStyle.OkOnly, "Reverse One-Time Customer Invoice Payment")
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Looks up every OFFSET row for the invoice with TRANSTYPE 'P'. For each transaction number it
    ''' deletes the CASH, TRANS and AR FEES rows, then removes those OFFSET rows.
    ''' </summary>
    Private Sub DoubleCheckDelete(ByVal nInv As Int64)
        ' An invoice number of 0 (for example, from an empty label) or a negative one touches
        ' nothing.
        If nInv <= 0 Then Exit Sub
        Dim [Continue] As Boolean = True
        Dim Ds As New DataSet
        Dim SqlStr As String
        Dim I As Integer
        Dim nTrans As Int64
        Dim DataDeleted As Boolean = False

        'A/R - Get Cash Payments on Invoice from Offset table
        SqlStr = "SELECT INVOICE, TRANSNO, TRANSTYPE FROM OFFSET WHERE INVOICE = @Invoice" &
                  " AND TRANSTYPE = 'P'"
        ' Retry loop. A query error shows the message with Retry/Cancel, and Retry runs the same
        ' fill again. Cancel disposes the dataset and abandons the whole check, including the
        ' OFFSET delete.
        Do While [Continue]
            Try
                Dim ProdAdapt As New VistaDBDataAdapter
                With ProdAdapt
                    .SelectCommand = New VistaDBCommand(SqlStr.ToString, SysVar.TConn)
                    .SelectCommand.Parameters.AddWithValue("@Invoice", nInv)
                    .Fill(Ds, "OFFSET")
                End With
                [Continue] = False : ProdAdapt.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, "A/R Offset Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Ds.Dispose()
                    Exit Sub
                End If
            End Try
        Loop
        ' With zero rows found, DataDeleted stays False and the OFFSET delete below is skipped.
        For I = 0 To Ds.Tables("OFFSET").Rows.Count - 1
            nTrans = CLng(Ds.Tables("OFFSET").Rows(I).Item("TRANSNO"))
            DBFOpen.DeleteInt64RecordFromTable("CASH", "TRANSNO", nTrans)
            DBFOpen.DeleteInt64RecordFromTable("TRANS", "TRANSNO", nTrans)
            DeleteFeesRec(nTrans)
            DataDeleted = True
        Next
        Ds.Dispose()
        ' OFFSET rows are deleted only after their transaction numbers have been used, because
        ' this query's results are what drove the loop above.
        If DataDeleted = True Then
            DeleteOffSetRecords(nInv)
        End If
    End Sub

    ''' <summary>
    ''' Deletes all payment-type OFFSET rows for one invoice in a single parameterised statement. It
    ''' uses the same Retry/Cancel loop as the query above.
    ''' </summary>
    Private Sub DeleteOffSetRecords(ByVal nInv As Int64)
        If nInv <= 0 Then Exit Sub
        Dim [Continue] As Boolean = True
        Dim SqlStr As String
        'A/R - Delete all Cash Receipts and Offset lines for reinstated / reprints
        SqlStr = "DELETE FROM OFFSET WHERE " &
                  "INVOICE = @Invoice AND " &
                  "TRANSTYPE = 'P'"
        Do While [Continue]
            Try
                Dim ProdAdapt As New VistaDBDataAdapter
                With ProdAdapt
                    ' The adapter only holds the command. ExecuteNonQuery runs it directly, so no
                    ' dataset or Update call is involved.
                    .DeleteCommand = New VistaDBCommand(SqlStr.ToString, SysVar.TConn)
                    .DeleteCommand.Parameters.AddWithValue("@Invoice", nInv)
                    .DeleteCommand.ExecuteNonQuery()
                End With
                [Continue] = False : ProdAdapt.Dispose()
            Catch ex As Exception
                ' Cancel leaves the OFFSET rows in place, and the caller is not told.
                If MsgBox(ex.Message, MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, "A/R Offset Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Removes the fee rows recorded against one AR transaction number. Unlike the two methods
    ''' above, it has no guard on the number, so 0 is sent as is.
    ''' </summary>
    Private Sub DeleteFeesRec(ByVal nTrans As Int64)
        Dim [Continue] As Boolean = True
        Dim SqlStr As String
        SqlStr = "DELETE FROM FEES WHERE TRANSTYPE = 'AR' AND TRANSNO = @TransNo"
        Do While [Continue]
            Try
                Dim ProdAdapt As New VistaDBDataAdapter
                With ProdAdapt
                    .DeleteCommand = New VistaDBCommand(SqlStr.ToString, SysVar.TConn)
                    .DeleteCommand.Parameters.AddWithValue("@TransNo", nTrans)
                    .DeleteCommand.ExecuteNonQuery()
                End With
                [Continue] = False : ProdAdapt.Dispose()
            Catch ex As Exception
                ' Retry re-runs the same delete. Cancel returns with the fee rows untouched.
                If MsgBox(ex.Message, MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, "Credit Card Processing Fees Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End Try
        Loop
    End Sub


    ''' <summary>
    ''' Shows all receipt transactions for a closed, non-void invoice in ViewReceipt. The open and
    ''' void checks come before the permission check here.
    ''' </summary>
    Private Sub MnuInvPaymentAllTransactions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvPaymentAllTransactions.Click
        Dim nInv As Int64
        nInv = CLng(Val(LblInvoice.Text.ToString))
        SetInvoicePosition(nInv, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblVoid.Visible = True Then
            MsgBox("Void Invoice - No Detail or Transactions", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Invoice Transactions")
            Exit Sub
        End If
        If LblPosted.Text.ToString.Trim.ToUpper = "OPEN" Then
            MsgBox("OPEN Invoice. Transactions are only on Closed Invoices", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Invoice Transactions")
            Exit Sub
        End If
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") = True Then
            Dim Receipt As New ViewReceipt(nInv)
            Receipt.ShowDialog(Me)
            Receipt.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Shows the customer's total outstanding balance. This requires an account invoice with a
    ''' customer id on the form.
    ''' </summary>
    Private Sub MnuInvPaymentCustomerTotalOutstanding_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvPaymentCustomerTotalOutstanding.Click
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "VW") = True Then
            Dim nInv As Int64
            Dim Cust_Id As String
            nInv = CLng(Val(LblInvoice.Text.ToString))
            Cust_Id = LblCust_Id.Text
            If SysVar.TInvoiceTable.Find("INVOICE:" & nInv, "INVOICE_INVOICE", False, False) = True Then
                ' A non-account invoice and an empty customer id get the same message.
                If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "Acct") = False Then
                    MsgBox("Display Outstanding Balance is for Account Customers Only.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Display Customer Outstanding Balance")
                ElseIf LblCust_Id.Text.ToString.Trim.Length = 0 Then
                    MsgBox("Display Outstanding Balance is for Account Customers Only.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Display Customer Outstanding Balance")
                Else
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    Dim Bal As New DispBal(Cust_Id.ToString)
                    ' As with payment entry, the invoice position is refreshed only when DispBal
                    ' returns OK.
                    If Bal.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        SetInvoicePosition(nInv, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
                    End If
                    Bal.Dispose()
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the cost/margin breakdown for any non-void invoice with a positive number, open or
    ''' closed. Access is checked against AR maintenance rather than invoice maintenance.
    ''' </summary>
    Private Sub MnuInvPaymentCustomerTotalCostMargin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvPaymentCustomerTotalCostMargin.Click
        Dim nInv As Int64
        nInv = CLng(Val(LblInvoice.Text.ToString))
        SetInvoicePosition(nInv, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblVoid.Visible = True Then
            MsgBox("Void Invoice - No Detail or Transactions", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Invoice Cost/Sales Breakdown")
            Exit Sub
        End If
        If SysFunc.ScrAccess(SysVar.AR_MAINTENANCE, "W") = True Then
            If nInv > 0 Then
                Dim Rpt As New InvCost(nInv)
                Rpt.ShowDialog(Me)
                Rpt.Dispose()
            End If
        End If
    End Sub

#End Region

#Region "Menu Deductible Option"

    ''' <summary>
    ''' Opens the deductible/insured details for insurance-claim invoices (InsInv True). The form is
    ''' editable for open invoices and read-only (VIEW) once the posted label reads CLOSED.
    ''' </summary>
    Private Sub MnuInvDeductibleInsured_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvDeductibleInsured.Click
        Dim nInv As Int64
        nInv = CLng(Val(LblInvoice.Text.ToString))
        SetInvoicePosition(nInv, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        Dim ActionType As String = "EDIT"
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = True Then
            ' Any posted label other than CLOSED, such as OPEN, keeps ActionType as EDIT.
            If LblPosted.Text.ToString.Trim.ToUpper = "CLOSED" Then ActionType = "VIEW"
            ' The void test sits inside the access check, so a user without write access gets no
            ' void message either.
            If LblVoid.Visible = True Then
                MsgBox("Void Invoice - No Detail", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Invoice Deductible / Insured information")
                Exit Sub
            End If
            If SysVar.TInvoiceTable.Find("INVOICE:" & nInv, "INVOICE_INVOICE", False, False) = True Then
                If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "InsInv") = True Then
                    Dim Ins As New FrmDed(nInv, ActionType.ToString)
                    Ins.ShowDialog(Me)
                    Ins.Dispose()
                Else
                    MsgBox("NOT a Insurance Claim Invoice", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Insurance Claim Information")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the cash payment handler, but for the deductible on an insurance-claim invoice.
    ''' It needs Status "DUE" and InsInv True, and opens DedPay.
    ''' </summary>
    Private Sub MnuInvDeductiblePayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvDeductiblePayment.Click
        Dim nInv As Int64
        nInv = CLng(Val(LblInvoice.Text.ToString))
        SetInvoicePosition(nInv, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblVoid.Visible = True Then
            MsgBox("Void Invoice - No Detail or Transactions", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Invoice Deductible Receipt")
            Exit Sub
        End If
        If LblPosted.Text.ToString.Trim.ToUpper = "OPEN" Then
            MsgBox("OPEN Invoice. Close and Post Invoice before Payment can be posted", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Invoice Deductible Payments")
            Exit Sub
        End If
        If SysVar.TInvoiceTable.Find("INVOICE:" & nInv, "INVOICE_INVOICE", False, False) = True Then
            If DBFOpen.GetStrData(SysVar.TInvoiceTable, "Status").ToString.Trim = "DUE" And DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "InsInv") = True Then
                If SysFunc.ScrAccess(SysVar.AR_MAINTENANCE, "W") = True Then
                    Dim AcctPay As New DedPay(nInv)
                    If AcctPay.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        SetInvoicePosition(nInv, LblVoid.Visible, LblPosted.Text.ToString.Trim, True)
                    End If
                    AcctPay.Dispose()
                End If
            ElseIf DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "InsInv") = False Then
                MsgBox("This option if for Insurance Claim Invoice only", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Deductible Payment on Invoice Displayed")
            Else
                MsgBox("Invoice Deductible Paid For", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Enter Invoice Deductible Receipts")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints the deductible invoice for any non-void claim invoice. Unlike deductible payment, it
    ''' has no open/closed check.
    ''' </summary>
    Private Sub MnuInvDeductiblePrintDeductibleInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvDeductiblePrintDeductibleInvoice.Click
        Dim nInv As Int64
        nInv = CLng(Val(LblInvoice.Text.ToString))
        SetInvoicePosition(nInv, LblVoid.Visible, LblPosted.Text.ToString.Trim, False)
        If LblVoid.Visible = True Then
            MsgBox("Void Invoice - No Detail or Transactions", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Invoice Deductible Receipt")
            Exit Sub
        End If
        If SysVar.TInvoiceTable.Find("INVOICE:" & nInv, "INVOICE_INVOICE", False, False) = True Then
            If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "InsInv") = True Then
                Dim Rpt As New PrDedInv(nInv)
                Rpt.ShowDialog(Me)
                Rpt.Dispose()
            Else
                MsgBox("This option if for Insurance Claim Invoice only", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Print Deductible Invoice")
            End If
        End If
    End Sub

#End Region
#Region "Menu Vehicle - Appointment Scheduler"

    ''' <summary>
    ''' Opens the appointment scheduler for the customer and unit shown on the form. There is no
    ''' permission check, and the label text is passed untrimmed, so empty values are passed as they
    ''' are.
    ''' </summary>
    Private Sub MnuInvAppointment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvAppointment.Click
        Dim Cust_Id As String = LblCust_Id.Text.ToString
        Dim UnitNo As String = LblUnitNo.Text.ToString
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim Appoint As New Schedule(Cust_Id.ToString, UnitNo.ToString)
        Appoint.ShowDialog(Me)
        Appoint.Dispose()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

#End Region

#Region "Vehicle Menu"

    ''' <summary>
    ''' Opens the lien holders for the vehicle on the invoice. The vehicle id comes from the
    ''' header's TruckId, so a missing header or a zero TruckId leads to the message below.
    ''' </summary>
    Private Sub MnuInvVehicleLienHolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvVehicleLienHolders.Click
        Dim nTid As Int64 = 0
        Dim nInv As Int64
        Dim Cust_Id As String = LblCust_Id.Text.ToString.Trim
        ' A blank customer id exits silently, before the permission check.
        If Cust_Id.ToString.Length = 0 Then Exit Sub
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then Exit Sub
        nInv = CLng(Val(LblInvoice.Text.ToString))
        If SysVar.TInvoiceTable.Find("INVOICE:" & nInv, "INVOICE_INVOICE", False, False) = True Then
            nTid = DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "TruckId")
        End If
        If nTid > 0 Then
            Dim Det As New FrmLienInv(nTid, Cust_Id.ToString, nInv)
            Det.ShowDialog(Me)
            Det.Dispose()
        Else
            MsgBox("No Vehicle Information to link to Lien Holders to!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Lien Holders")
        End If
    End Sub

    ''' <summary>
    ''' Delegates to the view-lien-holders handler, passing the original sender and arguments
    ''' through.
    ''' </summary>
    Private Sub MnuInvVehicleALLLienHolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvVehicleALLLienHolders.Click
        MnuInvViewVehiceLeinHolders_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the service reminder schedule for the invoice's vehicle. It follows the same customer,
    ''' access and TruckId checks as the lien holder handler.
    ''' </summary>
    Private Sub MnuInvVehicleReminder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvVehicleReminder.Click
        Dim nTid As Int64 = 0
        Dim nInv As Int64
        Dim Cust_Id As String = LblCust_Id.Text.ToString.Trim
        If Cust_Id.ToString.Length = 0 Then Exit Sub
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") = False Then Exit Sub
        nInv = CLng(Val(LblInvoice.Text.ToString))
        If SysVar.TInvoiceTable.Find("INVOICE:" & nInv, "INVOICE_INVOICE", False, False) = True Then
            nTid = DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "TruckId")
        End If
        If nTid > 0 Then
            Dim SchMant As New FrmMaintSch(Cust_Id.ToString, nTid)
            SchMant.ShowDialog(Me)
            SchMant.Dispose()
        Else
            MsgBox("No Vehicle Information to link service reminder to!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Service Reminder")
        End If
    End Sub

    ''' <summary>
    ''' Opens the documents attached to the invoice's vehicle. Only the TruckId is passed, but a
    ''' customer id on the form is still required.
    ''' </summary>
    Private Sub MnuInvVehicleDocuments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvVehicleDocuments.Click
        Dim nTid As Int64 = 0
        Dim nInv As Int64
        If LblCust_Id.Text.ToString.Trim.ToString.Length = 0 Then Exit Sub
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = False Then Exit Sub
        nInv = CLng(Val(LblInvoice.Text.ToString))
        If SysVar.TInvoiceTable.Find("INVOICE:" & nInv, "INVOICE_INVOICE", False, False) = True Then
            nTid = DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "TruckId")
        End If
        If nTid > 0 Then
            Dim Doc As New FrmTrDoc(nTid)
            Doc.ShowDialog(Me)
            Doc.Dispose()
        Else
            MsgBox("No Vehicle Information to link Documents to!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Documents")
        End If
    End Sub

#End Region

#Region "Menu SMS Text Medthod"

    ''' <summary>
    ''' A customer id on the form is what marks an on-account customer here. Without one the message
    ''' is shown, whatever the user's access.
    ''' </summary>
    Private Sub MnuInvSMSText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvSMSText.Click
        ' SEND SMS TEXT - only for On Account Customers
        Dim Cust_Id As String = LblCust_Id.Text.ToString.Trim
        If Cust_Id.ToString.Length > 0 Then
            If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") = True Then
                Dim TextMessage As New FrmText(Cust_Id.ToString)
                TextMessage.ShowDialog(Me)
                TextMessage.Dispose()
            End If
        Else
            MsgBox("SMS Text is for On-Account customers only.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Send SMS (Text)")
            Exit Sub
        End If
    End Sub

#End Region

#Region "Menu Exit"

    ''' <summary>
    ''' CheckPostInv(True) runs before Close, so its handling of the current invoice happens while
    ''' the form is still open.
    ''' </summary>
    Private Sub MnuInvExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuInvExit.Click
        CheckPostInv(True)
        Me.Close()
        Exit Sub
    End Sub

#End Region

#Region "Credit Card"

    ''' <summary>
    ''' Opens the customer's credit card file. A blank customer id or no write access does nothing,
    ''' and no message is shown.
    ''' </summary>
    Private Sub LnkCreditCard_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkCreditCard.LinkClicked
        Dim Cust_Id As String = LblCust_Id.Text.ToString.Trim
        If Cust_Id.ToString.Length > 0 Then
            If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") = True Then
                Dim CrFile As New FrmCC(Cust_Id.ToString)
                CrFile.ShowDialog(Me)
                CrFile.Dispose()
            End If
        End If
    End Sub

#End Region

#Region "Tool Strip Button Procedure"

    ''' <summary>
    ''' Routes toolbar clicks to the matching menu handlers by item name, trimmed and upper-cased,
    ''' so a button and its menu item share the same checks. An item whose name is not listed does
    ''' nothing.
    ''' </summary>
    Private Sub ToolStrip_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip.ItemClicked
        Dim strItemClicked As String = e.ClickedItem.Name.ToString.Trim.ToUpper
        Select Case strItemClicked
            ' The toolbar's ToolStripItemClickedEventArgs derives from EventArgs, so it can be
            ' passed to handlers that expect EventArgs.
            Case "TSEXIT" : MnuInvExit_Click(sender, e)
            Case "TSPRINT" : MnuInvPrintInvoice_Click(sender, e)
            Case "TSFIND" : MnuInvFindInvSch_Click(sender, e)
            Case "TSNEW" : MnuInvNew_Click(sender, e)
            Case "TSPARTS" : MnuInvEditInvoicePartsDetail_Click(sender, e)
            Case "TSLABOUR" : MnuInvEditInvoiceLabourDetail_Click(sender, e)
            Case "TSSERVICECALL" : MnuInvEditInvoiceServiceCall_Click(sender, e)
            Case "TSNEXT" : MnuInvNext_Click(sender, e)
            Case "TSPREVIOUS" : MnuInvPrevious_Click(sender, e)
            Case "TSNOTES" : MnuInvNotesEnterEditNotes_Click(sender, e)
            Case "TSCLOSE" : MnuInvStatusCloseDisplayedInvoice_Click(sender, e)
            Case "TSDISCOUNT" : MnuInvEditDiscount_Click(sender, e)
            Case "TSPARTSPO" : MnuInvPartPOPurchaseOrders_Click(sender, e)
            Case "TSFINDDETAIL" : MnuInvFindSearchByDetail_Click(sender, e)
            Case "TSFINDQS" : MnuInvFindQuickSearch_Click(sender, e)
            Case "TSSUBLET" : MnuInvSubLet_Click(sender, e)
            Case "TSREMINDER" : MnuInvVehicleReminder_Click(sender, e)
            Case "TSSMSTEXT" : MnuInvSMSText_Click(sender, e)
        End Select
    End Sub

#End Region

End Class
