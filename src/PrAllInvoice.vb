' Builds and shows a landscape invoice listing (open and closed) for a chosen invoice-date range,
' using the C1Preview document Pdoc. The user can narrow it to one customer, include bad-debt
' invoices, and pick one of three sort orders. The Preview and Print buttons first run
' ValidateRepDataInput, then PrintInvList. PrintInvList queries the INVOICE table through
' SysVar.TConn and fills a page-header table and a body table. Then Pdoc is generated, handed to
' PreviewNew, and cleared. Customer lookup passes its result back through the shared
' SysVar.iStrData field.
Imports C1.C1Preview

Public Class PrAllInvoice
    Private Sub LookCustomer()
        ' Reset the shared field before opening the lookup. Otherwise a value left by an earlier
        ' lookup could be copied into the box.
        SysVar.iStrData = " "
        Dim NewLook As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        ' The chosen code is read back from SysVar.iStrData only when the dialog returns OK, so
        ' cancelling leaves the text box unchanged.
        If NewLook.ShowDialog() = DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        NewLook.Dispose()
    End Sub
    Private Sub PrAllInvoice_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc is the form's single report document and is reused across runs, so it is released
        ' only when the form closes.
        Pdoc.Dispose()
        GC.Collect()
    End Sub
    Private Sub PrAllInvoice_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter moves focus to the next control the way Tab does. Suppressing the key press stops
        ' the Enter from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")   ' send the TAB key
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub PrAllInvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Invoice List (OPEN and CLOSED) By Invoice Date")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Invoice List (OPEN and CLOSED) By Invoice Date directly to Printer")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview Invoice List (OPEN and CLOSED) By Invoice Date")

        ToolTip.SetToolTip(Me.C1DFromDate, "Print From Invoice Date")
        ToolTip.SetToolTip(Me.C1DToDate, "Print To Invoice Date")

        ToolTip.SetToolTip(Me.ChkBadDebt, "Include Invoices Marked as Bad Debt")
        ToolTip.SetToolTip(Me.TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")
        ToolTip.SetToolTip(Me.ChkCustomer, "Check - Sort by Customer and Invoice Number")
        ToolTip.SetToolTip(Me.ChkInvoiceNumber, "Check - Sort by Invoice Number")
        ToolTip.SetToolTip(Me.ChkInvDate, "Check - Sort by Invoice Date")

        ' Defaults: no customer filter, sort by customer, and a range ending today and starting 30
        ' days before today.
        TxtCust_Code.Clear()

        ChkCustomer.Checked = True
        ChkInvDate.Checked = False
        ChkInvoiceNumber.Checked = False

        TxtCust_Code.CharacterCasing = CharacterCasing.Upper

        ' DateAdd counts calendar days back from midnight today. If today is the 31st of a 31-day
        ' month, the From date becomes the 1st.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Checks the To date, then the From date, then their order, and stops at the first failure, so
    ''' only one message box appears. An empty date or a From later than To returns False and no
    ''' report is built.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim lReturn As Boolean = True

        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            lReturn = False
        End If

        If lReturn Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
                lReturn = False
            End If
        End If

        If lReturn Then
            Dim FromDate As Date = CType(C1DFromDate.Value, Date)
            Dim ToDate As Date = CType(C1DToDate.Value, Date)
            ' Only the date parts are compared, so equal From and To dates are accepted as a
            ' one-day range.
            If FromDate.Date > ToDate.Date Then
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                lReturn = False
            End If
        End If

        ValidateRepDataInput = lReturn
    End Function
    ''' <summary>
    ''' Turns the inputs and buttons on or off together so nothing can be changed or clicked again
    ''' while a report is being built.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
        ChkInvoiceNumber.Enabled = lSet
        ChkCustomer.Enabled = lSet
        ChkInvDate.Enabled = lSet
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes a form shown with ShowDialog and returns OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() Then
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            BtnSet(False)
            ' PrintInvList only adds tables to Pdoc. Generate must come after it so the layout
            ' includes them.
            PrintInvList()
            Pdoc.Generate()
            Dim newPreview As New PreviewNew(Pdoc, "Print Invoice List (OPEN and CLOSED) By Invoice Date", False)
            newPreview.ShowDialog(Me)
            newPreview.Dispose()
            ' Clearing Pdoc after the preview closes is required. Each run adds another body
            ' table, so without this the next run would show the old table as well.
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

            PrintInvList()

            Pdoc.Generate()
            ' Same build-generate-clear sequence as Preview, but the third PreviewNew argument is
            ' True and the window is opened with Show instead of ShowDialog.
            Dim newPreview As New PreviewNew(Pdoc, "Print Invoice List (OPEN and CLOSED) By Invoice Date", True)
            newPreview.Show(Me)
            newPreview.Dispose()
            Pdoc.Clear()

            GC.Collect()
            Me.Focus()
            Cursor.Current = Cursors.Default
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
    ''' An empty box is accepted and means all customers. A non-empty code is uppercased, trimmed
    ''' and passed through FillInSpace with width 20 before looking up its COMPANY name.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim lName As String
        Dim lCode As String = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()
        If lCode.ToString.Trim.Length > 0 Then
            lCode = SysFunc.FillInSpace(lCode.ToString, 20)
            lName = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", lCode.ToString, "COMPANY", "").ToString.Trim
            If lName.ToString.Trim.Length > 0 Then
                LblCustName.Text = lName.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                ' For an unknown code the box is cleared and e.Cancel keeps focus in it. The
                ' cleared box then counts as no customer filter.
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the report content in Pdoc. Rpt becomes the page header and rpt2 holds one row per
    ''' invoice plus a spacer row and a totals row. It does not call Generate; the button handlers
    ''' do that afterwards.
    ''' </summary>
    Private Sub PrintInvList()
        Dim lRowCount As Integer
        Dim lCustCode As String
        Dim lDate, lFromDate As DateTime
        Dim lInvList As New DataSet
        Dim lQueryString As String
        Dim lQueryFields As String
        Dim cntInvoices As Integer = 0
        Dim totOutstand As Double = 0
        Dim Level_OtherTax As Double
        Dim rowIndx As Integer
        lCustCode = TxtCust_Code.Text.ToString.Trim
        ' The code is widened to 20 through FillInSpace only when it is shorter, the same width
        ' used in TxtCust_Code_Validating. This keeps the CUST_ID comparison in the query
        ' consistent with the lookup.
        If lCustCode.ToString.Length > 0 Then
            If lCustCode.ToString.Length < 20 Then
                lCustCode = SysFunc.FillInSpace(lCustCode.ToString, 20)
            End If
        End If

        Dim rpt As RenderTable
        rpt = New RenderTable(Pdoc)
        Dim rpt2 As RenderTable
        rpt2 = New RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        ' Setting rpt as the page header repeats its three rows on every page. Row 0 is the client
        ' name across all three columns, row 1 holds date, title and page number, and row 2 holds
        ' the date range.
        Pdoc.PageLayout.PageHeader = rpt
        rpt.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rpt.Cols(1).SizingMode = TableSizingModeEnum.Auto
        rpt.Cols(2).SizingMode = TableSizingModeEnum.Auto
        rpt.Style.Spacing.Bottom = "2mm"
        rpt.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        rpt.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rpt.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        rpt.Cells(0, 0).SpanCols = 3
        rpt.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rpt.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rpt.Cells(0, 0).Style.FontSize = 12
        rpt.Cells(0, 0).Style.FontBold = True
        rpt.Cells(0, 0).Style.FontUnderline = True

        rpt.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        rpt.Cells(1, 0).Style.FontSize = 10
        rpt.Cells(1, 0).Style.FontBold = True
        rpt.Cells(1, 1).Text = "Invoice List (OPEN and CLOSED) By Invoice Date"
        rpt.Cells(1, 1).Style.FontSize = 10
        rpt.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are C1Preview tags that the engine replaces with the actual
        ' numbers when the document is generated.
        rpt.Cells(1, 2).Text = "Page: " & "[PageNo]" & " of" & "  [PageCount]"
        rpt.Cells(1, 2).Style.FontSize = 10
        rpt.Cells(1, 2).Style.FontBold = True

        rpt.Cells(2, 0).SpanCols = 3
        rpt.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rpt.Cells(2, 0).Text = "From Invoice Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        rpt.Cells(2, 0).Style.FontSize = 10
        rpt.Cells(2, 0).Style.FontBold = True

        'now for second body
        rpt2.RowGroups(0, 1).PageHeader = True
        ' Row group (0,1) marks row 0 as a table header that C1Preview repeats at the top of each
        ' page the body table spans.
        rpt2.Cells(0, 0).Text = "CUSTOMER"
        rpt2.Cells(0, 1).Text = "INV. DATE"
        rpt2.Cells(0, 2).Text = "INVOICE"
        rpt2.Cells(0, 3).Text = "PARTS"
        ' The column caption is spelled according to SysFunc.RetIsItUS.
        rpt2.Cells(0, 4).Text = IIf(SysFunc.RetIsItUS(), "LABOR", "LABOUR")
        rpt2.Cells(0, 5).Text = "SERVICE CALLS"
        rpt2.Cells(0, 6).Text = "SUB-TOTAL"
        ' The caption for the first tax column comes from GetTaxText for the To date, so the label
        ' matches the end of the chosen range.
        rpt2.Cells(0, 7).Text = SysFunc.GetTaxText("GST", CType(C1DToDate.Text, Date)).ToString.Trim
        rpt2.Cells(0, 8).Text = SysVar.iPstText.ToString.Trim
        rpt2.Cells(0, 9).Text = "OTHER TAX"
        rpt2.Cells(0, 10).Text = "SUPPLIES"
        rpt2.Cells(0, 11).Text = "TOTAL"
        rpt2.Cells(0, 12).Text = "BALANCE"
        rpt2.Cells(0, 13).Text = "STATUS"

        rpt2.Cols(0).Width = CType(2.4, Unit)
        rpt2.Cols(1).Width = CType(0.9, Unit)
        rpt2.Cols(2).Width = CType(0.8, Unit)
        rpt2.Cols(3).Width = CType(0.7, Unit)
        rpt2.Cols(4).Width = CType(0.7, Unit)
        rpt2.Cols(5).Width = CType(0.7, Unit)
        rpt2.Cols(6).Width = CType(0.7, Unit)
        rpt2.Cols(7).Width = CType(0.7, Unit)
        rpt2.Cols(8).Width = CType(0.7, Unit)
        rpt2.Cols(9).Width = CType(0.9, Unit)
        rpt2.Cols(10).Width = CType(0.6, Unit)
        rpt2.Cols(11).Width = CType(0.9, Unit)
        rpt2.Cols(12).Width = CType(0.8, Unit)
        rpt2.Cols(13).Width = CType(0.7, Unit)

        rpt2.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        rpt2.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        rpt2.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rpt2.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        rpt2.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        rpt2.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        rpt2.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        rpt2.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        rpt2.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right
        rpt2.Cols(8).Style.TextAlignHorz = AlignHorzEnum.Right
        rpt2.Cols(9).Style.TextAlignHorz = AlignHorzEnum.Right
        rpt2.Cols(10).Style.TextAlignHorz = AlignHorzEnum.Right
        rpt2.Cols(11).Style.TextAlignHorz = AlignHorzEnum.Right
        rpt2.Cols(12).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Data starts at row 1 because row 0 is the header. With 3 invoices, rows 1 to 3 hold
        ' data, row 4 is the blank spacer and row 5 holds the totals.
        rowIndx = 1

        ' Refresh paints the message at once, since the query and table building below run on the
        ' UI thread before it is hidden again.
        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..."
        LblMsg.Refresh()

        lDate = CType(C1DToDate.Value, Date)
        lFromDate = CType(C1DFromDate.Value, Date)

        lQueryFields = "CUST_ID, COMPANY, INVOICE, INVDATE, UNITNO, INVSTAT, PARTS, LABOUR, SUBTOT, SUPPLIES, LEVY, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, TOTAL, OUTSTAND, VOID, BADDEBT, SERVICECALL"
        ' Both ends of the range are inclusive on INVDATE. The From and To dates go through two
        ' different SysFunc formatting calls.
        lQueryString = "SELECT " & lQueryFields.ToString & " FROM INVOICE WHERE (INVDATE >= '" & SysFunc.RetDBFromDateFormatTime(lFromDate.Date) & "' AND INVDATE <= '" & SysFunc.RetDBDateFormatTime(lDate.Date) & "')"
        If lCustCode.ToString.Trim.Length > 0 Then
            lQueryString = lQueryString & " AND CUST_ID = " & SysFunc.PrepareStr(lCustCode.ToString)
        End If
        ' Voided invoices are always left out. Bad-debt invoices are left out unless ChkBadDebt is
        ' checked.
        lQueryString = lQueryString & " AND VOID = False"
        If Not ChkBadDebt.Checked Then
            lQueryString = lQueryString & " AND BADDEBT = False"
        End If
        ' The CheckedChanged handlers allow at most one sort box to be checked, so at most one
        ' ORDER BY is appended. If all three are unchecked, no ORDER BY is added.
        If ChkCustomer.Checked Then
            lQueryString = lQueryString & " ORDER BY COMPANY, INVOICE"
        End If
        If ChkInvDate.Checked Then
            lQueryString = lQueryString & " ORDER BY INVDATE, COMPANY, INVOICE"
        End If
        If ChkInvoiceNumber.Checked Then
            lQueryString = lQueryString & " ORDER BY INVOICE"
        End If
        Try
            Dim lIBkAdptr As New VistaDB.Provider.VistaDBDataAdapter
            lIBkAdptr.SelectCommand = New VistaDB.Provider.VistaDBCommand(lQueryString.ToString, SysVar.TConn)
            lIBkAdptr.Fill(lInvList, "INVOICE")
            lIBkAdptr.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            ' On a query error the message is shown and an empty INVOICE table is added if
            ' missing. The loop below then runs zero times and the report still renders with zero
            ' totals.
            If Not lInvList.Tables.Contains("INVOICE") Then lInvList.Tables.Add("INVOICE")
        End Try
        For lRowCount = 0 To lInvList.Tables("INVOICE").Rows.Count - 1
            rpt2.Cells(rowIndx, 0).Text = lInvList.Tables("INVOICE").Rows(lRowCount).Item("COMPANY").ToString.Trim
            If Not IsDBNull(lInvList.Tables("INVOICE").Rows(lRowCount).Item("INVDATE")) Then
                rpt2.Cells(rowIndx, 1).Text = Format(lInvList.Tables("INVOICE").Rows(lRowCount).Item("INVDATE"), "MMM dd, yyyy")
            End If
            rpt2.Cells(rowIndx, 2).Text = lInvList.Tables("INVOICE").Rows(lRowCount).Item("INVOICE")
            ' Amounts use "#,###,##0.00". For example, 1234.5 prints as 1,234.50 and 0 prints as
            ' 0.00.
            rpt2.Cells(rowIndx, 3).Text = Format(lInvList.Tables("INVOICE").Rows(lRowCount).Item("PARTS"), "#,###,##0.00")
            rpt2.Cells(rowIndx, 4).Text = Format(lInvList.Tables("INVOICE").Rows(lRowCount).Item("LABOUR"), "#,###,##0.00")
            rpt2.Cells(rowIndx, 5).Text = Format(lInvList.Tables("INVOICE").Rows(lRowCount).Item("SERVICECALL"), "#,###,##0.00")
            rpt2.Cells(rowIndx, 6).Text = Format(lInvList.Tables("INVOICE").Rows(lRowCount).Item("SUBTOT"), "#,###,##0.00")
            rpt2.Cells(rowIndx, 7).Text = Format(lInvList.Tables("INVOICE").Rows(lRowCount).Item("GST"), "#,###,##0.00")
            rpt2.Cells(rowIndx, 8).Text = Format(lInvList.Tables("INVOICE").Rows(lRowCount).Item("PST"), "#,###,##0.00")
            ' OTHER TAX combines the four OTHERTAX fields and LEVY. For example, 1.00, 0, 0 and
            ' 0.25 plus a levy of 0.50 gives 1.75.
            Level_OtherTax = lInvList.Tables("INVOICE").Rows(lRowCount).Item("OTHERTAX1") + lInvList.Tables("INVOICE").Rows(lRowCount).Item("OTHERTAX2") + lInvList.Tables("INVOICE").Rows(lRowCount).Item("OTHERTAX3") + lInvList.Tables("INVOICE").Rows(lRowCount).Item("OTHERTAX4")
            'Levy is MB Surcharge
            Level_OtherTax += lInvList.Tables("INVOICE").Rows(lRowCount).Item("LEVY")
            rpt2.Cells(rowIndx, 9).Text = Format(Level_OtherTax, "#,###,##0.00")
            rpt2.Cells(rowIndx, 10).Text = Format(lInvList.Tables("INVOICE").Rows(lRowCount).Item("SUPPLIES"), "#,###,##0.00")
            rpt2.Cells(rowIndx, 11).Text = Format(lInvList.Tables("INVOICE").Rows(lRowCount).Item("TOTAL"), "#,###,##0.00")
            rpt2.Cells(rowIndx, 12).Text = Format(lInvList.Tables("INVOICE").Rows(lRowCount).Item("OUTSTAND"), "#,###,##0.00")
            rpt2.Cells(rowIndx, 13).Text = lInvList.Tables("INVOICE").Rows(lRowCount).Item("INVSTAT").ToString.Trim
            rpt2.Rows(rowIndx).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Regular)
            cntInvoices += 1
            ' The running OUTSTAND total feeds the TOTAL OUTSTANDING figure on the summary row.
            totOutstand += lInvList.Tables("INVOICE").Rows(lRowCount).Item("OUTSTAND")
            rowIndx += 1
        Next lRowCount

        ' A blank row spanning all 14 columns separates the invoice rows from the totals row.
        rpt2.Cells(rowIndx, 0).SpanCols = 14
        rpt2.Cells(rowIndx, 0).Text = "  "
        rowIndx += 1
        rpt2.Rows(rowIndx).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        rpt2.Cells(rowIndx, 0).SpanCols = 14
        ' For example, 3 invoices with 12345.6 outstanding print as "Total Invoices: 3" followed
        ' by "TOTAL OUTSTANDING: $12,345.60".
        rpt2.Cells(rowIndx, 0).Text = "Total Invoices: " & Format(cntInvoices, "###,###,##0") & "       TOTAL OUTSTANDING: " & Format(totOutstand, "$###,###,##0.00")

        rpt2.CellStyle.FontSize = 8
        rpt2.CellStyle.Padding.All = CType("1mm", Unit)
        rpt2.Style.Borders.All = New LineDef(CType("1pt", Unit), Color.Black)
        rpt2.Style.GridLines.All = New LineDef(CType("1pt", Unit), Color.Black)
        rpt2.Style.GridLines.Horz = New LineDef(CType("1pt", Unit), Color.Black)
        rpt2.Style.GridLines.Vert = New LineDef(CType("1pt", Unit), Color.Black)

        ' Only rpt2 goes into the body; rpt is already attached as the page header. The button
        ' handler clears Pdoc after each preview so these additions do not pile up.
        Pdoc.Body.Children.Add(rpt2)
        lInvList.Dispose()

        LblMsg.Visible = False
        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' Checking one sort box unchecks the other two. Unchecking sets Checked to False, which makes
    ''' the other handlers do nothing, so the calls do not loop.
    ''' </summary>
    Private Sub ChkCustomer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCustomer.CheckedChanged
        If ChkCustomer.Checked = True Then
            ChkInvDate.Checked = False
            ChkInvoiceNumber.Checked = False
        End If
    End Sub
    Private Sub ChkInvDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkInvDate.CheckedChanged
        If ChkInvDate.Checked = True Then
            ChkCustomer.Checked = False
            ChkInvoiceNumber.Checked = False
        End If
    End Sub
    Private Sub ChkInvoiceNumber_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkInvoiceNumber.CheckedChanged
        If ChkInvoiceNumber.Checked = True Then
            ChkInvDate.Checked = False
            ChkCustomer.Checked = False
        End If
    End Sub
End Class
