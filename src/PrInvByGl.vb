' Builds an invoice list report grouped by G/L code and sends it to a preview or print window. On
' load, LoadGLCode fills the G/L combo and default criteria are set. The Preview and Print buttons
' call ValidateRepDataInput, disable the controls with BtnSet, and call PrintInvoiceList. That
' method fills the shared Pdoc document with a page header table and a body table of invoices with
' per-code break totals. The caller then runs Pdoc.Generate, hands Pdoc to PreviewNew and clears
' it, so each run starts from an empty document. Pdoc is disposed when the form closes. Option
' Compare Text makes string comparisons with = and <> case-insensitive, which the G/L break test
' relies on.
Option Compare Text
Option Explicit On
Imports System
Imports VB = Microsoft.VisualBasic
Imports C1.C1Preview

Public Class PrInvByGl

    ''' <summary>
    ''' Fills C1CGLCode with a title row, then one blank entry, then one "code;description" entry
    ''' per GCODE row in GLCODE order. The blank entry sits at index 0, which the Load handler
    ''' selects so that no code, meaning all codes, is the default.
    ''' </summary>
    Private Sub LoadGLCode()
        '///
        '/// Load the G/L Codes into the GL Code Combo Box
        '///

        Dim LaGCode As Boolean = True
        Dim MyGCodeDS As DataSet = New DataSet        '/// DataSet
        Dim MyGCodeDA As VistaDB.Provider.VistaDBDataAdapter
        Dim Index As Integer

        C1CGLCode.AddItemTitles("GL CODE;DESCRIPTION")
        ' This all-spaces entry trims to an empty string in PrintInvoiceList, so choosing it drops
        ' the G/L filter and turns on the grand totals.
        C1CGLCode.AddItem(Space(10) & ";" & Space(40))

        ' This loop repeats until the fill succeeds or the user cancels. After each failure the
        ' error is shown and, on Retry, the query runs again.
        Do While LaGCode = True
            ' A new adapter is made on every pass because the Finally block disposes the previous
            ' one.
            MyGCodeDA = New VistaDB.Provider.VistaDBDataAdapter
            Try
                '/// Open and Fill DataSet with G/L codes
                MyGCodeDA.SelectCommand = New VistaDB.Provider.VistaDBCommand("SELECT * FROM GCODE ORDER BY GLCODE", SysVar.TConn)
                MyGCodeDA.Fill(MyGCodeDS, "GCODE")
                LaGCode = False
            Catch myerror As Exception
                ' Retry leaves LaGCode True, so the query runs again. Cancel ends the loop with
                ' whatever the DataSet holds.
                If MsgBox(myerror.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "G/L Code Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    LaGCode = False
                    ' Adding an empty GCODE table lets the row loop below run zero times instead
                    ' of failing on a missing table, leaving only the blank entry.
                    If Not MyGCodeDS.Tables.Contains("GCODE") Then MyGCodeDS.Tables.Add("GCODE")
                End If
            Finally
                ' This runs after success and failure alike, so each attempt releases its command
                ' and adapter before the next try.
                MyGCodeDA.SelectCommand.Dispose() : MyGCodeDA.Dispose()
            End Try
        Loop

        '/// ComboBox Array
        For Index = 0 To MyGCodeDS.Tables("GCODE").Rows.Count - 1
            C1CGLCode.AddItem(MyGCodeDS.Tables("GCODE").Rows(Index).Item("GLCODE").ToString() + ";" + MyGCodeDS.Tables("GCODE").Rows(Index).Item("DESCRIPT").ToString())
        Next Index

        MyGCodeDS.Dispose()

    End Sub

    ''' <summary>
    ''' Disposes the report document shared by both buttons when the form closes.
    ''' </summary>
    Private Sub PrInvByGl_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter moves focus like Tab. SuppressKeyPress keeps the Enter key from reaching the focused
    ''' control as well.
    ''' </summary>
    Private Sub PrInvByGl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")        '// Move to next Control
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' LoadGLCode must run before SelectedIndex is set to 0, because index 0 is the blank entry
    ''' that LoadGLCode adds.
    ''' </summary>
    Private Sub PrInvByGl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '///
        '/// Initialize
        '///

        '/// Form Tooltips
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Invoice List by GL Code")
        ToolTip.SetToolTip(BtnPrint, "Print Invoice List by GL Code directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Invoice List by GL Code")

        ToolTip.SetToolTip(ChkBadDebt, "Check - to include invoices marked as bad debt")
        ToolTip.SetToolTip(C1DFromDate, "Enter From Invoice Date to Select Invoices from")
        ToolTip.SetToolTip(C1DToDate, "Enter TO Invoice Date to Select Invoices to")
        ToolTip.SetToolTip(C1CGLCode, "Select GL Code or leave Blank for all")
        ToolTip.SetToolTip(TxtUnitNo, "Enter Customer Unit Number to print for.")

        '/// initialize G/L Codes
        LoadGLCode()

        '/// report criteria setup
        TxtUnitNo.Clear()
        TxtUnitNo.CharacterCasing = CharacterCasing.Upper
        ' The unit number box starts disabled. BtnSet(True), run at the end of a preview or print,
        ' is what enables it.
        TxtUnitNo.Enabled = False
        ChkBadDebt.Checked = False
        ' The default range is the last 30 days, ending today. For example, a today of Mar 31
        ' gives a From date of Mar 1.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date

        ' Selects the blank entry, so a report run without changes covers every G/L code.
        C1CGLCode.SelectedIndex = 0

        Cursor.Current = Cursors.Default
        
    End Sub

    ''' <summary>
    ''' Checks the To date, then the From date, then the range, and stops at the first failure so
    ''' only one message shows. The dates are compared with .Date, so the time of day is ignored.
    ''' Equal dates pass because only From &gt; To is rejected: Mar 5 to Mar 5 passes, Mar 5 to Mar
    ''' 1 fails.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        '///
        '/// Return True or False is data is good for printing report
        '///

        Dim FunReturn As Boolean = True        '/// Assume returning True

        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Date!", vbOKOnly, "TO Invoice Date Validation")
            FunReturn = False
        End If

        If FunReturn = True Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Invoice Date!", vbOKOnly, "From Invoice Date Validation")
                FunReturn = False
            End If
        End If

        If FunReturn = True Then
            If CDate(C1DFromDate.Value).Date > CDate(C1DToDate.Value).Date Then
                MsgBox("Error in Invoice Date Range!", vbOKOnly, "Invoice Date Range Validation")
                FunReturn = False
            End If
        End If

        Return FunReturn

    End Function

    ''' <summary>
    ''' Locks or unlocks the criteria and buttons while a report is built, so a second run can't
    ''' start mid-build. ChkBadDebt is not part of this set.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        '///
        '/// Enable controls
        '///
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet

        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        C1CGLCode.Enabled = lSet
        TxtUnitNo.Enabled = lSet

    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it was opened with ShowDialog.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        '/// Exit and close form

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' The order matters: validate, lock the controls, build the content, Generate the pages, show
    ''' the preview modally, then Clear the document and unlock.
    ''' </summary>
    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        '///
        '/// Preview the Print Invoice List by GL Code Report
        '///

        If ValidateRepDataInput() = True Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)

            '/// Generate Report
            PrintInvoiceList()
            ' Generate lays out the pages from the content PrintInvoiceList just added. This is
            ' when the page tags in the header get their values.
            pdoc.Generate()

            '/// Preview Report
            Dim Pview As New PreviewNew(pdoc, "Print Invoice List by GL Code", False)
            Pview.ShowDialog(Me)
            Pview.Dispose()
            ' Clearing empties Pdoc, so the next PrintInvoiceList call builds on a blank body
            ' instead of adding a second table after this one.
            pdoc.Clear()
            GC.Collect()

            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Follows the same steps as the preview, but passes True to PreviewNew and opens it with Show.
    ''' Control therefore returns at once and the window is disposed and the document cleared
    ''' straight after.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        '///
        '/// Print the Print Invoice List by GL Code Report
        '///

        If ValidateRepDataInput() = True Then
            BtnSet(False)
            Cursor.Current = Cursors.WaitCursor

            '/// Generate Report
            PrintInvoiceList()
            Pdoc.Generate()

            '/// Print Report
            Dim Pview As New PreviewNew(pdoc, "Print Invoice List by GL Code", True)
            Pview.Show(Me)
            Pview.Dispose()
            pdoc.Clear()
            GC.Collect()

            ' Returns focus to this form once the print window has been handed the document.
            Me.Focus()
            Cursor.Current = Cursors.Default
            BtnSet(True)
        End If

    End Sub

    ''' <summary>
    ''' Adds page setup, a repeating header table and one body table to Pdoc; it does not generate
    ''' the document. Rows arrive sorted by GLCODE, then INVOICE. Each new code gets a shaded
    ''' heading row, then one detail row per invoice, then a totals row. A grand total row is added
    ''' when no code was chosen.
    ''' </summary>
    Private Sub PrintInvoiceList()
        '///
        '/// Print the Print Invoice List by GL Code Report
        '///

        Dim Cnt As Integer
        Dim Row As Integer
        Dim Flag As Boolean = True
        Dim PrintTotal As Boolean = False

        Dim InvFDate As Date
        Dim InvTDate As Date
        Dim rsDate As Date

        Dim BreakCode As String = ""
        Dim GLCode As String = ""
        Dim UnitNo As String = ""
        Dim CodeDesc As String = ""

        ' Indexes 1 to 6 hold parts, labour, sub-total, GST, PST and total, matching body columns
        ' 4 to 9. Index 0 is never used.
        Dim BrTotals(6) As Double
        Dim GrandTotals(6) As Double

        Dim Sql As String
        Dim Fields As String

        ' A non-empty code shorter than 10 characters goes through SysFunc.FillInSpace with width
        ' 10 before it is put in the query. A blank selection stays empty.
        GLCode = C1CGLCode.Text.ToString().Trim()        '/// Selected GL Code
        If GLCode.ToString().Length > 0 Then
            If GLCode.ToString().Length < 10 Then
                GLCode = SysFunc.FillInSpace(GLCode.ToString(), 10)
            End If
        End If

        ' The unit number filters the invoice query and appears in the group heading text.
        UnitNo = TxtUnitNo.Text.ToString().Trim()        '/// Selected Unit Number
        ' Unit numbers get the same treatment with a width of 15.
        If UnitNo.ToString().Length > 0 Then
            If UnitNo.ToString().Length < 15 Then
                UnitNo = SysFunc.FillInSpace(UnitNo.ToString(), 15)
            End If
        End If

        '/// Render Table Class Setup
        Dim mytblHead As New RenderTable(Pdoc)
        Dim mytblBody As New RenderTable(Pdoc)

        '/// Document Page and Style Setup
        pdoc.PageLayout.PageSettings.Landscape = True
        pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        pdoc.Style.FontName = "Times New Roman"
        pdoc.PageLayout.PageHeader = mytblHead

        mytblHead.Cols(0).SizingMode = TableSizingModeEnum.Auto
        mytblHead.Cols(1).SizingMode = TableSizingModeEnum.Auto
        mytblHead.Cols(2).SizingMode = TableSizingModeEnum.Auto
        mytblHead.Style.Spacing.Bottom = "2mm"
        mytblHead.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        mytblHead.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        mytblHead.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        '/// Document Header Setup
        mytblHead.Cells(0, 0).SpanCols = 3
        mytblHead.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        mytblHead.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        mytblHead.Cells(0, 0).Style.FontSize = 12
        mytblHead.Cells(0, 0).Style.FontBold = True
        mytblHead.Cells(0, 0).Style.FontUnderline = True
        mytblHead.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        mytblHead.Cells(1, 0).Style.FontSize = 10
        mytblHead.Cells(1, 0).Style.FontBold = True
        mytblHead.Cells(1, 1).Text = "INVOICE LIST BY GL CODE"
        mytblHead.Cells(1, 1).Style.FontSize = 10
        mytblHead.Cells(1, 1).Style.FontBold = True
        ' The bracketed tags are filled in by the document when it is generated, giving the page
        ' number and page count.
        mytblHead.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        mytblHead.Cells(1, 2).Style.FontSize = 10
        mytblHead.Cells(1, 2).Style.FontBold = True
        mytblHead.Cells(2, 0).SpanCols = 3
        mytblHead.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        mytblHead.Cells(2, 0).Text = "From Invoice Date: " + Format(C1DFromDate.Value, "MMM dd, yyyy") + " TO: " + Format(C1DToDate.Value, "MMM dd, yyyy")
        mytblHead.Cells(2, 0).Style.FontSize = 10
        mytblHead.Cells(2, 0).Style.FontBold = True

        ' Marks row 0, the column headings, as a header row group so the headings repeat at the
        ' top of each page the body table spans.
        mytblBody.RowGroups(0, 1).PageHeader = True

        '/// Document Body Column Headings
        mytblBody.Cells(0, 0).Text = "INV. DATE"
        mytblBody.Cells(0, 1).Text = "INVOICE"
        mytblBody.Cells(0, 2).Text = "UNIT #"
        mytblBody.Cells(0, 3).Text = "CUSTOMER"
        mytblBody.Cells(0, 4).Text = "PARTS"
        mytblBody.Cells(0, 5).Text = IIf(SysFunc.RetIsItUS(), "LABOR", "LABOUR")
        mytblBody.Cells(0, 6).Text = "SUB-TOTAL"
        ' The tax heading text comes from SysFunc.GetTaxText for GST, based on the To date typed
        ' in the control.
        mytblBody.Cells(0, 7).Text = SysFunc.GetTaxText("GST", CDate(C1DToDate.Text).Date).ToString().Trim()
        mytblBody.Cells(0, 8).Text = SysVar.iPstText.ToString().Trim()
        mytblBody.Cells(0, 9).Text = "TOTAL"
        mytblBody.Cols(0).Width = 0.90
        mytblBody.Cols(1).Width = 0.80
        mytblBody.Cols(2).Width = 1.0
        mytblBody.Cols(3).Width = 1.8
        mytblBody.Cols(4).Width = 1.0
        mytblBody.Cols(5).Width = 1.0
        mytblBody.Cols(6).Width = 1.0
        mytblBody.Cols(7).Width = 0.9
        mytblBody.Cols(8).Width = 1.0
        mytblBody.Cols(9).Width = 1.1
        mytblBody.Rows(0).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        mytblBody.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        mytblBody.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        mytblBody.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        mytblBody.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        mytblBody.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        mytblBody.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        mytblBody.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right
        mytblBody.Cols(8).Style.TextAlignHorz = AlignHorzEnum.Right
        mytblBody.Cols(9).Style.TextAlignHorz = AlignHorzEnum.Right
        ' Detail output starts at row 1 because row 0 holds the column headings.
        Row = 1

        Flag = True
        PrintTotal = False

        InvFDate = C1DFromDate.Value
        InvTDate = C1DToDate.Value

        '/// Clear Totals
        For i As Integer = 1 To 6
            GrandTotals(i) = 0
        Next i

        lblMsg.Visible = True
        lblMsg.Text = "Processing Invoice List..."
        lblMsg.Refresh()


        '/// Open and Fill DataSet with Invoices
        Dim MyInvDS As DataSet = New DataSet()
        Dim MyInvDA As VistaDB.Provider.VistaDBDataAdapter

        Fields = "CUST_ID, INVOICE, INVDATE, UNITNO, " & _
                "GLCODE, PARTS, LABOUR, " & _
                "SUBTOT, GST, PST, " & _
                "SUPPLIES, TOTAL, OUTSTAND, " & _
                "VOID, BADDEBT"

        ' The date bounds are formatted by two different SysFunc helpers, one for the From date
        ' and one for the To date. Both are built from the date part only.
        Sql = "SELECT " + Fields.ToString() + " FROM INVOICE WHERE"
        Sql = Sql.ToString() + " (INVDATE >= '" + SysFunc.RetDBFromDateFormatTime(InvFDate.Date) + "'"
        Sql = Sql.ToString() + " AND INVDATE <= '" + SysFunc.RetDBDateFormatTime(InvTDate.Date) + "')"

        If GLCode.ToString().Trim().Length > 0 Then
            ' The G/L code goes into the SQL text through SysFunc.PrepareStr. The unit number
            ' instead uses the @UNITNO parameter added just before the fill.
            Sql = Sql.ToString() + " AND GLCODE = " + SysFunc.PrepareStr(GLCode.ToString())
        End If
        If UnitNo.ToString().Length > 0 Then
            Sql = Sql.ToString() + " AND UNITNO = @UNITNO"
        End If

        ' Void invoices are always left out. Bad-debt invoices are left out unless ChkBadDebt is
        ' checked.
        Sql = Sql.ToString() + " AND VOID = False"
        If ChkBadDebt.Checked = False Then
            Sql = Sql.ToString() + " AND BADDEBT = False"
        End If
        ' The break logic below depends on this order: every invoice of one G/L code must come in
        ' one unbroken run.
        Sql = Sql.ToString() + " ORDER BY GLCODE, INVOICE"

        Try
            MyInvDA = New VistaDB.Provider.VistaDBDataAdapter With {
                .SelectCommand = New VistaDB.Provider.VistaDBCommand(Sql.ToString(), SysVar.TConn)
                }
            ' The parameter is added only when the query text holds the @UNITNO placeholder,
            ' following the same length test.
            If UnitNo.ToString().Length > 0 Then MyInvDA.SelectCommand.Parameters.AddWithValue("@UNITNO", UnitNo.ToString())
            MyInvDA.Fill(MyInvDS, "INVOICE")
            MyInvDA.Dispose()
        Catch myerror As Exception
            MsgBox(myerror.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            ' After an error, an empty INVOICE table makes the loop run zero times. With no code
            ' chosen, the report then shows only the heading row and zero grand totals.
            If Not MyInvDS.Tables.Contains("INVOICE") Then MyInvDS.Tables.Add("INVOICE")
        End Try


        ' With GLCODE values A, A, B: row 0 adds the A heading and a detail row, and row 1 adds a
        ' detail row. Row 2 sees a new code, so it writes the A totals, adds them to the grand
        ' totals, resets them, then adds the B heading and a detail row. The B totals are written
        ' after the loop.
        BreakCode = ""
        For Cnt = 0 To MyInvDS.Tables("INVOICE").Rows.Count - 1

            ' Flag is True only for the first row, so no totals row is written before the first
            ' heading.
            If BreakCode.ToString().Trim().ToUpper() <> MyInvDS.Tables("INVOICE").Rows(Cnt).Item("GLCODE").ToString().Trim() Then
                If Flag = True Then
                    BreakCode = MyInvDS.Tables("INVOICE").Rows(Cnt).Item("GLCODE").ToString().Trim()
                End If
                '/// Print Breaktotals
                If Flag = False Then
                    mytblBody.Cells(Row, 0).SpanCols = 3
                    mytblBody.Rows(Row).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
                    mytblBody.Cells(Row, 0).Text = BreakCode.ToString().Trim() & " TOTALS:"
                    mytblBody.Cells(Row, 4).Text = Format(BrTotals(1), "$###,###,##0.00")
                    mytblBody.Cells(Row, 5).Text = Format(BrTotals(2), "$###,###,##0.00")
                    mytblBody.Cells(Row, 6).Text = Format(BrTotals(3), "$###,###,##0.00")
                    mytblBody.Cells(Row, 7).Text = Format(BrTotals(4), "$###,###,##0.00")
                    mytblBody.Cells(Row, 8).Text = Format(BrTotals(5), "$###,###,##0.00")
                    mytblBody.Cells(Row, 9).Text = Format(BrTotals(6), "$###,###,##0.00")
                    Row = Row + 1

                    For i As Integer = 1 To 6
                        GrandTotals(i) += BrTotals(i)
                        GrandTotals(i) = Math.Round(GrandTotals(i), 2)
                    Next i

                    '/// Clear Breaktotals
                    For i As Integer = 1 To 6
                        BrTotals(i) = 0
                    Next i
                End If

                BreakCode = MyInvDS.Tables("INVOICE").Rows(Cnt).Item("GLCODE").ToString().Trim()

                mytblBody.Cells(Row, 0).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                mytblBody.Rows(Row).Style.BackColor = Color.FromArgb(225, 225, 225)
                mytblBody.Cells(Row, 0).SpanCols = 10
                BreakCode = BreakCode.ToString().Trim()
                ' The code is padded to 10 characters for the GCODE description lookup. Labels
                ' trim it again, so the padding never shows.
                BreakCode = SysFunc.FillInSpace(BreakCode.ToString(), 10)
                ' The heading reads as the description, two spaces, then the code, with the unit
                ' number appended when one was entered.
                CodeDesc = DBFOpen.ReturnNameOrDecription("GCODE", "GLCODE", BreakCode.ToString(), "DESCRIPT", "").ToString().Trim() + "  " + BreakCode.ToString().Trim()
                If UnitNo.ToString().Length > 0 Then
                    CodeDesc = CodeDesc.ToString() + "   UNIT #: " + UnitNo.ToString().Trim()
                End If
                mytblBody.Cells(Row, 0).Text = CodeDesc.ToString()
                Row = Row + 1

            End If

            Flag = False
            ' A null invoice date leaves the date cell empty.
            If IsDBNull(MyInvDS.Tables("INVOICE").Rows(Cnt).Item("INVDATE")) = False Then
                mytblBody.Cells(Row, 0).Text = Format(MyInvDS.Tables("INVOICE").Rows(Cnt).Item("INVDATE"), "MMM dd, yyyy")
            End If
            mytblBody.Cells(Row, 1).Text = MyInvDS.Tables("INVOICE").Rows(Cnt).Item("INVOICE").ToString().Trim()
            mytblBody.Cells(Row, 2).Text = MyInvDS.Tables("INVOICE").Rows(Cnt).Item("UNITNO").ToString().Trim()
            mytblBody.Cells(Row, 3).Text = MyInvDS.Tables("INVOICE").Rows(Cnt).Item("CUST_ID").ToString().Trim()
            mytblBody.Cells(Row, 4).Text = Format(MyInvDS.Tables("INVOICE").Rows(Cnt).Item("PARTS"), "$###,###,##0.00")
            mytblBody.Cells(Row, 5).Text = Format(MyInvDS.Tables("INVOICE").Rows(Cnt).Item("LABOUR"), "$###,###,##0.00")
            mytblBody.Cells(Row, 6).Text = Format(MyInvDS.Tables("INVOICE").Rows(Cnt).Item("SUBTOT"), "$###,###,##0.00")
            mytblBody.Cells(Row, 7).Text = Format(MyInvDS.Tables("INVOICE").Rows(Cnt).Item("GST"), "$###,###,##0.00")
            mytblBody.Cells(Row, 8).Text = Format(MyInvDS.Tables("INVOICE").Rows(Cnt).Item("PST"), "$###,###,##0.00")
            mytblBody.Cells(Row, 9).Text = Format(MyInvDS.Tables("INVOICE").Rows(Cnt).Item("TOTAL"), "$###,###,##0.00")
            BrTotals(1) += MyInvDS.Tables("INVOICE").Rows(Cnt).Item("PARTS")
            BrTotals(2) += MyInvDS.Tables("INVOICE").Rows(Cnt).Item("LABOUR")
            BrTotals(3) += MyInvDS.Tables("INVOICE").Rows(Cnt).Item("SUBTOT")
            BrTotals(4) += MyInvDS.Tables("INVOICE").Rows(Cnt).Item("GST")
            BrTotals(5) += MyInvDS.Tables("INVOICE").Rows(Cnt).Item("PST")
            BrTotals(6) += MyInvDS.Tables("INVOICE").Rows(Cnt).Item("TOTAL")

            ' Rounding after each invoice keeps the sums to whole cents. For example, 0.10 + 0.20
            ' is stored as 0.30000000000000004 and becomes 0.30.
            For i As Integer = 1 To 6
                BrTotals(i) = Math.Round(BrTotals(i), 2)
            Next i

            mytblBody.Rows(Row).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Regular)
            Row = Row + 1

            ' PrintTotal turns True once any invoice is written, which allows the last group's
            ' totals after the loop.
            PrintTotal = True
        Next Cnt

        ' Writes the last group's totals, which the loop never reaches. It then adds a shaded
        ' blank row as a separator.
        If PrintTotal = True Then
            mytblBody.Cells(Row, 0).SpanCols = 3
            mytblBody.Rows(Row).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
            mytblBody.Cells(Row, 0).Text = BreakCode.ToString().Trim() & " TOTALS:"
            mytblBody.Cells(Row, 4).Text = Format(BrTotals(1), "$###,###,##0.00")
            mytblBody.Cells(Row, 5).Text = Format(BrTotals(2), "$###,###,##0.00")
            mytblBody.Cells(Row, 6).Text = Format(BrTotals(3), "$###,###,##0.00")
            mytblBody.Cells(Row, 7).Text = Format(BrTotals(4), "$###,###,##0.00")
            mytblBody.Cells(Row, 8).Text = Format(BrTotals(5), "$###,###,##0.00")
            mytblBody.Cells(Row, 9).Text = Format(BrTotals(6), "$###,###,##0.00")
            Row = Row + 1

            '/// Add to Grand Totals
            For i As Integer = 1 To 6
                GrandTotals(i) += BrTotals(i)
                GrandTotals(i) = Math.Round(GrandTotals(i), 2)
            Next i

            mytblBody.Cells(Row, 0).SpanCols = 10
            mytblBody.Rows(Row).Style.BackColor = Color.FromArgb(225, 225, 225)
            mytblBody.Cells(Row, 0).Text = ""
            Row = Row + 1
        End If


        ' Grand totals appear only when no code was chosen. With one code they would equal that
        ' code's single totals row.
        If GLCode.ToString().Trim().Length = 0 Then
            mytblBody.Cells(Row, 0).SpanCols = 10
            mytblBody.Cells(Row, 0).Text = ""
            Row = Row + 1

            mytblBody.Rows(Row).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
            mytblBody.Cells(Row, 0).SpanCols = 3
            mytblBody.Cells(Row, 0).Text = " GRAND TOTALS:"
            mytblBody.Cells(Row, 4).Text = Format(GrandTotals(1), "$###,###,##0.00")
            mytblBody.Cells(Row, 5).Text = Format(GrandTotals(2), "$###,###,##0.00")
            mytblBody.Cells(Row, 6).Text = Format(GrandTotals(3), "$###,###,##0.00")
            mytblBody.Cells(Row, 7).Text = Format(GrandTotals(4), "$###,###,##0.00")
            mytblBody.Cells(Row, 8).Text = Format(GrandTotals(5), "$###,###,##0.00")
            mytblBody.Cells(Row, 9).Text = Format(GrandTotals(6), "$###,###,##0.00")
        End If

        ' These styles apply to the whole body table, including the rows written above.
        mytblBody.CellStyle.FontSize = 9
        mytblBody.CellStyle.Padding.All = "1mm"
        mytblBody.Style.Borders.All = New LineDef("1pt", Drawing.Color.Black)
        mytblBody.Style.GridLines.All = New LineDef("1pt", Drawing.Color.Black)
        mytblBody.Style.GridLines.Horz = New LineDef("1pt", Drawing.Color.Black)
        mytblBody.Style.GridLines.Vert = New LineDef("1pt", Drawing.Color.Black)
        ' The table joins Pdoc's body here, and the caller must Generate the document to lay it
        ' out.
        Pdoc.Body.Children.Add(mytblBody)

        MyInvDS.Dispose()
        lblMsg.Visible = False

        GC.Collect()
       
    End Sub

End Class
