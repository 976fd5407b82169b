' Builds a printable list of closed, non-void invoices for a chosen invoice-date range, either
' paid or outstanding, optionally limited to one customer and optionally including bad debts,
' grouped by customer with subtotals and grand totals. Load fills in defaults, the customer box is
' checked against the CUSTOMER table when focus leaves it, and F5 or a double-click opens a lookup
' dialog. Preview and Print both validate the dates, lock the controls, call PrintInvList to fill
' the shared Pdoc, generate it, show it in PreviewNew, then clear Pdoc so the next run starts from
' an empty body. Pdoc itself is disposed only when the form closes.
Option Compare Text
Imports System.IO
Imports C1.C1Preview
Imports VistaDB.Provider
Imports VistaDB
Imports C1.Win.C1Input
Public Class PrPaidUnPaid
    Private Sub LookCustomer()
        ' Puts a space in the shared SysVar.iStrData before the dialog opens; on OK this form
        ' copies whatever SysVar.iStrData then holds into the customer box.
        SysVar.iStrData = " "
        Dim tCustLook As New LookCust(TxtCust_Code.Text.ToString, "CUSTID") ' Set C/Customer
        If tCustLook.ShowDialog() = DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        tCustLook.Dispose()
    End Sub

    Private Sub PrPaidUnPaid_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc lives for the whole life of the form and is reused by every Preview and Print run,
        ' so it is disposed only here.
        Pdoc.Dispose()
        System.GC.Collect()
    End Sub


    ''' <summary>
    ''' Turns Enter into Tab so Enter moves focus to the next control. Suppressing the key keeps
    ''' Enter from also reaching the focused control. The form only sees keys aimed at its child
    ''' controls when its KeyPreview property is on.
    ''' </summary>
    Private Sub PrPaidUnPaid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub PrPaidUnPaid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Paid/Outstanding Invoice List")
        ToolTip.SetToolTip(BtnPrint, "Print Paid/Outstanding Invoice List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Paid/Outstanding Invoice List")
        ToolTip.SetToolTip(C1DFromDate, "Print From Invoice Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Invoice Date")
        ToolTip.SetToolTip(ChkBadDebt, "Include Invoices Marked as Bad Debt")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")
        ToolTip.SetToolTip(CmbPaid, "Select Paid or Outstanding Invoice List.")

        ' These defaults cover all customers, the first entry of the paid/outstanding list, and
        ' the thirty days that end today.
        TxtCust_Code.Clear()

        CmbPaid.SelectedIndex = 0

        ' Upper case keeps typed codes in the same form that the lookup and validation code use.
        TxtCust_Code.CharacterCasing = CharacterCasing.Upper

        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs the checks in order: To date, then From date, then range. Each check runs only if the
    ''' ones before it passed, so at most one message box appears. Only the date parts are compared,
    ''' and From equal to To passes, so a one-day report is allowed.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim b As Boolean = True

        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            b = False
        End If

        If b Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
                b = False
            End If
        End If

        If b Then
            Dim dDateFr As Date = CDate(C1DFromDate.Value)
            Dim dDateTo As Date = CDate(C1DToDate.Value)
            If dDateFr.Date > dDateTo.Date Then
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                b = False
            End If
        End If
        Return b
    End Function

    ''' <summary>
    ''' Locks or unlocks the date, customer and paid/outstanding inputs and the three buttons
    ''' together while a report is being built. The bad-debt checkbox is not part of this group.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
        CmbPaid.Enabled = lSet
    End Sub
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes a form that was opened with ShowDialog and hands OK back to
        ' the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        ' PREVIEW REPORT
        If Not ValidateRepDataInput() Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)    '  DISABLE ALL BUTTONS - NO ACTION
        ' The steps must stay in this order: PrintInvList adds the table to Pdoc's body, Generate
        ' lays out the pages, and the dialog shows the result. Clear then empties the body.
        ' Without Clear, the next run would add a second table after the first.
        PrintInvList()
        Pdoc.Generate()
        Dim dlg As New PreviewNew(Pdoc, "Print Paid/Outstanding Invoice List", False) '   Preview / Print the Document
        dlg.ShowDialog(Me)
        dlg.Dispose()
        Pdoc.Clear()
        System.GC.Collect()
        BtnSet(True)  ' Reenable The Dialog Controls
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Print Report Directly
        If Not ValidateRepDataInput() Then Exit Sub
        BtnSet(False)    '  DISABLE ALL BUTTONS - NO ACTION
        Cursor.Current = Cursors.WaitCursor
        PrintInvList()
        Pdoc.Generate()
        ' Same sequence as Preview, but it passes True as the third PreviewNew argument and opens
        ' the dialog with Show instead of ShowDialog.
        Dim dlg As New PreviewNew(Pdoc, "Print Paid/Outstanding Invoice List", True) '   Preview / Print the Document
        dlg.Show(Me)
        dlg.Dispose()
        Pdoc.Clear()
        System.GC.Collect()
        Me.Focus()
        Cursor.Current = Cursors.Default
        BtnSet(True)  ' Reenable The Dialog Controls
    End Sub

    Private Sub TxtCust_Code_DoubleClick(sender As Object, e As EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCust_Code.KeyDown
        ' Set Key Down Event
        If (e.KeyCode = Keys.F5) Then
            ' KEYCODE VALUE FOR F5 Function Key
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    Private Sub TxtCust_Code_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        ' *** VALIDATE CUSTOMER ID OF INVOICE
        Dim tCustomer As String = TxtCust_Code.Text.ToString.ToUpper.Trim

        ' The name label is cleared first, so a stale name never stays beside a new or empty code.
        LblCustName.ResetText()

        ' An empty code is accepted and means all customers. A non-empty code must match a
        ' CUSTOMER row. If it does not, the box is cleared and e.Cancel keeps focus in it until a
        ' valid code or an empty box is given.
        If tCustomer.ToString.Trim.Length > 0 Then
            ' Passed through SysFunc.FillInSpace with width 20, the same treatment PrintInvList
            ' gives to CUST_ID values before it looks them up or filters on them.
            tCustomer = SysFunc.FillInSpace(tCustomer.ToString, 20)

            Dim tNameGot As String
            tNameGot = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", tCustomer.ToString, "COMPANY", "").ToString.Trim
            If tNameGot.ToString.Trim.Length > 0 Then
                LblCustName.Text = tNameGot.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills Pdoc with a page header and one detail table. Row 0 of the table holds column captions
    ''' that repeat on each page. It then queries INVOICE and walks the rows sorted by customer,
    ''' writing a shaded name row, one row per invoice, and a subtotal block each time the customer
    ''' changes. Grand totals and a summary line come last. The caller still has to call Generate,
    ''' and later Clear.
    ''' </summary>
    Private Sub PrintInvList()
        ' BUILD PRINT
        Dim tOut As String
        Dim tCustName As String = ""

        ' Both arrays are indexed 1 to 10 and index 0 is never used. Index k is shown in table
        ' column k+1: 1 PARTS, 2 LABOUR, 3 SERVICECALL, 4 SUBTOT, 5 GST, 6 PST, 7 other taxes plus
        ' levy, 8 SUPPLIES, 9 TOTAL, 10 OUTSTAND.
        Dim dXTot(10) As Double   ' INVOICE TOTALS
        Dim dYTot(10) As Double   ' GRAND TOTALS

        Dim tCustId As String
        Dim tPaidType As String

        tPaidType = CmbPaid.Text.ToString.Trim
        tCustId = TxtCust_Code.Text.ToString.Trim
        ' Only codes of 1 to 19 characters are padded. An empty code stays empty so the customer
        ' filter is skipped, and a code of 20 or more characters is used as it is.
        If tCustId.ToString.Length > 0 AndAlso tCustId.ToString.Length < 20 Then
            tCustId = SysFunc.FillInSpace(tCustId.ToString, 20)
        End If

        Dim rtb As New RenderTable(Pdoc)
        Dim tbl As New RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        '  Page Header
        Pdoc.PageLayout.PageHeader = rtb
        ' The header is a three-column grid aligned left, centre and right. Rows 0 and 2 span all
        ' three columns and are centred.
        rtb.Cols(0).SizingMode = TableSizingModeEnum.Proportional
        rtb.Cols(1).SizingMode = TableSizingModeEnum.Proportional
        rtb.Cols(2).SizingMode = TableSizingModeEnum.Proportional
        rtb.Style.Spacing.Bottom = "2mm"
        rtb.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        rtb.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rtb.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        ' company and date
        rtb.Cells(0, 0).SpanCols = 3
        rtb.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rtb.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rtb.Cells(0, 0).Style.FontSize = 12
        rtb.Cells(0, 0).Style.FontBold = True
        rtb.Cells(0, 0).Style.FontUnderline = True

        '  Title and Page Count
        rtb.Cells(1, 0).Text = "Date: " + Format(Now.Date, "MMM dd, yyyy")
        rtb.Cells(1, 0).Style.FontSize = 10
        rtb.Cells(1, 0).Style.FontBold = True

        ' With Option Compare Text this comparison ignores case. Any selection other than PAID
        ' gives the outstanding title and the outstanding filter below.
        If tPaidType.ToString.Trim.ToUpper = "PAID" Then
            rtb.Cells(1, 1).Text = "PAID INVOICE LIST (CLOSED) BY INVOICE DATE"
        Else
            rtb.Cells(1, 1).Text = "OUTSTANDING INVOICE LIST (CLOSED) BY INVOICE DATE"
        End If
        rtb.Cells(1, 1).Style.FontSize = 10
        rtb.Cells(1, 1).Style.FontBold = True

        ' [PageNo] and [PageCount] are C1 preview text tags that the preview engine fills in when
        ' it lays out the pages.
        rtb.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rtb.Cells(1, 2).Style.FontSize = 10
        rtb.Cells(1, 2).Style.FontBold = True

        rtb.Cells(2, 0).SpanCols = 3
        rtb.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rtb.Cells(2, 0).Text = "From Invoice Date: " + Format(C1DFromDate.Value, "MMM dd, yyyy") + " TO: " + Format(C1DToDate.Value, "MMM dd, yyyy")
        rtb.Cells(2, 0).Style.FontSize = 10
        rtb.Cells(2, 0).Style.FontBold = True

        ' Marks row 0 as a repeating header, so the column captions print again at the top of each
        ' page of the table.
        tbl.RowGroups(0, 1).PageHeader = True
        tbl.Cells(0, 0).Text = "INV. DATE"
        tbl.Cells(0, 1).Text = "INVOICE"
        tbl.Cells(0, 2).Text = "PARTS"
        tbl.Cells(0, 3).Text = CStr(IIf(SysFunc.RetIsItUS, "LABOR", "LABOUR"))
        tbl.Cells(0, 4).Text = "SERVICE CALLS"
        tbl.Cells(0, 5).Text = "SUB-TOTAL"
        ' The GST caption comes from SysFunc.GetTaxText using the To date, parsed from the
        ' control's text rather than from its Value.
        tbl.Cells(0, 6).Text = SysFunc.GetTaxText("GST", CDate(Me.C1DToDate.Text)).ToString.Trim
        tbl.Cells(0, 7).Text = SysVar.iPstText.ToString.Trim
        tbl.Cells(0, 8).Text = "OTHER TAX (TOTAL)"
        tbl.Cells(0, 9).Text = "SUPPLIES"
        tbl.Cells(0, 10).Text = "TOTAL"
        tbl.Cells(0, 11).Text = "BALANCE"
        ' The twelve widths add up to 9.9 units across the landscape page.
        tbl.Cols(0).Width = 0.8
        tbl.Cols(1).Width = 0.6
        tbl.Cols(2).Width = 0.8
        tbl.Cols(3).Width = 0.8
        tbl.Cols(4).Width = 0.8
        tbl.Cols(5).Width = 0.8
        tbl.Cols(6).Width = 0.8
        tbl.Cols(7).Width = 0.8
        tbl.Cols(8).Width = 1.0
        tbl.Cols(9).Width = 0.8
        tbl.Cols(10).Width = 1.0
        tbl.Cols(11).Width = 0.9

        ' Gray 225,225,225 shading marks the caption row here and is reused for customer name rows
        ' and the spacer after each subtotal.
        tbl.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        tbl.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        tbl.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        tbl.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        tbl.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        tbl.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        tbl.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        tbl.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        tbl.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        tbl.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right
        tbl.Cols(8).Style.TextAlignHorz = AlignHorzEnum.Right
        tbl.Cols(9).Style.TextAlignHorz = AlignHorzEnum.Right
        tbl.Cols(10).Style.TextAlignHorz = AlignHorzEnum.Right
        tbl.Cols(11).Style.TextAlignHorz = AlignHorzEnum.Right
        ' Tell program there IS AT LEAST ROW 1 (= ONE row)
        Dim ibx As Integer = 1

        ' Initialize tests for change of Invoice Status (OUTSTANDING v PAID)
        Dim lfirst As Boolean = True
        Dim lFoundOne As Boolean = False
        ' Counts invoices with a nonzero TOTAL. This count, not the number of rows listed, is what
        ' the closing summary reports.
        Dim iBalcnt As Integer = 0
        ' Initialize Grand Totals
        Dim iXtr As Long
        For iXtr = 1 To 10
            dYTot(iXtr) = 0.0
        Next

        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..."
        ' Refresh repaints the label right away, because the whole report is built on the UI
        ' thread and normal painting would wait until it finishes.
        LblMsg.Refresh()
        ' OPEN INVOICE FILE
        Dim dDateTO As Date = CDate(C1DToDate.Value)
        Dim dDateFr As Date = CDate(C1DFromDate.Value)
        Dim dsinv As New DataSet
        Dim tSQLStr As String
        Dim tFlds As String
        Dim qryInvoice As VistaDBCommand = Nothing
        Dim daInvoice As VistaDBDataAdapter
        tFlds = "CUST_ID, INVOICE, INVDATE, INVSTAT, PARTS, LABOUR, SUBTOT, SUPPLIES, LEVY, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, TOTAL, OUTSTAND, AMT_PAID, VOID, BADDEBT, SERVICECALL"
        tSQLStr = "SELECT " + tFlds.ToString + " FROM INVOICE"
        ' Both ends of the date range are inclusive. The From date and the To date go through two
        ' different SysFunc formatters before they are quoted into the SQL.
        tSQLStr = tSQLStr + " WHERE (INVDATE >= '" + SysFunc.RetDBFromDateFormatTime(dDateFr.Date) + "'" + " AND INVDATE <= '" + SysFunc.RetDBDateFormatTime(dDateTO.Date) + "')"
        If tCustId.ToString.Trim.Length > 0 Then
            tSQLStr = tSQLStr + " AND CUST_ID = " + SysFunc.PrepareStr(tCustId.ToString)
        End If
        ' Paid means any nonzero AMT_PAID. Outstanding filters on STATUS equal to 'DUE ' with its
        ' trailing space. STATUS is filtered on here but is not among the selected fields.
        If tPaidType.ToString.Trim.ToUpper = "PAID" Then
            tSQLStr = tSQLStr + " AND AMT_PAID <> 0"
        Else
            tSQLStr = tSQLStr + " AND STATUS = 'DUE '"
        End If
        tSQLStr = tSQLStr.ToString + " AND INVSTAT = 'CLOSED' AND VOID = False"
        If Not ChkBadDebt.Checked Then
            tSQLStr = tSQLStr.ToString + " AND BADDEBT = False"
        End If
        ' The control-break loop depends on this sort. Without CUST_ID ordering, one customer's
        ' invoices could be split into several groups, each with its own name row and subtotal.
        tSQLStr = tSQLStr.ToString + " ORDER BY CUST_ID, INVOICE"
        ' If the query fails, the error is shown and dsinv gets an empty INVOICE table.
        Try
            qryInvoice = New VistaDBCommand(tSQLStr.ToString, SysVar.TConn)
            daInvoice = New VistaDBDataAdapter
            daInvoice.SelectCommand = qryInvoice
            daInvoice.Fill(dsinv, "INVOICE")
            qryInvoice.Dispose()
            qryInvoice = Nothing
            daInvoice.Dispose()
            daInvoice = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            ' Adding an empty INVOICE table lets the loop run zero times, so the report still
            ' prints with zero grand totals instead of failing on a missing table.
            If Not dsinv.Tables.Contains("INVOICE") Then dsinv.Tables.Add("INVOICE")
            If qryInvoice IsNot Nothing Then qryInvoice.Dispose()
            qryInvoice = Nothing
            daInvoice = Nothing
        End Try

        tOut = ""
        Dim i As Integer

        ' GO THROUGH INVOICE FILE AND GET ONLY SELECTED RECORDS
        For i = 0 To (dsinv.Tables("INVOICE").Rows.Count - 1)
            ' This is the customer break. Example with customers A, A, B: the first A row differs
            ' from the empty tOut but lfirst is True, so only A's name row is written. The second
            ' A row matches. The B row writes A's subtotal and then B's name row. The comparison
            ' trims tOut because tOut is padded later, and Option Compare Text makes it ignore
            ' case.
            If tOut.ToString.Trim.ToUpper <> dsinv.Tables("INVOICE").Rows(i).Item("CUST_ID").ToString.Trim Then
                ' FIRST time in is assumed in this logic - CHECK COUNT NOT 0
                If lfirst = False Then
                    ' Closing the previous customer takes three rows: a full-width blank row, the
                    ' bold subtotal row, and a shaded spacer row. ibx moves past all three.
                    tbl.Cells(ibx, 0).SpanCols = 12
                    ibx = ibx + 1

                    tbl.Cells(ibx, 0).SpanCols = 2
                    tbl.Rows(ibx).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
                    tbl.Cells(ibx, 0).Text = " CUSTOMER TOTALS:"

                    ' Example of the format: 1234.5 prints as $1,234.50, and 0 prints as $0.00.
                    tbl.Cells(ibx, 2).Text = Format(dXTot(1), "$###,###,##0.00")
                    tbl.Cells(ibx, 3).Text = Format(dXTot(2), "$###,###,##0.00")
                    tbl.Cells(ibx, 4).Text = Format(dXTot(3), "$###,###,##0.00")
                    tbl.Cells(ibx, 5).Text = Format(dXTot(4), "$###,###,##0.00")
                    tbl.Cells(ibx, 6).Text = Format(dXTot(5), "$###,###,##0.00")
                    tbl.Cells(ibx, 7).Text = Format(dXTot(6), "$###,###,##0.00")
                    tbl.Cells(ibx, 8).Text = Format(dXTot(7), "$###,###,##0.00")
                    tbl.Cells(ibx, 9).Text = Format(dXTot(8), "$###,###,##0.00")
                    tbl.Cells(ibx, 10).Text = Format(dXTot(9), "$###,###,##0.00")
                    tbl.Cells(ibx, 11).Text = Format(dXTot(10), "$###,###,##0.00")
                    ibx = ibx + 1
                    tbl.Rows(ibx).Style.BackColor = Color.FromArgb(225, 225, 225)
                    ibx = ibx + 1
                End If
                ' id CUSTOMER
                tOut = dsinv.Tables("INVOICE").Rows(i).Item("CUST_ID").ToString.Trim
                LblMsg.Text = "Processing Customer: " + tOut.ToString.Trim
                LblMsg.Refresh()
                ' The name row is bold, 9 point, shaded and spans all 12 columns. It shows the
                ' COMPANY name found for the padded ID, then two spaces, then the ID.
                tbl.Cells(ibx, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                tbl.Rows(ibx).Style.BackColor = Color.FromArgb(225, 225, 225)
                tbl.Cells(ibx, 0).SpanCols = 12
                tOut = SysFunc.FillInSpace(tOut.ToString, 20)
                tCustName = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", tOut.ToString, "COMPANY", "").ToString.Trim + "  " + tOut.ToString.Trim
                tbl.Cells(ibx, 0).Text = tCustName.ToString
                ibx = ibx + 1
                ' STACK AMOUNTS FOR CUSTOMER TOTALS PRINT
                For iXtr = 1 To 10
                    dYTot(iXtr) = dYTot(iXtr) + dXTot(iXtr)
                    dYTot(iXtr) = Math.Round(dYTot(iXtr), 2)
                Next
                ' CLEAR THE CUSTOMER RECEIPT TOTAL LINE
                For iXtr = 1 To 10
                    dXTot(iXtr) = 0.0    ' INVOICE TOTALS
                Next
            End If
            ' After the first row, any later change of customer will write a subtotal block first.
            lfirst = False
            ' ADD CHECK TO MAKE SURE THERE IS INVOICE DATE
            If Not IsDBNull(dsinv.Tables("INVOICE").Rows(i).Item("INVDATE")) Then
                tbl.Cells(ibx, 0).Text = Format(dsinv.Tables("INVOICE").Rows(i).Item("INVDATE"), "MMM dd, yyyy")
            End If
            tbl.Cells(ibx, 1).Text = CStr(dsinv.Tables("INVOICE").Rows(i).Item("INVOICE"))
            tbl.Cells(ibx, 2).Text = Format(dsinv.Tables("INVOICE").Rows(i).Item("PARTS"), "$###,###,##0.00")
            tbl.Cells(ibx, 3).Text = Format(dsinv.Tables("INVOICE").Rows(i).Item("LABOUR"), "$###,###,##0.00")
            tbl.Cells(ibx, 4).Text = Format(dsinv.Tables("INVOICE").Rows(i).Item("SERVICECALL"), "$###,###,##0.00")
            tbl.Cells(ibx, 5).Text = Format(dsinv.Tables("INVOICE").Rows(i).Item("SUBTOT"), "$###,###,##0.00")
            tbl.Cells(ibx, 6).Text = Format(dsinv.Tables("INVOICE").Rows(i).Item("GST"), "$###,###,##0.00")
            tbl.Cells(ibx, 7).Text = Format(dsinv.Tables("INVOICE").Rows(i).Item("PST"), "$###,###,##0.00")
            ' Add OtherTax totals together
            Dim dOtherT As Double = dsinv.Tables("INVOICE").Rows(i).Item("OTHERTAX1") + _
                dsinv.Tables("INVOICE").Rows(i).Item("OTHERTAX2") + _
                dsinv.Tables("INVOICE").Rows(i).Item("OTHERTAX3") + _
                dsinv.Tables("INVOICE").Rows(i).Item("OTHERTAX4")
            dOtherT = dOtherT + dsinv.Tables("INVOICE").Rows(i).Item("LEVY")
            tbl.Cells(ibx, 8).Text = Format(dOtherT, "$###,###,##0.00")
            tbl.Cells(ibx, 9).Text = Format(dsinv.Tables("INVOICE").Rows(i).Item("SUPPLIES"), "$###,###,##0.00")
            tbl.Cells(ibx, 10).Text = Format(dsinv.Tables("INVOICE").Rows(i).Item("TOTAL"), "$###,###,##0.00")
            tbl.Cells(ibx, 11).Text = Format(dsinv.Tables("INVOICE").Rows(i).Item("OUTSTAND"), "$###,###,##0.00")

            tbl.Rows(ibx).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Regular)
            ' MUST ADD OTHER TAX TOTAL
            dXTot(1) = dXTot(1) + dsinv.Tables("INVOICE").Rows(i).Item("PARTS")
            dXTot(2) = dXTot(2) + dsinv.Tables("INVOICE").Rows(i).Item("LABOUR")
            dXTot(3) = dXTot(3) + dsinv.Tables("INVOICE").Rows(i).Item("SERVICECALL")
            dXTot(4) = dXTot(4) + dsinv.Tables("INVOICE").Rows(i).Item("SUBTOT")
            dXTot(5) = dXTot(5) + dsinv.Tables("INVOICE").Rows(i).Item("GST")
            dXTot(6) = dXTot(6) + dsinv.Tables("INVOICE").Rows(i).Item("PST")
            dXTot(7) = dXTot(7) + dOtherT
            dXTot(8) = dXTot(8) + dsinv.Tables("INVOICE").Rows(i).Item("SUPPLIES")
            dXTot(9) = dXTot(9) + dsinv.Tables("INVOICE").Rows(i).Item("TOTAL")
            dXTot(10) = dXTot(10) + dsinv.Tables("INVOICE").Rows(i).Item("OUTSTAND")
            ' Rounding after every invoice stops binary floating-point drift from building up. For
            ' example, 0.1 + 0.2 gives 0.30000000000000004, which rounds back to 0.3.
            For iXtr = 1 To 10
                dXTot(iXtr) = Math.Round(dXTot(iXtr), 2)
            Next


            ' Invoices with a zero TOTAL are listed and included in the sums, but they are not
            ' counted.
            If Not dsinv.Tables("INVOICE").Rows(i).Item("TOTAL") = 0 Then
                iBalcnt = iBalcnt + 1
            End If

            ibx = ibx + 1
            lFoundOne = True
        Next i


        ' lFoundOne is True only if the loop wrote at least one invoice. That is when the last
        ' customer's subtotal still needs to be written and added into the grand totals.
        If lFoundOne Then
            ' PROCESS LAST TOTAL LINE - NEED IF COUNT NOT 0
            tbl.Cells(ibx, 0).SpanCols = 11
            ibx = ibx + 1

            tbl.Cells(ibx, 0).SpanCols = 2
            tbl.Rows(ibx).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
            tbl.Cells(ibx, 0).Text = " CUSTOMER TOTALS:"

            tbl.Cells(ibx, 2).Text = Format(dXTot(1), "$###,###,##0.00")
            tbl.Cells(ibx, 3).Text = Format(dXTot(2), "$###,###,##0.00")
            tbl.Cells(ibx, 4).Text = Format(dXTot(3), "$###,###,##0.00")
            tbl.Cells(ibx, 5).Text = Format(dXTot(4), "$###,###,##0.00")
            tbl.Cells(ibx, 6).Text = Format(dXTot(5), "$###,###,##0.00")
            tbl.Cells(ibx, 7).Text = Format(dXTot(6), "$###,###,##0.00")
            tbl.Cells(ibx, 8).Text = Format(dXTot(7), "$###,###,##0.00")
            tbl.Cells(ibx, 9).Text = Format(dXTot(8), "$###,###,##0.00")
            tbl.Cells(ibx, 10).Text = Format(dXTot(9), "$###,###,##0.00")
            tbl.Cells(ibx, 11).Text = Format(dXTot(10), "$###,###,##0.00")
            ibx = ibx + 1
            ' STACK AMOUNTS FOR CUSTOMER TOTALS PRINT
            For iXtr = 1 To 10
                dYTot(iXtr) = dYTot(iXtr) + dXTot(iXtr)
                dYTot(iXtr) = Math.Round(dYTot(iXtr), 2)
            Next
        End If

        ' The grand totals block is always written, so an empty result still shows a row of $0.00
        ' values.
        tbl.Cells(ibx, 0).SpanCols = 12
        tbl.Cells(ibx, 0).Text = "  "
        ibx = ibx + 1
        tbl.Rows(ibx).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        tbl.Cells(ibx, 0).SpanCols = 2
        tbl.Cells(ibx, 0).Text = " GRAND TOTALS:"
        tbl.Cells(ibx, 2).Text = Format(dYTot(1), "$###,###,##0.00")
        tbl.Cells(ibx, 3).Text = Format(dYTot(2), "$###,###,##0.00")
        tbl.Cells(ibx, 4).Text = Format(dYTot(3), "$###,###,##0.00")
        tbl.Cells(ibx, 5).Text = Format(dYTot(4), "$###,###,##0.00")
        tbl.Cells(ibx, 6).Text = Format(dYTot(5), "$###,###,##0.00")
        tbl.Cells(ibx, 7).Text = Format(dYTot(6), "$###,###,##0.00")
        tbl.Cells(ibx, 8).Text = Format(dYTot(7), "$###,###,##0.00")
        tbl.Cells(ibx, 9).Text = Format(dYTot(8), "$###,###,##0.00")
        tbl.Cells(ibx, 10).Text = Format(dYTot(9), "$###,###,##0.00")
        tbl.Cells(ibx, 11).Text = Format(dYTot(10), "$###,###,##0.00")
        ibx = ibx + 1
        tbl.Cells(ibx, 0).Text = "  "
        tbl.Cells(ibx, 2).Text = "  "

        ibx = ibx + 1

        tbl.Rows(ibx).Style.Font = New Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        tbl.Cells(ibx, 0).SpanCols = 12
        ' Total paid is not read from AMT_PAID. It is derived as TOTAL minus OUTSTAND over all
        ' listed invoices. For example, $1,000.00 invoiced with $250.00 outstanding shows $750.00
        ' paid.
        tbl.Cells(ibx, 0).Text = "TOTAL INVOICED: " + Format(dYTot(9), "$###,###,##0.00") + _
            "     TOTAL PAID: " + Format(dYTot(9) - dYTot(10), "$###,###,##0.00") + _
            "         BALANCE: " + Format(dYTot(10), "$###,###,##0.00") + _
            "   TOTAL #  OF INVOICES: " + CStr(iBalcnt)

        ' These table-wide styles are applied after the cells are filled. They set the default
        ' font size, padding and 1pt black borders and grid lines for every cell.
        tbl.CellStyle.FontSize = 9
        tbl.CellStyle.Padding.All = "1mm"
        tbl.Style.Borders.All = New LineDef("1pt", Color.Black)
        tbl.Style.GridLines.All = New LineDef("1pt", Color.Black)
        tbl.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        tbl.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' The table is appended to the body here. Pdoc still has to be generated by the caller,
        ' and cleared afterwards so the next run does not add to this one.
        Pdoc.Body.Children.Add(tbl)
        dsinv.Dispose()
        LblMsg.Visible = False
        System.GC.Collect()
    End Sub

End Class
