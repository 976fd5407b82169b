' Lets the user pick an invoice date range and two options, then builds a print document of
' outstanding invoices that have an empty customer id and previews or prints it. Both buttons run
' ValidateInvDateEntry first, then call PrintOneTimeSummary or PrintOneTime depending on the
' summary check box, call Pdoc.Generate, hand Pdoc to a PreviewNew window, and finally clear Pdoc.
' The two builders read the INVOICE table through TConn, set Pdoc's page layout and header, and
' add one table to Pdoc's body. Pdoc is shared by every run and is disposed only when the form
' closes.
Option Strict Off
Option Explicit On 

Public Class PrCashCust
    ''' <summary>
    ''' Checks the To date, then the From date, then their order, and stops at the first failure so
    ''' only one message box appears. It returns True only when both dates are set and From is not
    ''' after To. Only the date parts are compared, so a From of 10:00 and a To of 08:00 on the same
    ''' day still pass.
    ''' </summary>
    Private Function ValidateInvDateEntry() As Boolean
        Dim cdt, pdt As Date
        Dim flag As Boolean = True
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            flag = False
        End If

        If flag = True Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
                flag = False
            End If
        End If

        If flag = True Then
            ' The conversions run only after both null checks pass, because CDate on a null value
            ' would throw.
            cdt = CDate(C1DFromDate.Value)
            pdt = CDate(C1DToDate.Value)
            If cdt.Date > pdt.Date Then
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                flag = False
            End If
        End If
        Return flag
    End Function

    Private Sub PrCashCust_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Disposed here and nowhere else; the print buttons only clear Pdoc so that it can be
        ' reused on the next run.
        Pdoc.Dispose()
    End Sub

    Private Sub PrCashCust_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus to the next control like Tab, and suppressing the key press stops the
        ' focused control from also handling Enter.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrCashCust_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(BtnExit, "Close and Exit Print One-Time Customer Outstanding Invoice List")
        ToolTip.SetToolTip(BtnPrint, "Print One-Time Customer Outstanding Invoice List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview One-Time Customer Outstanding Invoice List")
        ToolTip.SetToolTip(C1DFromDate, "Print From Invoice Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Invoice Date")
        ToolTip.SetToolTip(ChkBadDebt, "Include Invoices Marked as Bad Debt")
        ToolTip.SetToolTip(ChkSummary, "Print Summary list with outstanding totals by invoice only")
        
        ' The default range covers the last 30 days plus today, because the query includes both
        ' end dates.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date

        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' When the form is shown modally, setting DialogResult closes it, and the result is OK
        ' whichever way the user leaves.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


    Private Sub BtnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValidateInvDateEntry() Then

            Cursor.Current = Cursors.WaitCursor

            ' The buttons stay disabled while Pdoc is built and shown, so a second run cannot add
            ' to the same document at the same time.
            Me.BtnPreview.Enabled = False
            Me.BtnExit.Enabled = False
            Me.BtnPrint.Enabled = False

            If ChkSummary.Checked = True Then
                PrintOneTimeSummary()
            Else
                PrintOneTime()
            End If

            ' Generate lays out the content the builder just added to Pdoc before it is handed to
            ' the preview window.
            Pdoc.Generate()

            Dim Prv As PreviewNew = New PreviewNew(Pdoc, "Cash (One-time) Customer Outstanding List", False)
            ' ShowDialog blocks until the preview closes, so the Clear below runs only after the
            ' user has finished viewing.
            Prv.ShowDialog(Me)
            Prv.Dispose()


            ' The builders add their table to Pdoc's body without removing earlier content, so
            ' this Clear is what keeps the next run from showing the previous table as well.
            Pdoc.Clear()
            GC.Collect()

            Me.BtnPreview.Enabled = True
            Me.BtnExit.Enabled = True
            Me.BtnPrint.Enabled = True

            Cursor.Current = Cursors.Default
        End If
    End Sub


    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValidateInvDateEntry() Then

            Cursor.Current = Cursors.WaitCursor

            Me.BtnPreview.Enabled = False
            Me.BtnExit.Enabled = False
            Me.BtnPrint.Enabled = False

            Cursor.Current = Cursors.WaitCursor

            If ChkSummary.Checked = True Then
                PrintOneTimeSummary()
            Else
                PrintOneTime()
            End If

            Pdoc.Generate()

            ' This differs from the preview path only in passing True to PreviewNew and in calling
            ' Show, which returns without waiting, so the lines below run straight away.
            Dim Prv As PreviewNew = New PreviewNew(Pdoc, "Cash (One-time) Customer Outstanding List", True)
            Prv.Show(Me)
            Prv.Dispose()

            Pdoc.Clear()
            GC.Collect()
            ' Focus returns to this form once the print window has been opened.
            Me.Focus()
            Cursor.Current = Cursors.Default

            Me.BtnPreview.Enabled = True
            Me.BtnExit.Enabled = True
            Me.BtnPrint.Enabled = True

        End If
    End Sub


    ''' <summary>
    ''' Builds the detailed list. A three-column page header table r holds the client name, the
    ''' date, title and page numbers, and the date range. A body table r1 has eleven columns, a
    ''' heading row that repeats on each page, one row per invoice, an empty separator row and a
    ''' grand total row. Totals(1) to (6) feed columns 3 to 8, and Totals(8) and (9) feed columns 9
    ''' and 10.
    ''' </summary>
    Private Sub PrintOneTime()
        Dim NowDate, FromDate As Date
        Dim InvNo As Long
        Dim Temptax As Double
        Dim Totals(9) As Double
        Dim Customer As String
        Dim InvNum As Integer

        Dim r As C1.C1Preview.RenderTable = New C1.C1Preview.RenderTable(Me.Pdoc)
        Dim r1 As C1.C1Preview.RenderTable = New C1.C1Preview.RenderTable(Me.Pdoc)

        ' These settings belong to the whole of Pdoc, so each builder sets them again on every
        ' run.
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"

        Pdoc.PageLayout.PageHeader = r

        ' Star sizing splits the page width equally between the three header columns.
        r.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        r.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        r.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        r.Style.Spacing.Bottom = "2mm"

        r.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Near
        r.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        r.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far

        ' The client name row spans all three columns and is centred, overriding column 0's near
        ' alignment.
        r.Cells(0, 0).SpanCols = 3
        r.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        r.Cells(0, 0).Text = iClientName.ToString.Trim
        r.Cells(0, 0).Style.FontSize = 12
        r.Cells(0, 0).Style.FontBold = True
        r.Cells(0, 0).Style.FontUnderline = True

        r.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        r.Cells(1, 0).Style.FontSize = 10
        r.Cells(1, 0).Style.FontBold = True

        r.Cells(1, 1).Text = "One-Time Customer Outstanding Invoice List"
        r.Cells(1, 1).Style.FontSize = 10
        r.Cells(1, 1).Style.FontBold = True

        ' [PageNo] and [PageCount] are tags that the preview library replaces with real numbers
        ' when the document is generated.
        r.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        r.Cells(1, 2).Style.FontSize = 10
        r.Cells(1, 2).Style.FontBold = True

        r.Cells(2, 0).SpanCols = 3
        r.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        r.Cells(2, 0).Text = "From Invoice Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        r.Cells(2, 0).Style.FontSize = 10
        r.Cells(2, 0).Style.FontBold = True


        ' Marking row 0 as a page header makes the column headings repeat at the top of every page
        ' the table runs onto.
        r1.RowGroups(0, 1).PageHeader = True

        '=== Column Headers ===
        r1.Cells(0, 0).Text = "CUSTOMER NAME"
        r1.Cells(0, 1).Text = "INV. DATE"
        r1.Cells(0, 2).Text = "INVOICE"
        r1.Cells(0, 3).Text = "PARTS"
        ' RetIsItUS chooses the spelling of the heading only; the data field read below is always
        ' LABOUR.
        r1.Cells(0, 4).Text = IIf(RetIsItUS, "LABOR", "LABOUR")
        r1.Cells(0, 5).Text = "SUB-TOTAL"
        r1.Cells(0, 6).Text = GetTaxText("GST", C1DToDate.Text).ToString.Trim 'Displays GST or VAT
        ' The PST heading comes from iPstText, while the GST heading above depends on the To date
        ' text passed to GetTaxText.
        r1.Cells(0, 7).Text = iPstText.ToString.Trim
        r1.Cells(0, 8).Text = "OTHER TAX (TOTAL)"
        r1.Cells(0, 9).Text = "TOTAL"
        r1.Cells(0, 10).Text = "BALANCE"


        '==== pageheader's format setting ====
        r1.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        ' The widths add up to 9.5, with the customer name column taking the largest share.
        r1.Cols(0).Width = 2.2
        r1.Cols(1).Width = 0.7
        r1.Cols(2).Width = 0.7
        r1.Cols(3).Width = 0.7
        r1.Cols(4).Width = 0.7
        r1.Cols(5).Width = 0.8
        r1.Cols(6).Width = 0.6
        r1.Cols(7).Width = 0.6
        r1.Cols(8).Width = 0.9
        r1.Cols(9).Width = 0.8
        r1.Cols(10).Width = 0.8

        r1.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        r1.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        r1.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)


        InvNum = 1              'Initialis 1 to account for 1 row for the column heading
        For tt As Long = 1 To 9
            Totals(tt) = 0
        Next

        ' Refresh paints the label now, because the query and the row loop below run before the
        ' form gets a chance to repaint.
        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..."
        LblMsg.Refresh()
        ' NowDate holds the chosen To date, not today's date.
        NowDate = CDate(C1DToDate.Value)
        FromDate = CDate(C1DFromDate.Value)
        Dim invDs As DataSet = New DataSet
        Dim SqlStr, sFields As String
        Dim ii As Integer

        sFields = "CUST_ID, INVOICE, BADDEBT, VOID, INVDATE, TOTAL, AMT_PAID, OUTSTAND, " &
                        "SUBTOT, PARTS, LABOUR, GST, PST, LEVY, OTHERTAX1, OTHERTAX2, " &
                        "OTHERTAX3, OTHERTAX4, INVSTAT, COMPANY, PHONE"

        ' STATUS must equal 'DUE ' exactly, including the trailing space as written.
        SqlStr = "SELECT " & sFields.ToString & " FROM INVOICE " &
                  "WHERE STATUS = 'DUE '"

        ' Both ends of the range are included. The lower bound is formatted with
        ' RetDBFromDateFormatTime and the upper bound with RetDBDateFormatTime.
        SqlStr = SqlStr.ToString & " AND (INVDATE >= '" & RetDBFromDateFormatTime(FromDate.Date) & "' AND INVDATE <= '" & RetDBDateFormatTime(NowDate.Date) & "')"

        ' Both branches keep only invoices that are not void and have INVSTAT CLOSED. Leaving the
        ' box unchecked also drops bad-debt invoices, while checking it lets them through.
        If ChkBadDebt.Checked = False Then
            SqlStr = SqlStr.ToString & " AND VOID = False AND INVSTAT = 'CLOSED' AND BADDEBT = False"
        Else
            SqlStr = SqlStr.ToString & " AND VOID = False AND INVSTAT = 'CLOSED'"
        End If

        ' Only invoices with an empty CUST_ID are listed, so the name shown comes from the
        ' invoice's own COMPANY and PHONE fields.
        SqlStr = SqlStr.ToString & " AND CUST_ID = ''"

        ' Sorting by company and then by date keeps each company's invoices together and in date
        ' order.
        SqlStr = SqlStr.ToString & " ORDER BY COMPANY, INVDATE"

        ' If the query fails, the error is shown and an empty INVOICE table is added. The loop
        ' then runs zero times and the report still prints its headings and zero totals.
        Try
            Dim DbAdp As New VistaDB.Provider.VistaDBDataAdapter
            DbAdp.SelectCommand = New VistaDB.Provider.VistaDBCommand(SqlStr.ToString, TConn)
            DbAdp.Fill(invDs, "INVOICE")
            DbAdp.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            If Not invDs.Tables.Contains("INVOICE") Then invDs.Tables.Add("INVOICE")
        End Try

        ' ii indexes the data rows and InvNum indexes the table rows, so InvNum is always ii + 1
        ' inside the loop.
        For ii = 0 To invDs.Tables("INVOICE").Rows.Count - 1

            ' With Option Strict Off, the Object from the row is converted to Long implicitly, and
            ' later to text the same way.
            InvNo = invDs.Tables("INVOICE").Rows(ii).Item("INVOICE")

            Customer = invDs.Tables("INVOICE").Rows(ii).Item("COMPANY").ToString.Trim & "  " & ReturnPhoneFormat(invDs.Tables("INVOICE").Rows(ii).Item("PHONE").ToString)

            r1.Cells(InvNum, 0).Text = Customer.ToString.Trim

            ' A null invoice date leaves the date cell blank rather than failing to format.
            If Not IsDBNull(invDs.Tables("INVOICE").Rows(ii).Item("INVDATE")) Then
                r1.Cells(InvNum, 1).Text = Format(invDs.Tables("INVOICE").Rows(ii).Item("INVDATE"), "MMM dd, yyyy")
            End If

            r1.Cells(InvNum, 2).Text = InvNo

            ' This pattern turns 1234.5 into $1,234.50 and 0 into $0.00, because the zero
            ' placeholders always print.
            r1.Cells(InvNum, 3).Text = Format(invDs.Tables("INVOICE").Rows(ii).Item("PARTS"), "$###,###,##0.00")
            r1.Cells(InvNum, 4).Text = Format(invDs.Tables("INVOICE").Rows(ii).Item("LABOUR"), "$###,###,##0.00")
            r1.Cells(InvNum, 5).Text = Format(invDs.Tables("INVOICE").Rows(ii).Item("SUBTOT"), "$###,###,##0.00")
            r1.Cells(InvNum, 6).Text = Format(invDs.Tables("INVOICE").Rows(ii).Item("GST"), "$###,###,##0.00")
            r1.Cells(InvNum, 7).Text = Format(invDs.Tables("INVOICE").Rows(ii).Item("PST"), "$###,###,##0.00")

            ' The OTHER TAX column is the sum of the four OTHERTAX fields plus LEVY. For example,
            ' 1.00 + 2.00 + 0 + 0 plus a levy of 0.50 shows as $3.50. Adding these Object values
            ' relies on none of them being null.
            Temptax = invDs.Tables("INVOICE").Rows(ii).Item("OTHERTAX1") + invDs.Tables("INVOICE").Rows(ii).Item("OTHERTAX2") + invDs.Tables("INVOICE").Rows(ii).Item("OTHERTAX3") + invDs.Tables("INVOICE").Rows(ii).Item("OTHERTAX4")
            Temptax = Temptax + invDs.Tables("INVOICE").Rows(ii).Item("LEVY") 'Add Levy
            r1.Cells(InvNum, 8).Text = Format(Temptax, "$###,###,##0.00")

            r1.Cells(InvNum, 9).Text = Format(invDs.Tables("INVOICE").Rows(ii).Item("TOTAL"), "$###,###,##0.00")
            r1.Cells(InvNum, 10).Text = Format(invDs.Tables("INVOICE").Rows(ii).Item("OUTSTAND"), "$###,###,##0.00")

            ' Running totals are built from the same raw values as the cells, so the grand total
            ' row matches the column contents.
            Totals(1) = Totals(1) + invDs.Tables("INVOICE").Rows(ii).Item("PARTS")
            Totals(2) = Totals(2) + invDs.Tables("INVOICE").Rows(ii).Item("LABOUR")
            Totals(3) = Totals(3) + invDs.Tables("INVOICE").Rows(ii).Item("SUBTOT")
            Totals(4) = Totals(4) + invDs.Tables("INVOICE").Rows(ii).Item("GST")
            Totals(5) = Totals(5) + invDs.Tables("INVOICE").Rows(ii).Item("PST")
            Totals(6) = Totals(6) + Temptax
            Totals(8) = Totals(8) + invDs.Tables("INVOICE").Rows(ii).Item("TOTAL")
            Totals(9) = Totals(9) + invDs.Tables("INVOICE").Rows(ii).Item("OUTSTAND")

            r1.Cells(InvNum, 3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
            r1.Cells(InvNum, 4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
            r1.Cells(InvNum, 5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
            r1.Cells(InvNum, 6).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
            r1.Cells(InvNum, 7).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
            r1.Cells(InvNum, 8).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
            r1.Cells(InvNum, 9).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
            r1.Cells(InvNum, 10).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far

            ' Detail rows use 7-point regular text, smaller than the 8-point bold heading row.
            r1.Rows(InvNum).Style.Font = New System.Drawing.Font("Times New Roman", 7, FontStyle.Regular)

            InvNum = InvNum + 1
        Next

        ' After the loop, InvNum points just past the last data row. That row is left empty and
        ' spans all eleven columns as a separator, and the totals go on the next row. With three
        ' invoices, rows 1 to 3 hold data, row 4 is the separator and row 5 holds the totals.
        r1.Cells(InvNum, 0).SpanCols = 11
        InvNum = InvNum + 1
        r1.Cells(InvNum, 0).Text = " GRAND TOTALS:"
        r1.Cells(InvNum, 3).Text = Format(Totals(1), "$###,###,##0.00")
        r1.Cells(InvNum, 4).Text = Format(Totals(2), "$###,###,##0.00")
        r1.Cells(InvNum, 5).Text = Format(Totals(3), "$###,###,##0.00")
        r1.Cells(InvNum, 6).Text = Format(Totals(4), "$###,###,##0.00")
        r1.Cells(InvNum, 7).Text = Format(Totals(5), "$###,###,##0.00")
        r1.Cells(InvNum, 8).Text = Format(Totals(6), "$###,###,##0.00")
        r1.Cells(InvNum, 9).Text = Format(Totals(8), "$###,###,##0.00")
        r1.Cells(InvNum, 10).Text = Format(Totals(9), "$###,###,##0.00")

        r1.Cells(InvNum, 3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        r1.Cells(InvNum, 4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        r1.Cells(InvNum, 5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        r1.Cells(InvNum, 6).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        r1.Cells(InvNum, 7).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        r1.Cells(InvNum, 8).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        r1.Cells(InvNum, 9).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        r1.Cells(InvNum, 10).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far

        r1.Rows(InvNum).Style.Font = New System.Drawing.Font("Times New Roman", 7, FontStyle.Bold)


        ' Every cell gets 1mm padding and 1pt black borders and grid lines.
        r1.CellStyle.FontSize = 9
        r1.CellStyle.Padding.All = "1mm"
        r1.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        r1.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        r1.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        r1.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)
        ' Adding r1 to the body is what puts the table in the document; the caller's Clear removes
        ' it again after output.
        Pdoc.Body.Children.Add(r1)

        LblMsg.Visible = False
        invDs.Dispose()
        GC.Collect()
    End Sub


    ''' <summary>
    ''' Builds the shorter list. It uses the same filters, ordering and header layout as the
    ''' detailed list, but has no tax columns and uses larger fonts. r1 has eight columns, and
    ''' Totals(1) to (5) feed columns 3 to 7.
    ''' </summary>
    Private Sub PrintOneTimeSummary()
        Dim NowDate, FromDate As Date
        Dim InvNo As Long
        Dim Totals(5) As Double
        Dim Customer As String
        Dim InvNum As Integer

        Dim r As C1.C1Preview.RenderTable = New C1.C1Preview.RenderTable(Me.Pdoc)
        Dim r1 As C1.C1Preview.RenderTable = New C1.C1Preview.RenderTable(Me.Pdoc)

        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"

        Pdoc.PageLayout.PageHeader = r

        r.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        r.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        r.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        r.Style.Spacing.Bottom = "2mm"

        r.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Near
        r.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        r.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far

        r.Cells(0, 0).SpanCols = 3
        r.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        r.Cells(0, 0).Text = iClientName.ToString.Trim
        r.Cells(0, 0).Style.FontSize = 12
        r.Cells(0, 0).Style.FontBold = True
        r.Cells(0, 0).Style.FontUnderline = True

        r.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        r.Cells(1, 0).Style.FontSize = 10
        r.Cells(1, 0).Style.FontBold = True

        ' Only this title text in the page header differs from the detailed list's header.
        r.Cells(1, 1).Text = "One-Time Customer Summary Outstanding Invoice List"
        r.Cells(1, 1).Style.FontSize = 10
        r.Cells(1, 1).Style.FontBold = True

        r.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        r.Cells(1, 2).Style.FontSize = 10
        r.Cells(1, 2).Style.FontBold = True

        r.Cells(2, 0).SpanCols = 3
        r.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        r.Cells(2, 0).Text = "From Invoice Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        r.Cells(2, 0).Style.FontSize = 10
        r.Cells(2, 0).Style.FontBold = True


        r1.RowGroups(0, 1).PageHeader = True

        '=== Column Headers ===
        r1.Cells(0, 0).Text = "CUSTOMER NAME"
        r1.Cells(0, 1).Text = "INV. DATE"
        r1.Cells(0, 2).Text = "INVOICE"
        r1.Cells(0, 3).Text = "PARTS"
        r1.Cells(0, 4).Text = IIf(RetIsItUS, "LABOR", "LABOUR")
        r1.Cells(0, 5).Text = "SUB-TOTAL"
        r1.Cells(0, 6).Text = "TOTAL"
        r1.Cells(0, 7).Text = "BALANCE"

        '==== pageheader's format setting ====
        r1.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        r1.Cols(0).Width = 2.4
        r1.Cols(1).Width = 0.9
        r1.Cols(2).Width = 0.8
        r1.Cols(3).Width = 0.9
        r1.Cols(4).Width = 0.9
        r1.Cols(5).Width = 0.9
        r1.Cols(6).Width = 1
        r1.Cols(7).Width = 1

        ' Here right alignment is set on whole columns, so the total row is aligned without the
        ' per-cell settings that the detailed list needs.
        r1.Cols(3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        r1.Cols(4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        r1.Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        r1.Cols(6).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        r1.Cols(7).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far

        r1.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        r1.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        r1.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)


        InvNum = 1              'Initialis 1 to account for 1 row for the column heading
        For tt As Long = 1 To 5
            Totals(tt) = 0
        Next

        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..."
        LblMsg.Refresh()
        NowDate = CDate(C1DToDate.Value)
        FromDate = CDate(C1DFromDate.Value)
        Dim invDs As DataSet = New DataSet
        Dim SqlStr, sFields As String
        Dim ii As Integer

        ' The tax and levy fields are left out because this list shows no tax columns.
        sFields = "CUST_ID, INVOICE, BADDEBT, VOID, INVDATE, CUST_ID, TOTAL, OUTSTAND, " &
                    "SUBTOT, PARTS, LABOUR, INVSTAT, COMPANY, PHONE"

        SqlStr = "SELECT " & sFields.ToString & " FROM INVOICE " &
                  "WHERE STATUS = 'DUE '"

        SqlStr = SqlStr.ToString & " AND (INVDATE >= '" & RetDBFromDateFormatTime(FromDate.Date) & "' AND INVDATE <= '" & RetDBDateFormatTime(NowDate.Date) & "')"

        If ChkBadDebt.Checked = False Then
            SqlStr = SqlStr.ToString & " AND VOID = False AND INVSTAT = 'CLOSED' AND BADDEBT = False"
        Else
            SqlStr = SqlStr.ToString & " AND VOID = False AND INVSTAT = 'CLOSED'"
        End If

        SqlStr = SqlStr.ToString & " AND CUST_ID = ''"

        SqlStr = SqlStr.ToString & " ORDER BY COMPANY, INVDATE"

        Try
            Dim DbAdp As New VistaDB.Provider.VistaDBDataAdapter
            DbAdp.SelectCommand = New VistaDB.Provider.VistaDBCommand(SqlStr.ToString, TConn)
            DbAdp.Fill(invDs, "INVOICE")
            DbAdp.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            If Not invDs.Tables.Contains("INVOICE") Then invDs.Tables.Add("INVOICE")
        End Try

        For ii = 0 To invDs.Tables("INVOICE").Rows.Count - 1

            InvNo = invDs.Tables("INVOICE").Rows(ii).Item("INVOICE")

            Customer = invDs.Tables("INVOICE").Rows(ii).Item("COMPANY").ToString.Trim & "  " & ReturnPhoneFormat(invDs.Tables("INVOICE").Rows(ii).Item("PHONE").ToString)

            r1.Cells(InvNum, 0).Text = Customer.ToString.Trim

            If Not IsDBNull(invDs.Tables("INVOICE").Rows(ii).Item("INVDATE")) Then
                r1.Cells(InvNum, 1).Text = Format(invDs.Tables("INVOICE").Rows(ii).Item("INVDATE"), "MMM dd, yyyy")
            End If

            r1.Cells(InvNum, 2).Text = InvNo

            r1.Cells(InvNum, 3).Text = Format(invDs.Tables("INVOICE").Rows(ii).Item("PARTS"), "$###,###,##0.00")
            r1.Cells(InvNum, 4).Text = Format(invDs.Tables("INVOICE").Rows(ii).Item("LABOUR"), "$###,###,##0.00")
            r1.Cells(InvNum, 5).Text = Format(invDs.Tables("INVOICE").Rows(ii).Item("SUBTOT"), "$###,###,##0.00")
            ' TOTAL and OUTSTAND move to columns 6 and 7 because the tax columns are absent.
            r1.Cells(InvNum, 6).Text = Format(invDs.Tables("INVOICE").Rows(ii).Item("TOTAL"), "$###,###,##0.00")
            r1.Cells(InvNum, 7).Text = Format(invDs.Tables("INVOICE").Rows(ii).Item("OUTSTAND"), "$###,###,##0.00")

            Totals(1) = Totals(1) + invDs.Tables("INVOICE").Rows(ii).Item("PARTS")
            Totals(2) = Totals(2) + invDs.Tables("INVOICE").Rows(ii).Item("LABOUR")
            Totals(3) = Totals(3) + invDs.Tables("INVOICE").Rows(ii).Item("SUBTOT")
            Totals(4) = Totals(4) + invDs.Tables("INVOICE").Rows(ii).Item("TOTAL")
            Totals(5) = Totals(5) + invDs.Tables("INVOICE").Rows(ii).Item("OUTSTAND")

            r1.Cells(InvNum, 3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
            r1.Cells(InvNum, 4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
            r1.Cells(InvNum, 5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
            r1.Cells(InvNum, 6).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
            r1.Cells(InvNum, 7).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far

            r1.Rows(InvNum).Style.Font = New System.Drawing.Font("Times New Roman", 10, FontStyle.Regular)

            InvNum = InvNum + 1
        Next

        ' As in the detailed list, the row after the last invoice is an empty separator spanning
        ' all eight columns, and the totals follow on the next row.
        r1.Cells(InvNum, 0).SpanCols = 8
        InvNum = InvNum + 1
        r1.Cells(InvNum, 0).Text = " GRAND TOTALS:"
        r1.Cells(InvNum, 3).Text = Format(Totals(1), "$###,###,##0.00")
        r1.Cells(InvNum, 4).Text = Format(Totals(2), "$###,###,##0.00")
        r1.Cells(InvNum, 5).Text = Format(Totals(3), "$###,###,##0.00")
        r1.Cells(InvNum, 6).Text = Format(Totals(4), "$###,###,##0.00")
        r1.Cells(InvNum, 7).Text = Format(Totals(5), "$###,###,##0.00")

        r1.Rows(InvNum).Style.Font = New System.Drawing.Font("Times New Roman", 10, FontStyle.Bold)

        r1.CellStyle.FontSize = 10
        r1.CellStyle.Padding.All = "1mm"
        r1.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        r1.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        r1.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        r1.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)
        Pdoc.Body.Children.Add(r1)

        ' The dataset is released once all of its values have been copied into the table cells.
        invDs.Dispose()
        LblMsg.Visible = False
        GC.Collect()
    End Sub

End Class
