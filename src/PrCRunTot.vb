' Builds a landscape report of one customer's due, non-void, closed invoices within an
' invoice-date range, listing each invoice with a running outstanding figure and ending with a
' totals row. The customer id comes in through the constructor and is held in cCust, and the two
' date pickers default to the last 30 days. Preview, Print and E-Mail each call PrintCustInvList
' to fill the shared Pdoc, run Generate, and then hand the document to a preview window or export
' it to a PDF. Each then calls Clear so the next request starts from an empty document. All three
' handlers disable the four buttons while working and re-enable them at the end.
Imports C1.C1Preview
Imports VistaDB.Provider
Imports System.Drawing.Color
Imports C1.Win.C1Input
Imports VB = Microsoft.VisualBasic
Partial Public Class PrCRunTot

    ''' <summary>
    ''' Customer id this report is for. PrintCustInvList and the e-mail lookup overwrite it with its
    ''' FillInSpace(…, 20) form, so after the first report it no longer holds the caller's exact
    ''' string.
    ''' </summary>
    Private cCust As String

    ''' <summary>
    ''' The caller's customer id is copied into cCust after the designer controls are built; a
    ''' Nothing argument throws here when ToString is called on it.
    ''' </summary>
    Sub New(ByVal cC As String)
        MyBase.New()
        InitializeComponent()
        cCust = cC.ToString
    End Sub
    Private Sub PrCRunTot_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc is disposed with the form, so the report document cannot be used again once the
        ' form has closed.
        cCust = Nothing
        Pdoc.Dispose()
    End Sub
    Private Sub PrCRunTot_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into a Tab keystroke so it moves focus to the next control, and
        ' suppressing the key keeps the Enter itself from reaching the focused control.
        If (e.KeyCode = System.Windows.Forms.Keys.Enter) Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub PrCRunTot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Customer Outstanding Invoice List by Invoice Date")
        ToolTip.SetToolTip(BtnPrint, "Print Customer Outstanding Invoice List by Invoice Date directly to Printer")
        ToolTip.SetToolTip(BtnEMail, "E-Mail Customer Outstanding Invoice List by Invoice Date")
        ToolTip.SetToolTip(BtnPreview, "Preview Customer Outstanding Invoice List by Invoice Date")
        ToolTip.SetToolTip(C1DFromDate, "Print From Invoice Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Invoice Date")

        ' The range defaults to the 30 days ending today, with both values taken from Now.Date so
        ' neither carries a time part.
        With C1DFromDate
            .Value = DateAdd(DateInterval.Day, -30, Now.Date)
        End With

        With C1DToDate
            .Value = Now.Date
        End With

        Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEMail.Click
        Dim Ans As MsgBoxResult = MsgBoxResult.Yes
        ' Answering No leaves before anything is built.
        Ans = MsgBox("E-Mail Customer Outstanding List by Invoice Date in PDF format?", MsgBoxStyle.YesNo, "E-Mail Customer Outstanding List by Invoice Date")
        If Ans = MsgBoxResult.No Then
            Exit Sub
        End If

        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            Exit Sub
        End If

        If C1DFromDate.ValueIsDbNull Then
            MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
            Exit Sub
        End If

        ' Buttons are disabled before the PDF build so no other report action can be started while
        ' this one is using Pdoc.
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        BtnEMail.Enabled = False

        Cursor.Current = Cursors.WaitCursor
        ' The status window is shown only during the PDF build and export, and it is disposed
        ' before the customer lookup starts.
        Dim iStatus As New FrmStatus
        iStatus.Show("Creating PDF File.... Please wait.....")
        ' The PDF is built from the current date pickers; only the empty-date checks used by
        ' Preview and Print are run on this path.
        PrintCustInvList()
        Pdoc.Generate()
        Cursor.Current = Cursors.WaitCursor
        ' The PDF is written to the user data path as OUTSTAND.PDF, the same file name that is
        ' later handed to the EMail form as the attachment.
        Pdoc.Export(ReturnUserDataPath.ToString & "OUTSTAND.PDF", True)
        ' Clearing after the export leaves Pdoc empty for the next Preview, Print or E-Mail build.
        Pdoc.Clear()
        Cursor.Current = Cursors.WaitCursor
        iStatus.Dispose()

        Dim EmailAdd As String = ""
        Dim EmailAdd2 As String = ""
        Dim EmailAdd3 As String = ""


        ' PrintCustInvList has already stored cCust in its FillInSpace form; this call repeats the
        ' step so the CUST_ID comparison uses the same form as the invoice query.
        cCust = FillInSpace(cCust.ToString, 20)
        Dim sSQL As String = "SELECT CUST_ID, EMAIL, EMAIL2, EMAIL3 FROM CUSTOMER WHERE"
        sSQL = sSQL.ToString & " CUST_ID = " & PrepareStr(cCust.ToString)

        Dim Sure As Boolean = False
        Dim VDataSet As New DataSet

        ' The query is retried after every error message, and the loop ends once Fill
        ' succeeds or the user cancels.
        While Sure = False
            Try
                Dim VDataAdapter2 As New VistaDBDataAdapter
                VDataAdapter2.SelectCommand = New VistaDBCommand(sSQL.ToString, SysVar.TConn)
                VDataAdapter2.Fill(VDataSet, "CUSTOMER")
                Sure = True
                VDataAdapter2.Dispose()
            Catch exSQL As Exception
                If MsgBox(exSQL.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Sure = True
                    If Not VDataSet.Tables.Contains("CUSTOMER") Then VDataSet.Tables.Add("CUSTOMER")
                End If
            End Try
        End While

        ' If several rows match, the addresses from the last row win. With no row, or after a
        ' cancelled query has left an empty table, all three addresses are passed to EMail as
        ' empty strings.
        If VDataSet.Tables("CUSTOMER").Rows.Count > 0 Then
            For I As Integer = 0 To VDataSet.Tables("CUSTOMER").Rows.Count - 1
                EmailAdd = VDataSet.Tables("CUSTOMER").Rows(I).Item("EMAIL").ToString.Trim.ToLower
                EmailAdd2 = VDataSet.Tables("CUSTOMER").Rows(I).Item("EMAIL2").ToString.Trim.ToLower
                EmailAdd3 = VDataSet.Tables("CUSTOMER").Rows(I).Item("EMAIL3").ToString.Trim.ToLower
            Next
        End If
        VDataSet.Dispose()

        Dim MessageText As String = "Customer Outstanding List by Invoice Date Attached in PDF format"
        Dim MessageSubject As String = "Re: Customer Outstanding List"
        ' The addresses were trimmed and lower-cased above, and the attachment is named only by
        ' its file name, matching the export.
        Dim iEmail As New EMail(EmailAdd.ToString, EmailAdd2.ToString, EmailAdd3.ToString, MessageText.ToString, "OUTSTAND.PDF", MessageSubject.ToString)
        ' ShowDialog blocks until the e-mail form closes, so the buttons come back only after the
        ' user finishes with it or dismisses it.
        iEmail.ShowDialog(Me)
        iEmail.Dispose()

        Me.Refresh()
        Cursor.Current = Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnEMail.Enabled = True
        BtnPrint.Enabled = True
        GC.Collect()
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was shown modally and hands No back to the
        ' caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        Dim iFromDate As Date = Nothing
        Dim iToDate As Date = Nothing

        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            Exit Sub
        End If

        If C1DFromDate.ValueIsDbNull Then
            MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
            Exit Sub
        End If

        iFromDate = C1DFromDate.Value
        iToDate = C1DToDate.Value

        ' Only the .Date parts are compared, so a same-day range is valid; only a from-date later
        ' than the to-date is rejected.
        If iFromDate.Date > iToDate.Date Then
            MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        BtnEMail.Enabled = False

        PrintCustInvList()
        Pdoc.Generate()

        ' Preview opens the generated document modally with False; Print uses the same window with
        ' True and shows it modelessly.
        Dim iPrev As New PreviewNew(Pdoc, "Print Customer Invoice List by Invoice Date", False)
        iPrev.ShowDialog(Me)
        iPrev.Dispose()
        ' Clear runs only after the modal preview has closed, so the preview window never sees an
        ' emptied document.
        Pdoc.Clear()
        GC.Collect()
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        BtnEMail.Enabled = True
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim iFromDate As Date = Nothing
        Dim iToDate As Date = Nothing

        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            Exit Sub
        End If

        If C1DFromDate.ValueIsDbNull Then
            MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
            Exit Sub
        End If

        iFromDate = C1DFromDate.Value
        iToDate = C1DToDate.Value

        If iFromDate.Date > iToDate.Date Then
            MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        BtnEMail.Enabled = False

        Cursor.Current = Cursors.WaitCursor
        PrintCustInvList()
        Pdoc.Generate()

        Dim iPrev As New PreviewNew(Pdoc, "Print Customer Invoice List by Invoice Date", True)
        iPrev.Show(Me)
        iPrev.Dispose()
        Pdoc.Clear()
        GC.Collect()
        ' Focus returns to this form after the print window has been shown.
        Me.Focus()
        Cursor.Current = Cursors.Default

        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        BtnEMail.Enabled = True
    End Sub
    ''' <summary>
    ''' Fills Pdoc with a page-header table and a detail table added to the body. Callers must run
    ''' Generate afterwards and Clear once they are done with the document.
    ''' </summary>
    Private Sub PrintCustInvList()
        Dim Idx As Integer = Nothing
        ' iTotals is used at indexes 1 to 3. Index 1 sums TOTAL and index 2 sums OUTSTAND for the
        ' totals row. Index 3 sums OUTSTAND again as the running figure shown on each detail line.
        Dim iTotals(3) As Double
        Dim Tbl As New C1.C1Preview.RenderTable(Pdoc)
        Dim rTable1 As New C1.C1Preview.RenderTable(Pdoc)
        Dim iInv As Long = 0
        Dim iToDate As Date = Nothing
        Dim iFromDate As Date = Nothing
        ' Landscape orientation with 0.3 in margins on all sides gives the six detail columns room
        ' across the page.
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = CType(".3in", C1.C1Preview.Unit)
        Pdoc.PageLayout.PageSettings.TopMargin = CType(".3in", C1.C1Preview.Unit)
        Pdoc.PageLayout.PageSettings.RightMargin = CType(".3in", C1.C1Preview.Unit)
        Pdoc.PageLayout.PageSettings.LeftMargin = CType(".3in", C1.C1Preview.Unit)
        Pdoc.Style.FontName = "Times New Roman"
        ' Tbl becomes the page header, so its four rows repeat on every page. Its three columns
        ' stretch to share the width and are aligned left, centre and right.
        Pdoc.PageLayout.PageHeader = Tbl
        Tbl.Cols(0).SizingMode = TableSizingModeEnum.Stretch
        Tbl.Cols(1).SizingMode = TableSizingModeEnum.Stretch
        Tbl.Cols(2).SizingMode = TableSizingModeEnum.Stretch
        Tbl.Style.Spacing.Bottom = CType("2mm", C1.C1Preview.Unit)
        Tbl.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        Tbl.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        Tbl.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        ' ******** Heading ***************
        Tbl.Cells(0, 0).SpanCols = 3
        Tbl.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        Tbl.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        Tbl.Cells(0, 0).Style.FontSize = 12
        Tbl.Cells(0, 0).Style.FontBold = True
        Tbl.Cells(0, 0).Style.FontUnderline = True
        ' ******** Date ****************
        Tbl.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        Tbl.Cells(1, 0).Style.FontSize = 10
        Tbl.Cells(1, 0).Style.FontBold = True
        '  ************ Invoice List ************
        Tbl.Cells(1, 1).Text = "INVOICE LIST BY INVOICE DATE"
        Tbl.Cells(1, 1).Style.FontSize = 12
        Tbl.Cells(1, 1).Style.FontBold = True
        ' ********* Page No ************
        Tbl.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        Tbl.Cells(1, 2).Style.FontSize = 10
        Tbl.Cells(1, 2).Style.FontBold = True

        Tbl.Cells(2, 0).SpanCols = 3
        Tbl.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        Tbl.Cells(2, 0).Text = "From Invoice Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        Tbl.Cells(2, 0).Style.FontSize = 10
        Tbl.Cells(2, 0).Style.FontBold = True
        '------------------------------
        Tbl.Cells(3, 0).SpanCols = 3
        Tbl.Cells(3, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        ' Trimming before FillInSpace rebuilds cCust from the bare id each time, so repeated runs
        ' give the same value. The customer's COMPANY is looked up with this value for the header
        ' line.
        cCust = cCust.ToString.Trim
        cCust = FillInSpace(cCust.ToString, 20)
        Tbl.Cells(3, 0).Text = "CUSTOMER: " & ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCust.ToString, "COMPANY", "").ToString.Trim & "   " & cCust.ToString.Trim
        Tbl.Cells(3, 0).Style.FontSize = 12
        Tbl.Cells(3, 0).Style.FontBold = True
        ' ******** Details ***************
        rTable1.RowGroups(0, 1).PageHeader = True
        rTable1.Cells(0, 0).Text = "INVOICE DATE"
        rTable1.Cells(0, 1).Text = "INVOICE"
        rTable1.Cells(0, 2).Text = "UNIT #"
        rTable1.Cells(0, 3).Text = "TOTAL"
        rTable1.Cells(0, 4).Text = "BALANCE"
        rTable1.Cells(0, 5).Text = "OUTSTANDING FOR PERIOD"

        rTable1.Cols(0).Width = CType(1.3, C1.C1Preview.Unit)
        rTable1.Cols(1).Width = CType(0.9, C1.C1Preview.Unit)
        rTable1.Cols(2).Width = CType(1.0, C1.C1Preview.Unit)
        rTable1.Cols(3).Width = CType(1.1, C1.C1Preview.Unit)
        rTable1.Cols(4).Width = CType(1.1, C1.C1Preview.Unit)
        rTable1.Cols(5).Width = CType(1.4, C1.C1Preview.Unit)
        rTable1.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        rTable1.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        rTable1.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rTable1.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        rTable1.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        rTable1.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        rTable1.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Detail rows start at 1 because row 0 holds the column captions.
        Idx = 1


        For X As Long = 1 To 3
            iTotals(X) = 0
        Next X

        cCust = cCust.ToString.Trim
        cCust = FillInSpace(cCust.ToString, 20)

        Dim sSQL As String
        iToDate = C1DToDate.Value
        iFromDate = C1DFromDate.Value
        Dim VDataSet As New DataSet

        Dim xSele As String = "CUST_ID, INVOICE, VOID, INVDATE, INVSTAT, TOTAL, OUTSTAND, UNITNO"
        sSQL = "SELECT " & xSele.ToString & " FROM INVOICE WHERE "
        ' Only this customer's invoices with STATUS 'DUE ' (trailing space included), VOID false
        ' and INVSTAT 'CLOSED' qualify. Both date bounds are inclusive, and rows come back ordered
        ' by invoice number rather than by date.
        sSQL = sSQL.ToString & "STATUS = 'DUE ' AND CUST_ID = " & PrepareStr(cCust.ToString)
        sSQL = sSQL.ToString & " AND (INVDATE >= '" & RetDBFromDateFormatTime(iFromDate.Date) & "' AND INVDATE <= '" & RetDBDateFormatTime(iToDate.Date) & "')"
        sSQL = sSQL.ToString & " AND VOID = False AND INVSTAT = 'CLOSED'"
        sSQL = sSQL.ToString & " ORDER BY INVOICE"

        Try
            Dim VDataAdapter As New VistaDBDataAdapter
            With VDataAdapter
                .SelectCommand = New VistaDBCommand(sSQL.ToString, SysVar.TConn)
                .Fill(VDataSet, "INVOICE")
                .Dispose()
            End With
        Catch exSQL As Exception
            MsgBox(exSQL.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            If Not VDataSet.Tables.Contains("INVOICE") Then VDataSet.Tables.Add("INVOICE")
        End Try

        If VDataSet.Tables("INVOICE").Rows.Count > 0 Then
            ' Example: two rows with OUTSTAND 100 and 50 show 100.00 and then 150.00 in the last
            ' column, and the totals row shows 150.00 under both BALANCE and OUTSTANDING FOR
            ' PERIOD, while TOTAL is summed on its own.
            For I As Integer = 0 To VDataSet.Tables("INVOICE").Rows.Count - 1
                iTotals(1) += VDataSet.Tables("INVOICE").Rows(I).Item("TOTAL")
                iTotals(2) += VDataSet.Tables("INVOICE").Rows(I).Item("OUTSTAND")
                iTotals(3) += VDataSet.Tables("INVOICE").Rows(I).Item("OUTSTAND")
                '-------------------------------------
                iInv = VDataSet.Tables("INVOICE").Rows(I).Item("INVOICE")
                ' A null INVDATE leaves the date cell empty instead of being formatted.
                If IsDBNull(VDataSet.Tables("INVOICE").Rows(I).Item("INVDATE")) = False Then
                    rTable1.Cells(Idx, 0).Text = Format(VDataSet.Tables("INVOICE").Rows(I).Item("INVDATE"), "MMM dd, yyyy")
                End If
                rTable1.Cells(Idx, 1).Text = CStr(iInv)
                rTable1.Cells(Idx, 2).Text = VDataSet.Tables("INVOICE").Rows(I).Item("UNITNO").ToString.Trim
                rTable1.Cells(Idx, 3).Text = Format(VDataSet.Tables("INVOICE").Rows(I).Item("TOTAL"), "$###,###,##0.00")
                rTable1.Cells(Idx, 4).Text = Format(VDataSet.Tables("INVOICE").Rows(I).Item("OUTSTAND"), "$###,###,##0.00")
                rTable1.Cells(Idx, 5).Text = Format(iTotals(3), "$###,###,##0.00")
                rTable1.Rows(Idx).Style.Font = New Font("TIMES NEW ROMAN", 10, FontStyle.Regular)
                Idx += 1
            Next
        End If
        ' After n detail rows Idx is n + 1. That row becomes a blank spacer across all six columns
        ' and the totals go on row n + 2, so with no invoices the spacer is row 1 and the zero
        ' totals are row 2.
        rTable1.Cells(Idx, 0).SpanCols = 6
        rTable1.Cells(Idx, 0).Text = "  "

        ' ____________________ Customer Totals ________________________
        Idx += 1
        rTable1.Cells(Idx, 0).SpanCols = 3
        rTable1.Rows(Idx).Style.Font = New Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        rTable1.Cells(Idx, 0).Text = " CUSTOMER TOTALS:"
        rTable1.Cells(Idx, 3).Text = Format(iTotals(1), "$###,###,##0.00")
        rTable1.Cells(Idx, 4).Text = Format(iTotals(2), "$###,###,##0.00")
        rTable1.Cells(Idx, 5).Text = Format(iTotals(3), "$###,###,##0.00")
        ' The table-wide style is applied after the cells are filled: 9-point cell font, 1 mm
        ' padding, and 1 pt black border and grid lines.
        rTable1.CellStyle.FontSize = 9
        rTable1.CellStyle.Padding.All = CType("1mm", C1.C1Preview.Unit)
        rTable1.Style.Borders.All = New C1.C1Preview.LineDef(CType("1pt", C1.C1Preview.Unit), Color.Black)
        rTable1.Style.GridLines.All = New C1.C1Preview.LineDef(CType("1pt", C1.C1Preview.Unit), Color.Black)
        rTable1.Style.GridLines.Horz = New C1.C1Preview.LineDef(CType("1pt", C1.C1Preview.Unit), Color.Black)
        rTable1.Style.GridLines.Vert = New C1.C1Preview.LineDef(CType("1pt", C1.C1Preview.Unit), Color.Black)
        ' Adding rTable1 to the body is what makes the detail table part of the document; the
        ' header table is attached separately through PageHeader.
        Pdoc.Body.Children.Add(rTable1)
        VDataSet.Dispose()
        GC.Collect()
    End Sub
End Class
