' Builds an accounts-payable aging report for a chosen aging date, optionally limited to one
' vendor, and sends it to a preview or print window. The Preview and Print buttons check the date
' and lock the inputs through BtnSet. They then fill the shared Pdoc document with either the
' detailed list builder or the summary builder, generate it, hand it to PreviewNew, and clear it
' so the next run starts from an empty body. Both builders query PAYABLE for invoices still open
' on the aging date and call GetAmountPaidToDate once per invoice to get its outstanding balance.
' Each balance goes into one of four age columns whose limits come from the three To boxes.
' UpdateAgingDays runs whenever a To box is validated and keeps each From box one day past the
' previous To, because the column headings print those From values.
Option Compare Text
''' <summary>
''' Option Compare Text above makes every string = and &lt;&gt; in this class ignore case, which
''' matters for the vendor break test and the DUE check in both report builders.
''' </summary>
Public Class PrPayAge

    ''' <summary>
    ''' Opens the vendor lookup dialog seeded with the current text. The chosen code comes back
    ''' through the shared iStrData, which is first set to a single space so a value left from an
    ''' earlier lookup cannot be taken as this one's result.
    ''' </summary>
    Private Sub LookVendor()
        iStrData = " "
        Dim oLook As New LookVend(TxtVendor.Text.ToString)
        ' Only an OK result copies the selection into the box; any other result leaves the typed
        ' text unchanged.
        If oLook.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtVendor.Text = iStrData.ToString
        End If
        ' Disposed explicitly because a form shown with ShowDialog is not disposed when it closes.
        oLook.Dispose()
    End Sub

    ''' <summary>
    ''' The Preview and Print handlers only Clear the report document between runs, so it is finally
    ''' disposed here when the form closes.
    ''' </summary>
    Private Sub PrPayAge_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so the operator can step through the input fields with Enter;
    ''' suppressing the key press stops the Enter from also reaching the focused control.
    ''' </summary>
    Private Sub PrPayAge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets hover help and defaults the aging date to today, so the blank-date check in Preview and
    ''' Print only fails if the user empties the field.
    ''' </summary>
    Private Sub PrPayAge_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Payable Aging List")
        ToolTip.SetToolTip(BtnPrint, "Print Aged Payable List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Aged Payable List")
        ToolTip.SetToolTip(C1DToDate, "Enter Payable Aging To Invoice Date")
        ToolTip.SetToolTip(ChkSummary, "Check to Print Payable Summary totals only")
        ToolTip.SetToolTip(C1NCol1To, "Column 1  - Age to days")
        ToolTip.SetToolTip(C1NCol2To, "Column 2  - Age to days")
        ToolTip.SetToolTip(C1NCol3To, "Column 3  - Age to days")
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor Code - Press F5 or Double Click to Search / Browse Vendor File")
        C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Enables or disables every input and button together. The report handlers call it with False
    ''' before building and True afterwards, so settings cannot change and a second run cannot start
    ''' while Pdoc is being filled.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        TxtVendor.Enabled = lSet
        C1DToDate.Enabled = lSet
        C1NCol1To.Enabled = lSet
        C1NCol2To.Enabled = lSet
        C1NCol3To.Enabled = lSet
        ChkSummary.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog; OK is returned
        ' whether or not a report was produced.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        ' The aging date drives both the SQL filter and the age buckets, so a blank date stops the
        ' run before anything is locked or built.
        If (C1DToDate.ValueIsDbNull) Then
            MsgBox("Error in Payable Aging TO Invoice Date!", MsgBoxStyle.OkOnly, "Payable Aging TO Invoice Date Validation")
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)
        ' Exactly one builder runs, and each adds its own page header and table to Pdoc, so the
        ' document must be empty at this point.
        If (ChkSummary.Checked) Then
            PrPayAgedSummary()
        Else
            PrPayAgedList()
        End If
        ' Generate lays out the pages and fills in the page number tags placed in the header; it
        ' must run after the builder has added its content.
        Pdoc.Generate()
        ' The third argument False is the only difference from how the Print handler constructs
        ' PreviewNew; ShowDialog blocks here until the window is closed.
        Dim oPrev As New PreviewNew(Pdoc, "Payable Aging List", False)
        oPrev.ShowDialog(Me)
        oPrev.Dispose()
        ' Clearing empties the document so the next run does not add a second header and table
        ' onto this one; the document object itself is kept for reuse until the form closes.
        Pdoc.Clear()
        GC.Collect()
        BtnSet(True)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Same blank-date check as Preview, for the same reason.
        If (C1DToDate.ValueIsDbNull) Then
            MsgBox("Error in Payable Aging TO Invoice Date!", MsgBoxStyle.OkOnly, "Payable Aging TO Invoice Date Validation")
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)
        Cursor.Current = Cursors.WaitCursor
        If (ChkSummary.Checked) Then
            PrPayAgedSummary()
        Else
            PrPayAgedList()
        End If
        Pdoc.Generate()
        ' Built the same way as the preview window but with True as the third argument, and opened
        ' with Show rather than ShowDialog.
        Dim oPrint As PreviewNew = New PreviewNew(Pdoc, "Payable Aging List", True)
        oPrint.Show(Me)
        oPrint.Dispose()
        ' Cleared after the print window is released, as in Preview, so the next report starts
        ' with an empty body.
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()
        Cursor.Current = Cursors.Default
        BtnSet(True)
    End Sub


    ''' <summary>
    ''' Double-click and F5 both open the same vendor lookup.
    ''' </summary>
    Private Sub TxtVendor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub

    Private Sub TxtVendor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            ' Marking the key handled keeps F5 from being processed further by the text box.
            e.Handled = True
            LookVendor()
        End If
    End Sub

    ''' <summary>
    ''' Blank input is accepted without a lookup, and a blank vendor later means the report covers
    ''' all vendors. A non-blank code is upper-cased, trimmed, widened with FillInSpace to 20 and
    ''' checked against the VENDOR table. A name that is found is shown in LblVendName; otherwise
    ''' the box is cleared and the event is cancelled.
    ''' </summary>
    Private Sub TxtVendor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
        Dim cVend As String, cTest As String
        cVend = TxtVendor.Text.ToString.ToUpper.Trim
        ' The name label is reset first so a stale name never stays beside a changed or cleared
        ' code.
        LblVendName.ResetText()
        If cVend.ToString.Trim.Length > 0 Then
            ' The report builders use the same FillInSpace width of 20 when they filter and look
            ' up vendors, so validation and reporting see the code in the same form.
            cVend = FillInSpace(cVend.ToString, 20)
            cTest = ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", cVend.ToString, "NAME", "").ToString
            cTest = cTest.ToString.Trim()
            If cTest.ToString.Trim.Length > 0 Then
                LblVendName.Text = cTest.ToString.Trim
            Else
                MsgBox("Vendor Code NOT on File.", vbCritical, "Vendor Code Validation")
                TxtVendor.Clear()
                ' Cancelling keeps focus in the box; because the text was just cleared, leaving it
                ' again goes through the blank branch and succeeds.
                e.Cancel = True
            End If
        End If
    End Sub

