Public Class PartsTests
    ''' <summary>Captions and texts of the message boxes answered while a test ran.</summary>
    Private ReadOnly Boxes As New List(Of String)
    ''' <summary>The answers given to the message boxes, in turn; once used up, No.</summary>
    Private ReadOnly Replies As New Queue(Of DialogResult)

    ''' <summary>Answers every message box (Mono shows one as a MessageBoxForm) and keeps its caption and text.</summary>
    Private Function AnswerBoxes() As Timer
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                                        Dim fi = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                        Boxes.Add(f.Text & ": " & If(fi Is Nothing, "", fi.GetValue(f)))
                                        f.DialogResult = If(Replies.Count > 0, Replies.Dequeue(), DialogResult.No)
                                    End If
                                Next
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>Types into a box and leaves it, so that its Validating runs as when the user tabs on.</summary>
    Private Shared Sub Type(ByVal f As Form, ByVal cName As String, ByVal cText As String)
        Dim c As Control = f.Controls.Find(cName, True)(0)
        c.Focus()
        c.Text = cText
        f.SelectNextControl(c, True, True, True, True)
        Application.DoEvents()
    End Sub

    Private Shared Sub Sql(ByVal cSql As String)
        Call New VistaDB.Provider.VistaDBCommand(cSql, SysVar.TConn).ExecuteNonQuery()
    End Sub

    <Fact>
    Public Sub PartsInventoryAddsAPart()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
            Dim m As New FrmMain
            Answer(Of FrmParts)(Sub(f)
                                    Answer(Of PartEdit)(Sub(p)
                                                            Type(p, "TxtPartNo", "BRK100")
                                                            Type(p, "TxtDesc", "Brake pad")
                                                            Type(p, "C1NCost", "10")
                                                            Type(p, "C1NPrice", "20")
                                                            Type(p, "C1NQty", "3")
                                                            Ctl(Of Button)(p, "BtnSave").PerformClick()
                                                        End Sub)
                                    Ctl(Of Button)(f, "BtnAdd").PerformClick()
                                    Ctl(Of Button)(f, "BtnExit").PerformClick()
                                End Sub)
            m.MnuPartsInventory.PerformClick()
            Assert.Equal(3L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'BRK100'"))
            Assert.Equal(10.0, Scalar("SELECT COST FROM PARTS WHERE PARTNO = 'BRK100'"))
            m.Dispose()
        Finally
            tb.Stop()
            CloseCompany()
        End Try
        Assert.Equal("Add Another Parts Inventory Item: Add Another Parts Inventory Item?", String.Join("|", Boxes))
    End Sub

    <Fact>
    Public Sub PurchaseOrderReceivedThenReturned()
        OpenCompany()
        Dim tb = AnswerBoxes()
        Try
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
                                    Ctl(Of Button)(f, "BtnAddPO").PerformClick()
                                    Answer(Of PODetail)(Sub(d)
                                                            Type(d, "TxtPartNo", "P1")
                                                            Type(d, "C1NQty", "4")
                                                            Type(d, "C1NPRICE", "6")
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
            Assert.Equal({"Add Another Inventory Item to Purchase Order: Add Another Part to Purchase Order?",
                          "Add Another Inventory Item to Purchase Order: Add Another Part to Purchase Order?"}, Boxes)
            Dim nPo As Long = Scalar("SELECT PONUM FROM PO WHERE VENDOR = 'ACME'")
            Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM PODET WHERE PONUM = " & nPo))
            Assert.Equal(49.5, Scalar("SELECT TOTAL FROM PO WHERE PONUM = " & nPo))

            ' Received on the vendor's invoice INV7: each part's P.O. line is found from vendor and part.
            Boxes.Clear()
            Sql("UPDATE SYSVALUE SET POTOPAYABLE = 1")
            Answer(Of InPartPay)(Sub(r)
                                     Type(r, "TxtVendor", "ACME")
                                     Type(r, "TxtInvoiceNum", "INV7")
                                     For Each cPart In {"P1", "P2"}
                                         Ctl(Of Button)(r, "BtnAdd").PerformClick()
                                         Type(r, "TxtPartNo", cPart)
                                         Type(r, "C1NPoNum", CStr(nPo))
                                         Ctl(Of Button)(r, "BtnSave").PerformClick()
                                     Next
                                     Ctl(Of Button)(r, "BtnExit").PerformClick()
                                 End Sub)
            m.MnuPartsReceiveInAdj.PerformClick()
            Assert.Equal(2, Boxes.Where(Function(b) b.StartsWith("Add Another Parts Payable Invoice Item:")).Count)
            Assert.Equal(2, Boxes.Count)
            Assert.Equal(6L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P1'"))
            Assert.Equal(6.0, Scalar("SELECT COST FROM PARTS WHERE PARTNO = 'P1'"))
            Assert.Equal(3L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P2'"))
            Assert.Equal(8.5, Scalar("SELECT COST FROM PARTS WHERE PARTNO = 'P2'"))
            Assert.Equal(2L, Scalar("SELECT COUNT(*) FROM PODET WHERE COMPLETE AND QTYREC = QTY AND PONUM = " & nPo))
            Assert.Equal(True, Scalar("SELECT COMPLETE FROM PO WHERE PONUM = " & nPo))

            ' A return to ACME of one of each, closed: the parts go back out of stock.
            Boxes.Clear()
            m.MnuPartsReturnsCore.PerformClick()
            Dim rp As FrmRetPart = Application.OpenForms.OfType(Of FrmRetPart).Single
            Answer(Of FrmRetPartDet)(Sub(d)
                                         Type(d, "TxtVendor", "ACME")
                                         Ctl(Of Button)(d, "BtnSave").PerformClick()
                                         Answer(Of EditPRet)(Sub(r)
                                                                 Type(r, "TxtPartNo", "P1")
                                                                 Type(r, "C1NQty", "1")
                                                                 Ctl(Of Button)(r, "BtnSave").PerformClick()
                                                                 Type(r, "TxtPartNo", "P2")
                                                                 Type(r, "C1NQty", "1")
                                                                 Ctl(Of Button)(r, "BtnSave").PerformClick()
                                                             End Sub)
                                         Ctl(Of Button)(d, "BtnAddNew").PerformClick()
                                         Ctl(Of Button)(d, "BtnExit").PerformClick()
                                     End Sub)
            Replies.Enqueue(DialogResult.Yes) : Replies.Enqueue(DialogResult.No) : Replies.Enqueue(DialogResult.Yes)
            Ctl(Of Button)(rp, "BtnAdd").PerformClick()
            Ctl(Of Button)(rp, "BtnClose").PerformClick()
            rp.Dispose()
            Assert.Equal({"Add Another Part/Core Return Request Detail Record: Add Another Part/Core Return Request Detail Record?",
                          "Add Another Part/Core Return Request Detail Record: Add Another Part/Core Return Request Detail Record?",
                          "Close Part Returns Number: Close Selected Part Return Number?",
                          "Close Part Returns Number: Part Return Number Closed"}, Boxes)
            Assert.Equal(5L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P1'"))
            Assert.Equal(2L, Scalar("SELECT QTY FROM PARTS WHERE PARTNO = 'P2'"))
            Assert.Equal("CLOSED", Scalar("SELECT RETSTATUS FROM PARTRET"))
            Assert.Equal(-14.5, Scalar("SELECT TOTAL FROM PAYABLE WHERE VENDOR = 'ACME'"))
        Finally
            tb.Stop()
            CloseCompany()
        End Try
    End Sub
End Class
