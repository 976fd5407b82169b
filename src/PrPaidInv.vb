' Builds a landscape report of payment transactions within a chosen payment-date range, either for
' one customer or for all customers, grouped by customer with subtotals. The form collects and
' validates the date range and an optional customer code. PrintPaidInvoiceList then fills the
' shared document Pdoc with a page header and one table. The button handlers call it, generate
' Pdoc, hand it to PreviewNew and clear it afterwards. For each payment row the matching invoice
' is read, and its taxes are shown in proportion to the amount paid; Option Compare Text makes
' every string comparison here case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports C1.C1Preview

Public Class PrPaidInv
    '
    '*****************************************************************************************
    '   A D V A N C E D   A C C O U N T I N G    P R I N T    P A I D   I N V O I C E   L I S T
    '               B Y   D A T E   P A I D   B Y   C U S T O M E R   S U B - R O U T I N E
    '*****************************************************************************************
    '
    Private Sub LookCustomer()
        ' SysVar.iStrData is the shared channel with LookCust: it is blanked first, and after an
        ' OK result its value is taken as the chosen customer code. The current box text is passed
        ' to the lookup along with "CUSTID".
        SysVar.iStrData = " "
        Dim LookCust As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        If LookCust.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        LookCust.Dispose()
    End Sub

    Private Sub PrPaidInv_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc is disposed only here, when the form closes; between runs it is cleared instead, so
        ' the same document can be reused.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrPaidInv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into a Tab so the user can move through the fields with Enter;
        ' suppressing the key press keeps the original Enter from being processed further.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrPaidInv_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Paid Invoice List by Customer by Payment Date")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Paid Invoice List by Customer by Payment Date directly to Printer")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview Paid Invoice List by Payment Paid")
        ToolTip.SetToolTip(Me.C1DFromDate, "Enter From Date Paid to Select Paid Invoices from")
        ToolTip.SetToolTip(Me.C1DToDate, "Enter TO Date Paid to Select Paid Invoices to")
        ToolTip.SetToolTip(Me.TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer list")

        ' The customer code starts empty, which means all customers, and the box upper-cases typed
        ' text. The default range runs from 30 days before today to today, both at midnight.
        TxtCust_Code.Clear()
        TxtCust_Code.CharacterCasing = CharacterCasing.Upper
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns True only when both dates are filled and From is not after To. The checks run To,
    ''' then From, then the range, and stop at the first failure so only one message shows. Only the
    ''' date parts are compared, so the same day with any times passes.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim DFROMDT, DTODT As Date
        ValidateRepDataInput = True
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Date Paid!", MsgBoxStyle.OkOnly, "TO Date Paid Validation")
            ValidateRepDataInput = False
        End If
        If ValidateRepDataInput = True Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Date Paid!", MsgBoxStyle.OkOnly, "From Date Paid Validation")
                ValidateRepDataInput = False
            End If
        End If
        If ValidateRepDataInput = True Then
            DFROMDT = CDate(C1DFromDate.Value)
            DTODT = CDate(C1DToDate.Value)
            If DFROMDT.Date > DTODT.Date Then
                MsgBox("Error in Date Paid Range!", MsgBoxStyle.OkOnly, "Date Paid Range Validation")
                ValidateRepDataInput = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Enables or disables all buttons and inputs together. The handlers switch them off while the
    ''' report is built, so a second click or an edit cannot start another run on the same Pdoc.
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
        ' Setting DialogResult closes a form shown modally; the caller receives OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Preview runs the shared sequence: build the report into Pdoc, Generate to lay out the pages,
    ''' show it modally, then Clear Pdoc so the next run does not add a second table to the same
    ''' body.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() = True Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            Call PrintPaidInvoiceList()        ' Print the Customer Paid Invoice List Report
            Pdoc.Generate()
            Dim PReview As New PreviewNew(Pdoc, "Print Paid Invoice List by Customer", False)
            PReview.ShowDialog(Me)
            PReview.Dispose()
            Pdoc.Clear()
            GC.Collect()
            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as preview, except that PreviewNew gets True as its third argument and is
    ''' opened with Show rather than ShowDialog; Pdoc is cleared right after, and focus returns to
    ''' this form.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() = True Then
            BtnSet(False)
            Cursor.Current = Cursors.WaitCursor
            Call PrintPaidInvoiceList()        ' Print the Customer Paid Invoice List Report
            Pdoc.Generate()
            Dim PReview As New PreviewNew(Pdoc, "Print Paid Invoice List by Customer", True)
            PReview.Show(Me)
            PReview.Dispose()
            Pdoc.Clear()
            GC.Collect()
            Me.Focus()
            Cursor.Current = Cursors.Default
            BtnSet(True)
        End If
    End Sub

    ''' <summary>
    ''' Double-click and F5 both open the customer lookup.
    ''' </summary>
    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        Call LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            Call LookCustomer()
        End If
    End Sub

    ''' <summary>
    ''' An empty code is allowed and means all customers. A non-empty code is upper-cased, trimmed,
    ''' passed through FillInSpace with width 20 and looked up in CUSTOMER by CUST_ID, and the
    ''' COMPANY value found is shown as the name. If nothing comes back, the box is cleared and
    ''' e.Cancel keeps focus here. The name label is reset first so a stale name never stays beside
    ''' a new code.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim strTemp As String
        strTemp = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()
        If strTemp.ToString.Trim.Length > 0 Then
            strTemp = FillInSpace(strTemp.ToString, 20)
            Dim mResp As String = ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", strTemp.ToString, "COMPANY", "").ToString.Trim
            If mResp.ToString.Trim.Length > 0 Then
                LblCustName.Text = mResp.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills Pdoc with the page header and the report table but does not generate it. Payment rows
    ''' are read in customer order, and the loop uses a control break: when the customer key
    ''' changes, the previous customer's subtotal row is written, added to the grand totals and
    ''' reset. Slots 1 to 4 and 6 of both total arrays hold invoice total, GST, PST, other taxes and
    ''' amount paid.
    ''' </summary>
    Private Sub PrintPaidInvoiceList()
        Dim strCust_Key, strCust_Desc, strCust_Code As String
        Dim strInvoice_Key, strInvoice As Long
        Dim cntRow, iCol As Integer
        Dim COMPTOTS(6), GRANDTOTS(6), sGST, sPST, dAMT, dOTAX1, dOTAX2, dOTAX3, dOTAX4, DTAXTOT As Double
        Dim dFromDate, dToDate As Date
        Dim lCustFirst, strPRFIND As Boolean
        '
        strCust_Code = TxtCust_Code.Text.ToString.Trim ' GET CUSTOMER CODE TO PRINT INVOICE LIST FOR A CUSTOMER, ELSE PRINT FOR ALL CUSTOMERS
        ' Codes shorter than 20 characters are put through FillInSpace with width 20, the same
        ' form the validating handler uses for its lookup. Longer codes are passed as they are.
        If strCust_Code.ToString.Length > 0 And strCust_Code.ToString.Length < 20 Then
            strCust_Code = FillInSpace(strCust_Code.ToString, 20)
        End If
        '  RENDER TABLES
        Dim CH As New RenderTable(Pdoc)   ' CH = COMPANY HEADER
        Dim TBL1 As New RenderTable(Pdoc)   ' TBL1 = TABLE HEADER, DETAIL AND TOTAL DATA
        '
        '  SET DOCUMNET SIZE AND MARGINS
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        '
        Pdoc.PageLayout.PageHeader = CH

        ' The header table was set as the page header, so it is drawn on every page. Its three
        ' auto-sized columns align left, centre and right.
        CH.Cols(0).SizingMode = TableSizingModeEnum.Auto
        CH.Cols(1).SizingMode = TableSizingModeEnum.Auto
        CH.Cols(2).SizingMode = TableSizingModeEnum.Auto
        CH.Style.Spacing.Bottom = "2mm"
        CH.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        CH.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        CH.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        ' ADD REPORT HEADER INFO
        CH.Cells(0, 0).SpanCols = 3
        CH.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        CH.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        CH.Cells(0, 0).Style.FontSize = 12
        CH.Cells(0, 0).Style.FontBold = True
        CH.Cells(0, 0).Style.FontUnderline = True
        '
        CH.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        CH.Cells(1, 0).Style.FontSize = 10
        CH.Cells(1, 0).Style.FontBold = True
        '
        CH.Cells(1, 1).Text = "PAID INVOICE LIST BY CUSTOMER"
        CH.Cells(1, 1).Style.FontSize = 10
        CH.Cells(1, 1).Style.FontBold = True
        '
        CH.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        CH.Cells(1, 2).Style.FontSize = 10
        CH.Cells(1, 2).Style.FontBold = True
        '
        CH.Cells(2, 0).SpanCols = 3
        CH.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        CH.Cells(2, 0).Text = "From Date Paid: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        CH.Cells(2, 0).Style.FontSize = 10
        CH.Cells(2, 0).Style.FontBold = True

        ' Row 0 is marked as a table page header, so the column titles repeat at the top of each
        ' page the table spans.
        TBL1.RowGroups(0, 1).PageHeader = True
        TBL1.Cells(0, 0).Text = "CUSTOMER"
        TBL1.Cells(0, 1).Text = "DATE PAID"
        TBL1.Cells(0, 2).Text = "INVOICE"
        TBL1.Cells(0, 3).Text = "INVOICE TOTAL"
        ' The GST column title comes from GetTaxText for the To date, so the label shown is the
        ' one for the end of the range. The PST title comes from the shared SysVar.iPstText.
        TBL1.Cells(0, 4).Text = GetTaxText("GST", CDate(C1DToDate.Text).Date).ToString.Trim
        TBL1.Cells(0, 5).Text = SysVar.iPstText.ToString.Trim
        TBL1.Cells(0, 6).Text = "OTHER TAX (TOTAL)"
        TBL1.Cells(0, 7).Text = "TOTAL PAID"
        ' The eight column widths add up to 9.8 units.
        TBL1.Cols(0).Width = 2.6
        TBL1.Cols(1).Width = 1
        TBL1.Cols(2).Width = 0.9
        TBL1.Cols(3).Width = 1.1
        TBL1.Cols(4).Width = 1.0
        TBL1.Cols(5).Width = 1.0
        TBL1.Cols(6).Width = 1.1
        TBL1.Cols(7).Width = 1.1
        '
        TBL1.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        TBL1.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        TBL1.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        TBL1.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        '
        TBL1.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right ' INVOICE AMOUNT 
        TBL1.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right ' GST AMOUNT PAID
        TBL1.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right ' PST AMOUNT PAID
        TBL1.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right ' OTHER TAX (TOTAL) AMOUNT PAID
        TBL1.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right ' TOTAL PAID
        '
        cntRow = 1          ' RESET ROW COUNTER TO ONE SINCE ROW ZERO (0) HAS HEADER LABELS
        strInvoice = 0
        lCustFirst = True
        strPRFIND = False
        dFromDate = C1DFromDate.Value
        dToDate = C1DToDate.Value
        For iCol = 1 To 6
            GRANDTOTS(iCol) = 0.0
            COMPTOTS(iCol) = 0.0
        Next

        LblMsg.Visible = True
        LblMsg.Text = "Processing Paid Invoice List..."
        LblMsg.Refresh()
        Dim dsTrans As New DataSet
        Dim strCols As String
        ' Only payment rows (TRANSTYPE 'P') within the inclusive date range are read. The ORDER BY
        ' on CUST_ID is required, because the control break below assumes each customer's rows are
        ' contiguous; without it a customer would get several subtotal rows.
        strCols = "CUST_ID, INVOICE, TRANSDATE, TRANSTYPE, TOTAL"
        Dim strSQL As String = "SELECT " & strCols.ToString & " FROM TRANS WHERE"
        strSQL = strSQL.ToString & " (TRANSDATE >= '" & RetDBFromDateFormatTime(dFromDate.Date) & "' AND TRANSDATE <= '" & RetDBDateFormatTime(dToDate.Date) & "')"
        ' The customer filter is added only when a code was given, and its value goes in as a
        ' parameter rather than as query text.
        If strCust_Code.ToString.Trim.Length > 0 Then
            strSQL = strSQL.ToString & "" & " AND CUST_ID = @CUST_ID"
        End If
        strSQL = strSQL.ToString & "" & " AND TRANSTYPE = 'P' ORDER BY CUST_ID, INVOICE"

        Try
            Dim adapter As New VistaDB.Provider.VistaDBDataAdapter
            adapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(strSQL.ToString, SysVar.TConn)
            If strCust_Code.ToString.Trim.Length > 0 Then
                adapter.SelectCommand.Parameters.AddWithValue("@CUST_ID", strCust_Code.ToString)
            End If
            adapter.Fill(dsTrans, "TRANS")
            adapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Transactions Database Connection - SQL Error")
            ' After an error the message is shown and an empty TRANS table is added, so the loop
            ' below runs zero times instead of failing on a missing table. The report then shows
            ' only the titles, and grand totals print as zeros when no code was given.
            If Not dsTrans.Tables.Contains("TRANS") Then dsTrans.Tables.Add("TRANS")
        End Try

        strCust_Key = ""
        For cntRow1 As Integer = 0 To dsTrans.Tables("TRANS").Rows.Count - 1        ' LOOK FOR PAID INVOICE LIST TRANS FOR DATE RANGE
            ' Both sides are trimmed, so the padding added to strCust_Key further down does not
            ' register as a customer change. A change is seen on the first row unless its CUST_ID
            ' reads as empty.
            If strCust_Key.ToString.Trim.ToUpper <> CheckNullString(dsTrans.Tables("TRANS").Rows(cntRow1).Item("CUST_ID")).ToString.Trim Then
                strCust_Key = CheckNullString(dsTrans.Tables("TRANS").Rows(cntRow1).Item("CUST_ID")).ToString.Trim
                If lCustFirst = False Then                                  ' DONT PRINT SUBTOTAL FOR 1ST CUSTOMER ON FILE
                    TBL1.Cells(cntRow, 0).SpanCols = 3
                    TBL1.Rows(cntRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)   ' BOLD LINE
                    TBL1.Cells(cntRow, 0).Text = " CUSTOMER TOTALS:"
                    TBL1.Cells(cntRow, 3).Text = Format(COMPTOTS(1), "$###,###,##0.00")
                    TBL1.Cells(cntRow, 4).Text = Format(COMPTOTS(2), "$###,###,##0.00")
                    TBL1.Cells(cntRow, 5).Text = Format(COMPTOTS(3), "$###,###,##0.00")
                    TBL1.Cells(cntRow, 6).Text = Format(COMPTOTS(4), "$###,###,##0.00")
                    TBL1.Cells(cntRow, 7).Text = Format(COMPTOTS(6), "$###,###,##0.00")
                    cntRow += 1                                             ' ADVANCE CURRENT ROW COUNTER
                End If
                '
                For iCol = 1 To 6                                           ' ADD CUSTOMER SUBTOTALS TO COMPANY GRAND TOTALS
                    GRANDTOTS(iCol) += COMPTOTS(iCol)                       ' ADD SUBTOTAL TO GRANDTOTAL
                    GRANDTOTS(iCol) = Math.Round(GRANDTOTS(iCol), 2)        ' ROUND FINAL GRANDTOTAL
                Next
                For iCol = 1 To 6                                           ' NOW RESET THE COMPANY TOTALS
                    COMPTOTS(iCol) = 0.0
                Next
            End If
            '
            lCustFirst = False                                          ' NOT FIRST CUSTOMER TOTAL ANYMORE
            ' Under Option Strict Off the INVOICE value is converted to Long implicitly. The same
            ' number is then joined into the text of the invoice query.
            strInvoice_Key = dsTrans.Tables("TRANS").Rows(cntRow1).Item("INVOICE")      ' GET INVOICE NUMBER
            '
            strCols = "CUST_ID, INVOICE, SUBTOT, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, TOTAL, COMPANY"
            ' Get the Invoice for the Paid Invoice Transaction found within Date Range
            Dim dsINVOICE As New DataSet
            ' Each payment row triggers its own query for the invoice with that number. Every
            ' matching INVOICE row yields one detail line; if none matches, the payment adds
            ' nothing to the table or the totals.
            strSQL = "SELECT " & strCols.ToString & " FROM INVOICE WHERE INVOICE = " & strInvoice_Key
            Try
                Dim adapter As New VistaDB.Provider.VistaDBDataAdapter
                adapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(strSQL.ToString, SysVar.TConn)
                adapter.Fill(dsINVOICE, "INVOICE")
                adapter.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Transactions Database Connection - SQL Error")
                If Not dsINVOICE.Tables.Contains("INVOICE") Then dsINVOICE.Tables.Add("INVOICE")
            End Try
            LblMsg.Text = "Processing Customer: " & strCust_Key.ToString.Trim
            LblMsg.Refresh()
            For cntRow2 As Integer = 0 To dsINVOICE.Tables("INVOICE").Rows.Count - 1
                '
                If strCust_Key.ToString.Trim.Length > 0 Then        ' INVOICE WITH CUSTOMER ASSIGNED
                    strCust_Key = FillInSpace(strCust_Key.ToString, 20)
                    strCust_Desc = ReturnNameOrDecription("CUSTOMER", "CUST_ID", strCust_Key.ToString, "COMPANY", "").ToString.Trim & "  " & strCust_Key.ToString.Trim
                Else    ' ONE TIME INVOICE WITH NO CUSTOMER ASSIGNED
                    strCust_Desc = "ONE-TIME  - " & dsINVOICE.Tables("INVOICE").Rows(cntRow2).Item("COMPANY").ToString.Trim
                End If
                TBL1.Cells(cntRow, 0).Text = strCust_Desc.ToString.Trim
                '
                If Not IsDBNull(dsTrans.Tables("TRANS").Rows(cntRow1).Item("TRANSDATE")) Then   ' GET TRANSACTION DATE
                    TBL1.Cells(cntRow, 1).Text = Format(dsTrans.Tables("TRANS").Rows(cntRow1).Item("TRANSDATE"), "MMM dd, yyyy")
                End If
                TBL1.Cells(cntRow, 2).Text = strInvoice_Key            ' SET INVOICE NUMBER
                '
                If strInvoice <> strInvoice_Key Then    ' NEW INVOICE SO ADD TO INVOICE TOTAL
                    COMPTOTS(1) += dsINVOICE.Tables("INVOICE").Rows(cntRow2).Item("TOTAL")
                End If
                '
                sGST = dsINVOICE.Tables("INVOICE").Rows(cntRow2).Item("GST")
                sPST = dsINVOICE.Tables("INVOICE").Rows(cntRow2).Item("PST")
                dOTAX1 = dsINVOICE.Tables("INVOICE").Rows(cntRow2).Item("OTHERTAX1")
                dOTAX2 = dsINVOICE.Tables("INVOICE").Rows(cntRow2).Item("OTHERTAX2")
                dOTAX3 = dsINVOICE.Tables("INVOICE").Rows(cntRow2).Item("OTHERTAX3")
                dOTAX4 = dsINVOICE.Tables("INVOICE").Rows(cntRow2).Item("OTHERTAX4")
                '
                ' DETERMINE PAYMENT AMNT = INVOICE TOTAL
                dAmt = dsTrans.Tables("TRANS").Rows(cntRow1).Item("TOTAL") * -1        ' GET INVOICE PAID AMOUNT 
                ' The payment is the negated TRANS TOTAL, since payment rows hold negative
                ' amounts. When it equals the invoice total, the stored taxes are shown unchanged.
                ' Otherwise every non-zero tax is scaled by the share the payment is of the
                ' invoice TOTAL. A zero payment or zero invoice total also leaves the taxes
                ' unscaled.
                If dAMT = dsINVOICE.Tables("INVOICE").Rows(cntRow2).Item("TOTAL") Then
                    sGST = dsINVOICE.Tables("INVOICE").Rows(cntRow2).Item("GST")
                ElseIf dAMT <> 0 And Not dsINVOICE.Tables("INVOICE").Rows(cntRow2).Item("TOTAL") = 0 Then
                    ' dAMT and dAmt are one variable, so the payment amount is replaced here by a
                    ' ratio. Example: TOTAL 210.00, GST 10.00, payment 105.00 gives a ratio of
                    ' 0.5 and a GST of 5.00.
                    dAmt = dAMT / dsINVOICE.Tables("INVOICE").Rows(cntRow2).Item("TOTAL")
                    '
                    If sGST <> 0 Then
                        sGST = sGST * dAMT
                    End If
                    '
                    If sPST <> 0 Then
                        sPST = sPST * dAMT
                    End If
                    '
                    If dOTAX1 <> 0 Then
                        dOTAX1 = dOTAX1 * dAMT
                    End If
                    '
                    If dOTAX2 <> 0 Then
                        dOTAX2 = dOTAX2 * dAMT
                    End If
                    '
                    If dOTAX3 <> 0 Then
                        dOTAX3 = dOTAX3 * dAMT
                    End If
                    '
                    If dOTAX4 <> 0 Then
                        dOTAX4 = dOTAX4 * dAMT
                    End If
                End If
                '
                DTAXTOT = dOTAX1 + dOTAX2 + dOTAX3 + dOTAX4   ' DETERMINE ALL OTHER TAXES TOTAL
                COMPTOTS(2) += sGST          ' ADD GST INVOICE AMOUNT
                COMPTOTS(3) += sPST          ' ADD PST INVOICE AMOUNT
                COMPTOTS(4) += DTAXTOT       ' ADD OTHER TAXES TOTAL INVOICE AMOUNT

                ' The invoice column always shows the full invoice total, even on a
                ' partial-payment line. The format turns 1234.5 into $1,234.50.
                TBL1.Cells(cntRow, 3).Text = Format(dsINVOICE.Tables("INVOICE").Rows(cntRow2).Item("TOTAL"), "$###,###,##0.00") ' INVOICE AMOUNT 
                TBL1.Cells(cntRow, 4).Text = Format(sGST, "$###,###,##0.00") ' GST AMOUNT PAID
                TBL1.Cells(cntRow, 5).Text = Format(sPST, "$###,###,##0.00") ' PST AMOUNT PAID
                TBL1.Cells(cntRow, 6).Text = Format(DTAXTOT, "$###,###,##0.00") ' OTHER TAX (TOTAL) AMOUNT PAID
                ' dAmt is read again from the payment row because the scaling branch above may
                ' have replaced it with a ratio. Example: a TRANS TOTAL of -105.00 gives 105.00
                ' here.
                dAmt = dsTrans.Tables("TRANS").Rows(cntRow1).Item("TOTAL") * -1 ' GET INVOICE PAID AMOUNT 
                TBL1.Cells(cntRow, 7).Text = Format(dAmt, "$###,###,##0.00") ' TOTAL PAID
                COMPTOTS(6) += dAmt
                ' The subtotals are rounded to cents after every line, so the fractions left by
                ' scaled taxes never build up beyond two decimals.
                For iCol = 1 To 6                                     ' ROUND CUSTOMER SUBTOTALS
                    COMPTOTS(iCol) = Math.Round(COMPTOTS(iCol), 2)    ' ROUND SUBTOTAL
                Next
                TBL1.Rows(cntRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)   ' NORMAL LINE
                cntRow += 1
            Next
            ' strInvoice is updated only after all lines for this payment are written, so the
            ' once-per-invoice check above always compares against the previous payment row.
            strInvoice = strInvoice_Key
            dsINVOICE.Dispose()
            strPRFIND = True
        Next
        '
        '  PRINT CUSTOMER SUBTOTALS HERE...
        If strPRFIND = True Then
            TBL1.Cells(cntRow, 0).SpanCols = 3
            TBL1.Rows(cntRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)   ' BOLD LINE
            TBL1.Cells(cntRow, 0).Text = " CUSTOMER TOTALS:"
            TBL1.Cells(cntRow, 3).Text = Format(COMPTOTS(1), "$###,###,##0.00")
            TBL1.Cells(cntRow, 4).Text = Format(COMPTOTS(2), "$###,###,##0.00")
            TBL1.Cells(cntRow, 5).Text = Format(COMPTOTS(3), "$###,###,##0.00")
            TBL1.Cells(cntRow, 6).Text = Format(COMPTOTS(4), "$###,###,##0.00")
            TBL1.Cells(cntRow, 7).Text = Format(COMPTOTS(6), "$###,###,##0.00")
            cntRow += 1
            '
            For iCol = 1 To 6                                     ' ADD CUSTOMER TOTALS TO COMPANY GRAND TOTALS
                GRANDTOTS(iCol) += COMPTOTS(iCol)                 ' ADD SUBTOTAL TO GRANDTOTAL
                GRANDTOTS(iCol) = Math.Round(GRANDTOTS(iCol), 2)  ' ROUND FINAL GRANDTOTAL
            Next
        End If
        '
        ' PRINT INVOICE TOTALS FOR ALL CUSTOMERS IF NO SPECIFIC CUSTOMER CODE WAS GIVEN...
        If strCust_Code.ToString.Trim.Length = 0 Then
            TBL1.Cells(cntRow, 0).SpanCols = 8
            TBL1.Cells(cntRow, 0).Text = " "
            cntRow += 1

            ' PRINT GRAND TOTALS PER TOTALIZER ONTO THE REPORT...
            TBL1.Rows(cntRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)   ' BOLD LINE
            TBL1.Cells(cntRow, 0).SpanCols = 3
            TBL1.Cells(cntRow, 0).Text = " GRAND TOTALS:"
            TBL1.Cells(cntRow, 3).Text = Format(GRANDTOTS(1), "$###,###,##0.00")
            TBL1.Cells(cntRow, 4).Text = Format(GRANDTOTS(2), "$###,###,##0.00")
            TBL1.Cells(cntRow, 5).Text = Format(GRANDTOTS(3), "$###,###,##0.00")
            TBL1.Cells(cntRow, 6).Text = Format(GRANDTOTS(4), "$###,###,##0.00")
            TBL1.Cells(cntRow, 7).Text = Format(GRANDTOTS(6), "$###,###,##0.00")
        End If
        ' Cell styles and grid lines are set after the rows are filled and apply to the whole
        ' table. The table is then added to Pdoc's body, and the caller must call Generate before
        ' showing it.
        TBL1.CellStyle.FontSize = 9
        TBL1.CellStyle.Padding.All = "1mm"
        TBL1.Style.Borders.All = New LineDef("1pt", Color.Black)
        TBL1.Style.GridLines.All = New LineDef("1pt", Color.Black)
        TBL1.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        TBL1.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        Pdoc.Body.Children.Add(TBL1)
        dsTrans.Dispose()
        LblMsg.Visible = False
        GC.Collect()
    End Sub
End Class
