' Builds and shows an outstanding-invoice report for an invoice date range, which can be narrowed
' to one customer and one of its units and can include bad-debt invoices. The customer code is
' checked when the user leaves its box, and only a code found on file enables the unit box.
' Preview and Print both validate the dates, lock the inputs, have PrintInvoiceList fill the
' shared Pdoc, generate it, pass it to a PreviewNew window, and then clear Pdoc for the next run.
' PrintInvoiceList reads non-void invoices sorted by customer, unit and invoice and walks them
' once, writing detail rows, unit subtotals, customer totals and, when no customer was chosen,
' grand totals. Option Compare Text makes the string <> comparisons in that walk ignore case.
Option Compare Text
Imports Microsoft.VisualBasic.FileIO
Imports C1.Win
Imports C1.C1Preview
Imports C1.Win.C1Input
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports VB = Microsoft.VisualBasic
Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Provider
Imports Microsoft.Win32

Public Class PrInvOutUnit

    ''' <summary>
    ''' Opens the LookCust browser, seeded with whatever is typed in the customer box. The chosen
    ''' code comes back through the shared SysVar.iStrData, not through the form itself. The box's
    ''' Validating handler checks the code later, when focus leaves the box.
    ''' </summary>
    Private Sub LookCustomer()
        Dim xForm As LookCust
        Dim xSearch As String

        ' Reset the shared result first, so a value left by an earlier lookup cannot be mistaken
        ' for this one's.
        SysVar.iStrData = " "

        xSearch = TxtCust_Code.Text.ToString
        xForm = New LookCust(xSearch, "CUSTID")
        ' Only an OK close copies the result; cancelling leaves the typed text unchanged.
        If xForm.ShowDialog() = DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        xForm.Dispose()

    End Sub

    Private Sub PrInvOutUnit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc is shared by every Preview/Print run on this form, so it is released only here,
        ' when the form closes.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so the user can move through the inputs with Enter. The key press is
    ''' suppressed so the focused control never sees the Enter itself.
    ''' </summary>
    Private Sub PrInvOutUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets tooltips and resets the inputs to their defaults. The unit box starts disabled because
    ''' a unit only has meaning once a valid customer has been accepted by TxtCust_Code_Validating.
    ''' </summary>
    Private Sub PrInvOutUnit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' set tooltip info
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Invoice List by Customer")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Invoice List by Customer directly to Printer")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview Invoice List by Customer")

        ToolTip.SetToolTip(Me.ChkBadDebt, "Check - to include invoices marked as bad debt")
        ToolTip.SetToolTip(Me.C1DFromDate, "Enter From Invoice Date to Select Invoices from")
        ToolTip.SetToolTip(Me.C1DToDate, "Enter TO Invoice Date to Select Invoices to")
        ToolTip.SetToolTip(Me.TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer list")
        ToolTip.SetToolTip(Me.TxtUnitNo, "Enter Customer Unit Number to print for.")

        TxtCust_Code.Clear()
        TxtUnitNo.Clear()

        TxtCust_Code.CharacterCasing = CharacterCasing.Upper
        TxtUnitNo.CharacterCasing = CharacterCasing.Upper
        TxtUnitNo.Enabled = False
        ChkBadDebt.Checked = False

        ' The default range covers the last 30 days including today; for example, if today is Mar
        ' 31, the range runs from Mar 1 to Mar 31.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Returns True only when both dates are present and From is not after To. The checks run in
    ''' order and stop at the first failure, so the user sees at most one message. PrintInvoiceList
    ''' relies on this, because it casts both values with CDate without further checks.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim xProceed As Boolean = True

        ' check for valid todate
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            xProceed = False
        End If

        ' check for valid fromdate
        If xProceed Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
                xProceed = False
            End If
        End If

        ' check for from date < todate
        If xProceed Then
            ' Only the date parts are compared, so From equal to To passes and gives a single-day
            ' report.
            Dim xTFrom As Date = CDate(C1DFromDate.Value)
            Dim xTo As Date = CDate(C1DToDate.Value)
            If xTFrom.Date > xTo.Date Then
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                xProceed = False
            End If
        End If

        Return xProceed

    End Function

    ''' <summary>
    ''' Enables or disables the buttons and inputs as a group. Both report buttons pass False before
    ''' the report is built and True once it has been handed off, so the user cannot change the
    ''' filters or start a second run in the meantime.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        Me.BtnPreview.Enabled = lSet
        Me.BtnExit.Enabled = lSet
        Me.BtnPrint.Enabled = lSet

        Me.C1DFromDate.Enabled = lSet
        Me.C1DToDate.Enabled = lSet
        Me.TxtCust_Code.Enabled = lSet
        Me.TxtUnitNo.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog, and the caller
        ' receives OK.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Validates the inputs, builds the report into Pdoc and shows it in a modal preview window.
    ''' The False passed to PreviewNew is the only argument that differs from the Print path.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPreview.Click

        ' Validate Data Entry
        If Not ValidateRepDataInput() Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)

        ' PrintInvoiceList only fills Pdoc with the header and the table; Generate must follow it
        ' so that pages, including the [PageNo]/[PageCount] header fields, are produced before
        ' PreviewNew gets the document.
        PrintInvoiceList()
        Pdoc.Generate()

        Dim xForm As PreviewNew

        ' preview report within application
        xForm = New PreviewNew(Pdoc, "Print Invoice List by Customer", False)
        xForm.ShowDialog(Me)
        xForm.Dispose()
        ' PrintInvoiceList adds a new table to Pdoc.Body on every call, so the document is cleared
        ' here; otherwise the next run would contain this report as well.
        Pdoc.Clear()
        GC.Collect()

        BtnSet(True)
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Follows the same validate, build, generate and clear sequence as Preview. It passes True to
    ''' PreviewNew and opens that window with Show instead of ShowDialog.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.Click

        ' Validate Data Entry
        If Not ValidateRepDataInput() Then Exit Sub

        BtnSet(False)
        Cursor.Current = Cursors.WaitCursor

        PrintInvoiceList()
        Pdoc.Generate()

        Dim xForm As PreviewNew

        ' print report from within application
        xForm = New PreviewNew(Pdoc, "Print Invoice List by Customer", True)
        xForm.Show(Me)
        xForm.Dispose()
        Pdoc.Clear()
        GC.Collect()

        Me.Focus()  '-- set focus on current form
        Cursor.Current = Cursors.Default
        BtnSet(True)

    End Sub

    ''' <summary>
    ''' Double-click and F5 (below) both open the same customer lookup.
    ''' </summary>
    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If

    End Sub

    ''' <summary>
    ''' Checks the typed customer code against the CUSTOMER table when focus leaves the box. A found
    ''' code shows the company name and enables a cleared unit box. An unknown code shows an error,
    ''' clears the box, disables the unit box and cancels the focus change. A blank code means all
    ''' customers and disables the unit box.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim xCust As String
        Dim xName As String
        ' The code is upper-cased and trimmed before the lookup, whatever CharacterCasing did to
        ' the typed text.
        xCust = TxtCust_Code.Text.ToString.ToUpper.Trim

        ' check valid customer code entered
        LblCustName.ResetText()
        If xCust.ToString.Trim.Length > 0 Then
            ' Before the lookup the code goes through SysFunc.FillInSpace with width 20, the same
            ' treatment PrintInvoiceList gives it before querying invoices.
            xCust = SysFunc.FillInSpace(xCust.ToString, 20)
            ' Asks for the COMPANY column of the CUSTOMER row whose CUST_ID matches. The result is
            ' trimmed, and an empty result is treated as not found.
            xName = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", xCust.ToString, "COMPANY", "").ToString.Trim
            If xName.ToString.Trim.Length > 0 Then
                LblCustName.Text = xName.ToString.Trim
                TxtUnitNo.Enabled = True
                ' The unit box is cleared even on a successful check, so a unit entered for the
                ' previous customer cannot carry over.
                TxtUnitNo.Clear()
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                TxtUnitNo.Enabled = False
                TxtUnitNo.Clear()
                ' Cancelling keeps focus in the customer box until a valid code is entered or the
                ' box is emptied.
                e.Cancel = True
            End If
        Else
            TxtUnitNo.Enabled = False
            TxtUnitNo.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Builds the whole report into Pdoc: a page header table and a single 11-column body table. It
    ''' queries the invoices and walks the sorted rows once, using three sets of accumulators: per
    ''' unit (xCustUnitTot), per customer (xBalCusTot) and overall (xGrandTot). Each set rolls into
    ''' the next at a unit or customer break. It expects ValidateRepDataInput to have passed and
    ''' Pdoc to be empty.
    ''' </summary>
    Private Sub PrintInvoiceList()
        Dim xRow, xtot As Integer
        Dim xInvCust, xCustomer, xUnit As String
        Dim xFromDate, xToDate As Date
        ' Indexes 1 to 8 map to report columns 3 to 10: parts, labour, subtotal, GST, PST, total,
        ' balance and running outstanding. Index 0 is never used.
        Dim xGrandTot(8) As Double
        Dim xCustUnitTot(8) As Double
        Dim xBalCusTot(8) As Double

        xCustomer = TxtCust_Code.Text.ToString.Trim
        ' Filter values go through SysFunc.FillInSpace before binding, the customer to width 20
        ' here and the unit to width 15 below. Values that are empty, or already at or over the
        ' width, are left unchanged.
        If xCustomer.ToString.Length > 0 AndAlso xCustomer.ToString.Length < 20 Then xCustomer = SysFunc.FillInSpace(xCustomer.ToString, 20)
        xUnit = TxtUnitNo.Text.ToString.Trim
        If xUnit.ToString.Length > 0 AndAlso xUnit.ToString.Length < 15 Then xUnit = SysFunc.FillInSpace(xUnit.ToString, 15)

        ' xTBHead becomes the page header, which repeats on every page; xTB holds the column
        ' headings, detail rows and total rows.
        Dim xTBHead As New RenderTable(Pdoc)
        Dim xTB As New RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = CType(".3in", C1.C1Preview.Unit)
        Pdoc.PageLayout.PageSettings.TopMargin = CType(".3in", C1.C1Preview.Unit)
        Pdoc.PageLayout.PageSettings.RightMargin = CType(".3in", C1.C1Preview.Unit)
        Pdoc.PageLayout.PageSettings.LeftMargin = CType(".3in", C1.C1Preview.Unit)
        Pdoc.Style.FontName = "Times New Roman"
        ' The header is 3 rows: the client name across all 3 columns, then date / title / page
        ' number, then the selected date range across all 3 columns.
        Pdoc.PageLayout.PageHeader = xTBHead

        ' 3 Columns for header
        xTBHead.Cols(0).SizingMode = TableSizingModeEnum.Auto
        xTBHead.Cols(1).SizingMode = TableSizingModeEnum.Auto
        xTBHead.Cols(2).SizingMode = TableSizingModeEnum.Auto
        xTBHead.Style.Spacing.Bottom = CType("2mm", C1.C1Preview.Unit)
        xTBHead.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        xTBHead.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        xTBHead.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        ' company name
        xTBHead.Cells(0, 0).SpanCols = 3
        ' Spanning all 3 columns lets the client name center across the full page width.
        xTBHead.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        xTBHead.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        xTBHead.Cells(0, 0).Style.FontSize = 12
        xTBHead.Cells(0, 0).Style.FontBold = True
        xTBHead.Cells(0, 0).Style.FontUnderline = True

        'Column one
        xTBHead.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        xTBHead.Cells(1, 0).Style.FontSize = 10
        xTBHead.Cells(1, 0).Style.FontBold = True

        'Column two
        xTBHead.Cells(1, 1).Text = "OUTSTANDING INVOICE LIST BY CUSTOMER"
        xTBHead.Cells(1, 1).Style.FontSize = 10
        xTBHead.Cells(1, 1).Style.FontBold = True

        'Column three
        xTBHead.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        ' [PageNo] and [PageCount] are C1 document tags, filled in when Pdoc is generated.
        xTBHead.Cells(1, 2).Style.FontSize = 10
        xTBHead.Cells(1, 2).Style.FontBold = True

        ' row two
        xTBHead.Cells(2, 0).SpanCols = 3
        xTBHead.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        xTBHead.Cells(2, 0).Text = "From Invoice Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        xTBHead.Cells(2, 0).Style.FontSize = 10
        xTBHead.Cells(2, 0).Style.FontBold = True

        ' group rows
        xTB.RowGroups(0, 1).PageHeader = True


        ' 11 Columns for invoice info
        xTB.Cells(0, 0).Text = "INV. DATE"
        xTB.Cells(0, 1).Text = "INVOICE"
        xTB.Cells(0, 2).Text = "UNIT #"
        xTB.Cells(0, 3).Text = "PARTS"
        ' The labour heading uses US spelling when SysFunc.RetIsItUS is True.
        xTB.Cells(0, 4).Text = IIf(SysFunc.RetIsItUS, "LABOR", "LABOUR")
        xTB.Cells(0, 5).Text = "SUB-TOTAL"
        ' The first tax heading comes from SysFunc.GetTaxText, evaluated for the To date, so the
        ' label can depend on the end of the range. The second tax heading comes from
        ' SysVar.iPstText.
        xTB.Cells(0, 6).Text = SysFunc.GetTaxText("GST", CDate(C1DToDate.Text).Date).ToString.Trim
        xTB.Cells(0, 7).Text = SysVar.iPstText.ToString.Trim
        xTB.Cells(0, 8).Text = "TOTAL"
        xTB.Cells(0, 9).Text = "BALANCE"
        xTB.Cells(0, 10).Text = "OUTSTANDING"

        ' The 11 column widths add up to 11.0 and are sized for the landscape page with .3in
        ' margins set above.
        xTB.Cols(0).Width = CType(0.9, C1.C1Preview.Unit)
        xTB.Cols(1).Width = CType(0.8, C1.C1Preview.Unit)
        xTB.Cols(2).Width = CType(1.1, C1.C1Preview.Unit)
        xTB.Cols(3).Width = CType(1.0, C1.C1Preview.Unit)
        xTB.Cols(4).Width = CType(1.0, C1.C1Preview.Unit)
        xTB.Cols(5).Width = CType(1.1, C1.C1Preview.Unit)
        xTB.Cols(6).Width = CType(0.9, C1.C1Preview.Unit)
        xTB.Cols(7).Width = CType(0.9, C1.C1Preview.Unit)
        xTB.Cols(8).Width = CType(1.1, C1.C1Preview.Unit)
        xTB.Cols(9).Width = CType(1.1, C1.C1Preview.Unit)
        xTB.Cols(10).Width = CType(1.1, C1.C1Preview.Unit)

        ' Row 0 holds the column headings. It was marked above as a row group that repeats as a
        ' header on every page, and is styled here as a bold grey band.
        xTB.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        xTB.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        xTB.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        xTB.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        xTB.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        xTB.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        xTB.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        xTB.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        xTB.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right
        xTB.Cols(8).Style.TextAlignHorz = AlignHorzEnum.Right
        xTB.Cols(9).Style.TextAlignHorz = AlignHorzEnum.Right
        xTB.Cols(10).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Data starts at row 1, under the headings. xRow is always the next free table row, and
        ' every written row advances it.
        xRow = 1
        Dim xInv As Integer
        ' xFirstInvoice stops a unit or customer break on the first row from writing totals for a
        ' group that does not exist. xStartedOK records whether any invoice was written, so the
        ' closing totals print only in that case.
        Dim xFirstInvoice As Boolean = True
        Dim xStartedOK As Boolean = False
        xFromDate = CDate(C1DFromDate.Value)
        xToDate = CDate(C1DToDate.Value)

        ' init arrays
        xtot = 1
        ' Zero accumulator indexes 1 to 8. This loop runs once before any row is processed.
        Do
            xGrandTot(xtot) = 0
            xBalCusTot(xtot) = 0
            xCustUnitTot(xtot) = 0
            xtot = xtot + 1
        Loop While xtot <= 8

        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..."
        LblMsg.Refresh()
        Dim xDs As New DataSet
        ' These columns are read into the dataset. The report only displays date, invoice, unit,
        ' parts, labour, subtotal, GST, PST, total and outstanding.
        Dim xFillInvoice As String = "CUST_ID, INVOICE, INVDATE, UNITNO, INVSTAT, PARTS, LABOUR, SUBTOT, SUPPLIES, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, TOTAL, OUTSTAND, VOID, BADDEBT"
        Dim xInvSql As String
        ' The date bounds are formatted into the SQL text by the SysFunc date helpers; the
        ' customer and unit filters are added as parameters below.
        xInvSql = "SELECT " & xFillInvoice.ToString & " FROM INVOICE WHERE (INVDATE >= '" & SysFunc.RetDBFromDateFormatTime(xFromDate.Date) & "' AND INVDATE <= '" & SysFunc.RetDBDateFormatTime(xToDate.Date) & "')"
        ' With a blank customer the report covers every customer; a blank unit covers every unit
        ' of the chosen customer(s).
        If xCustomer.ToString.Trim.Length > 0 Then
            ' specific customer requested
            xInvSql = xInvSql.ToString & " AND CUST_ID = @CustId"
        End If
        If xUnit.ToString.Trim.Length > 0 Then
            ' specific unit requested
            xInvSql = xInvSql.ToString & " AND UNITNO = @UnitNo"
        End If
        ' Void invoices are always excluded.
        xInvSql = xInvSql.ToString & " AND VOID = False"
        ' Bad-debt invoices are included only when the check box is ticked.
        If Not ChkBadDebt.Checked Then
            xInvSql = xInvSql.ToString & " AND BADDEBT = False"
        End If
        ' The break logic in the loop below depends on this order. All rows for a customer must be
        ' together, and within a customer all rows for a unit must be together. Otherwise a
        ' customer or unit would get several heading and total blocks.
        xInvSql = xInvSql.ToString & " ORDER BY CUST_ID, UNITNO, INVOICE"
        Try
            Dim xAdapter As New VistaDBDataAdapter
            xAdapter.SelectCommand = New VistaDBCommand(xInvSql.ToString, SysVar.TConn)
            ' Parameters are added only for the placeholders that were added to the SQL text
            ' above, so the names and the SQL always match.
            If xCustomer.ToString.Trim.Length > 0 Then
                xAdapter.SelectCommand.Parameters.AddWithValue("@CustId", xCustomer.ToString)
            End If
            If xUnit.ToString.Trim.Length > 0 Then
                xAdapter.SelectCommand.Parameters.AddWithValue("@UnitNo", xUnit.ToString)
            End If
            xAdapter.Fill(xDs, "INVOICE")
            xAdapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            ' After a query error an empty INVOICE table is ensured, so the loop below runs zero
            ' times and the rest of the report still builds without rows.
            If Not xDs.Tables.Contains("INVOICE") Then xDs.Tables.Add("INVOICE")
        End Try
        ' xInvCust holds the customer currently being printed. Despite its name, xPreviousInvoice
        ' holds the unit number of the current unit group.
        Dim xPrintCust, xPreviousInvoice As String
        xInvCust = ""
        xPreviousInvoice = ""

        ' Each row first checks for a unit break, then for a customer break, then writes its
        ' detail line. For example, take rows A/U1, A/U1, A/U2, B/U1. Row 1 writes the heading for
        ' A. Row 3 writes the U1 unit totals. Row 4 writes the U2 unit totals, the totals for A
        ' and the heading for B. The U1 totals for B and B's totals are written after the loop.
        For xInv = 0 To xDs.Tables("INVOICE").Rows.Count - 1

            ' check if unit break required
            Dim xUnitBreak As Boolean
            xUnitBreak = False
            ' A unit break happens only when the unit changes within the same customer. When the
            ' customer changes, the customer branch below closes the unit instead, so the two
            ' branches never both run for one row.
            If xPreviousInvoice.ToString.Trim.ToUpper <> xDs.Tables("INVOICE").Rows(xInv)("UNITNO").ToString.Trim.ToUpper And xInvCust.ToString.Trim.ToUpper = xDs.Tables("INVOICE").Rows(xInv)("CUST_ID").ToString.Trim Then

                If Not xFirstInvoice Then

                    ' calculate last row current total
                    xTB.Cells(xRow, 0).SpanCols = 3
                    xTB.Rows(xRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
                    xTB.Cells(xRow, 0).Text = " CUSTOMER UNIT TOTALS:"
                    xTB.Cells(xRow, 3).Text = Format(xCustUnitTot(1), "$###,###,##0.00")
                    xTB.Cells(xRow, 4).Text = Format(xCustUnitTot(2), "$###,###,##0.00")
                    xTB.Cells(xRow, 5).Text = Format(xCustUnitTot(3), "$###,###,##0.00")
                    xTB.Cells(xRow, 6).Text = Format(xCustUnitTot(4), "$###,###,##0.00")
                    xTB.Cells(xRow, 7).Text = Format(xCustUnitTot(5), "$###,###,##0.00")
                    xTB.Cells(xRow, 8).Text = Format(xCustUnitTot(6), "$###,###,##0.00")
                    xTB.Cells(xRow, 9).Text = Format(xCustUnitTot(7), "$###,###,##0.00")
                    xTB.Cells(xRow, 10).Text = Format(xCustUnitTot(8), "$###,###,##0.00")
                    xRow = xRow + 1

                End If

                ' add current cust totals to balance totals
                xtot = 1
                ' Close the finished unit: add its totals into the customer totals, rounding to 2
                ' decimals, then zero the unit totals for the next unit.
                Do
                    xBalCusTot(xtot) = xBalCusTot(xtot) + xCustUnitTot(xtot)
                    xBalCusTot(xtot) = Math.Round(xBalCusTot(xtot), 2)
                    xtot = xtot + 1
                Loop While xtot <= 8

                ' init aray
                xtot = 1
                Do
                    xCustUnitTot(xtot) = 0
                    xtot = xtot + 1
                Loop While xtot <= 8

                ' Remember the new unit so later rows of this unit do not trigger another break.
                xPreviousInvoice = xDs.Tables("INVOICE").Rows(xInv)("UNITNO").ToString.Trim
                xUnitBreak = True
            End If

            ' check for customer break
            If xInvCust.ToString.Trim.ToUpper <> xDs.Tables("INVOICE").Rows(xInv)("CUST_ID").ToString.Trim Then

                ' When a previous customer exists, close its last unit first: print the unit
                ' totals, then roll them into the customer totals.
                If Not xFirstInvoice Then

                    ' calculate last row current total
                    If xUnitBreak = False Then
                        ' xUnitBreak is False whenever this branch runs, because a unit break
                        ' requires the same customer. So the last unit's totals are printed here
                        ' exactly once.
                        xTB.Cells(xRow, 0).SpanCols = 3
                        xTB.Rows(xRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
                        xTB.Cells(xRow, 0).Text = " CUSTOMER UNIT TOTALS:"
                        xTB.Cells(xRow, 3).Text = Format(xCustUnitTot(1), "$###,###,##0.00")
                        xTB.Cells(xRow, 4).Text = Format(xCustUnitTot(2), "$###,###,##0.00")
                        xTB.Cells(xRow, 5).Text = Format(xCustUnitTot(3), "$###,###,##0.00")
                        xTB.Cells(xRow, 6).Text = Format(xCustUnitTot(4), "$###,###,##0.00")
                        xTB.Cells(xRow, 7).Text = Format(xCustUnitTot(5), "$###,###,##0.00")
                        xTB.Cells(xRow, 8).Text = Format(xCustUnitTot(6), "$###,###,##0.00")
                        xTB.Cells(xRow, 9).Text = Format(xCustUnitTot(7), "$###,###,##0.00")
                        xTB.Cells(xRow, 10).Text = Format(xCustUnitTot(8), "$###,###,##0.00")
                        xRow = xRow + 1
                    End If

                    ' add current cust totals to balance totals
                    xtot = 1
                    Do
                        xBalCusTot(xtot) = xBalCusTot(xtot) + xCustUnitTot(xtot)
                        xBalCusTot(xtot) = Math.Round(xBalCusTot(xtot), 2)
                        xtot = xtot + 1
                    Loop While xtot <= 8

                    ' init aray
                    xtot = 1
                    Do
                        xCustUnitTot(xtot) = 0
                        xtot = xtot + 1
                    Loop While xtot <= 8

                End If

                ' print cust totals
                xTB.Cells(xRow, 0).SpanCols = 3
                ' Writes the finished customer's totals row, then a blank spacer row spanning all
                ' 11 columns.
                xTB.Rows(xRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
                xTB.Cells(xRow, 0).Text = " CUSTOMER TOTALS:"
                xTB.Cells(xRow, 3).Text = Format(xBalCusTot(1), "$###,###,##0.00")
                xTB.Cells(xRow, 4).Text = Format(xBalCusTot(2), "$###,###,##0.00")
                xTB.Cells(xRow, 5).Text = Format(xBalCusTot(3), "$###,###,##0.00")
                xTB.Cells(xRow, 6).Text = Format(xBalCusTot(4), "$###,###,##0.00")
                xTB.Cells(xRow, 7).Text = Format(xBalCusTot(5), "$###,###,##0.00")
                xTB.Cells(xRow, 8).Text = Format(xBalCusTot(6), "$###,###,##0.00")
                xTB.Cells(xRow, 9).Text = Format(xBalCusTot(7), "$###,###,##0.00")
                xTB.Cells(xRow, 10).Text = Format(xBalCusTot(8), "$###,###,##0.00")
                xRow = xRow + 1

                ' fill blank line
                xTB.Cells(xRow, 0).SpanCols = 11
                xTB.Cells(xRow, 0).Text = "  "
                xRow = xRow + 1

                ' add current cust totals to grand totals
                xtot = 1
                ' Roll the customer totals into the grand totals, then zero them for the next
                ' customer.
                Do
                    xGrandTot(xtot) = xGrandTot(xtot) + xBalCusTot(xtot)
                    xGrandTot(xtot) = Math.Round(xGrandTot(xtot), 2)
                    xtot = xtot + 1
                Loop While xtot <= 8

                ' init aray
                xtot = 1
                Do
                    xBalCusTot(xtot) = 0
                    xtot = xtot + 1
                Loop While xtot <= 8

                ' Start the new customer and its first unit. The label update gives visible
                ' progress on long runs.
                xPreviousInvoice = xDs.Tables("INVOICE").Rows(xInv)("UNITNO").ToString.Trim
                xInvCust = xDs.Tables("INVOICE").Rows(xInv)("CUST_ID").ToString.Trim
                LblMsg.Text = "Processing Customer: " & xInvCust.ToString.Trim
                LblMsg.Refresh()

                ' print cust Info    
                xTB.Cells(xRow, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                ' The customer heading is a grey band spanning all 11 columns, built from the
                ' customer record when SysVar.TCustomerTable.Find locates the code through its
                ' CUSTOMER_CUSTID index.
                xTB.Rows(xRow).Style.BackColor = Color.FromArgb(225, 225, 225)
                xTB.Cells(xRow, 0).SpanCols = 11
                xPrintCust = ""
                If SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(xInvCust.ToString), "CUSTOMER_CUSTID", False, False) Then
                    xPrintCust = DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString.Trim & "  " & xInvCust.ToString.Trim
                    ' The unit filter is shown only when one was given. xUnit was padded above, so
                    ' it is trimmed for display.
                    If xUnit.ToString.Length > 0 Then xPrintCust = xPrintCust.ToString & "   UNIT #: " & xUnit.ToString.Trim
                    If DBFOpen.GetStrData(SysVar.TCustomerTable, "Contact").ToString.Trim.Length > 0 Then
                        xPrintCust = xPrintCust.ToString & "   " & DBFOpen.GetStrData(SysVar.TCustomerTable, "Contact").ToString.Trim
                    End If
                    ' Phone, fax and cell are always printed, each passed through
                    ' SysFunc.ReturnPhoneFormat, even when blank.
                    xPrintCust = xPrintCust.ToString & "   TELEPHONE: " & SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TCustomerTable, "Phone").ToString) & "   FAX: " & SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TCustomerTable, "Fax").ToString) & "   CELL: " & SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TCustomerTable, "CellNo").ToString)
                ElseIf xUnit.ToString.Length > 0 Then
                    ' If the customer record is not found, the heading shows only the unit filter,
                    ' or stays empty when there is none.
                    xPrintCust = xPrintCust.ToString & "   UNIT #: " & xUnit.ToString.Trim
                End If
                xTB.Cells(xRow, 0).Text = xPrintCust.ToString
                xRow = xRow + 1
            End If

            xFirstInvoice = False
            ' A null invoice date leaves the date cell blank rather than failing in Format.
            If Not IsDBNull(xDs.Tables("INVOICE").Rows(xInv)("INVDATE")) Then
                xTB.Cells(xRow, 0).Text = Format(xDs.Tables("INVOICE").Rows(xInv)("INVDATE"), "MMM dd, yyyy")
            End If
            xTB.Cells(xRow, 1).Text = CType(xDs.Tables("INVOICE").Rows(xInv)("INVOICE"), String)
            xTB.Cells(xRow, 2).Text = CType(xDs.Tables("INVOICE").Rows(xInv)("UNITNO"), String)
            ' Amounts use the $###,###,##0.00 format; for example, 1234.5 prints as $1,234.50.
            xTB.Cells(xRow, 3).Text = Format(xDs.Tables("INVOICE").Rows(xInv)("PARTS"), "$###,###,##0.00")
            xTB.Cells(xRow, 4).Text = Format(xDs.Tables("INVOICE").Rows(xInv)("LABOUR"), "$###,###,##0.00")
            xTB.Cells(xRow, 5).Text = Format(xDs.Tables("INVOICE").Rows(xInv)("SUBTOT"), "$###,###,##0.00")
            xTB.Cells(xRow, 6).Text = Format(xDs.Tables("INVOICE").Rows(xInv)("GST"), "$###,###,##0.00")
            xTB.Cells(xRow, 7).Text = Format(xDs.Tables("INVOICE").Rows(xInv)("PST"), "$###,###,##0.00")
            xTB.Cells(xRow, 8).Text = Format(xDs.Tables("INVOICE").Rows(xInv)("TOTAL"), "$###,###,##0.00")
            xTB.Cells(xRow, 9).Text = Format(xDs.Tables("INVOICE").Rows(xInv)("OUTSTAND"), "$###,###,##0.00")

            ' Each amount is added to the unit totals. Indexes 7 and 8 both add OUTSTAND: index 7
            ' feeds the balance total and index 8 the running outstanding column.
            xCustUnitTot(1) = xCustUnitTot(1) + xDs.Tables("INVOICE").Rows(xInv)("PARTS")
            xCustUnitTot(2) = xCustUnitTot(2) + +xDs.Tables("INVOICE").Rows(xInv)("LABOUR")
            xCustUnitTot(3) = xCustUnitTot(3) + xDs.Tables("INVOICE").Rows(xInv)("SUBTOT")
            xCustUnitTot(4) = xCustUnitTot(4) + xDs.Tables("INVOICE").Rows(xInv)("GST")
            xCustUnitTot(5) = xCustUnitTot(5) + xDs.Tables("INVOICE").Rows(xInv)("PST")
            xCustUnitTot(6) = xCustUnitTot(6) + xDs.Tables("INVOICE").Rows(xInv)("TOTAL")
            xCustUnitTot(7) = xCustUnitTot(7) + xDs.Tables("INVOICE").Rows(xInv)("OUTSTAND")
            xCustUnitTot(8) = xCustUnitTot(8) + xDs.Tables("INVOICE").Rows(xInv)("OUTSTAND")
            xtot = 1
            Do
                ' Every unit total is rounded to 2 decimals after each row, so the sums stay at
                ' cents and do not drift across many rows.
                xCustUnitTot(xtot) = Math.Round(xCustUnitTot(xtot), 2)
                xtot = xtot + 1
            Loop While xtot <= 8

            ' Column 10 shows the running outstanding total within the current unit. For example,
            ' outstanding amounts of 100.00 and 50.25 show as $100.00 and then $150.25.
            xTB.Cells(xRow, 10).Text = Format(xCustUnitTot(8), "$###,###,##0.00")
            xTB.Rows(xRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Regular)
            xRow = xRow + 1

            xStartedOK = True

        Next

        If xStartedOK Then
            ' calculate last row current total
            xTB.Cells(xRow, 0).SpanCols = 3
            ' After the last row, close the open unit and the open customer in the same way as at
            ' a break. No rows means none of this is printed.
            xTB.Rows(xRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
            xTB.Cells(xRow, 0).Text = " CUSTOMER UNIT TOTALS:"
            xTB.Cells(xRow, 3).Text = Format(xCustUnitTot(1), "$###,###,##0.00")
            xTB.Cells(xRow, 4).Text = Format(xCustUnitTot(2), "$###,###,##0.00")
            xTB.Cells(xRow, 5).Text = Format(xCustUnitTot(3), "$###,###,##0.00")
            xTB.Cells(xRow, 6).Text = Format(xCustUnitTot(4), "$###,###,##0.00")
            xTB.Cells(xRow, 7).Text = Format(xCustUnitTot(5), "$###,###,##0.00")
            xTB.Cells(xRow, 8).Text = Format(xCustUnitTot(6), "$###,###,##0.00")
            xTB.Cells(xRow, 9).Text = Format(xCustUnitTot(7), "$###,###,##0.00")
            xTB.Cells(xRow, 10).Text = Format(xCustUnitTot(8), "$###,###,##0.00")
            xRow = xRow + 1

            xtot = 1
            Do
                xBalCusTot(xtot) = xBalCusTot(xtot) + xCustUnitTot(xtot)
                xBalCusTot(xtot) = Math.Round(xBalCusTot(xtot), 2)
                xtot = xtot + 1
            Loop While xtot <= 8

            ' print final cust totals
            xTB.Cells(xRow, 0).SpanCols = 3
            xTB.Rows(xRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
            xTB.Cells(xRow, 0).Text = " CUSTOMER TOTALS:"
            xTB.Cells(xRow, 3).Text = Format(xBalCusTot(1), "$###,###,##0.00")
            xTB.Cells(xRow, 4).Text = Format(xBalCusTot(2), "$###,###,##0.00")
            xTB.Cells(xRow, 5).Text = Format(xBalCusTot(3), "$###,###,##0.00")
            xTB.Cells(xRow, 6).Text = Format(xBalCusTot(4), "$###,###,##0.00")
            xTB.Cells(xRow, 7).Text = Format(xBalCusTot(5), "$###,###,##0.00")
            xTB.Cells(xRow, 8).Text = Format(xBalCusTot(6), "$###,###,##0.00")
            xTB.Cells(xRow, 9).Text = Format(xBalCusTot(7), "$###,###,##0.00")
            xTB.Cells(xRow, 10).Text = Format(xBalCusTot(8), "$###,###,##0.00")
            xRow = xRow + 1

            ' add last cust totals to grand totals
            For xtot = 1 To 8
                ' Adds the last customer into the grand totals; no later customer break exists to
                ' do it.
                xGrandTot(xtot) = Math.Round(xGrandTot(xtot) + xBalCusTot(xtot), 2)
            Next
        End If

        ' fill blank line - as customer range  requested
        If xCustomer.ToString.Trim.Length = 0 Then
            ' Grand totals are printed only for an all-customers run, after a blank spacer row.
            ' With a single customer they would repeat that customer's totals.
            xTB.Cells(xRow, 0).SpanCols = 11
            xTB.Cells(xRow, 0).Text = "  "
            xRow = xRow + 1
            ' xRow was advanced past the spacer, so the grand totals take the next row; nothing is
            ' written after them.
            xTB.Rows(xRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
            xTB.Cells(xRow, 0).SpanCols = 3
            xTB.Cells(xRow, 0).Text = " GRAND TOTALS:"
            xTB.Cells(xRow, 3).Text = Format(xGrandTot(1), "$###,###,##0.00")
            xTB.Cells(xRow, 4).Text = Format(xGrandTot(2), "$###,###,##0.00")
            xTB.Cells(xRow, 5).Text = Format(xGrandTot(3), "$###,###,##0.00")
            xTB.Cells(xRow, 6).Text = Format(xGrandTot(4), "$###,###,##0.00")
            xTB.Cells(xRow, 7).Text = Format(xGrandTot(5), "$###,###,##0.00")
            xTB.Cells(xRow, 8).Text = Format(xGrandTot(6), "$###,###,##0.00")
            xTB.Cells(xRow, 9).Text = Format(xGrandTot(7), "$###,###,##0.00")
            xTB.Cells(xRow, 10).Text = Format(xGrandTot(8), "$###,###,##0.00")
        End If

        ' Table-wide font, padding, border and 1pt grid lines are set after all rows exist.
        xTB.CellStyle.FontSize = 9
        xTB.CellStyle.Padding.All = CType("1mm", C1.C1Preview.Unit)
        xTB.Style.Borders.All = New LineDef(CType("1pt", C1.C1Preview.Unit), Color.Black)
        xTB.Style.GridLines.All = New LineDef(CType("1pt", C1.C1Preview.Unit), Color.Black)
        xTB.Style.GridLines.Horz = New LineDef(CType("1pt", C1.C1Preview.Unit), Color.Black)
        xTB.Style.GridLines.Vert = New LineDef(CType("1pt", C1.C1Preview.Unit), Color.Black)

        ' Adds the finished table to the document body. The caller must call Pdoc.Generate before
        ' showing it, and clear Pdoc afterwards.
        Pdoc.Body.Children.Add(xTB)

        ' dispose of data
        xDs.Dispose()

        ' Hide the progress label once the table is built.
        LblMsg.Visible = False

        GC.Collect()

    End Sub

End Class
