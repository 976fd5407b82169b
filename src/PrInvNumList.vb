' Builds a landscape report of closed, non-void invoices whose invoice date falls in the range
' chosen on the form, ordered by invoice number, using the shared Pdoc document. The Preview and
' Print handlers both validate the two date pickers and disable the inputs. They then call
' PrintInvList to fill Pdoc, generate it, hand it to PreviewNew, clear it and enable the inputs
' again. PrintInvList reads the INVOICE rows through a VistaDB adapter on SysVar.TConn, writes one
' table row per invoice and keeps ten running totals. It ends the table with a grand-totals row
' and a paid/balance summary line. Pdoc is reused for every run, so it must be cleared after each
' one, and it is disposed only when the form closes.
Option Explicit On

Public Class PrInvNumList
#Region "Form Closing"
    Private Sub PrInvNumList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Close document.
        Pdoc.Dispose()
        GC.Collect()
    End Sub
#End Region

#Region "Form KeyDown, Return"
    'Capture KeyDown Event, if enter then SendKeys Tab
    Private Sub PrInvNumList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only Enter is handled; every other key passes through to the focused control unchanged.
        If e.KeyCode <> Keys.Return Then Exit Sub
        SendKeys.Send("{Tab}")
        ' Suppressing the key press stops Enter from also reaching the focused control after focus
        ' has moved on with Tab.
        e.SuppressKeyPress = True
        e.Handled = True
    End Sub
#End Region

#Region "Form Load"
    Private Sub PrInvNumList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Invoice List (Closed) by Invoice Date Order Invoice Number")
        ToolTip.SetToolTip(BtnPrint, "Print Closed Invoice List by Invoice Date Order Invoice Number directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Closed Invoice List by Invoice Date Order Invoice Number")
        ToolTip.SetToolTip(C1DFromDate, "Print From Invoice Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Invoice Date")
        ToolTip.SetToolTip(ChkBadDebt, "Include Invoices Marked as Bad Debt")

        ' The default range runs from 30 days before today to today, 31 days counting both ends.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "Validate Input Data"
    ''' <summary>
    ''' Checks run in order: To date, From date, then range. Each later check only runs while lValid
    ''' is still True, so at most one message box appears. Only the date parts are compared, so
    ''' equal From and To dates pass and a time of day cannot make a one-day range fail.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim lValid As Boolean

        lValid = True

        'Validate To Date
        If C1DToDate.ValueIsDbNull() = True Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            lValid = False
        End If

        'Validate From Date
        If lValid = True And C1DFromDate.ValueIsDbNull() = True Then
            MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
            lValid = False
        End If

        'Validate From and To DateRange
        If lValid = True Then
            Dim dFromDate As Date
            Dim dToDate As Date

            dFromDate = CType(C1DFromDate.Value, Date)
            dToDate = CType(C1DToDate.Value, Date)

            If dFromDate.Date > dToDate.Date Then
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                lValid = False
            End If
        End If

        Return lValid
    End Function
#End Region

#Region "Set Buttons Enable"
    ''' <summary>
    ''' Turns the buttons and date pickers off while a report is built, so a second click cannot
    ''' start PrintInvList again before Pdoc is cleared. ChkBadDebt is not included and stays
    ''' enabled.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
    End Sub
#End Region

#Region "Exit"
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region

#Region "Preview"
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() = False Then Exit Sub

        ' This is the same sequence as BtnPrint_Click, but the preview form is shown modally, with
        ' False as its third argument instead of True.
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)

        Call PrintInvList()

        ' Generate must come after PrintInvList, because it lays out the page header and body
        ' tables that PrintInvList attached to Pdoc.
        Pdoc.Generate()
        Dim frm As PreviewNew
        frm = New PreviewNew(Pdoc, "Print Invoice List (Closed) by Invoice Date Order Invoice Number", False)
        frm.ShowDialog(Me)
        frm.Dispose()
        ' Clearing Pdoc removes this run's content. Without it, the next PrintInvList call would
        ' add a second data table to the body.
        Pdoc.Clear()
        GC.Collect()
        BtnSet(True)
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "Print"
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() = False Then Exit Sub

        BtnSet(False)   'Disable all buttons
        Cursor.Current = Cursors.WaitCursor

        Call PrintInvList()

        Pdoc.Generate()
        Dim frm As PreviewNew
        frm = New PreviewNew(Pdoc, "Print Invoice List (Closed) by Invoice Date Order Invoice Number", True)
        frm.Show(Me)
        frm.Dispose()
        Pdoc.Clear()
        GC.Collect()
        ' Focus is returned to this form after the preview form has been shown.
        Me.Focus()
        Cursor.Current = Cursors.Default
        BtnSet(True)
    End Sub
#End Region

