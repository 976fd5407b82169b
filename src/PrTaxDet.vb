' Collects an invoice date range, an optional customer code and a bad-debt option, then builds a
' landscape sales tax report of closed, non-void invoices into the form's Pdoc document. Preview
' and Print both run the same sequence: ValidateRepDataInput, BtnSet(False) to lock the inputs,
' PrintTaxDet to fill Pdoc, Pdoc.Generate, hand the document to PreviewNew, then Pdoc.Clear so the
' next run starts from an empty body. PrintTaxDet groups invoices by customer, writing a heading,
' one row per invoice and a totals row for each customer, followed by grand totals. The customer
' box can open a lookup on F5 or double-click, and its Validating handler checks the code against
' the CUSTOMER table. With Option Compare Text, string comparisons made with = and <> ignore case.
Option Compare Text

Imports C1.C1Report
Imports C1.C1Preview
Imports C1.Win.C1Input
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO

Public Class PrTaxDet

    Private Sub LookCustomer()
        ' iStrData is blanked before the dialog opens, so an OK result that leaves it unset puts a
        ' blank into the box rather than a code from an earlier lookup.
        iStrData = " " 'variable declared as String in Public module
        ' The lookup opens with whatever code is already typed, and the box is only overwritten
        ' when the dialog returns OK.
        Dim LookTax As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        If LookTax.ShowDialog() = DialogResult.OK Then
            TxtCust_Code.Text = iStrData.ToString
        End If
        LookTax.Dispose()
    End Sub

    ''' <summary>
    ''' Sets the starting values each time the form opens: customer box empty and dates covering
    ''' today plus the 30 days before it.
    ''' </summary>
    Private Sub PrTaxDet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Invoice Sales Tax Detail List")
        ToolTip.SetToolTip(BtnPrint, "Print Invoice Sales Tax Detail List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Invoice Sales Tax Detail List")
        ToolTip.SetToolTip(C1DFromDate, "Print From Invoice Date")
        ToolTip.SetToolTip(ChkBadDebt, "Include Invoices Marked as Bad Debt")
        ToolTip.SetToolTip(C1DToDate, "Print To Invoice Date")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")

        TxtCust_Code.Clear()
        ' Both defaults use Now.Date, so the time part is midnight and the default range covers 31
        ' calendar days inclusive.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = System.Windows.Forms.Cursors.Default   'Default cursor

    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so the user can move field to field. The form only sees keys pressed in
    ''' child controls when KeyPreview is enabled.
    ''' </summary>
    Private Sub PrTaxDet_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            ' Suppressing the key stops the control that had focus from also acting on Enter, for
            ' example with a beep or a default button.
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrTaxDet_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Pdoc is disposed here, so the form cannot generate another report after it starts
        ' closing.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Returns True only when both dates are present and From is not after To. The checks run in
    ''' order and stop at the first failure, so the user sees at most one message per attempt.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean

        ' lError holds True while the input is still valid, and each failed check sets it to
        ' False.
        Dim lError As Boolean = True

        If C1DToDate.ValueIsDbNull = True Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            lError = False
        End If

        If lError = True Then
            If C1DFromDate.ValueIsDbNull = True Then
                MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
                lError = False
            End If
        End If

        If lError = True Then
            Dim lFromDate As Date
            Dim lToDate As Date
            lFromDate = C1DFromDate.Value
            lToDate = C1DToDate.Value
            ' Only the .Date parts are compared, so a From and To on the same day pass even when
            ' the From control carries a later time of day.
            If lFromDate.Date > lToDate.Date Then
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                lError = False
            End If
        End If

        ValidateRepDataInput = lError

    End Function

    ''' <summary>
    ''' Enables or disables the buttons and input controls together, so the inputs cannot be changed
    ''' and a second run cannot start while a report is being built.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog, and the caller
        ' receives OK.
        DialogResult = System.Windows.Forms.DialogResult.OK      'Exit Invoice Sales Tax Detail List Report
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        ' Nothing is built unless validation passes, so PrintTaxDet can assume both dates are
        ' present and in order.
        If ValidateRepDataInput() = True Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            PrintTaxDet()
            ' Generate has to run after PrintTaxDet has added the body table and before the
            ' preview receives the document.
            Pdoc.Generate()
            Dim nPreview As PreviewNew = New PreviewNew(Pdoc, "Print Invoice Sales Tax Detail List", False)
            nPreview.ShowDialog(Me)
            nPreview.Dispose()
            ' Clearing Pdoc after the preview closes removes this run's table, so the next click
            ' adds its table to an empty body and does not stack a second report.
            Pdoc.Clear()
            GC.Collect()
            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() = True Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            PrintTaxDet()
            Pdoc.Generate()
            ' Follows the same build sequence as Preview but passes True to PreviewNew and shows
            ' it modelessly, then clears the document straight away.
            Dim nPreview As PreviewNew = New PreviewNew(Pdoc, "Print Invoice Sales Tax Detail List", True)
            nPreview.Show(Me)
            nPreview.Dispose()
            Pdoc.Clear()
            GC.Collect()
            Me.Focus()
            Cursor.Current = Cursors.Default
            BtnSet(True)
        End If
    End Sub

    Private Sub TxtCust_Code_DoubleClick(sender As Object, e As EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    ''' <summary>
    ''' An empty code is accepted and means all customers in the report. A non-empty code is
    ''' upper-cased, trimmed and passed through FillInSpace with width 20 before the CUSTOMER
    ''' lookup. An unknown code clears the box and cancels, which keeps focus in the box.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim lCust_ID As String = TxtCust_Code.Text.ToString.ToUpper.Trim
        ' The name label is cleared before every check, so a stale name never stays beside a
        ' changed or empty code.
        LblCustName.ResetText()     'Static Label - To display Customer Name
        If lCust_ID.ToString.Trim.Length > 0 Then
            lCust_ID = FillInSpace(lCust_ID.ToString, 20)
            Dim lName As String = ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", lCust_ID.ToString, "COMPANY", "").ToString.Trim
            If lName.ToString.Trim.Length > 0 Then
                LblCustName.Text = lName.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                e.Cancel = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills Pdoc with a repeating page header table and one invoice table. It queries the INVOICE
    ''' rows that match the filters, sorted by customer, then runs a control break on CUST_ID to
    ''' write customer headings, invoice rows and totals. The caller must Generate the document
    ''' afterwards and Clear it before the next run.
    ''' </summary>
    Private Sub PrintTaxDet()
        Dim lRow As Integer                         'row cursor
        Dim lNameCid As String                      'Customer Name String
        Dim lCust_Key As String                     'Customer Key String
        Dim lCust_ID As String                      'Customer  ID String
        ' Both arrays have slots 0 to 8, and only 1 to 8 are used: 1 SUBTOT, 2 GST, 3 PST, 4 to 7
        ' OTHERTAX1 to OTHERTAX4, 8 TOTAL. Each slot prints in table column index+1.
        Dim lCustTot(8) As Double                   'ARRAY Customer Total Values
        Dim lGrandTot(8) As Double                  'ARRAY Grand Total Values 

        Dim lDateF As Date                              'Invoice Date Range Variables
        Dim lDateT As Date                              'Invoice Date Range Variables
        Dim nCount As Integer = 0                       'Count number of Invoice Total not zero (0)

        lCust_ID = TxtCust_Code.Text.ToString.Trim
        ' Only a code of 1 to 19 characters goes through FillInSpace. An empty code skips the
        ' customer filter, and a code of 20 or more characters is used as typed.
        If lCust_ID.ToString.Length > 0 AndAlso lCust_ID.ToString.Length < 20 Then
            lCust_ID = FillInSpace(lCust_ID.ToString, 20)
        End If

        Dim iCol As Long

        ' rtHeader becomes the page header and repeats on every page. rtInv carries all report
        ' data and is added to the body at the end.
        Dim rtHeader As New C1.C1Preview.RenderTable(Pdoc)
        Dim rtInv As New C1.C1Preview.RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.PageLayout.PageHeader = rtHeader ' add page header
        rtHeader.Cols(0).SizingMode = TableSizingModeEnum.Proportional
        rtHeader.Cols(1).SizingMode = TableSizingModeEnum.Proportional
        rtHeader.Cols(2).SizingMode = TableSizingModeEnum.Proportional

        rtHeader.Style.Spacing.Bottom = "2mm" ' add spacing below page header

        rtHeader.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left       'Allign text header
        rtHeader.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center     'Allign text header
        rtHeader.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right      'Allign text header

        ' Row 0 spans all three header columns, so the client name is centred across the page. Row
        ' 1 uses the left, centre and right column alignments.
        rtHeader.Cells(0, 0).SpanCols = 3
        rtHeader.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rtHeader.Cells(0, 0).Text = iClientName.ToString.Trim
        rtHeader.Cells(0, 0).Style.FontSize = 12
        rtHeader.Cells(0, 0).Style.FontBold = True
        rtHeader.Cells(0, 0).Style.FontUnderline = True

        rtHeader.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        rtHeader.Cells(1, 0).Style.FontSize = 10
        rtHeader.Cells(1, 0).Style.FontBold = True

        rtHeader.Cells(1, 1).Text = "INVOICE SALES TAX DETAIL LIST"
        rtHeader.Cells(1, 1).Style.FontSize = 10
        rtHeader.Cells(1, 1).Style.FontBold = True

        ' C1Preview replaces [PageNo] and [PageCount] with actual numbers when the document is
        ' generated.
        rtHeader.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rtHeader.Cells(1, 2).Style.FontSize = 10
        rtHeader.Cells(1, 2).Style.FontBold = True

        rtHeader.Cells(2, 0).SpanCols = 3
        rtHeader.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rtHeader.Cells(2, 0).Text = "From Invoice Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        rtHeader.Cells(2, 0).Style.FontSize = 10
        rtHeader.Cells(2, 0).Style.FontBold = True

        ' Marks row 0 of rtInv as a header row that repeats at the top of each page when the table
        ' breaks across pages.
        rtInv.RowGroups(0, 1).PageHeader = True

        rtInv.Cells(0, 0).Text = "INV. DATE"
        rtInv.Cells(0, 1).Text = "INVOICE"
        rtInv.Cells(0, 2).Text = "TAXABLE TOTAL"
        ' The GST heading comes from GetTaxText using the To date text. The other tax headings
        ' come from shared text variables, so the columns stay aligned with the GST, PST and
        ' OTHERTAX fields.
        rtInv.Cells(0, 3).Text = GetTaxText("GST", C1DToDate.Text).ToString.Trim
        rtInv.Cells(0, 4).Text = iPstText.ToString.Trim
        rtInv.Cells(0, 5).Text = iOtherTax1Text.ToString.Trim
        rtInv.Cells(0, 6).Text = iOtherTax2Text.ToString.Trim
        rtInv.Cells(0, 7).Text = iOtherTax3Text.ToString.Trim
        rtInv.Cells(0, 8).Text = iOtherTax4Text.ToString.Trim
        rtInv.Cells(0, 9).Text = "INVOICE TOTAL"

        rtInv.Cols(0).Width = 0.8
        rtInv.Cols(1).Width = 0.8
        rtInv.Cols(2).Width = 1.0
        rtInv.Cols(3).Width = 1.0
        rtInv.Cols(4).Width = 1.0
        rtInv.Cols(5).Width = 1.0
        rtInv.Cols(6).Width = 1.0
        rtInv.Cols(7).Width = 1.0
        rtInv.Cols(8).Width = 1.0
        rtInv.Cols(9).Width = 1.0
        rtInv.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        rtInv.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        rtInv.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rtInv.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        rtInv.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right      'Allign text header
        rtInv.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right      'Allign text header
        rtInv.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right      'Allign text header
        rtInv.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right      'Allign text header
        rtInv.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right      'Allign text header
        rtInv.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right      'Allign text header
        rtInv.Cols(8).Style.TextAlignHorz = AlignHorzEnum.Right      'Allign text header
        rtInv.Cols(9).Style.TextAlignHorz = AlignHorzEnum.Right      'Allign text header

        ' Row 0 holds the column titles, so content starts at row 1. lRow always points at the
        ' next free row.
        lRow = 1                                                                'Count Rows
        ' lDateError stays True until the first invoice is read. This stops the first change of
        ' customer from writing a totals block for a customer that does not exist.
        Dim lDateError As Boolean = True                                        'Validate Date Range
        Dim lFound As Boolean = False                                           'Record Found

        'Initialize Variables
        For iCol = 1 To 8
            lGrandTot(iCol) = 0.0
        Next

        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..." : LblMsg.Refresh()

        lDateT = C1DToDate.Value                                    'Convert Invoice Date Range Value to use in Sql Statement
        lDateF = C1DFromDate.Value                                  'Convert Invoice Date Range Value to use in Sql Statement

        Dim lDs As New DataSet

        'Create SQL Statement  
        Dim lSortFld As String = "CUST_ID, INVOICE, INVDATE, INVSTAT, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, SUBTOT, TOTAL, BADDEBT, INVSTAT, VOID"
        ' Both bounds are inclusive because of >= and <=. The From and To dates go through
        ' different helpers, RetDBFromDateFormatTime and RetDBDateFormatTime.
        Dim lSSql As String = "SELECT " & lSortFld.ToString & " FROM INVOICE WHERE " & "(INVDATE >= '" & RetDBFromDateFormatTime(lDateF.Date) & "' AND INVDATE <= '" & RetDBDateFormatTime(lDateT.Date) & "')"
        If lCust_ID.ToString.Trim.Length > 0 Then
            lSSql = lSSql.ToString & " AND CUST_ID = " & PrepareStr(lCust_ID.ToString)
        End If
        ' Only CLOSED, non-void invoices are included. Bad-debt invoices are excluded unless
        ' ChkBadDebt is checked.
        lSSql = lSSql.ToString & " AND INVSTAT = 'CLOSED' AND VOID = False"

        If ChkBadDebt.Checked = False Then
            lSSql = lSSql.ToString & " AND BADDEBT = False"
        End If

        ' Sorting by CUST_ID is required by the control break below. Without it, one customer's
        ' invoices could be split into several groups, each with its own totals.
        lSSql = lSSql.ToString & " ORDER BY CUST_ID, INVOICE"     'Create SQL Statement         
        Try
            Dim ODa As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(lSSql.ToString, TConn)}
            ODa.Fill(lDs, "INVOICE")
            ODa.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            ' If the query fails, an empty INVOICE table is added so the loop runs zero times and
            ' the report still prints with $0.00 grand totals.
            If Not lDs.Tables.Contains("INVOICE") Then lDs.Tables.Add("INVOICE")
        End Try

        lCust_Key = ""
        For nCtr = 0 To lDs.Tables("INVOICE").Rows.Count - 1
            If lCust_Key.ToString.Trim.ToUpper <> lDs.Tables("INVOICE").Rows(nCtr)("CUST_ID").ToString.Trim Then
                ' Closes the previous customer with a blank spanning row, a totals row and a grey
                ' separator row. For example, if that customer's invoices filled rows 2 to 4, then
                ' lRow is 5: blank row 5, totals row 6, grey row 7, and the new heading goes in
                ' row 8.
                If lDateError = False Then
                    rtInv.Cells(lRow, 0).SpanCols = 10                          'SpanCols across table
                    lRow = lRow + 1
                    rtInv.Cells(lRow, 0).SpanCols = 2                           'SpanCols across table
                    rtInv.Rows(lRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
                    rtInv.Cells(lRow, 0).Text = " CUSTOMER TOTALS:"
                    ' The format puts in thousands separators and two decimals. For example,
                    ' 1234.5 prints as $1,234.50.
                    rtInv.Cells(lRow, 2).Text = Format(lCustTot(1), "$###,###,##0.00")
                    rtInv.Cells(lRow, 3).Text = Format(lCustTot(2), "$###,###,##0.00")
                    rtInv.Cells(lRow, 4).Text = Format(lCustTot(3), "$###,###,##0.00")
                    rtInv.Cells(lRow, 5).Text = Format(lCustTot(4), "$###,###,##0.00")
                    rtInv.Cells(lRow, 6).Text = Format(lCustTot(5), "$###,###,##0.00")
                    rtInv.Cells(lRow, 7).Text = Format(lCustTot(6), "$###,###,##0.00")
                    rtInv.Cells(lRow, 8).Text = Format(lCustTot(7), "$###,###,##0.00")
                    rtInv.Cells(lRow, 9).Text = Format(lCustTot(8), "$###,###,##0.00")

                    lRow = lRow + 1
                    rtInv.Rows(lRow).Style.BackColor = Color.FromArgb(225, 225, 225)
                    lRow = lRow + 1
                End If
                lCust_Key = lDs.Tables("INVOICE").Rows(nCtr)("CUST_ID").ToString.Trim
                LblMsg.Text = "Processing Customer: " & lCust_Key.ToString.Trim : LblMsg.Refresh()
                rtInv.Cells(lRow, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                rtInv.Rows(lRow).Style.BackColor = Color.FromArgb(225, 225, 225)

                rtInv.Cells(lRow, 0).SpanCols = 10                          'SpanCols across table
                ' The key is padded before it is used to look up the name, to match the form of
                ' CUST_ID used in the CUSTOMER table lookups elsewhere in this form.
                lCust_Key = FillInSpace(lCust_Key.ToString, 20)
                ' The heading shows the company name, two spaces, then the trimmed code, spanning
                ' all 10 columns of the grey row.
                lNameCid = ReturnNameOrDecription("CUSTOMER", "CUST_ID", lCust_Key.ToString, "COMPANY", "").ToString.Trim & "  " & lCust_Key.ToString.Trim
                rtInv.Cells(lRow, 0).Text = lNameCid.ToString
                lRow = lRow + 1
                'Initialze Variables
                For iCol = 1 To 8
                    lGrandTot(iCol) = lGrandTot(iCol) + lCustTot(iCol)   'SUM Variable for Grand Total
                    lGrandTot(iCol) = Math.Round(lGrandTot(iCol), 2)
                Next
                For iCol = 1 To 8
                    lCustTot(iCol) = 0.0
                Next
            End If

            lDateError = False      'Found Records

            'Get Invoice  Record Data
            If IsDBNull(lDs.Tables("INVOICE").Rows(nCtr)("INVDATE")) = False Then
                rtInv.Cells(lRow, 0).Text = Format(lDs.Tables("INVOICE").Rows(nCtr)("INVDATE"), "MMM dd, yyyy")
            End If

            rtInv.Cells(lRow, 1).Text = CStr(lDs.Tables("INVOICE").Rows(nCtr)("INVOICE"))
            rtInv.Cells(lRow, 2).Text = Format(lDs.Tables("INVOICE").Rows(nCtr)("SUBTOT"), "$###,###,##0.00")
            rtInv.Cells(lRow, 3).Text = Format(lDs.Tables("INVOICE").Rows(nCtr)("GST"), "$###,###,##0.00")
            rtInv.Cells(lRow, 4).Text = Format(lDs.Tables("INVOICE").Rows(nCtr)("PST"), "$###,###,##0.00")
            rtInv.Cells(lRow, 5).Text = Format(lDs.Tables("INVOICE").Rows(nCtr)("OTHERTAX1"), "$###,###,##0.00")
            rtInv.Cells(lRow, 6).Text = Format(lDs.Tables("INVOICE").Rows(nCtr)("OTHERTAX2"), "$###,###,##0.00")
            rtInv.Cells(lRow, 7).Text = Format(lDs.Tables("INVOICE").Rows(nCtr)("OTHERTAX3"), "$###,###,##0.00")
            rtInv.Cells(lRow, 8).Text = Format(lDs.Tables("INVOICE").Rows(nCtr)("OTHERTAX4"), "$###,###,##0.00")
            rtInv.Cells(lRow, 9).Text = Format(lDs.Tables("INVOICE").Rows(nCtr)("TOTAL"), "$###,###,##0.00")
            rtInv.Rows(lRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Regular)

            lCustTot(1) += lDs.Tables("INVOICE").Rows(nCtr)("SUBTOT")      'SUM Variable for Customer Total
            lCustTot(2) += lDs.Tables("INVOICE").Rows(nCtr)("GST")         'SUM Variable for Customer Total
            lCustTot(3) += lDs.Tables("INVOICE").Rows(nCtr)("PST")         'SUM Variable for Customer Total
            lCustTot(4) += lDs.Tables("INVOICE").Rows(nCtr)("OTHERTAX1")   'SUM Variable for Customer Total
            lCustTot(5) += lDs.Tables("INVOICE").Rows(nCtr)("OTHERTAX2")   'SUM Variable for Customer Total
            lCustTot(6) += lDs.Tables("INVOICE").Rows(nCtr)("OTHERTAX3")   'SUM Variable for Customer Total
            lCustTot(7) += lDs.Tables("INVOICE").Rows(nCtr)("OTHERTAX4")   'SUM Variable for Customer Total
            lCustTot(8) += lDs.Tables("INVOICE").Rows(nCtr)("TOTAL")       'SUM Variable for Customer Total

            ' Rounding after each invoice keeps running totals at whole cents and stops binary
            ' drift from building up. For example, 0.1 + 0.2 becomes 0.30 instead of
            ' 0.30000000000000004.
            For iCol = 1 To 8
                lCustTot(iCol) = Math.Round(lCustTot(iCol), 2)
            Next

            If Not lDs.Tables("INVOICE").Rows(nCtr)("TOTAL") = 0 Then
                nCount = nCount + 1
            End If

            lRow = lRow + 1
            lFound = True
        Next nCtr

        ' Writes the final customer's blank and totals rows with the same layout as the break
        ' above but without the grey separator. It then adds that customer into the grand totals,
        ' because no later break will do it.
        If lFound = True Then
            rtInv.Cells(lRow, 0).SpanCols = 10                          'SpanCols across table
            lRow = lRow + 1
            rtInv.Cells(lRow, 0).SpanCols = 2                           'SpanCols across table
            rtInv.Rows(lRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
            rtInv.Cells(lRow, 0).Text = " CUSTOMER TOTALS:"
            rtInv.Cells(lRow, 2).Text = Format(lCustTot(1), "$###,###,##0.00")
            rtInv.Cells(lRow, 3).Text = Format(lCustTot(2), "$###,###,##0.00")
            rtInv.Cells(lRow, 4).Text = Format(lCustTot(3), "$###,###,##0.00")
            rtInv.Cells(lRow, 5).Text = Format(lCustTot(4), "$###,###,##0.00")
            rtInv.Cells(lRow, 6).Text = Format(lCustTot(5), "$###,###,##0.00")
            rtInv.Cells(lRow, 7).Text = Format(lCustTot(6), "$###,###,##0.00")
            rtInv.Cells(lRow, 8).Text = Format(lCustTot(7), "$###,###,##0.00")
            rtInv.Cells(lRow, 9).Text = Format(lCustTot(8), "$###,###,##0.00")
            lRow = lRow + 1

            For iCol = 1 To 8
                lGrandTot(iCol) = lGrandTot(iCol) + lCustTot(iCol)  'SUM Variable for Grand Total
                lGrandTot(iCol) = Math.Round(lGrandTot(iCol), 2)
            Next

        End If

        ' With no invoices, lRow is still 1, so the blank row is row 1 and the $0.00 grand totals
        ' sit directly under the column titles in row 2.
        rtInv.Cells(lRow, 0).SpanCols = 10                          'SpanCols across table
        rtInv.Cells(lRow, 0).Text = "  "
        lRow = lRow + 1
        rtInv.Rows(lRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        rtInv.Cells(lRow, 0).SpanCols = 2                           'SpanCols across table
        rtInv.Cells(lRow, 0).Text = " GRAND TOTALS:"
        rtInv.Cells(lRow, 2).Text = Format(lGrandTot(1), "$###,###,##0.00")
        rtInv.Cells(lRow, 3).Text = Format(lGrandTot(2), "$###,###,##0.00")
        rtInv.Cells(lRow, 4).Text = Format(lGrandTot(3), "$###,###,##0.00")
        rtInv.Cells(lRow, 5).Text = Format(lGrandTot(4), "$###,###,##0.00")
        rtInv.Cells(lRow, 6).Text = Format(lGrandTot(5), "$###,###,##0.00")
        rtInv.Cells(lRow, 7).Text = Format(lGrandTot(6), "$###,###,##0.00")
        rtInv.Cells(lRow, 8).Text = Format(lGrandTot(7), "$###,###,##0.00")
        rtInv.Cells(lRow, 9).Text = Format(lGrandTot(8), "$###,###,##0.00")

        'End of Report Line
        lRow = lRow + 1
        ' A trailing row of spaces gives the table a last bordered line below the grand totals.
        rtInv.Cells(lRow, 0).Text = "  "
        rtInv.Cells(lRow, 2).Text = "  "

        rtInv.CellStyle.FontSize = 9
        rtInv.CellStyle.Padding.All = "1mm"
        ' Borders and grid lines are set once on the whole table after all cells are filled, so
        ' every invoice, heading and totals row gets the same 1pt black lines.
        rtInv.Style.Borders.All = New LineDef("1pt", Color.Black)      'Print fill borders around report
        rtInv.Style.GridLines.All = New LineDef("1pt", Color.Black)
        rtInv.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        rtInv.Style.GridLines.Vert = New LineDef("1pt", Color.Black)

        ' This is the only body content added, and Pdoc is cleared after each run, so each
        ' generated document holds exactly one report table.
        Pdoc.Body.Children.Add(rtInv)

        ' The dataset is released and the progress label hidden only after the table is built,
        ' since each row read its values from lDs.
        lDs.Dispose()
        LblMsg.Visible = False
        GC.Collect()

    End Sub

End Class
