' Builds and shows a landscape report of open, non-void invoices within an invoice-date range,
' optionally limited to one customer and optionally including invoices marked as bad debt. The
' Preview and Print buttons both validate the dates, disable the inputs, have PrintInvList fill
' the form's shared Pdoc document, generate it, pass it to a PreviewNew window, and then clear
' Pdoc so the next run starts from an empty body. PrintInvList reads INVOICE sorted by customer
' and invoice. It writes a shaded heading and detail rows for each customer, a totals row whenever
' the customer changes, and grand totals at the end. The customer box can be filled from the
' LookCust dialog and is checked against CUSTOMER when it validates. Option Compare Text makes the
' = and <> string comparisons in this class ignore case.
Option Compare Text

Imports C1.C1Preview

Public Class PrInvOpen
    '
    '
    '
    Private Sub LookCustomer()
        ' Opens the customer lookup, seeded with the current box text and the CUSTID argument;
        ' both the F5 key and a double click on the box call it.
        Dim fLook As LookCust
        '
        SysVar.iStrData = " "
        fLook = New LookCust(Me.TxtCust_Code.Text.ToString, "CUSTID")
        If fLook.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Me.TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        fLook.Dispose()
        '
    End Sub

    ''' <summary>
    ''' Pdoc is disposed here, so no report can be generated on this form instance after it starts
    ''' closing.
    ''' </summary>
    Private Sub PrInvOpen_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '
        Me.Pdoc.Dispose()
        GC.Collect()
        '
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so the user can step through the fields; SuppressKeyPress keeps the
    ''' Enter itself from reaching the focused control.
    ''' </summary>
    Private Sub PrInvOpen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrInvOpen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Invoice List (Open)")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Open Invoice List directly to Printer")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview Open Invoice List")
        ToolTip.SetToolTip(Me.C1DFromDate, "Print From Invoice Date")
        ToolTip.SetToolTip(Me.C1DToDate, "Print To Invoice Date")
        ToolTip.SetToolTip(Me.ChkBadDebt, "Include Invoices Marked as Bad Debt")
        ToolTip.SetToolTip(Me.TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")
        Me.TxtCust_Code.Clear()
        ' The default range runs from today minus 30 days to today.
        Me.C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        Me.C1DToDate.Value = Now.Date
        Cursor.Current = System.Windows.Forms.Cursors.Default
        '
    End Sub

    ''' <summary>
    ''' Checks the To date, then the From date, then their order, stopping at the first failure so
    ''' only one message appears. The comparison uses .Date and a strict &gt;, so equal From and To
    ''' dates pass as a one-day range.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        '
        Dim lReturn As Boolean = True
        Dim DtFrom, dtTo As Date
        '
        '
        If Me.C1DToDate.ValueIsDbNull = True Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            lReturn = False
        End If
        If lReturn = True Then
            If Me.C1DFromDate.ValueIsDbNull = True Then
                MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
                lReturn = False
            End If
        End If
        If lReturn = True Then
            DtFrom = Me.C1DFromDate.Value
            dtTo = Me.C1DToDate.Value
            If DtFrom.Date > dtTo.Date Then
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                lReturn = False
            End If
        End If
        '
        Return lReturn
        '
    End Function

    ''' <summary>
    ''' Disables the inputs and buttons while a report is built and re-enables them afterwards, so a
    ''' second click cannot start another build on the same Pdoc.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        '
        Me.BtnPreview.Enabled = lSet
        Me.BtnExit.Enabled = lSet
        Me.BtnPrint.Enabled = lSet
        Me.C1DFromDate.Enabled = lSet
        Me.C1DToDate.Enabled = lSet
        Me.TxtCust_Code.Enabled = lSet
        '
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it was opened with ShowDialog.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        '
        Me.DialogResult = Windows.Forms.DialogResult.OK
        '
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        '
        If Me.ValidateRepDataInput = True Then
            ' Nothing runs unless validation passes, so PrintInvList can assume both dates are set
            ' and in order.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Me.BtnSet(False)
            '
            Me.PrintInvList()
            ' PrintInvList only adds content to Pdoc; Generate must follow it before the document
            ' is handed to the preview window.
            Pdoc.Generate()
            '
            Dim fPrev As New PreviewNew(Me.Pdoc, "Print Invoice List (OPEN)", False)
            ' ShowDialog blocks until the preview closes, so the Clear below happens only after
            ' the user is done with the document.
            fPrev.ShowDialog(Me)
            fPrev.Dispose()
            '
            Me.Pdoc.Clear()
            GC.Collect()
            '
            Me.BtnSet(True)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
        '
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        '
        If Me.ValidateRepDataInput = True Then
            Me.BtnSet(False)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Me.PrintInvList()
            Pdoc.Generate()
            '
            Dim fPrev As New PreviewNew(Me.Pdoc, "Print Invoice List (OPEN)", True)
            fPrev.Show(Me)
            fPrev.Dispose()
            '
            Me.Pdoc.Clear()
            GC.Collect()
            '
            Me.Focus()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Me.BtnSet(True)
        End If
    End Sub

    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        Me.LookCustomer()
    End Sub

    ''' <summary>
    ''' F5 opens the same lookup as a double click; Handled marks the key as consumed.
    ''' </summary>
    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            Me.LookCustomer()
        End If
    End Sub

    ''' <summary>
    ''' An empty box passes, meaning all customers. A non-empty code is upper-cased, trimmed and
    ''' passed through FillInSpace at width 20 before the CUSTOMER lookup. If no company name is
    ''' found, the box is cleared and Cancel keeps focus in it.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim lCode, lName As String
        '
        lCode = Me.TxtCust_Code.Text.ToString.ToUpper.Trim
        Me.LblCustName.ResetText()
        If lCode.ToString.Trim.Length > 0 Then
            lCode = FillInSpace(lCode.ToString, 20)
            lName = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", lCode.ToString, "COMPANY", "").ToString.Trim
            If lName.ToString.Trim.Length > 0 Then
                Me.LblCustName.Text = lName.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                Me.TxtCust_Code.Clear()
                e.Cancel = True
            End If
            '
        End If
    End Sub

    ''' <summary>
    ''' Lays out the page header and the body table, queries the open invoices, and writes detail,
    ''' customer-total and grand-total rows into iRepBody, which is then added to Pdoc.Body. The
    ''' caller must call Pdoc.Generate afterwards.
    ''' </summary>
    Private Sub PrintInvList()
        '
        Dim iry As Integer
        Dim lDesc, lCustId, lInvCustId As String
        ' Both arrays have indexes 0 to 8 but only 1 to 8 are used: parts, labour, service calls,
        ' subtotal, GST, PST, other tax including levy, and total, which match report columns 2 to
        ' 9.
        Dim dGrandTotArr(8), dCustTotArr(8) As Double
        Dim iCntX As Long
        Dim dPst As Double

        'Define the report document
        lCustId = Me.TxtCust_Code.Text.ToString.Trim
        ' An empty code means no customer filter. A shorter code goes through FillInSpace at width
        ' 20, the same form the Validating handler uses for CUST_ID.
        If lCustId.ToString.Length > 0 Then
            If lCustId.ToString.Length < 20 Then lCustId = FillInSpace(lCustId.ToString, 20)
        End If
        '
        Dim iReportTable As New RenderTable(Pdoc)
        Dim iRepBody As New RenderTable(Pdoc)
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        ' iReportTable becomes the page header, so it repeats on every page, while iRepBody goes
        ' into the body.
        Pdoc.PageLayout.PageHeader = iReportTable
        '
        iReportTable.Cols(0).SizingMode = TableSizingModeEnum.Auto
        iReportTable.Cols(1).SizingMode = TableSizingModeEnum.Auto
        iReportTable.Cols(2).SizingMode = TableSizingModeEnum.Auto
        iReportTable.Style.Spacing.Bottom = "2mm"
        iReportTable.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        iReportTable.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        iReportTable.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        '
        iReportTable.Cells(0, 0).SpanCols = 3
        iReportTable.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        iReportTable.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        iReportTable.Cells(0, 0).Style.FontSize = 12
        iReportTable.Cells(0, 0).Style.FontBold = True
        iReportTable.Cells(0, 0).Style.FontUnderline = True
        '
        iReportTable.Cells(1, 0).Text = "Date: " + Format(Now.Date, "MMM dd, yyyy")
        iReportTable.Cells(1, 0).Style.FontSize = 10
        iReportTable.Cells(1, 0).Style.FontBold = True
        iReportTable.Cells(1, 1).Text = "INVOICE LIST (OPEN)"
        iReportTable.Cells(1, 1).Style.FontSize = 10
        iReportTable.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that the print document replaces on each page when it
        ' is generated.
        iReportTable.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        iReportTable.Cells(1, 2).Style.FontSize = 10
        iReportTable.Cells(1, 2).Style.FontBold = True
        '
        iReportTable.Cells(2, 0).SpanCols = 3
        iReportTable.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        iReportTable.Cells(2, 0).Text = "From Invoice Date: " + Format(Me.C1DFromDate.Value, "MMM dd, yyyy") + " TO: " + Format(Me.C1DToDate.Value, "MMM dd, yyyy")
        iReportTable.Cells(2, 0).Style.FontSize = 10
        iReportTable.Cells(2, 0).Style.FontBold = True
        '
        iRepBody.RowGroups(0, 1).PageHeader = True
        iRepBody.Cells(0, 0).Text = "INV. DATE"
        iRepBody.Cells(0, 1).Text = "INVOICE"
        iRepBody.Cells(0, 2).Text = "PARTS"
        iRepBody.Cells(0, 3).Text = IIf(SysFunc.RetIsItUS, "LABOR", "LABOUR")
        iRepBody.Cells(0, 4).Text = "SERVICE CALLS"
        iRepBody.Cells(0, 5).Text = "SUB-TOTAL"
        ' The GST heading comes from GetTaxText for the To date, parsed here from the control's
        ' text.
        iRepBody.Cells(0, 6).Text = SysFunc.GetTaxText("GST", CDate(Me.C1DToDate.Text).Date).ToString.Trim
        iRepBody.Cells(0, 7).Text = SysVar.iPstText.ToString.Trim
        iRepBody.Cells(0, 8).Text = "OTHER TAX (TOTAL)"
        iRepBody.Cells(0, 9).Text = "TOTAL"
        iRepBody.Cols(0).Width = 1.0
        iRepBody.Cols(1).Width = 0.8
        iRepBody.Cols(2).Width = 1.0
        iRepBody.Cols(3).Width = 1.0
        iRepBody.Cols(4).Width = 1.0
        iRepBody.Cols(5).Width = 1.0
        iRepBody.Cols(6).Width = 1.0
        iRepBody.Cols(7).Width = 1.0
        iRepBody.Cols(8).Width = 1.1
        iRepBody.Cols(9).Width = 1.1
        iRepBody.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        iRepBody.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        iRepBody.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        iRepBody.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        iRepBody.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        iRepBody.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        iRepBody.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        iRepBody.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        iRepBody.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        iRepBody.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right
        iRepBody.Cols(8).Style.TextAlignHorz = AlignHorzEnum.Right
        iRepBody.Cols(9).Style.TextAlignHorz = AlignHorzEnum.Right
        ' iry always points at the next empty body row; row 0 holds the column titles.
        iry = 1
        '
        'Report Data 
        Dim DateNow, DateFrom As Date
        Dim ds As DataSet
        Dim tstring As String
        Dim SCmd As VistaDB.Provider.VistaDBCommand = Nothing
        Dim vsaAdp As VistaDB.Provider.VistaDBDataAdapter
        Dim lStartPage As Boolean = True
        Dim lDataYes As Boolean = False
        '
        For iCntX = 1 To 8
            dGrandTotArr(iCntX) = 0
        Next
        Me.LblMsg.Visible = True
        Me.LblMsg.Text = "Processing Invoice List..."
        Me.LblMsg.Refresh()
        DateNow = Me.C1DToDate.Value
        DateFrom = Me.C1DFromDate.Value
        ds = New DataSet
        tstring = "CUST_ID, INVOICE, INVDATE, INVSTAT, PARTS, LABOUR, SUBTOT, SUPPLIES, LEVY, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, TOTAL, OUTSTAND, VOID, BADDEBT, SERVICECALL"
        ' The date bounds are built into the SQL as text by RetDBFromDateFormatTime and
        ' RetDBDateFormatTime, while the customer code goes in as the @CUST_ID parameter.
        tstring = "SELECT " + tstring.ToString + " FROM INVOICE " + "WHERE (INVDATE >= '" + RetDBFromDateFormatTime(DateFrom.Date) + "' AND INVDATE <= '" + RetDBDateFormatTime(DateNow.Date) + "')"
        If lCustId.ToString.Trim.Length > 0 Then tstring = tstring.ToString + " AND CUST_ID = @CUST_ID"
        ' The status literal is compared with its two trailing spaces included.
        tstring = tstring.ToString + " AND INVSTAT = 'OPEN  ' AND VOID = False"
        If Me.ChkBadDebt.Checked = False Then
            tstring = tstring.ToString + " AND BADDEBT = False"
        End If
        ' The sort by CUST_ID is what the customer-break logic below depends on: each customer's
        ' invoices arrive together, so each customer gets one heading and one totals row.
        tstring = tstring.ToString + " ORDER BY CUST_ID, INVOICE"
        Try
            vsaAdp = New VistaDB.Provider.VistaDBDataAdapter
            SCmd = New VistaDB.Provider.VistaDBCommand(tstring.ToString, SysVar.TConn)
            If lCustId.ToString.Trim.Length > 0 Then SCmd.Parameters.AddWithValue("@CUST_ID", lCustId.ToString)
            vsaAdp.SelectCommand = SCmd
            vsaAdp.Fill(ds, "INVOICE")
            vsaAdp.Dispose()
            SCmd.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            If Not ds.Tables.Contains("INVOICE") Then ds.Tables.Add("INVOICE")
            If SCmd IsNot Nothing Then SCmd.Dispose()
        End Try
        lInvCustId = ""
        For iRec = 0 To ds.Tables("INVOICE").Rows.Count - 1
            ' A customer break happens when the trimmed current CUST_ID differs from the last one
            ' seen. lInvCustId starts as "" so the first row always breaks, and Option Compare
            ' Text makes the test ignore case.
            If lInvCustId.ToString.Trim.ToUpper <> ds.Tables("INVOICE").Rows.Item(iRec).Item("CUST_ID").ToString.Trim Then
                ' lStartPage is still True only on the first row, so no totals row is printed
                ' before the first customer.
                If lStartPage = False Then
                    iRepBody.Cells(iry, 0).SpanCols = 2
                    iRepBody.Cells(iry, 0).Text = " CUSTOMER TOTALS:"
                    iRepBody.Cells(iry, 2).Text = Format(dCustTotArr(1), "$###,###,##0.00")
                    iRepBody.Cells(iry, 3).Text = Format(dCustTotArr(2), "$###,###,##0.00")
                    iRepBody.Cells(iry, 4).Text = Format(dCustTotArr(3), "$###,###,##0.00")
                    iRepBody.Cells(iry, 5).Text = Format(dCustTotArr(4), "$###,###,##0.00")
                    iRepBody.Cells(iry, 6).Text = Format(dCustTotArr(5), "$###,###,##0.00")
                    iRepBody.Cells(iry, 7).Text = Format(dCustTotArr(6), "$###,###,##0.00")
                    iRepBody.Cells(iry, 8).Text = Format(dCustTotArr(7), "$###,###,##0.00")
                    iRepBody.Cells(iry, 9).Text = Format(dCustTotArr(8), "$###,###,##0.00")
                    iRepBody.Rows(iry).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                    iry = iry + 1
                End If
                '
                lInvCustId = ds.Tables("INVOICE").Rows.Item(iRec).Item("CUST_ID").ToString.Trim
                ' Refresh repaints the status label while the loop keeps the UI thread busy.
                Me.LblMsg.Text = "Processing Customer: " + lInvCustId.ToString.Trim
                Me.LblMsg.Refresh()
                iRepBody.Cells(iry, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                iRepBody.Rows(iry).Style.BackColor = Color.FromArgb(225, 225, 225)
                iRepBody.Cells(iry, 0).SpanCols = 10
                lInvCustId = FillInSpace(lInvCustId.ToString, 20)
                ' The heading shows the company name followed by the code, looked up with the
                ' padded id.
                lDesc = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", lInvCustId.ToString, "COMPANY", "").ToString.Trim + "  " + lInvCustId.ToString.Trim
                iRepBody.Cells(iry, 0).Text = lDesc.ToString
                iry = iry + 1
                ' Folds the previous customer's totals into the grand totals, then zeroes them. On
                ' the first break the customer totals are still zero, so nothing is added. The
                ' last customer is folded in after the loop.
                For iCntX = 1 To 8
                    dGrandTotArr(iCntX) = dGrandTotArr(iCntX) + dCustTotArr(iCntX)
                    dGrandTotArr(iCntX) = Math.Round(dGrandTotArr(iCntX), 2)
                Next
                For iCntX = 1 To 8
                    dCustTotArr(iCntX) = 0
                Next
            End If
            lStartPage = False
            '
            If IsDBNull(ds.Tables("INVOICE").Rows(iRec).Item("INVDATE")) = False Then
                iRepBody.Cells(iry, 0).Text = Format(ds.Tables("INVOICE").Rows.Item(iRec).Item("INVDATE"), "MMM dd, yyyy")
            End If
            iRepBody.Cells(iry, 1).Text = CStr(ds.Tables("INVOICE").Rows.Item(iRec).Item("INVOICE"))
            iRepBody.Cells(iry, 2).Text = Format(ds.Tables("INVOICE").Rows.Item(iRec).Item("PARTS"), "$###,###,##0.00")
            iRepBody.Cells(iry, 3).Text = Format(ds.Tables("INVOICE").Rows.Item(iRec).Item("LABOUR"), "$###,###,##0.00")
            iRepBody.Cells(iry, 4).Text = Format(ds.Tables("INVOICE").Rows.Item(iRec).Item("SERVICECALL"), "$###,###,##0.00")
            iRepBody.Cells(iry, 5).Text = Format(ds.Tables("INVOICE").Rows.Item(iRec).Item("SUBTOT"), "$###,###,##0.00")
            iRepBody.Cells(iry, 6).Text = Format(ds.Tables("INVOICE").Rows.Item(iRec).Item("GST"), "$###,###,##0.00")
            iRepBody.Cells(iry, 7).Text = Format(ds.Tables("INVOICE").Rows.Item(iRec).Item("PST"), "$###,###,##0.00")
            ' Column 8 sums the four OTHERTAX fields plus LEVY; for example 1.00 + 0 + 0 + 0 plus
            ' a levy of 2.50 gives 3.50.
            dPst = ds.Tables("INVOICE").Rows.Item(iRec).Item("OTHERTAX1") + ds.Tables("INVOICE").Rows.Item(iRec).Item("OTHERTAX2") + ds.Tables("INVOICE").Rows.Item(iRec).Item("OTHERTAX3") + ds.Tables("INVOICE").Rows.Item(iRec).Item("OTHERTAX4")
            dPst = dPst + ds.Tables("INVOICE").Rows.Item(iRec).Item("LEVY")
            iRepBody.Cells(iry, 8).Text = Format(dPst, "$###,###,##0.00")
            iRepBody.Cells(iry, 9).Text = Format(ds.Tables("INVOICE").Rows.Item(iRec).Item("TOTAL"), "$###,###,##0.00")
            ' Detail rows use 8 pt regular type, while heading and totals rows use 9 pt bold.
            iRepBody.Rows(iry).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Regular)
            '
            dCustTotArr(1) = dCustTotArr(1) + ds.Tables("INVOICE").Rows.Item(iRec).Item("PARTS")
            dCustTotArr(2) = dCustTotArr(2) + ds.Tables("INVOICE").Rows.Item(iRec).Item("LABOUR")
            dCustTotArr(3) = dCustTotArr(3) + ds.Tables("INVOICE").Rows.Item(iRec).Item("SERVICECALL")
            dCustTotArr(4) = dCustTotArr(4) + ds.Tables("INVOICE").Rows.Item(iRec).Item("SUBTOT")
            dCustTotArr(5) = dCustTotArr(5) + ds.Tables("INVOICE").Rows.Item(iRec).Item("GST")
            dCustTotArr(6) = dCustTotArr(6) + ds.Tables("INVOICE").Rows.Item(iRec).Item("PST")
            dCustTotArr(7) = dCustTotArr(7) + dPst
            dCustTotArr(8) = dCustTotArr(8) + ds.Tables("INVOICE").Rows.Item(iRec).Item("TOTAL")
            '
            For iCntX = 1 To 8
                dCustTotArr(iCntX) = Math.Round(dCustTotArr(iCntX), 2)
            Next
            '
            iry = iry + 1
            ' lDataYes records that at least one invoice was written, which decides whether a
            ' final customer totals row is needed.
            lDataYes = True
        Next
        ' The loop prints a customer's totals only when the next customer starts, so the last
        ' customer's totals row and its roll into the grand totals happen here.
        If lDataYes = True Then
            iRepBody.Cells(iry, 0).SpanCols = 2
            iRepBody.Cells(iry, 0).Text = " CUSTOMER TOTALS:"
            iRepBody.Cells(iry, 2).Text = Format(dCustTotArr(1), "$###,###,##0.00")
            iRepBody.Cells(iry, 3).Text = Format(dCustTotArr(2), "$###,###,##0.00")
            iRepBody.Cells(iry, 4).Text = Format(dCustTotArr(3), "$###,###,##0.00")
            iRepBody.Cells(iry, 5).Text = Format(dCustTotArr(4), "$###,###,##0.00")
            iRepBody.Cells(iry, 6).Text = Format(dCustTotArr(5), "$###,###,##0.00")
            iRepBody.Cells(iry, 7).Text = Format(dCustTotArr(6), "$###,###,##0.00")
            iRepBody.Cells(iry, 8).Text = Format(dCustTotArr(7), "$###,###,##0.00")
            iRepBody.Cells(iry, 9).Text = Format(dCustTotArr(8), "$###,###,##0.00")
            iRepBody.Rows(iry).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            iry = iry + 1
            For iCntX = 1 To 8
                dGrandTotArr(iCntX) = dGrandTotArr(iCntX) + dCustTotArr(iCntX)
            Next
        End If
        ' A blank spacer row separates the last customer's totals from the grand totals.
        iRepBody.Cells(iry, 0).SpanCols = 9
        iRepBody.Cells(iry, 0).Text = "  " 'Skip A line
        iry = iry + 1
        iRepBody.Cells(iry, 0).SpanCols = 2
        ' Grand totals are always printed, showing zeros when no invoices matched.
        iRepBody.Cells(iry, 0).Text = " GRAND TOTALS:"
        iRepBody.Cells(iry, 2).Text = Format(dGrandTotArr(1), "$###,###,##0.00")
        iRepBody.Cells(iry, 3).Text = Format(dGrandTotArr(2), "$###,###,##0.00")
        iRepBody.Cells(iry, 4).Text = Format(dGrandTotArr(3), "$###,###,##0.00")
        iRepBody.Cells(iry, 5).Text = Format(dGrandTotArr(4), "$###,###,##0.00")
        iRepBody.Cells(iry, 6).Text = Format(dGrandTotArr(5), "$###,###,##0.00")
        iRepBody.Cells(iry, 7).Text = Format(dGrandTotArr(6), "$###,###,##0.00")
        iRepBody.Cells(iry, 8).Text = Format(dGrandTotArr(7), "$###,###,##0.00")
        iRepBody.Cells(iry, 9).Text = Format(dGrandTotArr(8), "$###,###,##0.00")
        iRepBody.Rows(iry).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
        '
        iRepBody.CellStyle.FontSize = 9
        iRepBody.CellStyle.Padding.All = "1mm"
        '
        iRepBody.Style.Borders.All = New LineDef("1pt", Color.Black)
        iRepBody.Style.GridLines.All = New LineDef("1pt", Color.Black)
        iRepBody.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        iRepBody.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        '
        Pdoc.Body.Children.Add(iRepBody)
        ds.Dispose()
        Me.LblMsg.Visible = False
        GC.Collect()
    End Sub
End Class
