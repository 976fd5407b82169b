''' <summary>
''' Receipts and payables: payments applied to invoices and payables, their reversal, the payables
''' screens and reports, and the cheque, each run from the main menu as a user runs it.
''' </summary>
Public Class MoneyTests
    Implements IDisposable
    ''' <summary>
    ''' Timers started by this test instance (message-box answerers, form answerers and report
    ''' pollers). Dispose stops and frees each one, so every timer the helpers create must be added
    ''' here.
    ''' </summary>
    Private ReadOnly mTimers As New List(Of Timer)

    ''' <summary>Stops every timer a test started, so none acts on a later test's screens.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit builds a new instance for each test and disposes it afterwards, so this loop runs
        ' once per test, over that test's timers only.
        For Each t In mTimers
            t.Stop()
            t.Dispose()
        Next
        ' A failure caught inside a form step is rethrown here, after the timers are stopped. A
        ' test whose screen step threw still fails even when its assertions passed, and the first
        ' caught exception becomes the inner exception.
        If mFault IsNot Nothing Then Throw New Exception("A screen's step failed", mFault)
    End Sub

    ''' <summary>
    ''' First exception thrown by any form step passed to Answer. Later ones are dropped so the
    ''' earliest cause is the one reported.
    ''' </summary>
    Private mFault As Exception

    ''' <summary>
    ''' Wraps TestData.Answer so a step that throws does not escape the timer callback. The error is
    ''' kept in mFault and the form is closed with Cancel, which lets the menu click that showed it
    ''' return and the test carry on to Dispose.
    ''' </summary>
    Private Function Answer(Of T As Form)(ByVal act As Action(Of T)) As Timer
        Dim tm = TestData.Answer(Of T)(Sub(f)
                                           Try
                                               act(f)
                                           Catch ex As Exception
                                               ' Only the first fault is kept: a cancelled form can
                                               ' make later steps fail too, and those would hide
                                               ' the real cause.
                                               If mFault Is Nothing Then mFault = ex
                                               ' Setting DialogResult on a modal form closes it, so
                                               ' the click waiting on ShowDialog returns instead of
                                               ' hanging the test.
                                               f.DialogResult = DialogResult.Cancel
                                           End Try
                                       End Sub)
        ' Registered so Dispose stops it even if the test ends before the form ever appears.
        mTimers.Add(tm)
        Return tm
    End Function
    ''' <summary>
    ''' Runs one SQL statement on the open company connection to seed or change rows directly. The
    ''' statements in this class are built by concatenating fixed test values.
    ''' </summary>
    Private Shared Sub Exec(ByVal cSql As String)
        Call New VistaDB.Provider.VistaDBCommand(cSql, SysVar.TConn).ExecuteNonQuery()
    End Sub

    ''' <summary>Raises a control's Validating as leaving it does.</summary>
    Private Shared Sub Leave(ByVal c As Control)
        ' OnValidating is protected on Control, so it is reached through reflection. The
        ' CancelEventArgs result is discarded, so a refusal by the screen shows only as a message
        ' box or as unchanged data.
        GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New System.ComponentModel.CancelEventArgs})
    End Sub

    ''' <summary>
    ''' Answers the message boxes shown while a test runs, in turn, with the given buttons (Yes, No,
    ''' OK ...), and keeps each box's text; a box beyond the list gets OK, or else No.
    ''' </summary>
    Private Function Boxes(ByVal said As List(Of String), ParamArray answers() As String) As Timer
        ' Answers are consumed front to back, one per message box, in the order the boxes appear.
        Dim q As New Queue(Of String)(answers)
        ' Polled every 100 ms; each tick handles at most one visible message box.
        Dim tm As New Timer With {.Interval = 100}
        mTimers.Add(tm)
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    ' Message boxes are recognised by the runtime's form type
                                    ' name, and only while they are shown.
                                    If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                                        Dim cText As String = ""
                                        ' The box's text is read from a non-public string field
                                        ' whose name contains "text". If several match, the last
                                        ' one found wins; if none match, an empty string is
                                        ' recorded.
                                        For Each fi In f.GetType.GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                            If fi.FieldType Is GetType(String) AndAlso fi.Name.Contains("text") Then cText = CStr(fi.GetValue(f))
                                        Next
                                        said.Add(cText)
                                        ' Once the queue is empty the wanted caption is empty, so
                                        ' no button matches it and the fallbacks below decide.
                                        Dim cWant As String = If(q.Count > 0, q.Dequeue(), "")
                                        Dim btns = f.Controls.Cast(Of Control).Where(Function(c) TypeOf c Is Button).ToList()
                                        ' Captions are compared with the ampersand access-key
                                        ' markers removed, so "&Yes" matches "Yes".
                                        Dim b = btns.FirstOrDefault(Function(c) c.Text.Replace("&", "") = cWant)
                                        ' A wanted caption the box does not offer falls back to
                                        ' OK, then No. For example, Boxes(said) with no answers on
                                        ' a Yes/No box clicks No.
                                        If b Is Nothing Then b = btns.FirstOrDefault(Function(c) c.Text.Replace("&", "") = "OK")
                                        If b Is Nothing Then b = btns.FirstOrDefault(Function(c) c.Text.Replace("&", "") = "No")
                                        DirectCast(b, Button).PerformClick()
                                        ' Stops after one box, so a box that opens from this click
                                        ' is handled on a later tick with the next queued answer.
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>A customer with two closed invoices due, as the invoice screen leaves them.</summary>
    Private Shared Sub TwoInvoices()
        ' Customer ACME; each invoice below carries the same CUST_ID and COMPANY.
        Exec("INSERT INTO CUSTOMER (CUST_ID, COMPANY, PHONE, PSTNO, ACTIVE) VALUES ('ACME', 'Acme Haulage', '5551234567', 'P1', 1)")
        ' Each pair is an invoice number and an amount: 1001 for 100.00 and 1002 for 50.00, both
        ' fully outstanding with nothing paid.
        For Each inv In {New Object() {1001, 100.0}, New Object() {1002, 50.0}}
            ' STATUS is stored padded as 'DUE ', which is why the tests trim STATUS before
            ' comparing it.
            Exec("INSERT INTO INVOICE (INVOICE, CUST_ID, COMPANY, INVDATE, STATUS, INVSTAT, TOTAL, OUTSTAND, AMT_PAID, BADDEBT, VOID) VALUES (" & inv(0) & ", 'ACME', 'Acme Haulage', '2025-01-10', 'DUE ', 'CLOSED', " & inv(1) & ", " & inv(1) & ", 0, 0, 0)")
            ' One TRANS row of type 'I' per invoice, numbered the same as the invoice and carrying
            ' its total.
            Exec("INSERT INTO TRANS (TRANSNO, CUST_ID, TRANSTYPE, TRANSDATE, INVOICE, TOTAL) VALUES (" & inv(0) & ", 'ACME', 'I', '2025-01-10', " & inv(0) & ", " & inv(1) & ")")
        Next
    End Sub

    <Fact>
    Public Sub PaymentOnTwoInvoicesAndItsReversal()
        OpenCompany()
        Try
            TwoInvoices()
            Dim said As New List(Of String)
            Dim m As New FrmMain
            ' Yes confirms the post and No declines the receipt print; these answer the two boxes
            ' asserted below, in that order.
            Dim tb = Boxes(said, "Yes", "No")
            ' Steps run when the payment screen opens from the menu: customer ACME, 120.00
            ' received, spread over the invoices, every line paid, posted, then closed.
            Dim ta = Answer(Of PayInv)(Sub(f)
                                           Ctl(Of TextBox)(f, "TxtSchCustCode").Text = "ACME"
                                           Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NAmount").Value = 120D
                                           Ctl(Of Button)(f, "BtnDistribute").PerformClick()
                                           Ctl(Of Button)(f, "BtnPayAll").PerformClick()
                                           Ctl(Of Button)(f, "BtnPost").PerformClick()
                                           Ctl(Of Button)(f, "BtnExit").PerformClick()
                                       End Sub)
            ' The assertions after this click see the posted payment, so the screen's whole run,
            ' driven by the timers, is over by the time the click returns.
            m.MnuReceiptsApplyPayments.PerformClick()
            Assert.Equal({"Post Payment Entered?", "Print Payment Receipt?"}, said.ToArray)
            ' 120.00 against 100.00 and 50.00 covers invoice 1001 fully (0 left, PAID) and leaves
            ' 20.00 for 1002, whose outstanding balance becomes 50 - 20 = 30.
            Assert.Equal(0.0, CDbl(Scalar("SELECT OUTSTAND FROM INVOICE WHERE INVOICE = 1001")))
            Assert.Equal("PAID", Scalar("SELECT STATUS FROM INVOICE WHERE INVOICE = 1001").ToString.Trim)
            Assert.Equal(30.0, CDbl(Scalar("SELECT OUTSTAND FROM INVOICE WHERE INVOICE = 1002")))
            ' AMT_PAID holds the applied payment as a negative amount, so the 20.00 applied to
            ' 1002 reads -20.
            Assert.Equal(-20.0, CDbl(Scalar("SELECT AMT_PAID FROM INVOICE WHERE INVOICE = 1002")))
            ' One CASH row for the whole receipt, and OFFSET rows that add up to it: 100 + 20 =
            ' 120.
            Assert.Equal(120.0, CDbl(Scalar("SELECT AMOUNT FROM CASH WHERE CUST_ID = 'ACME'")))
            Assert.Equal(120.0, CDbl(Scalar("SELECT SUM(AMOUNT) FROM OFFSET WHERE CUST_ID = 'ACME'")))

            said.Clear()
            ' The first answerer would click its fallback on the reversal boxes, so it is stopped
            ' before the new one starts.
            tb.Stop()
            ' Yes confirms the reversal and OK dismisses the "Payment Reversed" notice.
            tb = Boxes(said, "Yes", "OK")
            ta = Answer(Of Reverse)(Sub(f)
                                        Dim t = Ctl(Of TextBox)(f, "TxtSchCustCode")
                                        t.Text = "ACME"
                                        ' The search box is validated so the screen loads ACME's
                                        ' payments before Reverse acts on the highlighted one.
                                        Leave(t)
                                        Ctl(Of Button)(f, "BtnReverse").PerformClick()
                                        Ctl(Of Button)(f, "BtnExit").PerformClick()
                                    End Sub)
            m.MnuReceiptsRevPayment.PerformClick()
            tb.Stop()
            Assert.Equal({"Are you Sure you want to reverse the highlighted payment?", "Payment Reversed"}, said.ToArray)
            ' The reversal restores both invoices to their seeded balances, 100.00 and 50.00, and
            ' puts 1001 back to DUE.
            Assert.Equal(100.0, CDbl(Scalar("SELECT OUTSTAND FROM INVOICE WHERE INVOICE = 1001")))
            Assert.Equal("DUE", Scalar("SELECT STATUS FROM INVOICE WHERE INVOICE = 1001").ToString.Trim)
            Assert.Equal(50.0, CDbl(Scalar("SELECT OUTSTAND FROM INVOICE WHERE INVOICE = 1002")))
            ' After the reversal no CASH or OFFSET rows remain at all, not merely rows with zero
            ' amounts.
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM CASH")))
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM OFFSET")))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PayableEnteredPaidAndReversed()
        OpenCompany()
        Try
            ' Vendor with both tax flags off; the payable entered below for 200.00 is expected to
            ' total exactly 200.00.
            Exec("INSERT INTO VENDOR (VENDOR, NAME, ADDR1, CITY, PROVINCE, POSTALCODE, CHGGST, CHGPST) VALUES ('PARTSCO', 'Parts Co', '1 Main St', 'Regina', 'SK', 'S4P 1A1', 0, 0)")
            Exec("INSERT INTO APTYPE (APCODE, DESCRIPT) VALUES ('PARTS', 'Parts')")
            Dim said As New List(Of String)
            Dim m As New FrmMain
            ' No answers are queued, so any box would get OK or No; the assertion below expects no
            ' box at all.
            Dim tb = Boxes(said)
            Dim ta = Answer(Of Payable)(Sub(f)
                                            ' Add comes first, then each field is filled and
                                            ' validated in turn, as leaving it would do, before
                                            ' Save.
                                            Ctl(Of Button)(f, "BtnAdd").PerformClick()
                                            Ctl(Of TextBox)(f, "TxtVendor").Text = "PARTSCO"
                                            Leave(Ctl(Of TextBox)(f, "TxtVendor"))
                                            Ctl(Of TextBox)(f, "TxtInvoiceNum").Text = "V-77"
                                            Leave(Ctl(Of TextBox)(f, "TxtInvoiceNum"))
                                            Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NAmount").Value = 200D
                                            Leave(Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NAmount"))
                                            Ctl(Of Button)(f, "BtnSave").PerformClick()
                                            Ctl(Of Button)(f, "BtnExit").PerformClick()
                                        End Sub)
            m.MnuPayablesInvoices.PerformClick()
            tb.Stop()
            Assert.Empty(said)
            ' The entered payable's total and outstanding balance both equal the amount, and its
            ' status is DUE.
            Assert.Equal(200.0, CDbl(Scalar("SELECT TOTAL FROM PAYABLE WHERE INVOICENUM = 'V-77'")))
            Assert.Equal(200.0, CDbl(Scalar("SELECT OUTSTAND FROM PAYABLE WHERE INVOICENUM = 'V-77'")))
            Assert.Equal("DUE", Scalar("SELECT STATUS FROM PAYABLE WHERE INVOICENUM = 'V-77'").ToString.Trim)

            ' The earlier answerer was stopped, so this one alone answers: Yes to post, No to
            ' printing the list.
            tb = Boxes(said, "Yes", "No")
            ta = Answer(Of APPay)(Sub(f)
                                      Ctl(Of TextBox)(f, "TxtVendor").Text = "PARTSCO"
                                      ' Due date box set 31 days past today, for the payment
                                      ' screen's selection of payables.
                                      Ctl(Of C1.Win.C1Input.C1DateEdit)(f, "C1DDueDate").Value = Now.Date.AddDays(31)
                                      ' 150.00 of the 200.00 owing. After posting, 150 is paid and
                                      ' 200 - 150 = 50 stays outstanding, with one PAYDET line of
                                      ' 150.
                                      Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NAmount").Value = 150D
                                      Ctl(Of Button)(f, "BtnDistribute").PerformClick()
                                      Ctl(Of Button)(f, "BtnPayAll").PerformClick()
                                      Ctl(Of Button)(f, "BtnPost").PerformClick()
                                      Ctl(Of Button)(f, "BtnExit").PerformClick()
                                  End Sub)
            m.MnuPayablesPayments.PerformClick()
            tb.Stop()
            Assert.Equal({"Post Payable Payment Entered?", "Print Payment List?"}, said.ToArray)
            Assert.Equal(150.0, CDbl(Scalar("SELECT AMT_PAID FROM PAYABLE WHERE INVOICENUM = 'V-77'")))
            Assert.Equal(50.0, CDbl(Scalar("SELECT OUTSTAND FROM PAYABLE WHERE INVOICENUM = 'V-77'")))
            Assert.Equal(150.0, CDbl(Scalar("SELECT AMOUNT FROM PAYDET")))

            ' Cleared so the reversal's boxes are asserted on their own; the payment answerer was
            ' already stopped.
            said.Clear()
            tb = Boxes(said, "Yes", "OK")
            ta = Answer(Of ApRev)(Sub(f)
                                      Ctl(Of TextBox)(f, "TxtSchVendor").Text = "PARTSCO"
                                      Leave(Ctl(Of TextBox)(f, "TxtSchVendor"))
                                      ' Reverse acts on the payment loaded by the validated vendor
                                      ' search. Yes confirms and OK dismisses the notice.
                                      Ctl(Of Button)(f, "BtnReverse").PerformClick()
                                      Ctl(Of Button)(f, "BtnExit").PerformClick()
                                  End Sub)
            m.MnuPayablesReverse.PerformClick()
            tb.Stop()
            Assert.Equal({"Are you Sure you want to reverse the highlighted Payable payment?", "Payable Payment Reversed"}, said.ToArray)
            ' The reversal returns the payable to nothing paid and 200.00 outstanding, and removes
            ' the PAYCASH row.
            Assert.Equal(0.0, CDbl(Scalar("SELECT AMT_PAID FROM PAYABLE WHERE INVOICENUM = 'V-77'")))
            Assert.Equal(200.0, CDbl(Scalar("SELECT OUTSTAND FROM PAYABLE WHERE INVOICENUM = 'V-77'")))
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM PAYCASH")))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PayableApplyRetypedGivesTheOldAmountBack()
        OpenCompany()
        Try
            Exec("INSERT INTO VENDOR (VENDOR, NAME, ADDR1, CITY, PROVINCE, POSTALCODE, CHGGST, CHGPST) VALUES ('PARTSCO', 'Parts Co', '1 Main St', 'Regina', 'SK', 'S4P 1A1', 0, 0)")
            ' Dates five days before today, written as yyyy-MM-dd for the SQL literal.
            Dim d As String = Now.Date.AddDays(-5).ToString("yyyy-MM-dd")
            For Each n In {1, 2}
                ' Two payables, V-1 and V-2, of 100.00 each, due, with nothing paid.
                Exec("INSERT INTO PAYABLE (PAYID, VENDOR, INVOICENUM, INVDATE, DUEDATE, STATUS, AMOUNT, SUBTOT, TOTAL, AMT_PAID, OUTSTAND, DETAILREC) VALUES (" & n & ", 'PARTSCO', 'V-" & n & "', '" & d & "', '" & d & "', 'DUE', 100, 100, 100, 0, 100, 0)")
            Next
            Dim said As New List(Of String)
            Dim cShown As String = ""
            Dim m As New FrmMain
            Dim tb = Boxes(said)
            Dim ta = Answer(Of APPay)(Sub(f)
                                          Ctl(Of TextBox)(f, "TxtVendor").Text = "PARTSCO"
                                          ' 100.00 to spread over the two 100.00 payables.
                                          Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NAmount").Value = 100D
                                          Ctl(Of Button)(f, "BtnDistribute").PerformClick()
                                          ' The grid is handled through DataGridView members to
                                          ' pick cells and edit them as a user would.
                                          Dim g As DataGridView = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(f, "DbGPay")
                                          Dim nCol As Integer = g.Columns("APPLY").Index
                                          ' Row 0's APPLY cell is typed twice, 60 and then 40.
                                          ' Moving the current cell to row 1 ends each edit.
                                          For Each cTyped In {"60", "40"}
                                              g.CurrentCell = g(nCol, 0)
                                              g.BeginEdit(True)
                                              g.EditingControl.Text = cTyped
                                              g.CurrentCell = g(nCol, 1)
                                          Next
                                          ' Expected "$40.00 / $60.00": after retyping, only 40
                                          ' counts as applied and 100 - 40 = 60 remains. The first
                                          ' 60 is given back rather than added to the new amount.
                                          cShown = Ctl(Of Label)(f, "LblApplied").Text & " / " & Ctl(Of Label)(f, "LblApply").Text
                                          Ctl(Of Button)(f, "BtnExit").PerformClick()
                                      End Sub)
            m.MnuPayablesPayments.PerformClick()
            tb.Stop()
            Assert.Empty(said)
            Assert.Equal("$40.00 / $60.00", cShown)
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>A vendor and a payable of 200.00, 150.00 of it paid by cheque, as the payables screens leave them.</summary>
    Private Shared Sub PaidPayable()
        ' Same vendor as the earlier tests, plus the payable type and the payment type that the
        ' rows below refer to.
        Exec("INSERT INTO VENDOR (VENDOR, NAME, ADDR1, CITY, PROVINCE, POSTALCODE, CHGGST, CHGPST) VALUES ('PARTSCO', 'Parts Co', '1 Main St', 'Regina', 'SK', 'S4P 1A1', 0, 0)")
        Exec("INSERT INTO APTYPE (APCODE, DESCRIPT) VALUES ('PARTS', 'Parts')")
        Exec("INSERT INTO PAYTYPE (PAYTYPE, DESCRIPTION) VALUES ('CHEQUE', 'Cheque')")
        Dim d As String = Now.Date.AddDays(-5).ToString("yyyy-MM-dd")
        ' Payable PAYID 1: 200.00 total, 150.00 paid, 50.00 outstanding, still DUE.
        Exec("INSERT INTO PAYABLE (PAYID, VENDOR, INVOICENUM, INVDATE, DUEDATE, APCODE, STATUS, AMOUNT, SUBTOT, TOTAL, AMT_PAID, OUTSTAND, DETAILREC) VALUES (1, 'PARTSCO', 'V-77', '" & d & "', '" & d & "', 'PARTS', 'DUE', 200, 200, 200, 150, 50, 0)")
        ' Cheque 501 for 150.00 under payment transaction 1. The PAYDET row ties that transaction
        ' to payable 1 for the same amount.
        Exec("INSERT INTO PAYCASH (PAYTRANS, VENDOR, PAYDATE, CHEQDATE, PAYTYPE, CHEQNO, AMOUNT) VALUES (1, 'PARTSCO', '" & d & "', '" & d & "', 'CHEQUE', '501', 150)")
        Exec("INSERT INTO PAYDET (PAYTRANS, PAYID, INVOICENUM, PAYDATE, AMOUNT) VALUES (1, 1, 'V-77', '" & d & "', 150)")
    End Sub

    <Fact>
    Public Sub PayableReversalStopsAtADetailAnotherUserHolds()
        OpenCompany()
        Try
            PaidPayable()
            ' A second, non-exclusive connection to the same data file plays the other user. It is
            ' opened directly from the engine, apart from SysVar.TConn.
            Dim other = VistaDB.DDA.VistaDBEngine.Connections.OpenDDA().OpenDatabase(SysVar.iDataFilePath & SysVar.iDataFileName, VistaDB.VistaDBDatabaseOpenMode.NonexclusiveReadWrite, Nothing)
            Dim tDet = other.OpenTable("PAYDET", False, False)
            tDet.First()
            ' Locks the first and only PAYDET row, the detail the reversal has to change.
            tDet.Lock(tDet.CurrentRow.RowId)
            Dim said As New List(Of String)
            Dim m As New FrmMain
            ' Yes confirms the reversal; the lock message that follows gets OK or No through the
            ' fallback.
            Dim tb = Boxes(said, "Yes")
            Dim ta = Answer(Of ApRev)(Sub(f)
                                          Ctl(Of TextBox)(f, "TxtSchVendor").Text = "PARTSCO"
                                          Leave(Ctl(Of TextBox)(f, "TxtSchVendor"))
                                          Ctl(Of Button)(f, "BtnReverse").PerformClick()
                                          Ctl(Of Button)(f, "BtnExit").PerformClick()
                                      End Sub)
            m.MnuPayablesReverse.PerformClick()
            tb.Stop()
            ' Checked with Last because the confirmation box comes first. The counts below show
            ' the reversal left the cheque and the paid amount as they were.
            Assert.Equal("Payable Payment Detail locked by Another User. CANNOT finish Reverse until lock released from the other users!", said.Last)
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM PAYCASH")))
            Assert.Equal(150.0, CDbl(Scalar("SELECT AMT_PAID FROM PAYABLE WHERE PAYID = 1")))
            ' The lock and the second connection are released only after the assertions.
            tDet.Close()
            other.Close()
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PayablePaymentPostsNothingWhileAnotherUserHoldsThePayable()
        OpenCompany()
        Try
            PaidPayable()
            Dim other = VistaDB.DDA.VistaDBEngine.Connections.OpenDDA().OpenDatabase(SysVar.iDataFilePath & SysVar.iDataFileName, VistaDB.VistaDBDatabaseOpenMode.NonexclusiveReadWrite, Nothing)
            ' Here the payable row itself is locked, so posting a payment against it must fail.
            Dim tPay = other.OpenTable("PAYABLE", False, False)
            tPay.First()
            tPay.Lock(tPay.CurrentRow.RowId)
            Dim said As New List(Of String)
            Dim m As New FrmMain
            Dim tb = Boxes(said, "Yes")
            ' Registered before the payables screen's step because BtnPay there opens this dialog,
            ' which then posts with a Yes and exits.
            Dim tp = Answer(Of PayOnePay)(Sub(f)
                                              Ctl(Of Button)(f, "BtnPost").PerformClick()
                                              Ctl(Of Button)(f, "BtnExit").PerformClick()
                                          End Sub)
            Dim ta = Answer(Of Payable)(Sub(f)
                                            ' Pay on the highlighted payable, the only one, opens
                                            ' the single-payable payment dialog.
                                            Ctl(Of Button)(f, "BtnPay").PerformClick()
                                            Ctl(Of Button)(f, "BtnExit").PerformClick()
                                        End Sub)
            m.MnuPayablesInvoices.PerformClick()
            tb.Stop()
            ' Checks only the first box because a lock message may follow the confirmation; the
            ' counts prove nothing new was posted.
            Assert.Equal("Post Payable Payment Entered?", said.First)
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM PAYCASH")))
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM PAYDET")))
            Assert.Equal(150.0, CDbl(Scalar("SELECT AMT_PAID FROM PAYABLE WHERE PAYID = 1")))
            tPay.Close()
            other.Close()
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub VendorPaymentPostsNothingWhileAnotherUserHoldsThePayable()
        OpenCompany()
        Try
            PaidPayable()
            ' Same lock setup as the previous test, this time through the vendor payment screen.
            Dim other = VistaDB.DDA.VistaDBEngine.Connections.OpenDDA().OpenDatabase(SysVar.iDataFilePath & SysVar.iDataFileName, VistaDB.VistaDBDatabaseOpenMode.NonexclusiveReadWrite, Nothing)
            Dim tPay = other.OpenTable("PAYABLE", False, False)
            tPay.First()
            tPay.Lock(tPay.CurrentRow.RowId)
            Dim said As New List(Of String)
            Dim m As New FrmMain
            Dim tb = Boxes(said, "Yes")
            Dim ta = Answer(Of APPay)(Sub(f)
                                          Ctl(Of TextBox)(f, "TxtVendor").Text = "PARTSCO"
                                          Ctl(Of C1.Win.C1Input.C1DateEdit)(f, "C1DDueDate").Value = Now.Date.AddDays(31)
                                          ' 50.00, the payable's whole outstanding balance, spread
                                          ' and paid in full; posting must still write no new
                                          ' PAYCASH or PAYDET row.
                                          Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NAmount").Value = 50D
                                          Ctl(Of Button)(f, "BtnDistribute").PerformClick()
                                          Ctl(Of Button)(f, "BtnPayAll").PerformClick()
                                          Ctl(Of Button)(f, "BtnPost").PerformClick()
                                          Ctl(Of Button)(f, "BtnExit").PerformClick()
                                      End Sub)
            m.MnuPayablesPayments.PerformClick()
            tb.Stop()
            Assert.Equal("Post Payable Payment Entered?", said.First)
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM PAYCASH")))
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM PAYDET")))
            tPay.Close()
            other.Close()
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PaymentTakesEveryOpenDeposit()
        OpenCompany()
        Try
            TwoInvoices()
            ' Two open deposits for ACME, 50.00 and 30.00, each with its full amount as balance
            ' and nothing applied.
            Exec("INSERT INTO DEPOSIT (DEPID, CUST_ID, DEPDATE, AMOUNT, APPLIED, BALANCE, ZEROBAL, PAYTYPE) VALUES (1, 'ACME', '2025-01-05', 50, 0, 50, 0, 'CHEQUE')")
            Exec("INSERT INTO DEPOSIT (DEPID, CUST_ID, DEPDATE, AMOUNT, APPLIED, BALANCE, ZEROBAL, PAYTYPE) VALUES (2, 'ACME', '2025-01-06', 30, 0, 30, 0, 'CHEQUE')")
            Dim said As New List(Of String)
            ' -1 marks that the step never ran; the assertion expects 50 + 30 = 80.
            Dim nDep As Double = -1
            Dim m As New FrmMain
            Dim tb = Boxes(said)
            Dim ta = Answer(Of PayInv)(Sub(f)
                                           Dim t = Ctl(Of TextBox)(f, "TxtSchCustCode")
                                           t.Text = "ACME"
                                           ' Validating the customer box makes the screen fill
                                           ' C1NDep, which is read right after.
                                           Leave(t)
                                           nDep = CDbl(Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NDep").Value)
                                           Ctl(Of Button)(f, "BtnExit").PerformClick()
                                       End Sub)
            m.MnuReceiptsApplyPayments.PerformClick()
            tb.Stop()
            Assert.Equal(80.0, nDep)
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub ReceiptApplyRefusedKeepsTheTotals()
        OpenCompany()
        Try
            TwoInvoices()
            Dim said As New List(Of String)
            Dim cShown As String = ""
            Dim m As New FrmMain
            ' No answers are queued, so the refusal box gets OK.
            Dim tb = Boxes(said)
            Dim ta = Answer(Of PayInv)(Sub(f)
                                           ' Focus moves as the user's clicks move it: code box, amount, Distribute, grid.
                                           Dim t = Ctl(Of TextBox)(f, "TxtSchCustCode")
                                           t.Focus()
                                           t.Text = "ACME"
                                           Dim a = Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NAmount")
                                           a.Focus()
                                           a.Value = 120D
                                           Dim b = Ctl(Of Button)(f, "BtnDistribute")
                                           b.Focus()
                                           b.PerformClick()
                                           Dim g As DataGridView = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(f, "DbGPay")
                                           Dim nCol As Integer = g.Columns("APPLY").Index
                                           ' 80 on the 100.00 invoice, then 110, more than it owes, refused and abandoned (Esc).
                                           For Each cTyped In {"80", "110"}
                                               g.CurrentCell = g(nCol, 0)
                                               g.BeginEdit(True)
                                               g.EditingControl.Text = cTyped
                                               ' EndEdit returns False when the cell's value is
                                               ' refused. CancelEdit then drops the typed 110, so
                                               ' the cell keeps 80.
                                               If Not g.EndEdit() Then g.CancelEdit()
                                               g.CurrentCell = g(nCol, 1)
                                           Next
                                           cShown = Ctl(Of Label)(f, "LblApplied").Text & " / " & Ctl(Of Label)(f, "LblApply").Text
                                           Ctl(Of Button)(f, "BtnExit").PerformClick()
                                       End Sub)
            m.MnuReceiptsApplyPayments.PerformClick()
            tb.Stop()
            ' Only one message appears, for the 110 typed on the invoice owing 100.00.
            Assert.Equal({"Amount Entered greater then Amount Outstanding!"}, said.ToArray)
            ' 80 applied and 120 - 80 = 40 still to apply; the refused 110 changes neither total.
            Assert.Equal("$80.00 / $40.00", cShown)
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' Each case gives the menu item's name, the runtime type name of the report options form it
    ''' opens, and the text the preview must contain: the invoice number for the listings, the paid
    ''' amount for the paid lists.
    ''' </summary>
    <Theory>
    <InlineData("MnuPayablesReportListbyInvDate", "PrPayList", "V-77")>
    <InlineData("MnuPayablesReportsDetail", "PrPayDetail", "V-77")>
    <InlineData("MnuPayablesReportsListbyAcctype", "PrPayPAT", "V-77")>
    <InlineData("MnuPayablesReportsOutDueList", "PrPayDue", "V-77")>
    <InlineData("MnuPayablesReportsOutstandingList", "PrPayAge", "V-77")>
    <InlineData("MnuPayablesReportsPaidList", "PrPayDet", "$150.00")>
    <InlineData("MnuPayablesReportsPaidListByPayType", "PrPayPayType", "$150.00")>
    Public Sub PayablesReportPreviewsThePayable(ByVal cItem As String, ByVal cForm As String, ByVal cWant As String)
        OpenCompany()
        Try
            PaidPayable()
            Dim said As New List(Of String)
            Dim cText As String = Nothing
            Dim m As New FrmMain
            Dim tb = Boxes(said)
            ' The preview form's step copies the preview's text before closing it.
            Dim tp = Answer(Of PreviewNew)(Sub(f)
                                               cText = Ctl(Of C1.Win.C1Preview.C1PrintPreviewControl)(f, "C1PInv").TextBox.Text
                                               Ctl(Of Button)(f, "BtnExit").PerformClick()
                                           End Sub)
            ' The options form is found by type name because the theory receives it as a string;
            ' it is polled every 200 ms.
            Dim tr As New Timer With {.Interval = 200}
            mTimers.Add(tr)
            AddHandler tr.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If f.GetType.Name = cForm AndAlso f.Visible Then
                                            ' Stopped on the first sighting so Preview is clicked
                                            ' only once.
                                            tr.Stop()
                                            ' Only some options forms have a from-date box. When
                                            ' one does, it is set 30 days back, so the payable
                                            ' dated five days ago lies inside the range.
                                            For Each d In f.Controls.Find("C1DFromDate", True)
                                                DirectCast(d, C1.Win.C1Input.C1DateEdit).Value = Now.Date.AddDays(-30)
                                            Next
                                            Ctl(Of Button)(f, "BtnPreview").PerformClick()
                                            Ctl(Of Button)(f, "BtnExit").PerformClick()
                                        End If
                                    Next
                                End Sub
            tr.Start()
            ' Menu items are looked up by name as properties of the main form, public or not, and
            ' clicked like the fixed items elsewhere.
            CType(m.GetType.GetProperty(cItem, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(m), ToolStripMenuItem).PerformClick()
            tb.Stop()
            ' tr stops itself on its first sighting; Dispose stops it otherwise.
            tp.Stop()
            Assert.Empty(said)
            ' Contains is used because the preview text holds the whole report.
            Assert.Contains(cWant, cText)
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub ChequePrintsToThePreview()
        OpenCompany()
        Try
            PaidPayable()
            ' The layout beside the program, which the screen copies to the data folder when it has none there.
            IO.File.Copy(IO.Path.Combine(IO.Path.GetDirectoryName(Blank), "CHEQ_JALDANIX.FLXR"), SysVar.iDataFilePath & "CHEQ_JALDANIX.FLXR")
            Dim m As New FrmMain
            ' Without payables rights the menu item is refused and no cheque dialog opens.
            SysVar.iUserRight = New String("N"c, 23)
            Dim said As New List(Of String)
            Dim tb = Boxes(said)
            ' If the dialog opened anyway it is closed at once, so the click returns and the
            ' Access Denied assertion decides the outcome.
            Dim tc = Answer(Of QuickChkvb)(Sub(f) f.Close())
            m.MnuPayablesPrintCheque.PerformClick()
            tb.Stop()
            tc.Stop()
            ' The refused click shows exactly one box.
            Assert.Equal({"Access Denied"}, said)
            ' Full rights: 23 'W' characters, the same length as the refusing string.
            SysVar.iUserRight = New String("W"c, 23)
            ' LastShownText is shared static state; clearing it lets the assertions below see only
            ' this cheque's preview.
            C1.Win.C1Preview.C1PrintPreviewControl.LastShownText = ""
            Dim ta = Answer(Of QuickChkvb)(Sub(f)
                                               Ctl(Of TextBox)(f, "TxtVendor").Text = "PARTSCO"
                                               Leave(Ctl(Of TextBox)(f, "TxtVendor"))
                                               Ctl(Of TextBox)(f, "TxtInvoiceNum").Text = "V-77"
                                               ' 1234.56 is expected in the preview grouped as
                                               ' "1,234.56".
                                               Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NAmount").Value = 1234.56D
                                               Ctl(Of Button)(f, "BtnCheque").PerformClick()
                                               Ctl(Of Button)(f, "BtnExit").PerformClick()
                                           End Sub)
            m.MnuPayablesPrintCheque.PerformClick()
            Dim cText = C1.Win.C1Preview.C1PrintPreviewControl.LastShownText
            Assert.Contains("Parts Co", cText)
            Assert.Contains("1,234.56", cText)
            Assert.Contains("V-77", cText)
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub CreditNoteLowersTheInvoiceBalance()
        OpenCompany()
        Try
            TwoInvoices()
            Dim said As New List(Of String)
            Dim m As New FrmMain
            ' Yes saves the adjustment; no other box is expected.
            Dim tb = Boxes(said, "Yes")
            ' Credit detail dialog: a total adjustment of 20.00, validated so the screen can
            ' spread it, then saved.
            Dim tn = Answer(Of DCInvDet)(Sub(f)
                                             Dim n = Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NTotAdj")
                                             n.Value = 20D
                                             Leave(n)
                                             Ctl(Of Button)(f, "BtnSave").PerformClick()
                                         End Sub)
            ' Customer screen: search ACME, open a credit note on the highlighted invoice, then
            ' exit.
            Dim ta = Answer(Of DbCrInv)(Sub(f)
                                            Ctl(Of TextBox)(f, "TxtSchId").Text = "ACME"
                                            Leave(Ctl(Of TextBox)(f, "TxtSchId"))
                                            Ctl(Of Button)(f, "BtnCredit").PerformClick()
                                            Ctl(Of Button)(f, "BtnExit").PerformClick()
                                        End Sub)
            m.MnuReceiptsDBCR.PerformClick()
            tb.Stop()
            Assert.Equal({"Save Adjustment Entered?"}, said.ToArray)
            ' 100.00 owed less the 20.00 credit leaves 80.00; the TRANS row of type 'Y' records
            ' the credit as -20.
            Assert.Equal(80.0, CDbl(Scalar("SELECT OUTSTAND FROM INVOICE WHERE INVOICE = 1001")))
            Assert.Equal(-20.0, CDbl(Scalar("SELECT TOTAL FROM TRANS WHERE TRANSTYPE = 'Y'")))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub CreditNoteSavedAfterANoKeepsItsSign()
        OpenCompany()
        Try
            TwoInvoices()
            Dim said As New List(Of String)
            Dim m As New FrmMain
            ' No refuses the first Save and Yes accepts the second, so the save happens after a
            ' refusal.
            Dim tb = Boxes(said, "No", "Yes")
            Dim tn = Answer(Of DCInvDet)(Sub(f)
                                             Dim n = Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NTotAdj")
                                             n.Value = 20D
                                             Leave(n)
                                             Ctl(Of Button)(f, "BtnSave").PerformClick()
                                             Ctl(Of Button)(f, "BtnSave").PerformClick()
                                         End Sub)
            Dim ta = Answer(Of DbCrInv)(Sub(f)
                                            Ctl(Of TextBox)(f, "TxtSchId").Text = "ACME"
                                            Leave(Ctl(Of TextBox)(f, "TxtSchId"))
                                            Ctl(Of Button)(f, "BtnCredit").PerformClick()
                                            Ctl(Of Button)(f, "BtnExit").PerformClick()
                                        End Sub)
            m.MnuReceiptsDBCR.PerformClick()
            tb.Stop()
            ' Same results as a single save: the refused first attempt must not flip or double the
            ' -20.
            Assert.Equal(80.0, CDbl(Scalar("SELECT OUTSTAND FROM INVOICE WHERE INVOICE = 1001")))
            Assert.Equal(-20.0, CDbl(Scalar("SELECT TOTAL FROM TRANS WHERE TRANSTYPE = 'Y'")))
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub CreditNoteTotalSharesTheServiceCall()
        OpenCompany()
        Try
            TwoInvoices()
            ' Invoice 1001's 100.00 is split as parts 50, labour 25, service call 20 and GST 5,
            ' which add up to its total.
            Exec("UPDATE INVOICE SET PARTS = 50, LABOUR = 25, SERVICECALL = 20, GST = 5 WHERE INVOICE = 1001")
            Dim said As New List(Of String)
            Dim m As New FrmMain
            Dim tb = Boxes(said, "Yes")
            ' Filled inside the dialog after the 20.00 total is validated.
            Dim nCall, nLab As Double
            Dim tn = Answer(Of DCInvDet)(Sub(f)
                                             Dim n = Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NTotAdj")
                                             n.Value = 20D
                                             Leave(n)
                                             nCall = CDbl(Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NServiceCallAdj").Value)
                                             nLab = CDbl(Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NLabourAdj").Value)
                                             Ctl(Of Button)(f, "BtnSave").PerformClick()
                                         End Sub)
            Dim ta = Answer(Of DbCrInv)(Sub(f)
                                            Ctl(Of TextBox)(f, "TxtSchId").Text = "ACME"
                                            Leave(Ctl(Of TextBox)(f, "TxtSchId"))
                                            Ctl(Of Button)(f, "BtnCredit").PerformClick()
                                            Ctl(Of Button)(f, "BtnExit").PerformClick()
                                        End Sub)
            m.MnuReceiptsDBCR.PerformClick()
            tb.Stop()
            ' 20.00 of 100.00 is a fifth: a fifth of the 20.00 service call is 4, and a fifth of
            ' the 25.00 labour is 5.
            Assert.Equal(4.0, nCall)
            Assert.Equal(5.0, nLab)
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PayablesTypeAddedAndADuplicateRefused()
        OpenCompany()
        Try
            Dim said As New List(Of String)
            Dim m As New FrmMain
            Dim tb = Boxes(said)
            ' Counts visits to the code dialog: Save on the first, Cancel on the second.
            Dim nAdd As Integer = 0
            Dim te As New Timer With {.Interval = 200}
            mTimers.Add(te)
            ' The code dialog is driven from its own timer because FrmApType's step clicks Add
            ' twice, and each click opens the dialog while that step waits.
            AddHandler te.Tick, Sub()
                                    For Each f As EditApCode In Application.OpenForms.OfType(Of EditApCode).ToList()
                                        If Not f.Visible Then Continue For
                                        nAdd += 1
                                        Ctl(Of TextBox)(f, "TxtApCode").Text = "FUEL"
                                        ' On the second visit FUEL is already on file, and
                                        ' validating the code raises the duplicate box asserted
                                        ' below.
                                        Leave(Ctl(Of TextBox)(f, "TxtApCode"))
                                        Ctl(Of TextBox)(f, "TxtDescript").Text = "Fuel"
                                        Ctl(Of Button)(f, If(nAdd = 1, "BtnSave", "BtnCancel")).PerformClick()
                                        ' Stopped after the second visit so nothing answers a
                                        ' later dialog.
                                        If nAdd = 2 Then te.Stop()
                                    Next
                                End Sub
            te.Start()
            Dim ta = Answer(Of FrmApType)(Sub(f)
                                              Ctl(Of Button)(f, "BtnAdd").PerformClick()
                                              Ctl(Of Button)(f, "BtnAdd").PerformClick()
                                              Ctl(Of Button)(f, "BtnExit").PerformClick()
                                          End Sub)
            m.MnuPayablesType.PerformClick()
            tb.Stop()
            ' Exactly one box, the duplicate from the second Add; the first save shows nothing.
            Assert.Equal({"Payable Type Code Already on File. Please Enter a Unique Payable Type Code!"}, said.ToArray)
            ' One row, from the first Save; Cancel on the second visit leaves the table as it was.
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM APTYPE")))
            Assert.Equal("Fuel", Scalar("SELECT DESCRIPT FROM APTYPE WHERE APCODE = 'FUEL'").ToString)
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PayablesTypeTableShowsEachDescription()
        OpenCompany()
        Try
            ' Two types seeded in one multi-row INSERT.
            Exec("INSERT INTO APTYPE (APCODE, DESCRIPT) VALUES ('FUEL', 'Fuel'), ('RENT', 'Shop rent')")
            Dim aSeen As New List(Of String)
            Dim m As New FrmMain
            Answer(Of FrmApType)(Sub(f)
                                     Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(f, "DbGPType")
                                     For i As Integer = 0 To g.Splits(0).Rows.Count - 1
                                         ' Each row is read from the grid's cell text as
                                         ' code/description, trimmed; the assertion expects FUEL
                                         ' then RENT.
                                         aSeen.Add(g.Columns("APCODE").CellText(i).Trim & "/" & g.Columns("DESCRIPT").CellText(i).Trim)
                                     Next
                                     Ctl(Of Button)(f, "BtnExit").PerformClick()
                                 End Sub)
            m.MnuPayablesType.PerformClick()
            Assert.Equal({"FUEL/Fuel", "RENT/Shop rent"}, aSeen)
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub OutstandingListShowsCustomersOwing()
        OpenCompany()
        Try
            TwoInvoices()
            ' Runs before ZERO is inserted, so only ACME gets the 150 balance.
            Exec("UPDATE CUSTOMER SET BALANCE = 150")
            ' A customer with nothing owing, which the list must leave out.
            Exec("INSERT INTO CUSTOMER (CUST_ID, COMPANY, BALANCE) VALUES ('ZERO', 'Nothing Owing', 0)")
            Dim nRows As Integer = -1
            Dim cFirst As String = Nothing
            Dim m As New FrmMain
            Dim ta = Answer(Of CustBalList)(Sub(f)
                                                Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(f, "DbGCust")
                                                nRows = g.Splits(0).Rows.Count
                                                ' First cell of the first row, the customer id.
                                                cFirst = g(0, 0).ToString.Trim
                                                Ctl(Of Button)(f, "BtnExit").PerformClick()
                                            End Sub)
            m.MnuReceiptsOutstandingList.PerformClick()
            ' One row, ACME owing 150; ZERO, with a balance of 0, is not listed.
            Assert.Equal(1, nRows)
            Assert.Equal("ACME", cFirst)
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PaidPayableNotEditableAndItsRestPaidByInvoiceDate()
        OpenCompany()
        Try
            PaidPayable()
            Dim said As New List(Of String)
            Dim m As New FrmMain
            ' The payables screen reads the highlighted payable's id from its grid: one with payments is not opened for editing.
            Dim tb = Boxes(said)
            Dim ta = Answer(Of Payable)(Sub(f)
                                            ' Edit on the highlighted payable, which has 150.00
                                            ' paid, must be refused with a message.
                                            Ctl(Of Button)(f, "BtnEdit").PerformClick()
                                            Ctl(Of Button)(f, "BtnExit").PerformClick()
                                        End Sub)
            m.MnuPayablesInvoices.PerformClick()
            tb.Stop()
            ' Mono validates the focused (disabled) vendor box as the screen closes: a second message.
            Assert.Equal("Cannot Edit Payable Invoice. Payment against Invoice on File.", said(0))

            said.Clear()
            ' Yes to post, No to printing the list.
            tb = Boxes(said, "Yes", "No")
            ta = Answer(Of ApPayInv)(Sub(f)
                                         Ctl(Of TextBox)(f, "TxtVendor").Text = "PARTSCO"
                                         ' Invoice-date range from 30 days back to today, covering
                                         ' the payable dated five days ago.
                                         Ctl(Of C1.Win.C1Input.C1DateEdit)(f, "C1DFromDate").Value = Now.Date.AddDays(-30)
                                         Ctl(Of C1.Win.C1Input.C1DateEdit)(f, "C1DToDate").Value = Now.Date
                                         ' 50.00 is exactly the outstanding balance, so posting
                                         ' leaves 0 outstanding and 150 + 50 = 200 paid, with
                                         ' status PAID.
                                         Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NAmount").Value = 50D
                                         Ctl(Of Button)(f, "BtnDistribute").PerformClick()
                                         Ctl(Of Button)(f, "BtnPayAll").PerformClick()
                                         Ctl(Of Button)(f, "BtnPost").PerformClick()
                                         Ctl(Of Button)(f, "BtnExit").PerformClick()
                                     End Sub)
            m.MnuPayablesPaymentsInvDate.PerformClick()
            tb.Stop()
            Assert.Equal({"Post Payable Payment Entered?", "Print Payment List?"}, said.ToArray)
            Assert.Equal(0.0, CDbl(Scalar("SELECT OUTSTAND FROM PAYABLE WHERE PAYID = 1")))
            Assert.Equal(200.0, CDbl(Scalar("SELECT AMT_PAID FROM PAYABLE WHERE PAYID = 1")))
            Assert.Equal("PAID", Scalar("SELECT STATUS FROM PAYABLE WHERE PAYID = 1").ToString.Trim)
            m.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub
End Class