#Region "Report - Payable Aging"

    ''' <summary>
    ''' Builds the detailed aging list as one eight-column table added to Pdoc's body. It holds one
    ''' shaded heading row per vendor, one row per open invoice, a totals row after each vendor and
    ''' a grand totals row at the end. nCol holds the current vendor's running totals: index 1 is
    ''' the invoice amounts, 2 to 5 are the four age buckets, and 6 is the balances. nTotals holds
    ''' the same indexes for the grand totals, and index 0 of both arrays is never used.
    ''' </summary>
    Private Sub PrPayAgedList()
        Dim nRow As Integer
        Dim cCurVend As String, cVendor As String, cVendorFilt As String
        Dim cVendName As String
        Dim nTo1 As Integer, nTo2 As Integer, nTo3 As Integer
        Dim nBalance As Double
        Dim nInvAmt As Double
        Dim dInvDate As Date, dToDate As Date
        Dim nCol(6) As Double, nTotals(6) As Double
        Dim i As Long

        'Get the input information
        cVendorFilt = TxtVendor.Text.ToString().Trim
        ' A filter of 20 or more characters is used as typed, and shorter ones are widened with
        ' FillInSpace to match the stored code form. A blank filter adds no VENDOR condition to
        ' the query.
        If (cVendorFilt.ToString.Length > 0) Then
            If (cVendorFilt.ToString.Length < 20) Then
                cVendorFilt = FillInSpace(cVendorFilt.ToString, 20)
            End If
        End If

        ' Only the three To values set the bucket limits; they are negated so that DateAdd below
        ' counts back from the aging date. With limits 30, 60 and 90, an invoice 45 days older
        ' than the aging date fails the 30-day test but passes the 60-day one, so it lands in the
        ' second bucket. An invoice exactly 30 days old still falls in the first bucket because
        ' the tests use >=.
        nTo1 = CInt(C1NCol1To.Value)
        nTo2 = CInt(C1NCol2To.Value)
        nTo3 = CInt(C1NCol3To.Value)
        nTo1 = nTo1 * -1
        nTo2 = nTo2 * -1
        nTo3 = nTo3 * -1

        ' setup the table 
        Dim Titles As New C1.C1Preview.RenderTable(Pdoc)
        Dim TitlesData As New C1.C1Preview.RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.PageLayout.PageHeader = Titles


        Titles.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        Titles.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        Titles.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        Titles.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        Titles.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        Titles.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto

        Titles.Style.Spacing.Bottom = "2mm"

        ' create titles     
        Titles.Cells(0, 0).SpanCols = 3
        Titles.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        Titles.Cells(0, 0).Text = iClientName.ToString.Trim
        Titles.Cells(0, 0).Style.FontSize = 12
        Titles.Cells(0, 0).Style.FontBold = True
        Titles.Cells(0, 0).Style.FontUnderline = True

        Titles.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        Titles.Cells(1, 0).Style.FontSize = 10
        Titles.Cells(1, 0).Style.FontBold = True

        Titles.Cells(1, 1).Text = "PAYABLES AGING LIST"
        Titles.Cells(1, 1).Style.FontSize = 10
        Titles.Cells(1, 1).Style.FontBold = True

        ' [PageNo] and [PageCount] are tags the preview engine replaces with real numbers when
        ' Pdoc.Generate runs.
        Titles.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        Titles.Cells(1, 2).Style.FontSize = 10
        Titles.Cells(1, 2).Style.FontBold = True

        Titles.Cells(2, 0).SpanCols = 3
        Titles.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        Titles.Cells(2, 0).Text = "Payables Aging To Invoice Date: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        Titles.Cells(2, 0).Style.FontSize = 10
        Titles.Cells(2, 0).Style.FontBold = True

        ' Marks the first row, the column headings, as a header that repeats at the top of each
        ' page the table spans.
        TitlesData.RowGroups(0, 1).PageHeader = True

        TitlesData.Cells(0, 0).Text = "INV. DATE"
        TitlesData.Cells(0, 1).Text = "INVOICE #"
        TitlesData.Cells(0, 2).Text = "AMOUNT"
        ' Heading text uses both the From and To boxes, while bucket assignment uses only the To
        ' values. UpdateAgingDays must therefore keep the From boxes in step for the headings to
        ' match the data.
        TitlesData.Cells(0, 3).Text = "< " & Format(C1NCol1To.Value, "##0") + " Days"
        TitlesData.Cells(0, 4).Text = Format(C1NCol2From.Value, "##0") + " - " + Format(C1NCol2To.Value, "##0") & " DAYS"
        TitlesData.Cells(0, 5).Text = Format(C1NCol3From.Value, "##0") + " - " + Format(C1NCol3To.Value, "##0") & " DAYS"
        TitlesData.Cells(0, 6).Text = "> " & Format(C1NCol3To.Value, "##0") & " Days"
        TitlesData.Cells(0, 7).Text = "BALANCE"

        TitlesData.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        TitlesData.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        TitlesData.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        TitlesData.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        TitlesData.Cols(0).Width = 0.9
        TitlesData.Cols(1).Width = 1.1
        TitlesData.Cols(2).Width = 1.0
        TitlesData.Cols(3).Width = 1.0
        TitlesData.Cols(4).Width = 1.0
        TitlesData.Cols(5).Width = 1.0
        TitlesData.Cols(6).Width = 1.0
        TitlesData.Cols(7).Width = 1.1

        TitlesData.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        TitlesData.Cols(3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        TitlesData.Cols(4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        TitlesData.Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        TitlesData.Cols(6).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        TitlesData.Cols(7).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        For i = 1 To 6
            nTotals(i) = 0
        Next

        ' PROCESS VENDORS
        nRow = 1
        ' Row 0 holds the headings, so data starts at row 1, and nRow always points at the next
        ' empty row. The status label is refreshed by hand because the UI thread is busy until the
        ' build ends.
        LblMsg.Visible = True
        LblMsg.Text = "Processing Payable Aging List..."
        LblMsg.Refresh()

        dToDate = CDate(C1DToDate.Value)

        Dim pDs As New DataSet()
        ' bFirst stops a totals row from being written before the first vendor. bTotalPrint
        ' records that at least one invoice row was printed, so the last vendor's totals can be
        ' written after the loop.
        Dim bFirst As Boolean = True
        Dim bTotalPrint As Boolean = False
        Dim PayColNams As String = "INVDATE, INVOICENUM, OUTSTAND, TOTAL, VENDOR, STATUS, PAYID, PAIDDATE"
        ' Selects invoices dated on or before the aging date that were still unpaid then, meaning
        ' PAIDDATE is empty or not earlier than the aging date. The date is inserted as text
        ' through RetDBDateFormatTime and the vendor through PrepareStr.
        Dim PaySqlStr As String = "SELECT " & PayColNams.ToString & " FROM PAYABLE WHERE"
        PaySqlStr = PaySqlStr.ToString & " (INVDATE <= '" & RetDBDateFormatTime(dToDate.Date) & "')"
        If (cVendorFilt.ToString.Trim.Length > 0) Then
            PaySqlStr = PaySqlStr.ToString & " AND VENDOR = " & PrepareStr(cVendorFilt.ToString)
        End If
        PaySqlStr = PaySqlStr.ToString & " AND (PAIDDATE IS NULL OR PAIDDATE >= '" & RetDBDateFormatTime(dToDate.Date) & "')"
        ' Sorting by vendor keeps each vendor's invoices together, which the vendor break test in
        ' the loop relies on; a vendor whose rows were split would get two headings and two totals
        ' rows.
        PaySqlStr = PaySqlStr.ToString & " ORDER BY VENDOR, INVOICENUM, INVDATE"
        Try
            Dim adapt As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(PaySqlStr.ToString, TConn)}
            adapt.Fill(pDs, "PAYABLE")
            adapt.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Payable Database Connection - SQL Error")
            If Not pDs.Tables.Contains("PAYABLE") Then pDs.Tables.Add("PAYABLE")
        End Try

        For i = 1 To 6
            nCol(i) = 0
        Next
        cCurVend = ""
        For nR As Integer = 0 To pDs.Tables("PAYABLE").Rows.Count - 1
            Dim pID = CLng(pDs.Tables("PAYABLE").Rows(nR).Item("PAYID"))  ' Payable ID Number
            nInvAmt = CDbl(pDs.Tables("PAYABLE").Rows(nR).Item("TOTAL"))
            ' see if invoice paid
            nBalance = GetAmountPaidToDate(pID)
            ' The outstanding balance is the invoice TOTAL less the amount GetAmountPaidToDate
            ' returns, which costs one extra query per invoice row.
            nBalance = nInvAmt - nBalance
            nBalance = Math.Round(nBalance, 2)
            ' Small leftovers are treated as paid: after rounding, 0.01 to 0.03 and -0.01 to -0.04
            ' become zero, while 0.04 stays. Example: a TOTAL of 100.00 with 99.97 paid gives
            ' 0.03, which is zeroed, so the invoice is skipped.
            If (nBalance > 0 And nBalance < 0.04) Then nBalance = 0.0
            If (nBalance < 0 And nBalance >= -0.04) Then nBalance = 0.0
            ' Zero-balance invoices are left out, except that rows whose vendor code is DUE are
            ' always listed; Option Compare Text makes that match ignore case.
            If ((nBalance <> 0) Or (pDs.Tables("PAYABLE").Rows(nR).Item("VENDOR").ToString.Trim = "DUE")) Then
                ' A change in the trimmed vendor code starts a new group. The padding FillInSpace
                ' later adds to cCurVend does not affect this test because both sides are trimmed.
                If (cCurVend.ToString.Trim <> pDs.Tables("PAYABLE").Rows(nR).Item("VENDOR").ToString.Trim) Then
                    ' Closes the previous vendor: writes its totals row, adds its figures into
                    ' nTotals rounded to cents, and zeroes nCol for the next vendor.
                    If (Not bFirst) Then
                        ' do the totals here for the vendors         
                        TitlesData.Cells(nRow, 0).SpanCols = 2
                        TitlesData.Cells(nRow, 0).Text = " VENDOR TOTALS:"
                        TitlesData.Cells(nRow, 2).Text = Format(nCol(1), "$###,###,##0.00")
                        TitlesData.Cells(nRow, 3).Text = Format(nCol(2), "$###,###,##0.00")
                        TitlesData.Cells(nRow, 4).Text = Format(nCol(3), "$###,###,##0.00")
                        TitlesData.Cells(nRow, 5).Text = Format(nCol(4), "$###,###,##0.00")
                        TitlesData.Cells(nRow, 6).Text = Format(nCol(5), "$###,###,##0.00")
                        TitlesData.Cells(nRow, 7).Text = Format(nCol(6), "$###,###,##0.00")
                        TitlesData.Rows(nRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                        nRow = nRow + 1
                        'add up totals here
                        For i = 1 To 6
                            nTotals(i) = nTotals(i) + nCol(i)
                            nTotals(i) = Math.Round(nTotals(i), 2)
                            nCol(i) = 0
                        Next
                    End If
                    bFirst = False
                    ' print the vendor name here
                    cCurVend = pDs.Tables("PAYABLE").Rows(nR).Item("VENDOR").ToString.Trim
                    LblMsg.Text = "Processing Vendor: " & cCurVend.ToString.Trim
                    LblMsg.Refresh()
                    ' The vendor heading spans all eight columns and shows the name from the
                    ' VENDOR table followed by the code; the code is widened to 20 only for the
                    ' name lookup.
                    TitlesData.Cells(nRow, 0).SpanCols = 8
                    cCurVend = FillInSpace(cCurVend.ToString, 20)
                    cVendName = ReturnNameOrDecription("VENDOR", "VENDOR", cCurVend.ToString, "NAME", "").ToString
                    cVendor = cVendName.ToString.Trim + "  " + cCurVend.ToString.Trim
                    TitlesData.Cells(nRow, 0).Text = cVendor.ToString
                    TitlesData.Rows(nRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                    TitlesData.Rows(nRow).Style.BackColor = Color.FromArgb(225, 225, 225)
                    nRow = nRow + 1
                End If
                ' print the invoice detail
                If Not IsDBNull(pDs.Tables("PAYABLE").Rows(nR).Item("INVDATE")) Then
                    dInvDate = CDate(pDs.Tables("PAYABLE").Rows(nR).Item("INVDATE"))
                Else
                    dInvDate = Now.Date
                End If
                nInvAmt = CDbl(pDs.Tables("PAYABLE").Rows(nR).Item("TOTAL"))
                TitlesData.Cells(nRow, 0).Text = Format(dInvDate, "MMM dd, yyyy")   'invoice 
                TitlesData.Cells(nRow, 1).Text = pDs.Tables("PAYABLE").Rows(nR).Item("INVOICENUM").ToString.Trim
                TitlesData.Cells(nRow, 2).Text = Format(nInvAmt, "$###,###,##0.00")   'amounts
                ' Every bucket cell starts as 0.00, and only the one matching the invoice's age is
                ' overwritten with the balance.
                TitlesData.Cells(nRow, 3).Text = "0.00"
                TitlesData.Cells(nRow, 4).Text = "0.00"
                TitlesData.Cells(nRow, 5).Text = "0.00"
                TitlesData.Cells(nRow, 6).Text = "0.00"
                ' The amount total adds the full invoice amount, not the balance, so a vendor's
                ' AMOUNT total exceeds its BALANCE total when invoices are partly paid.
                nCol(1) = nCol(1) + nInvAmt
                ' Buckets are tested from newest to oldest: on or after the aging date minus To1,
                ' then minus To2, then minus To3. Anything older falls into the last column.
                If (dInvDate.Date >= DateAdd(DateInterval.Day, nTo1, dToDate.Date)) Then
                    TitlesData.Cells(nRow, 3).Text = Format(nBalance, "$###,###,##0.00")   'amounts
                    nCol(2) = nCol(2) + nBalance
                ElseIf (dInvDate.Date >= DateAdd(DateInterval.Day, nTo2, dToDate.Date)) Then
                    TitlesData.Cells(nRow, 4).Text = Format(nBalance, "$###,###,##0.00")   'amounts
                    nCol(3) = nCol(3) + nBalance
                ElseIf (dInvDate.Date >= DateAdd(DateInterval.Day, nTo3, dToDate.Date)) Then
                    TitlesData.Cells(nRow, 5).Text = Format(nBalance, "$###,###,##0.00")   'amounts
                    nCol(4) = nCol(4) + nBalance
                Else
                    TitlesData.Cells(nRow, 6).Text = Format(nBalance, "$###,###,##0.00")   'amounts
                    nCol(5) = nCol(5) + nBalance
                End If
                TitlesData.Cells(nRow, 7).Text = Format(nBalance, "$###,###,##0.00")   'amounts
                nCol(6) = nCol(6) + nBalance
                TitlesData.Rows(nRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                bTotalPrint = True
                nRow += 1
            End If
        Next
        ' The loop writes a vendor's totals only when the next vendor starts, so the last vendor's
        ' totals are written here; with no printed invoices this block is skipped.
        If (bTotalPrint) Then
            ' do the totals here for the vendors         
            TitlesData.Cells(nRow, 0).SpanCols = 2
            TitlesData.Cells(nRow, 0).Text = " VENDOR TOTALS:"
            TitlesData.Cells(nRow, 2).Text = Format(nCol(1), "$###,###,##0.00")
            TitlesData.Cells(nRow, 3).Text = Format(nCol(2), "$###,###,##0.00")
            TitlesData.Cells(nRow, 4).Text = Format(nCol(3), "$###,###,##0.00")
            TitlesData.Cells(nRow, 5).Text = Format(nCol(4), "$###,###,##0.00")
            TitlesData.Cells(nRow, 6).Text = Format(nCol(5), "$###,###,##0.00")
            TitlesData.Cells(nRow, 7).Text = Format(nCol(6), "$###,###,##0.00")
            TitlesData.Rows(nRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            nRow = nRow + 1
            'add up totals here
            For i = 1 To 6
                nTotals(i) = nTotals(i) + nCol(i)
                nTotals(i) = Math.Round(nTotals(i), 2)
            Next
        End If

        ' do the grand totals here 
        TitlesData.Cells(nRow, 0).SpanCols = 2
        ' The grand totals row is always written, so an empty result still gives a table of
        ' headings and zero totals.
        TitlesData.Cells(nRow, 0).Text = " GRAND TOTALS:"
        TitlesData.Cells(nRow, 2).Text = Format(nTotals(1), "$###,###,##0.00")
        TitlesData.Cells(nRow, 3).Text = Format(nTotals(2), "$###,###,##0.00")
        TitlesData.Cells(nRow, 4).Text = Format(nTotals(3), "$###,###,##0.00")
        TitlesData.Cells(nRow, 5).Text = Format(nTotals(4), "$###,###,##0.00")
        TitlesData.Cells(nRow, 6).Text = Format(nTotals(5), "$###,###,##0.00")
        TitlesData.Cells(nRow, 7).Text = Format(nTotals(6), "$###,###,##0.00")
        TitlesData.Rows(nRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

        ' and set the data print options
        TitlesData.CellStyle.FontSize = 9
        TitlesData.CellStyle.Padding.All = "1mm"

        TitlesData.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        TitlesData.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        TitlesData.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        TitlesData.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)
        ' Here we are adding the table to print
        Pdoc.Body.Children.Add(TitlesData)

        ' Only the data table is added to the body, because the header is already attached through
        ' PageLayout.PageHeader. The data set is then released and the wait cursor reset.
        pDs.Dispose()
        LblMsg.Visible = False
        GC.Collect()
        Cursor.Current = Cursors.Default
    End Sub

    ' Returns the amount paid towards a payable up to the aging date
    Private Function GetAmountPaidToDate(ByVal nPayId As Long) As Double
        Dim dToDate As Date, nTotAmt As Double
        Dim i As Integer
        Dim pDs As New DataSet()
        nTotAmt = 0
        Dim PaySqlStr As String
        Dim bSqlErr As Boolean = True
        dToDate = CDate(C1DToDate.Value)
        PaySqlStr = "SELECT PAYID, SUM(AMOUNT) AS TOTBAL FROM PAYDET WHERE PAYID = " & CStr(nPayId) & " AND (PAYDATE <= '" & RetDBDateFormatTime(dToDate.Date) & "')"
        PaySqlStr = PaySqlStr & " GROUP BY PAYID"
        ' The query repeats until Fill succeeds or the user cancels. Each failure shows the
        ' message and, on Retry, tries again with the same SQL.
        While bSqlErr = True
            Try
                Dim adapt As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(PaySqlStr.ToString, TConn)}
                adapt.Fill(pDs, "PAYDET")
                bSqlErr = False
                adapt.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, vbCritical + vbRetryCancel, "A/P Transactions Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bSqlErr = False
                    ' On Cancel an empty PAYDET table is added if missing, so the read loop finds
                    ' zero rows and the function returns 0.
                    If Not pDs.Tables.Contains("PAYDET") Then pDs.Tables.Add("PAYDET")
                End If
            End Try
        End While

        For i = 0 To pDs.Tables("PAYDET").Rows.Count - 1
            nTotAmt = CDbl(pDs.Tables("PAYDET").Rows(i).Item("TOTBAL")) ' Amount paid
        Next

        pDs.Dispose()
        GetAmountPaidToDate = nTotAmt
    End Function

    ''' <summary>
    ''' Builds the summary form of the aging report: one row per vendor with its four age buckets
    ''' and balance, then a grand totals row. It uses the same query filters, balance rounding and
    ''' DUE rule as PrPayAgedList. Here nCol indexes 1 to 4 are the buckets and 5 is the balance.
    ''' Index 6 is never added to, so nTotals(6) stays zero and is not printed.
    ''' </summary>
    Private Sub PrPayAgedSummary()
        Dim nRow As Integer
        Dim cCurVend As String, cVendor As String, cVendorFilt As String
        Dim nTo1 As Integer, nTo2 As Integer, nTo3 As Integer
        Dim nBalance As Double
        Dim dInvDate As Date, dToDate As Date
        Dim nCol(6) As Double, nTotals(6) As Double
        Dim i As Long

        'Get the input information
        cVendorFilt = TxtVendor.Text.ToString().Trim
        If (cVendorFilt.ToString.Length > 0) Then
            If (cVendorFilt.ToString.Length < 20) Then
                cVendorFilt = FillInSpace(cVendorFilt.ToString, 20)
            End If
        End If

        nTo1 = CInt(C1NCol1To.Value)
        nTo2 = CInt(C1NCol2To.Value)
        nTo3 = CInt(C1NCol3To.Value)
        nTo1 = nTo1 * -1
        nTo2 = nTo2 * -1
        nTo3 = nTo3 * -1

        ' setup the table 
        Dim Titles As New C1.C1Preview.RenderTable(Pdoc)
        Dim TitlesData As New C1.C1Preview.RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.BottomMargin = ".3In"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3In"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3In"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3In"

        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.PageLayout.PageHeader = Titles


        Titles.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        Titles.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        Titles.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        Titles.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        Titles.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        Titles.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto

        Titles.Style.Spacing.Bottom = "2mm"

        ' create titles     
        Titles.Cells(0, 0).SpanCols = 3
        Titles.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        Titles.Cells(0, 0).Text = iClientName.ToString.Trim
        Titles.Cells(0, 0).Style.FontSize = 12
        Titles.Cells(0, 0).Style.FontBold = True
        Titles.Cells(0, 0).Style.FontUnderline = True

        Titles.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        Titles.Cells(1, 0).Style.FontSize = 10
        Titles.Cells(1, 0).Style.FontBold = True

        Titles.Cells(1, 1).Text = "PAYABLES AGING SUMMARY LIST"
        Titles.Cells(1, 1).Style.FontSize = 10
        Titles.Cells(1, 1).Style.FontBold = True

        Titles.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        Titles.Cells(1, 2).Style.FontSize = 10
        Titles.Cells(1, 2).Style.FontBold = True

        Titles.Cells(2, 0).SpanCols = 3
        Titles.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        Titles.Cells(2, 0).Text = "Payables Aging To Invoice Date: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        Titles.Cells(2, 0).Style.FontSize = 10
        Titles.Cells(2, 0).Style.FontBold = True

        TitlesData.RowGroups(0, 1).PageHeader = True

        ' Six columns: vendor, the four age buckets and balance, with a wide first column for the
        ' vendor name and code.
        TitlesData.Cells(0, 0).Text = "VENDOR"
        TitlesData.Cells(0, 1).Text = "< " & Format(C1NCol1To.Value, "##0") + " Days"
        TitlesData.Cells(0, 2).Text = Format(C1NCol2From.Value, "##0") + " - " + Format(C1NCol2To.Value, "##0") & " DAYS"
        TitlesData.Cells(0, 3).Text = Format(C1NCol3From.Value, "##0") + " - " + Format(C1NCol3To.Value, "##0") & " DAYS"
        TitlesData.Cells(0, 4).Text = "> " & Format(C1NCol3To.Value, "##0") & " Days"
        TitlesData.Cells(0, 5).Text = "BALANCE"

        TitlesData.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        TitlesData.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        TitlesData.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        TitlesData.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        TitlesData.Cols(0).Width = 3.6
        TitlesData.Cols(1).Width = 1.0
        TitlesData.Cols(2).Width = 1.0
        TitlesData.Cols(3).Width = 1.0
        TitlesData.Cols(4).Width = 1.0
        TitlesData.Cols(5).Width = 1.0

        TitlesData.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        TitlesData.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        TitlesData.Cols(3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        TitlesData.Cols(4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        TitlesData.Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right


        For i = 1 To 6
            nTotals(i) = 0
        Next

        ' PROCESS VENDORS
        nRow = 1
        LblMsg.Visible = True
        LblMsg.Text = "Processing Payable Aging List..."
        LblMsg.Refresh()

        dToDate = CDate(C1DToDate.Value)

        Dim pDs As New DataSet()
        Dim bFirst As Boolean = True
        Dim bTotalPrint As Boolean = False
        Dim PayColNams As String = "INVDATE, INVOICENUM, OUTSTAND, TOTAL, VENDOR, STATUS, PAYID, PAIDDATE"
        Dim PaySqlStr As String = "SELECT " & PayColNams.ToString & " FROM PAYABLE WHERE"
        PaySqlStr = PaySqlStr.ToString & " (INVDATE <= '" & RetDBDateFormatTime(dToDate.Date) & "')"
        If (cVendorFilt.ToString.Trim.Length > 0) Then
            PaySqlStr = PaySqlStr.ToString & " AND VENDOR = " & PrepareStr(cVendorFilt.ToString)
        End If
        PaySqlStr = PaySqlStr.ToString & " AND (PAIDDATE IS NULL OR PAIDDATE >= '" & RetDBDateFormatTime(dToDate.Date) & "')"
        ' Invoices are only summed here, not listed, so ordering by vendor alone is enough;
        ' grouping still depends on each vendor's rows being together.
        PaySqlStr = PaySqlStr.ToString & " ORDER BY VENDOR"
        Try
            Dim adapt As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(PaySqlStr.ToString, TConn)}
            adapt.Fill(pDs, "PAYABLE")
            adapt.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Payable Database Connection - SQL Error")
            ' As in the detailed list, the empty table lets the report build with only zero grand
            ' totals.
            If Not pDs.Tables.Contains("PAYABLE") Then pDs.Tables.Add("PAYABLE")
        End Try

        For i = 1 To 6
            nCol(i) = 0
        Next
        cCurVend = ""
        For nR As Integer = 0 To pDs.Tables("PAYABLE").Rows.Count - 1
            Dim pID = CLng(pDs.Tables("PAYABLE").Rows(nR).Item("PAYID"))  ' Payable ID Number
            Dim nInvAmt = CDbl(pDs.Tables("PAYABLE").Rows(nR).Item("TOTAL"))
            ' see if invoice paid
            nBalance = GetAmountPaidToDate(pID)
            nBalance = nInvAmt - nBalance
            nBalance = Math.Round(nBalance, 2)
            If (nBalance > 0 And nBalance < 0.04) Then nBalance = 0.0
            If (nBalance < 0 And nBalance >= -0.04) Then nBalance = 0.0
            If ((nBalance <> 0) Or (pDs.Tables("PAYABLE").Rows(nR).Item("VENDOR").ToString.Trim = "DUE")) Then
                If (cCurVend.ToString.Trim <> pDs.Tables("PAYABLE").Rows(nR).Item("VENDOR").ToString.Trim) Then
                    ' A vendor's row is written when the next vendor starts, with its name looked
                    ' up at that moment. cCurVend still holds the previous vendor here; it is
                    ' widened for the lookup before the new code replaces it.
                    If (Not bFirst) Then
                        ' do the totals here for the vendors         
                        cCurVend = FillInSpace(cCurVend.ToString, 20)
                        cVendor = ReturnNameOrDecription("VENDOR", "VENDOR", cCurVend.ToString, "NAME", "").ToString
                        TitlesData.Cells(nRow, 0).Text = cVendor.ToString.Trim + "   " + cCurVend.ToString.Trim
                        TitlesData.Cells(nRow, 1).Text = Format(nCol(1), "$###,###,##0.00")
                        TitlesData.Cells(nRow, 2).Text = Format(nCol(2), "$###,###,##0.00")
                        TitlesData.Cells(nRow, 3).Text = Format(nCol(3), "$###,###,##0.00")
                        TitlesData.Cells(nRow, 4).Text = Format(nCol(4), "$###,###,##0.00")
                        TitlesData.Cells(nRow, 5).Text = Format(nCol(5), "$###,###,##0.00")
                        TitlesData.Rows(nRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                        nRow = nRow + 1
                        'add up totals here
                        For i = 1 To 6
                            nTotals(i) = nTotals(i) + nCol(i)
                            nTotals(i) = Math.Round(nTotals(i), 2)
                            nCol(i) = 0
                        Next
                    End If
                    bFirst = False
                    ' The new code is stored trimmed; only the name lookups use the widened form.
                    cCurVend = pDs.Tables("PAYABLE").Rows(nR).Item("VENDOR").ToString.Trim
                    LblMsg.Text = "Processing Vendor: " & cCurVend.ToString.Trim
                    LblMsg.Refresh()
                End If

                ' add the invoice balance to the vendor columns
                If Not IsDBNull(pDs.Tables("PAYABLE").Rows(nR).Item("INVDATE")) Then
                    dInvDate = CDate(pDs.Tables("PAYABLE").Rows(nR).Item("INVDATE"))
                Else
                    dInvDate = Now.Date
                End If
                ' Bucket tests match the detailed list, but the balance is added into nCol(1) to
                ' nCol(4) and the running vendor balance into nCol(5).
                If (dInvDate.Date >= DateAdd(DateInterval.Day, nTo1, dToDate.Date)) Then
                    nCol(1) = nCol(1) + nBalance
                ElseIf (dInvDate.Date >= DateAdd(DateInterval.Day, nTo2, dToDate.Date)) Then
                    nCol(2) = nCol(2) + nBalance
                ElseIf (dInvDate.Date >= DateAdd(DateInterval.Day, nTo3, dToDate.Date)) Then
                    nCol(3) = nCol(3) + nBalance
                Else
                    nCol(4) = nCol(4) + nBalance
                End If
                nCol(5) = nCol(5) + nBalance
                bTotalPrint = True
            End If
        Next
        ' The last vendor's row is written after the loop, because rows are otherwise written only
        ' when the next vendor starts.
        If (bTotalPrint) Then
            ' do the totals here for the vendors         
            cCurVend = FillInSpace(cCurVend.ToString, 20)
            cVendor = ReturnNameOrDecription("VENDOR", "VENDOR", cCurVend.ToString, "NAME", "").ToString
            TitlesData.Cells(nRow, 0).Text = cVendor.ToString.Trim + "   " + cCurVend.ToString.Trim
            TitlesData.Cells(nRow, 1).Text = Format(nCol(1), "$###,###,##0.00")
            TitlesData.Cells(nRow, 2).Text = Format(nCol(2), "$###,###,##0.00")
            TitlesData.Cells(nRow, 3).Text = Format(nCol(3), "$###,###,##0.00")
            TitlesData.Cells(nRow, 4).Text = Format(nCol(4), "$###,###,##0.00")
            TitlesData.Cells(nRow, 5).Text = Format(nCol(5), "$###,###,##0.00")
            TitlesData.Rows(nRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
            nRow = nRow + 1
            'add up totals here
            For i = 1 To 6
                nTotals(i) = nTotals(i) + nCol(i)
                nTotals(i) = Math.Round(nTotals(i), 2)
            Next
        End If

        ' do the grand totals here 
        TitlesData.Cells(nRow, 0).Text = "GRAND TOTALS:"
        ' Grand totals are written even when no vendor rows were produced.
        TitlesData.Cells(nRow, 1).Text = Format(nTotals(1), "$###,###,##0.00")
        TitlesData.Cells(nRow, 2).Text = Format(nTotals(2), "$###,###,##0.00")
        TitlesData.Cells(nRow, 3).Text = Format(nTotals(3), "$###,###,##0.00")
        TitlesData.Cells(nRow, 4).Text = Format(nTotals(4), "$###,###,##0.00")
        TitlesData.Cells(nRow, 5).Text = Format(nTotals(5), "$###,###,##0.00")
        TitlesData.Rows(nRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

        ' and set the data print options
        TitlesData.CellStyle.FontSize = 9
        TitlesData.CellStyle.Padding.All = "1mm"

        TitlesData.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        TitlesData.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        TitlesData.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        TitlesData.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)
        ' Here we are adding the table to print
        Pdoc.Body.Children.Add(TitlesData)

        pDs.Dispose()
        LblMsg.Visible = False
        GC.Collect()
        Cursor.Current = Cursors.Default
    End Sub

#End Region

    ''' <summary>
    ''' Each To box reruns the full limit check, so the From boxes change only through
    ''' UpdateAgingDays.
    ''' </summary>
    Private Sub C1NCol1To_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NCol1To.Validating
        UpdateAgingDays()
    End Sub

    ''' <summary>
    ''' Keeps the bucket limits rising and back to back after any To box is validated. A first limit
    ''' at or below C1NCol1Zero resets to 30, and each From becomes the previous To plus one. A To
    ''' that falls below the previous one is pushed to its From plus 15. Example: To values 70, 60
    ''' and 90, with 70 above C1NCol1Zero, end as To values 70, 86, 90 with From values 71 and 87.
    ''' </summary>
    Private Sub UpdateAgingDays()
        If (C1NCol1To.Value <= C1NCol1Zero.Value) Then
            C1NCol1To.Value = 30
            C1NCol2From.Value = C1NCol1To.Value + 1
        Else
            C1NCol2From.Value = C1NCol1To.Value + 1
        End If
        ' Both branches of this test and the next leave each From one past the previous To; the
        ' later checks handle a To that is lower than the one before it.
        If (C1NCol2To.Value <= C1NCol2From.Value) Then
            C1NCol2From.Value = C1NCol1To.Value + 1
        Else
            C1NCol3From.Value = C1NCol2To.Value + 1
        End If
        If (C1NCol3To.Value <= C1NCol3From.Value) Then
            C1NCol3From.Value = C1NCol2To.Value + 1
        Else
            C1NCol3From.Value = C1NCol2To.Value + 1
        End If
        If (C1NCol1To.Value > C1NCol2To.Value) Then
            C1NCol2To.Value = C1NCol2From.Value + 15
        End If
        ' When the second limit passes the third, the third range is rebuilt as 16 days starting
        ' one past the second limit.
        If (C1NCol2To.Value > C1NCol3To.Value) Then
            C1NCol3From.Value = C1NCol2To.Value + 1
            C1NCol3To.Value = C1NCol3From.Value + 15
        End If
        ' These last passes set each From back to the previous To plus one, since the adjustments
        ' above may have raised a To.
        If (C1NCol1To.Value > C1NCol2From.Value) Then
            C1NCol2From.Value = C1NCol1To.Value + 1
        End If
        If (C1NCol2To.Value > C1NCol3From.Value) Then
            C1NCol3From.Value = C1NCol2To.Value + 1
        End If
    End Sub

    Private Sub C1NCol2To_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NCol2To.Validating
        UpdateAgingDays()
    End Sub

    Private Sub C1NCol3To_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NCol3To.Validating
        UpdateAgingDays()
    End Sub

End Class
