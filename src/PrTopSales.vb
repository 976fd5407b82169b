' Builds a report of customers ranked by sales, from closed, non-void invoices whose date falls in
' the chosen range, and sends it to preview or the printer. Both buttons validate the dates, lock
' the controls, call PrintTopInvList, generate Pdoc, hand it to PreviewNew and then clear it.
' PrintTopInvList reads the invoices and, for each one, calls ReturnOutStandAsOfDate to get its
' balance as of the To date. It then rolls the invoices up per customer in the in-memory INVTOT
' table held by dsTot, using CreateToTTable and UpdateInvTot. Option Compare Text makes the plain
' string comparisons in this class case-insensitive.
Option Compare Text

Imports C1.C1Preview
Imports C1.Win.C1Input

Public Class PrTopSales

    ''' <summary>
    ''' Holds the per-customer INVTOT table while a report is built. CreateToTTable replaces it,
    ''' UpdateInvTot changes its rows, and PrintTopInvList reads it and disposes of it at the end.
    ''' </summary>
    Dim dsTot As DataSet

    Private Sub PrTopSales_FormClosing(ByVal sender As Object, ByVal e As    _
           System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Pdoc belongs to this form and is reused for every run, so it is disposed only when the
        ' form closes.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrTopSales_KeyDown(ByVal sender As Object, ByVal e As      _
        System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Turns Enter into Tab so Enter moves to the next input. Suppressing the key keeps the
        ' focused control from also acting on the Enter.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrTopSales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Sales Ranked Top to Bottom By Invoice Date Range")
        ToolTip.SetToolTip(BtnPrint, "Print Sales Ranked Top to Bottom By Invoice Date Range List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "PreviewSales Ranked Top to Bottom By Invoice Date Range")

        ToolTip.SetToolTip(C1DFromDate, "Print From Invoice Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Invoice Date")
        ToolTip.SetToolTip(ChkBadDebt, "Include Invoices Marked as Bad Debt")

        ' The default range is the 30 days before today through today.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Checks stop at the first failure, so at most one message is shown. A From date equal to the
    ''' To date passes, giving a one-day range.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean

        Dim lRetVal As Boolean = True

        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            lRetVal = False
        End If
        If lRetVal Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
                lRetVal = False
            End If
        End If
        If lRetVal Then
            If CDate(C1DFromDate.Value).Date > CDate(C1DToDate.Value).Date Then
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                lRetVal = False
            End If
        End If

        Return lRetVal

    End Function

    ''' <summary>
    ''' Locks the buttons and date pickers while a report is built, so a second run cannot start on
    ''' the shared Pdoc. ChkBadDebt is left as it is.
    ''' </summary>
    Private Sub BtnSet(lSet As Boolean)

        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click

        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            PrintTopInvList()
            ' Generate lays out the pages, which also fills the [PageNo] and [PageCount] tags in
            ' the header.
            Pdoc.Generate()
            ' The last argument is False here and True in BtnPrint_Click. This is the only
            ' difference between how the two buttons call PreviewNew.
            Dim objPreviewNew As PreviewNew = New PreviewNew(Pdoc, "Print Sales Ranked Top to Bottom By Invoice Date Range", False)
            objPreviewNew.ShowDialog(Me)
            objPreviewNew.Dispose()
            ' PrintTopInvList appends a new table to Pdoc.Body on each run. Clearing the document
            ' keeps the next run from repeating earlier tables.
            Pdoc.Clear()
            GC.Collect()
            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If

    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click

        If ValidateRepDataInput() Then
            BtnSet(False)
            Cursor.Current = Cursors.WaitCursor
            PrintTopInvList()
            Pdoc.Generate()
            Dim objPreviewNew As PreviewNew = New PreviewNew(Pdoc, "Print Sales Ranked Top to Bottom By Invoice Date Range", True)

            objPreviewNew.Show(Me)
            objPreviewNew.Dispose()

            Pdoc.Clear()
            GC.Collect()
            Me.Focus()
            Cursor.Current = Cursors.Default
            BtnSet(True)
        End If

    End Sub

    ''' <summary>
    ''' Sets up the page layout and header, queries the invoices, totals them per customer, and adds
    ''' one table to Pdoc.Body. The table has a heading row, one row per customer in descending
    ''' order of sales, and a totals row.
    ''' </summary>
    Private Sub PrintTopInvList()

        Dim cShortCode As String
        Dim cCustName As String
        Dim nOutStand As Double
        Dim nTotOut As Double
        Dim r As Integer
        Dim nRow As Integer
        Dim nTotInvSales As Double = 0.00

        Dim RdReportHeader As RenderTable
        Dim RdRepInfo As RenderTable

        ' RdReportHeader becomes the page header, so it is repeated on every page. RdRepInfo holds
        ' the report data.
        RdReportHeader = New RenderTable(Pdoc)
        RdRepInfo = New RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.Landscape = False
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"

        Pdoc.PageLayout.PageHeader = RdReportHeader

        RdReportHeader.Cols(0).SizingMode = TableSizingModeEnum.Auto
        RdReportHeader.Cols(1).SizingMode = TableSizingModeEnum.Auto
        RdReportHeader.Cols(2).SizingMode = TableSizingModeEnum.Auto
        RdReportHeader.Style.Spacing.Bottom = "2mm"

        RdReportHeader.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        RdReportHeader.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        RdReportHeader.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        RdReportHeader.Cells(0, 0).SpanCols = 3
        RdReportHeader.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        RdReportHeader.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        RdReportHeader.Cells(0, 0).Style.FontSize = 12
        RdReportHeader.Cells(0, 0).Style.FontBold = True
        RdReportHeader.Cells(0, 0).Style.FontUnderline = True

        RdReportHeader.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        RdReportHeader.Cells(1, 0).Style.FontSize = 10
        RdReportHeader.Cells(1, 0).Style.FontBold = True

        RdReportHeader.Cells(1, 1).Text = "Sales Ranked Top to Bottom By Invoice Date Range"
        RdReportHeader.Cells(1, 1).Style.FontSize = 10
        RdReportHeader.Cells(1, 1).Style.FontBold = True

        RdReportHeader.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        RdReportHeader.Cells(1, 2).Style.FontSize = 10
        RdReportHeader.Cells(1, 2).Style.FontBold = True

        RdReportHeader.Cells(2, 0).SpanCols = 3
        RdReportHeader.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        RdReportHeader.Cells(2, 0).Text = "From Invoice Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        RdReportHeader.Cells(2, 0).Style.FontSize = 10
        RdReportHeader.Cells(2, 0).Style.FontBold = True

        ' Marks row 0 as a header row group so the column headings repeat at the top of each page
        ' when the table spans pages.
        RdRepInfo.RowGroups(0, 1).PageHeader = True

        RdRepInfo.Cells(0, 0).Text = "CUSTOMER CODE"
        RdRepInfo.Cells(0, 1).Text = "CUSTOMER NAME"
        RdRepInfo.Cells(0, 2).Text = "TOTAL INVOICES"
        RdRepInfo.Cells(0, 3).Text = "TOTAL SALES"
        RdRepInfo.Cells(0, 4).Text = "BALANCE"

        ' The five column widths add up to 7.9.
        RdRepInfo.Cols(0).Width = 1.5
        RdRepInfo.Cols(1).Width = 3.2
        RdRepInfo.Cols(2).Width = 1.0
        RdRepInfo.Cols(3).Width = 1.1
        RdRepInfo.Cols(4).Width = 1.1

        'set style for custom row
        RdRepInfo.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        RdRepInfo.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        RdRepInfo.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        RdRepInfo.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        RdRepInfo.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        RdRepInfo.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        RdRepInfo.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Data rows start at 1 because row 0 holds the column headings.
        r = 1

        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..."
        LblMsg.Refresh()

        Dim xTo As Date
        Dim xFrom As Date

        xTo = C1DToDate.Value
        xFrom = C1DFromDate.Value

        Dim dsInvoices As New DataSet
        Dim cFields As String
        Dim cSQLCmd As String

        cFields = "CUST_ID, INVOICE, INVDATE, COMPANY, INVSTAT, ACCT, TOTAL, OUTSTAND, VOID, BADDEBT"
        ' Only closed, non-void invoices with ACCT set are counted. Bad-debt invoices are left out
        ' unless ChkBadDebt is ticked. The rows are ordered by customer, then by invoice number.
        cSQLCmd = "SELECT " & cFields.ToString() & " FROM INVOICE WHERE (INVDATE >= '" & RetDBFromDateFormatTime(xFrom.Date) & "' AND INVDATE <= '" & RetDBDateFormatTime(xTo.Date) & "')"
        cSQLCmd = cSQLCmd.ToString() & " AND INVSTAT = 'CLOSED' AND VOID = False AND ACCT = True"
        If ChkBadDebt.Checked = False Then
            cSQLCmd = cSQLCmd.ToString() & " AND BADDEBT = False"
        End If
        cSQLCmd = cSQLCmd.ToString() & " ORDER BY CUST_ID, INVOICE"

        Try
            Dim da As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCmd.ToString(), TConn)}
            da.Fill(dsInvoices, "INVOICE")
            da.Dispose()
        Catch oErr As Exception
            MsgBox(oErr.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            ' If the query fails, an empty INVOICE table is added so the loop below runs zero
            ' times. The report then shows only the headings and a totals row of zeros.
            If Not dsInvoices.Tables.Contains("INVOICE") Then dsInvoices.Tables.Add("INVOICE")
        End Try

        Dim nInv As Integer

        nInv = 0

        dsTot = New DataSet

        ' CreateToTTable assigns its own new DataSet to dsTot, replacing the one created just
        ' above.
        CreateToTTable()

        For nRow = 0 To dsInvoices.Tables("INVOICE").Rows.Count - 1

            cShortCode = dsInvoices.Tables("INVOICE").Rows(nRow)("CUST_ID").ToString.Trim

            'ineed to calc the total outstanding as of date of current trans
            nOutStand = ReturnOutStandAsOfDate(CLng(dsInvoices.Tables("INVOICE").Rows(nRow)("INVOICE")))

            ' A False result means the customer has no row yet, so a row is started with a count
            ' of 1. For example, a customer with invoices of 100 and 50 ends with INVOICES 2 and
            ' TOTAL 150.
            If UpdateInvTot(cShortCode.ToString(), dsInvoices.Tables("INVOICE").Rows(nRow)("TOTAL"), nOutStand) = False Then

                cCustName = dsInvoices.Tables("INVOICE").Rows(nRow)("COMPANY").ToString.Trim

                Dim drNew As DataRow = dsTot.Tables("INVTOT").NewRow()

                drNew("CUSTCODE") = cShortCode.ToString.Trim
                drNew("CUSTNAME") = cCustName.ToString.Trim
                drNew("INVOICES") = 1
                drNew("TOTAL") = dsInvoices.Tables("INVOICE").Rows(nRow)("TOTAL")
                drNew("OUTSTAND") = nOutStand

                dsTot.Tables("INVTOT").Rows.Add(drNew)

            End If

        Next

        dsInvoices.Dispose()

        Dim dvTot As DataView

        dvTot = dsTot.Tables("INVTOT").DefaultView
        ' Sorting the view by TOTAL in descending order puts the largest customer first. This sort
        ' is the ranking in the report.
        dvTot.Sort = "TOTAL DESC"

        nTotOut = 0.00

        For nRow = 0 To dvTot.Count - 1

            LblMsg.Text = "Processing Customer: " & dvTot(nRow)("CUSTCODE").ToString.Trim
            LblMsg.Refresh()

            RdRepInfo.Cells(r, 0).Text = dvTot(nRow)("CUSTCODE").ToString.Trim
            RdRepInfo.Cells(r, 1).Text = dvTot(nRow)("CUSTNAME").ToString.Trim
            RdRepInfo.Cells(r, 2).Text = Format(dvTot(nRow)("INVOICES"), "###,###,##0")
            RdRepInfo.Cells(r, 3).Text = Format(dvTot(nRow)("TOTAL"), "$###,###,##0.00")
            RdRepInfo.Cells(r, 4).Text = Format(dvTot(nRow)("OUTSTAND"), "$###,###,##0.00")

            ' Data rows use the regular font. Only the heading row and the totals row are bold.
            RdRepInfo.Rows(r).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)

            nTotInvSales += dvTot(nRow)("TOTAL")
            nTotOut += dvTot(nRow)("OUTSTAND")
            ' nInv adds up the per-customer counts, so it equals the number of invoices that
            ' passed the query.
            nInv += dvTot(nRow)("INVOICES")
            r += 1

        Next

        'Totals Line
        RdRepInfo.Cells(r, 0).SpanCols = 2
        RdRepInfo.Rows(r).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        RdRepInfo.Cells(r, 0).Text = "TOTALS:"
        RdRepInfo.Cells(r, 2).Text = Format(nInv, "###,###,##0")
        RdRepInfo.Cells(r, 3).Text = Format(nTotInvSales, "$###,###,##0.00")
        RdRepInfo.Cells(r, 4).Text = Format(nTotOut, "$###,###,##0.00")

        RdRepInfo.CellStyle.FontSize = 9
        RdRepInfo.CellStyle.Padding.All = "1mm"

        RdRepInfo.Style.Borders.All = New LineDef("1pt", Color.Black)
        RdRepInfo.Style.GridLines.All = New LineDef("1pt", Color.Black)
        RdRepInfo.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        RdRepInfo.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        Pdoc.Body.Children.Add(RdRepInfo)

        ' The cell texts were copied out as strings, so the view and dataset can be disposed
        ' before the document is generated.
        dvTot.Dispose()
        dsTot.Dispose()

        LblMsg.Visible = False

        GC.Collect()

    End Sub

    ''' <summary>
    ''' Searches INVTOT row by row for a customer code that matches after trimming and upper-casing.
    ''' On the first match it adds one invoice, the invoice total and the balance to that row. It
    ''' returns True only when a row was updated, and dsTot must already hold INVTOT.
    ''' </summary>
    Private Function UpdateInvTot(ByVal cCust As String, ByVal nTot As Double, ByVal nOutStand As Double) As Boolean

        Dim lUpdate As Boolean = False
        Dim m As Integer

        For m = 0 To dsTot.Tables("INVTOT").Rows.Count - 1
            If dsTot.Tables("INVTOT").Rows(m)("CUSTCODE").ToString.Trim.ToUpper = cCust.ToString.Trim.ToUpper Then
                dsTot.Tables("INVTOT").Rows(m)("INVOICES") += 1
                dsTot.Tables("INVTOT").Rows(m)("TOTAL") += nTot
                dsTot.Tables("INVTOT").Rows(m)("OUTSTAND") += nOutStand
                lUpdate = True
                Exit For
            End If
        Next

        Return lUpdate

    End Function

    ''' <summary>
    ''' Builds the INVTOT table with five columns. The customer code and name are strings of up to
    ''' 20 and 50 characters, the invoice count is an Int64, and the sales total and balance are
    ''' Doubles. Codes are not marked unique, so UpdateInvTot is what keeps each customer to one
    ''' row.
    ''' </summary>
    Private Sub CreateToTTable()

        Dim myTable As DataTable = New DataTable("INVTOT")
        Dim myColumn As DataColumn

        myColumn = New DataColumn()
        myColumn.DataType = Type.GetType("System.String")
        myColumn.ColumnName = "CUSTCODE"
        myColumn.MaxLength = 20
        myColumn.ReadOnly = False
        myColumn.Unique = False
        myTable.Columns.Add(myColumn)

        myColumn = New DataColumn()
        myColumn.DataType = Type.GetType("System.String")
        myColumn.ColumnName = "CUSTNAME"
        myColumn.MaxLength = 50
        myColumn.ReadOnly = False
        myColumn.Unique = False
        myTable.Columns.Add(myColumn)

        myColumn = New DataColumn()
        myColumn.DataType = Type.GetType("System.Int64")
        myColumn.ColumnName = "INVOICES"
        myColumn.ReadOnly = False
        myColumn.Unique = False
        myTable.Columns.Add(myColumn)

        myColumn = New DataColumn()
        myColumn.DataType = Type.GetType("System.Double")
        myColumn.ColumnName = "TOTAL"
        myColumn.ReadOnly = False
        myColumn.Unique = False
        myTable.Columns.Add(myColumn)

        myColumn = New DataColumn()
        myColumn.DataType = Type.GetType("System.Double")
        myColumn.ColumnName = "OUTSTAND"
        myColumn.ReadOnly = False
        myColumn.Unique = False
        myTable.Columns.Add(myColumn)

        dsTot = New DataSet
        dsTot.Tables.Add(myTable)

        myColumn.Dispose()

    End Sub

    ''' <summary>
    ''' Returns an invoice's balance as of the To date by adding up the TOTAL of all its TRANS rows
    ''' dated on or before that day. Later transactions are ignored, so the balance reflects the end
    ''' of the report range.
    ''' </summary>
    Private Function ReturnOutStandAsOfDate(ByVal nInv As Long) As Double

        Dim xTo As Date
        Dim nTotStand As Double = 0.00

        xTo = C1DToDate.Value

        ' This local dsTot hides the class field, so this query never touches the INVTOT table.
        Dim dsTot As New DataSet
        Dim cFields As String
        Dim cSQLCmd As String

        cFields = "INVOICE, TRANSDATE, TOTAL"
        cSQLCmd = "SELECT " & cFields.ToString() & " FROM TRANS WHERE INVOICE = " & nInv & " AND TRANSDATE <= '" & RetDBDateFormatTime(xTo.Date) & "'"

        Try
            Dim da As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCmd.ToString(), TConn)}
            da.Fill(dsTot, "TRANS")
            da.Dispose()
        Catch oErr As Exception
            MsgBox(oErr.Message, MsgBoxStyle.Critical, "A/R Database Connection - SQL Error")
            ' On a failed query an empty TRANS table is added, so the sum stays 0 and the invoice
            ' counts as fully paid.
            If Not dsTot.Tables.Contains("TRANS") Then dsTot.Tables.Add("TRANS")
        End Try

        Dim i As Integer

        For i = 0 To dsTot.Tables("TRANS").Rows.Count - 1

            nTotStand += dsTot.Tables("TRANS").Rows(i)("TOTAL")

        Next

        ' Small leftovers are treated as zero, with different limits on each side. For example,
        ' 0.05 and -0.15 become 0, while 0.10 and -0.25 are kept.
        If nTotStand > 0 And nTotStand < 0.1 Then
            nTotStand = 0.00
        End If

        If nTotStand < 0 And nTotStand >= -0.2 Then
            nTotStand = 0.00
        End If

        dsTot.Dispose()

        ReturnOutStandAsOfDate = nTotStand

    End Function

End Class
