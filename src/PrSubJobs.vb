' A form for choosing a job-date range and an optional vendor, which then prints or previews a
' landscape list of sublet jobs grouped by vendor, with vendor and grand totals. Both buttons
' follow the same path: ValidateRepDataInput checks the dates, BtnSet locks the inputs,
' PrintSubJobList fills the shared Pdoc document, and Pdoc is generated, handed to PreviewNew,
' then cleared. The vendor box is checked against the VENDOR table when it loses focus. It can
' also be filled from a lookup dialog that returns its choice through the shared iStrData field.
Option Compare Text
Option Explicit On

Imports VistaDB
Imports VistaDB.Engine
Imports VistaDB.Provider
Imports C1.C1Preview
Imports System
Imports System.Drawing
Imports System.Drawing.Color
Imports System.IO
Imports System.Data
Imports System.Data.Common

Public Class PrSubJobs

    ''' <summary>
    ''' Before the dialog opens, iStrData is reset to a single space so that a value from an earlier
    ''' lookup cannot be copied in. If OK comes back and iStrData is untouched, the trimmed space
    ''' leaves the vendor box empty.
    ''' </summary>
    Private Sub LookVendorCode()
        iStrData = " "
        ' The dialog is seeded with whatever is already typed, so a partial code can start the
        ' browse.
        Dim Vendor_Search As New LookVend(TxtVendor.Text.ToString)
        If Vendor_Search.ShowDialog = DialogResult.OK Then
            TxtVendor.Text = iStrData.ToString.Trim
        End If
        Vendor_Search.Dispose()
    End Sub


    Private Sub PrSubJobs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc is shared by Preview and Print and is disposed only here. It cannot be used after
        ' the form closes.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrSubJobs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into Tab so it moves between fields. SuppressKeyPress stops the Enter
        ' from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrSubJobs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Sublet Jobs List")
        ToolTip.SetToolTip(BtnPrint, "Print Sublet Jobs List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Sublet Jobs List")
        ToolTip.SetToolTip(C1DFromDate, "Print From Job Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Job Date")
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor Code - Press F5 or Double Click to Search / Browse Vendor File")
        TxtVendor.Clear()
        TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ' The default range is the last 30 days up to today. For example, opening the form on
        ' March 31 gives March 1 through March 31. Using Now.Date keeps the time of day out of
        ' both ends.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns False at the first failing check, so the user sees only one message. The To date is
    ''' checked first, then the From date, then their order, which is compared on dates only.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim ValidInput As Boolean = True

        If C1DToDate.ValueIsDbNull = True Then
            MsgBox("Error in To Job Date!", MsgBoxStyle.OkOnly, "TO Job Date Validation")
            ValidInput = False
        End If

        If ValidInput = True Then
            If C1DFromDate.ValueIsDbNull = True Then
                MsgBox("Error in From Job Date!", MsgBoxStyle.OkOnly, "From Job Date Validation")
                ValidInput = False
            End If
        End If

        If ValidInput = True Then
            Dim FromDateS As Date = CDate(C1DFromDate.Value)
            Dim ToDateS As Date = CDate(C1DToDate.Value)
            ' An equal From and To date is allowed and selects a single day.
            If FromDateS.Date > ToDateS.Date Then
                MsgBox("Error in Job Date Range!", MsgBoxStyle.OkOnly, "Job Date Range Validation")
                ValidInput = False
            End If
        End If

        Return (ValidInput)
    End Function

    Private Sub BtnSet(ByVal lSet As Boolean)
        ' ======================================
        '   5/20/2008
        'This procedure is used to set Buttons / Text Boxes On/Off during reporting 
        '   to prevent user getting creative and trying to crash the program

        'Visible and Enable Buttons on or off
        BtnPreview.Enabled = lSet
        ' Exit is locked too, so the form cannot be closed while PrintSubJobList is still filling
        ' Pdoc.
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet

        'Select / Unselect Text Box Data Entry fields
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtVendor.Enabled = lSet

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog and hands OK
        ' back to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' The document must be built and generated before the preview form gets it. Pdoc.Clear
    ''' afterwards matters because PrintSubJobList appends a new table to Pdoc.Body on every call.
    ''' Without the clear, a second preview would repeat the first report.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() = True Then
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            BtnSet(False)
            PrintSubJobList()
            Pdoc.Generate()
            Dim frmP As New PreviewNew(Pdoc, "Print Sublet Job Requests List", False)
            frmP.ShowDialog(Me)
            frmP.Dispose()
            ' Runs after the modal preview closes, so the document stays intact while it is being
            ' shown.
            Pdoc.Clear()
            GC.Collect()
            BtnSet(True)
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() = True Then
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            BtnSet(False)
            PrintSubJobList()
            Pdoc.Generate()
            ' Same build steps as Preview. The third PreviewNew argument is True here where
            ' Preview passes False, and the form is opened with Show rather than ShowDialog.
            Dim frmP As New PreviewNew(Pdoc, "Print Sublet Job Requests List", True)
            frmP.Show(Me)
            frmP.Dispose()
            ' Clearing lets the next Print or Preview start from an empty body.
            Pdoc.Clear()
            GC.Collect()
            Me.Focus()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            BtnSet(True)
        End If
    End Sub

    Private Sub TxtVendor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVendor.DoubleClick
        LookVendorCode()
    End Sub

    Private Sub TxtVendor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendorCode()
        End If
    End Sub

    ''' <summary>
    ''' A blank code is accepted and means the report covers every vendor. A non-blank code is
    ''' uppercased, trimmed and put through FillInSpace at length 20 before the NAME lookup.
    ''' PrintSubJobList prepares its VENDOR filter the same way.
    ''' </summary>
    Private Sub TxtVendor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
        Dim VendorId As String = TxtVendor.Text.ToString.ToUpper.Trim
        ' The vendor name label is cleared first, so a stale name never stays beside a changed or
        ' empty code.
        LblVendor.ResetText()

        If VendorId.ToString.Trim.Length > 0 Then
            VendorId = FillInSpace(VendorId.ToString, 20)
            Dim VCD As String = ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", VendorId.ToString, "NAME", "").ToString.Trim

            If VCD.ToString.Trim.Length > 0 Then
                LblVendor.Text = VCD.ToString.Trim
                Return
            Else
                ' The box is cleared and e.Cancel keeps the focus in it. Leaving it again while
                ' still empty passes, because blank is allowed.
                MsgBox("Vendor Code NOT on File.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Vendor Code Validation")
                TxtVendor.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the whole report into Pdoc but does not generate or show it; the caller does that. RT
    ''' becomes the page header. RT2 holds the column header row, the detail lines and the totals.
    ''' Rows are written in the order the query returns them, so the vendor grouping depends on the
    ''' ORDER BY VENDOR, SUBDATE clause.
    ''' </summary>
    Private Sub PrintSubJobList()
        ' ================================================
        '   Subet Jobs List Report
        '     5/20/2010
        ' ================================================
        ' FORMAT REPORT
        Dim i As Integer
        Dim tVendor As String
        Dim tPName As String
        Dim tVendS As String

        Dim J As Integer
        'Hours; Subtotal; Taxes; Total 
        Dim VendTotals(5) As Double
        Dim GrandTotals(5) As Double
        tVendS = TxtVendor.Text.ToString.Trim
        ' Codes of 1 to 19 characters are put through FillInSpace at length 20, the same as in
        ' TxtVendor_Validating. Empty or 20-plus-character codes are left as they are.
        If tVendS.ToString.Length > 0 AndAlso tVendS.ToString.Length < 20 Then tVendS = FillInSpace(tVendS.ToString, 20)

        Dim RT As New RenderTable(Pdoc)
        Dim RT2 As New RenderTable(Pdoc)
        ' Page layout
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        ' HEADER
        Pdoc.PageLayout.PageHeader = RT

        RT.Cols(0).SizingMode = TableSizingModeEnum.Star
        RT.Cols(1).SizingMode = TableSizingModeEnum.Star
        RT.Cols(2).SizingMode = TableSizingModeEnum.Star
        RT.Style.Spacing.Bottom = "2mm"
        RT.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        RT.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        RT.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        ' Row 0 spans all three star-sized columns so the client name is centred across the full
        ' page width.
        RT.Cells(0, 0).SpanCols = 3
        RT.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        RT.Cells(0, 0).Text = iClientName.ToString.Trim
        RT.Cells(0, 0).Style.FontSize = 12
        RT.Cells(0, 0).Style.FontBold = True
        RT.Cells(0, 0).Style.FontUnderline = True
        RT.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        RT.Cells(1, 0).Style.FontSize = 10
        RT.Cells(1, 0).Style.FontBold = True
        RT.Cells(1, 1).Text = "SUBLET JOB REQUEST LIST"
        RT.Cells(1, 1).Style.FontSize = 10
        RT.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that the C1 preview document fills in for each page
        ' when it is generated.
        RT.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        RT.Cells(1, 2).Style.FontSize = 10
        RT.Cells(1, 2).Style.FontBold = True
        RT.Cells(2, 0).SpanCols = 3
        RT.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        RT.Cells(2, 0).Text = "From Job Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        RT.Cells(2, 0).Style.FontSize = 10
        RT.Cells(2, 0).Style.FontBold = True

        ' Add table to document body
        RT2.RowGroups(0, 1).PageHeader = True
        RT2.Cells(0, 0).Text = "INVOICE"
        RT2.Cells(0, 1).Text = "JOB DATE"
        RT2.Cells(0, 2).Text = "HOURS"
        RT2.Cells(0, 3).Text = "RATE"
        RT2.Cells(0, 4).Text = "SUB-TOTAL"
        ' The GST heading is looked up for the To date of the range, so one label is used even if
        ' the range crosses a change in tax.
        RT2.Cells(0, 5).Text = GetTaxText("GST", CDate(C1DToDate.Text).Date).ToString.Trim
        RT2.Cells(0, 6).Text = iPstText.ToString.Trim
        RT2.Cells(0, 7).Text = "TOTAL"
        RT2.Cells(0, 8).Text = "VENDOR INVOICE"
        RT2.Cells(0, 9).Text = "JOB DESCRIPTION"
        RT2.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        RT2.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        RT2.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        RT2.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        ' The widths add up to 10.3. The job description column gets the most room and wraps its
        ' text, as set below.
        RT2.Cols(0).Width = 0.7
        RT2.Cols(1).Width = 0.8
        RT2.Cols(2).Width = 0.8
        RT2.Cols(3).Width = 0.8
        RT2.Cols(4).Width = 0.9
        RT2.Cols(5).Width = 0.8
        RT2.Cols(6).Width = 0.8
        RT2.Cols(7).Width = 0.9
        RT2.Cols(8).Width = 1.0
        RT2.Cols(9).Width = 2.8

        RT2.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        RT2.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        RT2.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        RT2.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        RT2.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        RT2.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Row 0 holds the column titles, so report rows start at index 1.
        i = 1
        For J = 1 To 5
            GrandTotals(J) = 0.0
        Next J
        RT2.Cols(9).Style.WordWrap = True

        LblMsg.Visible = True
        LblMsg.Text = "Processing Hours List..."
        LblMsg.Refresh()

        Dim ToDate As Date = CDate(C1DToDate.Value)
        Dim FromDate As Date = CDate(C1DFromDate.Value)
        Dim tJOB As DataSet = New DataSet

        ' The date bounds are put into the SQL text as strings made by RetDBFromDateFormatTime and
        ' RetDBDateFormatTime, while the vendor goes in as a parameter. The vendor filter is added
        ' only when a code was entered.
        Dim SelectSQL As String = "SELECT * FROM SUBLET WHERE (SUBDATE >= '" & RetDBFromDateFormatTime(FromDate.Date) & "' AND SUBDATE <= '" & RetDBDateFormatTime(ToDate.Date) & "')"
        If tVendS.ToString.Trim.Length > 0 Then SelectSQL = SelectSQL.ToString & " AND VENDOR = @VENDOR"
        SelectSQL = SelectSQL.ToString & " ORDER BY VENDOR, SUBDATE"

        Try
            Dim tDataAdapter As New VistaDB.Provider.VistaDBDataAdapter
            tDataAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(SelectSQL.ToString, TConn)
            If tVendS.ToString.Trim.Length > 0 Then tDataAdapter.SelectCommand.Parameters.AddWithValue("@VENDOR", tVendS.ToString)
            tDataAdapter.Fill(tJOB, "SUBLET")
            tDataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Sublet Database Connection - SQL Error")
            ' After a failed query an empty SUBLET table is added, so the row count below is 0,
            ' sTot is -1, the vendor loop is skipped, and the report still prints with zero grand
            ' totals.
            If Not tJOB.Tables.Contains("SUBLET") Then tJOB.Tables.Add("SUBLET")
        End Try

        Dim s As Integer = 0
        Dim sTot As Integer = tJOB.Tables("SUBLET").Rows.Count - 1
        ' Each pass of the outer loop handles one vendor. It writes a grey header row with the
        ' vendor name and code, the detail rows, a blank spanned row, a totals row, and a grey
        ' spacer row. For example, a vendor with two jobs starting at row 1 fills rows 1 to 6, and
        ' the next vendor begins at row 7.
        Do While s <= sTot

            For J = 1 To 5
                VendTotals(J) = 0.0
            Next J

            tVendor = tJOB.Tables("SUBLET").Rows(s)("VENDOR").ToString.Trim

            LblMsg.Text = "Processing Vendor: " & tVendor.ToString.Trim
            LblMsg.Refresh()

            RT2.Cells(i, 0).SpanCols = 10
            tVendor = FillInSpace(tVendor.ToString, 20)
            ' The padded code is used for the NAME lookup, while the printed text shows the name
            ' followed by the trimmed code.
            tPName = ReturnNameOrDecription("VENDOR", "VENDOR", tVendor.ToString, "NAME", "").ToString.Trim & "  " & tVendor.ToString.Trim
            RT2.Cells(i, 0).Text = tPName.ToString.Trim
            RT2.Rows(i).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            RT2.Rows(i).Style.BackColor = Color.FromArgb(225, 225, 225)
            i = i + 1

            ' Rows stay in this group while their trimmed VENDOR equals the group's trimmed code.
            ' The padding added above does not affect the match.
            Do While tJOB.Tables("SUBLET").Rows(s)("VENDOR").ToString.Trim = tVendor.ToString.Trim
                RT2.Cells(i, 0).Text = tJOB.Tables("SUBLET").Rows(s)("INVOICE")
                ' Only SUBDATE is checked for null. A null date leaves the cell blank while the
                ' rest of the row still prints.
                If Not IsDBNull(tJOB.Tables("SUBLET").Rows(s)("SUBDATE")) Then RT2.Cells(i, 1).Text = Format(tJOB.Tables("SUBLET").Rows(s)("SUBDATE"), "MMM dd, yyyy")

                RT2.Cells(i, 2).Text = Format(tJOB.Tables("SUBLET").Rows(s)("HOURS"), "###,###,##0.00")
                RT2.Cells(i, 3).Text = Format(tJOB.Tables("SUBLET").Rows(s)("PERHOUR"), "$###,###,##0.00")
                RT2.Cells(i, 4).Text = Format(tJOB.Tables("SUBLET").Rows(s)("SUBTOTAL"), "$###,###,##0.00")
                RT2.Cells(i, 5).Text = Format(tJOB.Tables("SUBLET").Rows(s)("GST"), "$###,###,##0.00")
                RT2.Cells(i, 6).Text = Format(tJOB.Tables("SUBLET").Rows(s)("PST"), "$###,###,##0.00")
                RT2.Cells(i, 7).Text = Format(tJOB.Tables("SUBLET").Rows(s)("TOTAL"), "$###,###,##0.00")
                RT2.Cells(i, 8).Text = tJOB.Tables("SUBLET").Rows(s)("VENDORINV").ToString.Trim
                RT2.Cells(i, 9).Text = tJOB.Tables("SUBLET").Rows(s)("JOBDESC").ToString.Trim

                ' Totals are taken from the raw column values, not the formatted text, so display
                ' rounding does not add up.
                VendTotals(1) += tJOB.Tables("SUBLET").Rows(s)("HOURS")
                VendTotals(2) += tJOB.Tables("SUBLET").Rows(s)("SUBTOTAL")
                VendTotals(3) += tJOB.Tables("SUBLET").Rows(s)("GST")
                VendTotals(4) += tJOB.Tables("SUBLET").Rows(s)("PST")
                VendTotals(5) += tJOB.Tables("SUBLET").Rows(s)("TOTAL")

                For J = 1 To 5
                    ' Rounding to 2 decimals after each row stops binary drift from building up.
                    ' For example, 0.1 + 0.2 is stored as 0.30000000000000004 but is kept as 0.3.
                    VendTotals(J) = Math.Round(VendTotals(J), 2)
                Next
                RT2.Rows(i).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Regular)
                i = i + 1
                s = s + 1
                ' Stops the inner loop after the last row, because the next condition check would
                ' index past the end of the table.
                If s > sTot Then
                    Exit Do
                End If
            Loop
            ' An empty row spanning all ten columns separates the details from the vendor totals.
            RT2.Cells(i, 0).SpanCols = 10
            i = i + 1
            ' The label spans the first two columns, so the hours total falls under HOURS. The
            ' RATE column is left empty.
            RT2.Cells(i, 0).SpanCols = 2
            RT2.Cells(i, 0).Text = " VENDOR TOTALS:"
            RT2.Cells(i, 2).Text = Format(VendTotals(1), "###,###,##0.00")
            RT2.Cells(i, 4).Text = Format(VendTotals(2), "$###,###,##0.00")
            RT2.Cells(i, 5).Text = Format(VendTotals(3), "$###,###,##0.00")
            RT2.Cells(i, 6).Text = Format(VendTotals(4), "$###,###,##0.00")
            RT2.Cells(i, 7).Text = Format(VendTotals(5), "$###,###,##0.00")
            RT2.Rows(i).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)

            i = i + 1
            For J = 1 To 5
                ' The grand totals are built from the already rounded vendor totals and are
                ' rounded again at each step.
                GrandTotals(J) += VendTotals(J)
                GrandTotals(J) = Math.Round(GrandTotals(J), 2)
            Next J
            ' Only the background is set on this row, which leaves a grey bar between vendor
            ' blocks.
            RT2.Rows(i).Style.BackColor = Color.FromArgb(225, 225, 225)
            i = i + 1
            ' Ends the outer loop when the inner loop ran out of rows, instead of starting a new
            ' vendor group past the end of the table.
            If s > sTot Then
                Exit Do
            End If
        Loop

        ' End of the report - now show grand totals
        RT2.Cells(i, 0).SpanCols = 10
        ' The spaces give this spanned spacer row some content before the grand totals.
        RT2.Cells(i, 0).Text = "   "
        i = i + 1
        RT2.Cells(i, 0).SpanCols = 2
        RT2.Cells(i, 0).Text = " GRAND TOTALS:"
        RT2.Cells(i, 2).Text = Format(GrandTotals(1), "###,###,##0.00")
        RT2.Cells(i, 4).Text = Format(GrandTotals(2), "$###,###,##0.00")
        RT2.Cells(i, 5).Text = Format(GrandTotals(3), "$###,###,##0.00")
        RT2.Cells(i, 6).Text = Format(GrandTotals(4), "$###,###,##0.00")
        RT2.Cells(i, 7).Text = Format(GrandTotals(5), "$###,###,##0.00")
        RT2.Rows(i).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)

        ' Applied after all rows exist. Fonts set on individual rows above take precedence over
        ' this size.
        RT2.CellStyle.FontSize = 9
        RT2.CellStyle.Padding.All = "1mm"

        RT2.Style.Borders.All = New LineDef("1pt", Color.Black)
        RT2.Style.GridLines.All = New LineDef("1pt", Color.Black)
        RT2.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        RT2.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' The table is appended to the body, not put in place of it. This is why both callers
        ' clear Pdoc after showing it.
        Pdoc.Body.Children.Add(RT2)
        tJOB.Dispose()
        LblMsg.Visible = False
        GC.Collect()
    End Sub

End Class