#Region "Print Closed Invoice List by Date Range"
    Private Sub PrintInvList()
        Dim i As Long
        Dim iRowCount As Integer
        ' The array has indices 0 to 10. Index 0 is unused, and indices 1 to 10 hold the totals
        ' for report columns 2 to 11 in order.
        Dim TotalAmount(10) As Double        'Total Amounts
        Dim rt As C1.C1Preview.RenderTable
        Dim rtData As C1.C1Preview.RenderTable

        rt = New C1.C1Preview.RenderTable(Pdoc)
        rtData = New C1.C1Preview.RenderTable(Pdoc)

        'Page setup
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = ("Times New Roman")

        ' rt becomes the page header, so the client name, date, title, page counter and date range
        ' repeat on every page.
        Pdoc.PageLayout.PageHeader = rt
        rt.Cols(0).SizingMode = CType(2, C1.C1Preview.TableSizingModeEnum)
        rt.Cols(1).SizingMode = CType(2, C1.C1Preview.TableSizingModeEnum)
        rt.Cols(2).SizingMode = CType(2, C1.C1Preview.TableSizingModeEnum)
        rt.Style.Spacing.Bottom = "2mm"         'Space between header and detail
        rt.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        rt.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rt.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        ' Rows 0 and 2 span all three header columns, so the client name and the date range are
        ' centred across the page width.
        rt.Cells(0, 0).SpanCols = 3
        rt.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rt.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rt.Cells(0, 0).Style.FontSize = 12
        rt.Cells(0, 0).Style.FontBold = True
        rt.Cells(0, 0).Style.FontUnderline = True

        rt.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        rt.Cells(1, 0).Style.FontSize = 10
        rt.Cells(1, 0).Style.FontBold = True

        rt.Cells(1, 1).Text = "INVOICE LIST (CLOSED) BY INVOICE DATE - ORDER BY INVOICE NUMBER"
        rt.Cells(1, 1).Style.FontSize = 10
        rt.Cells(1, 1).Style.FontBold = True

        ' [PageNo] and [PageCount] are tags that the preview engine replaces during generation, so
        ' the text reads correctly on every page.
        rt.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rt.Cells(1, 2).Style.FontSize = 10
        rt.Cells(1, 2).Style.FontBold = True

        rt.Cells(2, 0).SpanCols = 3
        rt.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rt.Cells(2, 0).Text = "From Invoice Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        rt.Cells(2, 0).Style.FontSize = 10
        rt.Cells(2, 0).Style.FontBold = True

        ' Marking row group 0 to 1 (row 0 only) as a page header repeats the column headings at
        ' the top of every page the data table breaks onto.
        rtData.RowGroups(0, 1).PageHeader = True

        rtData.Cells(0, 0).Text = "INV. DATE"
        rtData.Cells(0, 1).Text = "INVOICE"
        rtData.Cells(0, 2).Text = "PARTS"
        ' The column title is spelled according to RetIsItUS, while the data always comes from the
        ' LABOUR field.
        rtData.Cells(0, 3).Text = CStr(IIf(RetIsItUS(), "LABOR", "LABOUR"))
        rtData.Cells(0, 4).Text = "SERVICE CALLS"
        rtData.Cells(0, 5).Text = "SUB-TOTAL"
        ' The GST heading is looked up for the To date, parsed from the picker's text rather than
        ' its Value.
        rtData.Cells(0, 6).Text = GetTaxText("GST", CDate(C1DToDate.Text)).ToString.Trim
        rtData.Cells(0, 7).Text = SysVar.iPstText.ToString.Trim
        rtData.Cells(0, 8).Text = "OTHER TAX (TOTAL)"
        rtData.Cells(0, 9).Text = "SUPPLIES"
        rtData.Cells(0, 10).Text = "TOTAL"
        rtData.Cells(0, 11).Text = "BALANCE"

        rtData.Cols(0).Width = 0.8
        rtData.Cols(1).Width = 0.6
        rtData.Cols(2).Width = 0.8
        rtData.Cols(3).Width = 0.8
        rtData.Cols(4).Width = 0.8
        rtData.Cols(5).Width = 0.8
        rtData.Cols(6).Width = 0.8
        rtData.Cols(7).Width = 0.8
        rtData.Cols(8).Width = 1.0
        rtData.Cols(9).Width = 0.8
        rtData.Cols(10).Width = 1.0
        rtData.Cols(11).Width = 0.9

        rtData.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        rtData.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        rtData.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rtData.Rows(0).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)

        rtData.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        rtData.Cols(3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        rtData.Cols(4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        rtData.Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        rtData.Cols(6).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        rtData.Cols(7).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        rtData.Cols(8).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        rtData.Cols(9).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        rtData.Cols(10).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        rtData.Cols(11).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        ' Row 0 holds the headings, so invoice rows start at row 1. iRowCount then moves down
        ' through the data, spacer, totals and summary rows.
        iRowCount = 1

        For i = 1 To 10
            TotalAmount(i) = 0
        Next

        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..."
        LblMsg.Refresh()

        Dim dToDate As Date
        Dim dFromDate As Date

        dToDate = CType(C1DToDate.Value, Date)
        dFromDate = CType(C1DFromDate.Value, Date)

        Dim dAmt As Double
        Dim tds As New DataSet

        Dim sCols As String = "CUST_ID, INVOICE, INVDATE, UNITNO, INVSTAT, PARTS, LABOUR, SUBTOT, SUPPLIES, LEVY, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, TOTAL, OUTSTAND, VOID, BADDEBT, SERVICECALL"


        ' Both ends of the range are inclusive. The From date and the To date are formatted by two
        ' different helpers before being placed in the SQL text.
        Dim sSql As String = "SELECT " & sCols.ToString & " FROM INVOICE WHERE (INVDATE >= '" & RetDBFromDateFormatTime(dFromDate.Date) & "' AND INVDATE <= '" & RetDBDateFormatTime(dToDate.Date) & "')"
        ' Only invoices with status CLOSED that are not void are listed.
        sSql = sSql.ToString & " AND INVSTAT = 'CLOSED' AND VOID = False"
        ' Bad-debt invoices are excluded unless ChkBadDebt is ticked.
        If ChkBadDebt.Checked = False Then sSql = sSql.ToString & " AND BADDEBT = False"
        sSql = sSql.ToString & " ORDER BY INVOICE"

        Try
            Dim ad As New VistaDB.Provider.VistaDBDataAdapter
            ad.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSql.ToString, SysVar.TConn)
            ad.Fill(tds, "INVOICE")
            ad.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            ' If the query fails, an empty INVOICE table is added, so the loop below runs zero
            ' times. The report then still shows headings with zero grand totals.
            If Not tds.Tables.Contains("INVOICE") Then tds.Tables.Add("INVOICE")
        End Try

        For j As Integer = 0 To tds.Tables("INVOICE").Rows.Count - 1
            ' A null invoice date leaves the date cell blank; the row is still printed and counted
            ' in the totals.
            If IsDBNull(tds.Tables("INVOICE").Rows(j).Item("INVDATE")) Then
            Else
                rtData.Cells(iRowCount, 0).Text = Format(tds.Tables("INVOICE").Rows(j).Item("INVDATE"), "MMM dd, yyyy")
            End If
            rtData.Cells(iRowCount, 1).Text = CType(tds.Tables("INVOICE").Rows(j).Item("INVOICE"), String)
            rtData.Cells(iRowCount, 2).Text = Format(tds.Tables("INVOICE").Rows(j).Item("PARTS"), "$###,###,##0.00")
            rtData.Cells(iRowCount, 3).Text = Format(tds.Tables("INVOICE").Rows(j).Item("LABOUR"), "$###,###,##0.00")
            rtData.Cells(iRowCount, 4).Text = Format(tds.Tables("INVOICE").Rows(j).Item("SERVICECALL"), "$###,###,##0.00")
            rtData.Cells(iRowCount, 5).Text = Format(tds.Tables("INVOICE").Rows(j).Item("SUBTOT"), "$###,###,##0.00")
            rtData.Cells(iRowCount, 6).Text = Format(tds.Tables("INVOICE").Rows(j).Item("GST"), "$###,###,##0.00")
            rtData.Cells(iRowCount, 7).Text = Format(tds.Tables("INVOICE").Rows(j).Item("PST"), "$###,###,##0.00")
            ' The OTHER TAX column adds the four OTHERTAX fields and LEVY. For example, 1.50, 0, 0
            ' and 0.25 plus a levy of 2.00 gives 3.75.
            dAmt = tds.Tables("INVOICE").Rows(j).Item("OTHERTAX1") + tds.Tables("INVOICE").Rows(j).Item("OTHERTAX2") + tds.Tables("INVOICE").Rows(j).Item("OTHERTAX3") + tds.Tables("INVOICE").Rows(j).Item("OTHERTAX4")
            dAmt = dAmt + tds.Tables("INVOICE").Rows(j).Item("LEVY")
            rtData.Cells(iRowCount, 8).Text = Format(dAmt, "$###,###,##0.00")
            rtData.Cells(iRowCount, 9).Text = Format(tds.Tables("INVOICE").Rows(j).Item("SUPPLIES"), "$###,###,##0.00")
            rtData.Cells(iRowCount, 10).Text = Format(tds.Tables("INVOICE").Rows(j).Item("TOTAL"), "$###,###,##0.00")
            rtData.Cells(iRowCount, 11).Text = Format(tds.Tables("INVOICE").Rows(j).Item("OUTSTAND"), "$###,###,##0.00")

            rtData.Rows(iRowCount).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Regular)
            ' Each total adds the same field that was just printed, so every grand total equals
            ' the sum of its column.
            TotalAmount(1) += tds.Tables("INVOICE").Rows(j).Item("PARTS")
            TotalAmount(2) += tds.Tables("INVOICE").Rows(j).Item("LABOUR")
            TotalAmount(3) += tds.Tables("INVOICE").Rows(j).Item("SERVICECALL")
            TotalAmount(4) += tds.Tables("INVOICE").Rows(j).Item("SUBTOT")
            TotalAmount(5) += tds.Tables("INVOICE").Rows(j).Item("GST")
            TotalAmount(6) += tds.Tables("INVOICE").Rows(j).Item("PST")
            ' The same dAmt shown in column 8 is added here, so that column's total matches the
            ' printed row values.
            TotalAmount(7) += dAmt
            TotalAmount(8) += tds.Tables("INVOICE").Rows(j).Item("SUPPLIES")
            TotalAmount(9) += tds.Tables("INVOICE").Rows(j).Item("TOTAL")
            TotalAmount(10) += tds.Tables("INVOICE").Rows(j).Item("OUTSTAND")
            iRowCount = iRowCount + 1
        Next j

        ' This blank row spans all 12 columns to separate the invoice rows from the totals.
        rtData.Cells(iRowCount, 0).SpanCols = 12
        rtData.Cells(iRowCount, 0).Text = "  "
        iRowCount = iRowCount + 1

        rtData.Rows(iRowCount).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        ' The label spans columns 0 and 1, so the totals that follow line up under their own
        ' columns, starting at PARTS.
        rtData.Cells(iRowCount, 0).SpanCols = 2
        rtData.Cells(iRowCount, 0).Text = " GRAND TOTALS:"
        rtData.Cells(iRowCount, 2).Text = Format(TotalAmount(1), "$###,###,##0.00")
        rtData.Cells(iRowCount, 3).Text = Format(TotalAmount(2), "$###,###,##0.00")
        rtData.Cells(iRowCount, 4).Text = Format(TotalAmount(3), "$###,###,##0.00")
        rtData.Cells(iRowCount, 5).Text = Format(TotalAmount(4), "$###,###,##0.00")
        rtData.Cells(iRowCount, 6).Text = Format(TotalAmount(5), "$###,###,##0.00")
        rtData.Cells(iRowCount, 7).Text = Format(TotalAmount(6), "$###,###,##0.00")
        rtData.Cells(iRowCount, 8).Text = Format(TotalAmount(7), "$###,###,##0.00")
        rtData.Cells(iRowCount, 9).Text = Format(TotalAmount(8), "$###,###,##0.00")
        rtData.Cells(iRowCount, 10).Text = Format(TotalAmount(9), "$###,###,##0.00")
        rtData.Cells(iRowCount, 11).Text = Format(TotalAmount(10), "$###,###,##0.00")
        iRowCount = iRowCount + 1

        rtData.Cells(iRowCount, 0).SpanCols = 12
        rtData.Cells(iRowCount, 0).Text = "  "
        iRowCount = iRowCount + 1

        rtData.Rows(iRowCount).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        rtData.Cells(iRowCount, 0).SpanCols = 11
        ' Paid is total invoiced minus outstanding balance. For example, TOTAL 1,000.00 and
        ' OUTSTAND 250.00 gives TOTAL PAID 750.00 and BALANCE 250.00.
        rtData.Cells(iRowCount, 0).Text = "TOTAL INVOICED: " & Format(TotalAmount(9), "$###,###,##0.00") & "        TOTAL PAID: " & Format(TotalAmount(9) - TotalAmount(10), "$###,###,##0.00") & "              BALANCE: " & Format(TotalAmount(10), "$###,###,##0.00")

        rtData.CellStyle.FontSize = 9
        rtData.CellStyle.Padding.All = "1mm"

        ' Borders and grid lines are set on the table style, so they apply to every row, including
        ' the spacer and summary rows.
        rtData.Style.Borders.All = New C1.C1Preview.LineDef("1pt", System.Drawing.Color.Black)
        rtData.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", System.Drawing.Color.Black)
        rtData.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", System.Drawing.Color.Black)
        rtData.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", System.Drawing.Color.Black)

        ' Only the data table goes into the body; rt was already attached as the page header
        ' above.
        Pdoc.Body.Children.Add(rtData)

        ' The rows have been copied into cell text by now, so the DataSet is no longer needed once
        ' the table is built.
        tds.Dispose()
        LblMsg.Visible = False

        GC.Collect()
    End Sub
#End Region

End Class
