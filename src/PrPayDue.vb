' Collects a vendor code and a due-date range, checks them, then builds an outstanding payables
' report in the form's Pdoc print document and shows it in a PreviewNew window. Both report
' buttons run the same sequence: ValidateRepDataInput, BtnSet(False), PrintPayInvList to fill
' Pdoc, Pdoc.Generate, the PreviewNew window, then Pdoc.Clear and BtnSet(True). PrintPayInvList
' reads PAYABLE rows with status DUE, sorted by vendor, and writes one group per vendor with its
' invoice lines and subtotal, followed by grand totals. The vendor box is checked against the
' VENDOR table when focus leaves it, and a blank box means every vendor. Option Compare Text makes
' = and <> on strings case-insensitive throughout the file.
Option Compare Text

Imports C1.C1Preview
Imports VB = Microsoft.VisualBasic

Public Class PrPayDue
    ''' <summary>
    ''' Opens the LookVend dialog seeded with the current text, and reads the chosen code back from
    ''' SysVar.iStrData, which is reset to a single space before the dialog opens. The text box
    ''' changes only on OK, and the dialog is disposed either way.
    ''' </summary>
    Private Sub LookVendor()

        SysVar.iStrData = " "
        Dim tVendor As New LookVend(Me.TxtVendor.Text.ToString)
        If tVendor.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.TxtVendor.Text = SysVar.iStrData.ToString()
        End If

        tVendor.Dispose()

    End Sub

    ''' <summary>
    ''' Pdoc is disposed only here, so the preview and print handlers reuse the same document across
    ''' runs and only Clear it between them.
    ''' </summary>
    Private Sub PrPayDue_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrPayDue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Enter is turned into Tab so the user can move through the fields with Enter;
        ' SuppressKeyPress keeps the Enter from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub

    Private Sub PrPayDue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Outstanding Payable List")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Outstanding Payables List directly to Printer")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview Outstanding Payables List")
        ToolTip.SetToolTip(Me.C1DFromDate, "Print From Payable Due Date")
        ToolTip.SetToolTip(Me.C1DToDate, "Print To Payable Due Date")
        ToolTip.SetToolTip(Me.TxtVendor, "Enter Vendor Code - Press F5 or Double Click to Search / Browse Vendor File")

        Me.TxtVendor.Clear()

        ' The default range covers the 30 days up to today, using dates with no time part.
        Me.C1DFromDate.Value = VB.DateAdd(DateInterval.Day, -30, Now.Date)
        Me.C1DToDate.Value = Now.Date
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Shows a message for the first failing check only and returns False: To date empty, then From
    ''' date empty, then From after To. Times are dropped before comparing, so equal From and To
    ''' dates pass as a one-day range.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim lRetVal As Boolean = True

        'valid that Report to Date
        If Me.C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Payables Due Date!", MsgBoxStyle.OkOnly, "TO Payables Due Date Validation")
            lRetVal = False
        End If

        'valid that Report From Date
        If lRetVal = True Then
            If Me.C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Payables Due Date!", MsgBoxStyle.OkOnly, "From Payables Due Date Validation")
                lRetVal = False
            End If
        End If

        'check the reporting period is valid
        If lRetVal = True Then
            Dim FromDate As Date = C1DFromDate.Value, ToDate As Date = C1DToDate.Value
            If FromDate.Date > ToDate.Date Then
                MsgBox("Error in Payables Due Date Range!", MsgBoxStyle.OkOnly, "Payables Due Date Range Validation")
                lRetVal = False
            End If
        End If

        Return lRetVal

    End Function

    ''' <summary>
    ''' Turns every input and button off or on together, so a second run or a close cannot start
    ''' while the report is being built.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        Me.BtnPreview.Enabled = lSet
        Me.BtnExit.Enabled = lSet
        Me.BtnPrint.Enabled = lSet
        Me.C1DFromDate.Enabled = lSet
        Me.C1DToDate.Enabled = lSet
        Me.TxtVendor.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened modally.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click

        If ValidateRepDataInput() = True Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            'start Processing

            '------------------- print Outstanding Payable List --------------------------
            Call PrintPayInvList()

            ' Generate lays out what PrintPayInvList added, so it must follow that call. The
            ' preview is modal, so Clear runs only after the user closes it and leaves Pdoc empty;
            ' without it each run would add another body table.
            Pdoc.Generate()
            Dim PrevForm As New PreviewNew(Pdoc, "Print Outstanding Payables list by Due Date", False)
            PrevForm.ShowDialog(Me)
            PrevForm.Dispose()
            Pdoc.Clear()
            GC.Collect()
            BtnSet(True)
            Cursor.Current = Cursors.Default

        End If

    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click

        ' Runs the same steps as BtnPreview_Click; the differences are the True argument passed to
        ' PreviewNew and that the window is opened with Show rather than ShowDialog.
        If ValidateRepDataInput() = True Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            'start Processing
            Cursor.Current = Cursors.WaitCursor

            '------------------- print Outstanding Payables List --------------------------
            Call PrintPayInvList()

            Pdoc.Generate()
            Dim PrevForm As New PreviewNew(Pdoc, "Print Outstanding Payables List by Due Date", True)
            PrevForm.Show(Me)
            PrevForm.Dispose()
            Pdoc.Clear()
            GC.Collect()
            Me.Focus()
            Cursor.Current = Cursors.Default
            BtnSet(True)

        End If

    End Sub

    Private Sub TxtVendor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVendor.DoubleClick
        Call LookVendor()
    End Sub

    Private Sub TxtVendor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVendor.KeyDown

        ' F5 is marked handled so the key goes no further once the lookup opens.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            Call LookVendor()
        End If

    End Sub

    ''' <summary>
    ''' A blank box is accepted and leaves every vendor in the report. A non-blank code is
    ''' upper-cased, passed through FillInSpace with 20 (the same form PrintPayInvList queries with)
    ''' and looked up for its NAME. An empty result clears the box and sets e.Cancel, which keeps
    ''' focus there; because the box is then empty, the next attempt to leave it succeeds.
    ''' </summary>
    Private Sub TxtVendor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating

        Dim lChkStr As String, lStr As String

        lStr = Me.TxtVendor.Text.ToString.ToUpper().Trim()
        Me.LblVendName.ResetText()

        If lStr.ToString.Trim.Length > 0 Then

            lStr = FillInSpace(lStr.ToString, 20)
            lChkStr = DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", lStr.ToString, "NAME", "").ToString.Trim
            If lChkStr.ToString.Trim.Length > 0 Then
                Me.LblVendName.Text = lChkStr.ToString.Trim
            Else
                MsgBox("Vendor Code NOT on File.", MsgBoxStyle.Critical, "Vendor Code Validation")
                TxtVendor.Clear()
                e.Cancel = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds a page-header table and a body table of invoice lines grouped by vendor to Pdoc. It
    ''' only adds content, and the caller generates and clears the document.
    ''' </summary>
    Private Sub PrintPayInvList()
        '----------------------------- print Outstanding Payable List --------------------------------
        Dim VendLine As Integer
        Dim NameStr As String, VendName As String, LastVend As String
        ' Slots 1 to 5 hold AMOUNT, GST, PST, TOTAL and OUTSTAND in that order; slot 0 is not
        ' used.
        Dim VendHeadTotal(5) As Double, RepHeadTotal(5) As Double

        'get the vendor code to report on
        VendName = Me.TxtVendor.Text.ToString.Trim
        ' Only codes of 1 to 19 characters go through FillInSpace; a blank code stays blank, which
        ' later drops the vendor filter from the query.
        If VendName.ToString.Length > 0 AndAlso VendName.ToString.Length < 20 Then
            VendName = FillInSpace(VendName.ToString, 20)
        End If

        Dim RepTable As New RenderTable(Pdoc)            'define as renderTable for report header 
        Dim RepTable2 As New RenderTable(Pdoc)           'define as renderTable for report body
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        'assign RepTable as page header
        Pdoc.PageLayout.PageHeader = RepTable

        'define column margins and alignment
        RepTable.Cols(0).SizingMode = TableSizingModeEnum.Fixed
        RepTable.Cols(1).SizingMode = TableSizingModeEnum.Fixed
        RepTable.Cols(2).SizingMode = TableSizingModeEnum.Fixed
        RepTable.Style.Spacing.Bottom = "2mm"
        RepTable.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        RepTable.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        RepTable.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        ' Row 0 spans all three columns for the client name; row 1 puts the date, title and page
        ' number in the left, centre and right columns.
        RepTable.Cells(0, 0).SpanCols = 3
        RepTable.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        RepTable.Cells(0, 0).Text = iClientName.ToString.Trim()
        RepTable.Cells(0, 0).Style.FontSize = 12
        RepTable.Cells(0, 0).Style.FontBold = True
        RepTable.Cells(0, 0).Style.FontUnderline = True
        RepTable.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        RepTable.Cells(1, 0).Style.FontSize = 10
        RepTable.Cells(1, 0).Style.FontBold = True
        RepTable.Cells(1, 1).Text = "OUTSTANDING PAYABLES LIST BY DUE DATE"
        RepTable.Cells(1, 1).Style.FontSize = 10
        RepTable.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are C1 preview tags filled in for each page when the document
        ' is generated.
        RepTable.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        RepTable.Cells(1, 2).Style.FontSize = 10
        RepTable.Cells(1, 2).Style.FontBold = True
        RepTable.Cells(2, 0).SpanCols = 3
        RepTable.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        RepTable.Cells(2, 0).Text = "FROM Payables Due Date: " & Format(Me.C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(Me.C1DToDate.Value, "MMM dd, yyyy")
        RepTable.Cells(2, 0).Style.FontSize = 10
        RepTable.Cells(2, 0).Style.FontBold = True

        'define headings
        RepTable2.RowGroups(0, 1).PageHeader = True
        ' Row 0, marked just above as a one-row page-header group, repeats at the top of every
        ' page the body table spans.
        RepTable2.Cells(0, 0).Text = "DUE DATE"
        RepTable2.Cells(0, 1).Text = "INVOICE"
        RepTable2.Cells(0, 2).Text = "DESCRIPTION"
        RepTable2.Cells(0, 3).Text = "AMOUNT"
        ' GetTaxText gets the To date of the range, parsed from the control's text.
        RepTable2.Cells(0, 4).Text = GetTaxText("GST", CDate(C1DToDate.Text).Date).ToString.Trim
        RepTable2.Cells(0, 5).Text = iPstText.ToString.Trim    'get PST
        RepTable2.Cells(0, 6).Text = "TOTAL"
        RepTable2.Cells(0, 7).Text = "BALANCE"
        RepTable2.Cells(0, 8).Text = "INV. DATE"
        'Format the heading row
        RepTable2.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        RepTable2.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        RepTable2.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        RepTable2.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        ' Nine columns here are what every SpanCols = 9 row below relies on to run the full width.
        RepTable2.Cols(0).Width = 0.9
        RepTable2.Cols(1).Width = 1.2
        RepTable2.Cols(2).Width = 2.8
        RepTable2.Cols(3).Width = 1.0
        RepTable2.Cols(4).Width = 0.9
        RepTable2.Cols(5).Width = 0.9
        RepTable2.Cols(6).Width = 1.0
        RepTable2.Cols(7).Width = 1.0
        RepTable2.Cols(8).Width = 0.9
        RepTable2.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        RepTable2.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        RepTable2.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        RepTable2.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        RepTable2.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right

        Dim CurRepFromDate As Date, CurRepToDate As Date
        Dim i As Integer
        Dim ffg As Boolean = True      'vendor totals flag for the last group
        Dim fNew As Boolean = True     'first group flag

        'initialize Rep Head Total
        For i = 1 To 5
            RepHeadTotal(i) = 0.0
            VendHeadTotal(i) = 0.0
        Next i

        LblMsg.Visible = True
        LblMsg.Text = "Processing Payable Invoice List..."
        LblMsg.Refresh()

        ' The two variables are filled crosswise: CurRepFromDate holds the To date and
        ' CurRepToDate the From date. The SQL puts CurRepToDate first, so the BETWEEN still runs
        ' from the From date to the To date.
        CurRepFromDate = Me.C1DToDate.Value
        CurRepToDate = Me.C1DFromDate.Value

        ' The dates are built into the text through RetDBFromDateFormatTime and
        ' RetDBDateFormatTime, while the vendor goes in as the @VENDOR parameter, added only when
        ' a code was given.
        Dim sSQL As String = "SELECT INVDATE, DUEDATE, VENDOR, INVOICENUM, DESCRIPT, AMOUNT, GST, PST, TOTAL, OUTSTAND, APCODE, STATUS FROM PAYABLE WHERE "
        sSQL = sSQL.ToString & " (DUEDATE BETWEEN '" & RetDBFromDateFormatTime(CurRepToDate.Date) & "' AND '" & RetDBDateFormatTime(CurRepFromDate.Date) & "') AND STATUS = 'DUE '"

        If VendName.ToString.Trim.Length > 0 Then
            sSQL = sSQL.ToString & " AND VENDOR = @VENDOR"
        End If

        ' The group-break loop depends on sorting by VENDOR first: one vendor's rows must be
        ' adjacent, or that vendor would get several groups and subtotals.
        sSQL = sSQL.ToString & " ORDER BY VENDOR, DUEDATE, INVOICENUM"

        Dim bResult As Boolean = True
        Dim ds As DataSet = New DataSet()
        Dim found As Integer
        ' Any exception shows the message and, on Retry, tries the query again. The loop ends when
        ' Fill succeeds or the user cancels.
        While bResult        'repeat until database:PAYABLE not Busy or Cancel
            Try
                Dim PayDA As New VistaDB.Provider.VistaDBDataAdapter()
                PayDA.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQL.ToString, TConn)
                If VendName.ToString.Trim.Length > 0 Then
                    PayDA.SelectCommand.Parameters.AddWithValue("@VENDOR", VendName.ToString)
                End If

                ds = New DataSet()
                PayDA.Fill(ds, "PAYABLE")
                bResult = False
                PayDA.Dispose()

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Invoice Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bResult = False
                    ' On Cancel an empty PAYABLE table is added if Fill never created one, so the
                    ' loop below sees zero rows instead of a missing table.
                    If Not ds.Tables.Contains("PAYABLE") Then ds.Tables.Add("PAYABLE")
                End If

            End Try
        End While

        ' VendLine is the next free body row, after heading row 0. Each vendor gets a name row,
        ' its invoice rows, a blank row and a totals row. For vendor A with two invoices and
        ' vendor B with one, rows 1 to 5 are A's name, two invoices, blank and totals, rows 6 to 9
        ' are B's, row 10 is blank and row 11 holds the grand totals.
        VendLine = 1
        LastVend = ""
        For found = 0 To ds.Tables("PAYABLE").Rows.Count - 1       'read thru with invoices list

            ' LastVend starts empty, so the first row opens a group unless its vendor trims to
            ' empty. The test is on trimmed values, and Option Compare Text makes it
            ' case-insensitive.
            If LastVend.ToString.Trim.ToUpper() <> ds.Tables("PAYABLE").Rows(found).Item("VENDOR").ToString.Trim.ToUpper() Then

                ' fNew is False once any group exists, so this closes the previous vendor before
                ' the new one opens; that vendor's sums roll into the report totals and are reset
                ' to zero.
                If fNew = False Then             'check Vendor Total

                    RepTable2.Cells(VendLine, 0).SpanCols = 9
                    VendLine = VendLine + 1

                    RepTable2.Cells(VendLine, 0).SpanCols = 2
                    RepTable2.Cells(VendLine, 0).Text = "VENDOR TOTALS:"
                    RepTable2.Cells(VendLine, 3).Text = Format(VendHeadTotal(1), "$###,###,##0.00")
                    RepTable2.Cells(VendLine, 4).Text = Format(VendHeadTotal(2), "$###,###,##0.00")
                    RepTable2.Cells(VendLine, 5).Text = Format(VendHeadTotal(3), "$###,###,##0.00")
                    RepTable2.Cells(VendLine, 6).Text = Format(VendHeadTotal(4), "$###,###,##0.00")
                    RepTable2.Cells(VendLine, 7).Text = Format(VendHeadTotal(5), "$###,###,##0.00")
                    RepTable2.Rows(VendLine).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

                    VendLine = VendLine + 1

                    For i = 1 To 5
                        RepHeadTotal(i) = RepHeadTotal(i) + VendHeadTotal(i)
                        ' Each addition is rounded to two decimals so Double error does not build
                        ' up; Math.Round with no mode rounds halves to the even digit.
                        RepHeadTotal(i) = Math.Round(RepHeadTotal(i), 2)
                    Next i
                    For i = 1 To 5
                        VendHeadTotal(i) = 0.0
                    Next i

                End If

                'vendor code is changed - start a new vendor group
                LastVend = ds.Tables("PAYABLE").Rows(found).Item("VENDOR").ToString.Trim.ToUpper
                LblMsg.Text = "Processing Vendor: " & LastVend.ToString.Trim
                LblMsg.Refresh()

                RepTable2.Rows(VendLine).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                RepTable2.Rows(VendLine).Style.BackColor = Color.FromArgb(225, 225, 225)
                RepTable2.Cells(VendLine, 0).SpanCols = 9

                'insert vendor name
                LastVend = FillInSpace(LastVend.ToString, 20)
                ' LastVend goes through FillInSpace before the lookup, matching the form used at
                ' validation; the break test above trims it, so this does not affect grouping. The
                ' name row shows the looked-up name, two spaces, then the trimmed code.
                NameStr = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", LastVend.ToString, "NAME", "").ToString.Trim() & "  " & LastVend.ToString.Trim
                RepTable2.Cells(VendLine, 0).Text = NameStr.ToString

                RepTable2.Rows(VendLine).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                RepTable2.Rows(VendLine).Style.BackColor = Color.FromArgb(225, 225, 225)
                VendLine = VendLine + 1
                fNew = False
            End If

            'for invoice detail values
            If Not IsDBNull(ds.Tables("PAYABLE").Rows(found).Item("DUEDATE")) Then   'display PAYABLES DUE DATE
                ' A null DUEDATE or INVDATE leaves its cell blank.
                RepTable2.Cells(VendLine, 0).Text = Format(ds.Tables("PAYABLE").Rows(found).Item("DUEDATE"), "MMM dd, yyyy")
            End If
            RepTable2.Cells(VendLine, 1).Text = ds.Tables("PAYABLE").Rows(found).Item("INVOICENUM").ToString.Trim  'display INVOICE NUMBER
            RepTable2.Cells(VendLine, 2).Text = ds.Tables("PAYABLE").Rows(found).Item("DESCRIPT").ToString.Trim   'display DESCRIPTION
            RepTable2.Cells(VendLine, 3).Text = Format(ds.Tables("PAYABLE").Rows(found).Item("AMOUNT"), "$###,###,##0.00")   'display AMOUNT
            RepTable2.Cells(VendLine, 4).Text = Format(ds.Tables("PAYABLE").Rows(found).Item("GST"), "$###,###,##0.00")      'display GST
            RepTable2.Cells(VendLine, 5).Text = Format(ds.Tables("PAYABLE").Rows(found).Item("PST"), "$###,###,##0.00")      'display PST
            RepTable2.Cells(VendLine, 6).Text = Format(ds.Tables("PAYABLE").Rows(found).Item("TOTAL"), "$###,###,##0.00")    'display TOTAL
            RepTable2.Cells(VendLine, 7).Text = Format(ds.Tables("PAYABLE").Rows(found).Item("OUTSTAND"), "$###,###,##0.00")    'display OUTSTANDING

            If Not IsDBNull(ds.Tables("PAYABLE").Rows(found).Item("INVDATE")) Then
                RepTable2.Cells(VendLine, 8).Text = Format(ds.Tables("PAYABLE").Rows(found).Item("INVDATE"), "MMM dd, yyyy")    'display INV DATE
            End If

            ' Amounts are added straight from the row objects, and the running sums are rounded to
            ' two decimals after every invoice.
            VendHeadTotal(1) += ds.Tables("PAYABLE").Rows(found).Item("AMOUNT")
            VendHeadTotal(2) += ds.Tables("PAYABLE").Rows(found).Item("GST")
            VendHeadTotal(3) += ds.Tables("PAYABLE").Rows(found).Item("PST")
            VendHeadTotal(4) += ds.Tables("PAYABLE").Rows(found).Item("TOTAL")
            VendHeadTotal(5) += ds.Tables("PAYABLE").Rows(found).Item("OUTSTAND")

            For i = 1 To 5      'Round to two decimals
                VendHeadTotal(i) = Math.Round(VendHeadTotal(i), 2)
            Next i

            RepTable2.Rows(VendLine).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
            VendLine = VendLine + 1
            ' ffg is set True on every row and never set False, so the block after the loop always
            ' runs.
            ffg = True
        Next found

        ' Closes the last vendor group, which the loop leaves open because no later vendor change
        ' triggers its totals. With no rows at all it still writes a VENDOR TOTALS row of zeros
        ' above the grand totals.
        If ffg = True Then
            RepTable2.Cells(VendLine, 0).SpanCols = 9
            VendLine = VendLine + 1

            RepTable2.Cells(VendLine, 0).SpanCols = 2
            RepTable2.Cells(VendLine, 0).Text = "VENDOR TOTALS:"
            RepTable2.Cells(VendLine, 3).Text = Format(VendHeadTotal(1), "$###,###,##0.00")
            RepTable2.Cells(VendLine, 4).Text = Format(VendHeadTotal(2), "$###,###,##0.00")
            RepTable2.Cells(VendLine, 5).Text = Format(VendHeadTotal(3), "$###,###,##0.00")
            RepTable2.Cells(VendLine, 6).Text = Format(VendHeadTotal(4), "$###,###,##0.00")
            RepTable2.Cells(VendLine, 7).Text = Format(VendHeadTotal(5), "$###,###,##0.00")
            RepTable2.Rows(VendLine).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

            VendLine = VendLine + 1

            For i = 1 To 5
                RepHeadTotal(i) += VendHeadTotal(i)
                RepHeadTotal(i) = Math.Round(RepHeadTotal(i), 2)
            Next i

            'initialize Vend total to zero
            For i = 1 To 5
                VendHeadTotal(i) = 0.0
            Next i
        End If

        'print total Outstanding ready to print grand total 
        RepTable2.Cells(VendLine, 0).SpanCols = 9
        ' A blank spanning row separates the last vendor total from the grand totals, which hold
        ' the sum of every vendor total.
        RepTable2.Cells(VendLine, 0).Text = "  "
        VendLine = VendLine + 1
        RepTable2.Cells(VendLine, 0).SpanCols = 2
        RepTable2.Cells(VendLine, 0).Text = "GRAND TOTALS:"
        RepTable2.Cells(VendLine, 3).Text = Format(RepHeadTotal(1), "$###,###,##0.00")
        RepTable2.Cells(VendLine, 4).Text = Format(RepHeadTotal(2), "$###,###,##0.00")
        RepTable2.Cells(VendLine, 5).Text = Format(RepHeadTotal(3), "$###,###,##0.00")
        RepTable2.Cells(VendLine, 6).Text = Format(RepHeadTotal(4), "$###,###,##0.00")
        RepTable2.Cells(VendLine, 7).Text = Format(RepHeadTotal(5), "$###,###,##0.00")
        RepTable2.Rows(VendLine).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

        'set up borders and grid lines
        RepTable2.CellStyle.FontSize = 9
        RepTable2.CellStyle.Padding.All = "1mm"
        ' Borders and grid lines box every cell, including the blank separator rows.
        RepTable2.Style.Borders.All = New LineDef("1pt", Color.Black)
        RepTable2.Style.GridLines.All = New LineDef("1pt", Color.Black)
        RepTable2.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        RepTable2.Style.GridLines.Vert = New LineDef("1pt", Color.Black)

        ' Adding RepTable2 to the body is what the caller's Pdoc.Generate renders; the header
        ' table is reached through PageLayout.PageHeader instead.
        Pdoc.Body.Children.Add(RepTable2)       'add report table to print body
        ' The DataSet is no longer needed once its values are copied into the table cells as text.
        ds.Dispose()

        LblMsg.Visible = False
        GC.Collect()

        '------------------- end print Outstanding Payable List --------------------------
    End Sub

End Class
