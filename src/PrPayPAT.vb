' Lets the user pick an invoice date range and an optional payable type, then builds a landscape
' payables report in the shared print document Pdoc and shows it in a PreviewNew window. Each run
' follows the same order: ValidateRepDataInput, then BtnSet(False), then PrintPayTypeList, then
' Pdoc.Generate, then the window, then Pdoc.Clear, then BtnSet(True). Clearing Pdoc afterwards
' matters because PrintPayTypeList adds a new table to the body each time. LoadAPCode fills the
' type combo at load, and PrintPayTypeList reads it back. Option Compare Text makes string
' comparisons with = ignore case.
Option Compare Text
Imports C1.C1Preview

Public Class PrPayPAT

#Region "Constructor and Load Form"
    ''' <summary>
    ''' Fills C1CApCode from every APTYPE row, sorted by APCODE. Each item is the code and its
    ''' description joined by a semicolon, for example code A1 with description Rent becomes
    ''' "A1;Rent".
    ''' </summary>
    Private Sub LoadAPCode()
        Dim lExit As Boolean = True
        Dim iCtr As Integer
        Dim dSet As New DataSet
        ' This loop ends after a successful Fill or on Cancel, which adds an empty APTYPE table,
        ' so the table exists when the combo is filled below.
        While lExit
            Try
                Dim DsCommand As New VistaDB.Provider.VistaDBDataAdapter
                DsCommand.SelectCommand = New VistaDB.Provider.VistaDBCommand("SELECT * FROM APTYPE " & _
                                                                              "ORDER BY APCODE", SysVar.TConn)
                DsCommand.Fill(dSet, "APTYPE")
                lExit = False
                DsCommand.Dispose()
            Catch eSQL As Exception
                If MsgBox(eSQL.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lExit = False
                    If Not dSet.Tables.Contains("APTYPE") Then dSet.Tables.Add("APTYPE")
                End If
            End Try
        End While
        ' After a Cancel the APTYPE table has no rows, so this loop adds nothing and the combo
        ' stays empty.
        For iCtr = 0 To dSet.Tables("APTYPE").Rows.Count - 1
            C1CApCode.AddItem(dSet.Tables("APTYPE").Rows(iCtr)("APCODE").ToString & _
                ";" & dSet.Tables("APTYPE").Rows(iCtr)("DESCRIPT").ToString)
        Next
        dSet.Dispose()
    End Sub
    ''' <summary>
    ''' Pdoc is disposed here, so nothing may use it after the form starts closing.
    ''' </summary>
    Private Sub PrPayPAT_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Turns Enter into a Tab so it moves focus to the next field. Suppressing the key stops the
    ''' focused control from also acting on the Enter.
    ''' </summary>
    Private Sub PrPayPAT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Sets tooltips, sets the default date range and loads the payable types before the form is
    ''' shown.
    ''' </summary>
    Private Sub PrPayPAT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Payable List by Payable Type")
        ToolTip.SetToolTip(BtnPrint, "Print Payables List by Payable Type directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Payables List by Payable Type")
        ToolTip.SetToolTip(C1DFromDate, "Print From Payable Invoice Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Payable Invoice Date")
        ToolTip.SetToolTip(C1CApCode, "Select Payable type to print or leave blank for all")

        ' The default range runs from 30 days before today up to today, which covers 31 calendar
        ' days counting both ends.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date())
        C1DToDate.Value = Now.Date()
        LoadAPCode()
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "Validate Report"
    ''' <summary>
    ''' Returns False and shows one message for the first problem found. It checks the To date
    ''' first, then the From date, then their order, and each check runs only if the ones before it
    ''' passed.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim dDate1, dDate2 As Date
        ValidateRepDataInput = True
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Payables Invoice Date!", MsgBoxStyle.OkOnly, "TO Payables Invoice Date Validation")
            ValidateRepDataInput = False
        End If
        If ValidateRepDataInput Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Payables Invoice Date!", MsgBoxStyle.OkOnly, "From Payables Invoice Date Validation")
                ValidateRepDataInput = False
            End If
        End If
        If ValidateRepDataInput Then
            dDate1 = CDate(C1DFromDate.Value)
            dDate2 = CDate(C1DToDate.Value)
            ' Only the date parts are compared, so equal From and To dates pass, and a time of day
            ' can't cause a failure.
            If dDate1.Date > dDate2.Date Then
                MsgBox("Error in Payables Invoice Date Range!", MsgBoxStyle.OkOnly, "Payables Invoice Date Range Validation")
                ValidateRepDataInput = False
            End If
        End If
    End Function
