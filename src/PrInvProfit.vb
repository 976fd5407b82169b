' Builds an invoice cost and profit report for a date range, optionally for one customer, and
' shows it in a preview window or sends it on for printing. Preview and Print each validate the
' dates, lock the controls with BtnSet, have PrintCostProfitList fill the shared Pdoc document,
' generate it, hand it to PreviewNew and then clear Pdoc for the next run. PrintCostProfitList
' reads the matching invoices from INVOICE and calls GetPartsCost, GetLabourCost and GetSubletCost
' for each one. It writes one row per invoice, a totals row per customer and a grand totals row.
' RetPerProfit turns each difference into a fraction of its sales figure for the percent columns,
' and the customer box is checked against the CUSTOMER table or filled from a lookup dialog
' through SysVar.iStrData.
Option Compare Text
Option Explicit On
''' <summary>
''' Pdoc and TConn are shared by every report step. Pdoc keeps whatever was added to it until Clear
''' is called, so each build is followed by Generate and then Clear before the next build starts.
''' </summary>
Public Class PrInvProfit

    ''' <summary>
    ''' Opens the customer lookup dialog with the current text and the CUSTID mode. The dialog
    ''' returns its choice through the shared SysVar.iStrData rather than through a property.
    ''' </summary>
    Private Sub LookCustomer()
        ' Resets the shared value before the dialog opens, so the box only receives what this
        ' lookup leaves there.
        SysVar.iStrData = " "
        Dim NewLook As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        ' The text box is overwritten only when the dialog ends with OK. A cancelled lookup leaves
        ' the typed code unchanged.
        If NewLook.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        ' The dialog is disposed here because ShowDialog does not dispose it when it closes.
        NewLook.Dispose()
    End Sub

    Private Sub PrInvProfit_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the report document when the form closes. Nothing else in this file disposes
        ' Pdoc.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrInvProfit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Turns Enter into Tab so the user can move through the fields with Enter. Suppressing the
        ' key stops the Enter itself from reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets tooltips and the default selection. The customer box starts empty, which means all
    ''' customers, and the date range runs from thirty days before today through today.
    ''' </summary>
    Private Sub PrInvProfit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Invoice Cost/Profit List")
        ToolTip.SetToolTip(BtnPrint, "Print Invoice Cost/Profit List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Invoice Cost/Profit List")

        ToolTip.SetToolTip(C1DFromDate, "Print From Invoice Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Invoice Date")
        ToolTip.SetToolTip(ChkBadDebt, "Include Invoices Marked as Bad Debt")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")

        TxtCust_Code.Clear()
        ' Upper-casing the typed code makes it match the upper-cased value that the Validating
        ' handler looks up.
        TxtCust_Code.CharacterCasing = CharacterCasing.Upper
        ' Now.Date drops the time part, so both ends of the default range are whole days.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns False on the first failed check and shows only that check's message. The checks run
    ''' in order: empty To date, empty From date, then From date later than To date.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim lValidate As Boolean = True

        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            lValidate = False
        End If

        ' Each later check runs only while lValidate is still True. This stops reading Value from
        ' a date picker that holds DBNull.
        If lValidate Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
                lValidate = False
            End If
        End If

        If lValidate Then
            Dim dFromDate, dToDate As Date
            dFromDate = C1DFromDate.Value
            dToDate = C1DToDate.Value
            ' Only the date parts are compared, so a From date equal to the To date is accepted as
            ' a one-day range.
            If dFromDate.Date > dToDate.Date Then
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                lValidate = False
            End If
        End If

        Return lValidate
    End Function


    ''' <summary>
    ''' Disables or re-enables the buttons, the date pickers and the customer box together. The
    ''' report routines call it with False before building and with True afterwards, so a second run
    ''' cannot start while one is in progress.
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
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        ' Nothing is built when validation fails. The message boxes in ValidateRepDataInput are
        ' the only feedback in that case.
        If ValidateRepDataInput() Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            BtnSet(False)

            PrintCostProfitList()

            ' Generate has to run after PrintCostProfitList has added its table and before the
            ' preview receives Pdoc.
            Pdoc.Generate()
            Dim PreviewWindow As New PreviewNew(Pdoc, "Invoice Cost/Profit List", False)
            PreviewWindow.ShowDialog(Me)
            PreviewWindow.Dispose()
            ' Clear empties Pdoc after the modal preview closes. Without it, the next build would
            ' add a second table to the same document body.
            Pdoc.Clear()
            GC.Collect()
            BtnSet(True)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub BbtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Follows the same sequence as Preview, except that it passes True to PreviewNew and shows
        ' the window without waiting for it to close.
        If ValidateRepDataInput() Then
            BtnSet(False)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            PrintCostProfitList()

            Pdoc.Generate()
            Dim PreviewWindow As New PreviewNew(Pdoc, "Invoice Cost/Profit List", True)
            PreviewWindow.Show(Me)
            PreviewWindow.Dispose()
            Pdoc.Clear()
            GC.Collect()

            ' Gives focus back to this form after the non-modal window is shown.
            Me.Focus()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            BtnSet(True)
        End If
    End Sub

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
    ''' Checks a typed customer code against the CUSTOMER table and shows the company name in
    ''' LblCustName. The label is cleared first, so it only shows a name for a code that was found.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim cData As String
        cData = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()

        ' A blank code passes without a lookup, and the report then covers every customer.
        If cData.ToString.Trim.Length > 0 Then
            ' The code goes through FillInSpace with width 20 before the lookup. The report query
            ' and the customer headings use the same form.
            cData = FillInSpace(cData.ToString, 20)
            Dim testData As String = ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", cData.ToString, "COMPANY", "").ToString.Trim

            If testData.ToString.Trim.Length > 0 Then
                LblCustName.Text = testData.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                ' For an unknown code, the box is cleared and Cancel keeps focus in it. The user
                ' must then either enter a valid code or leave it blank.
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the report table in Pdoc. It sets up the page header B and column layout, queries the
    ''' invoices, and writes one row per invoice. A totals row is added whenever CUST_ID changes and
    ''' after the last invoice, followed by a grand totals row. It relies on the caller to call
    ''' Generate afterwards and Clear after that.
    ''' </summary>
    Private Sub PrintCostProfitList()
        Dim nRowCount As Integer
        Dim cData As String
        Dim nWorkNumeric As Double

        ' Indexes 1 to 10 are used and index 0 is not. The indexes hold parts sales, parts cost,
        ' parts diff, labour sales, labour cost, sublet cost, labour diff, invoice amount, invoice
        ' cost and total diff. nReportTotals holds the current customer's totals and
        ' nSubReportTotals holds the grand totals.
        Dim nReportTotals(10), nSubReportTotals(10) As Double
        Dim cCustomer As String
        Dim cWork As String

        ' An entered code is padded to 20 through FillInSpace, as in the Validating handler,
        ' before it is used in the CUST_ID filter.
        cData = TxtCust_Code.Text.ToString.Trim
        If cData.ToString.Length > 0 Then
            If cData.ToString.Length < 20 Then
                cData = FillInSpace(cData.ToString, 20)
            End If
        End If

        ' B becomes the page header that is repeated on every page. S is the body table that holds
        ' all header, invoice and totals rows.
        Dim B As New C1.C1Preview.RenderTable(Pdoc)
        Dim S As New C1.C1Preview.RenderTable(Pdoc)
        ' The layout is landscape with 0.3 inch margins on all sides. The fifteen body column
        ' widths set below add up to 10.5.
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.PageLayout.PageHeader = B

        B.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        B.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        B.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto

        B.Style.Spacing.Bottom = "2mm"



        B.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        B.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        B.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right


        ' Row 0 spans all three header columns and shows the client name. Row 1 shows the print
        ' date on the left, the title in the centre and the page number on the right. Row 2 spans
        ' all columns and shows the selected date range.
        B.Cells(0, 0).SpanCols = 3
        B.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        B.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim()
        B.Cells(0, 0).Style.FontSize = 12
        B.Cells(0, 0).Style.FontBold = True
        B.Cells(0, 0).Style.FontUnderline = True

        B.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        B.Cells(1, 0).Style.FontSize = 10
        B.Cells(1, 0).Style.FontBold = True

        B.Cells(1, 1).Text = "INVOICE COST/PROFIT LIST"
        B.Cells(1, 1).Style.FontSize = 10
        B.Cells(1, 1).Style.FontBold = True


        ' [PageNo] and [PageCount] are C1Preview tags that are replaced with page numbers when the
        ' document is generated.
        B.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        B.Cells(1, 2).Style.FontSize = 10
        B.Cells(1, 2).Style.FontBold = True

        B.Cells(2, 0).SpanCols = 3
        B.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        B.Cells(2, 0).Text = "From Invoice Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        B.Cells(2, 0).Style.FontSize = 10
        B.Cells(2, 0).Style.FontBold = True

        ' Marks row 0 of S as a header row that repeats at the top of each page the table breaks
        ' onto.
        S.RowGroups(0, 1).PageHeader = True

        s.Cells(0, 0).Text = "INV. DATE"
        s.Cells(0, 1).Text = "INVOICE"
        s.Cells(0, 2).Text = "PARTS SALES"
        s.Cells(0, 3).Text = "PARTS COST"
        s.Cells(0, 4).Text = "DIFF"
        s.Cells(0, 5).Text = "%"
        ' The labour headings use US or other spelling depending on RetIsItUS. The column contents
        ' are the same either way.
        s.Cells(0, 6).Text = IIf(RetIsItUS() = True, "LABOR", "LABOUR") & " SALES"
        s.Cells(0, 7).Text = IIf(RetIsItUS() = True, "LABOR", "LABOUR") & " COST"
        s.Cells(0, 8).Text = "SUBLET"
        s.Cells(0, 9).Text = "DIFF"
        s.Cells(0, 10).Text = "%"
        s.Cells(0, 11).Text = "INVOICE AMT"
        s.Cells(0, 12).Text = "INVOICE COST"
        s.Cells(0, 13).Text = "DIFF"
        s.Cells(0, 14).Text = "%"

        S.Rows(0).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 7, FontStyle.Bold)
        S.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        S.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        S.Rows(0).Style.BackColor = Drawing.Color.FromArgb(225, 225, 225)

        S.Cols(0).Width = 0.8 ' INVOICE DATE
        S.Cols(1).Width = 0.7 ' INVOICE
        S.Cols(2).Width = 0.8 ' PARTS SALES
        S.Cols(3).Width = 0.7 ' PARTS COST
        S.Cols(4).Width = 0.7 ' PARTS DIFF
        S.Cols(5).Width = 0.5 ' PARTS %
        S.Cols(6).Width = 0.8 ' LABOUR SALES
        S.Cols(7).Width = 0.7 ' LABOUR COST
        S.Cols(8).Width = 0.7 ' SUBLET COST
        S.Cols(9).Width = 0.7 ' LABOUR DIFF
        S.Cols(10).Width = 0.5 ' LABOUR %
        S.Cols(11).Width = 0.8 ' INVOICE AMT
        S.Cols(12).Width = 0.8 ' INVOICE COST
        S.Cols(13).Width = 0.8 ' ToTAL DIFF
        s.Cols(14).Width = 0.5 ' ToTAL %

        S.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        S.Cols(3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        S.Cols(4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        S.Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        S.Cols(6).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        S.Cols(7).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        S.Cols(8).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        S.Cols(9).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        S.Cols(10).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        S.Cols(11).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        S.Cols(12).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        S.Cols(13).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        S.Cols(14).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        ' Row 0 holds the column headings, so data rows start at 1. Every row that is written
        ' advances nRowCount.
        nRowCount = 1

        Dim dToDate, dFromDate As Date
        Dim nInvoice As Long
        Dim nWorkBox As Long
        Dim nPartsCost, nLabourCost, nSubletCost As Double
        Dim nWorkNumeric1 As Double
        Dim FirstTime As Boolean = True
        Dim HasData As Boolean = False

        ' Zeroes the grand totals. nReportTotals needs no reset here because a new Double array
        ' already starts at zero.
        For nWorkBox = 1 To 10
            nSubReportTotals(nWorkBox) = 0
        Next nWorkBox

        ' The label shows progress while the build runs. Refresh forces it to repaint, because the
        ' build does not return to the message loop until it finishes.
        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..."
        LblMsg.Refresh()

        dToDate = C1DToDate.Value
        dFromDate = C1DFromDate.Value

        Dim AdoDs As New DataSet
        Dim AdoFields As String
        Dim cSQLCommand As String
        AdoFields = "CUST_ID, INVOICE, INVDATE, PARTS, LABOUR, SUBTOT, VOID, BADDEBT"
        ' Selects invoices whose INVDATE falls between the From and To dates, both ends included.
        ' Different helpers, RetDBFromDateFormatTime and RetDBDateFormatTime, format the two ends.
        cSQLCommand = "SELECT " & AdoFields.ToString & " FROM INVOICE WHERE " & "(INVDATE >= '" & RetDBFromDateFormatTime(dFromDate.Date) & "' AND INVDATE <= '" & RetDBDateFormatTime(dToDate.Date) & "')"
        If cData.ToString.Trim.Length > 0 Then
            ' The CUST_ID filter is added only when a customer code was entered.
            cSQLCommand = cSQLCommand.ToString & " AND CUST_ID = " & PrepareStr(cData.ToString)
        End If
        ' Voided invoices are always left out. Bad-debt invoices are left out unless ChkBadDebt is
        ' ticked.
        cSQLCommand = cSQLCommand.ToString & " AND VOID = False"
        If Not (ChkBadDebt.Checked) Then
            cSQLCommand = cSQLCommand.ToString & " AND BADDEBT = False"
        End If
        ' Sorting by CUST_ID puts each customer's invoices next to each other. The customer break
        ' in the loop below depends on this order.
        cSQLCommand = cSQLCommand.ToString & " ORDER BY CUST_ID, INVOICE"
        Dim rRow As Integer
        Try
            Dim ADOcmd As New VistaDB.Provider.VistaDBDataAdapter
            ADOcmd.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCommand.ToString, TConn)
            ADOcmd.Fill(AdoDs, "INVOICE")
            ADOcmd.Dispose()
        Catch Myerror As Exception
            MsgBox(Myerror.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            If Not AdoDs.Tables.Contains("INVOICE") Then AdoDs.Tables.Add("INVOICE")
        End Try


        ' An empty starting customer makes the first row count as a change of customer, so the
        ' first customer heading is written.
        cCustomer = ""

        For rRow = 0 To AdoDs.Tables("INVOICE").Rows.Count - 1
            Dim iRes As Boolean
            ' Both sides are trimmed before comparing. Option Compare Text also makes this =
            ' comparison ignore case.
            iRes = CBool(cCustomer.ToString.Trim.ToUpper = AdoDs.Tables("INVOICE").Rows(rRow).Item("CUST_ID").ToString.Trim)

            If iRes = False Then
                ' The previous customer's totals row is written only after at least one invoice
                ' has been processed. This way no empty totals row comes before the first
                ' customer.
                If Not (FirstTime) Then
                    s.Cells(nRowCount, 0).SpanCols = 2
                    s.Cells(nRowCount, 0).Text = " CUSTOMER TOTALS:"
                    s.Cells(nRowCount, 2).Text = Format(nReportTotals(1), "$###,###,##0.00")
                    s.Cells(nRowCount, 3).Text = Format(nReportTotals(2), "$###,###,##0.00")
                    s.Cells(nRowCount, 4).Text = Format(nReportTotals(3), "$###,###,##0.00")
                    ' Each percentage is a difference divided by its matching sales figure, for
                    ' example parts diff over parts sales. Negative results use the parenthesised
                    ' pattern.
                    nWorkNumeric = RetPerProfit(nReportTotals(3), nReportTotals(1))
                    If nWorkNumeric < 0.0 Then
                        s.Cells(nRowCount, 5).Text = Format(nWorkNumeric, "(##,##0.00%)")
                    Else
                        s.Cells(nRowCount, 5).Text = Format(nWorkNumeric, "##,##0.00%")
                    End If
                    s.Cells(nRowCount, 6).Text = Format(nReportTotals(4), "$###,###,##0.00")
                    s.Cells(nRowCount, 7).Text = Format(nReportTotals(5), "$###,###,##0.00")
                    s.Cells(nRowCount, 8).Text = Format(nReportTotals(6), "$###,###,##0.00")
                    s.Cells(nRowCount, 9).Text = Format(nReportTotals(7), "$###,###,##0.00")
                    nWorkNumeric = RetPerProfit(nReportTotals(7), nReportTotals(4))
                    If nWorkNumeric < 0 Then
                        s.Cells(nRowCount, 10).Text = Format(nWorkNumeric, "(##,##0.00%)")
                    Else
                        s.Cells(nRowCount, 10).Text = Format(nWorkNumeric, "##,##0.00%")
                    End If
                    s.Cells(nRowCount, 11).Text = Format(nReportTotals(8), "$###,###,##0.00")
                    s.Cells(nRowCount, 12).Text = Format(nReportTotals(9), "$###,###,##0.00")
                    s.Cells(nRowCount, 13).Text = Format(nReportTotals(10), "$###,###,##0.00")
                    nWorkNumeric = RetPerProfit(nReportTotals(10), nReportTotals(8))
                    If nWorkNumeric < 0 Then
                        s.Cells(nRowCount, 14).Text = Format(nWorkNumeric, "(##,##0.00%)")
                    Else
                        s.Cells(nRowCount, 14).Text = Format(nWorkNumeric, "##,##0.00%")
                    End If
                    S.Rows(nRowCount).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 7, FontStyle.Bold)
                    nRowCount = nRowCount + 1
                End If
                ' Stores the new customer, then writes a shaded heading row that spans 11 columns
                ' and holds the company name followed by the code.
                cCustomer = AdoDs.Tables("INVOICE").Rows(rRow).Item("CUST_ID").ToString.Trim

                LblMsg.Text = "Processing Customer: " + cCustomer.ToString.Trim
                LblMsg.Refresh()
                s.Cells(nRowCount, 0).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                S.Rows(nRowCount).Style.BackColor = Drawing.Color.FromArgb(225, 225, 225)
                s.Cells(nRowCount, 0).SpanCols = 11

                ' Padded through FillInSpace to width 20 for the CUSTOMER lookup. The trimmed code
                ' is what appears in the heading.
                cCustomer = FillInSpace(cCustomer.ToString, 20)
                cWork = ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustomer.ToString, "COMPANY", "").ToString.Trim + "  " + cCustomer.ToString.Trim
                s.Cells(nRowCount, 0).Text = cWork.ToString

                nRowCount = nRowCount + 1


                ' Adds the finished customer's totals to the grand totals and then zeroes them for
                ' the next customer. On the first row nReportTotals is still all zero, so this
                ' adds nothing.
                For nWorkBox = 1 To 10
                    nSubReportTotals(nWorkBox) += nReportTotals(nWorkBox)
                    nSubReportTotals(nWorkBox) = Math.Round(nSubReportTotals(nWorkBox), 2)
                Next nWorkBox
                For nWorkBox = 1 To 10
                    nReportTotals(nWorkBox) = 0
                Next nWorkBox


            End If
            ' Cleared after every row, so only the very first row skips the totals row.
            FirstTime = False

            nInvoice = CLng(AdoDs.Tables("INVOICE").Rows(rRow).Item("INVOICE"))
            ' A null INVDATE leaves the date cell blank, but the invoice is still listed and
            ' totalled.
            If Not (IsDBNull(AdoDs.Tables("INVOICE").Rows(rRow).Item("INVDATE"))) Then
                s.Cells(nRowCount, 0).Text = Format(AdoDs.Tables("INVOICE").Rows(rRow).Item("INVDATE"), "MMM dd, yyyy")
            End If
            S.Cells(nRowCount, 1).Text = CStr(nInvoice)

            s.Cells(nRowCount, 2).Text = Format(AdoDs.Tables("INVOICE").Rows(rRow).Item("PARTS"), "$###,###,##0.00")
            ' Adds the invoice's PARTS sales to the customer's parts sales total. The cost lookups
            ' below each run their own query per invoice, so each invoice row runs three further
            ' queries.
            nReportTotals(1) += AdoDs.Tables("INVOICE").Rows(rRow).Item("PARTS")

            nWorkNumeric = CDbl(AdoDs.Tables("INVOICE").Rows(rRow).Item("PARTS"))
            nWorkNumeric1 = nWorkNumeric
            nPartsCost = GetPartsCost(nInvoice)
            nReportTotals(2) += nPartsCost
            S.Cells(nRowCount, 3).Text = Format(nPartsCost, "$###,###,##0.00")
            nWorkNumeric = nWorkNumeric - nPartsCost
            nReportTotals(3) += nWorkNumeric
            S.Cells(nRowCount, 4).Text = Format(nWorkNumeric, "$###,###,##0.00")
            ' For example, parts sales of 200 and parts cost of 150 give a diff of 50.
            ' RetPerProfit returns 0.25, which shows as 25.00%.
            nWorkNumeric = RetPerProfit(nWorkNumeric, nWorkNumeric1)
            If nWorkNumeric < 0.0 Then
                S.Cells(nRowCount, 5).Text = Format(nWorkNumeric, "(#,##0.00%)")
            Else
                s.Cells(nRowCount, 5).Text = Format(nWorkNumeric, "#,##0.00%")
            End If

            s.Cells(nRowCount, 6).Text = Format(AdoDs.Tables("INVOICE").Rows(rRow).Item("LABOUR"), "$###,###,##0.00")
            ' Labour sales are kept in nWorkNumeric1 as the base for the labour percentage.
            nWorkNumeric1 = CDbl(AdoDs.Tables("INVOICE").Rows(rRow).Item("LABOUR"))
            nWorkNumeric = nWorkNumeric1
            nReportTotals(4) += nWorkNumeric
            nLabourCost = GetLabourCost(nInvoice)
            nReportTotals(5) += nLabourCost
            S.Cells(nRowCount, 7).Text = Format(nLabourCost, "$###,###,##0.00")

            nSubletCost = GetSubletCost(nInvoice)
            nReportTotals(6) += nSubletCost
            S.Cells(nRowCount, 8).Text = Format(nSubletCost, "$###,###,##0.00")
            ' The labour diff subtracts both labour cost and sublet cost. For example, labour 300,
            ' labour cost 120 and sublet 30 give a diff of 150, shown as 50.00% of 300.
            nWorkNumeric = (nWorkNumeric - nLabourCost)
            nWorkNumeric = (nWorkNumeric - nSubletCost)
            nReportTotals(7) += nWorkNumeric
            s.Cells(nRowCount, 9).Text = Format(nWorkNumeric, "$###,###,##0.00")
            nWorkNumeric = RetPerProfit(nWorkNumeric, nWorkNumeric1)
            If nWorkNumeric < 0.0 Then
                S.Cells(nRowCount, 10).Text = Format(nWorkNumeric, "(#,##0.00%)")
            Else
                S.Cells(nRowCount, 10).Text = Format(nWorkNumeric, "#,##0.00%")
            End If

            ' The invoice amount comes from SUBTOT, not from parts plus labour.
            nWorkNumeric1 = CDbl(AdoDs.Tables("INVOICE").Rows(rRow).Item("SUBTOT"))
            nReportTotals(8) += nWorkNumeric1
            S.Cells(nRowCount, 11).Text = Format(nWorkNumeric1, "$###,###,##0.00")

            ' Invoice cost is parts cost plus labour cost plus sublet cost. With the figures above
            ' that is 150 + 120 + 30 = 300, and against a SUBTOT of 500 it gives a diff of 200,
            ' shown as 40.00%.
            nWorkNumeric = nPartsCost + nSubletCost + nLabourCost
            nReportTotals(9) += nWorkNumeric
            S.Cells(nRowCount, 12).Text = Format(nWorkNumeric, "$###,###,##0.00")

            nWorkNumeric = nWorkNumeric1 - nWorkNumeric


            nReportTotals(10) += nWorkNumeric
            S.Cells(nRowCount, 13).Text = Format(nWorkNumeric, "$###,###,##0.00")

            nWorkNumeric = RetPerProfit(nWorkNumeric, nWorkNumeric1)
            If nWorkNumeric < 0.0 Then
                S.Cells(nRowCount, 14).Text = Format(nWorkNumeric, "(#,##0.00%)")
            Else
                S.Cells(nRowCount, 14).Text = Format(nWorkNumeric, "#,##0.00%")
            End If

            ' Rounds each running total to cents after every invoice, so later sums and
            ' percentages use two-decimal values.
            For nWorkBox = 1 To 10
                nReportTotals(nWorkBox) = Math.Round(nReportTotals(nWorkBox), 2)
            Next nWorkBox

            S.Rows(nRowCount).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 7, FontStyle.Regular)
            nRowCount += 1
            ' Records that at least one invoice was listed. The last customer's totals row depends
            ' on this flag.
            HasData = True
        Next rRow


        ' Writes the last customer's totals row, since no later change of customer triggers it. It
        ' then adds those totals to the grand totals and leaves a shaded empty row.
        If HasData Then
            s.Cells(nRowCount, 0).SpanCols = 2
            s.Cells(nRowCount, 0).Text = " CUSTOMER TOTALS:"
            s.Cells(nRowCount, 2).Text = Format(nReportTotals(1), "$###,###,##0.00")
            s.Cells(nRowCount, 3).Text = Format(nReportTotals(2), "$###,###,##0.00")
            s.Cells(nRowCount, 4).Text = Format(nReportTotals(3), "$###,###,##0.00")

            nWorkNumeric = RetPerProfit(nReportTotals(3), nReportTotals(1))
            If nWorkNumeric < 0.0 Then
                s.Cells(nRowCount, 5).Text = Format(nWorkNumeric, "(##,##0.00%)")
            Else
                s.Cells(nRowCount, 5).Text = Format(nWorkNumeric, "##,##0.00%")
            End If

            s.Cells(nRowCount, 6).Text = Format(nReportTotals(4), "$###,###,##0.00")
            s.Cells(nRowCount, 7).Text = Format(nReportTotals(5), "$###,###,##0.00")
            s.Cells(nRowCount, 8).Text = Format(nReportTotals(6), "$###,###,##0.00")
            s.Cells(nRowCount, 9).Text = Format(nReportTotals(7), "$###,###,##0.00")

            nWorkNumeric = RetPerProfit(nReportTotals(7), nReportTotals(4))
            If nWorkNumeric < 0 Then
                s.Cells(nRowCount, 10).Text = Format(nWorkNumeric, "(##,##0.00%)")
            Else
                s.Cells(nRowCount, 10).Text = Format(nWorkNumeric, "##,##0.00%")
            End If

            s.Cells(nRowCount, 11).Text = Format(nReportTotals(8), "$###,###,##0.00")
            s.Cells(nRowCount, 12).Text = Format(nReportTotals(9), "$###,###,##0.00")
            s.Cells(nRowCount, 13).Text = Format(nReportTotals(10), "$###,###,##0.00")

            nWorkNumeric = RetPerProfit(nReportTotals(10), nReportTotals(8))
            If nWorkNumeric < 0 Then
                s.Cells(nRowCount, 14).Text = Format(nWorkNumeric, "(##,##0.00%)")
            Else
                s.Cells(nRowCount, 14).Text = Format(nWorkNumeric, "##,##0.00%")
            End If

            S.Rows(nRowCount).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 7, FontStyle.Bold)
            nRowCount = nRowCount + 1
            For nWorkBox = 1 To 10
                nSubReportTotals(nWorkBox) += nReportTotals(nWorkBox)
                nSubReportTotals(nWorkBox) = Math.Round(nSubReportTotals(nWorkBox), 2)
            Next nWorkBox
            S.Rows(nRowCount).Style.BackColor = Drawing.Color.FromArgb(225, 225, 225)
            nRowCount = nRowCount + 1
        End If

        ' A blank row that spans all 15 columns separates the customer rows from the grand totals.
        S.Cells(nRowCount, 0).SpanCols = 15
        S.Cells(nRowCount, 0).Text = "  "
        nRowCount = nRowCount + 1


        ' With no invoices, every grand total is zero and each percentage is 0.00%, because
        ' RetPerProfit returns 0 for a zero base.
        s.Cells(nRowCount, 0).SpanCols = 2
        s.Cells(nRowCount, 0).Text = " GRAND TOTALS:"

        s.Cells(nRowCount, 2).Text = Format(nSubReportTotals(1), "$###,###,##0.00")
        s.Cells(nRowCount, 3).Text = Format(nSubReportTotals(2), "$###,###,##0.00")
        s.Cells(nRowCount, 4).Text = Format(nSubReportTotals(3), "$###,###,##0.00")
        nWorkNumeric = RetPerProfit(nSubReportTotals(3), nSubReportTotals(1))
        If nWorkNumeric < 0.0 Then
            s.Cells(nRowCount, 5).Text = Format(nWorkNumeric, "(##,##0.00%)")
        Else
            s.Cells(nRowCount, 5).Text = Format(nWorkNumeric, "##,##0.00%")
        End If

        s.Cells(nRowCount, 6).Text = Format(nSubReportTotals(4), "$###,###,##0.00")
        s.Cells(nRowCount, 7).Text = Format(nSubReportTotals(5), "$###,###,##0.00")
        s.Cells(nRowCount, 8).Text = Format(nSubReportTotals(6), "$###,###,##0.00")
        s.Cells(nRowCount, 9).Text = Format(nSubReportTotals(7), "$###,###,##0.00")
        nWorkNumeric = RetPerProfit(nSubReportTotals(7), nSubReportTotals(4))
        If nWorkNumeric < 0 Then
            s.Cells(nRowCount, 10).Text = Format(nWorkNumeric, "(##,##0.00%)")
        Else
            s.Cells(nRowCount, 10).Text = Format(nWorkNumeric, "##,##0.00%")
        End If
        s.Cells(nRowCount, 11).Text = Format(nSubReportTotals(8), "$###,###,##0.00")
        s.Cells(nRowCount, 12).Text = Format(nSubReportTotals(9), "$###,###,##0.00")
        s.Cells(nRowCount, 13).Text = Format(nSubReportTotals(10), "$###,###,##0.00")
        nWorkNumeric = RetPerProfit(nSubReportTotals(10), nSubReportTotals(8))
        If nWorkNumeric < 0 Then
            S.Cells(nRowCount, 14).Text = Format(nWorkNumeric, "(##,##0.00%)")
        Else
            S.Cells(nRowCount, 14).Text = Format(nWorkNumeric, "##,##0.00%")
        End If

        S.Rows(nRowCount).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 7, FontStyle.Bold)
        ' Padding, borders and grid lines are applied to the whole table after its rows exist. The
        ' fonts set on individual rows stay in place.
        S.CellStyle.FontSize = 9
        S.CellStyle.Padding.All = "1mm"
        S.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Drawing.Color.Black)
        S.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Drawing.Color.Black)
        S.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Drawing.Color.Black)
        S.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Drawing.Color.Black)

        ' Adds the table to the document body. Generate in the caller lays out only what is in the
        ' body.
        Pdoc.Body.Children.Add(S)

        AdoDs.Dispose()
        LblMsg.Visible = False
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Returns the parts cost of one invoice: the sum of QTY times COST over its INVPART lines. For
    ''' example, lines of 2 × 12.50 and 1 × 5.00 give 30.00, and an invoice with no lines gives 0.
    ''' </summary>
    Private Function GetPartsCost(ByVal nInvoice As Long) As Double
        Dim FirstTime As Boolean = True
        Dim AdoDs As New DataSet
        Dim cSQLCommand As String
        Dim rRow As Integer

        Dim nLineCost, nPartsCost As Double

        ' The invoice number is a Long turned into text, so the filter compares it as a number.
        cSQLCommand = "SELECT INVOICE, QTY, COST FROM INVPART WHERE INVOICE = " & CStr(nInvoice)
        ' Fill is repeated until it succeeds or the user cancels; each failure shows its message first.
        While FirstTime
            Try
                Dim ADOcmd As New VistaDB.Provider.VistaDBDataAdapter
                ADOcmd.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCommand.ToString, TConn)
                ADOcmd.Fill(AdoDs, "INVPART")
                FirstTime = False
                ADOcmd.Dispose()
            Catch Myerror As Exception
                ' Cancel stops the retries and adds an empty INVPART table. The cost then comes
                ' out as 0 instead of the method failing.
                If MsgBox(Myerror.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    FirstTime = False
                    If Not AdoDs.Tables.Contains("INVPART") Then AdoDs.Tables.Add("INVPART")
                End If
            End Try
        End While


        For rRow = 0 To AdoDs.Tables("INVPART").Rows.Count - 1
            nLineCost = CDbl(AdoDs.Tables("INVPART").Rows(rRow).Item("COST") * AdoDs.Tables("INVPART").Rows(rRow).Item("QTY"))
            nPartsCost += nLineCost
        Next rRow

        AdoDs.Dispose()
        GetPartsCost = nPartsCost
    End Function

    ''' <summary>
    ''' Returns the labour cost of one invoice from EMPHOURS, summed by the query itself. When there
    ''' is no row, the result is 0.
    ''' </summary>
    Private Function GetLabourCost(ByVal nInvoice As Long) As Double
        Dim FirstTime As Boolean = True
        Dim AdoDs As New DataSet
        Dim cSQLCommand As String
        Dim rRow As Integer
        Dim nLabourCost As Double

        ' Grouping by a single invoice yields at most one row. HAVING drops the row when the sum
        ' is zero, which also gives a result of 0.
        cSQLCommand = "SELECT  INVOICE, SUM(TOTAL) AS TOTCOST FROM EMPHOURS WHERE INVOICE = " & CStr(nInvoice) & " GROUP BY INVOICE HAVING SUM(TOTAL) <> 0"

        While FirstTime
            Try
                Dim ADOcmd As New VistaDB.Provider.VistaDBDataAdapter
                ADOcmd.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCommand.ToString, TConn)
                ADOcmd.Fill(AdoDs, "EMPHOURS")
                FirstTime = False
                ADOcmd.Dispose()
            Catch Myerror As Exception
                ' Retry runs the query again. Cancel adds an empty EMPHOURS table, so the loop
                ' below adds nothing.
                If MsgBox(Myerror.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Hours Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    FirstTime = False
                    If Not AdoDs.Tables.Contains("EMPHOURS") Then AdoDs.Tables.Add("EMPHOURS")
                End If
            End Try
        End While
        For rRow = 0 To AdoDs.Tables("EMPHOURS").Rows.Count - 1
            nLabourCost = nLabourCost + AdoDs.Tables("EMPHOURS").Rows(rRow).Item("TOTCOST")
        Next rRow
        AdoDs.Dispose()
        GetLabourCost = nLabourCost
    End Function

    ''' <summary>
    ''' Returns the sublet cost of one invoice as the SUBTOTAL sum from SUBLET. The method works
    ''' like GetLabourCost and gives 0 when no row comes back or the user cancels.
    ''' </summary>
    Private Function GetSubletCost(ByVal nInvoice As Long) As Double
        Dim FirstTime As Boolean = True
        Dim AdoDs As New DataSet
        Dim cSQLCommand As String
        Dim rRow As Integer
        Dim nSubletCost As Double

        cSQLCommand = "SELECT  INVOICE, SUM(SUBTOTAL) AS TOTCOST FROM SUBLET WHERE INVOICE = " & CStr(nInvoice) & " GROUP BY INVOICE HAVING SUM(TOTAL) <> 0"
        While FirstTime
            Try
                Dim ADOcmd As New VistaDB.Provider.VistaDBDataAdapter
                ADOcmd.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCommand.ToString, TConn)
                ADOcmd.Fill(AdoDs, "SUBLET")
                FirstTime = False
                ADOcmd.Dispose()
            Catch Myerror As Exception
                ' Cancel adds an empty SUBLET table so the summing loop below runs zero times.
                If MsgBox(Myerror.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Sublet Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    FirstTime = False
                    If Not AdoDs.Tables.Contains("SUBLET") Then AdoDs.Tables.Add("SUBLET")
                End If
            End Try
        End While


        For rRow = 0 To AdoDs.Tables("SUBLET").Rows.Count - 1
            nSubletCost = nSubletCost + AdoDs.Tables("SUBLET").Rows(rRow).Item("TOTCOST")
        Next rRow

        AdoDs.Dispose()
        GetSubletCost = nSubletCost
    End Function

    ''' <summary>
    ''' Returns nP divided by nD as a fraction, which the percent format multiplies by 100. For
    ''' example, 50 and 200 give 0.25, shown as 25.00%, and -30 and 120 give -0.25.
    ''' </summary>
    Private Function RetPerProfit(ByVal nP As Double, ByVal nD As Double) As Double
        ' A zero base returns 0 instead of dividing. That is why an invoice or customer with no
        ' sales in a column shows 0.00%.
        If nD = 0.0 Then
            Return 0.0
        Else
            If nP = 0.0 And nD = 0.0 Then
                Return 0.0
            Else
                If nP <> 0.0 And nD = 0.0 Then
                    Return 0.0
                Else
                    Return nP / nD
                End If
            End If
        End If
    End Function
End Class
