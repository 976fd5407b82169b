' Shows one customer's due, non-void invoices in a grid, with the customer's contact line above
' it, and opens the edit, print, payment and paid-list dialogs for the selected row. Load calls
' DisplayCustInfo and then OpenDatabases. OpenDatabases fills dsInv, binds it to the grid and
' writes the summed TOTAL into the footer. Each button handler turns the controls off through
' BtnSet while its modal dialog is open. The edit, print-all and payment handlers reload the grid
' around their dialog. Column moves or resizes set lColChg so closing the form can offer to save
' the grid layout.
Imports VistaDB
Imports VistaDB.Provider

Public Class DisInvoice
    ' Identifies the Current Customer a list of Invoices are displayed for       
    Private cCustId As String

    ' Declare Dataset for Invoice file
    Dim dsInv As DataSet

    ''' <summary>
    ''' Set by MouseUp only when the button is released over the grid's data area; DoubleClick reads
    ''' it and then clears it, so a double-click moves focus to the print button only when it lands
    ''' on data rows.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Set by any column move or resize and checked once in FormClosing to decide whether to ask
    ''' about saving the layout.
    ''' </summary>
    Dim lColChg As Boolean
    Public Sub New(ByVal cCust As String)
        InitializeComponent()
        ' Only trimmed here; DisplayCustInfo brings the id to length 20 through FillInSpace during
        ' Load, before any query runs.
        cCustId = cCust.ToString.Trim
    End Sub

    Private Sub OpenDatabases()
        ' Stays zero if the query fails, so the footer then shows $0.00 rather than an old total.
        Dim nTotal As Double = 0.0
        Dim cFields As String
        Dim cSelect As String
        cFields = "CUST_ID, INVOICE.INVOICE, INVDATE, PARTS, LABOUR, TOTAL, UNITNO, PLATENO, REGNO, SIXID, AMT_PAID, STATUS, COMPANY, PONUM, PHONE, VEH_ID, INVSTAT, OUTSTAND"
        ' CUST_ID is matched against a 20-character value, so shorter ids go through FillInSpace
        ' before being bound as the parameter.
        If Me.cCustId.ToString.Length < 20 Then cCustId = FillInSpace(cCustId.ToString, 20)
        ' The status literal includes a trailing space, so only rows stored exactly as 'DUE ' are
        ' listed; the customer id goes in as a parameter rather than being joined into the SQL
        ' text.
        cSelect = "SELECT " & cFields.ToString & " FROM INVOICE WHERE CUST_ID = @CustId AND STATUS = 'DUE '"
        cSelect = cSelect.ToString & " AND VOID = False ORDER BY INVOICE"

        Cursor.Current = Cursors.WaitCursor
        Try
            Dim InvoiceAdapter As New VistaDBDataAdapter
            InvoiceAdapter.SelectCommand = New VistaDBCommand(cSelect.ToString, TConn)
            InvoiceAdapter.SelectCommand.Parameters.AddWithValue("@CustId", cCustId.ToString)
            dsInv = New DataSet
            InvoiceAdapter.Fill(dsInv, "INVOICE")
            ' Rebinding replaces the grid's source on every call, which is how the handlers
            ' refresh the list after a dialog changes data.
            DbGInv.SetDataBinding(dsInv, "INVOICE", True)
            InvoiceAdapter.Dispose()

            For i As Integer = 0 To dsInv.Tables("INVOICE").Rows.Count - 1 Step 1
                ' Sums every fetched row, so the footer ignores any narrowing done with the grid's
                ' filter bar.
                nTotal += dsInv.Tables("INVOICE").Rows(i).Item("TOTAL")
            Next
        Catch th As Exception
            MsgBox(th.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
        End Try
        ' Footers are set outside the Try so they are written even when the fill failed.
        DbGInv.Columns(0).FooterText = "Total"
        ' For a sum of 1234.5 the pattern gives "$1,234.50".
        DbGInv.Columns("Total").FooterText = Format(nTotal, "$###,###,##0.00")
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub DisplayCustInfo()
        LblMsg.ResetText()
        ' Runs on every call, so the id is normalised before the query whether or not
        ' OpenDatabases has run yet.
        cCustId = FillInSpace(Me.cCustId.ToString, 20)
        Dim cSelect As String
        Dim i As Integer
        Dim ds As New DataSet
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim CustAdapter As New VistaDBDataAdapter
            cSelect = "SELECT CUST_ID, COMPANY, PHONE, FAX, CELLNO FROM CUSTOMER WHERE CUST_ID = @CustId"
            CustAdapter.SelectCommand = New VistaDBCommand(cSelect.ToString, TConn)
            CustAdapter.SelectCommand.Parameters.AddWithValue("@CustId", Me.cCustId.ToString)
            CustAdapter.Fill(ds, "CUSTOMER")
            CustAdapter.Dispose()
        Catch th As Exception
            MsgBox(th.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            ds.Dispose()
            Cursor.Current = Cursors.Default
            Exit Sub
        End Try

        ' Each row overwrites the label, so if several rows match, the last one is shown; with no
        ' rows the label stays empty after ResetText.
        For i = 0 To ds.Tables("CUSTOMER").Rows.Count - 1
            LblMsg.Text = cCustId.ToString.Trim() & "  " & ds.Tables("CUSTOMER").Rows(i).Item("COMPANY").ToString.Trim & _
                "     TELEPHONE: " & ReturnPhoneFormat(ds.Tables("CUSTOMER").Rows(i).Item("PHONE").ToString)
            LblMsg.Text &= "   FAX: " & ReturnPhoneFormat(ds.Tables("CUSTOMER").Rows(i).Item("FAX").ToString) & _
                "   Cellular: " & ReturnPhoneFormat(ds.Tables("CUSTOMER").Rows(i).Item("CELLNO").ToString)
        Next
        ds.Dispose()
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Handlers pass False before opening a modal dialog and True after it closes, so the grid and
    ''' all seven buttons cannot be used again while the dialog is up.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        DbGInv.Enabled = lSet
        BtnPrintOne.Enabled = lSet
        BtnAll.Enabled = lSet
        BtnPayment.Enabled = lSet
        BtnInvoice.Enabled = lSet
        BtnPrList.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPaidList.Enabled = lSet
    End Sub
    Private Sub DisInvoice_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                ' Layout is saved under the name "DSINV", the same name Load checks with
                ' ExistGridLayout before reloading the file.
                DbGInv.SaveLayout(ReturnUserDataPath.ToString & "DSINV.txt")
                SaveGridLayOut("DSINV")
            End If
        End If
        If dsInv IsNot Nothing Then dsInv.Dispose()
        lDClick = False
        lColChg = False
        DbGInv.Dispose()
        dsInv.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so Enter in any control but the grid is turned into Tab before the focused
    ''' control sees it.
    ''' </summary>
    Private Sub DisInvoice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter inside the grid is left for DbGInv_KeyDown, which prints the selected invoice
        ' instead of moving focus.
        If e.KeyCode = Keys.Enter AndAlso Not DbGInv.ContainsFocus Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub DisInvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Display Outstanding Invoice Screen")
        ToolTip.SetToolTip(BtnPrintOne, "Print Highlighted Invoices")
        ToolTip.SetToolTip(BtnPayment, "Invoice Receipts - Payments")
        ToolTip.SetToolTip(BtnPaidList, "Print Customer Invoice Paid List by Invoice Date")
        ToolTip.SetToolTip(BtnAll, "Print All Invoices listed in the grid")
        ToolTip.SetToolTip(BtnPrList, "Print All Invoices customer selected on Invoice line")
        ToolTip.SetToolTip(BtnInvoice, "To Invoice Screen")
        lDClick = False
        lColChg = False
        ' DisplayCustInfo runs first so the id is normalised, then the grid is bound before a
        ' saved layout is applied to its columns.
        DisplayCustInfo()
        OpenDatabases()
        If ExistGridLayout("DSINV") Then DbGInv.LoadLayout(ReturnUserDataPath.ToString & "DSINV.txt")
        DbGInv.FilterBar = True
        SetFilterEscapeChar(DbGInv)
        If RetIsItUS() Then
            DbGInv.Columns(3).Caption = "Labor"
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' When the form is shown with ShowDialog, setting DialogResult closes it, which runs
        ' FormClosing.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInvoice.Click
        ' A negative Bookmark means there is no current row, for example when the customer has no
        ' due invoices, so nothing is opened.
        If DbGInv.Bookmark >= 0 Then
            Dim nInvNumber As Long
            ' Val reads the leading number from the text in column 0 of the current row; text with
            ' no leading digits gives 0.
            nInvNumber = CLng(Val(DbGInv(DbGInv.Bookmark, 0).ToString))
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            Dim EditForm As New FrmInvoice(nInvNumber)
            EditForm.ShowDialog(Me)
            EditForm.Dispose()
            ' Reloading rebinds the grid and loses the current row, so HighlightRec then moves
            ' back to the invoice that was just edited.
            OpenDatabases()    'Refresh Database
            HighlightRec(nInvNumber)   'Highlight Record
            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub BtnPrintOne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrintOne.Click
        If DbGInv.Bookmark >= 0 Then
            Cursor.Current = Cursors.WaitCursor
            Dim nInvNumber As Long
            nInvNumber = CLng(Val(DbGInv(DbGInv.Bookmark, 0).ToString))
            BtnSet(False)
            Dim EditForm As New PrInvoice(nInvNumber, dsInv, "ONE", " ")
            EditForm.ShowDialog(Me)
            EditForm.Dispose()
            BtnSet(True)
            Cursor.Current = Cursors.Default
            BtnSet(True)
        End If
    End Sub

    Private Sub BtnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAll.Click
        If DbGInv.Bookmark >= 0 Then
            BtnSet(False)
            Cursor.Current = Cursors.WaitCursor
            ' Reloads first so the "ALL" print receives the current rows rather than what was
            ' fetched earlier.
            OpenDatabases()
            Dim EditForm As New PrInvoice(0, dsInv, "ALL", " ")
            EditForm.ShowDialog(Me)
            EditForm.Dispose()
            Application.DoEvents()
            GC.Collect()
            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub BtnPrList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrList.Click
        If DbGInv.Bookmark >= 0 Then
            Dim cCust As String
            ' The value in grid column 14 of the selected row is what the report form receives.
            cCust = DbGInv(DbGInv.Bookmark, 14).ToString
            ' If the access check fails, nothing is opened and the controls are left unchanged,
            ' because BtnSet is only called inside this block.
            If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
                Dim EditForm As New PrByCust(cCust.ToString)
                BtnSet(False)
                EditForm.ShowDialog(Me)
                EditForm.Dispose()
                BtnSet(True)
            End If
        End If
    End Sub

    Private Sub BtnPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPayment.Click
        ' AndAlso means the access check only runs when a row is selected.
        If DbGInv.Bookmark >= 0 AndAlso ScrAccess(SysVar.AR_MAINTENANCE, "W") Then
            Dim cCust As String
            cCust = DbGInv(DbGInv.Bookmark, 14).ToString
            BtnSet(False)
            Cursor.Current = Cursors.WaitCursor
            Dim EditForm As New PayInv(cCust.ToString)
            EditForm.ShowDialog(Me)
            EditForm.Dispose()
            ' A payment can change an invoice's status, so reloading drops rows that are no longer
            ' 'DUE '.
            OpenDatabases()
            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub BtnPaidList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPaidList.Click
        If DbGInv.Bookmark >= 0 AndAlso ScrAccess(SysVar.AR_MAINTENANCE, "W") Then
            Dim cCust As String
            cCust = DbGInv(DbGInv.Bookmark, 14).ToString
            BtnSet(False)
            Cursor.Current = Cursors.WaitCursor
            Dim EditForm As New PrPaidList(cCust.ToString)
            EditForm.ShowDialog(Me)
            EditForm.Dispose()
            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub HighlightRec(ByVal nCode As Long)
        ' Searches in a circle starting just after the current row. With 5 rows and Row 3, it
        ' checks rows 4, 0, 1 and 2, then stops at 3. If no row matches, the current row is left
        ' where it was.
        Dim nCount As Integer = DbGInv.Splits(0).Rows.Count
        If nCount > 0 Then
            Dim nStart As Integer = DbGInv.Row
            Dim nRow As Integer = (nStart + 1) Mod nCount
            Do While nRow <> nStart
                If CLng(DbGInv.Item(nRow, 0)) = nCode Then Exit Do
                nRow = (nRow + 1) Mod nCount
            Loop
            DbGInv.Row = nRow
        End If
    End Sub

    Private Sub DbGInv_FormatText(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGInv.FormatText
        ' Column 16 shows the 1-based row position instead of its bound value, so row 0 shows "1".
        If e.ColIndex = 16 Then       'Row Count back 1
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

    Private Sub DbGInv_ColMove(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGInv.ColMove
        lColChg = True
    End Sub

    Private Sub DbGInv_ColResize(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGInv.ColResize
        lColChg = True
    End Sub

    Private Sub DbGInv_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DbGInv.DoubleClick
        ' Only a double-click whose mouse release landed on data rows moves focus; clicking
        ' headers or the filter bar does not.
        If lDClick Then
            BtnPrintOne.Focus()
        End If
        lDClick = False
    End Sub

    Private Sub DbGInv_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGInv.KeyDown
        ' Enter in the grid acts like pressing the print-one button for the selected invoice.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnPrintOne_Click(sender, e)
        End If
    End Sub

    Private Sub DbGInv_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGInv.MouseUp
        ' Anything outside the data area, such as headers, clears the flag, so a later DoubleClick
        ' there is ignored.
        If DbGInv.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
End Class
