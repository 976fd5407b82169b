Imports System.ComponentModel
Imports System.Reflection

''' <summary>
''' Drives the invoice, work order and estimate screens the way a user would, through menu clicks,
''' buttons and Validating events. Each test works on a company opened for it and checks the rows
''' the screens write, or the values they show.
''' </summary>
Public Class InvoiceTests
    ''' <summary>What a screen's event handlers threw (the program would show it and go on).</summary>
    Private ReadOnly errs As New List(Of Exception)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so errs starts empty each time. The handler is
    ''' attached here, before any test opens a screen.
    ''' </summary>
    Public Sub New()
        ' The full exception text goes to the test output, so a failing Assert.Empty(errs) can be
        ' traced back to the handler that threw.
        AddHandler Application.ThreadException, Sub(s, e)
                                                    Console.WriteLine(e.Exception.ToString)
                                                    errs.Add(e.Exception)
                                                End Sub
    End Sub

    ''' <summary>Leaves a field as the user does with Tab: its Validating runs.</summary>
    Private Shared Sub Leave(ByVal c As Control)
        ' OnValidating is protected, so it is reached by reflection. Invoking it raises the
        ' control's Validating handlers with a fresh CancelEventArgs. Its Cancel result is ignored
        ' here, and focus never moves, so Validated is not raised.
        GetType(Control).GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New CancelEventArgs})
    End Sub

    ''' <summary>
    ''' Seeds or changes rows directly on SysVar.TConn, for the screens to read afterwards. The
    ''' affected-row count is discarded.
    ''' </summary>
    Private Shared Sub Sql(ByVal cSql As String)
        Call New VistaDB.Provider.VistaDBCommand(cSql, SysVar.TConn).ExecuteNonQuery()
    End Sub

    ''' <summary>Answers the next message boxes, one by one, with the buttons of these texts (Yes, No, OK).</summary>
    Private Shared Sub AnswerMsg(ParamArray cButtons As String())
        ' n is captured by the Tick lambda, so it keeps its place in cButtons from one tick to the
        ' next.
        Dim n = 0
        ' Tick, Interval and Start make this the Windows Forms timer. It ticks on the UI thread's
        ' message loop, including the nested loop a modal box runs. So a box raised by a click is
        ' answered while that click has not yet returned.
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                ' ToList takes a snapshot first, because clicking a button closes
                                ' the box and changes OpenForms while the loop is still running.
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    ' Boxes are recognised only by their type name and visibility,
                                    ' so any other form that happens to be open is left alone.
                                    If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                                        Console.WriteLine("MsgBox: " & f.Text & " / " & String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                                        ' The "&" is removed because mnemonic markers such as
                                        ' "&Yes" would not equal "Yes". If no button text matches,
                                        ' First throws inside the tick.
                                        f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = cButtons(n)).PerformClick()
                                        n += 1
                                        ' The timer stops after the last expected answer. If fewer
                                        ' boxes appear than texts given, it keeps ticking until
                                        ' the test process ends.
                                        If n = cButtons.Length Then tm.Stop()
                                        ' Only one box is answered per tick. A second box raised
                                        ' in reply to the first is clicked on a later tick, at
                                        ' least 200 ms later.
                                        Exit For
                                    End If
                                Next
                            End Sub
        ' The caller must set this up before the action that raises the box, because that action
        ' does not return until the box is closed.
        tm.Start()
    End Sub

    ''' <summary>
    ''' Sets GST to 5% and PST to 10%, adds the customer ACME with 30 due days, and adds two parts
    ''' (FLT100 at 12.50, BRK200 at 80.00) and two labour codes (OILCHG 1 h and BRAKES 2 h, both at
    ''' 90). Worked through: two filters plus one pad set give 25 + 80 = 105, and 1 h + 2 h at 90
    ''' give 270, so 375 in all, as the later tests assert.
    ''' </summary>
    Private Shared Sub Masters()
        Sql("UPDATE SYSVALUE SET GSTRATE = 0.05, PSTRATE = 0.10")
        Sql("INSERT INTO CUSTOMER (CUST_ID, COMPANY, ADDR1, CITY, PROVINCE, PHONE, ACTIVE, DUEDAYS) VALUES ('ACME', 'Acme Trucking', '1 Main St', 'Halifax', 'NS', '9025551234', 1, 30)")
        Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, COST, PRICE, ACTIVE, CHGGST) VALUES ('FLT100', 'Oil filter', 10, 6, 12.5, 1, 1)")
        Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, COST, PRICE, ACTIVE, CHGGST) VALUES ('BRK200', 'Brake pad set', 5, 40, 80, 1, 1)")
        Sql("INSERT INTO LABOUR (LABNO, DESCRIPT, HOURS, PRICE, CHGGST) VALUES ('OILCHG', 'Change oil and filter', 1, 90, 1)")
        Sql("INSERT INTO LABOUR (LABNO, DESCRIPT, HOURS, PRICE, CHGGST) VALUES ('BRAKES', 'Replace brake pads', 2, 90, 1)")
    End Sub

    ''' <summary>Adds one line on a parts or labour screen: Add, quantity/hours, code (tabbed out of), Save.</summary>
    Private Shared Sub AddLine(ByVal f As Form, ByVal cCodeBox As String, ByVal cCode As String, ByVal cQtyBox As String, ByVal nQty As Double)
        ' Add comes first so the fields are filled in entry mode, not into the row already shown.
        Ctl(Of Button)(f, "BtnAdd").PerformClick()
        ' The quantity is set before the code is left, so the code's Validating runs with that
        ' quantity already in place.
        Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, cQtyBox).Value = nQty
        Ctl(Of TextBox)(f, cCodeBox).Text = cCode
        Leave(Ctl(Of TextBox)(f, cCodeBox))
        ' The quantity's Validating runs after the code's, so by then it is working on a line
        ' whose code has been validated.
        Leave(Ctl(Of Control)(f, cQtyBox))
        Ctl(Of Button)(f, "BtnSave").PerformClick()
    End Sub

    ''' <summary>
    ''' Creates an invoice through its header, parts screen and labour screen, reopens it by number,
    ''' then prints it. Printing an open invoice also closes it.
    ''' </summary>
    <Fact>
    Public Sub InvoiceWithPartsAndLabourSavedReopenedAndPrinted()
        ' OpenCompany and CloseCompany bracket every test. The Finally block runs CloseCompany
        ' even when an assertion fails part way.
        OpenCompany()
        Try
            Masters()
            ' The main form is never shown; its menu items are clicked directly.
            Dim m As New FrmMain
            m.MnuInvoicing.PerformClick()
            ' The invoicing menu leaves a FrmInvoice among the open forms, and First picks it up
            ' for the menu clicks below.
            Dim inv = Application.OpenForms.OfType(Of FrmInvoice).First()
            ' The header handler is given ahead of the MnuInvNew click that leads to that screen.
            ' Every Answer call below keeps the same order: the handler comes before the click.
            Answer(Of InvHead)(Sub(h)
                                   Ctl(Of TextBox)(h, "TxtCust_Id").Text = "ACME"
                                   ' The customer code is validated, as Tab would do it, before
                                   ' Save reads the header.
                                   Leave(Ctl(Of TextBox)(h, "TxtCust_Id"))
                                   Ctl(Of Button)(h, "BtnSave").PerformClick()
                               End Sub)
            inv.MnuInvNew.PerformClick()
            ' Saving the header leaves exactly one INVOICE row. The next query reads that row's
            ' number, and it relies on there being only one.
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM INVOICE")))
            Dim nInv = CLng(Scalar("SELECT INVOICE FROM INVOICE"))
            ' The labour handler is registered inside the parts handler, ahead of BtnLabour, so
            ' the labour screen opened from the parts screen is answered too.
            Answer(Of InvPart)(Sub(p)
                                   AddLine(p, "TxtPartNo", "FLT100", "C1NQty", 2)
                                   AddLine(p, "TxtPartNo", "BRK200", "C1NQty", 1)
                                   Answer(Of InvLab)(Sub(l)
                                                         AddLine(l, "TxtLabNo", "OILCHG", "C1NHours", 1)
                                                         AddLine(l, "TxtLabNo", "BRAKES", "C1NHours", 2)
                                                         Ctl(Of Button)(l, "BtnExit").PerformClick()
                                                     End Sub)
                                   Ctl(Of Button)(p, "BtnLabour").PerformClick()
                               End Sub)
            inv.MnuInvParts.PerformClick()
            ' Each AddLine call gives one row: FLT100 and BRK200 here, then OILCHG and BRAKES in
            ' INVLAB.
            Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM INVPART WHERE INVOICE = " & nInv)))
            Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM INVLAB WHERE INVOICE = " & nInv)))
            ' The totals are printed to the test log only; nothing here asserts them.
            Console.WriteLine(Scalar("SELECT 'parts ' || PARTS || ' labour ' || LABOUR || ' gst ' || GST || ' pst ' || PST || ' total ' || TOTAL FROM INVOICE"))
            ' The first invoice screen is disposed, so the reopened one below is a fresh form
            ' loaded from the saved number.
            inv.Dispose()

            ' Reopened: the screen shows the saved totals, the parts screen the two lines.
            inv = New FrmInvoice(nInv)
            inv.Show()
            ' Pending window messages from Show are processed before the labels are read.
            Application.DoEvents()
            ' 2 × 12.50 + 1 × 80.00 = 105.00 for parts, and 1 × 90 + 2 × 90 = 270.00 for labour.
            ' Both are shown as currency text.
            Assert.Equal("$105.00", Ctl(Of Label)(inv, "LblParts").Text)
            Assert.Equal("$270.00", Ctl(Of Label)(inv, "LblLabour").Text)
            Dim cParts As String = ""
            Answer(Of InvPart)(Sub(p)
                                   Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(p, "DbGInvPart")
                                   ' Column 0 holds the part number, and the expected string has
                                   ' the lines in the order they were entered.
                                   For r = 0 To g.RowCount - 1
                                       cParts &= g(r, 0).ToString.Trim & ";"
                                   Next
                                   Ctl(Of Button)(p, "BtnExit").PerformClick()
                               End Sub)
            inv.MnuInvParts.PerformClick()
            Assert.Equal("FLT100;BRK200;", cParts)

            ' Printing an open invoice closes (posts) it first, then the preview shows its lines.
            AnswerMsg("Yes")
            ' The preview handler is given before BtnPreview, and its BtnExit closes the preview.
            ' Only then does the print screen exit.
            Answer(Of PrInvoice)(Sub(p)
                                     Answer(Of PreviewNew)(Sub(v) Ctl(Of Button)(v, "BtnExit").PerformClick())
                                     Ctl(Of Button)(p, "BtnPreview").PerformClick()
                                     Ctl(Of Button)(p, "BtnExit").PerformClick()
                                 End Sub)
            inv.MnuInvPrintInvoice.PerformClick()
            ' LastShownText is a shared property, so it can still be read after the preview form
            ' has closed.
            Dim cText = C1.Win.C1Preview.C1PrintPreviewControl.LastShownText
            Console.WriteLine(cText)
            Assert.Contains("Oil filter", cText)
            Assert.Contains("Replace brake pads", cText)
            ' The invoice is CLOSED after printing, which confirms that answering Yes closed it.
            Assert.Equal("CLOSED", Scalar("SELECT INVSTAT FROM INVOICE").ToString.Trim)
            Assert.Empty(errs)
            inv.Dispose()
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' Same path as the invoice test, but for a work order: header, parts, labour from the parts
    ''' screen, then reopening by order number.
    ''' </summary>
    <Fact>
    Public Sub WorkOrderWithPartsAndLabourSavedAndReopened()
        OpenCompany()
        Try
            Masters()
            Dim m As New FrmMain
            m.MnuWorkOrderHeader.PerformClick()
            ' The work order menu leaves a FrmWO open, and the later clicks go to that form.
            Dim wo = Application.OpenForms.OfType(Of FrmWO).First()
            Answer(Of EditWD)(Sub(h)
                                  Ctl(Of TextBox)(h, "TxtCust_Id").Text = "ACME"
                                  Leave(Ctl(Of TextBox)(h, "TxtCust_Id"))
                                  ' Saving a new order opens its work requests; none are added.
                                  Answer(Of WODet)(Sub(d) Ctl(Of Button)(d, "BtnExit").PerformClick())
                                  Ctl(Of Button)(h, "BtnSave").PerformClick()
                              End Sub)
            wo.MnuWONew.PerformClick()
            ' Only one WORDER row exists at this point, so the single-value query gives the new
            ' order number.
            Dim nWo = CLng(Scalar("SELECT ORDERNUM FROM WORDER"))
            Answer(Of WOPart)(Sub(p)
                                  AddLine(p, "TxtPartNo", "FLT100", "C1NQty", 2)
                                  AddLine(p, "TxtPartNo", "BRK200", "C1NQty", 1)
                                  Answer(Of WOLab)(Sub(l)
                                                       AddLine(l, "TxtLabNo", "OILCHG", "C1NHours", 1)
                                                       AddLine(l, "TxtLabNo", "BRAKES", "C1NHours", 2)
                                                       Ctl(Of Button)(l, "BtnExit").PerformClick()
                                                   End Sub)
                                  Ctl(Of Button)(p, "BtnLabour").PerformClick()
                              End Sub)
            wo.MnuWOParts.PerformClick()
            ' The form is disposed before the totals are read and before a new FrmWO is opened on
            ' the same number.
            wo.Dispose()
            Console.WriteLine(Scalar("SELECT 'parts ' || PARTS || ' labour ' || LABOUR || ' gst ' || GST || ' pst ' || PST || ' total ' || TOTAL FROM WORDER"))

            ' Reopened on the same order: the labour screen lists the two lines.
            wo = New FrmWO(nWo)
            wo.Show()
            Application.DoEvents()
            Dim cLab As String = ""
            Answer(Of WOLab)(Sub(l)
                                 ' Column 0 of the labour grid holds the labour code, in the order
                                 ' the lines were entered.
                                 Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(l, "DbGWOLab")
                                 For r = 0 To g.RowCount - 1
                                     cLab &= g(r, 0).ToString.Trim & ";"
                                 Next
                                 Ctl(Of Button)(l, "BtnExit").PerformClick()
                             End Sub)
            wo.MnuWOLabour.PerformClick()
            Assert.Equal("OILCHG;BRAKES;", cLab)
            ' Two part rows were saved, even though only the labour screen was reopened.
            Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM WOPART WHERE ORDERNUM = " & nWo)))
            ' 105 of parts plus 270 of labour give 375.
            Assert.Equal(375.0, CDbl(Scalar("SELECT PARTS + LABOUR FROM WORDER")))
            wo.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' Seeds an order header and a single labour line directly, without Masters, then runs the
    ''' recalculation on its own with no screen involved.
    ''' </summary>
    <Fact>
    Public Sub WorkOrderSuppliesRecalcKeepsOtherTaxesThreeAndFour()
        OpenCompany()
        Try
            Sql("INSERT INTO WORDER (ORDERNUM, CUST_ID, ORDDATE) VALUES (501, 'ACME', '2026-01-10')")
            ' Only PRICE, OTHERTAX3 and OTHERTAX4 are given on the line; no GST or PST amounts are
            ' seeded.
            Sql("INSERT INTO WOLAB (ORDERNUM, LABNO, PRICE, OTHERTAX3, OTHERTAX4) VALUES (501, 'TIRES', 100, 2.5, 1.25)")
            ' Recalculates order 501 from its lines, with both Boolean arguments False.
            SysFunc.CalcSuppliesWO(501, False, False)
            ' The line's OTHERTAX3 of 2.5 and OTHERTAX4 of 1.25 must reach the header unchanged.
            Assert.Equal(2.5, CDbl(Scalar("SELECT OTHERTAX3 FROM WORDER WHERE ORDERNUM = 501")))
            Assert.Equal(1.25, CDbl(Scalar("SELECT OTHERTAX4 FROM WORDER WHERE ORDERNUM = 501")))
            ' 100 + 2.5 + 1.25 = 103.75, so the header total holds the line price and both other
            ' taxes, and nothing else.
            Assert.Equal(103.75, CDbl(Scalar("SELECT TOTAL FROM WORDER WHERE ORDERNUM = 501")))
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' Checks that a core part line writes its core count and cost to COREADJ, and that editing the
    ''' core count rewrites those values.
    ''' </summary>
    <Fact>
    Public Sub WorkOrderCorePartLineStoresItsCoreQuantityAndCost()
        OpenCompany()
        Try
            Masters()
            ' BRK200 becomes a core part with a core price of 15.
            Sql("UPDATE PARTS SET COREPART = 1, COREPRICE = 15 WHERE PARTNO = 'BRK200'")
            Dim m As New FrmMain
            m.MnuWorkOrderHeader.PerformClick()
            Dim wo = Application.OpenForms.OfType(Of FrmWO).First()
            Answer(Of EditWD)(Sub(h)
                                  Ctl(Of TextBox)(h, "TxtCust_Id").Text = "ACME"
                                  Leave(Ctl(Of TextBox)(h, "TxtCust_Id"))
                                  ' Saving a new order opens its work requests, which are left at
                                  ' once with BtnExit.
                                  Answer(Of WODet)(Sub(d) Ctl(Of Button)(d, "BtnExit").PerformClick())
                                  Ctl(Of Button)(h, "BtnSave").PerformClick()
                              End Sub)
            wo.MnuWONew.PerformClick()
            ' Two pads sold, one core taken back; then the core count is edited to two.
            Dim cFirst As String = ""
            Answer(Of WOPart)(Sub(p)
                                  ' These steps are the same as AddLine, except that the core
                                  ' count is set after the quantity's Validating and before Save.
                                  Ctl(Of Button)(p, "BtnAdd").PerformClick()
                                  Ctl(Of C1.Win.C1Input.C1NumericEdit)(p, "C1NQty").Value = 2
                                  Ctl(Of TextBox)(p, "TxtPartNo").Text = "BRK200"
                                  Leave(Ctl(Of TextBox)(p, "TxtPartNo"))
                                  Leave(Ctl(Of Control)(p, "C1NQty"))
                                  Ctl(Of C1.Win.C1Input.C1NumericEdit)(p, "C1NCoreQty").Value = 1
                                  Ctl(Of Button)(p, "BtnSave").PerformClick()
                                  ' This is read inside the handler, between the two saves, so it
                                  ' shows the values from the first save only.
                                  cFirst = Scalar("SELECT QTY || ' ' || QTYIN || ' ' || TOTALCOST FROM COREADJ").ToString
                                  ' Edit reopens the saved line, and only the core count is
                                  ' changed before saving again.
                                  Ctl(Of Button)(p, "BtnEdit").PerformClick()
                                  Ctl(Of C1.Win.C1Input.C1NumericEdit)(p, "C1NCoreQty").Value = 2
                                  Ctl(Of Button)(p, "BtnSave").PerformClick()
                                  Ctl(Of Button)(p, "BtnExit").PerformClick()
                              End Sub)
            wo.MnuWOParts.PerformClick()
            wo.Dispose()
            ' One core at 15 gives 15.0, and QTY and QTYIN both carry the core count of 1.
            Assert.Equal("1 1 15.0", cFirst)
            ' After the edit to two cores: 2 × 15 = 30.0, with both counts at 2.
            Assert.Equal("2 2 30.0", Scalar("SELECT QTY || ' ' || QTYIN || ' ' || TOTALCOST FROM COREADJ").ToString)
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub InvoiceCorePartLineStoresItsCoreQuantityAndCost()
        OpenCompany()
        Try
            Masters()
            Sql("UPDATE PARTS SET COREPART = 1, COREPRICE = 15 WHERE PARTNO = 'BRK200'")
            Dim m As New FrmMain
            m.MnuInvoicing.PerformClick()
            Dim inv = Application.OpenForms.OfType(Of FrmInvoice).First()
            Answer(Of InvHead)(Sub(h)
                                   Ctl(Of TextBox)(h, "TxtCust_Id").Text = "ACME"
                                   Leave(Ctl(Of TextBox)(h, "TxtCust_Id"))
                                   Ctl(Of Button)(h, "BtnSave").PerformClick()
                               End Sub)
            inv.MnuInvNew.PerformClick()
            ' Two pads sold, one core taken back; then the core count is edited to two.
            Dim cFirst As String = ""
            Answer(Of InvPart)(Sub(p)
                                   Ctl(Of Button)(p, "BtnAdd").PerformClick()
                                   Ctl(Of C1.Win.C1Input.C1NumericEdit)(p, "C1NQty").Value = 2
                                   Ctl(Of TextBox)(p, "TxtPartNo").Text = "BRK200"
                                   Leave(Ctl(Of TextBox)(p, "TxtPartNo"))
                                   Leave(Ctl(Of Control)(p, "C1NQty"))
                                   Ctl(Of C1.Win.C1Input.C1NumericEdit)(p, "C1NCoreQty").Value = 1
                                   ' The first Save writes a COREADJ row for the single core,
                                   ' which the next line reads.
                                   Ctl(Of Button)(p, "BtnSave").PerformClick()
                                   cFirst = Scalar("SELECT QTY || ' ' || QTYIN || ' ' || TOTALCOST FROM COREADJ").ToString
                                   Ctl(Of Button)(p, "BtnEdit").PerformClick()
                                   Ctl(Of C1.Win.C1Input.C1NumericEdit)(p, "C1NCoreQty").Value = 2
                                   Ctl(Of Button)(p, "BtnSave").PerformClick()
                                   Ctl(Of Button)(p, "BtnExit").PerformClick()
                               End Sub)
            inv.MnuInvParts.PerformClick()
            inv.Dispose()
            Assert.Equal("1 1 15.0", cFirst)
            Assert.Equal("2 2 30.0", Scalar("SELECT QTY || ' ' || QTYIN || ' ' || TOTALCOST FROM COREADJ").ToString)
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' Builds an estimate, reopens it from the main menu, then turns it into an invoice and
    ''' compares the lines and totals.
    ''' </summary>
    <Fact>
    Public Sub EstimateWithPartsAndLabourSavedReopenedAndInvoiced()
        OpenCompany()
        Try
            Masters()
            Dim m As New FrmMain
            m.MnuEstimates.PerformClick()
            Dim est = Application.OpenForms.OfType(Of FrmEst).First()
            Answer(Of EstHead)(Sub(h)
                                   Ctl(Of TextBox)(h, "TxtCust_Id").Text = "ACME"
                                   Leave(Ctl(Of TextBox)(h, "TxtCust_Id"))
                                   Ctl(Of Button)(h, "BtnSave").PerformClick()
                               End Sub)
            est.MnuNewEstimate.PerformClick()
            Dim nEst = CLng(Scalar("SELECT ESTNUM FROM ESTIMATE"))
            ' Unlike the invoice and work order tests, the parts and labour screens are opened
            ' separately from the estimate's own menus, not one from the other.
            Answer(Of EstPart)(Sub(p)
                                   AddLine(p, "TxtPartNo", "FLT100", "C1NQty", 2)
                                   AddLine(p, "TxtPartNo", "BRK200", "C1NQty", 1)
                                   Ctl(Of Button)(p, "BtnExit").PerformClick()
                               End Sub)
            est.MnuEditEstParts.PerformClick()
            Answer(Of EstLab)(Sub(l)
                                  AddLine(l, "TxtLabNo", "OILCHG", "C1NHours", 1)
                                  AddLine(l, "TxtLabNo", "BRAKES", "C1NHours", 2)
                                  Ctl(Of Button)(l, "BtnExit").PerformClick()
                              End Sub)
            est.MnuEditEstLabour.PerformClick()
            est.Dispose()
            Console.WriteLine(Scalar("SELECT 'parts ' || PARTS || ' labour ' || LABOUR || ' gst ' || GST || ' pst ' || PST || ' total ' || TOTAL FROM ESTIMATE"))

            ' Reopened from the menu: the estimate's parts screen lists the two lines.
            m.MnuEstimates.PerformClick()
            est = Application.OpenForms.OfType(Of FrmEst).First()
            Dim cParts As String = ""
            Answer(Of EstPart)(Sub(p)
                                   Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(p, "DbGEstPart")
                                   For r = 0 To g.RowCount - 1
                                       cParts &= g(r, 0).ToString.Trim & ";"
                                   Next
                                   Ctl(Of Button)(p, "BtnExit").PerformClick()
                               End Sub)
            est.MnuEditEstParts.PerformClick()
            Assert.Equal("FLT100;BRK200;", cParts)
            Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM ESTLAB WHERE ESTNUM = " & nEst)))
            ' 105 of parts plus 270 of labour give 375, the same as on the invoice and work order.
            Assert.Equal(375.0, CDbl(Scalar("SELECT PARTS + LABOUR FROM ESTIMATE")))

            ' Invoiced: the estimate's lines become a new invoice's lines.
            AnswerMsg("Yes", "OK")
            est.MnuInvoiceEstimate.PerformClick()
            ' No invoice existed before in this test, so the single INVOICE row is the one made
            ' from the estimate.
            Dim nInv = CLng(Scalar("SELECT INVOICE FROM INVOICE"))
            Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM INVPART WHERE INVOICE = " & nInv)))
            Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM INVLAB WHERE INVOICE = " & nInv)))
            ' The invoice carries the estimate's 375 of parts and labour.
            Assert.Equal(375.0, CDbl(Scalar("SELECT PARTS + LABOUR FROM INVOICE")))
            est.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' For an invoice already CLOSED, the parts screen must offer no Add, and closing it again must
    ''' post nothing.
    ''' </summary>
    <Fact>
    Public Sub ClosedInvoiceLinesOnlyViewedAndNotClosedAgain()
        OpenCompany()
        Try
            Masters()
            ' Invoice 1001 is seeded as CLOSED, with one part line, and no TRANS rows exist.
            Sql("INSERT INTO INVOICE (INVOICE, CUST_ID, COMPANY, INVDATE, INVSTAT, STATUS, TOTAL, VOID) VALUES (1001, 'ACME', 'Acme Trucking', '2025-01-06', 'CLOSED', 'DUE', 0, 0)")
            Sql("INSERT INTO INVPART (DETID, INVOICE, PARTNO, DESCRIPT, QTY, EACH, TOTAL) VALUES (1, 1001, 'FLT100', 'Oil filter', 1, 12.5, 12.5)")
            Dim inv As New FrmInvoice(1001)
            inv.Show()
            Application.DoEvents()
            ' lAdd starts True, so the assertion below also fails if the parts handler never runs.
            Dim lAdd As Boolean = True
            Answer(Of InvPart)(Sub(p)
                                   lAdd = Ctl(Of Button)(p, "BtnAdd").Visible
                                   Ctl(Of Button)(p, "BtnExit").PerformClick()
                               End Sub)
            inv.MnuInvParts.PerformClick()
            Assert.False(lAdd)
            ' A single "OK" answers the box raised when closing is chosen for an invoice that is
            ' already closed.
            AnswerMsg("OK")
            inv.MnuInvStatusCloseDisplayedInvoice.PerformClick()
            ' No TRANS row was written by the second close.
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TRANS")))
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' Checks that PST on an estimate labour line is taken on hours × rate, rounded to the cent.
    ''' </summary>
    <Fact>
    Public Sub EstimateLabourTaxedOnHoursTimesRateToTheCent()
        OpenCompany()
        Try
            Masters()
            ' DIAG is at 90.30 an hour and is charged both GST and PST.
            Sql("INSERT INTO LABOUR (LABNO, DESCRIPT, HOURS, PRICE, CHGGST, CHGPST) VALUES ('DIAG', 'Diagnose', 1, 90.3, 1, 1)")
            Dim m As New FrmMain
            m.MnuEstimates.PerformClick()
            Dim est = Application.OpenForms.OfType(Of FrmEst).First()
            Answer(Of EstHead)(Sub(h)
                                   Ctl(Of TextBox)(h, "TxtCust_Id").Text = "ACME"
                                   Leave(Ctl(Of TextBox)(h, "TxtCust_Id"))
                                   Ctl(Of Button)(h, "BtnSave").PerformClick()
                               End Sub)
            est.MnuNewEstimate.PerformClick()
            Answer(Of EstLab)(Sub(l)
                                  ' Hours first, then the code, as the screen's tab order has them.
                                  Ctl(Of Button)(l, "BtnAdd").PerformClick()
                                  Ctl(Of C1.Win.C1Input.C1NumericEdit)(l, "C1NHours").Value = 1.2
                                  Leave(Ctl(Of Control)(l, "C1NHours"))
                                  Ctl(Of TextBox)(l, "TxtLabNo").Text = "DIAG"
                                  Leave(Ctl(Of TextBox)(l, "TxtLabNo"))
                                  Ctl(Of Button)(l, "BtnSave").PerformClick()
                                  Ctl(Of Button)(l, "BtnExit").PerformClick()
                              End Sub)
            est.MnuEditEstLabour.PerformClick()
            ' 1.2 h x 90.30 = 108.36 taxable, PST at 10% = 10.84.
            Assert.Equal(10.84, CDbl(Scalar("SELECT PST FROM ESTLAB")))
            est.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' A customer code that does not exist is refused on each of two tries, and the field is left
    ''' empty.
    ''' </summary>
    <Fact>
    Public Sub EstimateRefusesAnUnknownCustomerCodeTypedTwice()
        OpenCompany()
        Try
            Dim m As New FrmMain
            m.MnuEstimates.PerformClick()
            Dim est = Application.OpenForms.OfType(Of FrmEst).First()
            ' cCust starts as Nothing, not "", so the assertion below fails if the handler never
            ' runs.
            Dim cCust As String = Nothing
            ' Two "OK" answers are queued, one for each refused Leave.
            AnswerMsg("OK", "OK")
            Answer(Of EstHead)(Sub(h)
                                   ' The same unknown code is typed and left twice, so the refusal
                                   ' is checked on a second attempt as well as the first.
                                   For k = 1 To 2
                                       Ctl(Of TextBox)(h, "TxtCust_Id").Text = "NOSUCH"
                                       Leave(Ctl(Of TextBox)(h, "TxtCust_Id"))
                                   Next
                                   cCust = Ctl(Of TextBox)(h, "TxtCust_Id").Text
                                   ' Cancel leaves the header, so no estimate row is created.
                                   Ctl(Of Button)(h, "BtnCancel").PerformClick()
                               End Sub)
            est.MnuNewEstimate.PerformClick()
            Assert.Equal("", cCust)
            est.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' Adding a labour code that is linked to a part also adds that part's line, with its own PST
    ''' and total.
    ''' </summary>
    <Fact>
    Public Sub PartsLinkedToALabourCodeTotalTheirPst()
        OpenCompany()
        Try
            Masters()
            ' FLT100 is now charged PST as well as GST.
            Sql("UPDATE PARTS SET CHGPST = 1 WHERE PARTNO = 'FLT100'")
            ' OILCHG is linked to one FLT100, with PRICEINCLUDED 0.
            Sql("INSERT INTO LABPART (LABNO, PARTNO, QTY, PRICEINCLUDED) VALUES ('OILCHG', 'FLT100', 1, 0)")
            Dim m As New FrmMain
            m.MnuInvoicing.PerformClick()
            Dim inv = Application.OpenForms.OfType(Of FrmInvoice).First()
            Answer(Of InvHead)(Sub(h)
                                   Ctl(Of TextBox)(h, "TxtCust_Id").Text = "ACME"
                                   Leave(Ctl(Of TextBox)(h, "TxtCust_Id"))
                                   Ctl(Of Button)(h, "BtnSave").PerformClick()
                               End Sub)
            inv.MnuInvNew.PerformClick()
            ' One "OK" answers a box raised while the labour line is added.
            AnswerMsg("OK")
            Answer(Of InvLab)(Sub(l)
                                  ' The test adds only the labour line; the INVPART row comes from
                                  ' the LABPART link.
                                  AddLine(l, "TxtLabNo", "OILCHG", "C1NHours", 1)
                                  Ctl(Of Button)(l, "BtnExit").PerformClick()
                              End Sub)
            inv.MnuInvLabour.PerformClick()
            ' 12.50 + GST 0.62 + PST 1.25.
            Assert.Equal(1.25, CDbl(Scalar("SELECT PST FROM INVPART")))
            Assert.Equal(14.37, CDbl(Scalar("SELECT TOTAL FROM INVPART")))
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' Closing an open invoice writes a TRANS row whose CHGDATE carries the time of the close, not
    ''' just the date.
    ''' </summary>
    <Fact>
    Public Sub ClosingAnInvoiceStampsItsPostingWithTheTime()
        OpenCompany()
        Try
            Masters()
            ' The seeded invoice is OPEN, with a total of 50.
            Sql("INSERT INTO INVOICE (INVOICE, CUST_ID, COMPANY, INVDATE, INVSTAT, STATUS, TOTAL, VOID) VALUES (1001, 'ACME', 'Acme Trucking', '2025-01-06', 'OPEN', 'DUE', 50, 0)")
            Dim inv As New FrmInvoice(1001)
            inv.Show()
            Application.DoEvents()
            AnswerMsg("Yes")
            inv.MnuInvStatusCloseDisplayedInvoice.PerformClick()
            ' A date-only stamp would read as midnight today, which falls outside the five-minute
            ' window except just after midnight. The five minutes leave room for the test's own
            ' run time.
            Assert.True(CDate(Scalar("SELECT CHGDATE FROM TRANS")) > Now.AddMinutes(-5))
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub ClosingAnInvoiceOnAJapaneseMachineStoresItsInvoiceDate()
        ' The thread culture is saved first, so both restore points put back the culture the test
        ' began with.
        Dim oCulture = Threading.Thread.CurrentThread.CurrentCulture
        OpenCompany()
        Try
            Masters()
            Sql("INSERT INTO INVOICE (INVOICE, CUST_ID, COMPANY, INVDATE, INVSTAT, STATUS, TOTAL, VOID) VALUES (1001, 'ACME', 'Acme Trucking', '2025-05-06', 'OPEN', 'DUE', 50, 0)")
            ' The culture is switched only after seeding, so just the screen and the close run
            ' under ja-JP date formats.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
            Dim inv As New FrmInvoice(1001)
            inv.Show()
            Application.DoEvents()
            AnswerMsg("Yes")
            inv.MnuInvStatusCloseDisplayedInvoice.PerformClick()
            inv.Dispose()
            ' The culture is restored before the assertions. The Finally block restores it again
            ' in case something fails earlier.
            Threading.Thread.CurrentThread.CurrentCulture = oCulture
            ' A Visual Basic date literal is month/day/year, so this is 6 May 2025, the seeded
            ' '2025-05-06'.
            Assert.Equal(#5/6/2025#, CDate(Scalar("SELECT INVDATE FROM TRANS")))
            Assert.Empty(errs)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = oCulture
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' Same refusal check as the estimate test, on the header of an invoice that already exists.
    ''' </summary>
    <Fact>
    Public Sub InvoiceHeaderRefusesAnUnknownCustomerCodeTypedTwice()
        OpenCompany()
        Try
            Masters()
            Sql("INSERT INTO INVOICE (INVOICE, CUST_ID, COMPANY, INVDATE, INVSTAT, STATUS, TOTAL, VOID) VALUES (1001, 'ACME', 'Acme Trucking', '2025-01-06', 'OPEN', 'DUE', 0, 0)")
            Dim inv As New FrmInvoice(1001)
            inv.Show()
            Application.DoEvents()
            Dim cCust As String = Nothing
            AnswerMsg("OK", "OK")
            Answer(Of InvHead)(Sub(h)
                                   For k = 1 To 2
                                       Ctl(Of TextBox)(h, "TxtCust_Id").Text = "NOSUCH"
                                       Leave(Ctl(Of TextBox)(h, "TxtCust_Id"))
                                   Next
                                   cCust = Ctl(Of TextBox)(h, "TxtCust_Id").Text
                                   Ctl(Of Button)(h, "BtnCancel").PerformClick()
                               End Sub)
            ' The header is opened from the invoice's edit menu, not through MnuInvNew.
            inv.MnuInvEditInvoiceHeader.PerformClick()
            Assert.Equal("", cCust)
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' An On Account box that the user clears must be saved as false.
    ''' </summary>
    <Fact>
    Public Sub InvoiceHeaderKeepsOnAccountUnticked()
        OpenCompany()
        Try
            Masters()
            Dim m As New FrmMain
            m.MnuInvoicing.PerformClick()
            Dim inv = Application.OpenForms.OfType(Of FrmInvoice).First()
            Answer(Of InvHead)(Sub(h)
                                   Ctl(Of TextBox)(h, "TxtCust_Id").Text = "ACME"
                                   Leave(Ctl(Of TextBox)(h, "TxtCust_Id"))
                                   ' The box is cleared after the customer's Validating has run,
                                   ' in the order a user would tab through the fields.
                                   Ctl(Of CheckBox)(h, "ChkAcct").Checked = False
                                   Ctl(Of Button)(h, "BtnSave").PerformClick()
                               End Sub)
            inv.MnuInvNew.PerformClick()
            Assert.False(CBool(Scalar("SELECT ACCT FROM INVOICE")))
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' A customer on the FLEET tier gets the part's fleet price on a new invoice line.
    ''' </summary>
    <Fact>
    Public Sub FleetPriceTierPricesANewInvoicePartLine()
        OpenCompany()
        Try
            Masters()
            ' ACME is set to the FLEET price tier, with FLEETCUST 0.
            Sql("UPDATE CUSTOMER SET SETPRICE = 'FLEET', FLEETCUST = 0 WHERE CUST_ID = 'ACME'")
            Sql("UPDATE PARTS SET FLEETPRICE = 10 WHERE PARTNO = 'FLT100'")
            Dim m As New FrmMain
            m.MnuInvoicing.PerformClick()
            Dim inv = Application.OpenForms.OfType(Of FrmInvoice).First()
            Answer(Of InvHead)(Sub(h)
                                   Ctl(Of TextBox)(h, "TxtCust_Id").Text = "ACME"
                                   Leave(Ctl(Of TextBox)(h, "TxtCust_Id"))
                                   Ctl(Of Button)(h, "BtnSave").PerformClick()
                               End Sub)
            inv.MnuInvNew.PerformClick()
            Answer(Of InvPart)(Sub(p)
                                   AddLine(p, "TxtPartNo", "FLT100", "C1NQty", 2)
                                   Ctl(Of Button)(p, "BtnExit").PerformClick()
                               End Sub)
            inv.MnuInvParts.PerformClick()
            ' EACH is the fleet price of 10, not the list price of 12.50.
            Assert.Equal(10.0, CDbl(Scalar("SELECT EACH FROM INVPART")))
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' A percentage other-tax is charged on the line's price.
    ''' </summary>
    <Fact>
    Public Sub PercentOtherTaxIsChargedOnTheLinePrice()
        OpenCompany()
        Try
            Masters()
            ' OTHERTAX1 is 5%, with a fixed amount of 0.
            Sql("UPDATE SYSVALUE SET OTHERTAX1 = 0.05, OTHERTAX1AMT = 0")
            Sql("UPDATE PARTS SET PRICE = 50, CHGOTHERTAX1 = 1 WHERE PARTNO = 'FLT100'")
            Dim m As New FrmMain
            m.MnuInvoicing.PerformClick()
            Dim inv = Application.OpenForms.OfType(Of FrmInvoice).First()
            Answer(Of InvHead)(Sub(h)
                                   Ctl(Of TextBox)(h, "TxtCust_Id").Text = "ACME"
                                   Leave(Ctl(Of TextBox)(h, "TxtCust_Id"))
                                   Ctl(Of Button)(h, "BtnSave").PerformClick()
                               End Sub)
            inv.MnuInvNew.PerformClick()
            Answer(Of InvPart)(Sub(p)
                                   AddLine(p, "TxtPartNo", "FLT100", "C1NQty", 2)
                                   Ctl(Of Button)(p, "BtnExit").PerformClick()
                               End Sub)
            inv.MnuInvParts.PerformClick()
            ' 2 × 50 = 100, and 100 × 0.05 = 5.00.
            Assert.Equal(5.0, CDbl(Scalar("SELECT OTHERTAX1 FROM INVPART")))
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' When an invoice date 200 days old is refused, the due date already set to today must stay
    ''' today.
    ''' </summary>
    <Fact>
    Public Sub RefusedOldInvoiceDateKeepsTheDueOnReceiptDateToday()
        OpenCompany()
        Try
            Masters()
            ' With one due day, the customer's terms make the invoice due on receipt.
            Sql("UPDATE CUSTOMER SET DUEDAYS = 1 WHERE CUST_ID = 'ACME'")
            Dim m As New FrmMain
            m.MnuInvoicing.PerformClick()
            Dim inv = Application.OpenForms.OfType(Of FrmInvoice).First()
            Dim dDue As Date
            ' "No" answers the box raised when the 200-day-old invoice date is left.
            AnswerMsg("No")
            Answer(Of InvHead)(Sub(h)
                                   Ctl(Of TextBox)(h, "TxtCust_Id").Text = "ACME"
                                   Leave(Ctl(Of TextBox)(h, "TxtCust_Id"))
                                   ' The due date is set after the customer has been validated, so
                                   ' it is today when the invoice date is left.
                                   Ctl(Of C1.Win.C1Input.C1DateEdit)(h, "C1DDueDate").Value = Date.Today
                                   Ctl(Of C1.Win.C1Input.C1DateEdit)(h, "C1DInvDate").Value = Date.Today.AddDays(-200)
                                   Leave(Ctl(Of Control)(h, "C1DInvDate"))
                                   dDue = CDate(Ctl(Of C1.Win.C1Input.C1DateEdit)(h, "C1DDueDate").Value)
                                   Ctl(Of Button)(h, "BtnCancel").PerformClick()
                               End Sub)
            inv.MnuInvNew.PerformClick()
            ' Only the date part is compared, so any time of day on the value is ignored.
            Assert.Equal(Date.Today, dDue.Date)
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' A labour code's PST taxable amount is kept per hour and scaled when the hours on the line
    ''' change.
    ''' </summary>
    <Fact>
    Public Sub LabourCodeTaxableAmountKeptAndRescaledForNewHours()
        OpenCompany()
        Try
            Masters()
            ' BRAKES is given a PST taxable amount of 60.
            Sql("UPDATE LABOUR SET PSTAMT = 60 WHERE LABNO = 'BRAKES'")
            Dim m As New FrmMain
            m.MnuInvoicing.PerformClick()
            Dim inv = Application.OpenForms.OfType(Of FrmInvoice).First()
            Answer(Of InvHead)(Sub(h)
                                   Ctl(Of TextBox)(h, "TxtCust_Id").Text = "ACME"
                                   Leave(Ctl(Of TextBox)(h, "TxtCust_Id"))
                                   Ctl(Of Button)(h, "BtnSave").PerformClick()
                               End Sub)
            inv.MnuInvNew.PerformClick()
            Dim nFirst As Double
            Answer(Of InvLab)(Sub(l)
                                  ' Hours, code and rate left in turn, as the user tabs.
                                  Ctl(Of Button)(l, "BtnAdd").PerformClick()
                                  Ctl(Of C1.Win.C1Input.C1NumericEdit)(l, "C1NHours").Value = 2
                                  Leave(Ctl(Of Control)(l, "C1NHours"))
                                  Ctl(Of TextBox)(l, "TxtLabNo").Text = "BRAKES"
                                  Leave(Ctl(Of TextBox)(l, "TxtLabNo"))
                                  ' The rate field is left too, so its Validating runs before
                                  ' Save, as it would when tabbing.
                                  Leave(Ctl(Of Control)(l, "C1NEach"))
                                  Ctl(Of Button)(l, "BtnSave").PerformClick()
                                  ' This is read between the two saves, so it holds the first
                                  ' save's value.
                                  nFirst = CDbl(Scalar("SELECT PSTAMT FROM INVLAB"))
                                  ' Edited to 3 hours: 60.00 taxable an hour stays.
                                  Ctl(Of Button)(l, "BtnEdit").PerformClick()
                                  Ctl(Of C1.Win.C1Input.C1NumericEdit)(l, "C1NHours").Value = 3
                                  Leave(Ctl(Of Control)(l, "C1NHours"))
                                  Ctl(Of Button)(l, "BtnSave").PerformClick()
                                  Ctl(Of Button)(l, "BtnExit").PerformClick()
                              End Sub)
            inv.MnuInvLabour.PerformClick()
            ' 60 × 2 h = 120.
            Assert.Equal(120.0, nFirst)
            ' After the edit to 3 hours: 60 × 3 = 180.
            Assert.Equal(180.0, CDbl(Scalar("SELECT PSTAMT FROM INVLAB")))
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' A discount equal to all of the invoice's labour must be accepted and stored in full.
    ''' </summary>
    <Fact>
    Public Sub DiscountOfTheWholeLabourIsAHundredPercent()
        OpenCompany()
        Try
            Masters()
            ' LABOURDISCOUNT is set to 1 in SYSVALUE.
            Sql("UPDATE SYSVALUE SET LABOURDISCOUNT = 1")
            Sql("INSERT INTO INVOICE (INVOICE, CUST_ID, COMPANY, INVDATE, INVSTAT, STATUS, LABOUR, TOTAL, VOID) VALUES (1001, 'ACME', 'Acme Trucking', '2025-01-06', 'OPEN', 'DUE', 180, 180, 0)")
            ' One labour line of 2 h × 90 = 180, matching the header's LABOUR of 180.
            Sql("INSERT INTO INVLAB (INVOICE, DETID, LABNO, HOURS, EACH, PRICE, PSTAMT, LINETOTAL) VALUES (1001, 1, 'OILCHG', 2, 90, 180, 180, 180)")
            Dim inv As New FrmInvoice(1001)
            inv.Show()
            Application.DoEvents()
            Answer(Of FrmDiscount)(Sub(d)
                                       ' 180 entered against 180 of labour is a discount of the
                                       ' whole labour, one hundred percent.
                                       Ctl(Of C1.Win.C1Input.C1NumericEdit)(d, "C1NDiscount").Value = 180
                                       Leave(Ctl(Of Control)(d, "C1NDiscount"))
                                       ' C1NDispPer is also left, so its Validating runs before
                                       ' Save.
                                       Leave(Ctl(Of Control)(d, "C1NDispPer"))
                                       Ctl(Of Button)(d, "BtnSave").PerformClick()
                                   End Sub)
            inv.MnuInvEditDiscount.PerformClick()
            ' The full 180 is stored as the invoice DISCOUNT.
            Assert.Equal(180.0, CDbl(Scalar("SELECT DISCOUNT FROM INVOICE")))
            inv.Dispose()
            Assert.Empty(errs)
        Finally
            CloseCompany()
        End Try
    End Sub
End Class