#End Region

#Region "Set Button Enable/Disable"
    ''' <summary>
    ''' Turns the three buttons and the three inputs on or off together. This keeps the user from
    ''' starting a second run or changing the criteria while a report is being built or shown.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        C1CApCode.Enabled = lSet
    End Sub
#End Region

#Region "Exit/Preview/Print"
    ''' <summary>
    ''' Setting DialogResult closes the form when it was opened with ShowDialog.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' Builds the report and shows it modally; the code after ShowDialog waits until the preview
    ''' window is closed.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            Call PrintPayTypeList()
            ' Generate lays out the content that PrintPayTypeList just added, and it must run
            ' before the document is handed to PreviewNew.
            Pdoc.Generate()
            Dim RepView As New PreviewNew(Pdoc, "Print Payables by Payable Type", False)
            RepView.ShowDialog(Me)
            RepView.Dispose()
            ' Clearing the document empties it, so the next PrintPayTypeList starts from a blank
            ' body and does not stack a second table under the first.
            Call Pdoc.Clear()
            GC.Collect()
            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Follows the same steps as preview, but passes True as the third PreviewNew argument and
    ''' opens the window with Show instead of ShowDialog.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            Cursor.Current = Cursors.WaitCursor

            Call PrintPayTypeList()
            Pdoc.Generate()

            Dim RepPrint As New PreviewNew(Pdoc, "Print Payables by Payable Type", True)
            RepPrint.Show(Me)
            RepPrint.Dispose()
            Call Pdoc.Clear()
            GC.Collect()
            Me.Focus()
            Cursor.Current = Cursors.Default
            BtnSet(True)
        End If
    End Sub
    ''' <summary>
    ''' Queries PAYABLE for the date range, and for the chosen type when one is given, ordered by
    ''' APCODE, then VENDOR, then INVOICENUM. It writes one table into Pdoc: a shaded header row for
    ''' each type, one detail row per invoice, a bold totals row after each type, then a blank row
    ''' and a grand totals row. dSubTotal and dGrandTotal use slots 1 to 5 for AMOUNT, GST, PST,
    ''' TOTAL and OUTSTAND.
    ''' </summary>
    Private Sub PrintPayTypeList()

        Dim iRow, iCtr As Integer
        Dim lMaster, lAddItem As Boolean
        Dim sAPList, sDesc, sValue As String
        Dim dSubTotal(5), dGrandTotal(5) As Double
        Dim dDateFrom, dDateTo As Date
        Dim dSet As New DataSet

        'Get Code
        sValue = C1CApCode.Text.ToString


        ' A blank combo means all types. A code of 1 to 19 characters is passed through
        ' FillInSpace with width 20 before it becomes the @APCODE parameter, and a 20-character
        ' code is used as typed.
        sValue = sValue.ToString.Trim()
        If sValue.ToString.Length > 0 And sValue.ToString.Length < 20 Then
            sValue = FillInSpace(sValue.ToString, 20)
        End If


        ' tblheader becomes the page header, so it repeats on every page. tblMaster holds the
        ' report body.
        Dim tblheader As New RenderTable(Pdoc)
        Dim tblMaster As New RenderTable(Pdoc)

        'Set the margin
        With Pdoc
            .PageLayout.PageSettings.Landscape = True
            .PageLayout.PageSettings.BottomMargin = ".3in"
            .PageLayout.PageSettings.TopMargin = ".3in"
            .PageLayout.PageSettings.RightMargin = ".3in"
            .PageLayout.PageSettings.LeftMargin = ".3in"

            .Style.FontName = "Times New Roman"
            ' The header has three rows. Row 0 is the company name across all three columns, row 1
            ' is the date, title and page number, and row 2 is the selected date range.
            .PageLayout.PageHeader = tblheader
            'set column width
            tblheader.Cols(0).SizingMode = TableSizingModeEnum.Stretch
            tblheader.Cols(1).SizingMode = TableSizingModeEnum.Stretch
            tblheader.Cols(2).SizingMode = TableSizingModeEnum.Stretch
            tblheader.Style.Spacing.Bottom = "2mm"
            'set alignment
            tblheader.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
            tblheader.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
            tblheader.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

            'Set company name
            tblheader.Cells(0, 0).SpanCols = 3
            tblheader.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
            tblheader.Cells(0, 0).Text = iClientName.ToString.Trim
            tblheader.Cells(0, 0).Style.FontSize = 12
            tblheader.Cells(0, 0).Style.FontBold = True
            tblheader.Cells(0, 0).Style.FontUnderline = True

            tblheader.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
            tblheader.Cells(1, 0).Style.FontSize = 10
            tblheader.Cells(1, 0).Style.FontBold = True
            tblheader.Cells(1, 1).Text = "PAYABLES LIST BY PAYABLES TYPE"
            tblheader.Cells(1, 1).Style.FontSize = 10
            tblheader.Cells(1, 1).Style.FontBold = True
            ' [PageNo] and [PageCount] are C1 preview tags that are replaced with the real numbers
            ' when the document is rendered.
            tblheader.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
            tblheader.Cells(1, 2).Style.FontSize = 10
            tblheader.Cells(1, 2).Style.FontBold = True

            tblheader.Cells(2, 0).SpanCols = 3
            tblheader.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
            tblheader.Cells(2, 0).Text = "From Payables Invoice Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & _
                                         " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
            tblheader.Cells(2, 0).Style.FontSize = 10
            tblheader.Cells(2, 0).Style.FontBold = True

            ' Marks row 0 of tblMaster as a page header, so the column titles repeat at the top of
            ' every page the table runs onto.
            tblMaster.RowGroups(0, 1).PageHeader = True
            tblMaster.Cols(0).Width = CType(0.9, Unit)     'Inv. Date
            tblMaster.Cols(1).Width = CType(1.1, Unit)    'Invoice
            tblMaster.Cols(2).Width = CType(2.4, Unit)    'Description
            tblMaster.Cols(3).Width = CType(1.0, Unit)    'Amount
            tblMaster.Cols(4).Width = CType(0.9, Unit)     'GST
            tblMaster.Cols(5).Width = CType(0.9, Unit)    'PST
            tblMaster.Cols(6).Width = CType(1.0, Unit)    'Total
            tblMaster.Cols(7).Width = CType(1.0, Unit)    'Balance
            tblMaster.Cols(8).Width = CType(1.4, Unit)    'Vendor

            tblMaster.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            tblMaster.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
            tblMaster.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
            tblMaster.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
            tblMaster.Cells(0, 0).Text = "INV. DATE"
            tblMaster.Cells(0, 1).Text = "INVOICE"
            tblMaster.Cells(0, 2).Text = "DESCRIPTION"
            tblMaster.Cells(0, 3).Text = "AMOUNT"
            ' The GST column title depends on the To date, and the PST title comes from iPstText.
            tblMaster.Cells(0, 4).Text = GetTaxText("GST", CDate(C1DToDate.Text).Date).ToString.Trim
            tblMaster.Cells(0, 5).Text = iPstText.ToString.Trim
            tblMaster.Cells(0, 6).Text = "TOTAL"
            tblMaster.Cells(0, 7).Text = "BALANCE"
            tblMaster.Cells(0, 8).Text = "VENDOR"

            tblMaster.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
            tblMaster.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
            tblMaster.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
            tblMaster.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
            tblMaster.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right


            ' lMaster stays True until the first type header is written, so no subtotal row is
            ' printed before any group exists.
            lMaster = True
            lAddItem = True
            For iCtr = 1 To 5
                dGrandTotal(iCtr) = 0
                dSubTotal(iCtr) = 0
            Next
            LblMsg.Visible = True
            LblMsg.Text = "Processing Payables Invoice List..."
            LblMsg.Refresh()
            dDateTo = CDate(C1DToDate.Value)
            dDateFrom = CDate(C1DFromDate.Value)

            'Add records to reportvariables table
            Dim sSQL As String = "SELECT INVDATE, VENDOR, INVOICENUM, DESCRIPT, AMOUNT, GST, PST, " & _
                                "TOTAL, OUTSTAND, APCODE, STATUS FROM PAYABLE WHERE"
            ' The date range is placed in the SQL as quoted text, using different formatting
            ' helpers for the From and To dates. Only the payable type is sent as a parameter.
            sSQL = sSQL.ToString & " (INVDATE BETWEEN " & "'" & RetDBFromDateFormatTime(dDateFrom.Date) & "'" & _
                   " AND " & "'" & RetDBDateFormatTime(dDateTo.Date) & "'" & ")"
            If sValue.ToString.Trim.Length > 0 Then _
                sSQL = sSQL.ToString & " AND APCODE = @APCODE"

            ' Rows must arrive sorted by APCODE, because a group ends whenever the code changes;
            ' unsorted rows would split one type into several groups.
            sSQL = sSQL.ToString & " ORDER BY APCODE, VENDOR, INVOICENUM"
            Dim lExit As Boolean = True
            Dim iCountRow As Integer
            ' This loop exits after Fill succeeds or on Cancel; each failure shows the error and
            ' offers a retry. On Cancel the rows below come from an empty table.
            While lExit
                Try
                    Dim DsCommand As New VistaDB.Provider.VistaDBDataAdapter
                    DsCommand.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQL.ToString, SysVar.TConn)
                    If sValue.ToString.Trim.Length > 0 Then _
                        DsCommand.SelectCommand.Parameters.AddWithValue("@APCODE", sValue.ToString)
                    ' Each try gets a new DataSet, so rows from a failed Fill are thrown away
                    ' before the next attempt.
                    dSet = New DataSet
                    DsCommand.Fill(dSet, "PAYABLE")
                    lExit = False
                    DsCommand.Dispose()
                Catch eSQL As Exception
                    If MsgBox(eSQL.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Invoice Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lExit = False
                        If Not dSet.Tables.Contains("PAYABLE") Then dSet.Tables.Add("PAYABLE")
                    End If
                End Try
            End While

            ' Row 0 holds the column titles, so data starts at row 1. sAPList holds the current
            ' type code, and it starts empty.
            iRow = 1
            sAPList = ""
            ' The code check compares trimmed upper-case values. A row whose code is blank matches
            ' the empty starting sAPList, so blank-code rows at the top of the list get no group
            ' header.
            For iCountRow = 0 To dSet.Tables("PAYABLE").Rows.Count - 1
                'Check for change in payable type
                If Not sAPList.ToString.Trim.ToUpper = _
                       dSet.Tables("PAYABLE").Rows(iCountRow)("APCODE").ToString.Trim.ToUpper Then

                    ' When the code changes after the first group, the finished group's totals row
                    ' is written first. Its sums are then added into the grand totals and the
                    ' subtotals are reset to zero.
                    If Not lMaster Then
                        'Print Sub Total
                        tblMaster.Cells(iRow, 0).SpanCols = 3
                        tblMaster.Cells(iRow, 0).Text = sAPList.ToString.Trim & "  TOTALS:"
                        tblMaster.Cells(iRow, 3).Text = Format(dSubTotal(1), "$###,###,##0.00")
                        tblMaster.Cells(iRow, 4).Text = Format(dSubTotal(2), "$###,###,##0.00")
                        tblMaster.Cells(iRow, 5).Text = Format(dSubTotal(3), "$###,###,##0.00")
                        tblMaster.Cells(iRow, 6).Text = Format(dSubTotal(4), "$###,###,##0.00")
                        tblMaster.Cells(iRow, 7).Text = Format(dSubTotal(5), "$###,###,##0.00")
                        tblMaster.Rows(iRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                        iRow = iRow + 1

                        'Reset Sub Total & Set Grand Total
                        For iCtr = 1 To 5
                            dGrandTotal(iCtr) = dGrandTotal(iCtr) + dSubTotal(iCtr)
                            dGrandTotal(iCtr) = Math.Round(dGrandTotal(iCtr), 2)
                            dSubTotal(iCtr) = 0
                        Next
                    End If

                    lMaster = False
                    ' The new code is saved trimmed and in upper case, and it is passed through
                    ' FillInSpace with width 20 only for the description lookup. Later comparisons
                    ' and labels trim it, so the padding has no effect on them.
                    sAPList = dSet.Tables("PAYABLE").Rows(iCountRow)("APCODE").ToString.Trim.ToUpper
                    LblMsg.Text = "Processing Payable Type: " & sAPList.ToString.Trim
                    LblMsg.Refresh()

                    'Print New Job Type
                    tblMaster.Cells(iRow, 0).SpanCols = 9
                    sAPList = FillInSpace(sAPList.ToString, 20)
                    ' The group header shows the DESCRIPT value that ReturnNameOrDecription looks
                    ' up in APTYPE for this code, across all nine columns.
                    sDesc = ReturnNameOrDecription("APTYPE", "APCODE", sAPList.ToString, _
                                                   "APCODE", "DESCRIPT")
                    tblMaster.Cells(iRow, 0).Text = sDesc.ToString.Trim
                    tblMaster.Rows(iRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                    tblMaster.Rows(iRow).Style.BackColor = Color.FromArgb(225, 225, 225)
                    iRow = iRow + 1


                End If


                'Print Detailed data
                If Not IsDBNull(dSet.Tables("PAYABLE").Rows(iCountRow)("INVDATE")) Then
                    ' A null invoice date leaves the date cell blank; the other cells are filled
                    ' in every case.
                    tblMaster.Cells(iRow, 0).Text = Format(dSet.Tables("PAYABLE").Rows(iCountRow)("INVDATE"), "MMM dd, yyyy")
                End If
                tblMaster.Cells(iRow, 1).Text = dSet.Tables("PAYABLE").Rows(iCountRow)("INVOICENUM").ToString.Trim
                tblMaster.Cells(iRow, 2).Text = dSet.Tables("PAYABLE").Rows(iCountRow)("DESCRIPT").ToString.Trim
                tblMaster.Cells(iRow, 3).Text = Format(dSet.Tables("PAYABLE").Rows(iCountRow)("AMOUNT"), "$###,###,##0.00")
                tblMaster.Cells(iRow, 4).Text = Format(dSet.Tables("PAYABLE").Rows(iCountRow)("GST"), "$###,###,##0.00")
                tblMaster.Cells(iRow, 5).Text = Format(dSet.Tables("PAYABLE").Rows(iCountRow)("PST"), "$###,###,##0.00")
                tblMaster.Cells(iRow, 6).Text = Format(dSet.Tables("PAYABLE").Rows(iCountRow)("TOTAL"), "$###,###,##0.00")
                tblMaster.Cells(iRow, 7).Text = Format(dSet.Tables("PAYABLE").Rows(iCountRow)("OUTSTAND"), "$###,###,##0.00")
                tblMaster.Cells(iRow, 8).Text = dSet.Tables("PAYABLE").Rows(iCountRow)("VENDOR").ToString.Trim
                'Calculate for Total Invoice Amount
                dSubTotal(1) += dSet.Tables("PAYABLE").Rows(iCountRow)("AMOUNT")
                dSubTotal(2) += dSet.Tables("PAYABLE").Rows(iCountRow)("GST")
                dSubTotal(3) += dSet.Tables("PAYABLE").Rows(iCountRow)("PST")
                dSubTotal(4) += dSet.Tables("PAYABLE").Rows(iCountRow)("TOTAL")
                dSubTotal(5) += dSet.Tables("PAYABLE").Rows(iCountRow)("OUTSTAND")
                ' The running subtotals are rounded to 2 decimals after each row. For example,
                ' amounts of 12.34 and 5.66 give an AMOUNT subtotal of 18.00.
                For iCtr = 1 To 5
                    dSubTotal(iCtr) = Math.Round(dSubTotal(iCtr), 2)
                Next
                tblMaster.Rows(iRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                iRow = iRow + 1
                lAddItem = True
            Next
            ' This writes the last group's totals row, which the loop never reaches because no
            ' code change follows it. lAddItem starts True, so the row is written even when no
            ' rows came back; it then has an empty label and zero amounts.
            If lAddItem Then
                'Print Sub Total
                tblMaster.Cells(iRow, 0).SpanCols = 3
                tblMaster.Cells(iRow, 0).Text = sAPList.ToString.Trim & "  TOTALS:"
                tblMaster.Cells(iRow, 3).Text = Format(dSubTotal(1), "$###,###,##0.00")
                tblMaster.Cells(iRow, 4).Text = Format(dSubTotal(2), "$###,###,##0.00")
                tblMaster.Cells(iRow, 5).Text = Format(dSubTotal(3), "$###,###,##0.00")
                tblMaster.Cells(iRow, 6).Text = Format(dSubTotal(4), "$###,###,##0.00")
                tblMaster.Cells(iRow, 7).Text = Format(dSubTotal(5), "$###,###,##0.00")
                tblMaster.Rows(iRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                iRow = iRow + 1

                'Set Grand Total
                For iCtr = 1 To 5
                    dGrandTotal(iCtr) += dSubTotal(iCtr)
                    dGrandTotal(iCtr) = Math.Round(dGrandTotal(iCtr), 2)
                Next
            End If

            'Add empty row
            tblMaster.Cells(iRow, 0).SpanCols = 9
            ' The blank spacer row separates the last group from the grand totals.
            tblMaster.Cells(iRow, 0).Text = "   "
            iRow = iRow + 1


            ' The grand totals come only from the group subtotals added in, and each step is
            ' rounded to 2 decimals. For example, group totals of 18.00 and 7.25 give a grand
            ' AMOUNT total of 25.25.
            tblMaster.Cells(iRow, 0).SpanCols = 2
            tblMaster.Cells(iRow, 0).Text = "GRAND TOTALS:"
            tblMaster.Cells(iRow, 3).Text = Format(dGrandTotal(1), "$###,###,##0.00")
            tblMaster.Cells(iRow, 4).Text = Format(dGrandTotal(2), "$###,###,##0.00")
            tblMaster.Cells(iRow, 5).Text = Format(dGrandTotal(3), "$###,###,##0.00")
            tblMaster.Cells(iRow, 6).Text = Format(dGrandTotal(4), "$###,###,##0.00")
            tblMaster.Cells(iRow, 7).Text = Format(dGrandTotal(5), "$###,###,##0.00")
            tblMaster.Rows(iRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

            ' The cell font, padding, border and grid lines are set once for the whole table after
            ' all rows are filled.
            tblMaster.CellStyle.FontSize = 9
            tblMaster.CellStyle.Padding.All = CType("1mm", Unit)
            tblMaster.Style.Borders.All = New LineDef(CType("1pt", Unit), Color.Black)
            tblMaster.Style.GridLines.All = New LineDef(CType("1pt", Unit), Color.Black)
            tblMaster.Style.GridLines.Horz = New LineDef(CType("1pt", Unit), Color.Black)
            tblMaster.Style.GridLines.Vert = New LineDef(CType("1pt", Unit), Color.Black)
            ' The finished table is added to Pdoc's body. This is why the callers must clear Pdoc
            ' after each run.
            .Body.Children.Add(tblMaster)
        End With


        'clean up

        dSet.Dispose()
        ' LblMsg showed progress for each type and is hidden once the table is built.
        LblMsg.Visible = False
        GC.Collect()

    End Sub
#End Region

End Class
