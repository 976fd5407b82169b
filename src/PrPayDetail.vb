' Builds a landscape Parts Payables Invoice Detail report into the shared print document Pdoc from
' a date range, an optional vendor code, an optional invoice number and a detail checkbox. Preview
' and Print each validate the inputs, disable the controls, fill Pdoc through
' PrintPayablesInvoiceList, generate it, hand it to PreviewNew, then clear Pdoc and re-enable the
' controls. The report builder selects PAYABLE ids with SQL over SysVar.TConn, then re-reads each
' record by index and, when details are asked for, walks its PAYABLEDET lines and linked INADJ
' adjustments. Vendor lookups return the chosen code through SysVar.iStrData. Option Compare Text
' makes the file's string comparisons ignore case.
Option Compare Text

Imports C1.C1Preview
Imports VistaDB.DDA
Imports VistaDB
Imports VistaDB.Provider
Imports C1.Win.C1Input
Imports System.Data

Public Class PrPayDetail

    ''' <summary>
    ''' Clears SysVar.iStrData to a space before opening LookVend, because the lookup form hands its
    ''' selection back through that shared variable. The text box changes only on OK, so cancelling
    ''' keeps whatever code was already typed.
    ''' </summary>
    Private Sub LookVendor()
        SysVar.iStrData = " "
        Dim lookForm = New LookVend(TxtVendor.Text.ToString)
        If lookForm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtVendor.Text = SysVar.iStrData.ToString
        End If
        lookForm.Dispose()
    End Sub

    ''' <summary>
    ''' Checks the To date first, then the From date, then their order, and stops at the first
    ''' failure so only one message box appears. Only the date parts are compared, so From and To on
    ''' the same day pass. For example, From Mar 5 and To Mar 4 makes Compare return a positive
    ''' value and the method return False.
    ''' </summary>
    Private Function ValInputRepData() As Boolean
        Dim Startdate As Date
        Dim EndDate As Date
        Dim lSet As Boolean = True

        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Purchased / Received Date!", MsgBoxStyle.OkOnly, "TO Purchased / Received Date Validation")
            lSet = False
        End If

        If lSet = True Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Purchased / Received Date!", MsgBoxStyle.OkOnly, "From Purchased / Received Date Validation")
                lSet = False
            End If
        End If

        If lSet = True Then
            Startdate = CDate(C1DFromDate.Value)
            EndDate = CDate(C1DToDate.Value)
            If DateTime.Compare(Startdate.Date, EndDate.Date) > 0 Then
                MsgBox("Error in Purchased / Received Date Range!", MsgBoxStyle.OkOnly, "Purchased / Received Date Range Validation")
                lSet = False
            End If
        End If

        Return lSet
    End Function

    ''' <summary>
    ''' Enables or disables every button and input together. The report handlers call it with False
    ''' before building Pdoc and with True afterwards, so a second report cannot start while one is
    ''' being built or shown.
    ''' </summary>
    Private Sub BtnSet(lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtVendor.Enabled = lSet
        TxtInvoiceNum.Enabled = lSet
        ChkDetail.Enabled = lSet
    End Sub

    ''' <summary>
    ''' Sets tooltips, empties both filters, forces upper case on the vendor and invoice boxes, and
    ''' defaults the range to the last 30 days.
    ''' </summary>
    Private Sub PrPayDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Payables Invoice Detail")
        ToolTip.SetToolTip(BtnPrint, "Print Parts Payables Invoice Detail directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Payables Invoice Detail")
        ToolTip.SetToolTip(C1DFromDate, "Print From Payables Invoice Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Payables Invoice Date")
        ToolTip.SetToolTip(ChkDetail, "Check to Print Invoice Details")
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor Code. Leave Blank for All - Press F5 or Double Click to Search / Browse Vendor File")
        ToolTip.SetToolTip(TxtInvoiceNum, "Enter Vendor Payable Invoice. Leave blank for all")
        TxtVendor.Clear()
        TxtInvoiceNum.Clear()
        TxtVendor.CharacterCasing = CharacterCasing.Upper
        TxtInvoiceNum.CharacterCasing = CharacterCasing.Upper
        ' For example, when today is Apr 10 the From date becomes Mar 11 and the To date Apr 10.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so Enter moves to the next control. SuppressKeyPress keeps the Enter
    ''' itself from reaching the focused control.
    ''' </summary>
    Private Sub PrPayDetail_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
            Return
        End If
    End Sub

    ''' <summary>
    ''' Pdoc is disposed when the form closes, so no report can be built from this form after that.
    ''' </summary>
    Private Sub PrPayDetail_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it was opened with ShowDialog.
    ''' </summary>
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Nothing is built if validation fails. Generate must run after PrintPayablesInvoiceList has
    ''' added the body table, because the preview shows the generated document.
    ''' </summary>
    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        If ValInputRepData() = False Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)
        PrintPayablesInvoiceList()
        Pdoc.Generate()

        '    Show the Report Pdoc on Preview
        Dim prtprev = New PreviewNew(Pdoc, "Print Parts Payable Invoice Detail", False) ' Print Preview
        ' ShowDialog blocks until the preview is closed, so the cleanup below runs only after the
        ' user has finished with the preview.
        prtprev.ShowDialog(Me)
        prtprev.Dispose()

        ' Clearing Pdoc removes the body table that PrintPayablesInvoiceList added, so the next
        ' report starts from an empty document rather than stacking a second table.
        Pdoc.Clear()
        GC.Collect()
        BtnSet(True)
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Follows the same order as the preview handler: validate, disable controls, build, generate,
    ''' pass to PreviewNew, clear, re-enable.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        If ValInputRepData() = False Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)

        Cursor.Current = Cursors.WaitCursor
        PrintPayablesInvoiceList()
        Pdoc.Generate()

        '    Show the Report Pdoc on Preview
        Dim prtprev = New PreviewNew(Pdoc, "Print Parts Payable Invoice Detail", True) ' Print the report
        prtprev.Show(Me)
        prtprev.Dispose()


        Pdoc.Clear()
        GC.Collect()
        ' Returns focus to this form once printing has been handed off.
        Me.Focus()
        Cursor.Current = Cursors.Default
        BtnSet(True)

    End Sub

    Private Sub TxtVendor_DoubleClick(sender As Object, e As EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub

    ''' <summary>
    ''' F5 opens the vendor lookup. Handled marks the key as processed.
    ''' </summary>
    Private Sub TxtVendor_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub

    ''' <summary>
    ''' A blank vendor is accepted and means all vendors; it only clears the name label. A non-blank
    ''' code is upper-cased, trimmed and looked up for its NAME in the VENDOR table. When nothing
    ''' comes back, the box is cleared and e.Cancel keeps focus here. The now-empty box passes on
    ''' the next try.
    ''' </summary>
    Private Sub TxtVendor_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
        Dim strvend As String
        Dim strdesc As String

        strvend = TxtVendor.Text.ToString.ToUpper.Trim
        LblVendName.ResetText()

        If strvend.ToString.Trim.Length > 0 Then
            ' The code goes through SysFunc.FillInSpace with width 20, the same form
            ' PrintPayablesInvoiceList uses for its VENDOR query parameter.
            strvend = SysFunc.FillInSpace(strvend.ToString, 20)
            strdesc = DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", strvend.ToString, "NAME", "").ToString.Trim
            If strdesc.ToString.Trim.Length > 0 Then
                LblVendName.Text = strdesc.ToString.Trim
            Else
                MsgBox("Vendor Code NOT on File.", MsgBoxStyle.Critical, "Vendor Code Validation")
                TxtVendor.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets up Pdoc's page layout and repeating header, queries the payables in the range, and
    ''' fills a body table. It writes one heading row and one summary row per invoice, optional
    ''' description, detail and adjustment rows, and a final totals row. It then appends the table
    ''' to Pdoc.Body. Callers must call Pdoc.Generate afterwards and Pdoc.Clear once done, because
    ''' each call adds another table.
    ''' </summary>
    Private Sub PrintPayablesInvoiceList()
        Dim iNumRow As Integer
        Dim ix As Integer
        Dim strh As String
        Dim strinv As String
        Dim strven As String
        ' Indexes 1 through 8 hold running sums of Amount, Gst, Pst, SubTot, Freight, OtherAmt,
        ' Total and OutStand. Index 0 is not used.
        Dim dblInv(8) As Double

        ' A non-blank vendor shorter than 20 characters goes through FillInSpace with width 20 to
        ' match the validated vendor form. A blank vendor stays empty and later keeps the VENDOR
        ' filter out of the query.
        strven = TxtVendor.Text.ToString.Trim
        If strven.ToString.Length > 0 Then
            If strven.ToString.Length < 20 Then
                strven = SysFunc.FillInSpace(strven.ToString, 20)
            End If
        End If

        ' The invoice filter is treated the same way as the vendor. A blank value means every
        ' invoice.
        strinv = TxtInvoiceNum.Text.ToString.Trim
        If strinv.ToString.Length > 0 Then
            If strinv.ToString.Length < 20 Then
                strinv = SysFunc.FillInSpace(strinv.ToString, 20)
            End If
        End If

        '"ID"	"Name"
        '1	"VENODR  INVOICE   (DATE)"
        '2	"PAYABLE TYPE"
        '		"QTY"	
        '		"EACH"
        '3	"AMOUNT"
        '4	"GST"
        '5	"PST"
        '6	"SUB TOTAL"
        '7	"FREIGHT"
        '8	"OTHER"
        '9	"TOTAL"
        '10	"OUTSTANDING"

        '   page header
        Dim paGehdr As New RenderTable(Pdoc)
        ' paGehdr is the page header repeated on every page. rptBody is the report body. Its row
        ' 0 is marked as a page header row group, so the column titles repeat at the top of each
        ' page.
        Dim rptBody As New RenderTable(Pdoc)
        ' The eleven body columns set below add up to 9.5 in the document's units, which is why
        ' the page is turned to landscape with narrow margins.
        Pdoc.PageLayout.PageSettings.Landscape = True

        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"
        ' paGehdr becomes the page header, so its three rows print at the top of every page.
        Pdoc.PageLayout.PageHeader = paGehdr
        '   Build the page header.

        paGehdr.Cols(0).SizingMode = TableSizingModeEnum.Auto
        paGehdr.Cols(1).SizingMode = TableSizingModeEnum.Auto
        paGehdr.Cols(2).SizingMode = TableSizingModeEnum.Auto
        paGehdr.Style.Spacing.Bottom = "2mm" '  Some space 
        paGehdr.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        paGehdr.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        paGehdr.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Header row 0 spans all three columns for the client name. Row 1 holds the print date,
        ' title and page number, left, centre and right. Row 2 spans the columns again for the
        ' selected date range.
        paGehdr.Cells(0, 0).SpanCols = 3
        paGehdr.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        paGehdr.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        paGehdr.Cells(0, 0).Style.FontSize = 12
        paGehdr.Cells(0, 0).Style.FontBold = True
        paGehdr.Cells(0, 0).Style.FontUnderline = True


        paGehdr.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        paGehdr.Cells(1, 0).Style.FontSize = 10
        paGehdr.Cells(1, 0).Style.FontBold = True

        paGehdr.Cells(1, 1).Text = "Parts Payables Invoice Detail"
        paGehdr.Cells(1, 1).Style.FontSize = 10
        paGehdr.Cells(1, 1).Style.FontBold = True

        ' [PageNo] and [PageCount] are C1 document tags that are replaced with the current page
        ' number and total page count when the document is generated.
        paGehdr.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        paGehdr.Cells(1, 2).Style.FontSize = 10
        paGehdr.Cells(1, 2).Style.FontBold = True

        paGehdr.Cells(2, 0).SpanCols = 3
        paGehdr.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        paGehdr.Cells(2, 0).Text = "From Payable Invoice Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        paGehdr.Cells(2, 0).Style.FontSize = 10
        paGehdr.Cells(2, 0).Style.FontBold = True

        rptBody.RowGroups(0, 1).PageHeader = True
        rptBody.Cells(0, 0).Text = "PAYABLE TYPE"
        rptBody.Cells(0, 1).Text = "QTY"
        rptBody.Cells(0, 2).Text = "EACH"
        rptBody.Cells(0, 3).Text = "AMOUNT"

        ' The two tax column titles come from SysVar, so they follow the configured tax names
        ' rather than fixed text.
        rptBody.Cells(0, 4).Text = SysVar.iGstText.ToString.Trim
        rptBody.Cells(0, 5).Text = SysVar.iPstText.ToString.Trim

        rptBody.Cells(0, 6).Text = "SUB TOTAL"
        rptBody.Cells(0, 7).Text = "FREIGHT"
        rptBody.Cells(0, 8).Text = "OTHER"
        rptBody.Cells(0, 9).Text = "TOTAL"
        ' With details checked, column 10 of each detail row holds that line's work order number
        ' instead of an outstanding amount, so the title names both.
        If ChkDetail.Checked = True Then
            rptBody.Cells(0, 10).Text = "OUTSTANDING / W/O#"
        Else
            rptBody.Cells(0, 10).Text = "OUTSTANDING"
        End If

        rptBody.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        rptBody.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        rptBody.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rptBody.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        ' Column widths add up to 9.5. Column 0 is widest for the payable type code, and Total and
        ' Outstanding get 1.0 each.
        rptBody.Cols(0).Width = 1.3
        rptBody.Cols(1).Width = 0.7
        rptBody.Cols(2).Width = 0.8
        rptBody.Cols(3).Width = 0.8
        rptBody.Cols(4).Width = 0.7
        rptBody.Cols(5).Width = 0.7
        rptBody.Cols(6).Width = 0.9
        rptBody.Cols(7).Width = 0.8
        rptBody.Cols(8).Width = 0.8
        rptBody.Cols(9).Width = 1.0
        rptBody.Cols(10).Width = 1.0

        rptBody.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Right
        rptBody.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        rptBody.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        rptBody.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        rptBody.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        rptBody.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        rptBody.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right
        rptBody.Cols(8).Style.TextAlignHorz = AlignHorzEnum.Right
        rptBody.Cols(9).Style.TextAlignHorz = AlignHorzEnum.Right
        rptBody.Cols(10).Style.TextAlignHorz = AlignHorzEnum.Right
        ' The label shows progress. Refresh forces a repaint because the whole loop runs on the UI
        ' thread without yielding.
        LblMsg.Visible = True
        LblMsg.Text = "Processing Vendor Payable Invoice List..."
        LblMsg.Refresh()
        iNumRow = 1

        For ix = 1 To 8
            dblInv(ix) = 0.0
        Next ix

        ' The three tables are opened directly so records can be positioned with indexed Find
        ' calls. All three are closed and disposed at the end of the method.
        Dim dbPay As IVistaDBTable = DBFOpen.OpenOneFile("PAYABLE")
        Dim dbDet As IVistaDBTable = DBFOpen.OpenOneFile("PAYABLEDET")
        Dim dbAdj As IVistaDBTable = DBFOpen.OpenOneFile("INADJ")
        Dim dtFrom As Date
        Dim dtTo As Date
        Dim strSQL As String
        Dim lReadFile As Boolean
        Dim tSet As New DataSet
        Dim strLastInv As String
        Dim strDesc As String
        Dim strLastVend As String
        Dim strRowVend As String
        Dim lngPayId As Long
        Dim iTable As Integer

        dtFrom = CDate(C1DFromDate.Value)
        dtTo = CDate(C1DToDate.Value)

        ' The SQL returns only ids and sort keys; the amounts are read later from dbPay. Dates are
        ' put into the text through the SysFunc formatters, while vendor and invoice are passed as
        ' parameters.
        strSQL = "SELECT PAYID, VENDOR, INVDATE, INVOICENUM FROM PAYABLE WHERE "
        strSQL = strSQL.ToString & "(INVDATE >= '" & SysFunc.RetDBFromDateFormatTime(dtFrom.Date) & "' AND INVDATE <= '" & SysFunc.RetDBDateFormatTime(dtTo.Date) & "')"

        If strven.ToString.Trim.Length > 0 Then
            strSQL = strSQL.ToString & " AND VENDOR = @VENDOR"
        End If
        If strinv.ToString.Trim.Length > 0 Then
            strSQL = strSQL.ToString & " AND INVOICENUM = @INVOICENUM"
        End If

        ' Ordering by vendor and then invoice puts rows of the same invoice next to each other,
        ' which the heading check in the loop depends on.
        strSQL = strSQL.ToString & " ORDER BY VENDOR, INVOICENUM"
        lReadFile = True
        ' Repeats the query until it succeeds or the user picks Cancel. Retry runs the same
        ' command again.
        While lReadFile = True
            Try
                Dim CmdT As New VistaDBCommand(strSQL.ToString, SysVar.TConn)
                If strven.ToString.Trim.Length > 0 Then
                    CmdT.Parameters.AddWithValue("@VENDOR", strven.ToString)
                End If
                If strinv.ToString.Trim.Length > 0 Then
                    CmdT.Parameters.AddWithValue("@INVOICENUM", strinv.ToString)
                End If
                Dim daT = New VistaDBDataAdapter With {.SelectCommand = CmdT}
                ' A fresh DataSet each attempt means a partial fill from a failed attempt is never
                ' reused.
                tSet = New DataSet
                daT.Fill(tSet, "PAYABLE")
                lReadFile = False
                daT.Dispose()
            Catch ex As Exception
                '   T-SQL error Message
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Invoice Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lReadFile = False
                    ' On Cancel an empty PAYABLE table is made sure to exist, so the loop below
                    ' runs zero times and only the totals row is printed.
                    If Not tSet.Tables.Contains("PAYABLE") Then tSet.Tables.Add("PAYABLE")
                End If
            End Try
        End While

        iNumRow = 1
        strLastInv = ""
        strLastVend = ""
        ' Each result row is re-found in PAYABLE by its PAYID index. A row whose record cannot be
        ' found adds nothing to the report or the totals.
        For iTable = 0 To tSet.Tables("PAYABLE").Rows.Count - 1
            strDesc = tSet.Tables("PAYABLE").Rows(iTable).Item("INVOICENUM").ToString.Trim
            strRowVend = tSet.Tables("PAYABLE").Rows(iTable).Item("VENDOR").ToString.Trim
            lngPayId = CLng(tSet.Tables("PAYABLE").Rows(iTable).Item("PAYID"))
            If dbPay.Find("PAYID:" & lngPayId, "PAYABLE_PAYID", False, False) = True Then
                ' A heading and summary are written only when the invoice or vendor differs from
                ' the previous row, compared without regard to case. For rows (V1, 100, id 5),
                ' (V1, 100, id 9), (V1, 101, id 7), id 5 gets a heading, id 9 adds only its detail
                ' lines under it, and id 7 starts a new heading.
                If (strLastInv.ToString.Trim.ToUpper <> strDesc.ToString.Trim.ToUpper) Or (strLastVend.ToString.Trim.ToUpper <> strRowVend.ToString.Trim.ToUpper) Then
                    ' The heading row spans all eleven columns. The invoice date is added only
                    ' when it is not null.
                    rptBody.Cells(iNumRow, 0).SpanCols = 11
                    strh = "VENODR:  " & DBFOpen.GetStrData(dbPay, "Vendor").ToString.Trim
                    strh = strh.ToString & "     INVOICE: " & DBFOpen.GetStrData(dbPay, "InvoiceNum").ToString.Trim
                    If dbPay.Get("InvDate").IsNull = False Then
                        strh = strh.ToString & "     INVOICE DATE: " & Format(dbPay.Get("INVDATE").Value, "MMM dd, yyyy")
                    End If
                    rptBody.Cells(iNumRow, 0).Text = strh.ToString
                    rptBody.Rows(iNumRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                    iNumRow = iNumRow + 1
                    LblMsg.Text = "Processing Vendor Invoice: " & strDesc.ToString
                    LblMsg.Refresh()
                    strLastInv = strDesc.ToString
                    strLastVend = strRowVend.ToString
                    ' The summary row puts ApCode in column 0 and merges QTY and EACH into one
                    ' blank cell. Columns 3 to 10 take the invoice amounts.
                    rptBody.Cells(iNumRow, 0).Text = DBFOpen.GetStrData(dbPay, "ApCode").ToString.Trim
                    rptBody.Cells(iNumRow, 1).SpanCols = 2
                    rptBody.Cells(iNumRow, 3).Text = Format$(DBFOpen.GetDoubleData(dbPay, "Amount"), "$##,###,##0.00")
                    rptBody.Cells(iNumRow, 4).Text = Format$(DBFOpen.GetDoubleData(dbPay, "Gst"), "$#,###,##0.00")
                    rptBody.Cells(iNumRow, 5).Text = Format$(DBFOpen.GetDoubleData(dbPay, "Pst"), "$#,###,##0.00")
                    rptBody.Cells(iNumRow, 6).Text = Format$(DBFOpen.GetDoubleData(dbPay, "SubTot"), "$##,###,##0.00")
                    rptBody.Cells(iNumRow, 7).Text = Format$(DBFOpen.GetDoubleData(dbPay, "Freight"), "$#,###,##0.00")
                    rptBody.Cells(iNumRow, 8).Text = Format$(DBFOpen.GetDoubleData(dbPay, "OtherAmt"), "$#,###,##0.00")
                    rptBody.Cells(iNumRow, 9).Text = Format$(DBFOpen.GetDoubleData(dbPay, "Total"), "$##,###,##0.00")
                    rptBody.Cells(iNumRow, 10).Text = Format$(DBFOpen.GetDoubleData(dbPay, "OutStand"), "$#,###,##0.00")
                    rptBody.Rows(iNumRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                    iNumRow = iNumRow + 1

                    ' Without details, the invoice description gets its own row spanning columns 2
                    ' to 10. With details, descriptions come from each detail line instead.
                    If ChkDetail.Checked = False Then
                        If DBFOpen.GetStrData(dbPay, "Descript").ToString.Trim.Length > 0 Then
                            rptBody.Cells(iNumRow, 2).SpanCols = 9
                            rptBody.Cells(iNumRow, 2).Style.TextAlignHorz = AlignHorzEnum.Left
                            rptBody.Cells(iNumRow, 2).Text = DBFOpen.GetStrData(dbPay, "Descript").ToString.Trim
                            iNumRow = iNumRow + 1
                        End If
                    End If
                    ' Totals grow only when a heading is written, so an invoice repeated on
                    ' consecutive rows is counted once.
                    dblInv(1) = dblInv(1) + DBFOpen.GetDoubleData(dbPay, "Amount")
                    dblInv(2) = dblInv(2) + DBFOpen.GetDoubleData(dbPay, "Gst")
                    dblInv(3) = dblInv(3) + DBFOpen.GetDoubleData(dbPay, "Pst")
                    dblInv(4) = dblInv(4) + DBFOpen.GetDoubleData(dbPay, "SubTot")
                    dblInv(5) = dblInv(5) + DBFOpen.GetDoubleData(dbPay, "Freight")
                    dblInv(6) = dblInv(6) + DBFOpen.GetDoubleData(dbPay, "OtherAmt")
                    dblInv(7) = dblInv(7) + DBFOpen.GetDoubleData(dbPay, "Total")
                    dblInv(8) = dblInv(8) + DBFOpen.GetDoubleData(dbPay, "OutStand")
                End If

                If ChkDetail.Checked = True Then
                    ' Find puts dbDet on the first detail line for this payable. The loop then
                    ' moves forward by index and stops at the first line with another PayableId or
                    ' at the end of the table, so it relies on one payable's lines being adjacent
                    ' in PAYABLEDET_PAYABLEID order.
                    If dbDet.Find("PAYABLEID:" & lngPayId, "PAYABLEDET_PAYABLEID", False, False) = True Then
                        Do While DBFOpen.GetInt64Data(dbDet, "PayableId") = lngPayId And dbDet.EndOfTable = False
                            rptBody.Cells(iNumRow, 1).Text = Format$(DBFOpen.GetInt64Data(dbDet, "Qty"), "#,###,##0")
                            rptBody.Cells(iNumRow, 2).Text = Format$(DBFOpen.GetDoubleData(dbDet, "Each"), "$#,###,##0.00")
                            rptBody.Cells(iNumRow, 3).Text = Format$(DBFOpen.GetDoubleData(dbDet, "Amount"), "$##,###,##0.00")
                            rptBody.Cells(iNumRow, 4).Text = Format$(DBFOpen.GetDoubleData(dbDet, "Gst"), "$#,###,##0.00")
                            rptBody.Cells(iNumRow, 5).Text = Format$(DBFOpen.GetDoubleData(dbDet, "Pst"), "$#,###,##0.00")
                            rptBody.Cells(iNumRow, 6).Text = Format$(DBFOpen.GetDoubleData(dbDet, "SubTot"), "$##,###,##0.00")
                            rptBody.Cells(iNumRow, 7).Text = Format$(DBFOpen.GetDoubleData(dbDet, "Freight"), "$#,###,##0.00")
                            rptBody.Cells(iNumRow, 8).Text = Format$(DBFOpen.GetDoubleData(dbDet, "OtherAmt"), "$#,###,##0.00")
                            rptBody.Cells(iNumRow, 9).Text = Format$(DBFOpen.GetDoubleData(dbDet, "Total"), "$##,###,##0.00")
                            rptBody.Cells(iNumRow, 10).Text = Format$(DBFOpen.GetInt64Data(dbDet, "WorderNum"), "##########")

                            rptBody.Rows(iNumRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                            iNumRow = iNumRow + 1

                            ' A positive AdjId links the line to an INADJ record. Adjustment rows
                            ' appear only when CoreQty is nonzero. Qty 2 with CoreQty 1 gives a
                            ' PART row and a CORE row, Qty 0 with CoreQty 1 gives only the CORE
                            ' row, and CoreQty 0 gives none even when Qty is set.
                            If DBFOpen.GetInt64Data(dbDet, "AdjId") > 0 Then
                                If dbAdj.Find("ADJID:" & DBFOpen.GetInt64Data(dbDet, "AdjId"), "INADJ_ADJID", False, False) = True Then
                                    strh = DBFOpen.GetStrData(dbAdj, "PartNo").ToString.Trim
                                    strh = SysFunc.FillInSpace(strh.ToString, 20)

                                    If DBFOpen.GetInt64Data(dbAdj, "CoreQty") <> 0 Then
                                        If DBFOpen.GetInt64Data(dbAdj, "Qty") <> 0 Then
                                            rptBody.Cells(iNumRow, 1).Text = Format$(DBFOpen.GetInt64Data(dbAdj, "Qty"), "#,###,##0")
                                            rptBody.Cells(iNumRow, 2).Text = Format$(DBFOpen.GetDoubleData(dbAdj, "Cost"), "$#,###,##0.00")
                                            rptBody.Cells(iNumRow, 3).Text = Format$(DBFOpen.GetDoubleData(dbAdj, "TotalPart"), "$##,###,##0.00")
                                            ' The part number and its PART or CORE label span
                                            ' columns 4 to 7, left aligned.
                                            rptBody.Cells(iNumRow, 4).SpanCols = 4
                                            rptBody.Cells(iNumRow, 4).Text = strh.ToString.Trim & "   PART"
                                            rptBody.Cells(iNumRow, 4).Style.TextAlignHorz = AlignHorzEnum.Left
                                            iNumRow = iNumRow + 1
                                        End If

                                        rptBody.Cells(iNumRow, 1).Text = Format$(DBFOpen.GetInt64Data(dbAdj, "CoreQty"), "#,###,##0")
                                        rptBody.Cells(iNumRow, 2).Text = Format$(DBFOpen.GetDoubleData(dbAdj, "CoreCost"), "$#,###,##0.00")
                                        rptBody.Cells(iNumRow, 3).Text = Format$(DBFOpen.GetDoubleData(dbAdj, "TotalCore"), "$##,###,##0.00")
                                        rptBody.Cells(iNumRow, 4).SpanCols = 4
                                        rptBody.Cells(iNumRow, 4).Text = strh.ToString.Trim & "   CORE"
                                        rptBody.Cells(iNumRow, 4).Style.TextAlignHorz = AlignHorzEnum.Left
                                        iNumRow = iNumRow + 1
                                    End If
                                End If
                            End If

                            ' A detail line with a description gets its own regular-weight row
                            ' spanning columns 2 to 10, after any adjustment rows.
                            If DBFOpen.GetStrData(dbDet, "Descript").ToString.Trim.Length > 0 Then
                                strh = DBFOpen.GetStrData(dbDet, "Descript").ToString.Trim
                                rptBody.Cells(iNumRow, 2).SpanCols = 9
                                rptBody.Cells(iNumRow, 2).Style.TextAlignHorz = AlignHorzEnum.Left
                                rptBody.Cells(iNumRow, 2).Text = strh.ToString.Trim
                                rptBody.Rows(iNumRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                                iNumRow = iNumRow + 1
                            End If
                            ' Moving to the next index entry lets the loop test whether it still
                            ' belongs to this payable.
                            dbDet.Next()
                        Loop
                    End If
                End If
            End If

        Next iTable
        ' The totals row is always written after the last row, even when no invoices matched, in
        ' which case every sum shows $0.00.
        rptBody.Cells(iNumRow, 0).SpanCols = 2
        rptBody.Cells(iNumRow, 0).Text = "REPORT TOTALS"
        rptBody.Cells(iNumRow, 3).Text = Format$(dblInv(1), "$##,###,##0.00")
        rptBody.Cells(iNumRow, 4).Text = Format$(dblInv(2), "$#,###,##0.00")
        rptBody.Cells(iNumRow, 5).Text = Format$(dblInv(3), "$#,###,##0.00")
        rptBody.Cells(iNumRow, 6).Text = Format$(dblInv(4), "$##,###,##0.00")
        rptBody.Cells(iNumRow, 7).Text = Format$(dblInv(5), "$#,###,##0.00")
        rptBody.Cells(iNumRow, 8).Text = Format$(dblInv(6), "$#,###,##0.00")
        rptBody.Cells(iNumRow, 9).Text = Format$(dblInv(7), "$##,###,##0.00")
        rptBody.Cells(iNumRow, 10).Text = Format$(dblInv(8), "$#,###,##0.00")

        rptBody.Rows(iNumRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

        ' Cell font, padding, outer border and inner grid lines are set once on the finished table
        ' and apply to every row.
        rptBody.CellStyle.FontSize = 9
        rptBody.CellStyle.Padding.All = "1mm"
        rptBody.Style.Borders.All = New LineDef("1pt", Color.Black)
        rptBody.Style.GridLines.All = New LineDef("1pt", Color.Black) ' Add inside grid lines.

        rptBody.Style.GridLines.Horz = New LineDef("1pt", Color.Black) ' Add inside grid lines - Horz ONLY.
        rptBody.Style.GridLines.Vert = New LineDef("1pt", Color.Black) ' Add inside grid lines - Vert ONLY.

        ' The tables are closed only after every Find and read above is done, because the loop
        ' keeps positioning all three.
        dbPay.Close()
        dbPay.Dispose()
        dbDet.Close()
        dbDet.Dispose()
        dbAdj.Close()
        dbAdj.Dispose()
        ' The body is added to Pdoc only once it is complete. The caller generates it next and
        ' clears it after use.
        Pdoc.Body.Children.Add(rptBody)
        tSet.Dispose()
        LblMsg.Visible = False
        GC.Collect()
    End Sub


End Class
