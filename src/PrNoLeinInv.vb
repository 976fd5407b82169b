' Builds and shows a landscape report of closed, non-void invoices in a date range, split by
' whether they carry a lien, optionally for one customer and optionally including bad debt. The
' Preview and Print handlers first call CheckandValidate and then BtnSet(False). They next call
' PrintLienInvList, which queries INVOICE and fills the shared Pdoc with a page header table and a
' body table. Pdoc is then generated, handed to PreviewNew, cleared, and the controls are
' re-enabled. Customer code entry goes through LookCust or the Validating handler, and both shape
' the code that PrintLienInvList later filters on. With Option Compare Text, string comparisons
' such as the customer-change test ignore case.
Option Compare Text
Option Explicit On

Imports C1.C1Preview
Imports System.ComponentModel


Public Class PrNoLeinInv


    Private Sub LookCustomer()
        ' SysVar.iStrData is the shared value through which LookCust returns its pick. It is reset
        ' first so a value left by an earlier lookup is not copied into the box.
        SysVar.iStrData = " "
        Dim uForm As System.Windows.Forms.Form = New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        ' The text box is only overwritten when the lookup closes with OK. A cancelled lookup
        ' keeps what was typed.
        If uForm.ShowDialog() = DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        uForm.Dispose()
    End Sub

    Private Function CheckandValidate() As Boolean
        ' The null checks must come before the CType casts below, which would fail on an empty
        ' date control.
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            Return False
        End If

        If C1DFromDate.ValueIsDbNull Then
            MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
            Return False
        End If

        Dim dDate1 As Date = CType(C1DFromDate.Value, Date)
        Dim dDate2 As Date = CType(C1DToDate.Value, Date)

        ' Only the date parts are compared, so a From date equal to the To date passes. For
        ' example, the 5th to the 5th passes, while the 6th to the 5th is rejected.
        If Date.Compare(dDate1.Date, dDate2.Date) > 0 Then
            MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Locks every input and button while the report is built, so settings cannot change and a
    ''' second build cannot start mid-run. Callers pass True afterwards to restore them.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
        ChkBadDebt.Enabled = lSet
        ChkLien.Enabled = lSet
    End Sub

    Private Sub PrNoLeinInv_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Pdoc is shared by every report run on this form, so it is released only when the form
        ' closes.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrNoLeinInv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter is turned into a Tab keystroke so it moves focus to the next field. Suppressing
        ' the key stops the Enter from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrNoLeinInv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Outstanding Invoices with / without Lien")
        ToolTip.SetToolTip(BtnPrint, "Print Outstanding Invoices with / without Lien directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Print Outstanding Invoices with / without Lien List")
        ToolTip.SetToolTip(C1DFromDate, "Print From Invoice Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Invoice Date")
        ToolTip.SetToolTip(ChkBadDebt, "Include Invoices Marked as Bad Debt")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")
        ToolTip.SetToolTip(ChkLien, "Check - Print outstanding invoices with lien. Remove Check to print Outstanding invoices without lien.")
        TxtCust_Code.Clear()
        TxtCust_Code.CharacterCasing = CharacterCasing.Upper
        ' The default range is the last 30 days up to today. For example, if today is the 31st,
        ' the range starts on the 1st of the same month.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown modally.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click

        ' An invalid date range stops the run before the controls are locked or the document is
        ' touched.
        If Not CheckandValidate() Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)
        Dim iStrHead As String = "Print Outstanding Invoices without Lien"
        If ChkLien.Checked Then iStrHead = "Print Outstanding Invoices with Lien"
        PrintLienInvList()
        ' PrintLienInvList only lays out the tables; Generate paginates them so the page header
        ' tags resolve before preview.
        Pdoc.Generate()
        Dim uForm As System.Windows.Forms.Form = New PreviewNew(Pdoc, iStrHead.ToString, False)
        uForm.ShowDialog(Me)
        uForm.Dispose()
        ' PrintLienInvList adds a new body table on every call. Clearing Pdoc after each run keeps
        ' the next report from containing the previous tables.
        Pdoc.Clear()
        GC.Collect()
        BtnSet(True)
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click

        ' Same steps as Preview, except the preview form gets True as its last argument and is
        ' opened non-modally.
        If Not CheckandValidate() Then Exit Sub

        BtnSet(False)
        Cursor.Current = Cursors.WaitCursor
        Dim iStrHead As String = "Print Outstanding Invoices without Lien"
        If ChkLien.Checked Then iStrHead = "Print Outstanding Invoices with Lien"
        PrintLienInvList()
        Pdoc.Generate()
        Dim uForm As System.Windows.Forms.Form = New PreviewNew(Pdoc, iStrHead.ToString, True)
        uForm.Show(Me)
        uForm.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()
        Cursor.Current = Cursors.Default
        BtnSet(True)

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
    ''' An empty code is accepted and means all customers. A non-empty code must match a CUSTOMER
    ''' record, or the box is cleared and focus is held.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim iStr As String = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()
        If iStr.ToString.Trim.Length > 0 Then
            ' The code is brought to the same 20-width FillInSpace form used for CUST_ID lookups
            ' elsewhere on this form before the database check.
            iStr = SysFunc.FillInSpace(iStr.ToString, 20)
            Dim iData1 As String = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", iStr.ToString, "COMPANY", "").ToString.Trim
            If iData1.ToString.Trim.Length > 0 Then
                LblCustName.Text = iData1.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                ' Cancelling keeps focus in the box, so the user must enter a valid code or leave
                ' it blank.
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lays out the page header, then walks the query result in CUST_ID order. Each customer gets a
    ''' heading row, one line per invoice and a totals row. The report ends with grand totals and a
    ''' summary line, then the body table is added to Pdoc.
    ''' </summary>
    Private Sub PrintLienInvList()
        Dim nLine As Integer
        Dim iStrName As String  'Customer Name
        Dim iStrID As String    'Customer ID
        Dim iStrCode As String  'Customer Code Compare
        Dim dTotal(0 To 10) As Double
        Dim dGrand(0 To 10) As Double

        '-------------------------------------------------------------------------
        '1=Parts, 2=Labour, 3=Sub-Total, 4=GST, 5=PST, 6=Other Tax,
        '8=Invoice Total, 9=Invoice Outstanding, 10=Supplies
        '--------------------------------------------------------------------------
        iStrID = TxtCust_Code.Text.ToString.Trim
        ' The code is only passed through FillInSpace when it is shorter than 20, matching the
        ' form the Validating handler checks against CUSTOMER.
        If iStrID.ToString.Length > 0 And iStrID.ToString.Length < 20 Then iStrID = SysFunc.FillInSpace(iStrID.ToString, 20)

        Dim rTab1 As New RenderTable(Pdoc)
        Dim rTab2 As New RenderTable(Pdoc)
        ' The page layout is set on every call because Pdoc is reused across runs.
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        ' The header table is attached before its cells are filled; it is the same object, so the
        ' later cell settings still appear on each page.
        Pdoc.PageLayout.PageHeader = rTab1

        rTab1.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rTab1.Cols(1).SizingMode = TableSizingModeEnum.Auto
        rTab1.Cols(2).SizingMode = TableSizingModeEnum.Auto

        rTab1.Style.Spacing.Bottom = "2mm"
        rTab1.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        rTab1.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rTab1.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        ' The first header row spans all three columns to centre the client name across the page.
        rTab1.Cells(0, 0).SpanCols = 3
        rTab1.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rTab1.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rTab1.Cells(0, 0).Style.FontSize = 12
        rTab1.Cells(0, 0).Style.FontBold = True
        rTab1.Cells(0, 0).Style.FontUnderline = True

        ' -----------------------
        rTab1.Cells(1, 0).Text = "Date: " + Format(Now.Date, "MMM dd, yyyy")
        rTab1.Cells(1, 0).Style.FontSize = 10
        rTab1.Cells(1, 0).Style.FontBold = True

        If ChkLien.Checked Then
            rTab1.Cells(1, 1).Text = "OUTSTANDING INVOICES WITH LIEN"
        Else
            rTab1.Cells(1, 1).Text = "OUTSTANDING INVOICES WITHOUT LIEN"
        End If
        rTab1.Cells(1, 1).Style.FontSize = 10
        rTab1.Cells(1, 1).Style.FontBold = True

        ' [PageNo] and [PageCount] are tags that the preview library replaces at generation with
        ' the current page and total pages.
        rTab1.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rTab1.Cells(1, 2).Style.FontSize = 10
        rTab1.Cells(1, 2).Style.FontBold = True

        rTab1.Cells(2, 0).SpanCols = 3
        rTab1.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rTab1.Cells(2, 0).Text = "From Invoice Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")

        rTab1.Cells(2, 0).Style.FontSize = 10
        rTab1.Cells(2, 0).Style.FontBold = True

        ' Marking row 0 as a page header makes the column headings repeat at the top of every page
        ' the body table spills onto.
        rTab2.RowGroups(0, 1).PageHeader = True
        rTab2.Cells(0, 0).Text = "INV. DATE"
        rTab2.Cells(0, 1).Text = "INVOICE"
        rTab2.Cells(0, 2).Text = "PARTS"
        ' The labour heading follows the spelling chosen by SysFunc.RetIsItUS.
        rTab2.Cells(0, 3).Text = CStr(IIf(SysFunc.RetIsItUS, "LABOR", "LABOUR"))
        rTab2.Cells(0, 4).Text = "SUB-TOTAL"
        ' The GST column heading comes from SysFunc.GetTaxText, given the To date's text; the PST
        ' heading comes from a shared setting.
        rTab2.Cells(0, 5).Text = SysFunc.GetTaxText("GST", C1DToDate.Text).ToString.Trim
        rTab2.Cells(0, 6).Text = SysVar.iPstText.ToString.Trim
        rTab2.Cells(0, 7).Text = "OTHER TAX (TOTAL)"
        rTab2.Cells(0, 8).Text = "SUPPLIES"
        rTab2.Cells(0, 9).Text = "TOTAL"
        rTab2.Cells(0, 10).Text = "BALANCE"

        ' Eleven columns are used, indexes 0 to 10. Every row written below must stay within them,
        ' and the 11-column spans depend on this count.
        rTab2.Cols(0).Width = 0.9     ' Invoice Date
        rTab2.Cols(1).Width = 0.7     ' Invoice Number
        rTab2.Cols(2).Width = 0.9     ' Parts
        rTab2.Cols(3).Width = 0.9     ' Labour
        rTab2.Cols(4).Width = 0.9     ' Sub-Total
        rTab2.Cols(5).Width = 0.8     ' GST
        rTab2.Cols(6).Width = 0.8     ' PST
        rTab2.Cols(7).Width = 1.1     ' Other Tax
        rTab2.Cols(8).Width = 0.8     ' Supplies
        rTab2.Cols(9).Width = 1.0     ' Total
        rTab2.Cols(10).Width = 0.9    ' Outstanding

        ' Heading row style: 8 point bold, centred, on the same grey used for customer heading
        ' rows.
        rTab2.Rows(0).Style.Font = (New Font("TIMES NEW ROMAN", 8, FontStyle.Bold))
        rTab2.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        rTab2.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rTab2.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        ' All money columns, 2 through 10, are right-aligned so the formatted amounts line up.
        rTab2.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        rTab2.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        rTab2.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        rTab2.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        rTab2.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        rTab2.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right
        rTab2.Cols(8).Style.TextAlignHorz = AlignHorzEnum.Right
        rTab2.Cols(9).Style.TextAlignHorz = AlignHorzEnum.Right
        rTab2.Cols(10).Style.TextAlignHorz = AlignHorzEnum.Right

        ' nPrHeader is True only until the first invoice row, so no customer totals row is written
        ' before the first customer. nPrFooter becomes True once any row is written and gates the
        ' final totals row.
        Dim nPrHeader As Boolean = True
        Dim nPrFooter As Boolean = False
        Dim nCountInvoice As Integer = 0

        ' -----------------------
        nLine = 1
        For I As Long = 1 To 10
            dGrand(I) = 0
        Next

        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..."
        LblMsg.Refresh()
        ' The dates were checked non-null by CheckandValidate before this method is reached.
        Dim sToDate As Date = CType(C1DToDate.Value, Date) ' sToDate
        Dim sFromDate As Date = CType(C1DFromDate.Value, Date)  ' sFromDate
        Dim dsx As New DataSet
        Dim sDataF As String = "CUST_ID, INVOICE, INVDATE, LEINID, INVSTAT, PARTS, LABOUR, SUBTOT, SUPPLIES, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, TOTAL, OUTSTAND, VOID, BADDEBT"
        ' Both date bounds are inclusive. From uses RetDBFromDateFormatTime and To uses
        ' RetDBDateFormatTime.
        Dim sData As String = "SELECT " & sDataF.ToString & " FROM INVOICE WHERE (INVDATE >= " & "'" & SysFunc.RetDBFromDateFormatTime(sFromDate.Date) & "'" & " AND INVDATE <= " & "'" & SysFunc.RetDBDateFormatTime(sToDate.Date) & "')"
        If iStrID.ToString.Trim.Length > 0 Then
            ' The @CustID parameter is only added when a code was given, matching the condition
            ' under which the parameter value is supplied below.
            sData = sData.ToString & " AND CUST_ID = @CustID"
        End If
        ' Only closed, non-void invoices are listed.
        sData = sData.ToString & " AND INVSTAT = 'CLOSED' AND VOID = False"
        ' Bad-debt invoices are excluded unless the box is ticked.
        If Not ChkBadDebt.Checked Then
            sData = sData.ToString & " AND BADDEBT = False"
        End If
        ' The lien box picks between invoices with a LEINID above zero and those with zero.
        If ChkLien.Checked Then
            sData = sData.ToString & " AND LEINID > 0"
        Else
            sData = sData.ToString & " AND LEINID = 0"
        End If
        ' Ordering by CUST_ID keeps each customer's invoices together. The loop below relies on
        ' this, starting a new group whenever CUST_ID changes.
        sData = sData.ToString & " ORDER BY CUST_ID, INVOICE"

        Dim ad As VistaDB.Provider.VistaDBDataAdapter
        Try
            ad = New VistaDB.Provider.VistaDBDataAdapter
            ad.SelectCommand = New VistaDB.Provider.VistaDBCommand(sData.ToString, SysVar.TConn)
            If iStrID.ToString.Trim.Length > 0 Then
                ad.SelectCommand.Parameters.AddWithValue("@CustID", iStrID.ToString)
            End If
            ad.Fill(dsx, "INVOICE")
            ad.Dispose()
        Catch err As Exception
            MsgBox(err.Message.ToString, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            ' On a query error an empty INVOICE table is ensured, so the loop runs zero times. The
            ' report then prints only zero grand totals and an invoice count of 0.
            If Not dsx.Tables.Contains("INVOICE") Then dsx.Tables.Add("INVOICE")
        End Try


        iStrCode = ""
        For I As Integer = 0 To dsx.Tables("INVOICE").Rows.Count - 1


            ' A change of customer triggers the group break. For example, with rows A, A, B, row 0
            ' opens A with no totals. Row 1 adds to A, and row 2 writes A's totals and then opens
            ' B.
            If iStrCode.ToString.Trim.ToUpper <> dsx.Tables("INVOICE").Rows(I).Item("CUST_ID").ToString.Trim Then

                ' ----------------------------
                'Display the Customer Total if any
                ' ----------------------------
                If nPrHeader = False Then

                    rTab2.Cells(nLine, 0).SpanCols = 2
                    rTab2.Rows(nLine).Style.Font = (New Font("TIMES NEW ROMAN", 8, FontStyle.Bold))
                    rTab2.Cells(nLine, 0).Text = " CUSTOMER TOTALS:"
                    rTab2.Cells(nLine, 2).Text = Format(dTotal(1), "$###,###,##0.00")
                    rTab2.Cells(nLine, 3).Text = Format(dTotal(2), "$###,###,##0.00")
                    rTab2.Cells(nLine, 4).Text = Format(dTotal(3), "$###,###,##0.00")
                    rTab2.Cells(nLine, 5).Text = Format(dTotal(4), "$###,###,##0.00")
                    rTab2.Cells(nLine, 6).Text = Format(dTotal(5), "$###,###,##0.00")
                    rTab2.Cells(nLine, 7).Text = Format(dTotal(6), "$###,###,##0.00")
                    rTab2.Cells(nLine, 8).Text = Format(dTotal(10), "$###,###,##0.00")
                    rTab2.Cells(nLine, 9).Text = Format(dTotal(8), "$###,###,##0.00")
                    rTab2.Cells(nLine, 10).Text = Format(dTotal(9), "$###,###,##0.00")
                    nLine = nLine + 1
                End If


                ' ----------------------------
                'Display the Customer ID
                ' ----------------------------
                iStrCode = dsx.Tables("INVOICE").Rows(I).Item("CUST_ID").ToString.Trim

                LblMsg.Text = "Processing Customer: " + iStrCode.ToString.Trim
                LblMsg.Refresh()

                ' The customer heading spans all 11 columns and shows the company name followed by
                ' the code.
                rTab2.Cells(nLine, 0).Style.Font = (New Font("TIMES NEW ROMAN", 9, FontStyle.Bold))
                rTab2.Rows(nLine).Style.BackColor = Color.FromArgb(225, 225, 225)
                rTab2.Cells(nLine, 0).SpanCols = 11


                ' The code is padded again for the CUSTOMER lookup. The comparison above trims it,
                ' so the padding does not cause false group breaks.
                iStrCode = SysFunc.FillInSpace(iStrCode.ToString, 20)
                iStrName = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", iStrCode.ToString, "COMPANY", "").ToString.Trim + "  " + iStrCode.ToString.Trim
                rTab2.Cells(nLine, 0).Text = iStrName.ToString
                nLine = nLine + 1

                ' ----------------------------
                'Add the nCustomer Total to the first amount to grand total1
                ' -----------------------------

                For Line As Long = 1 To 10
                    ' Each break folds the finished customer's totals into the grand totals. At
                    ' the first break dTotal is still all zero, so nothing is added twice.
                    dGrand(Line) = dGrand(Line) + dTotal(Line)
                    dGrand(Line) = Math.Round(dGrand(Line), 2)
                Next

                ' -----------------------
                'clear the dTotal array
                For Line As Long = 1 To 10
                    dTotal(Line) = 0
                Next

            End If
            nPrHeader = False

            ' A null invoice date leaves the date cell blank rather than formatting a null.
            If Not IsDBNull(dsx.Tables("INVOICE").Rows(I).Item("INVDATE")) Then
                rTab2.Cells(nLine, 0).Text = Format(dsx.Tables("INVOICE").Rows(I).Item("INVDATE"), "MMM dd, yyyy")
            End If
            rTab2.Cells(nLine, 1).Text = dsx.Tables("INVOICE").Rows(I).Item("INVOICE").ToString.Trim
            rTab2.Cells(nLine, 2).Text = Format(dsx.Tables("INVOICE").Rows(I).Item("PARTS"), "$###,###,##0.00")
            rTab2.Cells(nLine, 3).Text = Format(dsx.Tables("INVOICE").Rows(I).Item("LABOUR"), "$###,###,##0.00")
            rTab2.Cells(nLine, 4).Text = Format(dsx.Tables("INVOICE").Rows(I).Item("SUBTOT"), "$###,###,##0.00")
            rTab2.Cells(nLine, 5).Text = Format(dsx.Tables("INVOICE").Rows(I).Item("GST"), "$###,###,##0.00")
            rTab2.Cells(nLine, 6).Text = Format(dsx.Tables("INVOICE").Rows(I).Item("PST"), "$###,###,##0.00")

            ' The four other-tax fields are summed into the single OTHER TAX column and into slot
            ' 6 of the customer totals.
            Dim dotr As Double = CDbl(dsx.Tables("INVOICE").Rows(I).Item("OTHERTAX1") + dsx.Tables("INVOICE").Rows(I).Item("OTHERTAX2") + dsx.Tables("INVOICE").Rows(I).Item("OTHERTAX3") + dsx.Tables("INVOICE").Rows(I).Item("OTHERTAX4"))
            rTab2.Cells(nLine, 7).Text = Format(dotr, "$###,###,##0.00")

            rTab2.Cells(nLine, 8).Text = Format(dsx.Tables("INVOICE").Rows(I).Item("SUPPLIES"), "$###,###,##0.00")
            rTab2.Cells(nLine, 9).Text = Format(dsx.Tables("INVOICE").Rows(I).Item("TOTAL"), "$###,###,##0.00")
            rTab2.Cells(nLine, 10).Text = Format(dsx.Tables("INVOICE").Rows(I).Item("OUTSTAND"), "$###,###,##0.00")
            rTab2.Rows(nLine).Style.Font = (New Font("TIMES NEW ROMAN", 8, FontStyle.Regular))

            ' Adding Sub Total #1

            dTotal(1) = dTotal(1) + dsx.Tables("INVOICE").Rows(I).Item("PARTS")
            dTotal(2) = dTotal(2) + dsx.Tables("INVOICE").Rows(I).Item("LABOUR")
            dTotal(3) = dTotal(3) + dsx.Tables("INVOICE").Rows(I).Item("SUBTOT")
            dTotal(4) = dTotal(4) + dsx.Tables("INVOICE").Rows(I).Item("GST")
            dTotal(5) = dTotal(5) + dsx.Tables("INVOICE").Rows(I).Item("PST")
            dTotal(6) = dTotal(6) + dotr
            dTotal(8) = dTotal(8) + dsx.Tables("INVOICE").Rows(I).Item("TOTAL")
            dTotal(9) = dTotal(9) + dsx.Tables("INVOICE").Rows(I).Item("OUTSTAND")
            dTotal(10) = dTotal(10) + dsx.Tables("INVOICE").Rows(I).Item("SUPPLIES")


            ' Each running total is rounded to cents after every invoice, so binary floating-point
            ' error cannot build up across many rows.
            For Line As Long = 1 To 10
                dTotal(Line) = Math.Round(dTotal(Line), 2)
            Next


            ' Invoices with a zero TOTAL are still listed and summed but are not counted in TOTAL
            ' # OF INVOICES.
            If CBool(Not (dsx.Tables("INVOICE").Rows(I).Item("TOTAL") = 0)) Then
                nCountInvoice = nCountInvoice + 1
            End If
            nLine = nLine + 1
            nPrFooter = True
        Next


        'Display the last Customer total!

        If nPrFooter Then
            rTab2.Cells(nLine, 0).SpanCols = 2
            rTab2.Rows(nLine).Style.Font = (New Font("TIMES NEW ROMAN", 8, FontStyle.Bold))
            rTab2.Cells(nLine, 0).Text = " CUSTOMER TOTALS:"
            rTab2.Cells(nLine, 2).Text = Format(dTotal(1), "$###,###,##0.00")
            rTab2.Cells(nLine, 3).Text = Format(dTotal(2), "$###,###,##0.00")
            rTab2.Cells(nLine, 4).Text = Format(dTotal(3), "$###,###,##0.00")
            rTab2.Cells(nLine, 5).Text = Format(dTotal(4), "$###,###,##0.00")
            rTab2.Cells(nLine, 6).Text = Format(dTotal(5), "$###,###,##0.00")
            rTab2.Cells(nLine, 7).Text = Format(dTotal(6), "$###,###,##0.00")
            rTab2.Cells(nLine, 8).Text = Format(dTotal(10), "$###,###,##0.00")
            rTab2.Cells(nLine, 9).Text = Format(dTotal(8), "$###,###,##0.00")
            rTab2.Cells(nLine, 10).Text = Format(dTotal(9), "$###,###,##0.00")
            nLine = nLine + 1

            For Line As Long = 1 To 10
                dGrand(Line) = dGrand(Line) + dTotal(Line)
                dGrand(Line) = Math.Round(dGrand(Line), 2)

            Next
        End If

        ' A blank spanning row separates the last customer from the grand totals.
        rTab2.Cells(nLine, 0).SpanCols = 11
        rTab2.Cells(nLine, 0).Text = "  "
        nLine = nLine + 1
        ' The row font is set before the cells are filled; it applies to the whole grand-totals
        ' row.
        rTab2.Rows(nLine).Style.Font = (New Font("TIMES NEW ROMAN", 8, FontStyle.Bold))
        rTab2.Cells(nLine, 0).SpanCols = 2
        rTab2.Cells(nLine, 0).Text = " GRAND TOTALS:"
        rTab2.Cells(nLine, 2).Text = Format(dGrand(1), "$###,###,##0.00")
        rTab2.Cells(nLine, 3).Text = Format(dGrand(2), "$###,###,##0.00")
        rTab2.Cells(nLine, 4).Text = Format(dGrand(3), "$###,###,##0.00")
        rTab2.Cells(nLine, 5).Text = Format(dGrand(4), "$###,###,##0.00")
        rTab2.Cells(nLine, 6).Text = Format(dGrand(5), "$###,###,##0.00")
        rTab2.Cells(nLine, 7).Text = Format(dGrand(6), "$###,###,##0.00")
        rTab2.Cells(nLine, 8).Text = Format(dGrand(10), "$###,###,##0.00")
        rTab2.Cells(nLine, 9).Text = Format(dGrand(8), "$###,###,##0.00")
        rTab2.Cells(nLine, 10).Text = Format(dGrand(9), "$###,###,##0.00")

        nLine = nLine + 1
        rTab2.Cells(nLine, 0).SpanCols = 11
        rTab2.Cells(nLine, 0).Text = "   "
        nLine = nLine + 1
        rTab2.Rows(nLine).Style.Font = (New Font("TIMES NEW ROMAN", 10, FontStyle.Bold))
        rTab2.Cells(nLine, 0).SpanCols = 11
        ' Total paid is derived as invoiced minus outstanding. For example, 1,500.00 invoiced and
        ' 400.00 outstanding gives 1,100.00 paid.
        rTab2.Cells(nLine, 0).Text = ("TOTAL INVOICED: " + Format(dGrand(8), "$###,###,##0.00")) + ("        TOTAL PAID: " + Format(dGrand(8) - dGrand(9), "$###,###,##0.00")) + ("              BALANCE: " + Format(dGrand(9), "$###,###,##0.00")) + ("     TOTAL # OF INVOICES: " + nCountInvoice.ToString)

        ' The cell style, borders and grid lines apply to the whole body table, including rows
        ' already written.
        rTab2.CellStyle.FontSize = 9
        rTab2.CellStyle.Padding.All = "1mm"
        rTab2.Style.Borders.All = New LineDef("1pt", Color.Black)
        rTab2.Style.GridLines.All = New LineDef("1pt", Color.Black)
        rTab2.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        rTab2.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' Only the body table goes into Pdoc.Body; the header table is already attached to the
        ' page layout.
        Pdoc.Body.Children.Add(rTab2)

        ' The dataset is released once its values have been copied into the table cells as text.
        dsx.Dispose()
        LblMsg.Visible = False
        GC.Collect()
        ' --------------------------

    End Sub

End Class
