' Lets the user pick received parts from one vendor's payable invoice and move them onto an open
' work order as priced, taxed part lines. On load, tax settings are read from SYSVALUE into the
' form's fields, and the unmoved receipts are loaded into the grid with a text True/False
' selection column. Transfer switches the form into work order entry. Save checks the order and
' positions TWOrderTable on it, then MovePartToWo writes one WOPART row per marked receipt, with
' CalcTaxes filling prices and taxes from the stored tax fields. Each moved receipt is flagged in
' INADJ and PAYABLEDET, stock is taken out of PARTS, and the grid is reloaded so moved rows drop
' out.
Option Compare Text
Imports VistaDB
Imports VistaDB.DDA
Imports C1.Win.C1TrueDBGrid
Public Class PTransWO
    ''' <summary>
    ''' Set by a mouse-up over the grid's data area and read by the grid's double-click handler, so
    ''' only a double-click on data rows acts; every double-click clears it again.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Vendor and payable invoice that select the INADJ receipts shown; the constructor stores them
    ''' trimmed and upper-cased, and OpenPayDatabases pads them to 20 characters before querying.
    ''' </summary>
    Dim cVendor, cPayableInvoice As String
    'Default Tax rate if not found in Parts file
    Dim nCalOTax1, nCalOTax2, nCalOTax3, nCalOTax4 As Double
    Dim nCalOPer1, nCalOPer2, nCalOPer3, nCalOPer4 As Double    'Other tax percents - charged on the price instead
    ''' <summary>
    ''' When a flag is set, CalcTaxes also charges GST on the matching other tax amount, not only on
    ''' the part price.
    ''' </summary>
    Dim lEHFGstTax1, lEHFGstTax2, lEHFGstTax3, lEHFGstTax4 As Boolean
    ''' <summary>
    ''' Same as the GST flags above, but adding PST on each other tax amount.
    ''' </summary>
    Dim lEHFPstTax1, lEHFPstTax2, lEHFPstTax3, lEHFPstTax4 As Boolean
    ''' <summary>
    ''' When set, the line's levy total is also taxed for GST or PST in CalcTaxes.
    ''' </summary>
    Dim lGstOnLevy, lPstOnLevy As Boolean
    ''' <summary>
    ''' Rates picked in LoadTaxDefaultValues for today's date; CalcTaxes multiplies amounts by them
    ''' directly, so a rate of 0.05 on 100.00 gives 5.00.
    ''' </summary>
    Dim nGstPer, nPstPer As Double

    Public Sub New(ByVal cVend As String, ByVal cPInv As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        cVendor = cVend.ToString.Trim.ToUpper
        cPayableInvoice = cPInv.ToString.Trim.ToUpper
    End Sub

    ''' <summary>
    ''' Resets every tax field to zero or False first. If the query is cancelled or SYSVALUE has no
    ''' rows, CalcTaxes therefore works with no other taxes, zero GST and PST, and no tax on other
    ''' taxes or levy. Must run before any transfer, which the Load handler ensures.
    ''' </summary>
    Private Sub LoadTaxDefaultValues()
        nCalOTax1 = 0.0 : nCalOTax2 = 0.0 : nCalOTax3 = 0.0 : nCalOTax4 = 0.0
        nCalOPer1 = 0.0 : nCalOPer2 = 0.0 : nCalOPer3 = 0.0 : nCalOPer4 = 0.0
        lEHFGstTax1 = False : lEHFGstTax2 = False : lEHFGstTax3 = False : lEHFGstTax4 = False
        lEHFPstTax1 = False : lEHFPstTax2 = False : lEHFPstTax3 = False : lEHFPstTax4 = False
        nGstPer = 0.0 : nPstPer = 0.0 : lGstOnLevy = False : lPstOnLevy = False
        '  Now open System Defaults data file 
        Dim X As Integer
        Dim TRetry As Boolean = True
        Dim XSDat As New DataSet()
        Dim iStr As String = "SELECT OTHERTAX1AMT, OTHERTAX2AMT, OTHERTAX3AMT, OTHERTAX4AMT, OTHERTAX1, OTHERTAX2, " _
                            & "OTHERTAX3, OTHERTAX4, GSTDATE, GSTRATE, OLDGSTRATE, PSTDATE, PSTRATE, OLDPSTRATE, " _
                            & "PSTONTAX1, PSTONTAX2, PSTONTAX3, PSTONTAX4, GSTONTAX1, GSTONTAX2, GSTONTAX3, GSTONTAX4, " _
                            & "SHOWDOLLARSWO, GSTONLEVY, PSTONLEVY FROM SYSVALUE"
        ' The loop repeats until the query succeeds or the user cancels. Each failure shows a
        ' message and then, on Retry, tries again.
        Do While TRetry
            Try
                Dim da As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New Provider.VistaDBCommand(iStr.ToString, TConn)
                }
                da.Fill(XSDat, "SYSVALUE")
                TRetry = False
                da.Dispose()
            Catch Ex As Exception
                If MsgBox(Ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    TRetry = False
                    ' On Cancel an empty SYSVALUE table is added when none exists, so the loop
                    ' below finds zero rows instead of failing on a missing table.
                    If Not XSDat.Tables.Contains("SYSVALUE") Then XSDat.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop
        ' Every row is read and later rows overwrite earlier ones, so with several SYSVALUE rows
        ' the last one decides.
        For X = 0 To XSDat.Tables("SYSVALUE").Rows.Count - 1
            ' A flat amount is taken only when above zero. A positive percent on the next line
            ' zeroes it, so the percent wins. Example: OTHERTAX1AMT 1.50 with OTHERTAX1 0.10
            ' leaves nCalOTax1 at 0 and nCalOPer1 at 0.10.
            If XSDat.Tables("SYSVALUE").Rows(X).Item("OTHERTAX1AMT") > 0 Then nCalOTax1 = XSDat.Tables("SYSVALUE").Rows(X).Item("OTHERTAX1AMT")
            If XSDat.Tables("SYSVALUE").Rows(X).Item("OTHERTAX1") > 0 Then nCalOTax1 = 0.0 : nCalOPer1 = XSDat.Tables("SYSVALUE").Rows(X).Item("OTHERTAX1")
            If XSDat.Tables("SYSVALUE").Rows(X).Item("OTHERTAX2AMT") > 0 Then nCalOTax2 = XSDat.Tables("SYSVALUE").Rows(X).Item("OTHERTAX2AMT")
            If XSDat.Tables("SYSVALUE").Rows(X).Item("OTHERTAX2") > 0 Then nCalOTax2 = 0.0 : nCalOPer2 = XSDat.Tables("SYSVALUE").Rows(X).Item("OTHERTAX2")
            If XSDat.Tables("SYSVALUE").Rows(X).Item("OTHERTAX3AMT") > 0 Then nCalOTax3 = XSDat.Tables("SYSVALUE").Rows(X).Item("OTHERTAX3AMT")
            If XSDat.Tables("SYSVALUE").Rows(X).Item("OTHERTAX3") > 0 Then nCalOTax3 = 0.0 : nCalOPer3 = XSDat.Tables("SYSVALUE").Rows(X).Item("OTHERTAX3")
            If XSDat.Tables("SYSVALUE").Rows(X).Item("OTHERTAX4AMT") > 0 Then nCalOTax4 = XSDat.Tables("SYSVALUE").Rows(X).Item("OTHERTAX4AMT")
            If XSDat.Tables("SYSVALUE").Rows(X).Item("OTHERTAX4") > 0 Then nCalOTax4 = 0.0 : nCalOPer4 = XSDat.Tables("SYSVALUE").Rows(X).Item("OTHERTAX4")
            ' With no GSTDATE, GSTRATE applies. With a date, GSTRATE applies from that date on and
            ' OLDGSTRATE before it, judged against today's date. Example: a GSTDATE later than
            ' today keeps OLDGSTRATE in use.
            If Not IsDBNull(XSDat.Tables("SYSVALUE").Rows(X).Item("GSTDATE")) Then
                If Now.Date >= CType(XSDat.Tables("SYSVALUE").Rows(X).Item("GSTDATE"), DateTime).Date Then
                    nGstPer = XSDat.Tables("SYSVALUE").Rows(X).Item("GSTRATE")
                Else
                    nGstPer = XSDat.Tables("SYSVALUE").Rows(X).Item("OLDGSTRATE")
                End If
            Else
                nGstPer = XSDat.Tables("SYSVALUE").Rows(X).Item("GSTRATE")
            End If
            ' PST is chosen the same way from PSTDATE, PSTRATE and OLDPSTRATE.
            If Not IsDBNull(XSDat.Tables("SYSVALUE").Rows(X).Item("PSTDATE")) Then
                If Now.Date >= CType(XSDat.Tables("SYSVALUE").Rows(X).Item("PSTDATE"), DateTime).Date Then
                    nPstPer = XSDat.Tables("SYSVALUE").Rows(X).Item("PSTRATE")
                Else
                    nPstPer = XSDat.Tables("SYSVALUE").Rows(X).Item("OLDPSTRATE")
                End If
            Else
                nPstPer = XSDat.Tables("SYSVALUE").Rows(X).Item("PSTRATE")
            End If
            lEHFPstTax1 = XSDat.Tables("SYSVALUE").Rows(X).Item("PSTONTAX1")
            lEHFPstTax2 = XSDat.Tables("SYSVALUE").Rows(X).Item("PSTONTAX2")
            lEHFPstTax3 = XSDat.Tables("SYSVALUE").Rows(X).Item("PSTONTAX3")
            lEHFPstTax4 = XSDat.Tables("SYSVALUE").Rows(X).Item("PSTONTAX4")
            lEHFGstTax1 = XSDat.Tables("SYSVALUE").Rows(X).Item("GSTONTAX1")
            lEHFGstTax2 = XSDat.Tables("SYSVALUE").Rows(X).Item("GSTONTAX2")
            lEHFGstTax3 = XSDat.Tables("SYSVALUE").Rows(X).Item("GSTONTAX3")
            lEHFGstTax4 = XSDat.Tables("SYSVALUE").Rows(X).Item("GSTONTAX4")
            lGstOnLevy = XSDat.Tables("SYSVALUE").Rows(X).Item("GSTONLEVY")
            lPstOnLevy = XSDat.Tables("SYSVALUE").Rows(X).Item("PSTONLEVY")
        Next
        XSDat.Dispose()
    End Sub
    ''' <summary>
    ''' Opens the work order lookup, starting at the number typed so far. The choice is read back
    ''' from iStrData. Blanking it first means an unchanged value gives Val 0.
    ''' </summary>
    Private Sub LookWoNum()
        iStrData = " "
        Dim oForm As LookWorkOrder
        oForm = New LookWorkOrder(CLng(Val(C1NSchWO.Text)))
        If oForm.ShowDialog() = DialogResult.OK Then
            C1NSchWO.Value = Val(iStrData.ToString)
        End If
        oForm.Dispose()
    End Sub
    ''' <summary>
    ''' Loads the receipts on this vendor's payable invoice that are not yet moved to a work order
    ''' and have quantity above zero, oldest receipt first. The query adds a constant text column
    ''' SELECTED of 'False', which the grid shows as a checkbox. Selection is kept as the text True
    ''' or False in grid column 10. Called on load and again after each transfer, so moved rows drop
    ''' out and all marks reset. On Cancel it returns before the checkbox setup.
    ''' </summary>
    Private Sub OpenPayDatabases()
        Dim XSDat As DataSet
        Dim TRetry As Boolean = True
        ' Both keys are padded to 20 characters with FillInSpace before PrepareStr quotes them
        ' into the WHERE clause; the customer and part lookups below pad their keys the same way.
        cVendor = FillInSpace(cVendor.ToString, 20)
        cPayableInvoice = FillInSpace(cPayableInvoice.ToString, 20)
        Dim iStr As String = "VENDOR, PAYABLEINVOICE, MOVEDTOWO, DATEREC, PARTNO, TYPE, QTY, PRICE, COST, NOTES, ADJID, 'False' AS SELECTED"
        Dim dStr As String = "SELECT " & iStr.ToString & " FROM INADJ WHERE VENDOR = " & PrepareStr(cVendor.ToString)
        dStr = dStr.ToString & " AND PAYABLEINVOICE = " & PrepareStr(cPayableInvoice.ToString) & " AND MOVEDTOWO = False AND QTY > 0 ORDER BY DATEREC"
        Do While TRetry
            Try
                Dim da As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New Provider.VistaDBCommand(dStr.ToString, TConn)
                }
                ' A fresh DataSet is made on every attempt and bound to the grid, replacing the
                ' previous binding.
                XSDat = New DataSet()
                da.Fill(XSDat, "INADJ")
                DbGInAdj.SetDataBinding(XSDat, "INADJ", True)
                TRetry = False
                da.Dispose()
            Catch Ex As Exception
                If MsgBox(Ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Inventory Receive Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End Try
        Loop
        ' Column 10 gets FetchStyle so FetchCellStyle runs for its cells, plus a value list that
        ' shows the text True and False as a checkbox.
        Me.DbGInAdj.Splits(0).DisplayColumns.Item(10).FetchStyle = True
        Dim vList As New C1.Win.C1TrueDBGrid.ValueItemCollection
        vList.Add(New C1.Win.C1TrueDBGrid.ValueItem("True", "True"))
        vList.Add(New C1.Win.C1TrueDBGrid.ValueItem("False", "False"))
        Me.DbGInAdj.Columns.Item(10).ValueItems.Values = vList
        Me.DbGInAdj.Columns.Item(10).ValueItems.Translate = True
        Me.DbGInAdj.Columns.Item(10).ValueItems.Presentation = PresentationEnum.CheckBox
    End Sub
    ''' <summary>
    ''' True puts the form into work order entry: the grid, Transfer, Select All and Exit are
    ''' disabled, Save and Cancel appear, and the work order box is enabled. False returns to
    ''' selecting rows.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnTransfer.Enabled = Not (lSet)
        BtnSelectAll.Enabled = Not (lSet)
        BtnExit.Enabled = Not (lSet)
        DbGInAdj.Enabled = Not (lSet)
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet
        C1NSchWO.Enabled = lSet
    End Sub
    ''' <summary>
    ''' Clears the double-click flag and the vendor and invoice keys on close.
    ''' </summary>
    Private Sub PTransWO_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        lDClick = False
        cVendor = vbNullString : cPayableInvoice = vbNullString
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Enter moves focus to the next control like Tab. The key press is suppressed so it is not
    ''' also handled as Enter.
    ''' </summary>
    Private Sub PTransWO_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Order matters: tax settings load before the grid, and the form starts in selection mode with
    ''' work order 0.
    ''' </summary>
    Private Sub PTransWO_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.ToolTip.SetToolTip(Me.BtnSelectAll, "Click to Select All in the grid or to remove all selected.")
        Me.ToolTip.SetToolTip(Me.BtnTransfer, "Click to Select Work Order to transfer selected Parts to. Only Parts received can be transferred.")
        Me.ToolTip.SetToolTip(Me.C1NSchWO, "Enter Work Order to Transfer parts selected. Press F5 or Double Click to select Open Work Order")
        Me.ToolTip.SetToolTip(Me.BtnSave, "Transfer to Selected Work Order")
        Me.ToolTip.SetToolTip(Me.BtnCancel, "Cancel transfer")
        Me.ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Transfer Parts Received To Work Order Screen")
        LoadTaxDefaultValues()
        C1NSchWO.Value = 0
        lDClick = False
        BtnSet(False)
        OpenPayDatabases()
        Me.DbGInAdj.FilterBar = True
        SetFilterEscapeChar(Me.DbGInAdj)
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Drops the typed work order and goes back to selection mode; the grid marks are kept.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As System.Object, e As System.EventArgs) Handles BtnCancel.Click
        C1NSchWO.Value = 0
        BtnSet(False)
    End Sub
    ''' <summary>
    ''' Setting DialogResult closes a form shown with ShowDialog and returns No to the caller.
    ''' </summary>
    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub
    ''' <summary>
    ''' Checks the number, then Find leaves TWOrderTable positioned on that work order. MovePartToWo
    ''' reads the order number, customer, date and PST flag from that row. If the order is not
    ''' found, nothing happens and no message is shown. These checks repeat those in
    ''' C1NSchWO_Validating.
    ''' </summary>
    Private Sub BtnSave_Click(sender As System.Object, e As System.EventArgs) Handles BtnSave.Click
        Dim nWoNum As Long = C1NSchWO.Value
        If nWoNum <= 0 Then
            MsgBox("Work Order Number Required!", MsgBoxStyle.Critical, "Transfer To Work Order")
            Exit Sub
        End If
        If TWOrderTable.Find("ORDERNUM:" & nWoNum, "WORDER_ORDERNUM", False, False) Then
            If GetInt64Data(TWOrderTable, "Invoice") > 0 Then
                MsgBox("Please select an Open Work Order. Work Order Number Selected already Invoiced.", MsgBoxStyle.Critical, "Transfer to Work Order")
                Exit Sub
            End If
            If GetBooleanData(TWOrderTable, "CancelledWo") Then
                MsgBox("Work Order Number Selected is Void/Cancelled. Please select an Open Work Order.", MsgBoxStyle.Critical, "Transfer to Work Order")
                Exit Sub
            End If
            'Can only transfer part. 
            If MsgBox("Transfer Selected Part Item to Work Order Selected?", MsgBoxStyle.YesNo, "Transfer To Work Order Number") = MsgBoxResult.Yes Then
                Cursor.Current = Cursors.WaitCursor
                ' Returns to selection mode before the transfer. OpenPayDatabases reloads the grid
                ' right after, clearing the marks.
                BtnSet(False)
                Call MovePartToWo()
                OpenPayDatabases()
                MsgBox("Transfer Complete", MsgBoxStyle.Information, "Transfer Parts to Work Order")
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub
    ''' <summary>
    ''' Inverts each row's mark rather than setting them all: rows marked True, False become False,
    ''' True. It selects all only when none are marked, and clears all only when all are.
    ''' </summary>
    Private Sub BtnSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelectAll.Click
        Dim X As Integer
        If DbGInAdj.Splits(0).Rows.Count > 0 Then
            For X = 0 To DbGInAdj.Splits(0).Rows.Count - 1
                If DbGInAdj.Item(X, 10).ToString.Trim.ToUpper = "TRUE" Then
                    DbGInAdj.Item(X, 10) = False
                Else
                    DbGInAdj.Item(X, 10) = True
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' A Bookmark below 0 means no current row, as with an empty grid. At least one mark is needed
    ''' before work order entry opens.
    ''' </summary>
    Private Sub BtnTransfer_Click(sender As System.Object, e As System.EventArgs) Handles BtnTransfer.Click
        If DbGInAdj.Bookmark < 0 Then Exit Sub
        If SeeIfAnySelected() Then
            BtnSet(True)
            C1NSchWO.Focus()
        Else
            MsgBox("No Parts Selected. Select Parts to Transfer", MsgBoxStyle.Critical, "Parts Item Selection Required")
        End If
    End Sub
    ''' <summary>
    ''' Returns True at the first row whose column 10 text is True, ignoring case and spaces; an
    ''' empty grid gives False.
    ''' </summary>
    Private Function SeeIfAnySelected() As Boolean
        Dim X As Integer
        Dim lSelected As Boolean = False
        For X = 0 To DbGInAdj.Splits(0).Rows.Count - 1
            If DbGInAdj.Item(X, 10).ToString.Trim.ToUpper = "TRUE" Then
                lSelected = True : Exit For
            End If
        Next
        Return lSelected
    End Function
    ''' <summary>
    ''' A double-click on a data row closes the form through BtnExit_Click. The flag is cleared
    ''' either way, so the next double-click needs a fresh mouse-up on data.
    ''' </summary>
    Private Sub DbGInAdj_DoubleClick(sender As Object, e As EventArgs) Handles DbGInAdj.DoubleClick
        If lDClick Then
            BtnExit_Click(sender, e)
        End If
        lDClick = False
    End Sub
    ''' <summary>
    ''' PointAt reports which part of the grid the mouse was released over; only the data area arms
    ''' the double-click.
    ''' </summary>
    Private Sub DbGInAdj_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGInAdj.MouseUp
        Dim PtAt As C1.Win.C1TrueDBGrid.PointAtEnum = Me.DbGInAdj.PointAt(e.X, e.Y)
        If PtAt = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    ''' <summary>
    ''' Column 9's text is replaced by the 1-based row position, so the first row shows 1 whatever
    ''' that column holds.
    ''' </summary>
    Private Sub DbGInAdj_FormatText(sender As Object, e As FormatTextEventArgs) Handles DbGInAdj.FormatText
        If e.ColIndex = 9 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
    ''' <summary>
    ''' Any cell passing through here outside the SELECTED column is locked, leaving the checkbox as
    ''' the editable cell.
    ''' </summary>
    Private Sub DbGInAdj_FetchCellStyle(sender As Object, e As FetchCellStyleEventArgs) Handles DbGInAdj.FetchCellStyle
        If e.Column.Name.ToString.Trim.ToUpper <> "SELECTED" Then
            e.CellStyle.Locked = True
        End If
    End Sub
    ''' <summary>
    ''' Writes one WOPART row per marked grid row into the work order TWOrderTable is positioned on.
    ''' Fleet customers are priced at FleetPrice with their fleet GST and PST flags; other customers
    ''' pay Price, Price2 or Price3, chosen by SETPRICE. The three tables opened here are closed in
    ''' Finally, including when Exit Sub leaves early.
    ''' </summary>
    Private Sub MovePartToWo() 'Needs work order number and vendor and payable invoice. 
        Dim nDetId As Long, nAdjId As Long
        Dim cPartNo As String
        Dim dOrdDate As DateTime = Now.Date
        Dim CorePart As IVistaDBTable = OpenOneFile("COREADJ")
        Dim TParts As IVistaDBTable = OpenOneFile("PARTS")
        Dim TINADJ As IVistaDBTable = OpenOneFile("INADJ")
        Dim nWoNum As Long
        Try
        nWoNum = GetInt64Data(TWOrderTable, "OrderNum")
        Dim CustId As String = GetStrData(TWOrderTable, "Cust_Id").ToString.Trim
        ' The work order's date is used for the stored tax percents and the part's LASTDATE; today
        ' is kept when the order has none.
        If Not TWOrderTable.Get("OrdDate").IsNull Then dOrdDate = CType(TWOrderTable.Get("OrdDate").Value, Date)

        Dim cSetPrice As String = "PRICE 1"
        Dim lInvPst As Boolean = GetBooleanData(TWOrderTable, "ChgPst")
        Dim lFleetCust As Boolean
        Dim lFleetGst As Boolean = False
        Dim lFleetPst As Boolean = False

        lFleetCust = GetBooleanData(TWOrderTable, "FLEETCUST")

        CustId = FillInSpace(CustId.ToString, 20)
        Dim X As Integer
        Dim TRetry As Boolean = True
        Dim XSDat As New DataSet()
        Dim iStr As String = "SELECT CUST_ID, FLEETCUST, FLEETGST, FLEETPST, SETPRICE FROM CUSTOMER WHERE CUST_ID = " & PrepareStr(CustId.ToString)
        Do While TRetry
            Try
                Dim da As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New Provider.VistaDBCommand(iStr.ToString, TConn)
                }
                da.Fill(XSDat, "CUSTOMER")
                TRetry = False
                da.Dispose()
            Catch Ex As Exception
                ' Cancel leaves before any part is moved. Finally still closes the tables, but the
                ' work order totals are not recalculated.
                If MsgBox(Ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End Try
        Loop
        ' Fleet GST and PST flags are read only for fleet customers and otherwise stay False. The
        ' last matching row wins. With no customer row, FLEETCUST from the work order and PRICE 1
        ' remain.
        For X = 0 To XSDat.Tables("CUSTOMER").Rows.Count - 1
            lFleetCust = XSDat.Tables("CUSTOMER").Rows(X).Item("FLEETCUST")
            If lFleetCust Then
                lFleetGst = XSDat.Tables("CUSTOMER").Rows(X).Item("FLEETGST")
                lFleetPst = XSDat.Tables("CUSTOMER").Rows(X).Item("FLEETPST")
            End If
            cSetPrice = XSDat.Tables("CUSTOMER").Rows(X).Item("SETPRICE").ToString.Trim
        Next
        XSDat.Dispose()

        ' Only rows whose column 10 reads True are moved. Column 8 is read as the receipt's ADJID;
        ' if no INADJ row matches it, the row is skipped without a message.
        For X = 0 To DbGInAdj.Splits(0).Rows.Count - 1
            If DbGInAdj.Item(X, 10).ToString.Trim.ToUpper = "TRUE" Then
                nAdjId = CLng(DbGInAdj.Item(X, 8))  'adjid is the key index into INADJ
                If TINADJ.Find("ADJID:" & nAdjId, "INADJ_ADJID", False, False) Then
                    '=== NOW ADD A PART RECORD TO WOPARTS.DBF
                    If GetInt64Data(TINADJ, "Qty") > 0 Then  ' you cannot transfer a part with no quantity in it. 
                        ' A receipt whose part is no longer on file is left untransferred.
                        If Not TParts.Find("PARTNO:" & PrepareStr(FillInSpace(GetStrData(TINADJ, "PartNo").ToString.Trim, 20)), "PARTS_PARTNO", False, False) Then Continue For
                        ' The next detail id comes from ReturnNextInt64Id3. Insert opens a new
                        ' WOPART row that stays open through CalcTaxes until Post, so every field
                        ' written before Post belongs to this row.
                        nDetId = ReturnNextInt64Id3("WOPART", "DETPARTID", "DETID")
                        TWOPartTable.Insert()
                        TWOPartTable.PutInt64("DetId", nDetId)
                        TWOPartTable.PutInt64("WarrantyInvoice", 0)
                        TWOPartTable.PutInt64("OrdernUm", nWoNum)
                        cPartNo = GetStrData(TINADJ, "PartNo").ToString.Trim
                        TWOPartTable.PutString("PartNo", cPartNo.ToString.Trim)
                        TWOPartTable.PutDouble("Cost", GetDoubleData(TINADJ, "Cost"))
                        cPartNo = FillInSpace(cPartNo.ToString, 20)
                        ' Repeats the lookup just made with the same padded key, positioning
                        ' TParts on the part for the fields below and for CalcTaxes.
                        If TParts.Find("PARTNO:" & PrepareStr(cPartNo.ToString), "PARTS_PARTNO", False, False) Then
                            TWOPartTable.PutDouble("LevyEach", GetDoubleData(TParts, "Levy"))
                            Dim nCost As Double = GetDoubleData(TParts, "Cost")
                            ' When the license code matches this value, the factory part number is
                            ' appended to the description after two spaces.
                            If iLicCode = "LICENSE_CODE_PLACEHOLDER" Then
                                TWOPartTable.PutString("Descript", GetStrData(TParts, "Descript").ToString.Trim & "  " & GetStrData(TParts, "FactPartNo").ToString.Trim)
                            Else
                                TWOPartTable.PutString("Descript", GetStrData(TParts, "Descript").ToString.Trim)
                            End If
                            ' Replaces the receipt cost written above, so the line carries the
                            ' part file's cost.
                            TWOPartTable.PutDouble("Cost", nCost)
                            ' CalcTaxes later writes all six charge flags itself, so its values,
                            ' not these or the ones in the fleet and override branches below, are
                            ' the ones posted.
                            If GetBooleanData(TParts, "ChgPst") And lInvPst Then
                                TWOPartTable.PutBoolean("ChgPst", True)
                            End If
                            If GetBooleanData(TParts, "ChgOtherTax1") Then
                                TWOPartTable.PutBoolean("ChgOtherTax1", True)
                            End If
                            If GetBooleanData(TParts, "ChgOtherTax2") Then
                                TWOPartTable.PutBoolean("ChgOtherTax2", True)
                            End If
                            If GetBooleanData(TParts, "ChgOtherTax3") Then
                                TWOPartTable.PutBoolean("ChgOtherTax3", True)
                            End If
                            If GetBooleanData(TParts, "ChgOtherTax4") Then
                                TWOPartTable.PutBoolean("ChgOtherTax4", True)
                            End If
                            If lFleetCust Then
                                Dim nFleetPrice As Double = GetDoubleData(TParts, "FleetPrice")
                                If Not GetBooleanData(TParts, "OVERRIDETAX") Then
                                    TWOPartTable.PutBoolean("ChgPst", lFleetPst)
                                    TWOPartTable.PutBoolean("ChgGst", lFleetGst)
                                End If
                            Else
                                Dim nRetailPrice As Double = GetDoubleData(TParts, "Price")
                                If cSetPrice = "PRICE 2" Then
                                    nRetailPrice = GetDoubleData(TParts, "Price2")
                                End If
                                If cSetPrice = "PRICE 3" Then
                                    nRetailPrice = GetDoubleData(TParts, "Price3")
                                End If
                            End If
                            If GetBooleanData(TParts, "OVERRIDETAX") Then
                                TWOPartTable.PutBoolean("ChgPst", GetBooleanData(TParts, "ChgPst"))
                                TWOPartTable.PutBoolean("ChgGst", GetBooleanData(TParts, "ChgGst"))
                                TWOPartTable.PutBoolean("ChgOtherTax1", GetBooleanData(TParts, "ChgOtherTax1"))
                                TWOPartTable.PutBoolean("ChgOtherTax2", GetBooleanData(TParts, "ChgOtherTax2"))
                                TWOPartTable.PutBoolean("ChgOtherTax3", GetBooleanData(TParts, "ChgOtherTax3"))
                                TWOPartTable.PutBoolean("ChgOtherTax4", GetBooleanData(TParts, "ChgOtherTax4"))
                            End If
                            ' Must run between Insert and Post. It fills quantity, prices, levy,
                            ' taxes and totals on the open WOPART row from the receipt quantity
                            ' and the part current in TParts.
                            CalcTaxes(cSetPrice, lFleetCust, lFleetPst, lFleetGst, lInvPst, dOrdDate, GetInt64Data(TINADJ, "Qty"), TParts)
                            TWOPartTable.PutString("UserId", iUserId.ToString.Trim)
                            TWOPartTable.PutDateTime("ChgDate", Now)
                            TWOPartTable.PutString("PartGroup", "")
                            TWOPartTable.PutBoolean("WarrantyReplacement", False)  '01/30/2015  New field for dbs
                            TWOPartTable.PutDouble("WarrantyCost", 0.0) 'New field for dbs January 30, 2015.  
                            TWOPartTable.Post()
                            TWOPartTable.Unlock(TWOPartTable.CurrentRow.RowId)
                            'Need to add the qty out to the inventory file. 
                            UpdateParts(GetInt64Data(TINADJ, "Qty"), cPartNo.ToString.Trim, dOrdDate, GetInt64Data(TINADJ, "CoreQty"))
                        End If
                        ' The receipt is flagged as moved, with the work order number, only when
                        ' LockRecord succeeds; the payable detail update below runs either way.
                        If LockRecord(TINADJ, "Part Inventory Receipt") Then
                            TINADJ.PutInt64("WorderNum", C1NSchWO.Value)
                            TINADJ.PutBoolean("MovedToWo", True)
                            TINADJ.Post()
                            TINADJ.Unlock(TINADJ.CurrentRow.RowId)
                        End If
                        ' Links the payable detail lines for this ADJID to the work order.
                        UpdatePayableDetailWO(nAdjId, C1NSchWO.Value)
                    End If
                End If
            End If
        Next
        Finally
            CorePart.Close() : CorePart.Dispose()
            TParts.Close() : TParts.Dispose()
            TINADJ.Close() : TINADJ.Dispose()
        End Try
        ' Reached only when the loop ends normally; an error, or Cancel in the customer lookup,
        ' skips it.
        TotalWorkOrderDetailRecords(nWoNum)
    End Sub
    ''' <summary>
    ''' Sets WORDERNUM on every PAYABLEDET row with this ADJID. An error shows a message and is not
    ''' rethrown, so MovePartToWo goes on with the next row.
    ''' </summary>
    Private Sub UpdatePayableDetailWO(ByVal nAdjId As Long, ByVal nWoNum As Long)
        Cursor.Current = Cursors.Hand
        Try
            Dim da As New VistaDB.Provider.VistaDBDataAdapter
            da.UpdateCommand = New Provider.VistaDBCommand("UPDATE PAYABLEDET SET WORDERNUM = " & nWoNum & " WHERE ADJID = " & nAdjId, TConn)
            da.UpdateCommand.ExecuteNonQuery()
            da.Dispose()
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical, "Payable Detail Database Connection - SQL Error")
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Prices and taxes the open WOPART row for nQty of the part in TINVENTORYTable, using the tax
    ''' fields filled by LoadTaxDefaultValues. PST needs both the part's and the work order's
    ''' ChgPst. Example: qty 3 at 10.00, with a levy of 0.50, other tax 1 at 1.50 each and GST 0.05,
    ''' gives Price 30.00, Levy 1.50, OtherTax1 4.50 and GST 1.50. With no PST the Total is 37.50.
    ''' </summary>
    Private Sub CalcTaxes(ByVal cSetPrice As String, ByVal lFleet As Boolean, ByVal lFleetPst As Boolean, ByVal lFleetGst As Boolean, _
        ByVal lInvPst As Boolean, ByVal dOrdDate As Date, ByVal nQty As Long, ByVal TINVENTORYTable As IVistaDBTable)

        Dim nOthTax1, nOthTax2, nOthTax3, nOthTax4, nGstPerc, nPstPerc, nPrice As Double
        Dim nOCost, nPCost, nCost, nFinalCost As Double
        Dim nGst As Double = 0.0, nPst As Double = 0.0
        Dim nLevyTot As Double = 0.0 : nOCost = 0.0 : nPCost = 0.0
        ' GST starts on; only the fleet branch or the part's override can turn it off.
        Dim lGst As Boolean = True : Dim lPst As Boolean = False
        Dim lChgOth1 As Boolean = False, lChgOth2 As Boolean = False, lChgOth3 As Boolean = False, lChgOth4 As Boolean = False
        '=== DETERMINE IF THE PART IS A TAXABLE PART FOR PST, GST AND OTHERTAXES 1-4
        If GetBooleanData(TINVENTORYTable, "ChgPst") And lInvPst Then lPst = True
        If GetBooleanData(TINVENTORYTable, "ChgOtherTax1") Then lChgOth1 = True
        If GetBooleanData(TINVENTORYTable, "ChgOtherTax2") Then lChgOth2 = True
        If GetBooleanData(TINVENTORYTable, "ChgOtherTax3") Then lChgOth3 = True
        If GetBooleanData(TINVENTORYTable, "ChgOtherTax4") Then lChgOth4 = True
        '=== END OF DETERMINE PST GST AND OTHER TAXES 
        If lFleet Then
            nPrice = GetDoubleData(TINVENTORYTable, "FleetPrice")
            If Not GetBooleanData(TINVENTORYTable, "OVERRIDETAX") Then
                lPst = lFleetPst : lGst = lFleetGst
            End If
        Else
            nPrice = GetDoubleData(TINVENTORYTable, "Price")
            ' Option Compare Text makes these comparisons ignore case, so a SETPRICE of Price 2
            ' also matches. Any other value keeps Price.
            If cSetPrice = "PRICE 2" Then
                nPrice = GetDoubleData(TINVENTORYTable, "Price2")
            End If
            If cSetPrice = "PRICE 3" Then
                nPrice = GetDoubleData(TINVENTORYTable, "Price3")
            End If
        End If
        '======= OVERRIDE THE PARTS FILE IF USER INVOICE OVERRIDE IS ON =============================================================
        If GetBooleanData(TINVENTORYTable, "OVERRIDETAX") Then
            ' With override on, the part's own flags decide every tax, even when the work order
            ' charges no PST and regardless of fleet settings.
            lPst = GetBooleanData(TINVENTORYTable, "ChgPst") : lGst = GetBooleanData(TINVENTORYTable, "ChgGst")
            lChgOth1 = GetBooleanData(TINVENTORYTable, "ChgOtherTax1") : lChgOth2 = GetBooleanData(TINVENTORYTable, "ChgOtherTax2")
            lChgOth3 = GetBooleanData(TINVENTORYTable, "ChgOtherTax3") : lChgOth4 = GetBooleanData(TINVENTORYTable, "ChgOtherTax4")
        End If
        ' ========= NOW GET AND CALCULATE THE OTHER, GST AND PST 
        nFinalCost = nQty * nPrice
        ' The price extension is rounded to cents before any tax is worked out on it. Math.Round
        ' with no mode given rounds midpoints to even.
        nFinalCost = Math.Round(nFinalCost, 2)
        nOCost = nFinalCost : nPCost = nFinalCost
        ' Levy is per unit: 0.50 times qty 3 gives 1.50.
        nLevyTot = GetDoubleData(TINVENTORYTable, "Levy") * nQty
        nLevyTot = Math.Round(nLevyTot, 2)
        'Now calculate the other tax if the other tax 1 OR other tax 2 already exist in work order changes.  
        If lChgOth1 Then
            ' Other taxes are flat amounts per unit, or a percent of the price. Example: 1.50 each
            ' times qty 3 gives 4.50. Each is added to Total and may itself carry GST or PST.
            nOthTax1 = nCalOTax1 * nQty + nCalOPer1 * nFinalCost
        End If
        ' Other taxes 2 to 4 follow the same rule as tax 1; a tax not charged stays 0.
        If lChgOth2 Then
            nOthTax2 = nCalOTax2 * nQty + nCalOPer2 * nFinalCost
        End If
        If lChgOth3 Then
            nOthTax3 = nCalOTax3 * nQty + nCalOPer3 * nFinalCost
        End If
        If lChgOth4 Then
            nOthTax4 = nCalOTax4 * nQty + nCalOPer4 * nFinalCost
        End If

        ' GST is the rate on the price extension plus, per flag, the rate on each other tax and on
        ' the levy. Example: 30.00 at 0.05 is 1.50. A flagged other tax of 4.50 adds 0.225 and a
        ' flagged levy of 1.50 adds 0.075, giving 1.80.
        If lGst = True Then
            nGstPerc = nGstPer
            nGst = nFinalCost * nGstPerc
            If lEHFGstTax1 Then nGst = nGst + (nOthTax1 * nGstPerc)
            If lEHFGstTax2 Then nGst = nGst + (nOthTax2 * nGstPerc)
            If lEHFGstTax3 Then nGst = nGst + (nOthTax3 * nGstPerc)
            If lEHFGstTax4 Then nGst = nGst + (nOthTax4 * nGstPerc)
            If lGstOnLevy Then nGst = nGst + (nLevyTot * nGstPerc)
        End If
        ' PST works the same way on the same extension (nPCost), using the PST flags.
        If lPst = True Then
            nPstPerc = nPstPer
            nPst = nPCost * nPstPerc
            If lEHFPstTax1 Then nPst = nPst + (nOthTax1 * nPstPerc)
            If lEHFPstTax2 Then nPst = nPst + (nOthTax2 * nPstPerc)
            If lEHFPstTax3 Then nPst = nPst + (nOthTax3 * nPstPerc)
            If lEHFPstTax4 Then nPst = nPst + (nOthTax4 * nPstPerc)
            If lPstOnLevy Then nPst = nPst + (nLevyTot * nPstPerc)
        End If
        ' A zero-priced line carries no PST at all, even on its other taxes or levy; GST is not
        ' cleared this way.
        If nFinalCost = 0.0 Then nPst = 0.0
        nPst = Math.Round(nPst, 2) : nGst = Math.Round(nGst, 2)
        nOCost = Math.Round(nOCost, 2) : nOthTax1 = Math.Round(nOthTax1, 2) : nOthTax2 = Math.Round(nOthTax2, 2)
        nOthTax3 = Math.Round(nOthTax3, 2) : nOthTax4 = Math.Round(nOthTax4, 2)
        'NOW FILL IN THE TAXES IN THE DETAIL PART.  GST IS 1, PST IS 2. 
        TWOPartTable.PutDouble("Each", nPrice)
        ' Price holds the rounded extension and Each the unit price. Total adds the extension, the
        ' four other taxes, PST, GST and levy, rounded again.
        TWOPartTable.PutInt64("Qty", nQty)
        TWOPartTable.PutDouble("Price", nOCost)
        TWOPartTable.PutDouble("Levy", nLevyTot)
        TWOPartTable.PutDouble("Total", Math.Round(nOCost + nOthTax1 + nOthTax2 + nOthTax3 + nOthTax4 + nPst + nGst + nLevyTot, 2))
        TWOPartTable.PutDouble("Gst", nGst)
        TWOPartTable.PutDouble("Pst", nPst)
        TWOPartTable.PutDouble("OtherTax1", nOthTax1)
        TWOPartTable.PutDouble("OtherTax2", nOthTax2)
        TWOPartTable.PutDouble("OtherTax3", nOthTax3)
        TWOPartTable.PutDouble("OtherTax4", nOthTax4)
        TWOPartTable.PutBoolean("ChgPst", lPst)
        TWOPartTable.PutBoolean("ChgGst", lGst)
        TWOPartTable.PutBoolean("ChgOtherTax1", lChgOth1)
        TWOPartTable.PutBoolean("ChgOtherTax2", lChgOth2)
        TWOPartTable.PutBoolean("ChgOtherTax3", lChgOth3)
        TWOPartTable.PutBoolean("ChgOtherTax4", lChgOth4)
        TWOPartTable.PutDateTime("OrdDate", dOrdDate.Date)
        ' The stored percents come from GetPSTPercent and GetGSTPercent for the order date. The
        ' amounts above use the rates LoadTaxDefaultValues picked for today's date.
        TWOPartTable.PutDouble("PstPer", GetPSTPercent(dOrdDate))
        TWOPartTable.PutDouble("GstPer", GetGSTPercent(dOrdDate))
    End Sub
    ''' <summary>
    ''' Takes the moved quantity out of stock on the part and, for core parts, adds the receipt's
    ''' core quantity; negative core quantities count as 0. Both updates share one Try, so if the
    ''' first fails the second is skipped and only a message is shown. Example: moving 3 with QTY 10
    ''' and QTYOUT 2 leaves QTY 7 and QTYOUT 5.
    ''' </summary>
    Private Sub UpdateParts(ByVal nQty As Double, ByVal cPartNo As String, ByVal dOrdDate As DateTime, ByVal nCoreQty As Long)
        cPartNo = cPartNo.ToString.Trim : cPartNo = FillInSpace(cPartNo.ToString, 20)
        If nCoreQty <= 0 Then nCoreQty = 0
        Cursor.Current = Cursors.Hand
        Try
            Dim da As New VistaDB.Provider.VistaDBDataAdapter
            ' Stock on hand drops and QTYOUT rises by the same quantity. LASTDATE is stored as
            ' text with the month name in English (invariant culture).
            da.UpdateCommand = New Provider.VistaDBCommand("UPDATE PARTS SET QTY = QTY - " & nQty & ", QTYOUT = QTYOUT + " & nQty & ", " _
                            & "LASTDATE = '" & dOrdDate.Date.ToString("MMMM dd, yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' WHERE PARTNO = " & PrepareStr(cPartNo.ToString), TConn)
            da.UpdateCommand.ExecuteNonQuery()
            da = New VistaDB.Provider.VistaDBDataAdapter
            ' Only rows with COREPART True are touched, so for other parts this update changes
            ' nothing.
            da.UpdateCommand = New Provider.VistaDBCommand("UPDATE PARTS SET COREQTY = COREQTY + " & nCoreQty & ", COREQTYIN = COREQTYIN + " & nCoreQty & " " _
                                                            & "WHERE PARTNO = " & PrepareStr(cPartNo.ToString) & " AND COREPART = True", TConn)
            With da
                .UpdateCommand.ExecuteNonQuery()
                .Dispose()
            End With
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical, "Parts Database Connection - SQL Error")
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Double-click and F5 both open the work order lookup.
    ''' </summary>
    Private Sub C1NSchWO_DoubleClick(sender As Object, e As EventArgs) Handles C1NSchWO.DoubleClick
        LookWoNum()
    End Sub
    Private Sub C1NSchWO_KeyDown(sender As Object, e As KeyEventArgs) Handles C1NSchWO.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            Call LookWoNum()
        End If
    End Sub
    ''' <summary>
    ''' An invoiced or cancelled order is rejected and the box reset to 0. An unknown number is left
    ''' as typed, and Save then does nothing with it. An order that is both invoiced and cancelled
    ''' shows both messages.
    ''' </summary>
    Private Sub C1NSchWO_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NSchWO.Validating
        Dim nWoNum As Long = C1NSchWO.Value
        If nWoNum > 0 Then
            If TWOrderTable.Find("ORDERNUM:" & nWoNum, "WORDER_ORDERNUM", False, False) Then
                If GetInt64Data(TWOrderTable, "Invoice") > 0 Then
                    MsgBox("Please select an Open Work Order. Work Order Number Selected already Invoiced.", MsgBoxStyle.Critical, "Transfer to Work Order")
                    C1NSchWO.Value = 0
                End If
                If GetBooleanData(TWOrderTable, "CancelledWo") Then
                    MsgBox("Work Order Number Selected is Void/Cancelled. Please select an Open Work Order.", MsgBoxStyle.Critical, "Transfer to Work Order")
                    C1NSchWO.Value = 0
                End If
            End If
        End If
    End Sub
End Class
