Imports System.ComponentModel
Imports System.Reflection

''' <summary>The invoice screen's other jobs: payments, void and re-open, printing, work orders, supplies, hours, deductible, notes.</summary>
Public Class InvoiceMoreTests
    ''' <summary>What a screen's event handlers threw (the program would show it and go on).</summary>
    Private ReadOnly errs As New List(Of Exception)

    ''' <summary>
    ''' xUnit builds a new instance for every test. Each test ends by asserting that errs is empty,
    ''' so an exception that reaches Application.ThreadException still fails the test.
    ''' </summary>
    Public Sub New()
        AddHandler Application.ThreadException, Sub(s, e)
                                                    Console.WriteLine(e.Exception.ToString)
                                                    errs.Add(e.Exception)
                                                End Sub
    End Sub

    Private Shared Sub Leave(ByVal c As Control)
        ' Raises the control's Validating handlers through the protected OnValidating, as if focus
        ' had left the field. Setting Text or Value alone does not raise Validating, so screens
        ' that look up or recompute on leaving a field need this call. A Cancel set by a handler
        ' is ignored here.
        GetType(Control).GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New CancelEventArgs})
    End Sub

    Private Shared Sub Sql(ByVal cSql As String)
        ' Same single-statement helper as in the grid tests. The rows go through SysVar.TConn, so
        ' the screens opened afterwards see them.
        Call New VistaDB.Provider.VistaDBCommand(cSql, SysVar.TConn).ExecuteNonQuery()
    End Sub

    ''' <summary>Answers the next message boxes, one by one, with the buttons of these texts (Yes, No, OK).</summary>
    Private Shared Sub AnswerMsg(ParamArray cButtons As String())
        ' n is the index of the next answer in cButtons. The Tick lambda captures it and advances
        ' it after each click.
        Dim n = 0
        ' A message box blocks the code that shows it. A timer ticking on the UI message loop
        ' every 200 ms is what finds and answers the box, so AnswerMsg must be called before the
        ' action that raises the boxes.
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                ' OpenForms is copied with ToList first, because clicking a button
                                ' closes a form and changes the collection.
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    ' Only visible forms whose type name is MessageBoxForm are
                                    ' answered. The box's text and control texts are written to
                                    ' the console to help trace a failing run.
                                    If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                                        Console.WriteLine("MsgBox: " & f.Text & " / " & String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                                        ' The & mnemonic marker is stripped, so a button shown as
                                        ' "&Yes" matches "Yes". First throws if no button has the
                                        ' expected text.
                                        f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = cButtons(n)).PerformClick()
                                        n += 1
                                        ' The timer keeps polling until every given answer has
                                        ' been used, then stops itself.
                                        If n = cButtons.Length Then tm.Stop()
                                        ' Only one box is answered per tick, so boxes that follow
                                        ' one another get the answers in the order they were
                                        ' given.
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>An account customer and an open invoice of $105 for it, shown on the invoice screen.</summary>
    Private Shared Function OpenInvoice() As FrmInvoice
        ' The stored invoice figures agree with the 5% GST rate: parts 100 × 0.05 gives GST 5, 100
        ' + 5 gives the total of 105, and all 105 is outstanding.
        Sql("UPDATE SYSVALUE SET GSTRATE = 0.05, PSTRATE = 0.10")
        ' A CHEQUE pay type is added so the payment screens have one to use.
        Sql("INSERT INTO PAYTYPE (PAYTYPE, DESCRIPTION) VALUES ('CHEQUE', 'Cheque')")
        Sql("INSERT INTO CUSTOMER (CUST_ID, COMPANY, ADDR1, CITY, PROVINCE, PHONE, ACTIVE, DUEDAYS) VALUES ('ACME', 'Acme Trucking', '1 Main St', 'Halifax', 'NS', '9025551234', 1, 30)")
        Sql("INSERT INTO INVOICE (INVOICE, CUST_ID, COMPANY, INVDATE, INVSTAT, STATUS, PARTS, GST, PST, TOTAL, OUTSTAND, ACCT, VOID) VALUES (1001, 'ACME', 'Acme Trucking', '" & Format(Now.Date, "yyyy-MM-dd") & "', 'OPEN', 'DUE', 100, 5, 0, 105, 105, 1, 0)")
        ' The single line is 8 × 12.5 = 100, which matches the PARTS amount on the header.
        Sql("INSERT INTO INVPART (DETID, INVOICE, PARTNO, DESCRIPT, QTY, EACH, PRICE, TOTAL) VALUES (1, 1001, 'FLT100', 'Oil filter', 8, 12.5, 100, 100)")
        Dim inv As New FrmInvoice(1001)
        ' The invoice form is shown modelessly. DoEvents then lets its load run before the test
        ' clicks its menus.
        inv.Show()
        Application.DoEvents()
        Return inv
    End Function

    ''' <summary>The open invoice closed (posted) from its Status menu.</summary>
    Private Shared Function ClosedInvoice() As FrmInvoice
        Dim inv = OpenInvoice()
        ' Yes answers the confirmation that closing the invoice asks for.
        AnswerMsg("Yes")
        inv.MnuInvStatusCloseDisplayedInvoice.PerformClick()
        ' The check is made here so every test built on ClosedInvoice starts from an invoice whose
        ' status is CLOSED.
        Assert.Equal("CLOSED", Scalar("SELECT INVSTAT FROM INVOICE").ToString.Trim)
        Return inv
    End Function

    <Fact>
    Public Sub PaymentOnTheInvoicePaysItOff()
        OpenCompany()
        Try
            Dim inv = ClosedInvoice()
            Answer(Of OnePay)(Sub(p)
                                  ' The message answers are queued inside the OnePay action, just
                                  ' before Save, because the boxes appear only once Save is
                                  ' clicked: Yes first, then No.
                                  AnswerMsg("Yes", "No")
                                  Ctl(Of TextBox)(p, "TxtCheqNo").Text = "555"
                                  Ctl(Of Button)(p, "BtnSave").PerformClick()
                              End Sub)
            inv.MnuInvPaymentOnAccountPaymentOnInvoice.PerformClick()
            ' The payment is stored as a negative TOTAL of -105, the whole outstanding amount of
            ' the 105 invoice.
            Assert.Equal(-105.0, CDbl(Scalar("SELECT TOTAL FROM TRANS WHERE TRANSTYPE = 'P' AND INVOICE = 1001")))
            Assert.Equal("PAID", Scalar("SELECT STATUS FROM INVOICE").ToString.Trim)
            Dim aType As New List(Of String)
            Answer(Of ViewReceipt)(Sub(v)
                                       ' Column 4's text is collected for every row of the
                                       ' receipt's detail grid. The assert needs only one row to
                                       ' read PAYMENT.
                                       For i As Integer = 0 To v.DbGInvDet.Splits(0).Rows.Count - 1
                                           aType.Add(v.DbGInvDet.Columns(4).CellText(i).Trim)
                                       Next
                                       v.BtnExit.PerformClick()
                                   End Sub)
            inv.MnuInvPaymentAllTransactions.PerformClick()
            Assert.Contains("PAYMENT", aType)
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub ReceiptFromTheInvoiceAppliedToItsInvoices()
        OpenCompany()
        Try
            Dim inv = ClosedInvoice()
            Answer(Of PayInv)(Sub(p)
                                  ' The full 105 is typed into the amount field. Leave then raises
                                  ' its Validating handlers, so the amount is taken before
                                  ' Distribute and Pay All run.
                                  Ctl(Of C1.Win.C1Input.C1NumericEdit)(p, "C1NAmount").Value = 105
                                  Leave(Ctl(Of Control)(p, "C1NAmount"))
                                  Ctl(Of Button)(p, "BtnDistribute").PerformClick()
                                  Ctl(Of Button)(p, "BtnPayAll").PerformClick()
                                  ' The answers are queued right before Post, because posting
                                  ' raises the boxes: Yes, then No.
                                  AnswerMsg("Yes", "No")
                                  Ctl(Of Button)(p, "BtnPost").PerformClick()
                                  Ctl(Of Button)(p, "BtnExit").PerformClick()
                              End Sub)
            inv.MnuInvPaymentOnAccountReceipts.PerformClick()
            Assert.Equal(-105.0, CDbl(Scalar("SELECT TOTAL FROM TRANS WHERE TRANSTYPE = 'P' AND INVOICE = 1001")))
            Assert.Equal("PAID", Scalar("SELECT STATUS FROM INVOICE").ToString.Trim)
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub VoidClosedInvoiceReturnsItsPartsToStock()
        OpenCompany()
        Try
            ' Stock starts at QTY 2 with 8 out, and the invoice line holds 8 of FLT100. Voiding
            ' puts the 8 back: 2 + 8 = 10.
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, QTYOUT, COST, PRICE, ACTIVE) VALUES ('FLT100', 'Oil filter', 2, 8, 6, 12.5, 1)")
            Dim inv = ClosedInvoice()
            ' Two Yes answers, one for each confirmation the void path shows.
            AnswerMsg("Yes", "Yes")
            inv.MnuInvStatusVOIDInvoiceDisplayed.PerformClick()
            ' The voided invoice keeps its CLOSED status, with VOID set and TOTAL zeroed.
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM INVOICE WHERE VOID = 1 AND TOTAL = 0 AND INVSTAT = 'CLOSED'")))
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TRANS")))
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM INVPART")))
            Assert.Equal(10L, CLng(Scalar("SELECT QTY FROM PARTS")))
            Assert.True(Ctl(Of Label)(inv, "LblVoid").Visible)
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub BadDebtDateBeforeTheInvoiceDateIsRefused()
        OpenCompany()
        Try
            ' The invoice has no customer row or lines; only its date and BADDEBT flag matter to
            ' this screen.
            Sql("INSERT INTO INVOICE (INVOICE, CUST_ID, INVDATE, INVSTAT, STATUS, TOTAL, OUTSTAND, BADDEBT, VOID) VALUES (1001, 'ACME', '2025-01-10', 'CLOSED', 'DUE', 105, 105, 0, 0)")
            Dim bd As New BadDebt(1001)
            Answer(Of BadDebt)(Sub(f)
                                   ' The bad-debt as-of date is five days before the invoice date,
                                   ' so Save must refuse it with a message answered by OK.
                                   Ctl(Of C1.Win.C1Input.C1DateEdit)(f, "C1DAsOfBD").Value = New Date(2025, 1, 5)
                                   AnswerMsg("OK")
                                   Ctl(Of Button)(f, "BtnSave").PerformClick()
                                   ' If the refusal left the form open, Cancel closes it. The
                                   ' expected result of No ties the outcome to the form's own
                                   ' close path.
                                   If f.DialogResult = DialogResult.None Then Ctl(Of Button)(f, "BtnCancel").PerformClick()
                               End Sub)
            Assert.Equal(DialogResult.No, bd.ShowDialog())
            Assert.Equal(False, Scalar("SELECT BADDEBT FROM INVOICE"))
            bd.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub ReOpenClosedInvoiceOnlyWithTheRight()
        OpenCompany()
        Try
            Dim inv = ClosedInvoice()
            ' A user with view-only rights to re-opening is refused.
            SysVar.iUserRight = "V" & New String("W"c, 5) & "V" & New String("W"c, 16)
            AnswerMsg("OK")
            inv.MnuInvStatusReOpenClosedInvoice.PerformClick()
            Assert.Equal("CLOSED", Scalar("SELECT INVSTAT FROM INVOICE").ToString.Trim)
            ' With every right set to W, re-opening goes ahead after the Yes answer below.
            SysVar.iUserRight = New String("W"c, 23)
            AnswerMsg("Yes")
            inv.MnuInvStatusReOpenClosedInvoice.PerformClick()
            Assert.Equal("OPEN", Scalar("SELECT INVSTAT FROM INVOICE").ToString.Trim)
            ' Re-opening removes the invoice's TRANS rows and keeps its old total of 105 in
            ' REOPEN.
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TRANS")))
            Assert.Equal(105.0, CDbl(Scalar("SELECT TOTAL FROM REOPEN WHERE INVOICE = 1001")))
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub PrintInvoiceMenuFindsAndPreviewsTheInvoice()
        OpenCompany()
        Try
            ' ClosedInvoice is called only for the rows it leaves, so its form is disposed at
            ' once.
            ClosedInvoice().Dispose()
            Dim m As New FrmMain
            Dim nRows As Integer = -1
            ' The actions are nested: PrInv searches and selects row 0, BtnPrintOne opens
            ' PrInvoice, and its Preview opens PreviewNew. Each action is registered before the
            ' click that opens its screen.
            Answer(Of PrInv)(Sub(p)
                                 Ctl(Of Button)(p, "BtnSearch").PerformClick()
                                 Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(p, "DbGInv")
                                 nRows = g.RowCount
                                 g.Bookmark = 0
                                 Answer(Of PrInvoice)(Sub(r)
                                                          Answer(Of PreviewNew)(Sub(v) Ctl(Of Button)(v, "BtnExit").PerformClick())
                                                          Ctl(Of Button)(r, "BtnPreview").PerformClick()
                                                          Ctl(Of Button)(r, "BtnExit").PerformClick()
                                                      End Sub)
                                 Ctl(Of Button)(p, "BtnPrintOne").PerformClick()
                                 Ctl(Of Button)(p, "BtnExit").PerformClick()
                             End Sub)
            m.MnuPrintInvoice.PerformClick()
            Assert.Equal(1, nRows)
            ' The text last shown in a preview is read only after every dialog has closed, so it
            ' holds the printed invoice with its number and line.
            Dim cText = C1.Win.C1Preview.C1PrintPreviewControl.LastShownText
            Assert.Contains("Oil filter", cText)
            Assert.Contains("1001", cText)
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub OpenWorkOrderListOpensTheOrderWhichIsInvoiced()
        OpenCompany()
        Try
            Sql("INSERT INTO CUSTOMER (CUST_ID, COMPANY, ACTIVE, DUEDAYS) VALUES ('ACME', 'Acme Trucking', 1, 30)")
            ' The order's INVOICE is 0 and CANCELLEDWO is 0, so it is listed as open. Its one line
            ' is 2 × 12.5 = 25.
            Sql("INSERT INTO WORDER (ORDERNUM, CUST_ID, COMPANY, ORDDATE, INVOICE, CANCELLEDWO, PARTS, TOTAL) VALUES (501, 'ACME', 'Acme Trucking', '" & Format(Now.Date, "yyyy-MM-dd") & "', 0, 0, 25, 25)")
            Sql("INSERT INTO WOPART (DETID, ORDERNUM, PARTNO, DESCRIPT, QTY, EACH, PRICE, TOTAL) VALUES (1, 501, 'FLT100', 'Oil filter', 2, 12.5, 25, 25)")
            Dim m As New FrmMain
            m.MnuWorkOrderOpenWOList.PerformClick()
            ' The menu shows OpenWO modelessly, so the form is found in OpenForms and not through
            ' Answer.
            Dim ow = Application.OpenForms.OfType(Of OpenWO).First()
            Application.DoEvents()
            Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(ow, "DbGWo")
            Assert.Equal(1, g.RowCount)
            g.Bookmark = 0
            ' BtnSelect opens the order in FrmWO. Yes answers the conversion question, and the
            ' invoice screen that the conversion opens is closed at once, before the order is
            ' closed.
            Answer(Of FrmWO)(Sub(w)
                                 AnswerMsg("Yes")
                                 Answer(Of FrmInvoice)(Sub(i) i.Close())
                                 w.MnuWOToInvoice.PerformClick()
                                 w.Close()
                             End Sub)
            Ctl(Of Button)(ow, "BtnSelect").PerformClick()
            ' The order's INVOICE column now holds the number of the new invoice, so it must be
            ' above 0.
            Dim nInv = CLng(Scalar("SELECT INVOICE FROM WORDER WHERE ORDERNUM = 501"))
            Assert.True(nInv > 0)
            Assert.Equal("OPEN", Scalar("SELECT INVSTAT FROM INVOICE WHERE INVOICE = " & nInv).ToString.Trim)
            ' The part line is carried over at its order price of 25.
            Assert.Equal(25.0, CDbl(Scalar("SELECT PRICE FROM INVPART WHERE INVOICE = " & nInv & " AND PARTNO = 'FLT100'")))
            ' An invoiced order leaves the open list.
            Ctl(Of Button)(ow, "BtnRefresh").PerformClick()
            ' RowCount is read from the same grid object, so the refresh must have rebuilt its
            ' rows in place.
            Assert.Equal(0, g.RowCount)
            ow.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub WorkOrderSearchWithItsDateClearedListsTheLast30Days()
        OpenCompany()
        Try
            ' The order is dated today, inside any span that ends today.
            Sql("INSERT INTO WORDER (ORDERNUM, CUST_ID, COMPANY, ORDDATE, INVOICE, CANCELLEDWO) VALUES (501, 'ACME', 'Acme Trucking', '" & Format(Now.Date, "yyyy-MM-dd") & "', 0, 0)")
            Dim f As New WorkOrder(0, "WORDER_ORDERNUM")
            f.Show()
            Application.DoEvents()
            Dim d = Ctl(Of C1.Win.C1Input.C1DateEdit)(f, "C1DOrdDate")
            ' Clearing the date to DBNull and raising Validating starts the search with no date.
            ' The order from today is the one row expected.
            d.Value = DBNull.Value
            Leave(d)
            Assert.Equal(1, Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(f, "DbGWo").RowCount)
            f.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub ShopSuppliesEnteredOnTheOpenInvoiceOnly()
        OpenCompany()
        Try
            Dim inv = OpenInvoice()
            Answer(Of FrmSup)(Sub(f)
                                  ' Twenty in supplies is saved through FrmSup.
                                  Ctl(Of NumericUpDown)(f, "NumSupplies").Value = 20
                                  Ctl(Of Button)(f, "BtnSave").PerformClick()
                              End Sub)
            inv.MnuInvEditShopSupplies.PerformClick()
            Assert.Equal(20.0, CDbl(Scalar("SELECT SUPPLIES FROM INVOICE")))
            ' The total must be at least 100 + 20. The check uses >= so any tax added on the
            ' supplies is allowed.
            Assert.True(CDbl(Scalar("SELECT TOTAL FROM INVOICE")) >= 120.0)
            ' Closed, the invoice's supplies are refused.
            AnswerMsg("Yes")
            inv.MnuInvStatusCloseDisplayedInvoice.PerformClick()
            ' Once the invoice is closed, OK answers the refusal, and no FrmSup may be left open.
            AnswerMsg("OK")
            inv.MnuInvEditShopSupplies.PerformClick()
            Assert.Empty(Application.OpenForms.OfType(Of FrmSup))
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub TechnicianHoursBookedOnTheInvoice()
        OpenCompany()
        Try
            ' An hourly rate of 30 gives 2.5 h × 30 = 75 in EMPHOURS.TOTAL.
            Sql("INSERT INTO STAFF (ID, FIRSTNAME, LASTNAME, HOURRATE, ACTIVE) VALUES ('BOB', 'Bob', 'Smith', 30, 1)")
            Dim inv = OpenInvoice()
            Dim cGrid As String = ""
            Answer(Of EmpHours)(Sub(f)
                                    ' Add comes first, then hours and employee. Leave on the id
                                    ' runs its lookup before Save.
                                    Ctl(Of Button)(f, "BtnAdd").PerformClick()
                                    Ctl(Of NumericUpDown)(f, "NumHours").Value = 2.5D
                                    Ctl(Of TextBox)(f, "TxtEmpId").Text = "BOB"
                                    Leave(Ctl(Of TextBox)(f, "TxtEmpId"))
                                    Ctl(Of Button)(f, "BtnSave").PerformClick()
                                    Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(f, "DbGEmpHours")
                                    ' The first cell of the first row, trimmed, with the row
                                    ' count: one row for employee BOB.
                                    cGrid = g(0, 0).ToString.Trim & ";" & g.RowCount
                                    Ctl(Of Button)(f, "BtnExit").PerformClick()
                                End Sub)
            inv.MnuInvHours.PerformClick()
            Assert.Equal("BOB;1", cGrid)
            Assert.Equal(75.0, CDbl(Scalar("SELECT TOTAL FROM EMPHOURS WHERE INVOICE = 1001 AND EMPID = 'BOB'")))
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub DeductiblePaidAndItsInvoicePrinted()
        OpenCompany()
        Try
            Dim inv = ClosedInvoice()
            ' Set after closing: the invoice becomes an insurance invoice with a deductible of 50
            ' and a named insured person.
            Sql("UPDATE INVOICE SET INSINV = 1, DEDUCTIBLE = 50, INSURED = 'Jane Doe'")
            Answer(Of DedPay)(Sub(p)
                                  ' Yes, then No, answer the boxes raised when the deductible
                                  ' payment is saved.
                                  AnswerMsg("Yes", "No")
                                  Ctl(Of Button)(p, "BtnSave").PerformClick()
                              End Sub)
            inv.MnuInvDeductiblePayment.PerformClick()
            ' The deductible payment row carries DEDUCTIBLE 50 and, as a payment, TOTAL -50.
            Assert.Equal(50.0, CDbl(Scalar("SELECT DEDUCTIBLE FROM TRANS WHERE TRANSTYPE = 'P' AND DEDPAY = 1 AND INVOICE = 1001")))
            Assert.Equal(-50.0, CDbl(Scalar("SELECT TOTAL FROM TRANS WHERE TRANSTYPE = 'P' AND INVOICE = 1001")))
            Answer(Of PreviewNew)(Sub(v) Ctl(Of Button)(v, "BtnExit").PerformClick())
            inv.MnuInvDeductiblePrintDeductibleInvoice.PerformClick()
            Dim cText = C1.Win.C1Preview.C1PrintPreviewControl.LastShownText
            Assert.Contains("DEDUCTIBLE INVOICE", cText)
            Assert.Contains("Jane Doe", cText)
            ' The deductible is printed as currency, $50.00.
            Assert.Contains("$50.00", cText)
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub NotesEnteredAndDeleted()
        OpenCompany()
        Try
            Dim inv = OpenInvoice()
            Answer(Of InvNote)(Sub(f)
                                   Ctl(Of TextBox)(f, "TxtNotes").Text = "Customer waits for the truck"
                                   Ctl(Of Button)(f, "BtnSave").PerformClick()
                               End Sub)
            inv.MnuInvNotesEnterEditNotes.PerformClick()
            Assert.Equal("Customer waits for the truck", Scalar("SELECT NOTES FROM INVNOTE WHERE INVOICE = 1001").ToString)
            ' Three answers for the delete, in this order: No, Yes, then OK.
            AnswerMsg("No", "Yes", "OK")
            inv.MnuInvNotesDeleteNotes.PerformClick()
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM INVNOTE")))
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub SubletJobAddedAndEdited()
        OpenCompany()
        Try
            Sql("INSERT INTO VENDOR (VENDOR, NAME) VALUES ('GLASS', 'City Glass')")
            Dim inv = OpenInvoice()
            Answer(Of SubLet)(Sub(s)
                                  ' The add dialog's action picks vendor GLASS and runs its lookup
                                  ' through Leave. It enters 2 h at 50 and raises Validating on
                                  ' the rate so the amounts are worked out before Save.
                                  Answer(Of EditSubLet)(Sub(f)
                                                            Ctl(Of TextBox)(f, "TxtVendor").Text = "GLASS"
                                                            Leave(Ctl(Of TextBox)(f, "TxtVendor"))
                                                            Ctl(Of TextBox)(f, "TxtJobDesc").Text = "Windshield"
                                                            Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NHours").Value = 2
                                                            Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NPerHour").Value = 50
                                                            Leave(Ctl(Of Control)(f, "C1NPerHour"))
                                                            Ctl(Of Button)(f, "BtnSave").PerformClick()
                                                        End Sub)
                                  Ctl(Of Button)(s, "BtnAddNew").PerformClick()
                                  ' Edit opens the selected job by its number.
                                  Answer(Of EditSubLet)(Sub(f)
                                                            Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NHours").Value = 3
                                                            ' Hours changed from 2 to 3, then Leave, so the
                                                            ' subtotal is worked out again: 3 × 50 = 150.
                                                            Leave(Ctl(Of Control)(f, "C1NHours"))
                                                            Ctl(Of Button)(f, "BtnSave").PerformClick()
                                                        End Sub)
                                  Ctl(Of Button)(s, "BtnEdit").PerformClick()
                                  Ctl(Of Button)(s, "BtnExit").PerformClick()
                              End Sub)
            inv.MnuInvSubLet.PerformClick()
            ' There is still one row for the invoice, so Edit changed the job that was added
            ' rather than adding another.
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM SUBLET WHERE INVOICE = 1001")))
            Assert.Equal(150.0, CDbl(Scalar("SELECT SUBTOTAL FROM SUBLET WHERE VENDOR = 'GLASS' AND JOBDESC = 'Windshield'")))
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub ServiceCallAddedToTheInvoice()
        OpenCompany()
        Try
            Dim inv = OpenInvoice()
            Dim cGrid As String = ""
            Answer(Of InvServiceCall)(Sub(f)
                                          Ctl(Of Button)(f, "BtnAdd").PerformClick()
                                          Ctl(Of TextBox)(f, "TxtDesc").Text = "Road call"
                                          ' 2 h × 60 = 120, the SUBTOT checked below. The
                                          ' invoice's SERVICECALL must be at least that.
                                          Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NHours").Value = 2
                                          Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NPerHour").Value = 60
                                          Leave(Ctl(Of Control)(f, "C1NPerHour"))
                                          Ctl(Of Button)(f, "BtnSave").PerformClick()
                                          Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(f, "DbGSCall")
                                          ' Column 1 holds the description and column 4 holds a
                                          ' number that must equal the INVCALLID stored for the
                                          ' call.
                                          cGrid = g(0, 1).ToString.Trim & ";" & Val(g(0, 4).ToString)
                                          Ctl(Of Button)(f, "BtnExit").PerformClick()
                                      End Sub)
            inv.MnuInvEditInvoiceServiceCall.PerformClick()
            Dim nId = CLng(Scalar("SELECT INVCALLID FROM INVCALL WHERE INVOICE = 1001"))
            Assert.Equal("Road call;" & nId, cGrid)
            Assert.Equal(120.0, CDbl(Scalar("SELECT SUBTOT FROM INVCALL")))
            Assert.True(CDbl(Scalar("SELECT SERVICECALL FROM INVOICE")) >= 120.0)
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub VehicleDocumentAddedViewedAndDeletedFromTheInvoice()
        OpenCompany()
        Try
            Dim cImg = IO.Path.Combine(SysVar.iDataFilePath, "scan.png")
            ' A blank 40 × 30 PNG is written into the data folder so the document has a real image
            ' file to store and view.
            Using b As New System.Drawing.Bitmap(40, 30)
                b.Save(cImg, System.Drawing.Imaging.ImageFormat.Png)
            End Using
            Sql("INSERT INTO TRUCK (TRUCKID, CUST_ID, UNITNO, VEH_ID) VALUES (7, 'ACME', 'U12', '1FTXX123')")
            Dim inv = OpenInvoice()
            ' TRUCKID is set after the invoice form is open, linking the invoice to truck 7 before
            ' the documents menu is clicked.
            Sql("UPDATE INVOICE SET TRUCKID = 7")
            Dim nRows = -1
            Answer(Of FrmTrDoc)(Sub(d)
                                    Answer(Of EdTrDoc)(Sub(f)
                                                           Ctl(Of TextBox)(f, "TxtFileName").Text = cImg
                                                           Ctl(Of TextBox)(f, "TxtDocName").Text = "Registration"
                                                           Ctl(Of TextBox)(f, "TxtDocDesc").Text = "Vehicle registration 2026"
                                                           Ctl(Of Button)(f, "BtnSave").PerformClick()
                                                       End Sub)
                                    Ctl(Of Button)(d, "BtnAdd").PerformClick()
                                    Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(d, "DbGDoc")
                                    nRows = g.RowCount
                                    g.Bookmark = 0
                                    ' The preview's action is registered just before View, and Yes
                                    ' is queued just before Delete, so each answer meets the
                                    ' screen or box it is for.
                                    Answer(Of PreviewNew)(Sub(v) Ctl(Of Button)(v, "BtnExit").PerformClick())
                                    Ctl(Of Button)(d, "BtnView").PerformClick()
                                    AnswerMsg("Yes")
                                    Ctl(Of Button)(d, "BtnDel").PerformClick()
                                    Ctl(Of Button)(d, "BtnExit").PerformClick()
                                End Sub)
            inv.MnuInvVehicleDocuments.PerformClick()
            Assert.Equal(1, nRows)
            Assert.Contains("Vehicle registration 2026", C1.Win.C1Preview.C1PrintPreviewControl.LastShownText)
            ' After the Yes, the document row is gone from TRDOC.
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TRDOC")))
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub CreditCardLinkOpensTheCustomersCards()
        OpenCompany()
        Try
            Sql("UPDATE SYSVALUE SET COMPANY = 'CLIENT 10A GARAGE'")
            ' The company name is changed and LoadDefaults is run again before the invoice opens.
            ' The credit-card link is then expected to be visible.
            SysFunc.LoadDefaults()
            ' Three cards are inserted, two for ACME and one for OTHER. Only the two for ACME may
            ' be listed.
            Sql("INSERT INTO CCNUM (CCNUMBER, EXPIRYDATE, CUST_ID, CCID, NAMEONCARD, PAYTYPE) VALUES ('4111111111111111', '12/30', 'ACME', 1, 'J Smith', 'VISA'), ('5500000000000004', '06/29', 'ACME', 2, 'J Smith', 'MC'), ('4012888888881881', '01/28', 'OTHER', 3, 'A Other', 'VISA')")
            Dim inv = OpenInvoice()
            Dim lnk = Ctl(Of LinkLabel)(inv, "LnkCreditCard")
            Assert.True(lnk.Visible)
            Dim aCards As New List(Of String)
            Answer(Of FrmCC)(Sub(f)
                                 Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(f, "DbGCCNum")
                                 For r = 0 To g.RowCount - 1
                                     aCards.Add(g(r, "CCNUMBER").ToString.Trim)
                                 Next
                                 Ctl(Of Button)(f, "BtnExit").PerformClick()
                             End Sub)
            ' A left click at the middle of the link (WM_LBUTTONDOWN, WM_LBUTTONUP), as the window system hands it to the control.
            Dim wnd = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
            ' lParam holds y in its high 16 bits and x in its low 16 bits. A link 20 high and 100
            ' wide gives (10 << 16) Or 50, its middle point.
            Dim xy = New IntPtr((lnk.Height \ 2) << 16 Or (lnk.Width \ 2))
            ' wParam is 1 (left button held) for the press and zero for the release. The pair is
            ' handed to the link's own WndProc so it handles them as a real click.
            wnd.Invoke(lnk, {Message.Create(lnk.Handle, &H201, New IntPtr(1), xy)})
            wnd.Invoke(lnk, {Message.Create(lnk.Handle, &H202, IntPtr.Zero, xy)})
            ' Sorted so the assert does not depend on the grid's row order.
            aCards.Sort()
            Assert.Equal({"4111111111111111", "5500000000000004"}, aCards)
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub CreditCardAddedWithTheFirstCardType()
        OpenCompany()
        Try
            Sql("UPDATE SYSVALUE SET COMPANY = 'CLIENT 10A GARAGE'")
            SysFunc.LoadDefaults()
            ' MC comes before VISA. The card saved without a type chosen is expected to take MC.
            Sql("INSERT INTO PAYTYPE (PAYTYPE, DESCRIPTION, REQNUMBER) VALUES ('MC', 'MasterCard', 1), ('VISA', 'Visa', 1)")
            Dim inv = OpenInvoice()
            Dim lnk = Ctl(Of LinkLabel)(inv, "LnkCreditCard")
            Answer(Of FrmCC)(Sub(f)
                                 Answer(Of FrmCCard)(Sub(c)
                                                         Dim t = Ctl(Of TextBox)(c, "TxtCCNumber")
                                                         t.Text = "4111111111111111"
                                                         ' Leave after typing the number runs its validation
                                                         ' before Save.
                                                         Leave(t)
                                                         Ctl(Of Button)(c, "BtnSave").PerformClick()
                                                     End Sub)
                                 Ctl(Of Button)(f, "BtnAdd").PerformClick()
                                 Ctl(Of Button)(f, "BtnExit").PerformClick()
                             End Sub)
            Dim wnd = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim xy = New IntPtr((lnk.Height \ 2) << 16 Or (lnk.Width \ 2))
            wnd.Invoke(lnk, {Message.Create(lnk.Handle, &H201, New IntPtr(1), xy)})
            wnd.Invoke(lnk, {Message.Create(lnk.Handle, &H202, IntPtr.Zero, xy)})
            Assert.Equal("MC", Scalar("SELECT PAYTYPE FROM CCNUM WHERE CCNUMBER = '4111111111111111'").ToString.Trim)
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub FirstLienHolderAddedFromTheInvoice()
        OpenCompany()
        Try
            Sql("INSERT INTO TRUCK (TRUCKID, CUST_ID, UNITNO) VALUES (7, 'ACME', 'U12')")
            Dim inv = OpenInvoice()
            Sql("UPDATE INVOICE SET TRUCKID = 7")
            Dim nRows = -1
            Answer(Of FrmLienInv)(Sub(l)
                                      ' The lien-holder screen's Add opens FrmTrOwn, which adds a
                                      ' holder with only a company name, saves and exits. The lien
                                      ' grid then counts one row.
                                      Answer(Of FrmTrOwn)(Sub(o)
                                                              Ctl(Of Button)(o, "BtnAdd").PerformClick()
                                                              Ctl(Of TextBox)(o, "TxtCompany").Text = "First Bank"
                                                              Ctl(Of Button)(o, "BtnSave").PerformClick()
                                                              Ctl(Of Button)(o, "BtnExit").PerformClick()
                                                          End Sub)
                                      Ctl(Of Button)(l, "BtnAdd").PerformClick()
                                      nRows = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(l, "DbGTrOwn").RowCount
                                      Ctl(Of Button)(l, "BtnExit").PerformClick()
                                  End Sub)
            inv.MnuInvVehicleLienHolders.PerformClick()
            Assert.Equal(1, nRows)
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    ''' <summary>Presses Preview on a print screen, closes the preview and the screen; returns the previewed text.</summary>
    Private Shared Function PreviewOf(Of T As Form)(ByVal cButton As String, ByVal cExit As String, ByVal act As Action) As String
        Answer(Of T)(Sub(p)
                         ' Closes the preview as soon as it shows, so the Preview click returns
                         ' and the print screen can be exited.
                         Answer(Of PreviewNew)(Sub(v) Ctl(Of Button)(v, "BtnExit").PerformClick())
                         Ctl(Of Button)(p, cButton).PerformClick()
                         Ctl(Of Button)(p, cExit).PerformClick()
                     End Sub)
        ' act must open a screen of type T, because the action above is registered for T.
        act()
        ' Read after every screen has closed, so it holds the text of the preview just shown.
        Return C1.Win.C1Preview.C1PrintPreviewControl.LastShownText
    End Function

    <Fact>
    Public Sub EnvelopePrintedWithTheCustomersAddress()
        OpenCompany()
        Try
            Dim inv = OpenInvoice()
            ' The envelope screen's button is BtnPrint, and it still leads to a PreviewNew.
            Dim cText = PreviewOf(Of FrmEnv)("BtnPrint", "BtnExit", Sub() inv.MnuInvPrintAddressOnEnvelope.PerformClick())
            Assert.Contains("Acme Trucking", cText)
            Assert.Contains("1 Main St", cText)
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub EstimateAndWorkOrderPrinted()
        OpenCompany()
        Try
            Sql("INSERT INTO CUSTOMER (CUST_ID, COMPANY, ADDR1, CITY, PROVINCE, ACTIVE) VALUES ('ACME', 'Acme Trucking', '1 Main St', 'Halifax', 'NS', 1)")
            Sql("INSERT INTO ESTIMATE (ESTNUM, CUST_ID, COMPANY, ESTDATE, PARTS, TOTAL) VALUES (301, 'ACME', 'Acme Trucking', '" & Format(Now.Date, "yyyy-MM-dd") & "', 80, 80)")
            Sql("INSERT INTO ESTPART (DETID, ESTNUM, PARTNO, DESCRIPT, QTY, EACH, PRICE) VALUES (1, 301, 'BRK200', 'Brake pad set', 1, 80, 80)")
            Sql("INSERT INTO WORDER (ORDERNUM, CUST_ID, COMPANY, ORDDATE, INVOICE, CANCELLEDWO, PARTS, TOTAL) VALUES (501, 'ACME', 'Acme Trucking', '" & Format(Now.Date, "yyyy-MM-dd") & "', 0, 0, 25, 25)")
            Sql("INSERT INTO WOPART (DETID, ORDERNUM, PARTNO, DESCRIPT, QTY, EACH, PRICE, TOTAL) VALUES (1, 501, 'FLT100', 'Oil filter', 2, 12.5, 25, 25)")
            ' FrmMain is created but not shown. Its menus still open FrmEst modelessly, which is
            ' then found in OpenForms.
            Dim m As New FrmMain
            m.MnuEstimates.PerformClick()
            Dim est = Application.OpenForms.OfType(Of FrmEst).First()
            Dim cText = PreviewOf(Of PrEst)("BtnPreview", "BtnExit", Sub() est.MnuPrintEstimate.PerformClick())
            Assert.Contains("Brake pad set", cText)
            est.Dispose()
            ' The work order is opened directly by its number and shown so its menu can be used.
            Dim wo As New FrmWO(501)
            wo.Show()
            Application.DoEvents()
            cText = PreviewOf(Of PrWorkOrder)("BtnPreview", "BtnExit", Sub() wo.MnuWOPrintWorkOrder.PerformClick())
            Assert.Contains("Oil filter", cText)
            wo.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    ''' <summary>
    ''' Without a licence the 20-invoice demo limit stays: with 19 on file a new one still opens its header.
    ''' (Past the limit the program opens a web address, so that path is not run here.)
    ''' </summary>
    <Fact>
    Public Sub DemoLimitStillLetsTheTwentiethInvoiceStart()
        OpenCompany()
        Try
            Sql("INSERT INTO CUSTOMER (CUST_ID, COMPANY, ACTIVE) VALUES ('ACME', 'Acme Trucking', 1)")
            ' 19 invoices, numbered 1001 to 1019.
            For n = 1 To 19
                Sql("INSERT INTO INVOICE (INVOICE, CUST_ID, COMPANY, INVSTAT, STATUS, VOID) VALUES (" & (1000 + n) & ", 'ACME', 'Acme Trucking', 'OPEN', 'DUE', 0)")
            Next
            Assert.False(SysVar.iLicense)
            Dim inv As New FrmInvoice(1001)
            inv.Show()
            Application.DoEvents()
            Dim lHead = False
            ' No answers the one message raised before the header screen opens.
            AnswerMsg("No")
            Answer(Of InvHead)(Sub(h)
                                   lHead = True
                                   Ctl(Of Button)(h, "BtnCancel").PerformClick()
                               End Sub)
            inv.MnuInvNew.PerformClick()
            Assert.True(lHead)
            ' The header was cancelled, so the count is still 19 and no invoice was added.
            Assert.Equal(19L, CLng(Scalar("SELECT COUNT(*) FROM INVOICE")))
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub VehicleScreenOpensTheSelectedVehiclesDocuments()
        OpenCompany()
        Try
            Sql("INSERT INTO CUSTOMER (CUST_ID, COMPANY, ACTIVE) VALUES ('ACME', 'Acme Trucking', 1)")
            Sql("INSERT INTO TRUCK (TRUCKID, CUST_ID, UNITNO, VEH_ID) VALUES (7, 'ACME', 'U12', '1FTXX123')")
            Sql("INSERT INTO TRUCK (TRUCKID, CUST_ID, UNITNO, VEH_ID) VALUES (8, 'ACME', 'U14', '1FTXX999')")
            Sql("INSERT INTO TRDOC (DOCID, TRUCKID, DOCNAME, DOCDESC) VALUES (1, 8, 'Permit', 'Oversize permit')")
            Dim ct As New CUSTTRUCK("ACME")
            ct.Show()
            Application.DoEvents()
            Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(ct, "DbGTruck")
            ' Row 1 is the second truck, id 8 and unit U14, the only truck with a document.
            g.Bookmark = 1
            Dim cDoc As String = ""
            Answer(Of FrmTrDoc)(Sub(d)
                                    Dim dg = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(d, "DbGDoc")
                                    ' The message label, the row count and the first cell of the
                                    ' first row. These must show unit U14 and its one document,
                                    ' Permit.
                                    cDoc = Ctl(Of Label)(d, "LblMsg").Text & ";" & dg.RowCount & ";" & dg(0, 0).ToString.Trim
                                    Ctl(Of Button)(d, "BtnExit").PerformClick()
                                End Sub)
            ct.MnuTruckDocs.PerformClick()
            Assert.Contains("U14", cDoc)
            Assert.EndsWith(";1;Permit", cDoc)
            ct.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub OlderSubletJobKeepsItsStoredTaxWhenOpened()
        OpenCompany()
        Try
            ' GSTDATE is the change-over: 0.05 applies from it and 0.07 before it. The job's
            ' SUBDATE falls before GSTDATE, so its stored 80 × 0.07 = 5.6 and 80 + 5.6 = 85.6 must
            ' be shown as is.
            Sql("UPDATE SYSVALUE SET GSTDATE = '2024-01-01', GSTRATE = 0.05, OLDGSTRATE = 0.07")
            Sql("INSERT INTO SUBLET (SUBLETNO, INVOICE, VENDOR, JOBDESC, SUBDATE, HOURS, PERHOUR, SUBTOTAL, GST, PST, TOTAL, CHGGST, CHGPST) VALUES (1, 1001, 'GLASS', 'Windshield', '2023-06-01', 1, 80, 80, 5.6, 0, 85.6, 1, 0)")
            ' Opened in "VIEW" mode on invoice 1001's job number 1.
            Dim f As New EditSubLet(1001, 1, False, "VIEW")
            f.Show()
            Application.DoEvents()
            ' Taxed at the old 7% rate of its own date, as stored.
            Assert.Equal(5.6, CDbl(Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NGST").Value))
            Assert.Equal(85.6, CDbl(Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "C1NTotal").Value))
            f.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub OpenInvoiceShowsItsPartPayment()
        OpenCompany()
        Try
            Sql("INSERT INTO CUSTOMER (CUST_ID, COMPANY, ACTIVE) VALUES ('ACME', 'Acme Trucking', 1)")
            ' 40 of the 105 total is paid, which leaves 105 − 40 = 65 outstanding.
            Sql("INSERT INTO INVOICE (INVOICE, CUST_ID, COMPANY, INVDATE, INVSTAT, STATUS, PARTS, GST, PST, TOTAL, AMT_PAID, OUTSTAND, ACCT, VOID) VALUES (1001, 'ACME', 'Acme Trucking', '" & Format(Now.Date, "yyyy-MM-dd") & "', 'OPEN', 'DUE', 100, 5, 0, 105, 40, 65, 1, 0)")
            Dim inv As New FrmInvoice(1001)
            inv.Show()
            Application.DoEvents()
            Assert.Equal("$40.00", inv.LblAmt_Paid.Text)
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub PickedLabourRateKeepsItsTaxableAmountOnWorkOrderAndEstimate()
        OpenCompany()
        Try
            Sql("INSERT INTO CUSTOMER (CUST_ID, COMPANY, ACTIVE) VALUES ('ACME', 'Acme Trucking', 1)")
            ' BRAKES sets 2 hours. Its first rate is 90 with 60 taxable an hour, and its second is
            ' 100 with 70 taxable.
            Sql("INSERT INTO LABOUR (LABNO, DESCRIPT, HOURS, PRICE, PSTAMT, PRICE2, PSTAMT2) VALUES ('BRAKES', 'Replace brake pads', 2, 90, 60, 100, 70)")
            Sql("INSERT INTO WORDER (ORDERNUM, CUST_ID, COMPANY, ORDDATE, INVOICE, CANCELLEDWO) VALUES (501, 'ACME', 'Acme Trucking', '" & Format(Now.Date, "yyyy-MM-dd") & "', 0, 0)")
            Sql("INSERT INTO ESTIMATE (ESTNUM, CUST_ID, COMPANY, ESTDATE) VALUES (301, 'ACME', 'Acme Trucking', '" & Format(Now.Date, "yyyy-MM-dd") & "')")
            ' Hours, code, then the rate left as the code gave it, or after the 2nd rate (70.00
            ' taxable an hour) is picked from the list; then 2 h at 50.00 retyped as a -50.00 credit.
            Dim Lines = Sub(l As Form)
                            Dim nEach = Ctl(Of C1.Win.C1Input.C1NumericEdit)(l, "C1NEach")
                            ' Two passes: the first keeps the rate the code gave, the second picks
                            ' the second rate from the list.
                            For Each lPick In {False, True}
                                Ctl(Of Button)(l, "BtnAdd").PerformClick()
                                Ctl(Of C1.Win.C1Input.C1NumericEdit)(l, "C1NHours").Value = 2
                                Leave(Ctl(Of Control)(l, "C1NHours"))
                                Ctl(Of TextBox)(l, "TxtLabNo").Text = "BRAKES"
                                Leave(Ctl(Of TextBox)(l, "TxtLabNo"))
                                If lPick Then
                                    ' Into the rate, which shows the list, then onto the list, as the clicks go.
                                    nEach.Focus()
                                    Dim lp = Ctl(Of ListBox)(l, "C1LPrice")
                                    lp.Focus()
                                    ' SelectedIndex 1 is the list's second entry, the rate with 70
                                    ' taxable.
                                    lp.SelectedIndex = 1
                                    ' DoubleClick is raised through the protected OnDoubleClick,
                                    ' as a mouse double-click on the list would raise it.
                                    GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lp, {EventArgs.Empty})
                                End If
                                Leave(nEach)
                                Ctl(Of Button)(l, "BtnSave").PerformClick()
                            Next
                            Ctl(Of Button)(l, "BtnAdd").PerformClick()
                            Ctl(Of C1.Win.C1Input.C1NumericEdit)(l, "C1NHours").Value = 2
                            Leave(Ctl(Of Control)(l, "C1NHours"))
                            ' The rate is first entered as 50, then retyped as -50, with Leave
                            ' after each, so the screen handles a change to a negative rate.
                            nEach.Value = 50
                            Leave(nEach)
                            nEach.Value = -50
                            Leave(nEach)
                            Ctl(Of Button)(l, "BtnSave").PerformClick()
                            Ctl(Of Button)(l, "BtnExit").PerformClick()
                        End Sub
            Dim wo As New FrmWO(501)
            wo.Show()
            Application.DoEvents()
            ' The same Lines routine drives both WOLab and EstLab, so both screens must store the
            ' same amounts.
            Answer(Of WOLab)(Sub(l) Lines(l))
            wo.MnuWOLabour.PerformClick()
            wo.Dispose()
            Dim m As New FrmMain
            m.MnuEstimates.PerformClick()
            Dim est = Application.OpenForms.OfType(Of FrmEst).First()
            Answer(Of EstLab)(Sub(l) Lines(l))
            est.MnuEditEstLabour.PerformClick()
            est.Dispose()
            ' Taxable amounts are hours × taxable rate: 2 × 60 = 120 kept, 2 × 70 = 140 picked,
            ' and 2 × -50 = -100 for the credit.
            Assert.Equal("120.0,140.0,-100.0", Scalar("SELECT GROUP_CONCAT(PSTAMT) FROM WOLAB").ToString)
            Assert.Equal("120.0,140.0,-100.0", Scalar("SELECT GROUP_CONCAT(PSTAMT) FROM ESTLAB").ToString)
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
End Class
