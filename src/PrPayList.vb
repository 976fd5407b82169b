''' <summary>
''' Builds a payables invoice report for a date range and an optional single vendor, either as a
''' landscape detail list grouped by vendor or as a portrait list with one row per vendor, and hands
''' it to a preview form. Preview and print both validate the dates, lock the inputs, call one of
''' the two builders, generate the shared Pdoc document, show it through PreviewNew and then clear
''' Pdoc so the next run starts empty. Each builder queries the PAYABLE table sorted by vendor. It
''' runs a control break on the vendor column to write per-vendor totals, then adds grand totals at
''' the end. The vendor box is checked against the VENDOR table when it loses focus, and F5 or a
''' double-click opens a lookup whose choice comes back through SysVar.iStrData. Pdoc lives as long
''' as the form and is disposed only when the form closes.
''' </summary>
Public Class PrPayList

    ''' <summary>
    ''' Opens the vendor lookup seeded with the current box text. The chosen code comes back in the
    ''' shared SysVar.iStrData rather than as a return value, and is copied into the box only when
    ''' the dialog returns OK; on any other result the box keeps its text.
    ''' </summary>
    Private Sub LookVendor()
        SysVar.iStrData = " "
        Dim myForm = New LookVend(TxtVendor.Text.ToString)
        If myForm.ShowDialog() = DialogResult.OK Then
            TxtVendor.Text = SysVar.iStrData.ToString
        End If
        ' Forms shown with ShowDialog are not disposed when they close, so the lookup is disposed
        ' here.
        myForm.Dispose()
    End Sub

    ''' <summary>
    ''' Pdoc is shared by every preview and print run on this form, so it is disposed only here; no
    ''' report can be built on it after this.
    ''' </summary>
    Private Sub PrPayList_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so Enter steps through the fields. SuppressKeyPress keeps the Enter
    ''' itself from reaching the focused control. A form's KeyDown sees keys typed in child controls
    ''' only when its KeyPreview property is on.
    ''' </summary>
    Private Sub PrPayList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrPayList_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Payable List")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Payables List directly to Printer")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview Payables List")
        ToolTip.SetToolTip(Me.C1DFromDate, "Print From Payable Invoice Date")
        ToolTip.SetToolTip(Me.C1DToDate, "Print To Payable Invoice Date")
        ToolTip.SetToolTip(Me.ChkSummary, "Check to print summary list by vendor")
        ToolTip.SetToolTip(Me.TxtVendor, "Enter Vendor Code - Press F5 or Double Click to Search / Browse Vendor File")

        ' A blank vendor means all vendors, because an empty code adds no vendor condition to
        ' either query.
        TxtVendor.Clear()
        ' The default range runs from 30 days before today through today; both ends are midnight
        ' because Now.Date drops the time.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -(30), Now.Date)
        C1DToDate.Value = Now.Date
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown modally; the OK value carries no
        ' report result.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Enables or disables every input and button together. Preview and print turn them off while a
    ''' report is built and shown, so the user cannot start a second run on the same Pdoc or change
    ''' the dates or vendor mid-build.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        Me.BtnPreview.Enabled = lSet
        Me.BtnExit.Enabled = lSet
        Me.BtnPrint.Enabled = lSet
        Me.C1DFromDate.Enabled = lSet
        Me.C1DToDate.Enabled = lSet
        Me.TxtVendor.Enabled = lSet
        Me.ChkSummary.Enabled = lSet
    End Sub

    ''' <summary>
    ''' The checks run in order (To date, From date, then the range) and stop at the first failure,
    ''' so at most one message appears. Returns True only when both dates are set and From is not
    ''' after To.
    ''' </summary>
    Private Function ValidatePayableInput() As Boolean
        Dim lRetVal As Boolean = True

        If Me.C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Payables Invoice Date!", MsgBoxStyle.OkOnly, "TO Payable Invoice Date Validation")
            lRetVal = False
        End If
        If lRetVal Then
            If Me.C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Payable Invoice Date!", MsgBoxStyle.OkOnly, "From Payable Invoice Date Validation")
                lRetVal = False
            End If
        End If
        If lRetVal Then
            Dim lFromDate, lToDate As Date
            lFromDate = Me.C1DFromDate.Value
            lToDate = Me.C1DToDate.Value
            ' Only the date parts are compared, so equal dates pass as a one-day range; From and
            ' To both set to today is valid.
            If lFromDate.Date > lToDate.Date Then
                MsgBox("Error in Payable Invoice Date Range!", MsgBoxStyle.OkOnly, "Payable Invoice Date Range Validation")
                lRetVal = False
            End If
        End If

        Return lRetVal
    End Function

    ''' <summary>
    ''' Order matters here. The builder fills Pdoc, Generate lays it out into pages, the preview is
    ''' shown modally, and Pdoc.Clear empties it afterwards. Each builder appends its table to
    ''' Pdoc.Body, so Clear keeps a later run from also showing earlier tables.
    ''' </summary>
    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        If ValidatePayableInput() Then
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            ' The checkbox picks the layout; each builder also sets the page orientation itself.
            If ChkSummary.Checked Then
                PrintPayInvListSummary()
            Else
                PrintPayInvList()
            End If
            Pdoc.Generate()
            ' The third argument is False here and True in the print handler; the title is the
            ' same in both.
            Dim prtfrm = New PreviewNew(Pdoc, "Print Payables List", False)
            prtfrm.ShowDialog(Me)
            prtfrm.Dispose()
            Pdoc.Clear()
            GC.Collect()
            BtnSet(True)
            Windows.Forms.Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Follows the same validate, lock, build, generate and clear sequence as the preview, but
    ''' passes True to PreviewNew and opens it with Show instead of ShowDialog.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        If ValidatePayableInput() Then
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            If ChkSummary.Checked Then
                PrintPayInvListSummary()
            Else
                PrintPayInvList()
            End If
            Pdoc.Generate()
            Dim prtfrm = New PreviewNew(Pdoc, "Print Payables List", True)
            prtfrm.Show(Me)
            prtfrm.Dispose()
            Pdoc.Clear()
            GC.Collect()
            ' Focus returns to this form once the print form has been opened.
            Me.Focus()
            Windows.Forms.Cursor.Current = Cursors.Default
            BtnSet(True)
        End If
    End Sub

    Private Sub TxtVendor_DoubleClick(sender As Object, e As EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub

    Private Sub TxtVendor_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtVendor.KeyDown
        ' F5 is the lookup key named in the tool tip; Handled stops the key's default processing.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub

    ''' <summary>
    ''' Runs when the vendor box loses focus. A blank box passes with no lookup. A code is
    ''' upper-cased, trimmed and run through SysFunc.FillInSpace to width 20 before the VENDOR table
    ''' lookup, the same width the builders use for their filter. The text in the box itself is left
    ''' unchanged.
    ''' </summary>
    Private Sub TxtVendor_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
        Dim lCode As String = Me.TxtVendor.Text.ToString.ToUpper.Trim

        ' The name label is cleared first so a blank or rejected code never leaves an earlier
        ' vendor's name showing.
        Me.LblVendName.ResetText()
        If lCode.ToString.Trim.Length > 0 Then
            lCode = SysFunc.FillInSpace(lCode.ToString, 20)
            Dim lName As String
            lName = DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", lCode.ToString, "NAME", "").ToString.Trim
            ' An empty name from the lookup is treated as a code not on file.
            If lName.ToString.Trim.Length > 0 Then
                Me.LblVendName.Text = lName.ToString.Trim
            Else
                MsgBox("Vendor Code NOT on File.", MsgBoxStyle.Critical, "Vendor Code Validation")
                Me.TxtVendor.Clear()
                ' Cancel keeps focus in the box. The box was just cleared, so the next validation
                ' sees a blank code and passes.
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the detail report in two parts. The first is a page header table with the client, run
    ''' date, title, page x of y and date range. The second is a body grid with a gray heading row
    ''' for each vendor, one row for each invoice, a bold totals row after each vendor and a
    ''' grand-totals row at the end. The grid is appended to Pdoc.Body; the caller generates and
    ''' clears Pdoc.
    ''' </summary>
    Private Sub PrintPayInvList()
        Dim lVendName, lVendCode, lVendDesc As String
        ' Dim with 5 gives indices 0 to 5, and only 1 to 5 are used: 1 AMOUNT, 2 GST, 3 PST, 4
        ' TOTAL, 5 OUTSTAND. lVend holds the open vendor's sums and lGrnTot holds the report's
        ' sums.
        Dim lVend(5), lGrnTot(5) As Double
        Dim lCnt As Integer
        ' lPrintTotals starts True, meaning no vendor group is open yet, so the first vendor
        ' change writes no totals row. lFirstLine becomes True once any invoice row is written,
        ' and it gates the final flush.
        Dim lFirstLine, lPrintTotals As Boolean

        ' The filter code is trimmed and, when shorter than 20 characters, run through
        ' SysFunc.FillInSpace to width 20 before it goes into the WHERE clause; an empty code
        ' skips the vendor condition.
        lVendCode = Me.TxtVendor.Text.ToString.Trim()
        If lVendCode.ToString.Length > 0 Then
            If lVendCode.ToString.Length < 20 Then
                lVendCode = SysFunc.FillInSpace(lVendCode.ToString, 20)
            End If
        End If

        ' p1HeadTab becomes the page header repeated on every page; p2HeadTab is the body grid.
        Dim p1HeadTab As New C1.C1Preview.RenderTable(Pdoc)
        Dim p2HeadTab As New C1.C1Preview.RenderTable(Pdoc)

        '------------------------------------------------------------------------
        'HERE WE ARE SETTING LANDSCAPE TO TRUE. IF LANDSCAPE IS SET TO TRUE
        'THE NEWPREVIEW FUNCTION MUST BE CALLED WITH CALLING LANDSCAPE 
        'SET IN MIND. IF THE AUTO LOAD LANDSCAPE/PORTRAIT SETTINGS IS PRIORITY,
        'THEN DO NOT SET THE LANDSCAPE HERE AND ONLY USE THE NEWPREVIEW METHOD 
        'CALLING THE SETTING.
        '------------------------------------------------------------------------
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        '*****START DEFINITION OF THE _PAGEHEADER ---------------------------------------
        Pdoc.PageLayout.PageHeader = p1HeadTab
        ' The header has three auto-sized columns: left for the run date, center for the title and
        ' right for the page count. Rows 0 and 2 span all three and are centered.
        p1HeadTab.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        p1HeadTab.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        p1HeadTab.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        p1HeadTab.Style.Spacing.Bottom = "2mm"
        'SET THE ALIGNMENT OF COLUMNS TEXT ONE BY ONE.
        p1HeadTab.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        p1HeadTab.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        p1HeadTab.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        '   LINE 0 //////////////

        p1HeadTab.Cells(0, 0).SpanCols = 3
        p1HeadTab.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        p1HeadTab.Cells(0, 0).Text = (SysVar.iClientName.ToString.Trim)
        p1HeadTab.Cells(0, 0).Style.FontSize = 12
        p1HeadTab.Cells(0, 0).Style.FontBold = True
        p1HeadTab.Cells(0, 0).Style.FontUnderline = True
        '   LINE 1 //////////////
        p1HeadTab.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        p1HeadTab.Cells(1, 0).Style.FontSize = 10
        p1HeadTab.Cells(1, 0).Style.FontBold = True
        p1HeadTab.Cells(1, 1).Text = "PAYABLES INVOICE LIST"
        p1HeadTab.Cells(1, 1).Style.FontSize = 10
        p1HeadTab.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that C1 replaces when Pdoc.Generate lays out the
        ' pages, which is why both handlers call Generate before showing the document.
        p1HeadTab.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        p1HeadTab.Cells(1, 2).Style.FontSize = 10
        p1HeadTab.Cells(1, 2).Style.FontBold = True
        '   LINE 2 //////////////
        p1HeadTab.Cells(2, 0).SpanCols = 3
        p1HeadTab.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        p1HeadTab.Cells(2, 0).Text = "FROM Payables Invoice Date: " + Format(Me.C1DFromDate.Value, "MMM dd, yyyy") + " TO: " + Format(Me.C1DToDate.Value, "MMM dd, yyyy")
        p1HeadTab.Cells(2, 0).Style.FontSize = 10
        p1HeadTab.Cells(2, 0).Style.FontBold = True

        '*****END DEFINITION OF THE _PAGEHEADER ----------------------------------------------------


        '*****START DEFINITION OF THE TABLE GRID OUTLAY --------------------------------------------------
        'DEFINE THE COL HEADERS
        p2HeadTab.RowGroups(0, 1).PageHeader = True
        ' Row 0 holds the column headings. Marking row group (0,1) as a page header repeats it at
        ' the top of every page the grid breaks onto.
        p2HeadTab.Cells(0, 0).Text = "INV. DATE"
        p2HeadTab.Cells(0, 1).Text = "INVOICE"
        p2HeadTab.Cells(0, 2).Text = "DESCRIPTION"
        p2HeadTab.Cells(0, 3).Text = "AMOUNT"
        ' The GST heading comes from SysFunc.GetTaxText for the To date, so the label follows that
        ' date. CDate parses the picker's Text, which validation has already required to be
        ' non-null. The PST heading is a fixed label from SysVar.
        p2HeadTab.Cells(0, 4).Text = SysFunc.GetTaxText("GST", CDate(C1DToDate.Text).Date).ToString.Trim
        p2HeadTab.Cells(0, 5).Text = SysVar.iPstText.ToString.Trim
        p2HeadTab.Cells(0, 6).Text = "TOTAL"
        p2HeadTab.Cells(0, 7).Text = "BALANCE"
        p2HeadTab.Cells(0, 8).Text = "PAYABLE TYPE"
        'SETTING THE HEADER TEXT STYLES
        p2HeadTab.Rows(0).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, Drawing.FontStyle.Bold)
        p2HeadTab.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        p2HeadTab.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        p2HeadTab.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        'THIS INCREASES THE COLUMN WIDTH TO THE LEFT SIDE
        p2HeadTab.Cols(0).Width = 0.9
        ' There are nine columns: 0 date, 1 invoice, 2 description, 3 to 7 money and 8 payable
        ' type. Their widths add up to 10.6 units on the landscape page set above.
        p2HeadTab.Cols(1).Width = 1.1
        p2HeadTab.Cols(2).Width = 2.4
        p2HeadTab.Cols(3).Width = 1.0
        p2HeadTab.Cols(4).Width = 0.9
        p2HeadTab.Cols(5).Width = 0.9
        p2HeadTab.Cols(6).Width = 1.0
        p2HeadTab.Cols(7).Width = 1.0
        p2HeadTab.Cols(8).Width = 1.4

        ' Only the five money columns, 3 to 7, are right-aligned; the text columns keep the
        ' default alignment.
        p2HeadTab.Cols(3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        p2HeadTab.Cols(4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        p2HeadTab.Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        p2HeadTab.Cols(6).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        p2HeadTab.Cols(7).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        '*****END DEFINITION OF THE TABLE GRID OUTLAY --------------------------------------------------

        '---------------------------------------------------------------------------
        'GET THE DATA FROM REPORT
        '---------------------------------------------------------------------------
        lFirstLine = False
        lPrintTotals = True
        ' The grand totals start at zero. lCnt is borrowed as the loop index here and is set back
        ' to 1 before the grid rows are written.
        For lCnt = 1 To 5
            lGrnTot(lCnt) = 0
        Next
        LblMsg.Visible = True
        LblMsg.Text = "Processing Payable Invoice List..."
        ' Refresh repaints the label at once; the loop below runs on the UI thread, so the label
        ' would otherwise not update until the report finishes.
        LblMsg.Refresh()
        Dim lFromDate, lToDate As DateTime
        lToDate = Me.C1DToDate.Value
        lFromDate = Me.C1DFromDate.Value

        Dim lSqlStr As String
        lSqlStr = "SELECT INVDATE, VENDOR, INVOICENUM, DESCRIPT, AMOUNT, GST, PST, TOTAL, OUTSTAND, APCODE, STATUS FROM PAYABLE WHERE "
        ' The two bounds come from two different SysFunc date formatters, one for the lower bound
        ' and one for the upper, and are quoted into the string. BETWEEN includes both ends.
        lSqlStr = lSqlStr.ToString + " (INVDATE BETWEEN '" + SysFunc.RetDBFromDateFormatTime(lFromDate.Date) + "' AND '" + SysFunc.RetDBDateFormatTime(lToDate.Date) + "')"
        If lVendCode.ToString.Trim.Length > 0 Then
            ' PrepareStr supplies the vendor literal, built from the padded code.
            lSqlStr = lSqlStr.ToString + " AND VENDOR = " + SysFunc.PrepareStr(lVendCode.ToString)
        End If
        ' The control break below depends on sorting by VENDOR: each vendor's rows must be
        ' adjacent, or a vendor would get several headings and split totals. INVOICENUM sets the
        ' order within a vendor.
        lSqlStr = lSqlStr.ToString + " ORDER BY VENDOR, INVOICENUM"
        '---------------------------------------------------------------------------
        'TRY - CATCH CLAUSE TO GET THE INVOICE DATA 
        '---------------------------------------------------------------------------
        Dim lOK As Boolean = True
        Dim TmpDs As New DataSet
        ' Fill is retried until it succeeds or the user cancels. Each failure shows the message and,
        ' on Retry, loops again with the same SQL; on Cancel the list is built from no rows.
        While lOK = True
            Try
                Dim TmpDa As New VistaDB.Provider.VistaDBDataAdapter
                TmpDa.SelectCommand = New VistaDB.Provider.VistaDBCommand(lSqlStr.ToString, SysVar.TConn)
                ' A fresh DataSet on every attempt keeps anything a failed Fill left behind from
                ' reaching the report.
                TmpDs = New DataSet
                TmpDa.Fill(TmpDs, "PAYABLE")
                lOK = False
                TmpDa.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Invoice Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    ' After a failure the PAYABLE table may not exist, so an empty one is added;
                    ' the loop below then sees zero rows instead of failing on a missing table.
                    If Not TmpDs.Tables.Contains("PAYABLE") Then TmpDs.Tables.Add("PAYABLE")
                End If
            End Try
        End While
        ' lCnt starts at 1 because row 0 holds the column headings. It always points at the next
        ' free grid row and goes up by one after each row is written.
        lCnt = 1
        lVendName = ""
        Dim tI As Integer
        ' Worked example: rows for vendor A of 100 and 50, then B of 25. The grid gets heading A,
        ' two invoice rows, A totals of $150.00, heading B, one row, B totals of $25.00 from the
        ' final flush, and grand totals of $175.00.
        For tI = 0 To TmpDs.Tables("PAYABLE").Rows.Count - 1
            ' This is the control break. Both the open group's key and the row's vendor are
            ' trimmed and upper-cased, so "abc " and "ABC" fall in the same group. The trimming
            ' also keeps the padding added to lVendName further down from causing a false break.
            If lVendName.ToString.Trim.ToUpper <> TmpDs.Tables("PAYABLE").Rows(tI)("VENDOR").ToString.Trim.ToUpper Then
                ' This is skipped for the first vendor, when no group is open; otherwise it closes
                ' the previous vendor before the new heading is written.
                If lPrintTotals = False Then
                    ' The label spans columns 0 and 1, column 2 stays blank, and the sums sit
                    ' under their detail columns 3 to 7.
                    p2HeadTab.Cells(lCnt, 0).SpanCols = 2
                    p2HeadTab.Cells(lCnt, 0).Text = " VENDOR TOTALS:"
                    p2HeadTab.Cells(lCnt, 3).Text = Format(lVend(1), "$###,###,##0.00")
                    p2HeadTab.Cells(lCnt, 4).Text = Format(lVend(2), "$###,###,##0.00")
                    p2HeadTab.Cells(lCnt, 5).Text = Format(lVend(3), "$###,###,##0.00")
                    p2HeadTab.Cells(lCnt, 6).Text = Format(lVend(4), "$###,###,##0.00")
                    p2HeadTab.Cells(lCnt, 7).Text = Format(lVend(5), "$###,###,##0.00")
                    p2HeadTab.Rows(lCnt).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, Drawing.FontStyle.Bold)
                    lCnt = lCnt + 1
                    'DO THE GRAND TOTALS
                    For tJ = 1 To 5
                        ' Grand totals are built from the rounded vendor sums, not row by row, so
                        ' they match the sum of the printed vendor lines.
                        lGrnTot(tJ) = lGrnTot(tJ) + lVend(tJ)
                        lGrnTot(tJ) = Math.Round(lGrnTot(tJ), 2)
                    Next
                    'INITIALIZE THE ARRAY
                    For tJ = 1 To 5
                        ' Clears the sums so the next vendor starts from zero.
                        lVend(tJ) = 0
                    Next
                End If
                ' A group is now open, so the next vendor change will write this vendor's totals.
                lPrintTotals = False
                lVendName = TmpDs.Tables("PAYABLE").Rows(tI)("VENDOR").ToString.Trim.ToUpper
                LblMsg.Text = "Processing Vendor: " + lVendName.ToString.Trim
                LblMsg.Refresh()
                ' The vendor heading spans all nine columns.
                p2HeadTab.Cells(lCnt, 0).SpanCols = 9
                'FILL THE VENDOR NAME 
                lVendName = SysFunc.FillInSpace(lVendName.ToString, 20)
                ' Here lVendName is padded to width 20 as the key for the VENDOR name lookup. The
                ' heading reads the name, two spaces, then the code.
                lVendDesc = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", lVendName.ToString, "NAME", "").ToString.Trim + "  " + lVendName.ToString.Trim
                p2HeadTab.Cells(lCnt, 0).Text = lVendDesc.ToString
                p2HeadTab.Rows(lCnt).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, Drawing.FontStyle.Bold)
                p2HeadTab.Rows(lCnt).Style.BackColor = Color.FromArgb(225, 225, 225)
                lCnt = lCnt + 1
            End If
            '///////////////////////////////////////////////////////////////
            'WRITE DATA OUT
            '///////////////////////////////////////////////////////////////
            'INVOICE DATE
            If IsDBNull(TmpDs.Tables("PAYABLE").Rows(tI)("INVDATE")) = False Then p2HeadTab.Cells(lCnt, 0).Text = Format(TmpDs.Tables("PAYABLE").Rows(tI)("INVDATE"), "MMM dd, yyyy")
            p2HeadTab.Cells(lCnt, 1).Text = TmpDs.Tables("PAYABLE").Rows(tI)("INVOICENUM").ToString.Trim
            p2HeadTab.Cells(lCnt, 2).Text = TmpDs.Tables("PAYABLE").Rows(tI)("DESCRIPT").ToString.Trim
            ' "$###,###,##0.00" gives a dollar sign, thousands commas and two decimals: 1234.5
            ' prints as $1,234.50 and 0 as $0.00.
            p2HeadTab.Cells(lCnt, 3).Text = Format(TmpDs.Tables("PAYABLE").Rows(tI)("AMOUNT"), "$###,###,##0.00")
            p2HeadTab.Cells(lCnt, 4).Text = Format(TmpDs.Tables("PAYABLE").Rows(tI)("GST"), "$###,###,##0.00")
            p2HeadTab.Cells(lCnt, 5).Text = Format(TmpDs.Tables("PAYABLE").Rows(tI)("PST"), "$###,###,##0.00")
            p2HeadTab.Cells(lCnt, 6).Text = Format(TmpDs.Tables("PAYABLE").Rows(tI)("TOTAL"), "$###,###,##0.00")
            p2HeadTab.Cells(lCnt, 7).Text = Format(TmpDs.Tables("PAYABLE").Rows(tI)("OUTSTAND"), "$###,###,##0.00")
            p2HeadTab.Cells(lCnt, 8).Text = TmpDs.Tables("PAYABLE").Rows(tI)("APCODE").ToString.Trim
            '///////////////////////////////////////////////////////////////////////////////
            'ACCUMULATE AMOUNTS
            '///////////////////////////////////////////////////////////////////////////////
            lVend(1) += TmpDs.Tables("PAYABLE").Rows(tI)("AMOUNT")
            lVend(2) += TmpDs.Tables("PAYABLE").Rows(tI)("GST")
            lVend(3) += TmpDs.Tables("PAYABLE").Rows(tI)("PST")
            lVend(4) += TmpDs.Tables("PAYABLE").Rows(tI)("TOTAL")
            lVend(5) += TmpDs.Tables("PAYABLE").Rows(tI)("OUTSTAND")
            ' Each running sum is rounded to cents after every row so binary floating error does
            ' not build up. For example, 0.1 + 0.2 is 0.30000000000000004 as a Double and rounds
            ' back to 0.3.
            For I = 1 To 5
                lVend(I) = Math.Round(lVend(I), 2)
            Next
            p2HeadTab.Rows(lCnt).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, Drawing.FontStyle.Regular)
            lCnt = lCnt + 1
            ' Records that at least one invoice row exists, so the final flush runs.
            lFirstLine = True
        Next tI
        ' END OF READ
        If lFirstLine = True Then ' MAKE SURE WE PRINTED SOMETHING
            ' Flushes the last vendor, which the in-loop break never reaches because no later
            ' vendor change follows it. This is skipped when no rows came back, so an empty report
            ' has no vendor totals row.
            p2HeadTab.Cells(lCnt, 0).SpanCols = 2
            p2HeadTab.Cells(lCnt, 0).Text = " VENDOR TOTALS:"
            p2HeadTab.Cells(lCnt, 3).Text = Format(lVend(1), "$###,###,##0.00")
            p2HeadTab.Cells(lCnt, 4).Text = Format(lVend(2), "$###,###,##0.00")
            p2HeadTab.Cells(lCnt, 5).Text = Format(lVend(3), "$###,###,##0.00")
            p2HeadTab.Cells(lCnt, 6).Text = Format(lVend(4), "$###,###,##0.00")
            p2HeadTab.Cells(lCnt, 7).Text = Format(lVend(5), "$###,###,##0.00")
            p2HeadTab.Rows(lCnt).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, Drawing.FontStyle.Bold)
            lCnt = lCnt + 1
            'DO THE GRAND TOTALS
            For tJ = 1 To 5
                lGrnTot(tJ) += lVend(tJ)
                lGrnTot(tJ) = Math.Round(lGrnTot(tJ), 2)
            Next
        End If
        '///////////////////////////////////////////////////////////////////////////////
        'PRINT THE GRAND TOTALS
        '///////////////////////////////////////////////////////////////////////////////
        p2HeadTab.Cells(lCnt, 0).SpanCols = 9
        ' This blank spacer row spans all nine columns. It is written even when there are no rows,
        ' so an empty report still shows the headings, the spacer and grand totals of $0.00.
        p2HeadTab.Cells(lCnt, 0).Text = " "
        p2HeadTab.Rows(lCnt).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, Drawing.FontStyle.Regular)
        lCnt = lCnt + 1
        p2HeadTab.Cells(lCnt, 0).SpanCols = 2
        p2HeadTab.Cells(lCnt, 0).Text = "GRAND TOTALS:"
        p2HeadTab.Cells(lCnt, 3).Text = Format(lGrnTot(1), "$###,###,##0.00")
        p2HeadTab.Cells(lCnt, 4).Text = Format(lGrnTot(2), "$###,###,##0.00")
        p2HeadTab.Cells(lCnt, 5).Text = Format(lGrnTot(3), "$###,###,##0.00")
        p2HeadTab.Cells(lCnt, 6).Text = Format(lGrnTot(4), "$###,###,##0.00")
        p2HeadTab.Cells(lCnt, 7).Text = Format(lGrnTot(5), "$###,###,##0.00")
        p2HeadTab.Rows(lCnt).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, Drawing.FontStyle.Bold)
        '------------------------------------------------------------------------
        p2HeadTab.CellStyle.FontSize = 9
        ' Padding, a 1pt outer border and 1pt grid lines in both directions are applied to the
        ' whole grid after its rows are filled.
        p2HeadTab.CellStyle.Padding.All = "1mm"
        p2HeadTab.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Drawing.Color.Black)
        p2HeadTab.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Drawing.Color.Black)
        p2HeadTab.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Drawing.Color.Black)
        p2HeadTab.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Drawing.Color.Black)
        ' The grid is only appended here; nothing is laid out until the caller runs Pdoc.Generate.
        Pdoc.Body.Children.Add(p2HeadTab)
        TmpDs.Dispose()
        LblMsg.Visible = False
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Builds the summary report: one bold row per vendor with its name, code and five sums, a
    ''' shaded spacer and a REPORT TOTALS row, with no invoice rows. It uses the same date and
    ''' vendor filter and the same retry loop as the detail list, with fewer columns and ordering by
    ''' vendor only.
    ''' </summary>
    Private Sub PrintPayInvListSummary()
        ' lVendName holds the open group's trimmed, upper-cased code until that group is flushed.
        ' lVendCode first holds the filter and is reused in the loop as the padded lookup key; the
        ' query string is already built by then.
        Dim lVendName, lVendCode As String
        Dim lVend(5), lGrnTot(5) As Double
        Dim lCnt As Integer
        Dim lFirstLine, lPrintTotals As Boolean

        lVendCode = Me.TxtVendor.Text.ToString.Trim()
        If lVendCode.ToString.Length > 0 Then
            If lVendCode.ToString.Length < 20 Then
                lVendCode = SysFunc.FillInSpace(lVendCode.ToString, 20)
            End If
        End If

        Dim p1HeadTab As New C1.C1Preview.RenderTable(Pdoc)
        Dim p2HeadTab As New C1.C1Preview.RenderTable(Pdoc)

        ' The page is portrait, unlike the landscape detail list; each builder sets the
        ' orientation it needs on the shared Pdoc.
        Pdoc.PageLayout.PageSettings.Landscape = False
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        '*****START DEFINITION OF THE _PAGEHEADER ---------------------------------------
        Pdoc.PageLayout.PageHeader = p1HeadTab
        p1HeadTab.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        p1HeadTab.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        p1HeadTab.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        p1HeadTab.Style.Spacing.Bottom = "2mm"
        'SET THE ALIGNMENT OF COLUMNS TEXT ONE BY ONE.
        p1HeadTab.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        p1HeadTab.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        p1HeadTab.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        '   LINE 0 //////////////

        p1HeadTab.Cells(0, 0).SpanCols = 3
        p1HeadTab.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        p1HeadTab.Cells(0, 0).Text = (SysVar.iClientName.ToString.Trim)
        p1HeadTab.Cells(0, 0).Style.FontSize = 12
        p1HeadTab.Cells(0, 0).Style.FontBold = True
        p1HeadTab.Cells(0, 0).Style.FontUnderline = True
        '   LINE 1 //////////////
        p1HeadTab.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        p1HeadTab.Cells(1, 0).Style.FontSize = 10
        p1HeadTab.Cells(1, 0).Style.FontBold = True
        p1HeadTab.Cells(1, 1).Text = "PAYABLES INVOICE LIST (SUMMARY)"
        p1HeadTab.Cells(1, 1).Style.FontSize = 10
        p1HeadTab.Cells(1, 1).Style.FontBold = True
        p1HeadTab.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        p1HeadTab.Cells(1, 2).Style.FontSize = 10
        p1HeadTab.Cells(1, 2).Style.FontBold = True
        '   LINE 2 //////////////
        p1HeadTab.Cells(2, 0).SpanCols = 3
        p1HeadTab.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        p1HeadTab.Cells(2, 0).Text = "FROM Payables Invoice Date: " + Format(Me.C1DFromDate.Value, "MMM dd, yyyy") + " TO: " + Format(Me.C1DToDate.Value, "MMM dd, yyyy")
        p1HeadTab.Cells(2, 0).Style.FontSize = 10
        p1HeadTab.Cells(2, 0).Style.FontBold = True

        '*****END DEFINITION OF THE _PAGEHEADER ----------------------------------------------------


        '*****START DEFINITION OF THE TABLE GRID OUTLAY --------------------------------------------------
        'DEFINE THE COL HEADERS
        p2HeadTab.RowGroups(0, 1).PageHeader = True
        ' There are six columns: 0 for vendor name and code, 1 to 5 for the same five sums as the
        ' detail list.
        p2HeadTab.Cells(0, 0).Text = "VENDOR"
        p2HeadTab.Cells(0, 1).Text = "AMOUNT"
        p2HeadTab.Cells(0, 2).Text = SysFunc.GetTaxText("GST", CDate(C1DToDate.Text).Date).ToString.Trim
        p2HeadTab.Cells(0, 3).Text = SysVar.iPstText.ToString.Trim
        p2HeadTab.Cells(0, 4).Text = "TOTAL"
        p2HeadTab.Cells(0, 5).Text = "BALANCE"

        ''SETTING THE HEADER TEXT STYLES
        p2HeadTab.Rows(0).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, Drawing.FontStyle.Bold)
        p2HeadTab.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        p2HeadTab.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        p2HeadTab.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        'THIS INCREASES THE COLUMN WIDTH TO THE LEFT SIDE
        p2HeadTab.Cols(0).Width = 3.0
        ' The six widths add up to 8.5 units on the portrait page.
        p2HeadTab.Cols(1).Width = 1.1
        p2HeadTab.Cols(2).Width = 1.1
        p2HeadTab.Cols(3).Width = 1.1
        p2HeadTab.Cols(4).Width = 1.1
        p2HeadTab.Cols(5).Width = 1.1

        p2HeadTab.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        p2HeadTab.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        p2HeadTab.Cols(3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        p2HeadTab.Cols(4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        p2HeadTab.Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        '*****END DEFINITION OF THE TABLE GRID OUTLAY --------------------------------------------------

        '---------------------------------------------------------------------------
        'GET THE DATA FROM REPORT
        '---------------------------------------------------------------------------
        lFirstLine = False
        lPrintTotals = True
        For lCnt = 1 To 5
            lGrnTot(lCnt) = 0
        Next
        LblMsg.Visible = True
        LblMsg.Text = "Processing Payable Invoice List..."
        LblMsg.Refresh()
        Dim lFromDate, lToDate As DateTime
        lToDate = Me.C1DToDate.Value
        lFromDate = Me.C1DFromDate.Value

        Dim lSqlStr As String
        ' Only the date, vendor and the five summed fields are read; descriptions and invoice
        ' numbers are not needed here.
        lSqlStr = "SELECT INVDATE, VENDOR, AMOUNT, GST, PST, TOTAL, OUTSTAND FROM PAYABLE WHERE "
        lSqlStr = lSqlStr.ToString + " (INVDATE BETWEEN '" + SysFunc.RetDBFromDateFormatTime(lFromDate.Date) + "' AND '" + SysFunc.RetDBDateFormatTime(lToDate.Date) + "')"
        If lVendCode.ToString.Trim.Length > 0 Then
            lSqlStr = lSqlStr.ToString + " AND VENDOR = " + SysFunc.PrepareStr(lVendCode.ToString)
        End If
        ' Sorting by vendor keeps each vendor's rows adjacent, so the break writes exactly one row
        ' per vendor.
        lSqlStr = lSqlStr.ToString + " ORDER BY VENDOR"
        '---------------------------------------------------------------------------
        'TRY - CATCH CLAUSE TO GET THE INVOICE DATA 
        '---------------------------------------------------------------------------
        Dim lOK As Boolean = True
        Dim TmpDs As New DataSet
        ' Same retry rule as the detail list: the loop exits after Fill succeeds or on Cancel, and
        ' each error is shown before the next try.
        While lOK = True
            Try
                Dim TmpDa As New VistaDB.Provider.VistaDBDataAdapter
                TmpDa.SelectCommand = New VistaDB.Provider.VistaDBCommand(lSqlStr.ToString, SysVar.TConn)
                TmpDs = New DataSet
                TmpDa.Fill(TmpDs, "PAYABLE")
                lOK = False
                TmpDa.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Invoice Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                    If Not TmpDs.Tables.Contains("PAYABLE") Then TmpDs.Tables.Add("PAYABLE")
                End If
            End Try
        End While
        lCnt = 1
        lVendName = ""
        Dim tI As Integer
        For tI = 0 To TmpDs.Tables("PAYABLE").Rows.Count - 1
            ' This uses the same trimmed, case-insensitive break as the detail list, but nothing
            ' is written when a group opens; a vendor's row is written only when the group closes.
            If lVendName.ToString.Trim.ToUpper <> TmpDs.Tables("PAYABLE").Rows(tI)("VENDOR").ToString.Trim.ToUpper Then
                If lPrintTotals = False Then
                    ' The closing group's code is padded for the name lookup before lVendName is
                    ' switched to the new row's vendor below, so this step must come first. The
                    ' row shows the name, two spaces, then the code.
                    lVendCode = SysFunc.FillInSpace(lVendName.ToString, 20)
                    lVendName = ""
                    lVendName = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", lVendCode.ToString, "NAME", "").ToString.Trim + "  " + lVendCode.ToString.Trim
                    p2HeadTab.Cells(lCnt, 0).Text = lVendName.ToString.Trim
                    p2HeadTab.Cells(lCnt, 1).Text = Format(lVend(1), "$###,###,##0.00")
                    p2HeadTab.Cells(lCnt, 2).Text = Format(lVend(2), "$###,###,##0.00")
                    p2HeadTab.Cells(lCnt, 3).Text = Format(lVend(3), "$###,###,##0.00")
                    p2HeadTab.Cells(lCnt, 4).Text = Format(lVend(4), "$###,###,##0.00")
                    p2HeadTab.Cells(lCnt, 5).Text = Format(lVend(5), "$###,###,##0.00")
                    p2HeadTab.Rows(lCnt).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, Drawing.FontStyle.Bold)
                    lCnt = lCnt + 1
                    'DO THE GRAND TOTALS
                    For tJ = 1 To 5
                        lGrnTot(tJ) += lVend(tJ)
                        lGrnTot(tJ) = Math.Round(lGrnTot(tJ), 2)
                    Next
                    'INITIALIZE THE ARRAY
                    For tJ = 1 To 5
                        lVend(tJ) = 0
                    Next
                End If
                ' The new key is stored trimmed and upper-cased but not padded; padding happens
                ' only when the group is flushed.
                lVendName = TmpDs.Tables("PAYABLE").Rows(tI)("VENDOR").ToString.Trim.ToUpper
                lPrintTotals = False
            End If
            '///////////////////////////////////////////////////////////////////////////////
            'ACCUMULATE AMOUNTS
            '///////////////////////////////////////////////////////////////////////////////
            lVend(1) += TmpDs.Tables("PAYABLE").Rows(tI)("AMOUNT")
            lVend(2) += TmpDs.Tables("PAYABLE").Rows(tI)("GST")
            lVend(3) += TmpDs.Tables("PAYABLE").Rows(tI)("PST")
            lVend(4) += TmpDs.Tables("PAYABLE").Rows(tI)("TOTAL")
            lVend(5) += TmpDs.Tables("PAYABLE").Rows(tI)("OUTSTAND")
            ' As in the detail list, the sums are rounded to cents after every row.
            For I = 1 To 5
                lVend(I) = Math.Round(lVend(I), 2)
            Next
            lFirstLine = True
        Next tI
        ' END OF READ
        If lFirstLine = True Then ' MAKE SURE WE PRINTED SOMETHING
            ' Writes the last vendor's row, which no later break reaches. With rows for A of 100
            ' and 50 and B of 25, row A ($150.00) is written when B arrives, row B ($25.00) here,
            ' and the report totals come to $175.00.
            lVendCode = SysFunc.FillInSpace(lVendName.ToString, 20)
            lVendName = ""
            lVendName = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", lVendCode.ToString, "NAME", "").ToString.Trim + "  " + lVendCode.ToString.Trim
            p2HeadTab.Cells(lCnt, 0).Text = lVendName.ToString.Trim
            p2HeadTab.Cells(lCnt, 1).Text = Format(lVend(1), "$###,###,##0.00")
            p2HeadTab.Cells(lCnt, 2).Text = Format(lVend(2), "$###,###,##0.00")
            p2HeadTab.Cells(lCnt, 3).Text = Format(lVend(3), "$###,###,##0.00")
            p2HeadTab.Cells(lCnt, 4).Text = Format(lVend(4), "$###,###,##0.00")
            p2HeadTab.Cells(lCnt, 5).Text = Format(lVend(5), "$###,###,##0.00")
            p2HeadTab.Rows(lCnt).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, Drawing.FontStyle.Bold)
            lCnt = lCnt + 1
            'DO THE GRAND TOTALS
            For tJ = 1 To 5
                lGrnTot(tJ) += lVend(tJ)
                lGrnTot(tJ) = Math.Round(lGrnTot(tJ), 2)
            Next
        End If
        '///////////////////////////////////////////////////////////////////////////////
        'PRINT THE GRAND TOTALS
        '///////////////////////////////////////////////////////////////////////////////
        p2HeadTab.Cells(lCnt, 0).SpanCols = 6
        ' This spacer spans all six columns and is shaded like the heading row. The REPORT TOTALS
        ' label below is not spanned, unlike the grand-totals label in the detail list.
        p2HeadTab.Cells(lCnt, 0).Text = " "
        p2HeadTab.Rows(lCnt).Style.BackColor = Color.FromArgb(225, 225, 225)
        lCnt = lCnt + 1
        p2HeadTab.Cells(lCnt, 0).Text = "REPORT TOTALS:"
        p2HeadTab.Cells(lCnt, 1).Text = Format(lGrnTot(1), "$###,###,##0.00")
        p2HeadTab.Cells(lCnt, 2).Text = Format(lGrnTot(2), "$###,###,##0.00")
        p2HeadTab.Cells(lCnt, 3).Text = Format(lGrnTot(3), "$###,###,##0.00")
        p2HeadTab.Cells(lCnt, 4).Text = Format(lGrnTot(4), "$###,###,##0.00")
        p2HeadTab.Cells(lCnt, 5).Text = Format(lGrnTot(5), "$###,###,##0.00")
        p2HeadTab.Rows(lCnt).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, Drawing.FontStyle.Bold)
        '------------------------------------------------------------------------
        p2HeadTab.CellStyle.FontSize = 9
        p2HeadTab.CellStyle.Padding.All = "1mm"
        p2HeadTab.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Drawing.Color.Black)
        p2HeadTab.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Drawing.Color.Black)
        p2HeadTab.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Drawing.Color.Black)
        p2HeadTab.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Drawing.Color.Black)
        ' The grid is only appended here; the caller's Generate lays it out.
        Pdoc.Body.Children.Add(p2HeadTab)
        TmpDs.Dispose()
        LblMsg.Visible = False
        GC.Collect()
    End Sub

End Class
