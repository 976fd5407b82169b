''' <summary>
''' Screens that read a grid's cells by position: the second row's pick reaches the record in
''' that row, read from the column its SELECT (or layout) puts the key in.
''' </summary>
Public Class GridColumnTests
    ''' <summary>
    ''' Runs one SQL statement that returns no rows on the connection held in SysVar.TConn. Each
    ''' test uses it to insert its rows before opening a screen, so the screen reads them from the
    ''' same database.
    ''' </summary>
    Private Shared Sub Exec(ByVal cSql As String)
        Call New VistaDB.Provider.VistaDBCommand(cSql, SysVar.TConn).ExecuteNonQuery()
    End Sub

    ''' <summary>Shows the dialog, moves its grid to the second row and presses the button named.</summary>
    Private Shared Sub PickSecond(Of T As Form)(ByVal f As T, ByVal cGrid As String, ByVal cButton As String)
        ' The action is registered before ShowDialog because ShowDialog does not return until the
        ' dialog closes. This action is what picks the row and ends the dialog.
        Answer(Of T)(Sub(d)
                         ' Bookmark counts rows from zero, so 1 is the second row. Each test
                         ' inserts two rows, so only a read of that row's key column can give the
                         ' expected value.
                         Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(d, cGrid).Bookmark = 1
                         Ctl(Of Button)(d, cButton).PerformClick()
                         ' If the pressed button neither closed the dialog nor set a result,
                         ' Cancel is set here so ShowDialog returns instead of waiting.
                         If d.Visible AndAlso d.DialogResult = DialogResult.None Then d.DialogResult = DialogResult.Cancel
                     End Sub)
        f.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so the helper disposes it
        ' itself.
        f.Dispose()
    End Sub

    <Fact>
    Public Sub VendorLookupReturnsTheVendorCode()
        OpenCompany()
        Try
            ' Two vendors are inserted, so picking row 1 must return the second vendor's code and
            ' not the first.
            Exec("INSERT INTO VENDOR (VENDOR, NAME) VALUES ('ACME', 'Acme Parts'), ('BOLT', 'Bolt Supply')")
            ' iStrData is cleared first, so the assert can pass only if the lookup itself wrote
            ' the picked code.
            SysVar.iStrData = ""
            PickSecond(New LookVend(""), "DbgVend", "BtnSelect")
            Assert.Equal("BOLT", SysVar.iStrData)
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub VehicleLookupReturnsTheVehicleId()
        OpenCompany()
        Try
            ' The key values 7 and 9 differ from the row positions 0 and 1. A screen that returned
            ' the row number or another column would not give "9".
            Exec("INSERT INTO TRUCK (TRUCKID, CUST_ID, UNITNO, INVDATE) VALUES (7, 'C1', 'U1', '2024-01-05'), (9, 'C1', 'U2', '2024-01-06')")
            SysVar.iStrData = ""
            ' Both trucks belong to customer C1, the customer the lookup is opened with, so both
            ' rows are listed and row 1 is the truck with id 9.
            PickSecond(New LookTruck("C1", "", "", "TRUCKID"), "DbGTruck", "BtnSelect")
            Assert.Equal("9", SysVar.iStrData)
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub OpenReceivedInvoiceOpensItsVendorAndInvoice()
        OpenCompany()
        Try
            Exec("INSERT INTO VENDOR (VENDOR, NAME) VALUES ('ACME', 'Acme Parts'), ('BOLT', 'Bolt Supply')")
            Exec("INSERT INTO INADJ (ADJID, PARTNO, VENDOR, PAYABLEINVOICE, TYPE, QTY, NOTES, PAYABLEPOSTED, PAYINVBLANK) VALUES " &
                 "(1, 'P1', 'ACME', 'A-100', 'IN ', 1, 'first', 0, 0), (2, 'P2', 'BOLT', 'B-200', 'IN ', 1, 'second', 0, 0)")
            Dim cSeen As String = ""
            ' The detail screen's handler records which vendor and payable invoice it was opened
            ' with, then exits. If BtnDetail never opens InPartPay, cSeen stays empty and the
            ' assert fails.
            Answer(Of InPartPay)(Sub(p)
                                     cSeen = Ctl(Of TextBox)(p, "TxtVendor").Text & "/" & Ctl(Of TextBox)(p, "TxtInvoiceNum").Text
                                     Ctl(Of Button)(p, "BtnExit").PerformClick()
                                 End Sub)
            PickSecond(New FrmPVOpen, "DbGOV", "BtnDetail")
            Assert.Equal("BOLT/B-200", cSeen)
        Finally
            CloseCompany()
        End Try
    End Sub
    <Fact>
    Public Sub InvoiceListKeepsInvoiceAndCustomerWhereItsButtonsReadThem()
        OpenCompany()
        Try
            ' Both invoices are dated today through Now, so the stored date moves with the day the
            ' test runs.
            Exec("INSERT INTO INVOICE (INVOICE, CUST_ID, INVDATE, TOTAL, OUTSTAND, STATUS, INVSTAT, VOID) VALUES " &
                 "(101, 'C1', '" & Now.ToString("yyyy-MM-dd") & "', 10, 10, 'DUE ', 'CLOSED', 0), (102, 'C2', '" & Now.ToString("yyyy-MM-dd") & "', 20, 20, 'DUE ', 'CLOSED', 0)")
            Dim cSeen As String = ""
            Dim f As New PrInv
            Answer(Of PrInv)(Sub(d)
                                 ' Both filter boxes are cleared before BtnSearch runs, so the
                                 ' list is built without those two filters.
                                 Ctl(Of CheckBox)(d, "ChkOutstanding").Checked = False
                                 Ctl(Of CheckBox)(d, "ChkClosed").Checked = False
                                 Ctl(Of Button)(d, "BtnSearch").PerformClick()
                                 Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(d, "DbGInv")
                                 ' Row 1 is the second invoice. Its cells at columns 0, 14, 4 and
                                 ' 17 must read invoice 102, customer C2, total 20 and void False,
                                 ' which ties each column index to the field the list's buttons
                                 ' read.
                                 cSeen = g(1, 0).ToString & "/" & g(1, 14).ToString.Trim & "/" & g(1, 4).ToString & "/" & g(1, 17).ToString
                                 ' Setting DialogResult on a modal form closes it, which lets
                                 ' ShowDialog below return.
                                 d.DialogResult = DialogResult.Cancel
                             End Sub)
            f.ShowDialog()
            f.Dispose()
            Assert.Equal("102/C2/20/False", cSeen)
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub SubletGridShowsTheLayoutsFirstColumnsFirst()
        OpenCompany()
        Try
            Dim cSeen As String = ""
            Answer(Of SubLet)(Sub(s)
                                  ' Two slots are filled by DisplayIndex 0 and 1. Columns shown
                                  ' further right are skipped, so the order comes from the display
                                  ' order and not from the column collection.
                                  Dim cShown(1) As String
                                  For Each c As DataGridViewColumn In CType(Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(s, "DbGSubLet"), DataGridView).Columns
                                      If c.DisplayIndex < 2 Then cShown(c.DisplayIndex) = c.HeaderText
                                  Next
                                  cSeen = String.Join("/", cShown)
                                  Ctl(Of Button)(s, "BtnExit").PerformClick()
                              End Sub)
            Dim f As New SubLet(1001)
            f.ShowDialog()
            f.Dispose()
            Assert.Equal("#/Vendor", cSeen)
        Finally
            CloseCompany()
        End Try
    End Sub

    ''' <summary>
    ''' Widens the third column of grid DbGInv and saves the layout under cName as closing saves it on
    ''' Yes, then opens the screen again and gives that column's width.
    ''' </summary>
    Private Shared Function RestoredWidth(Of T As Form)(ByVal NewForm As Func(Of T), ByVal cName As String) As Integer
        Dim nWidth As Integer = 0
        Answer(Of T)(Sub(d)
                         Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(d, "DbGInv")
                         ' Column index 2 is the third column. Setting it to 234 gives the second
                         ' opening an exact value to check.
                         CType(g, DataGridView).Columns(2).Width = 234
                         ' The grid layout is written to a .TXT file under the user data path
                         ' named after cName, then SaveGridLayOut(cName) is called with the same
                         ' name. This is the pair of steps that closing with Yes runs.
                         g.SaveLayout(SysFunc.ReturnUserDataPath() & cName & ".TXT")
                         SysFunc.SaveGridLayOut(cName)
                         Ctl(Of Button)(d, "BtnExit").PerformClick()
                     End Sub)
        ' First opening: the action registered above widens the column and saves. The second
        ' opening below only reads the width back.
        Dim f As T = NewForm()
        f.ShowDialog()
        f.Dispose()
        ' This action is registered only after the first dialog has closed, so it applies to the
        ' fresh form that NewForm builds.
        Answer(Of T)(Sub(d)
                         nWidth = CType(Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(d, "DbGInv"), DataGridView).Columns(2).Width
                         Ctl(Of Button)(d, "BtnExit").PerformClick()
                     End Sub)
        ' A new instance is built because f was disposed. The width can only come from the layout
        ' the new form loads.
        f = NewForm()
        f.ShowDialog()
        f.Dispose()
        Return nWidth
    End Function

    <Fact>
    Public Sub InvoiceSearchesRestoreTheLayoutSavedOnClose()
        OpenCompany()
        Try
            Exec("INSERT INTO INVOICE (INVOICE, CUST_ID, INVDATE, TOTAL, OUTSTAND, STATUS, INVSTAT, VOID) VALUES (101, 'C1', '2024-01-05', 10, 10, 'DUE ', 'CLOSED', 0)")
            ' Both screens use the grid name DbGInv but save under LOOKINV and SCHINV, so each
            ' must restore its own file.
            Assert.Equal(234, RestoredWidth(Function() New LookInv(0, False), "LOOKINV"))
            Assert.Equal(234, RestoredWidth(Function() New SchInv(0, ""), "SCHINV"))
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub PlateLookupViewAllListsEveryInvoice()
        OpenCompany()
        Try
            Exec("INSERT INTO INVOICE (INVOICE, CUST_ID, PLATENO, INVDATE, TOTAL, OUTSTAND, STATUS, INVSTAT, VOID) VALUES " &
                 "(101, 'C1', 'AB1', '2024-01-05', 10, 10, 'DUE ', 'CLOSED', 0), (102, 'C2', 'XY2', '2024-01-06', 20, 20, 'DUE ', 'CLOSED', 0)")
            ' The count starts at -1, so a dialog whose action never ran fails the assert instead
            ' of matching by chance.
            Dim nRows As Integer = -1
            Answer(Of LookURSP)(Sub(d)
                                    ' The screen is opened for plate prefix "AB", which matches
                                    ' only invoice 101. Two rows therefore show that Browse lists
                                    ' every invoice regardless of the plate.
                                    Ctl(Of Button)(d, "BtnBrowse").PerformClick()
                                    nRows = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(d, "DbgInvSch").Splits(0).Rows.Count
                                    Ctl(Of Button)(d, "BtnExit").PerformClick()
                                End Sub)
            Dim f As New LookURSP("C1", "PLATENO", "AB")
            f.ShowDialog()
            f.Dispose()
            Assert.Equal(2, nRows)
        Finally
            CloseCompany()
        End Try
    End Sub

    <Fact>
    Public Sub InvoiceSearchLabelShowsTheCurrentRowsCustomer()
        OpenCompany()
        Try
            Exec("INSERT INTO CUSTOMER (CUST_ID, COMPANY, PHONE) VALUES ('C1', 'First', '4165550101'), ('C2', 'Second', '4165550202')")
            Exec("INSERT INTO INVOICE (INVOICE, CUST_ID, INVDATE, TOTAL, OUTSTAND, STATUS, INVSTAT, VOID) VALUES " &
                 "(101, 'C1', '2024-01-05', 10, 10, 'DUE ', 'CLOSED', 0), (102, 'C2', '2024-01-06', 20, 20, 'DUE ', 'CLOSED', 0)")
            Dim cSeen As String = ""
            Answer(Of SchInv)(Sub(d)
                                  Dim g = Ctl(Of C1.Win.C1TrueDBGrid.C1TrueDBGrid)(d, "DbGInv")
                                  ' The grid is refreshed before each read of LblCell: once on the
                                  ' first row, and once after Bookmark moves to the second.
                                  g.Refresh()
                                  cSeen = Ctl(Of Label)(d, "LblCell").Text
                                  g.Bookmark = 1
                                  g.Refresh()
                                  cSeen &= "/" & Ctl(Of Label)(d, "LblCell").Text
                                  Ctl(Of Button)(d, "BtnExit").PerformClick()
                              End Sub)
            Dim f As New SchInv(101, "INVOICE_INVOICE")
            f.ShowDialog()
            f.Dispose()
            ' Each half, split at "/", must contain its customer's phone as 555-0101 or 555-0202.
            ' The text around the number is left free, so the label's exact layout can change.
            Assert.Matches("^[^/]*555-0101[^/]*/[^/]*555-0202", cSeen)
        Finally
            CloseCompany()
        End Try
    End Sub
End Class
