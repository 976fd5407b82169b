''' <summary>
''' Drives the parts screens of the main window end to end against an opened company database. Each
''' test seeds rows with Sql, then calls Answer with the actions for a screen before the click that
''' opens it. It then clicks a menu item and checks table values through Scalar. Message boxes the
''' screens raise are handled by the timer from AnswerBoxes: it records each caption and text in
''' Boxes and answers with the next entry queued in Replies, or No once the queue is empty. Type
''' enters a value and moves focus so the screen's own validation runs, and HoldPart locks one PARTS
''' row from a second connection to stand in for another user. xUnit builds a new instance for each
''' test, so Boxes and Replies start empty every time, and each test stops its timer and closes the
''' company in Finally.
''' </summary>
Public Class PartsTests
    ''' <summary>Captions and texts of the message boxes answered while a test ran.</summary>
    Private ReadOnly Boxes As New List(Of String)
    ''' <summary>The answers given to the message boxes, in turn; once used up, No.</summary>
    Private ReadOnly Replies As New Queue(Of DialogResult)

    ''' <summary>Answers every message box (Mono shows one as a MessageBoxForm) and keeps its caption and text.</summary>
    Private Function AnswerBoxes() As Timer
        ' A WinForms timer ticks on the UI thread. A modal message box runs its own message loop,
        ' so the ticks keep firing while a screen is blocked inside a MessageBox call, and each
        ' tick looks for a box to answer about every 100 ms.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                ' The open forms are copied with ToList first, because closing a
                                ' box by setting its DialogResult can change Application.OpenForms
                                ' while the loop is still running over it.
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    ' The box is matched by its type name, since its class is not
                                    ' referenced here. Visible skips a form that exists but is not
                                    ' showing, so a box is recorded once it is on screen.
                                    If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                                        ' Reads a non-public instance field by reflection. When no
                                        ' such field exists, fi is Nothing and the entry becomes
                                        ' the caption, a colon and an empty text.
                                        Dim fi = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                        Boxes.Add(f.Text & ": " & If(fi Is Nothing, "", fi.GetValue(f)))
                                        ' A screen that retries a failing query asks again and again: stop there.
                                        If Boxes.Count > 30 Then tm.Stop() : Throw New InvalidOperationException(Boxes.Last)
                                        ' Setting DialogResult on a modal form closes it and hands
                                        ' that value back to the code that showed it. With one Yes
                                        ' queued, a first "add another" box gets Yes and a second
                                        ' gets No.
                                        f.DialogResult = If(Replies.Count > 0, Replies.Dequeue(), DialogResult.No)
                                    End If
                                Next
                            End Sub
        ' The timer is returned already running so the caller can Stop it in its Finally block.
        ' Until then it keeps answering boxes.
        tm.Start()
        Return tm
    End Function

    ''' <summary>Types into a box and validates it, as when the user tabs on, or goes to the box or button named.</summary>
    Private Shared Sub Type(ByVal f As Form, ByVal cName As String, ByVal cText As String, Optional ByVal cNext As String = Nothing)
        ' Find with searchAllChildren set to True also searches inside panels and group boxes.
        ' Indexing the empty result throws IndexOutOfRangeException, so a misspelt control name
        ' fails the test at that step.
        Dim c As Control = f.Controls.Find(cName, True)(0)
        ' Focus comes first so that the move away afterwards is a real focus change out of this
        ' control. That focus change is what raises its Validating and Validated events.
        c.Focus()
        c.Text = cText
        ' With no target, SelectNextControl moves forward through tab-stop controls, nested ones
        ' included, wrapping at the end, as the Tab key would. With a target, focus goes straight
        ' to that control, such as the button the user would click next.
        If cNext Is Nothing Then
            f.SelectNextControl(c, True, True, True, True)
        Else
            f.Controls.Find(cNext, True)(0).Focus()
        End If
        ' DoEvents runs the messages queued by the focus change, so the control's validation
        ' handlers finish before the next step reads or clicks anything.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs one SQL statement on the shared SysVar.TConn connection; the tests use it to seed rows
    ''' and settings before a screen opens.
    ''' </summary>
    Private Shared Sub Sql(ByVal cSql As String)
        ' In Visual Basic, Call New is the form needed to run a method on a newly built object
        ' without first storing it in a variable.
        Call New VistaDB.Provider.VistaDBCommand(cSql, SysVar.TConn).ExecuteNonQuery()
    End Sub

    <Fact>
    Public Sub PartsInventoryAddsAPart()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            Dim m As New FrmMain
            ' The FrmParts actions are registered before the menu click that opens that screen.
            ' Inside them, the PartEdit actions are registered before BtnAdd, which opens the edit
            ' screen.
            Answer(Of FrmParts)(Sub(f)
                                    Answer(Of PartEdit)(Sub(p)
                                                            Type(p, "TxtPartNo", "BRK100")
                                                            Type(p, "TxtDesc", "Brake pad")
                                                            Type(p, "C1NCost", "10")
                                                            Type(p, "C1NPrice", "20")
                                                            Type(p, "C1NQty", "3")
                                                            ' The save raises a single "add another" box.
                                                            ' Replies is empty, so the box gets No and the edit
                                                            ' screen ends after one part.
                                                            Ctl(Of Button)(p, "BtnSave").PerformClick()
                                                        End Sub)
                                    Ctl(Of Button)(f, "BtnAdd").PerformClick()
                                    Ctl(Of Button)(f, "BtnExit").PerformClick()
                                End Sub)
            m.MnuPartsInventory.PerformClick()
            ' Scalar's result goes to Assert.Equal as Object, so the literal's type must match the
            ' column's boxed type: 3L for QTY and 10.0 for COST. A plain Integer 3 would not equal
            ' a boxed Long 3.
            Assert.Equal(3L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'BRK100'"))
            Assert.Equal(10.0, Scalar("SELECT COST FROM PARTS WHERE PARTNO = 'BRK100'"))
            m.Dispose()
        Finally
            tb.Stop()
            CloseCompany()
        End Try
        ' This check runs after Finally has stopped the timer, so Boxes is complete. Joining the
        ' entries with "|" means the assertion also proves exactly one box was shown.
        Assert.Equal("Add Another Parts Inventory Item: Add Another Parts Inventory Item?", String.Join("|", Boxes))
    End Sub

    <Fact>
    Public Sub PartCostEnteredKeepsAPriceAboveTheMarkup()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            ' The markup is stored as a fraction, so 0.4 here means 40 %.
            Sql("UPDATE SYSVALUE SET PMARKUP1 = 0.4")
            Dim m As New FrmMain
            ' A cost of 10 with a 40 % markup asks for at least 14: a price of 15 stays.
            Answer(Of FrmParts)(Sub(f)
                                    Answer(Of PartEdit)(Sub(p)
                                                            Type(p, "TxtPartNo", "BRK200")
                                                            Type(p, "TxtDesc", "Brake drum")
                                                            ' The price is entered before the cost, so when the
                                                            ' cost box is validated the price is already on the
                                                            ' screen.
                                                            Type(p, "C1NPrice", "15")
                                                            Type(p, "C1NCost", "10")
                                                            Ctl(Of Button)(p, "BtnSave").PerformClick()
                                                        End Sub)
                                    Ctl(Of Button)(f, "BtnAdd").PerformClick()
                                    Ctl(Of Button)(f, "BtnExit").PerformClick()
                                End Sub)
            m.MnuPartsInventory.PerformClick()
            ' The price read back is the 15 that was typed, not a value the screen worked out.
            Assert.Equal(15.0, Scalar("SELECT PRICE FROM PARTS WHERE PARTNO = 'BRK200'"))
            m.Dispose()
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PurchaseOrderReceivedThenReturned()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            ' Seeds a vendor, a payables code and two active parts: P1 with 2 on hand at cost 5,
            ' and P2 with none on hand at cost 8.
            Sql("INSERT INTO VENDOR (VENDOR, NAME) VALUES ('ACME', 'Acme Parts')")
            Sql("INSERT INTO APTYPE (APCODE, DESCRIPT) VALUES ('PARTS', 'Parts')")
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, COST, PRICE, ACTIVE) VALUES ('P1', 'Filter', 2, 5, 9, 1)")
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, COST, PRICE, ACTIVE) VALUES ('P2', 'Belt', 0, 8, 15, 1)")
            Dim m As New FrmMain
            ' The P.O.: a header for ACME and two lines, 4 of P1 at 6.00 and 3 of P2 at 8.50.
            Answer(Of POHeader)(Sub(f)
                                    Answer(Of EditPoHeader)(Sub(h)
                                                                Type(h, "TxtVendor", "ACME")
                                                                Ctl(Of Button)(h, "BtnSave").PerformClick()
                                                            End Sub)
                                    ' BtnAddPO opens EditPoHeader, whose actions are already
                                    ' registered, and the header is saved with vendor ACME only.
                                    Ctl(Of Button)(f, "BtnAddPO").PerformClick()
                                    Answer(Of PODetail)(Sub(d)
                                                            Type(d, "TxtPartNo", "P1")
                                                            Type(d, "C1NQty", "4")
                                                            Type(d, "C1NPRICE", "6")
                                                            ' One Yes is queued before the first save, so its
                                                            ' "add another" box keeps the detail screen open for
                                                            ' P2. The second save finds the queue empty, gets
                                                            ' No, and line entry ends.
                                                            Replies.Enqueue(DialogResult.Yes)
                                                            Ctl(Of Button)(d, "BtnSave").PerformClick()
                                                            Type(d, "TxtPartNo", "P2")
                                                            Type(d, "C1NQty", "3")
                                                            Type(d, "C1NPRICE", "8.5")
                                                            Ctl(Of Button)(d, "BtnSave").PerformClick()
                                                        End Sub)
                                    Ctl(Of Button)(f, "BtnAddPODET").PerformClick()
                                    Ctl(Of Button)(f, "BtnExit").PerformClick()
                                End Sub)
            m.MnuPartsPO.PerformClick()
            ' Each of the two saved lines raised its own "add another" box, and no other box
            ' appeared.
            Assert.Equal({"Add Another Inventory Item to Purchase Order: Add Another Part to Purchase Order?",
                          "Add Another Inventory Item to Purchase Order: Add Another Part to Purchase Order?"}, Boxes)
            ' The PO number is assigned by the screen, so it is read back from the vendor and used
            ' in the later queries.
            Dim nPo As Long = Scalar("SELECT PONUM FROM PO WHERE VENDOR = 'ACME'")
            Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM PODET WHERE PONUM = " & nPo))
            ' The total is 4 × 6.00 + 3 × 8.50 = 24 + 25.5 = 49.5.
            Assert.Equal(49.5, Scalar("SELECT TOTAL FROM PO WHERE PONUM = " & nPo))

            ' Received on the vendor's invoice INV7: each part's P.O. line is found from vendor and part.
            Boxes.Clear()
            ' With POTOPAYABLE set, the same receive menu opens InPartPay; without it, the menu
            ' opens InAdj, as ReceivePartsAsAnAdjustment shows.
            Sql("UPDATE SYSVALUE SET POTOPAYABLE = 1")
            Answer(Of InPartPay)(Sub(r)
                                     Type(r, "TxtVendor", "ACME")
                                     Type(r, "TxtInvoiceNum", "INV7")
                                     ' For each part the loop clicks Add, enters the part and PO
                                     ' number, then saves. No quantity is typed, yet stock rises
                                     ' by the ordered amounts: 2 + 4 = 6 for P1 and 0 + 3 = 3 for
                                     ' P2.
                                     For Each cPart In {"P1", "P2"}
                                         Ctl(Of Button)(r, "BtnAdd").PerformClick()
                                         Type(r, "TxtPartNo", cPart)
                                         Type(r, "C1NPoNum", CStr(nPo))
                                         Ctl(Of Button)(r, "BtnSave").PerformClick()
                                     Next
                                     Ctl(Of Button)(r, "BtnExit").PerformClick()
                                 End Sub)
            m.MnuPartsReceiveInAdj.PerformClick()
            ' Both boxes are the "add another invoice item" question, one per line, and the next
            ' check rules out any other box.
            Assert.Equal(2, Boxes.Where(Function(b) b.StartsWith("Add Another Parts Payable Invoice Item:")).Count)
            Assert.Equal(2, Boxes.Count)
            Assert.Equal(6L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P1'"))
            ' Each part's cost becomes its PO price: P1 goes from 5 to 6.00 and P2 from 8 to 8.50.
            Assert.Equal(6.0, Scalar("SELECT COST FROM PARTS WHERE PARTNO = 'P1'"))
            Assert.Equal(3L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P2'"))
            Assert.Equal(8.5, Scalar("SELECT COST FROM PARTS WHERE PARTNO = 'P2'"))
            ' Both lines are fully received, with QTYREC equal to QTY and each line marked
            ' complete, so the PO header is complete too.
            Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM PODET WHERE COMPLETE AND QTYREC = QTY AND PONUM = " & nPo))
            Assert.Equal(True, Scalar("SELECT COMPLETE FROM PO WHERE PONUM = " & nPo))

            ' A return to ACME of one of each, closed: the parts go back out of stock.
            Boxes.Clear()
            ' Boxes was cleared just before this, so the assertion after the return sees only the
            ' boxes from the return.
            m.MnuPartsReturnsCore.PerformClick()
            ' The menu shows FrmRetPart without waiting on it, so the form is fetched from
            ' OpenForms. Single fails if none or more than one is open.
            Dim rp As FrmRetPart = Application.OpenForms.OfType(Of FrmRetPart).Single
            Answer(Of FrmRetPartDet)(Sub(d)
                                         Type(d, "TxtVendor", "ACME")
                                         ' The return header for ACME is saved before EditPRet's
                                         ' actions are registered and BtnAddNew opens the line
                                         ' screen.
                                         Ctl(Of Button)(d, "BtnSave").PerformClick()
                                         Answer(Of EditPRet)(Sub(r)
                                                                 Type(r, "TxtPartNo", "P1")
                                                                 ' Only the P1 line is given the PO number. The
                                                                 ' assertion on PARTRDET checks that P1's return line
                                                                 ' carries it.
                                                                 Type(r, "C1NPoNum", CStr(nPo))
                                                                 Type(r, "C1NQty", "1")
                                                                 Ctl(Of Button)(r, "BtnSave").PerformClick()
                                                                 Type(r, "TxtPartNo", "P2")
                                                                 Type(r, "C1NQty", "1")
                                                                 Ctl(Of Button)(r, "BtnSave").PerformClick()
                                                             End Sub)
                                         Ctl(Of Button)(d, "BtnAddNew").PerformClick()
                                         Ctl(Of Button)(d, "BtnExit").PerformClick()
                                     End Sub)
            ' Three answers are queued in the order the questions come: Yes to add another after
            ' P1, No after P2, then Yes to close the return. The final "closed" notice gets the
            ' default No.
            Replies.Enqueue(DialogResult.Yes) : Replies.Enqueue(DialogResult.No) : Replies.Enqueue(DialogResult.Yes)
            Ctl(Of Button)(rp, "BtnAdd").PerformClick()
            ' BtnClose raises the two closing boxes: the question answered Yes, and the notice
            ' that the return is closed.
            Ctl(Of Button)(rp, "BtnClose").PerformClick()
            rp.Dispose()
            Assert.Equal({"Add Another Part/Core Return Request Detail Record: Add Another Part/Core Return Request Detail Record?",
                          "Add Another Part/Core Return Request Detail Record: Add Another Part/Core Return Request Detail Record?",
                          "Close Part Returns Number: Close Selected Part Return Number?",
                          "Close Part Returns Number: Part Return Number Closed"}, Boxes)
            ' Each part loses the one returned: P1 goes from 6 to 5 and P2 from 3 to 2.
            Assert.Equal(5L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P1'"))
            Assert.Equal(2L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P2'"))
            Assert.Equal("CLOSED", Scalar("SELECT RETSTATUS FROM PARTRET"))
            Assert.Equal(nPo, Scalar("SELECT PONUM FROM PARTRDET WHERE PARTNO = 'P1'"))
            ' The payable is the negative of one of each at its received cost: 6.00 + 8.50 =
            ' 14.50, stored as -14.5.
            Assert.Equal(-14.5, Scalar("SELECT TOTAL FROM PAYABLE WHERE VENDOR = 'ACME'"))
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PurchaseOrderPrintedFromItsScreenShowsItsParts()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            Sql("INSERT INTO VENDOR (VENDOR, NAME) VALUES ('ACME', 'Acme Parts')")
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, COST, PRICE, ACTIVE) VALUES ('P1', 'Filter', 2, 5, 9, 1)")
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, COST, PRICE, ACTIVE) VALUES ('P2', 'Belt', 0, 8, 15, 1)")
            ' The PO and its lines are inserted directly with a fixed number, 1001. Their totals
            ' match price × quantity: 4 × 6 = 24 and 3 × 8.5 = 25.5.
            Sql("INSERT INTO PO (PONUM, VENDOR, PODATE, COMPLETE) VALUES (1001, 'ACME', '" & SysFunc.RetDBFromDateFormatTime(Now.Date) & "', 0)")
            Sql("INSERT INTO PODET (PONUM, PODETID, VENDOR, PARTNO, QTY, PRICE, TOTAL, COMPLETE) VALUES (1001, 1, 'ACME', 'P1', 4, 6, 24, 0)")
            Sql("INSERT INTO PODET (PONUM, PODETID, VENDOR, PARTNO, QTY, PRICE, TOTAL, COMPLETE) VALUES (1001, 2, 'ACME', 'P2', 3, 8.5, 25.5, 0)")
            Dim m As New FrmMain
            Answer(Of POHeader)(Sub(f)
                                    Answer(Of PrPo)(Sub(p)
                                                        ' The preview is closed as soon as it opens. Its
                                                        ' text is read afterwards from a shared property of
                                                        ' the preview control, after every screen has
                                                        ' closed.
                                                        Answer(Of PreviewNew)(Sub(v) Ctl(Of Button)(v, "BtnExit").PerformClick())
                                                        Ctl(Of Button)(p, "BtnPreview").PerformClick()
                                                        Ctl(Of Button)(p, "BtnExit").PerformClick()
                                                    End Sub)
                                    Ctl(Of Button)(f, "BtnPrintPO").PerformClick()
                                    Ctl(Of Button)(f, "BtnExit").PerformClick()
                                End Sub)
            m.MnuPartsPO.PerformClick()
            ' Printing raised no message box at all.
            Assert.Empty(Boxes)
            Dim cText = C1.Win.C1Preview.C1PrintPreviewControl.LastShownText
            ' Both part descriptions appear in the printed text, so each PO line was rendered.
            Assert.Contains("Filter", cText)
            Assert.Contains("Belt", cText)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub ReceivePartsAsAnAdjustment()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            ' QTYIN starts equal to QTY at 2, so both are expected to rise by the amount received.
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, QTYIN, COST, PRICE, ACTIVE) VALUES ('P1', 'Filter', 2, 2, 5, 9, 1)")
            Dim m As New FrmMain
            ' Without POTOPAYABLE the receipt is a plain adjustment (InAdj).
            Answer(Of InAdj)(Sub(r)
                                 Type(r, "TxtPartNo", "P1")
                                 Type(r, "C1NQty", "5")
                                 Type(r, "C1NCost", "6")
                                 Type(r, "C1NPrice", "10")
                                 Ctl(Of Button)(r, "BtnSave").PerformClick()
                             End Sub)
            m.MnuPartsReceiveInAdj.PerformClick()
            Assert.Equal({"Add Inventory Item Receive Record: Add (Receive) Another Inventory Item Record?"}, Boxes)
            ' Stock and received-in-all both go from 2 to 2 + 5 = 7. The cost and price are
            ' replaced by the typed 6 and 10.
            Assert.Equal(7L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P1'"))
            Assert.Equal(7L, Scalar("SELECT QTYIN FROM PARTS WHERE PARTNO = 'P1'"))
            Assert.Equal(6.0, Scalar("SELECT COST FROM PARTS WHERE PARTNO = 'P1'"))
            Assert.Equal(10.0, Scalar("SELECT PRICE FROM PARTS WHERE PARTNO = 'P1'"))
            ' The receipt is also logged in INADJ as a row of type IN with the quantity received.
            Assert.Equal(5L, Scalar("SELECT QTY FROM INADJ WHERE TYPE = 'IN' AND PARTNO = 'P1'"))
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub CoresReducedByAnAdjustmentAreComplete()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            ' The part is a core part with 2 cores on hand at a core price of 12.
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, QTYIN, COST, PRICE, ACTIVE, COREPART, COREPRICE, COREQTY) VALUES ('ALT1', 'Alternator', 3, 3, 50, 90, 1, 1, 12, 2)")
            Dim m As New FrmMain
            ' Two cores taken off stock owe nothing to a vendor: their core adjustment is complete.
            Answer(Of FrmParts)(Sub(f)
                                    Answer(Of FrmInAdj)(Sub(i)
                                                            Answer(Of PartAdj)(Sub(a)
                                                                                   ' One part and two cores are taken off stock in the
                                                                                   ' same adjustment.
                                                                                   Type(a, "C1NQty", "-1")
                                                                                   Type(a, "C1NCoreQty", "-2")
                                                                                   Ctl(Of Button)(a, "BtnSave").PerformClick()
                                                                               End Sub)
                                                            ' BtnAdjust opens PartAdj, whose actions were
                                                            ' registered just before the click.
                                                            Ctl(Of Button)(i, "BtnAdjust").PerformClick()
                                                            Ctl(Of Button)(i, "BtnExit").PerformClick()
                                                        End Sub)
                                    Ctl(Of Button)(f, "BtnAdj").PerformClick()
                                    Ctl(Of Button)(f, "BtnExit").PerformClick()
                                End Sub)
            m.MnuPartsInventory.PerformClick()
            ' Core stock goes from 2 to 2 − 2 = 0.
            Assert.Equal(0L, Scalar("SELECT COREQTY FROM PARTS WHERE PARTNO = 'ALT1'"))
            Assert.Equal(True, Scalar("SELECT COMPLETE FROM COREADJ WHERE PARTNO = 'ALT1'"))
            m.Dispose()
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PartsCategoryAddedAndADuplicateRefused()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            Dim m As New FrmMain
            ' The category screen is shown without a modal wait, so it is taken from OpenForms. An
            ' EditPartCat action is registered before each BtnAdd.
            m.MnuPartsCategory.PerformClick()
            Dim f As FrmPartCat = Application.OpenForms.OfType(Of FrmPartCat).Single
            Answer(Of EditPartCat)(Sub(c)
                                       Type(c, "TxtCatCode", "BRAKES")
                                       Type(c, "TxtCatDesc", "Brake parts")
                                       ' The markup is typed as a percentage and stored as a
                                       ' fraction: 40 becomes 0.4.
                                       Type(c, "C1NPMarkup1", "40")
                                       Ctl(Of Button)(c, "BtnSave").PerformClick()
                                   End Sub)
            Ctl(Of Button)(f, "BtnAdd").PerformClick()
            Assert.Equal(0.4, Scalar("SELECT PMARKUP1 FROM PARTCAT WHERE CATCODE = 'BRAKES'"))
            Answer(Of EditPartCat)(Sub(c)
                                       ' A lowercase "brakes" is refused as already on file, so
                                       ' the code check does not tell it apart from BRAKES.
                                       Type(c, "TxtCatCode", "brakes")
                                       Ctl(Of Button)(c, "BtnSave").PerformClick()
                                       ' Disposing the edit screen here closes it whether or not
                                       ' the refused save left it open.
                                       c.Dispose()
                                   End Sub)
            Ctl(Of Button)(f, "BtnAdd").PerformClick()
            f.Dispose()
            ' The first box comes from the code's validation and the second from the refused save.
            Assert.Equal({"Parts Category Code Validation: Parts Category Code Already on File. Please Enter a Unique Parts Category Code!",
                          "Add Parts Category Code Record: Error in Parts Category Code Entered.  Please Re-Enter Parts Category Code"}, Boxes)
            ' The table still holds only the first category.
            Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM PARTCAT"))
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PartsPriceChangedByVendor()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            Sql("INSERT INTO VENDOR (VENDOR, NAME) VALUES ('ACME', 'Acme Parts')")
            Sql("INSERT INTO PARTCAT (CATCODE, CATDESC, PMARKUP1) VALUES ('BRAKES', 'Brake parts', 0.5)")
            ' Both parts share the 50 % category but have different vendors, and only P1 belongs
            ' to ACME.
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, CATCODE, VENDOR, QTY, COST, PRICE, ACTIVE) VALUES ('P1', 'Pad', 'BRAKES', 'ACME', 1, 10, 12, 1)")
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, CATCODE, VENDOR, QTY, COST, PRICE, ACTIVE) VALUES ('P2', 'Shoe', 'BRAKES', 'OTHER', 1, 10, 12, 1)")
            Dim m As New FrmMain
            ' The new cost of 20 gives less than the category's 50 % markup, so the price goes to 30.
            Answer(Of FrmUpdatePartsPrice)(Sub(u)
                                               ' BtnEdit is the focus target, so leaving the vendor
                                               ' box validates it and the grid loads that vendor's
                                               ' parts.
                                               Type(u, "TxtVendor", "ACME", "BtnEdit")
                                               ' The grid holds exactly one row, P1, because P2's
                                               ' vendor is OTHER.
                                               Assert.Equal(1, Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(u, "DbGPart").Splits(0).Rows.Count)
                                               Ctl(Of Button)(u, "BtnEdit").PerformClick()
                                               Type(u, "C1NCost", "20")
                                               Ctl(Of Button)(u, "BtnSave").PerformClick()
                                               Ctl(Of Button)(u, "BtnExit").PerformClick()
                                           End Sub)
            m.MnuPartsPriceVendor.PerformClick()
            Assert.Empty(Boxes)
            Assert.Equal(20.0, Scalar("SELECT COST FROM PARTS WHERE PARTNO = 'P1'"))
            ' The price is raised to 20 × 1.5 = 30, up from the old 12.
            Assert.Equal(30.0, Scalar("SELECT PRICE FROM PARTS WHERE PARTNO = 'P1'"))
            ' P2 is outside the chosen vendor, so its cost is unchanged.
            Assert.Equal(10.0, Scalar("SELECT COST FROM PARTS WHERE PARTNO = 'P2'"))
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub OldPartsMarkedInActiveThenZeroed()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            ' OLD1's entry date is 200 days back, outside the 90-day window, while NEW1's is
            ' today, inside it.
            Dim cOld As String = SysFunc.RetDBFromDateFormatTime(Now.Date.AddDays(-200))
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, COST, PRICE, ACTIVE, DATEENT) VALUES ('OLD1', 'Old part', 4, 5, 9, 1, '" & cOld & "')")
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, COST, PRICE, ACTIVE, DATEENT) VALUES ('NEW1', 'New part', 3, 5, 9, 1, '" & SysFunc.RetDBFromDateFormatTime(Now.Date) & "')")
            Dim m As New FrmMain
            ' Parts with no sale or receipt in the last 90 days, of any quantity, are listed, selected and marked.
            Answer(Of PartsHist)(Sub(h)
                                     Ctl(Of CheckBox)(h, "ChkQty").Checked = False
                                     ' A Yes is queued before each click that asks a question, so
                                     ' the screen goes ahead.
                                     Replies.Enqueue(DialogResult.Yes)
                                     Ctl(Of Button)(h, "BtnProceed").PerformClick()
                                     Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(h, "DbGPart")
                                     Assert.Equal(1, g.Splits(0).Rows.Count)
                                     ' The first row's first column holds the part number, which
                                     ' may be stored padded, hence Trim.
                                     Assert.Equal("OLD1", g(0, 0).ToString.Trim)
                                     Ctl(Of Button)(h, "BtnSelectAll").PerformClick()
                                     Replies.Enqueue(DialogResult.Yes)
                                     Ctl(Of Button)(h, "BtnInActive").PerformClick()
                                     ' Once marked inactive, the selected rows leave the grid.
                                     Assert.Equal(0, g.Splits(0).Rows.Count)
                                     Ctl(Of Button)(h, "BtnExit").PerformClick()
                                 End Sub)
            m.MnuPartsInventoryInActive.PerformClick()
            Assert.Equal(False, Scalar("SELECT ACTIVE FROM PARTS WHERE PARTNO = 'OLD1'"))
            Assert.Equal(True, Scalar("SELECT ACTIVE FROM PARTS WHERE PARTNO = 'NEW1'"))
            ' The in-active part's quantity goes to zero, with an adjustment of -4.
            Answer(Of PartsClearInActive)(Sub(z)
                                              ' Two Yes answers are queued before Proceed so the
                                              ' clearing goes ahead.
                                              Replies.Enqueue(DialogResult.Yes) : Replies.Enqueue(DialogResult.Yes)
                                              Ctl(Of Button)(z, "BtnProceed").PerformClick()
                                          End Sub)
            m.MnuPartsInActiveInventoryZero.PerformClick()
            Assert.Equal(0L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'OLD1'"))
            Assert.Equal(3L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'NEW1'"))
            ' The adjustment takes OLD1 from 4 down to 0, a change of −4, and is logged as type
            ' ADJ.
            Assert.Equal(-4L, Scalar("SELECT QTY FROM INADJ WHERE TYPE = 'ADJ' AND PARTNO = 'OLD1'"))
            ' There were five boxes but only four answers queued in the test, so at least one box
            ' got the default No.
            Assert.Equal(5, Boxes.Count)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub ReceivedLineEditedMovesStockByTheDifference()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            Sql("INSERT INTO VENDOR (VENDOR, NAME) VALUES ('ACME', 'Acme Parts')")
            Sql("INSERT INTO APTYPE (APCODE, DESCRIPT) VALUES ('PARTS', 'Parts')")
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, QTYIN, COST, PRICE, ACTIVE) VALUES ('P1', 'Filter', 2, 2, 5, 9, 1)")
            ' POTOPAYABLE makes the receive menu open InPartPay, the screen the actions below
            ' expect.
            Sql("UPDATE SYSVALUE SET POTOPAYABLE = 1")
            Dim m As New FrmMain
            ' 4 received, then the line corrected to 3: on hand 2 + 3, received in all 2 + 3.
            Answer(Of InPartPay)(Sub(r)
                                     Type(r, "TxtVendor", "ACME")
                                     Type(r, "TxtInvoiceNum", "INV8")
                                     Ctl(Of Button)(r, "BtnAdd").PerformClick()
                                     Type(r, "TxtPartNo", "P1")
                                     Type(r, "C1NQty", "4")
                                     Ctl(Of Button)(r, "BtnSave").PerformClick()
                                     ' BtnEdit reopens the line just saved so its quantity can be
                                     ' corrected.
                                     Ctl(Of Button)(r, "BtnEdit").PerformClick()
                                     Type(r, "C1NQty", "3")
                                     Ctl(Of Button)(r, "BtnSave").PerformClick()
                                     Ctl(Of Button)(r, "BtnExit").PerformClick()
                                 End Sub)
            m.MnuPartsReceiveInAdj.PerformClick()
            ' Saving, editing and saving again raised just one box in all.
            Assert.Equal(1, Boxes.Count)
            ' The log row holds the corrected 3, not the first 4 and not 4 + 3.
            Assert.Equal(3L, Scalar("SELECT QTY FROM INADJ WHERE PARTNO = 'P1'"))
            ' Stock moves by the difference: 2 + 4 gives 6, and correcting 4 to 3 takes off 1,
            ' leaving 5. QTYIN follows the same steps.
            Assert.Equal(5L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P1'"))
            Assert.Equal(5L, Scalar("SELECT QTYIN FROM PARTS WHERE PARTNO = 'P1'"))
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub ReceivedLineNotDeletedWithViewOnlyRights()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            Sql("INSERT INTO VENDOR (VENDOR, NAME) VALUES ('ACME', 'Acme Parts')")
            Sql("INSERT INTO APTYPE (APCODE, DESCRIPT) VALUES ('PARTS', 'Parts')")
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, COST, PRICE, ACTIVE) VALUES ('P1', 'Filter', 2, 5, 9, 1)")
            Sql("UPDATE SYSVALUE SET POTOPAYABLE = 1")
            Dim m As New FrmMain
            ' A line received, then a user with view-only rights to parts answers Yes to delete it.
            Answer(Of InPartPay)(Sub(r)
                                     Type(r, "TxtVendor", "ACME")
                                     Type(r, "TxtInvoiceNum", "INV9")
                                     Ctl(Of Button)(r, "BtnAdd").PerformClick()
                                     Type(r, "TxtPartNo", "P1")
                                     Type(r, "C1NQty", "1")
                                     Ctl(Of Button)(r, "BtnSave").PerformClick()
                                     ' The rights are lowered only after the line is saved, so the
                                     ' row exists when the delete is tried. The rights string
                                     ' becomes 23 'V' characters.
                                     SysVar.iUserRight = New String("V"c, 23)
                                     Replies.Enqueue(DialogResult.Yes)
                                     Ctl(Of Button)(r, "BtnDelete").PerformClick()
                                     Ctl(Of Button)(r, "BtnExit").PerformClick()
                                 End Sub)
            m.MnuPartsReceiveInAdj.PerformClick()
            ' The line is still there after the refused delete.
            Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM INADJ WHERE PARTNO = 'P1'"))
            Assert.Contains("Truck Repair Shop Invoicing System: View / Read Access Only", Boxes)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PurchaseOrderLineReceivedFromThePOScreen()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            Sql("INSERT INTO VENDOR (VENDOR, NAME) VALUES ('ACME', 'Acme Parts')")
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, QTYIN, COST, PRICE, ACTIVE) VALUES ('P1', 'Filter', 1, 1, 5, 9, 1)")
            Sql("INSERT INTO PO (PONUM, VENDOR, PODATE, COMPLETE) VALUES (7, 'ACME', '" & SysFunc.RetDBFromDateFormatTime(Now.Date) & "', 0)")
            ' The PO line has 2 outstanding, none received yet, at a price of 6.50.
            Sql("INSERT INTO PODET (PONUM, PODETID, VENDOR, PARTNO, QTY, QTYOUT, QTYREC, PRICE, TOTAL, COMPLETE) VALUES (7, 70, 'ACME', 'P1', 2, 2, 0, 6.5, 13, 0)")
            Dim m As New FrmMain
            ' The line's outstanding 2 at its price of 6.50 are received as they stand.
            Answer(Of POHeader)(Sub(f)
                                    ' PoInAdj is saved with the values it opens with, so the
                                    ' outstanding quantity and price come from the PO line.
                                    Answer(Of PoInAdj)(Sub(r) Ctl(Of Button)(r, "BtnSave").PerformClick())
                                    Ctl(Of Button)(f, "BtnReceive").PerformClick()
                                    Ctl(Of Button)(f, "BtnExit").PerformClick()
                                End Sub)
            m.MnuPartsPO.PerformClick()
            Assert.Empty(Boxes)
            ' Stock goes from 1 to 1 + 2 = 3, and the cost becomes the line's price of 6.50.
            Assert.Equal(3L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P1'"))
            Assert.Equal(6.5, Scalar("SELECT COST FROM PARTS WHERE PARTNO = 'P1'"))
            Assert.Equal(2L, Scalar("SELECT QTYREC FROM PODET WHERE PODETID = 70"))
            ' QTYREC now equals the ordered 2, so the PO is complete.
            Assert.Equal(True, Scalar("SELECT COMPLETE FROM PO WHERE PONUM = 7"))
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub ReturnLineEditedToThePartOfAnotherLineIsRefused()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            Sql("INSERT INTO VENDOR (VENDOR, NAME) VALUES ('ACME', 'Acme Parts')")
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, COST, PRICE, ACTIVE) VALUES ('P1', 'Filter', 2, 5, 9, 1)")
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, COST, PRICE, ACTIVE) VALUES ('P2', 'Belt', 2, 8, 15, 1)")
            ' Seeds an open return with two lines, P1 and P2, so that a duplicate can be made by
            ' editing.
            Sql("INSERT INTO PARTRET (RETNUM, VENDOR, RETSTATUS, AMOUNT, RETURNDATE) VALUES (1, 'ACME', 'OPEN', 0, '" & SysFunc.RetDBFromDateFormatTime(Now.Date) & "')")
            Sql("INSERT INTO PARTRDET (RETNUM, RETDETID, VENDOR, PARTNO, QTY) VALUES (1, 1, 'ACME', 'P1', 1)")
            Sql("INSERT INTO PARTRDET (RETNUM, RETDETID, VENDOR, PARTNO, QTY) VALUES (1, 2, 'ACME', 'P2', 1)")
            Dim m As New FrmMain
            m.MnuPartsReturnsCore.PerformClick()
            Dim rp As FrmRetPart = Application.OpenForms.OfType(Of FrmRetPart).Single
            ' The second line (P2) is edited to P1, the part of the first line.
            Answer(Of FrmRetPartDet)(Sub(d)
                                         ' The header is saved unchanged. The grid's Bookmark is
                                         ' then set to 1, which selects the second row (P2), since
                                         ' rows count from 0.
                                         Ctl(Of Button)(d, "BtnSave").PerformClick()
                                         Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(d, "DbGPRet").Bookmark = 1
                                         Answer(Of EditPRet)(Sub(r)
                                                                 Type(r, "TxtPartNo", "P1")
                                                                 Ctl(Of Button)(r, "BtnSave").PerformClick()
                                                                 ' If the refused save left the edit screen open,
                                                                 ' Cancel closes it so the flow can go on to BtnExit.
                                                                 If r.Visible Then Ctl(Of Button)(r, "BtnCancel").PerformClick()
                                                             End Sub)
                                         Ctl(Of Button)(d, "BtnEdit").PerformClick()
                                         Ctl(Of Button)(d, "BtnExit").PerformClick()
                                     End Sub)
            Ctl(Of Button)(rp, "BtnEdit").PerformClick()
            rp.Dispose()
            Assert.Contains("Duplicate Part Code Check: Duplicate Part Code on this Parts Return Request", Boxes)
            ' The second line still holds P2, so the refused edit changed nothing. Trim removes
            ' the padding on the stored value.
            Assert.Equal("P2", Scalar("SELECT PARTNO FROM PARTRDET WHERE RETDETID = 2").ToString.Trim)
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    ''' <summary>Holds the PARTS row of the part given, as another user does, until the database is closed.</summary>
    Friend Shared Function HoldPart(ByVal cPart As String) As VistaDB.DDA.IVistaDBDatabase
        ' Opens a second VistaDB connection to the same data file. NonexclusiveReadWrite lets it
        ' share the file with the connection the application already has open.
        Dim other = VistaDB.DDA.VistaDBEngine.Connections.OpenDDA().OpenDatabase(SysVar.iDataFilePath & SysVar.iDataFileName, VistaDB.VistaDBDatabaseOpenMode.NonexclusiveReadWrite, Nothing)
        Dim tPart = other.OpenTable("PARTS", False, False)
        ' The search key is "PARTNO:" followed by the part number padded to 20 characters and
        ' passed through PrepareStr, looked up in the PARTS_PARTNO index. Assert.True stops the
        ' test at once if the row is not found.
        Assert.True(tPart.Find("PARTNO:" & SysFunc.PrepareStr(SysFunc.FillInSpace(cPart, 20)), "PARTS_PARTNO", False, False))
        ' The row stays locked until the caller closes the returned database, as each caller does
        ' with other.Close().
        tPart.Lock(tPart.CurrentRow.RowId)
        Return other
    End Function

    <Fact>
    Public Sub InActivePartAnotherUserHoldsIsNotZeroed()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            ' The part is already inactive with 4 on hand, so only the lock can stop it being
            ' zeroed.
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, QTYIN, COST, PRICE, ACTIVE) VALUES ('OLD1', 'Old part', 4, 4, 5, 9, 0)")
            ' The row is held before the screen opens, so every attempt to change the part meets
            ' the lock.
            Dim other = HoldPart("OLD1")
            Dim m As New FrmMain
            Answer(Of PartsClearInActive)(Sub(z)
                                              Replies.Enqueue(DialogResult.Yes) : Replies.Enqueue(DialogResult.Yes)
                                              Ctl(Of Button)(z, "BtnProceed").PerformClick()
                                          End Sub)
            m.MnuPartsInActiveInventoryZero.PerformClick()
            ' The part keeps its 4 and no adjustment stands against it.
            Assert.Equal(4L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'OLD1'"))
            ' INADJ is empty, so no adjustment was written for a change that could not be made.
            Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM INADJ"))
            Assert.Contains(Boxes, Function(b) b.StartsWith("Record lock failed:"))
            ' Closing the second connection releases the row lock.
            other.Close()
            m.Dispose()
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PartEditedShowsItsNewDescriptionInTheList()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, COST, PRICE, ACTIVE) VALUES ('P1', 'Filter', 2, 5, 9, 1)")
            Dim m As New FrmMain
            Dim cShown As String = ""
            Answer(Of FrmParts)(Sub(f)
                                    Answer(Of PartEdit)(Sub(p)
                                                            Type(p, "TxtDesc", "Oil filter")
                                                            Ctl(Of Button)(p, "BtnSave").PerformClick()
                                                        End Sub)
                                    ' BtnEdit opens PartEdit on the selected row; its actions were
                                    ' registered just before the click.
                                    Ctl(Of Button)(f, "BtnEdit").PerformClick()
                                    Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(f, "DbGPart")
                                    ' The grid is read inside the action, after the save and while
                                    ' FrmParts is still open. g(g.Bookmark, 1) is column 1 of the
                                    ' current row, so this checks that the list itself refreshed.
                                    cShown = g(g.Bookmark, 1).ToString.Trim
                                    Ctl(Of Button)(f, "BtnExit").PerformClick()
                                End Sub)
            m.MnuPartsInventory.PerformClick()
            Assert.Equal("Oil filter", Scalar("SELECT DESCRIPT FROM PARTS WHERE PARTNO = 'P1'").ToString.Trim)
            Assert.Equal("Oil filter", cShown)
            m.Dispose()
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub CoreLineEditedKeepsTheCoresReceivedBefore()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            Sql("INSERT INTO VENDOR (VENDOR, NAME) VALUES ('ACME', 'Acme Parts')")
            Sql("INSERT INTO APTYPE (APCODE, DESCRIPT) VALUES ('PARTS', 'Parts')")
            ' The core part starts with 2 cores on hand and 10 received in all.
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, QTYIN, COST, PRICE, ACTIVE, COREPART, COREPRICE, COREQTY, COREQTYIN) VALUES ('ALT1', 'Alternator', 1, 1, 50, 90, 1, 1, 12, 2, 10)")
            Sql("UPDATE SYSVALUE SET POTOPAYABLE = 1")
            Dim m As New FrmMain
            ' 3 cores received, then the line corrected to 1: on hand 2 + 1, received in all 10 + 1.
            Answer(Of InPartPay)(Sub(r)
                                     Type(r, "TxtVendor", "ACME")
                                     Type(r, "TxtInvoiceNum", "INV10")
                                     Ctl(Of Button)(r, "BtnAdd").PerformClick()
                                     Type(r, "TxtPartNo", "ALT1")
                                     Type(r, "C1NQty", "1")
                                     Type(r, "C1NCoreQty", "3")
                                     Ctl(Of Button)(r, "BtnSave").PerformClick()
                                     Ctl(Of Button)(r, "BtnEdit").PerformClick()
                                     Type(r, "C1NCoreQty", "1")
                                     Ctl(Of Button)(r, "BtnSave").PerformClick()
                                     Ctl(Of Button)(r, "BtnExit").PerformClick()
                                 End Sub)
            m.MnuPartsReceiveInAdj.PerformClick()
            ' Core stock goes to 2 + 3 − 2 = 3, since the edit takes off the difference between 3
            ' and 1.
            Assert.Equal(3L, Scalar("SELECT COREQTY FROM PARTS WHERE PARTNO = 'ALT1'"))
            ' Cores received in all go to 10 + 3 − 2 = 11.
            Assert.Equal(11L, Scalar("SELECT COREQTYIN FROM PARTS WHERE PARTNO = 'ALT1'"))
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub ReceiptOfAPartAnotherUserHoldsIsNotSaved()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, QTYIN, COST, PRICE, ACTIVE) VALUES ('P1', 'Filter', 2, 2, 5, 9, 1)")
            ' The part is held before the receive screen opens, so the first save meets the lock.
            Dim other = HoldPart("P1")
            Dim m As New FrmMain
            Answer(Of InAdj)(Sub(a)
                                 Type(a, "TxtPartNo", "P1")
                                 Type(a, "C1NQty", "3")
                                 Ctl(Of Button)(a, "BtnSave").PerformClick()
                                 ' If the refused save left the screen open, Cancel ends it so the
                                 ' menu click can return.
                                 If a.Visible Then Ctl(Of Button)(a, "BtnCancel").PerformClick()
                             End Sub)
            m.MnuPartsReceiveInAdj.PerformClick()
            ' Neither the receipt nor the stock changes while the part is held.
            Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM INADJ"))
            Assert.Equal(2L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P1'"))
            Assert.Contains(Boxes, Function(b) b.StartsWith("Record lock failed:"))
            other.Close()
            m.Dispose()
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub ReceivedLineOfAPartAnotherUserHoldsIsNotSaved()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            Sql("INSERT INTO VENDOR (VENDOR, NAME) VALUES ('ACME', 'Acme Parts')")
            Sql("INSERT INTO APTYPE (APCODE, DESCRIPT) VALUES ('PARTS', 'Parts')")
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, QTYIN, COST, PRICE, ACTIVE) VALUES ('P1', 'Filter', 2, 2, 5, 9, 1)")
            Sql("UPDATE SYSVALUE SET POTOPAYABLE = 1")
            Dim m As New FrmMain
            ' The connection is declared outside the action so it can be closed after the screen
            ' has finished.
            Dim other As VistaDB.DDA.IVistaDBDatabase = Nothing
            ' 4 received; then, while another user holds the part, the line corrected to 3 and
            ' another line of 5 added: both are refused.
            Answer(Of InPartPay)(Sub(r)
                                     Type(r, "TxtVendor", "ACME")
                                     Type(r, "TxtInvoiceNum", "INV11")
                                     Ctl(Of Button)(r, "BtnAdd").PerformClick()
                                     Type(r, "TxtPartNo", "P1")
                                     Type(r, "C1NQty", "4")
                                     Ctl(Of Button)(r, "BtnSave").PerformClick()
                                     ' The lock is taken only after the first save, so the line of
                                     ' 4 is already stored.
                                     other = HoldPart("P1")
                                     Ctl(Of Button)(r, "BtnEdit").PerformClick()
                                     Type(r, "C1NQty", "3")
                                     Ctl(Of Button)(r, "BtnSave").PerformClick()
                                     ' After each refused save the screen is cancelled, so the
                                     ' next step starts from a clean state.
                                     Ctl(Of Button)(r, "BtnCancel").PerformClick()
                                     Ctl(Of Button)(r, "BtnAdd").PerformClick()
                                     Type(r, "TxtPartNo", "P1")
                                     Type(r, "C1NQty", "5")
                                     Ctl(Of Button)(r, "BtnSave").PerformClick()
                                     Ctl(Of Button)(r, "BtnCancel").PerformClick()
                                     Ctl(Of Button)(r, "BtnExit").PerformClick()
                                 End Sub)
            m.MnuPartsReceiveInAdj.PerformClick()
            other.Close()
            Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM INADJ"))
            Assert.Equal(4L, Scalar("SELECT QTY FROM INADJ WHERE PARTNO = 'P1'"))
            ' Stock stays at 2 + 4 = 6; neither the correction nor the new line of 5 reached it.
            Assert.Equal(6L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P1'"))
            ' Both refused saves, the edit and the new line, showed the lock failure.
            Assert.Equal(2, Boxes.Where(Function(b) b.StartsWith("Record lock failed:")).Count)
            m.Dispose()
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub ReceivedLineDeletedTakesItsQuantityOffStock()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            Sql("INSERT INTO VENDOR (VENDOR, NAME) VALUES ('ACME', 'Acme Parts')")
            Sql("INSERT INTO APTYPE (APCODE, DESCRIPT) VALUES ('PARTS', 'Parts')")
            Sql("INSERT INTO PARTS (PARTNO, DESCRIPT, QTY, QTYIN, COST, PRICE, ACTIVE) VALUES ('P1', 'Filter', 2, 2, 5, 9, 1)")
            Sql("UPDATE SYSVALUE SET POTOPAYABLE = 1")
            Dim m As New FrmMain
            ' 4 received by mistake, then the line deleted: the part is back to 2.
            Answer(Of InPartPay)(Sub(r)
                                     Type(r, "TxtVendor", "ACME")
                                     Type(r, "TxtInvoiceNum", "INV12")
                                     Ctl(Of Button)(r, "BtnAdd").PerformClick()
                                     Type(r, "TxtPartNo", "P1")
                                     Type(r, "C1NQty", "4")
                                     Ctl(Of Button)(r, "BtnSave").PerformClick()
                                     ' A Yes is queued for the question that confirms the delete.
                                     Replies.Enqueue(DialogResult.Yes)
                                     Ctl(Of Button)(r, "BtnDelete").PerformClick()
                                     Ctl(Of Button)(r, "BtnExit").PerformClick()
                                 End Sub)
            m.MnuPartsReceiveInAdj.PerformClick()
            Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM INADJ"))
            ' The delete takes off the 4 received, leaving 2 + 4 − 4 = 2 on hand and in QTYIN.
            Assert.Equal(2L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P1'"))
            Assert.Equal(2L, Scalar("SELECT QTYIN FROM PARTS WHERE PARTNO = 'P1'"))
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub
End Class
