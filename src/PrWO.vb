' Builds a printable work order request for one order number with the C1Preview document Pdoc,
' then previews or prints it. The caller passes the order number and a close-after-print flag.
' Load positions the shared SysVar.TWOrderTable on that order, fills the signature box and takes
' the line count, format and grid defaults from SYSVALUE. Each Preview or Print click runs
' PrWOHead, which re-finds the order row, sets the page header, footer and body, then generates,
' shows and clears the document. The header, footer, customer and vehicle blocks all read the
' table's current row, so the Find must come first. On closing, the signature text is written back
' to that row. Option Compare Text makes every string "=" here case-insensitive, including the
' format and license-code tests.
Option Compare Text
Imports C1.C1Preview
Public Class PrWO

    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Order being printed. It builds the "ORDERNUM:" find key and the WORDDET query, and it is
    ''' printed in the header and body titles. FormClosing resets it to 0.
    ''' </summary>
    Dim nOrderNum As Int64
    ''' <summary>
    ''' When True, a Print click closes the form once printing is done, by calling BtnExit_Click.
    ''' </summary>
    Dim lPrint As Boolean
    ''' <summary>
    ''' Chooses between full grid lines (True) and vertical-only lines (False) in the body tables.
    ''' Load sets it True, and the WOHORIZONTAL column in SYSVALUE may then override it.
    ''' </summary>
    Dim lHoriZontal As Boolean

    ''' <summary>
    ''' Designer constructor. Used alone, it leaves nOrderNum at 0, so every lookup searches for
    ''' order 0.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Chains to Me.New first so InitializeComponent creates the controls before the fields are
    ''' set.
    ''' </summary>
    Friend Sub New(ByVal nWO As Int64, ByVal lP As Boolean)
        Me.New()
        nOrderNum = nWO
        lPrint = lP
    End Sub
 
    ''' <summary>
    ''' Prepares Pdoc for one generation pass. It sets the margins and the default font,
    ''' re-positions the order row, and fills the page header, page footer and body in that order.
    ''' Callers must follow it with Pdoc.Generate and later Pdoc.Clear, so the next click does not
    ''' add a second set of body tables.
    ''' </summary>
    Private Sub PrWOHead()

        Pdoc.AllowNonReflowableDocs = True
        ' Each margin is a string with a unit, here 0.3 inch on every side.
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.Style.TextColor = Color.Blue

        ' The return value is ignored. The row left current here is the one that MakeHeader,
        ' MakeFooter, FillCustInfo and FillVehicleInfo read through GetStrData and Get.
        SysVar.TWOrderTable.Find("ORDERNUM:" & nOrderNum, "WORDER_ORDERNUM", False, False)

        ' FORMAT 1 and FORMAT 2 put the logo at the left of the header. Any other text, including
        ' FORMAT 3, FORMAT 4 or an empty combo, gives the centred-logo header. Under Option
        ' Compare Text, "format 1" also matches.
        If CmbFormat.Text.ToString.Trim = "FORMAT 1" Or CmbFormat.Text.ToString.Trim = "FORMAT 2" Then
            MakeHeader()
        Else
            MakeHeaderMiddle()
        End If

        ' The header and footer go to PageLayout and the body goes to Body.Children, so the three
        ' builders do not depend on one another's output.
        MakeFooter()
        MakeBody()

    End Sub


    ''' <summary>
    ''' Stores the trimmed signature-of text in the order's SigOf field. This happens only when the
    ''' order row is found and the record lock succeeds; otherwise nothing is written. Post commits
    ''' the change, and the row is unlocked by its RowId.
    ''' </summary>
    Private Sub SaveSigOf()

        If SysVar.TWOrderTable.Find("ORDERNUM:" & nOrderNum, "WORDER_ORDERNUM", False, False) = True Then
            If DBFOpen.LockRecord(SysVar.TWOrderTable, "Work Order Table") = True Then
                SysVar.TWOrderTable.PutString("SigOf", TxtSigOf.Text.ToString.Trim)
                SysVar.TWOrderTable.Post()
                SysVar.TWOrderTable.Unlock(SysVar.TWOrderTable.CurrentRow.RowId)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Takes the form defaults from SYSVALUE: the minimum line count for C1NLines, the initial
    ''' CmbFormat choice and lHoriZontal. It loops over every returned row, so if the table holds
    ''' several rows the last one wins.
    ''' </summary>
    Private Sub LoadSysvalueWoDef()

        Dim lRetry As Boolean
        Dim dTemp As New DataSet
        Dim sSql1 As String
        Dim i As Int32


        ' The query is retried until it succeeds or the user cancels, and each failure shows the
        ' message before the next attempt.
        lRetry = True
        sSql1 = "SELECT WOLINES, WOFORMAT, WOHORIZONTAL FROM SYSVALUE"
        While lRetry = True
            Try
                ' A new adapter is built on each attempt over the shared connection SysVar.TConn.
                ' The Fill result lands in the "SYSVALUE" table of dTemp.
                Dim da As New VistaDB.Provider.VistaDBDataAdapter
                da.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSql1.ToString, SysVar.TConn)
                da.Fill(dTemp, "SYSVALUE")
                lRetry = False
                da.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lRetry = False
                    ' On Cancel, an empty SYSVALUE table is added so the row loop below runs zero
                    ' times. The controls then keep their designer values instead of the Rows
                    ' lookup throwing.
                    If Not dTemp.Tables.Contains("SYSVALUE") Then dTemp.Tables.Add("SYSVALUE")
                End If

            End Try
        End While

        For i = 0 To dTemp.Tables("SYSVALUE").Rows.Count - 1

            ' The later fill routines read this value as the minimum table row count. A value of 0
            ' is replaced by 18 there.
            C1NLines.Value = dTemp.Tables("SYSVALUE").Rows(i)("WOLINES")
            ' FindStringExact returns -1 when the stored text is not among the combo items. That
            ' clears the selection, so the format tests then take their non-FORMAT-1/2 and
            ' non-FORMAT-1/3 paths.
            CmbFormat.SelectedIndex = CmbFormat.FindStringExact(dTemp.Tables("SYSVALUE").Rows(i)("WOFORMAT").ToString.Trim)
            lHoriZontal = True
            ' The column value is converted implicitly to Boolean and replaces the True set on the
            ' line before.
            lHoriZontal = dTemp.Tables("SYSVALUE").Rows(i)("WOHORIZONTAL")

        Next
        dTemp.Dispose()

    End Sub

    ''' <summary>
    ''' SaveSigOf must run before nOrderNum is reset, because it finds the row by that number. After
    ''' that, the document is disposed and the fields cleared, and GC.Collect reclaims the render
    ''' objects and bitmaps built for the preview.
    ''' </summary>
    Private Sub PrWO_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        SaveSigOf()

        Pdoc.Dispose()
        lPrint = False
        nOrderNum = 0
        lHoriZontal = False

        GC.Collect()

    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so Enter moves focus to the next control. For keys pressed in child
    ''' controls, a form-level KeyDown handler fires only when the form's KeyPreview is on.
    ''' </summary>
    Private Sub PrWO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            ' Suppressing the key stops the Enter from also reaching the focused control, such as
            ' a default button.
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Positions the order row, loads the saved SigOf text into the text box, sets the tooltips and
    ''' applies the SYSVALUE defaults. Any exception is reported with its full text, and the form
    ''' still opens with whatever had been set so far.
    ''' </summary>
    Private Sub PrWO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SysFunc.LoadSysLogoFile()

            ' Must precede the GetStrData call below, which reads SigOf from the table's current
            ' row.
            SysVar.TWOrderTable.Find("ORDERNUM:" & nOrderNum, "WORDER_ORDERNUM", False, False)
            TxtSigOf.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "SigOf").ToString.Trim

            ToolTip.SetToolTip(ChkMech, "Print Work to be Done by - Technicians name on Work Order Request")
            ToolTip.SetToolTip(C1NLines, "Print Total Number of lines to print on the Work Order Request")
            ToolTip.SetToolTip(CmbFormat, "Select Work Order Request format")
            ToolTip.SetToolTip(BtnPrint, "Print Work Order Request directly to Printer")
            ToolTip.SetToolTip(BtnPreview, "Preview Work Order Request")
            ToolTip.SetToolTip(BtnExit, "Close and Exit Print Work Order Request Screen")

            ' Default grid mode for when SYSVALUE returns no row or the user cancels the query.
            lHoriZontal = True
            LoadSysvalueWoDef()

            ' When SysFunc.IsItIxsator returns True, the outstanding-balance line starts checked,
            ' though the user can still clear it.
            If SysFunc.IsItIxsator() = True Then
                ChkOutstanding.Checked = True
            End If

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MsgBox("Error in creating Work Order Request:" & ex.ToString, MsgBoxStyle.Critical, "Print Work Order Request")
        End Try
    End Sub

    ''' <summary>
    ''' On a form shown with ShowDialog, setting DialogResult closes it, and that raises
    ''' FormClosing, which saves the signature.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Builds and generates the document, then shows it modally with False as the third PreviewNew
    ''' argument. Clear runs only after the dialog returns, so the next click starts from an empty
    ''' body.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        Cursor.Current = Cursors.WaitCursor

        PrWOHead()
        Pdoc.Generate()
        Dim dlg As New PreviewNew(Pdoc, "Print Work Order Request", False)
        dlg.ShowDialog(Me)
        dlg.Dispose()
        Pdoc.Clear()

        GC.Collect()

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs the same build as Preview but passes True to PreviewNew and opens it with Show. The
    ''' three buttons stay disabled for the whole build, so a second click cannot start another
    ''' generation on the same Pdoc.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        PrWOHead()
        Pdoc.Generate()
        Dim dlg As New PreviewNew(Pdoc, "Print Work Order Request", True)
        dlg.Show(Me)
        dlg.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()

        Cursor.Current = Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True

        ' A form opened with lPrint True is a one-shot print: it closes itself, and FormClosing
        ' then saves the signature.
        If lPrint = True Then
            BtnExit_Click(sender, e)

        End If
    End Sub

    ''' <summary>
    ''' Lays out the body from top to bottom. First comes a two-column table with the customer and
    ''' vehicle sub-tables, then a title bar with the work order number. Last come the work and
    ''' parts tables: FillPartsDetail alone for FORMAT 1 and 3, or FillWoRequest followed by
    ''' FillPartsDetail2 for every other format. lHoriZontal decides whether rows inside those
    ''' tables are separated by horizontal lines.
    ''' </summary>
    Private Sub MakeBody()
        Dim r As New RenderTable(Pdoc)
        ' Restarts page numbering at 1 from the page where this first body table starts. The
        ' footer's [PageNo] counts from there.
        r.PageNumberingChange = New PageNumberingChange(PageNumberingChangeModeEnum.ChangeFromThisPage, 1)
        With r
            .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
            .Rows(0).CellStyle.Padding.All = "1mm"
            ' Marks rows 1 and 2, which hold the customer and vehicle block, as a header that
            ' repeats on every page the table runs onto.
            .RowGroups(1, 2).Header = TableHeaderEnum.Page
            .Rows(0).Style.Borders.Top = LineDef.Default
            .Rows(0).Style.Borders.Bottom = LineDef.Default
            .Rows(0).Style.Borders.Right = LineDef.Default
            .Rows(0).Style.Borders.Left = LineDef.Default
            ' The left border on the second heading cell draws the divider between the customer
            ' and vehicle headings.
            .Cells(0, 1).Style.Borders.Left = LineDef.Default
            .Rows(0).Style.BackColor = Color.LightGray
            .Cells(0, 0).Text = "CUSTOMER INFORMATION"
            .Cells(0, 1).Text = "VEHICLE INFORMATION"
            .Rows(0).Style.FontBold = True
            .Rows(0).Style.TextColor = Color.Red
        End With

        Dim rCust As New RenderTable(Pdoc)
        ' The Fill functions change the table passed in and return the same object, so this
        ' assignment keeps the same reference.
        rCust = FillCustInfo(rCust)

        Dim rVehic As New RenderTable(Pdoc)
        rVehic = FillVehicleInfo(rVehic)
        r.Cells(1, 0).RenderObject = rCust
        r.Cells(1, 1).RenderObject = rVehic

        Dim rW As New RenderTable(Pdoc)
        With rW
            .Style.Spacing.Top = "2mm"
            ' The title row repeats at the top of each page the body continues on.
            .RowGroups(0, 1).PageHeader = True
            .RowGroups(0, 1).Header = TableHeaderEnum.Page
            .Style.GridLines.All = LineDef.Default
            .Rows(0).Style.GridLines.Left = LineDef.Empty
            .Rows(0).Style.GridLines.Right = LineDef.Empty
            .Rows(1).Style.GridLines.Left = LineDef.Empty
            .Rows(1).Style.GridLines.Right = LineDef.Empty
            ' Row 1 is a 1mm spacer under the title, with its side and inner vertical lines
            ' removed.
            .Rows(1).Style.GridLines.Vert = LineDef.Empty
            .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
            .Rows(0).CellStyle.Padding.All = "1mm"
            .Rows(0).Style.Borders.Top = LineDef.Default
            .Rows(0).Style.Borders.Bottom = LineDef.Default
            .Cells(0, 0).SpanCols = 2
            ' Str puts a leading space before a positive number, for example Str(1042) gives "
            ' 1042", and Trim removes it.
            .Cells(0, 0).Text = "WORK ORDER  " & Str(nOrderNum).ToString.Trim
            .Rows(0).Style.TextColor = Color.Red
            .Rows(1).Height = "1mm"
            .Rows(0).Style.FontBold = True
            .Rows(0).Style.FontSize = 14


        End With

        Dim rPart As New RenderTable(Pdoc)
        ' In FORMAT 1 and 3, rWo is created but never filled or added to the body.
        Dim rWo As New RenderTable(Pdoc)

        If CmbFormat.Text.ToString.Trim = "FORMAT 1" Or CmbFormat.Text.ToString.Trim = "FORMAT 3" Then
            rPart = FillPartsDetail(rPart)
        Else

            rWo = FillWoRequest(rWo)

            ' Without horizontal lines, only the column dividers show, so the blank rows read as
            ' open writing space.
            If lHoriZontal = False Then
                rWo.Style.GridLines.All = LineDef.Default
                rWo.Style.GridLines.Horz = LineDef.Empty
                rWo.Style.GridLines.Vert = LineDef.Default
                rWo.RepeatGridLinesHorz = True
                ' Both branches build the same parts table; only rWo's grid lines differ between
                ' them.
                rPart = FillPartsDetail2(rPart)
            Else
                rWo.Style.GridLines.All = LineDef.Default
                rWo.Style.GridLines.Horz = LineDef.Default
                rWo.Style.GridLines.Vert = LineDef.Default
                rPart = FillPartsDetail2(rPart)
            End If
        End If

        ' Applies to whichever parts table was built, including the FORMAT 1/3 one. The explicit
        ' bottom line closes the table when inner horizontals are off.
        If lHoriZontal = False Then
            rPart.Style.GridLines.All = LineDef.Default
            rPart.Style.GridLines.Horz = LineDef.Empty
            rPart.Style.GridLines.Vert = LineDef.Default
            rPart.Style.GridLines.Bottom = LineDef.Default
        Else
            rPart.Style.GridLines.All = LineDef.Default
            rPart.Style.GridLines.Horz = LineDef.Default
            rPart.Style.GridLines.Vert = LineDef.Default
        End If


        Pdoc.Body.Children.Add(r)
        Pdoc.Body.Children.Add(rW)

        ' This must stay the same test as the one above. Otherwise a table could be added that was
        ' never filled, or a filled one left out.
        If CmbFormat.Text.ToString.Trim = "FORMAT 1" Or CmbFormat.Text.ToString.Trim = "FORMAT 3" Then
            Pdoc.Body.Children.Add(rPart)
        Else
            Pdoc.Body.Children.Add(rWo)
            Pdoc.Body.Children.Add(rPart)

        End If


    End Sub

    ''' <summary>
    ''' Builds the combined FORMAT 1/3 table. Row 0 is the WORK REQUESTED banner, then one row per
    ''' job line of the order, then two blank rows. After them come a section banner and a
    ''' column-heading row, which repeat on later pages, and finally blank rows until the table
    ''' reaches the minimum line count.
    ''' </summary>
    Private Function FillPartsDetail(ByVal rDetail As RenderTable) As RenderTable
        Dim ix, iCol, iRow, iRowFill, iMinLines As Int32
        Dim lRetry As Boolean
        Dim dTemp As New DataSet
        Dim sSql1 As String

        rDetail.CellStyle.Padding.All = "1mm"
        rDetail.Style.FontSize = 9
        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        rDetail.Rows(0).Style.GridLines.Top = LineDef.Default
        rDetail.Rows(0).Style.GridLines.Bottom = LineDef.Default

        rDetail.Cells(0, 0).SpanCols = 3
        rDetail.Cells(0, 0).Text = "WORK REQUESTED"
        rDetail.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rDetail.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rDetail.Rows(0).Style.FontBold = True

        iRow = 1
        lRetry = True
        ' The order number is an Int64, so the WHERE clause receives a plain number.
        sSql1 = "SELECT * FROM WORDDET WHERE ORDERNUM = " & nOrderNum
        While lRetry = True
            Try
                Dim da As New VistaDB.Provider.VistaDBDataAdapter
                da.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSql1.ToString, SysVar.TConn)
                da.Fill(dTemp, "WORDDET")
                lRetry = False
                da.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Work Order Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lRetry = False
                    If Not dTemp.Tables.Contains("WORDDET") Then dTemp.Tables.Add("WORDDET")
                End If
            End Try
        End While

        ' Each job line spans all three columns and is bold 9pt, with no inner vertical lines, so
        ' it reads as one paragraph.
        For ix = 0 To dTemp.Tables("WORDDET").Rows.Count - 1
            rDetail.Cells(iRow, 0).SpanCols = 3
            rDetail.Cells(iRow, 0).Style.TextAlignHorz = AlignHorzEnum.Left
            rDetail.Cells(iRow, 0).Text = dTemp.Tables("WORDDET").Rows(ix)("JOBDET").ToString.Trim
            rDetail.Cells(iRow, 0).Style.TextColor = Color.Black
            rDetail.Cells(iRow, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            rDetail.Rows(iRow).Style.GridLines.Vert = LineDef.Empty

            iRow = iRow + 1

        Next
        dTemp.Dispose()
        ' The loops below always add exactly two blank rows, because VB evaluates For bounds once.
        ' With no job lines, iRow is 1 and the loop runs from 1 to 2. With three job lines, iRow
        ' is 4 and iRowFill is 5. Either way iRow ends two past where it started.
        iRowFill = iRow + 1
        If iRow < 2 Then
            For iCol = iRow To 2
                rDetail.Cells(iRow, 0).SpanCols = 3
                rDetail.Cells(iRow, 0).Text = " "
                rDetail.Rows(iRow).Style.GridLines.Vert = LineDef.Empty
                iRow = iRow + 1
            Next

        Else
            For iCol = iRow To iRowFill
                rDetail.Cells(iRow, 0).SpanCols = 3
                rDetail.Cells(iRow, 0).Text = " "
                rDetail.Rows(iRow).Style.GridLines.Vert = LineDef.Empty
                iRow = iRow + 1
            Next
        End If

        ' Marks the section banner and the column-heading row after it as a two-row group that
        ' repeats at the top of every later page of this table.
        rDetail.RowGroups(iRow, 2).Header = TableHeaderEnum.Page
        rDetail.Cells(iRow, 0).SpanCols = 3
        rDetail.Cells(iRow, 0).Style.BackColor = Color.FromArgb(225, 225, 225)
        rDetail.Cells(iRow, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rDetail.Cells(iRow, 0).Style.Font = New Font("TIMES NEW ROMAN", 10, FontStyle.Bold)

        ' A specific license code switches to a LABOUR / QTY / PARTS-COMMENTS layout with a wide
        ' labour column. Every other code gets QTY / PARTS / COMMENTS with a narrow quantity
        ' column.
        If SysVar.iLicCode = "E432AG65CG761263" Then
            rDetail.Cells(iRow, 0).Text = "LABOUR / PARTS"
            rDetail.Rows(iRow).Style.GridLines.Top = LineDef.Default
            rDetail.Rows(iRow).Style.GridLines.Bottom = LineDef.Default
            rDetail.Cells(iRow, 0).Style.TextColor = Color.Black
            iRow = iRow + 1
            rDetail.Cells(iRow, 0).Text = "LABOUR"
            rDetail.Cells(iRow, 1).Text = "QTY"
            rDetail.Cells(iRow, 2).Text = "PARTS / COMMENTS"
            rDetail.Cols(0).Width = 3.5
            rDetail.Cols(1).Width = 0.6
            rDetail.Cols(2).Width = 3.2


        Else
            rDetail.Cells(iRow, 0).Text = "PARTS"
            rDetail.Rows(iRow).Style.GridLines.Top = LineDef.Default
            rDetail.Rows(iRow).Style.GridLines.Bottom = LineDef.Default
            rDetail.Cells(iRow, 0).Style.TextColor = Color.Black
            iRow = iRow + 1
            rDetail.Cells(iRow, 0).Text = "QTY"
            rDetail.Cells(iRow, 1).Text = "PARTS"
            rDetail.Cells(iRow, 2).Text = "COMMENTS"
            rDetail.Cols(0).Width = 0.5
            rDetail.Cols(1).Width = 2.3
            rDetail.Cols(2).Width = 4.7

        End If

        ' Styles the column-heading row that the branch above filled. iRow still points at it
        ' until the increment below.
        rDetail.Rows(iRow).Style.BackColor = Color.FromArgb(225, 225, 225)
        rDetail.Rows(iRow).Style.TextAlignHorz = AlignHorzEnum.Center
        rDetail.Rows(iRow).Style.Font = New Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        rDetail.Rows(iRow).Style.GridLines.Top = LineDef.Default
        rDetail.Rows(iRow).Style.GridLines.Bottom = LineDef.Default
        iRow = iRow + 1

        ' iMinLines is a total row count for the whole table, headings included, not a count of
        ' blank rows. With two job lines, the headings end at row 6 and iRow is 7. The loop from 7
        ' to 18 then adds 12 blank rows, ending at row 18. If iRow is already past the minimum, no
        ' rows are added.
        iMinLines = C1NLines.Value
        If iMinLines = 0 Then
            iMinLines = 18
        End If

        If iRow < iMinLines Then
            For iCol = iRow To iMinLines
                rDetail.Cells(iRow, 0).Text = " "
                iRow = iRow + 1

            Next
        End If

        Return rDetail

    End Function

    ''' <summary>
    ''' Builds the single-column WORK REQUESTED table used by every format except 1 and 3. Its
    ''' banner repeats on each page, followed by one bold row per job line of the order and then
    ''' blank writing rows.
    ''' </summary>
    Private Function FillWoRequest(ByVal rDetail As RenderTable) As RenderTable
        Dim ix, iCol, iRow, iRowFill As Int32
        Dim lRetry As Boolean
        Dim dTemp As New DataSet
        Dim sSql1 As String

        rDetail.CellStyle.Padding.All = "2mm"
        rDetail.Style.FontSize = 10
        ' The banner row repeats at the top of every page the request list spans.
        rDetail.RowGroups(0, 1).Header = TableHeaderEnum.Page


        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        rDetail.Rows(0).Style.GridLines.Top = LineDef.Default
        rDetail.Rows(0).Style.GridLines.Bottom = LineDef.Default

        rDetail.Cells(0, 0).Text = "WORK REQUESTED"
        rDetail.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Left

        rDetail.Rows(0).Style.FontBold = True
        rDetail.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rDetail.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        rDetail.Rows(0).Style.FontBold = True

        iRow = 1
        lRetry = True
        sSql1 = "SELECT * FROM WORDDET WHERE ORDERNUM = " & nOrderNum
        While lRetry = True
            Try
                Dim da As New VistaDB.Provider.VistaDBDataAdapter
                da.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSql1.ToString, SysVar.TConn)
                da.Fill(dTemp, "WORDDET")
                lRetry = False
                da.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Work Order Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lRetry = False
                    If Not dTemp.Tables.Contains("WORDDET") Then dTemp.Tables.Add("WORDDET")
                End If
            End Try
        End While

        For ix = 0 To dTemp.Tables("WORDDET").Rows.Count - 1
            rDetail.Cells(iRow, 0).Style.TextAlignHorz = AlignHorzEnum.Left
            rDetail.Cells(iRow, 0).Text = dTemp.Tables("WORDDET").Rows(ix)("JOBDET").ToString.Trim
            rDetail.Cells(iRow, 0).Style.TextColor = Color.Black
            rDetail.Cells(iRow, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            rDetail.Rows(iRow).Style.GridLines.Vert = LineDef.Empty
            iRow = iRow + 1

        Next

        dTemp.Dispose()
        ' The content area always reaches at least row 6 and always ends with at least two blank
        ' rows. With no job lines, rows 1 to 6 are blank. With two lines, rows 3 to 6 are blank.
        ' With five lines, iRow is 6, so rows 6 and 7 are blank.
        iRowFill = iRow + 1
        If iRow < 6 Then
            For iCol = iRow To 6
                rDetail.Cells(iRow, 0).Text = " "
                iRow = iRow + 1

            Next

        Else
            For iCol = iRow To iRowFill
                rDetail.Cells(iRow, 0).Text = " "
                iRow = iRow + 1

            Next
        End If

        Return rDetail

    End Function

    ''' <summary>
    ''' Builds the five-column labour and parts grid used by formats other than 1 and 3. It has a
    ''' repeating heading row and only blank rows beneath, left for writing by hand. With a minimum
    ''' of 18, the loop fills rows 1 to 18, giving 19 rows in all.
    ''' </summary>
    Private Function FillPartsDetail2(ByVal rDetail As RenderTable) As RenderTable
        Dim iCol, iRow, iMinLines As Int32

        rDetail.CellStyle.Padding.All = "2mm"
        rDetail.Style.FontSize = 10
        rDetail.RowGroups(0, 1).Header = TableHeaderEnum.Page


        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        rDetail.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rDetail.Rows(0).Style.GridLines.Top = LineDef.Default
        rDetail.Rows(0).Style.GridLines.Bottom = LineDef.Default
        rDetail.Cells(0, 0).Text = "Hrs"

        ' SysFunc.RetIsItUS selects the US spelling for the labour heading.
        If SysFunc.RetIsItUS = True Then
            rDetail.Cells(0, 1).Text = "LABOR"
        Else
            rDetail.Cells(0, 1).Text = "LABOUR"
        End If

        rDetail.Cells(0, 2).Text = "Qty"
        rDetail.Cells(0, 3).Text = "PART #"
        rDetail.Cells(0, 4).Text = "DESCRIPTION"
        rDetail.Rows(0).Style.FontBold = True

        ' Fixed widths in document units, with the labour and description columns taking most of
        ' the width.
        rDetail.Cols(0).Width = 0.55
        rDetail.Cols(1).Width = 3.3
        rDetail.Cols(2).Width = 0.55
        rDetail.Cols(3).Width = 1.4
        rDetail.Cols(4).Width = 3.0

        iRow = 1

        ' A control value of 0 falls back to 18 rows. A value below 1 adds no blank rows, because
        ' iRow starts at 1.
        iMinLines = C1NLines.Value
        If iMinLines = 0 Then
            iMinLines = 18
        End If

        If iRow < iMinLines Then
            For iCol = iRow To iMinLines
                rDetail.Cells(iRow, 0).Text = " "
                iRow = iRow + 1

            Next
        End If

        Return rDetail


    End Function

    ''' <summary>
    ''' Builds the customer block: a blank row, then up to six address lines in one cell, then phone
    ''' and contact lines aligned to the bottom. When the order has no Cust_Id, the name and address
    ''' come from the order row's own fields. Otherwise they come from the CUSTOMER record matching
    ''' the padded id, which also supplies the cell number and contact.
    ''' </summary>
    Private Function FillCustInfo(ByVal rCust As RenderTable) As RenderTable
        ' The array holds indices 0 to 6. Index 0 is unused, and 1 to 6 start empty so missing
        ' lines join in as blank text. At most five lines are ever filled: company, second company
        ' line, two address lines, city.
        Dim sCusAddr(6) As String
        Dim sPhone As String = ""
        Dim sContact As String = ""
        Dim sCusId, sCityProv As String
        Dim iLine As Int32
        sCityProv = ""

        For iLine = 1 To 6
            sCusAddr(iLine) = ""
        Next

        sCusId = DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim
        If sCusId.ToString.Trim.Length = 0 Then

            iLine = 1
            sCusAddr(iLine) = DBFOpen.GetStrData(SysVar.TWOrderTable, "Company").ToString.Trim()
            iLine = iLine + 1

            If DBFOpen.GetStrData(SysVar.TWOrderTable, "Comp2").ToString.Trim.Length > 0 Then
                sCusAddr(iLine) = DBFOpen.GetStrData(SysVar.TWOrderTable, "Comp2").ToString.Trim()
                iLine = iLine + 1
            End If

            sCusAddr(iLine) = DBFOpen.GetStrData(SysVar.TWOrderTable, "Addr1").ToString.Trim()
            iLine = iLine + 1

            If DBFOpen.GetStrData(SysVar.TWOrderTable, "Addr2").ToString.Trim.Length > 0 Then
                sCusAddr(iLine) = DBFOpen.GetStrData(SysVar.TWOrderTable, "Addr2").ToString.Trim()
                iLine = iLine + 1
            End If
            sCityProv = SysFunc.CityProv(DBFOpen.GetStrData(SysVar.TWOrderTable, "City").ToString, DBFOpen.GetStrData(SysVar.TWOrderTable, "Province").ToString, DBFOpen.GetStrData(SysVar.TWOrderTable, "PostalCode").ToString)
            ' A city line of one character or less is left out.
            If sCityProv.ToString.Trim.Length > 1 Then
                sCusAddr(iLine) = sCityProv.ToString
            End If

            sPhone = SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TWOrderTable, "Phone").ToString)


        Else
            ' The same 20-character padding is applied in FillVehicleInfo before the customer
            ' lookup.
            sCusId = SysFunc.FillInSpace(sCusId.ToString, 20)
            Dim dTemp As New DataSet
            Dim sSql1, sSql2 As String
            Dim iRow As Int32

            sSql2 = "CUST_ID, COMPANY, COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, CELLNO, CONTACT"
            sSql1 = "SELECT " & sSql2.ToString & " FROM CUSTOMER WHERE CUST_ID = " & SysFunc.PrepareStr(sCusId.ToString)

            ' Unlike the other queries in this form, this one is tried only once. On failure the
            ' empty table leaves every address line blank and the phone and contact empty.
            Try
                Dim da As New VistaDB.Provider.VistaDBDataAdapter
                da.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSql1.ToString, SysVar.TConn)
                da.Fill(dTemp, "CUSTOMER")
                da.Dispose()

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                If Not dTemp.Tables.Contains("CUSTOMER") Then dTemp.Tables.Add("CUSTOMER")
            End Try

            ' Each returned row rebuilds the lines from index 1, so with more than one match the
            ' last row's values are the ones printed.
            For iRow = 0 To dTemp.Tables("CUSTOMER").Rows.Count - 1
                iLine = 1
                sCusAddr(iLine) = dTemp.Tables("CUSTOMER").Rows(iRow)("COMPANY").ToString.Trim()
                iLine = iLine + 1

                If dTemp.Tables("CUSTOMER").Rows(iRow)("COMP2").ToString.Trim.Length > 0 Then
                    sCusAddr(iLine) = dTemp.Tables("CUSTOMER").Rows(iRow)("COMP2").ToString.Trim()
                    iLine = iLine + 1
                End If

                sCusAddr(iLine) = dTemp.Tables("CUSTOMER").Rows(iRow)("ADDR1").ToString.Trim
                iLine = iLine + 1

                If dTemp.Tables("CUSTOMER").Rows(iRow)("ADDR2").ToString.Trim.Length > 0 Then
                    sCusAddr(iLine) = dTemp.Tables("CUSTOMER").Rows(iRow)("ADDR2").ToString.Trim()
                    iLine = iLine + 1
                End If

                sCityProv = SysFunc.CityProv(dTemp.Tables("CUSTOMER").Rows(iRow)("CITY").ToString, dTemp.Tables("CUSTOMER").Rows(iRow)("PROVINCE").ToString, dTemp.Tables("CUSTOMER").Rows(iRow)("POSTALCODE").ToString)
                If sCityProv.ToString.Trim.Length > 1 Then
                    sCusAddr(iLine) = sCityProv.ToString
                End If

                sPhone = SysFunc.ReturnPhoneFormat(dTemp.Tables("CUSTOMER").Rows(iRow)("PHONE").ToString)
                If dTemp.Tables("CUSTOMER").Rows(iRow)("CELLNO").ToString.Trim.Length > 0 Then
                    ' The cell number is appended to the main phone after two spaces and "Cell:".
                    sPhone = sPhone.ToString.Trim() & "  Cell: " & SysFunc.ReturnPhoneFormat(dTemp.Tables("CUSTOMER").Rows(iRow)("CELLNO").ToString).ToString.Trim()
                End If

                sContact = dTemp.Tables("CUSTOMER").Rows(iRow)("CONTACT").ToString.Trim

            Next

            dTemp.Dispose()

        End If

        rCust.Cells(0, 0).Text = " "

        ' When PRCUSTIDONINVOICE is True, the trimmed customer id follows the company name on the
        ' first line, separated by six spaces. With no customer id, nothing visible is added.
        If DBFOpen.ReturnSysValueBoolean("PRCUSTIDONINVOICE") = False Then
            rCust.Cells(1, 0).Text = sCusAddr(1).ToString & vbCrLf & sCusAddr(2).ToString & vbCrLf & sCusAddr(3).ToString & vbCrLf & sCusAddr(4).ToString & vbCrLf & sCusAddr(5).ToString & vbCrLf & sCusAddr(6).ToString
        Else
            rCust.Cells(1, 0).Text = sCusAddr(1).ToString & "      " & sCusId.ToString.Trim & vbCrLf & sCusAddr(2).ToString & vbCrLf & sCusAddr(3).ToString & vbCrLf & sCusAddr(4).ToString & vbCrLf & sCusAddr(5).ToString & vbCrLf & sCusAddr(6).ToString

        End If


        ' sCityProv is reused here as a buffer for the bottom cell. The Telephone line appears
        ' only when a phone was found, while the Attn line is always printed, even with an empty
        ' contact.
        If sPhone.ToString.ToString.Trim.Length > 0 Then
            sCityProv = "Telephone: " & sPhone.ToString.Trim & vbCrLf
        Else
            sCityProv = ""
        End If
        sCityProv = sCityProv.ToString & "Attn: " & sContact.ToString.Trim & vbCrLf
        rCust.Cells(2, 0).Text = sCityProv.ToString
        rCust.Cells(2, 0).Style.TextAlignVert = AlignVertEnum.Bottom
        rCust.Style.FontBold = True

        Return rCust

    End Function
    ''' <summary>
    ''' Builds the vehicle grid. Columns 0 and 2 hold bold right-aligned labels, and columns 1 and 3
    ''' hold values read from the current order row. The tax number comes from the order's PstNo,
    ''' or, when that is blank and the order has a customer, from that customer's PSTNO column.
    ''' </summary>
    Private Function FillVehicleInfo(ByVal vInfo As RenderTable) As RenderTable

        Dim sPstNo, sCusId, sTemp As String

        sPstNo = ""
        If DBFOpen.GetStrData(SysVar.TWOrderTable, "PstNo").ToString.Trim.Length > 0 Then
            sPstNo = DBFOpen.GetStrData(SysVar.TWOrderTable, "PstNo").ToString.Trim
        End If
        If sPstNo.ToString.Trim.Length = 0 Then
            If DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim.Length > 0 Then
                sCusId = DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim
                sCusId = SysFunc.FillInSpace(sCusId.ToString, 20)
                ' Looks up the PSTNO column of the CUSTOMER row whose CUST_ID equals the padded
                ' id. The id gets the same 20-character padding as in FillCustInfo.
                sTemp = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", sCusId.ToString, "PSTNO", "").ToString.Trim
                If sTemp.ToString.Trim.Length > 0 Then
                    sPstNo = sTemp.ToString.Trim
                End If
            End If

        End If


        vInfo.Cols(1).Size = "18%"
        ' Trailing spaces count when measuring, so cells filled with spaces still take up width.
        vInfo.Style.MeasureTrailingSpaces = True

        vInfo.Cols(2).CellStyle.Padding.Left = "3mm"
        vInfo.Cols(1).CellStyle.Padding.Left = "1mm"
        vInfo.Cols(3).CellStyle.Padding.Left = "1mm"
        vInfo.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        vInfo.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        vInfo.Cols(0).Style.FontBold = True
        vInfo.Cols(2).Style.FontBold = True

        vInfo.Cells(0, 0).Text = " "


        vInfo.Cells(1, 0).Text = "Plate No.: "
        vInfo.Cells(1, 1).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "PlateNo").ToString.Trim
        vInfo.Cells(1, 2).Text = "Mileage: "
        ' A zero mileage prints four spaces. Any other value is grouped, for example 123456
        ' becomes "123,456", and the KmMp text follows it directly with no space.
        If DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Mileage") = 0 Then
            vInfo.Cells(1, 3).Text = "    "
        Else
            vInfo.Cells(1, 3).Text = Format(DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Mileage"), "#,###,###") & DBFOpen.GetStrData(SysVar.TWOrderTable, "KmMp").ToString.Trim

        End If

        vInfo.Cells(2, 0).Text = "Make: "
        vInfo.Cells(2, 1).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Make").ToString.Trim
        vInfo.Cells(2, 2).Text = "Unit #: "
        vInfo.Cells(2, 3).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "UnitNo").ToString.Trim

        vInfo.Cells(3, 0).Text = "Vehicle ID: "
        vInfo.Cells(3, 1).Style.FontSize = 8
        vInfo.Cells(3, 1).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Veh_Id").ToString.Trim
        vInfo.Cells(3, 2).Text = "Year: "
        ' A zero year formats as an empty string under "####". Three spaces then separate the year
        ' from the GLCode text.
        vInfo.Cells(3, 3).Text = Format(DBFOpen.GetInt32Data(SysVar.TWOrderTable, "Year"), "####") & "   " & DBFOpen.GetStrData(SysVar.TWOrderTable, "GLCode").ToString.Trim


        vInfo.Cells(4, 0).Text = "Reg. No.: "

        vInfo.Cells(4, 1).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "RegNo").ToString.Trim
        vInfo.Cells(4, 2).Text = "P.O #: "
        vInfo.Cells(4, 3).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "PONum").ToString.Trim

        vInfo.Cells(5, 0).Text = "Model: "
        vInfo.Cells(5, 1).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Model").ToString.Trim

        If DBFOpen.GetStrData(SysVar.TWOrderTable, "ClaimNo").ToString.Trim.Length > 0 Then
            vInfo.Cells(5, 2).Text = "Claim #: "
            vInfo.Cells(5, 3).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "ClaimNo").ToString.Trim
        Else
            vInfo.Cells(5, 2).Text = " "
            vInfo.Cells(5, 3).Text = " "
        End If

        vInfo.Cells(6, 0).Text = "Engine Type: "
        vInfo.Cells(6, 1).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "EngineType").ToString.Trim
        vInfo.Cells(6, 2).Text = "Transmission: "
        vInfo.Cells(6, 3).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "TransMissionType").ToString.Trim

        ' The label prefix comes from SysVar.iPstText, so the caption follows the configured tax
        ' name.
        vInfo.Cells(7, 0).Text = SysVar.iPstText.ToString.Trim & " No.: "
        vInfo.Cells(7, 1).Text = sPstNo.ToString.Trim
        vInfo.Cells(7, 2).Text = "MVI Decal: "
        vInfo.Cells(7, 3).Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Decal").ToString.Trim

        vInfo.Cells(8, 0).Text = "Hours: "
        ' The format drops needless decimals, so 1234.5 prints as "1,234.5" and 0 prints as an
        ' empty string.
        vInfo.Cells(8, 1).Text = Format(DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Hours"), "#,###,###.##")
        vInfo.Cells(8, 2).Text = "MVI Expiry: "
        ' When the date is null, the expiry cell stays empty.
        If SysVar.TWOrderTable.Get("MvDate").IsNull = False Then
            vInfo.Cells(8, 3).Text = Format(SysVar.TWOrderTable.Get("MVDate").Value, "MMM dd, yyyy")
        End If

        vInfo.Style.FontBold = True
        vInfo.Style.FontSize = 9


        Return vInfo

    End Function

    ''' <summary>
    ''' Builds the left-logo page header for FORMAT 1 and 2. The logo spans rows 0 to 3 of column 0
    ''' and the client name sits centred and underlined in column 1. The order number sits at the
    ''' top right across columns 2 and 3. The company address, phone and web lines from SYSVALUE
    ''' fill column 1 below the name, and the order date and tax number sit in columns 2 and 3.
    ''' </summary>
    Private Sub MakeHeader()

        Dim head As New RenderTable(Pdoc)
        Pdoc.PageLayout.PageHeader = head

        head.Style.Borders.Bottom = LineDef.Default
        head.Style.Spacing.Bottom = ".5mm"

        head.Cols(0).SizingMode = TableSizingModeEnum.Auto
        head.Cols(2).SizingMode = TableSizingModeEnum.Auto
        head.Cols(3).SizingMode = TableSizingModeEnum.Auto

        head.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        head.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        head.Style.MeasureTrailingSpaces = True
        Dim sImgPath As String = SysFunc.ReturnUserDataPath.ToString
        Dim rImg As New RenderImage
        ' The file image is copied into a new Bitmap and disposed at once, so Logo.Bmp is not held
        ' locked while the document exists. Image.FromFile throws if the file is missing from the
        ' user data path.
        Using fImg As Image = Image.FromFile(sImgPath.ToString & "Logo.Bmp")
            rImg.Image = New Bitmap(fImg)
        End Using
        rImg.Height = "2.25cm"

        ' Rows 0 and 1 are marked as a page-repeating header group.
        head.RowGroups(0, 2).Header = TableHeaderEnum.Page

        head.Cells(0, 0).RenderObject = rImg
        head.Cells(0, 0).SpanRows = 4

        head.Cells(0, 1).Text = SysVar.iClientName.ToString.Trim
        head.Cells(0, 1).Style.TextColor = Color.Red
        head.Cells(0, 1).Style.FontSize = 18
        head.Cells(0, 1).Style.FontUnderline = True

        ' The format puts a single space before the order number.
        head.Cells(0, 2).Text = String.Format(" {0}", CStr(nOrderNum).ToString.Trim)
        head.Cells(0, 2).SpanCols = 2
        head.Cells(0, 2).Style.TextColor = Color.Blue
        head.Cells(0, 2).Style.FontSize = 12

        Dim sCityProv, sTemp, sPhone, sTaxNo, sEmail As String
        sCityProv = ""
        sPhone = ""
        sTemp = ""

        sEmail = ""
        sTaxNo = ""
        Dim lRetry As Boolean
        Dim dTemp As New DataSet
        Dim ix As Int32
        Dim sSql1 As String

        lRetry = True
        sSql1 = "SELECT ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE, GSTNO FROM SYSVALUE"
        While lRetry = True
            Try
                Dim da As New VistaDB.Provider.VistaDBDataAdapter
                da.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSql1.ToString, SysVar.TConn)
                da.Fill(dTemp, "SYSVALUE")
                lRetry = False
                da.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lRetry = False
                    If Not dTemp.Tables.Contains("SYSVALUE") Then dTemp.Tables.Add("SYSVALUE")
                End If

            End Try
        End While

        ' sEmail is reset for each row, so only the last SYSVALUE row's contact text is printed.
        For ix = 0 To dTemp.Tables("SYSVALUE").Rows.Count - 1
            sEmail = ""
            sTaxNo = dTemp.Tables("SYSVALUE").Rows(ix)("GSTNO").ToString.Trim

            sTemp = dTemp.Tables("SYSVALUE").Rows(ix)("ADDR1").ToString.Trim
            If dTemp.Tables("SYSVALUE").Rows(ix)("ADDR2").ToString.Trim.Length > 0 Then
                sTemp = sTemp & "   " & dTemp.Tables("SYSVALUE").Rows(ix)("ADDR2").ToString.Trim
            End If
            sCityProv = SysFunc.CityProv(dTemp.Tables("SYSVALUE").Rows(ix)("CITY").ToString, dTemp.Tables("SYSVALUE").Rows(ix)("PROVINCE").ToString, "").ToString.Trim
            ' Unlike the customer block, the postal code is left out of CityProv here and appended
            ' after one space.
            sCityProv = sCityProv.ToString() & " " & dTemp.Tables("SYSVALUE").Rows(ix)("POSTALCODE").ToString.Trim

            sPhone = "Telephone " & SysFunc.ReturnPhoneFormat(dTemp.Tables("SYSVALUE").Rows(ix)("PHONE").ToString).ToString.Trim
            If dTemp.Tables("SYSVALUE").Rows(ix)("FAX").ToString.Trim.Length > 0 Then
                sPhone = sPhone.ToString() & "   FAX  " & SysFunc.ReturnPhoneFormat(dTemp.Tables("SYSVALUE").Rows(ix)("FAX").ToString).ToString.Trim()
            End If

            If dTemp.Tables("SYSVALUE").Rows(ix)("EMAIL").ToString.Trim.Length > 0 Then
                ' The text is built as "E-mail Address: ..." then "  Website: ...". The Trim
                ' removes the two leading spaces when only a website is present.
                sEmail = sEmail.ToString & "E-mail Address: " & dTemp.Tables("SYSVALUE").Rows(ix)("EMAIL").ToString.Trim
            End If
            If dTemp.Tables("SYSVALUE").Rows(ix)("WEBSITE").ToString.Trim.Length > 0 Then
                sEmail = sEmail.ToString & "  Website: " & dTemp.Tables("SYSVALUE").Rows(ix)("WEBSITE").ToString.Trim
            End If
            sEmail = sEmail.ToString.Trim
        Next
        dTemp.Dispose()

        head.Cells(1, 1).Style.FontSize = 8

        ' Four lines in one cell spanning rows 1 to 4: street, city line, phone and fax, then
        ' email and website.
        head.Cells(1, 1).Text = sTemp.ToString & vbCrLf & sCityProv.ToString.Trim & vbCrLf & sPhone.ToString & vbCrLf & sEmail.ToString
        head.Cells(1, 1).SpanRows = 4
        head.Cells(1, 1).Style.FontItalic = True
        head.Cells(1, 1).Style.TextAlignVert = AlignVertEnum.Center
        head.Cells(1, 2).Style.TextColor = Color.Blue

        head.Cells(1, 2).Text = "Order Date: "
        ' For one particular license code, only the order date is printed, with no tax-number row.
        ' For all others, the row-3 label text comes from SysFunc.GetTaxText for the order date,
        ' or for today when the order has no date, and the GSTNO value is printed beside it.
        If SysVar.iLicCode = "R432FO65HN761295" Then
            If SysVar.TWOrderTable.Get("OrdDate").IsNull = False Then
                head.Cells(1, 3).Text = Format(SysVar.TWOrderTable.Get("OrdDate").Value, "MMM dd, yyyy")
                ' Nine spaces keep row 2 from collapsing; MeasureTrailingSpaces makes them count.
                head.Cells(2, 2).Text = "         "
            Else
                head.Cells(2, 2).Text = "         "
            End If
        Else
            If SysVar.TWOrderTable.Get("OrdDate").IsNull = False Then
                head.Cells(1, 3).Text = Format(SysVar.TWOrderTable.Get("OrdDate").Value, "MMM dd, yyyy")
                head.Cells(2, 2).Text = "         "
                head.Cells(3, 2).Text = SysFunc.GetTaxText("GST", SysVar.TWOrderTable.Get("OrdDate").Value).ToString.Trim & " #: "

            Else
                head.Cells(2, 2).Text = "         "
                head.Cells(3, 2).Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " #: "
            End If
            head.Cells(3, 3).Text = sTaxNo.ToString.Trim

        End If

        head.Cols(2).Style.FontBold = True
        head.Cols(3).Style.FontBold = True

    End Sub

    ''' <summary>
    ''' Builds the header used when the format is neither FORMAT 1 nor FORMAT 2. The client name and
    ''' address block sit on the left, the logo is centred in column 1 spanning four rows, and a red
    ''' "W/O #:" label with the order number sits on the right. Columns 0 and 1 have fixed sizes so
    ''' the logo stays in the middle.
    ''' </summary>
    Private Sub MakeHeaderMiddle()
        Dim iRow As Int32

        Dim head As New RenderTable(Pdoc)
        Pdoc.PageLayout.PageHeader = head

        head.Style.Borders.Bottom = LineDef.Default
        head.Style.Spacing.Bottom = ".5mm"

        head.Cols(0).Size = 3.1
        head.Cols(1).Size = 2.4
        head.Cols(2).SizingMode = TableSizingModeEnum.Auto
        head.Cols(3).SizingMode = TableSizingModeEnum.Auto

        head.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        head.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        head.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        head.Style.MeasureTrailingSpaces = True
        ' Adds a small gap between the right-aligned "W/O #:" label and the number.
        head.Cols(3).CellStyle.Padding.Left = "2mm"
        Dim sImgPath As String = SysFunc.ReturnUserDataPath.ToString
        Dim rImg As New RenderImage
        Using fImg As Image = Image.FromFile(sImgPath.ToString & "Logo.Bmp")
            rImg.Image = New Bitmap(fImg)
        End Using
        rImg.Height = "2.5cm"
        rImg.Width = "5.5cm"
        head.RowGroups(0, 2).Header = TableHeaderEnum.Page

        head.Cells(0, 1).RenderObject = rImg
        head.Cells(0, 1).SpanRows = 4

        head.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        head.Cells(0, 0).Style.FontSize = 12
        head.Cells(0, 0).Style.FontUnderline = True
        head.Cells(0, 0).Style.TextColor = Color.Red

        head.Cells(0, 2).Text = "W/O #:"
        head.Cells(0, 2).Style.FontSize = 14
        head.Cells(0, 2).Style.TextColor = Color.Red
        head.Cells(0, 3).Text = String.Format(" {0}", CStr(nOrderNum).ToString.Trim)
        head.Cells(0, 3).Style.TextColor = Color.Red
        head.Cells(0, 3).Style.FontSize = 18

        ' iRow stays 1 throughout; it only names the first row under the client name.
        iRow = 1

        Dim sCityProv, sTemp, sPhone, sTaxNo, sEmail As String
        sCityProv = ""
        sPhone = ""
        sTemp = ""

        sEmail = ""
        sTaxNo = ""
        Dim lRetry As Boolean
        Dim dTemp As New DataSet
        Dim ix As Int32
        Dim sSql1 As String

        lRetry = True
        sSql1 = "SELECT ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE, GSTNO FROM SYSVALUE"
        While lRetry = True
            Try
                Dim da As New VistaDB.Provider.VistaDBDataAdapter
                da.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSql1.ToString, SysVar.TConn)
                da.Fill(dTemp, "SYSVALUE")
                lRetry = False
                da.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lRetry = False
                    If Not dTemp.Tables.Contains("SYSVALUE") Then dTemp.Tables.Add("SYSVALUE")
                End If

            End Try
        End While

        For ix = 0 To dTemp.Tables("SYSVALUE").Rows.Count - 1
            sEmail = ""
            sTaxNo = dTemp.Tables("SYSVALUE").Rows(ix)("GSTNO").ToString.Trim

            sTemp = dTemp.Tables("SYSVALUE").Rows(ix)("ADDR1").ToString.Trim
            If dTemp.Tables("SYSVALUE").Rows(ix)("ADDR2").ToString.Trim.Length > 0 Then
                sTemp = sTemp & "   " & dTemp.Tables("SYSVALUE").Rows(ix)("ADDR2").ToString.Trim
            End If
            sCityProv = SysFunc.CityProv(dTemp.Tables("SYSVALUE").Rows(ix)("CITY").ToString, dTemp.Tables("SYSVALUE").Rows(ix)("PROVINCE").ToString, "").ToString.Trim
            sCityProv = sCityProv.ToString() & " " & dTemp.Tables("SYSVALUE").Rows(ix)("POSTALCODE").ToString.Trim

            sPhone = "Telephone " & SysFunc.ReturnPhoneFormat(dTemp.Tables("SYSVALUE").Rows(ix)("PHONE").ToString).ToString.Trim
            If dTemp.Tables("SYSVALUE").Rows(ix)("FAX").ToString.Trim.Length > 0 Then
                sPhone = sPhone.ToString() & "   FAX  " & SysFunc.ReturnPhoneFormat(dTemp.Tables("SYSVALUE").Rows(ix)("FAX").ToString).ToString.Trim()
            End If

            If dTemp.Tables("SYSVALUE").Rows(ix)("EMAIL").ToString.Trim.Length > 0 Then
                sEmail = sEmail.ToString & "E-mail Address: " & dTemp.Tables("SYSVALUE").Rows(ix)("EMAIL").ToString.Trim
            End If
            If dTemp.Tables("SYSVALUE").Rows(ix)("WEBSITE").ToString.Trim.Length > 0 Then
                sEmail = sEmail.ToString & "  Website: " & dTemp.Tables("SYSVALUE").Rows(ix)("WEBSITE").ToString.Trim
            End If
            sEmail = sEmail.ToString.Trim
        Next
        dTemp.Dispose()

        head.Cells(1, 1).Style.FontSize = 8
        head.Cells(iRow, 0).Style.FontSize = 8
        head.Cells(iRow, 0).Text = sTemp.ToString & vbCrLf & sCityProv.ToString.Trim & vbCrLf & sPhone.ToString & vbCrLf & sEmail.ToString
        ' The address block spans rows 1 to 3 here, one row fewer than in MakeHeader.
        head.Cells(iRow, 0).SpanRows = 3
        head.Cells(iRow, 0).Style.FontItalic = True
        head.Cells(iRow, 0).Style.TextAlignVert = AlignVertEnum.Center
        head.Cells(iRow, 2).Style.TextColor = Color.Blue

        ' The same license-code branch as in MakeHeader. Here the order date goes into column 3 of
        ' row 1 beside the blue column-2 cell, and other licenses also get the tax label and
        ' number in row 3.
        If SysVar.iLicCode = "R432FO65HN761295" Then
            If SysVar.TWOrderTable.Get("OrdDate").IsNull = False Then
                head.Cells(1, 3).Text = Format(SysVar.TWOrderTable.Get("OrdDate").Value, "MMM dd, yyyy")
                head.Cells(2, 2).Text = "         "
            Else
                head.Cells(2, 2).Text = "         "
            End If
        Else
            If SysVar.TWOrderTable.Get("OrdDate").IsNull = False Then
                head.Cells(1, 3).Text = Format(SysVar.TWOrderTable.Get("OrdDate").Value, "MMM dd, yyyy")
                head.Cells(2, 2).Text = "         "
                head.Cells(3, 2).Text = SysFunc.GetTaxText("GST", SysVar.TWOrderTable.Get("OrdDate").Value).ToString.Trim & " #: "

            Else
                head.Cells(2, 2).Text = "         "
                head.Cells(3, 2).Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " #: "
            End If
            head.Cells(3, 3).Text = sTaxNo.ToString.Trim

        End If

        head.Cols(2).Style.FontBold = True
        head.Cols(3).Style.FontBold = True

        head.Cols(2).Style.FontSize = 10
        head.Cols(3).Style.FontSize = 10

    End Sub

    ''' <summary>
    ''' Builds the page footer from the top down. It can start with an outstanding-balance row, when
    ''' ChkOutstanding is ticked and the order has a customer, and a "Service By" row, when ChkMech
    ''' is ticked. Then come an empty row, the LEGALWO legal text, the signature line with the
    ''' signature-of text, and a last row with thanks, a timestamp and the page count. With both
    ''' options ticked, the legal text lands in row 3 and the last row is 5. With neither ticked,
    ''' they are rows 1 and 3.
    ''' </summary>
    Private Sub MakeFooter()

        Dim foot As New RenderTable(Pdoc)
        Pdoc.PageLayout.PageFooter = foot
        Dim iRow As Int32

        iRow = 0

        ' The top grid line goes on row 0 whatever it holds, so the rule above the footer is
        ' always drawn.
        foot.Rows(0).Style.GridLines.Top = LineDef.Default
        If ChkOutstanding.Checked = True And DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim.Length > 0 Then
            If DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim.Length > 0 Then
                ' The balance from SysFunc.GetCustomerBalance is formatted with a dollar sign and
                ' two decimals, for example 1234.5 becomes "$1,234.50" and 0 becomes "$0.00".
                foot.Cells(iRow, 0).Text = "Total Invoices Outstanding: " & Format(SysFunc.GetCustomerBalance(DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString), "$###,###,##0.00")

            End If
            foot.Cells(iRow, 0).SpanCols = 3
            foot.Cells(iRow, 0).Style.FontSize = 10
            foot.Cells(iRow, 0).Style.FontBold = True
            foot.Cells(iRow, 0).Style.TextAlignVert = AlignVertEnum.Center
            foot.Cells(iRow, 0).CellStyle.Padding.Bottom = "2mm"

            iRow = iRow + 1

        End If

        If ChkMech.Checked = True Then
            foot.Cells(iRow, 0).Text = "Service By: " & DBFOpen.GetStrData(SysVar.TWOrderTable, "Mech").ToString.Trim
            foot.Cells(iRow, 0).SpanCols = 3
            foot.Cells(iRow, 0).Style.FontSize = 10
            foot.Cells(iRow, 0).Style.FontBold = True
            foot.Cells(iRow, 0).Style.TextAlignVert = AlignVertEnum.Center
            foot.Cells(iRow, 0).CellStyle.Padding.Bottom = "2mm"
            iRow = iRow + 1

        End If

        ' Leaves an empty row between the optional lines and the legal text.
        iRow = iRow + 1

        foot.Cells(iRow, 0).Text = DBFOpen.ReturnSysValueString("LEGALWO").ToString.Trim
        foot.Cells(iRow, 0).SpanCols = 3
        foot.Cells(iRow, 0).Style.FontSize = 6
        foot.Cells(iRow, 0).Style.FontItalic = True
        foot.Cells(iRow, 0).Style.TextAlignVert = AlignVertEnum.Center
        foot.Cells(iRow, 0).CellStyle.Padding.Bottom = "2mm"
        iRow = iRow + 1

        ' The text typed in TxtSigOf is printed after the blank signature line. It is the same
        ' text that SaveSigOf stores when the form closes.
        foot.Cells(iRow, 0).Text = "Authorization Signature & Name: _________________________________________   " & TxtSigOf.Text.ToString.Trim
        foot.Cells(iRow, 0).SpanCols = 3
        foot.Cells(iRow, 0).Style.FontSize = 10
        foot.Cells(iRow, 0).Style.FontBold = True
        foot.Cells(iRow, 0).Style.TextAlignVert = AlignVertEnum.Center
        foot.Cells(iRow, 0).CellStyle.Padding.Bottom = "2mm"
        iRow = iRow + 1

        foot.Cells(iRow, 0).Text = "Thank you for your business !"
        foot.Cells(iRow, 0).Style.FontItalic = True
        foot.Cells(iRow, 0).Style.FontSize = 9
        foot.Cells(iRow, 0).Style.TextColor = Color.Red


        ' The timestamp is the time the document was generated, not the order date. For an order
        ' whose CancelledWo flag is set, it is prefixed with CANCELLED.
        If DBFOpen.GetBooleanData(SysVar.TWOrderTable, "CancelledWo") = True Then
            foot.Cells(iRow, 1).Text = "CANCELLED  " & Format(Now, "MMM dd,yyyy h:mm tt")
        Else
            foot.Cells(iRow, 1).Text = Format(Now, "MMM dd,yyyy h:mm tt")
        End If

        foot.Cells(iRow, 1).Style.TextAlignHorz = AlignHorzEnum.Center

        ' C1Preview replaces [PageNo] and [PageCount] when it renders each page. The numbering
        ' starts from the PageNumberingChange set in MakeBody.
        foot.Cells(iRow, 2).Text = "Page: [PageNo] of [PageCount]"
        foot.Cells(iRow, 2).Style.TextAlignHorz = AlignHorzEnum.Right
        foot.Cells(iRow, 2).Style.FontBold = True
        foot.Cells(iRow, 2).Style.FontSize = 10

    End Sub


End Class
