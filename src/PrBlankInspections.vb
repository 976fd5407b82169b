Imports C1.C1Preview


''' <summary>
''' Dialog that builds a blank inspection sheet into Pdoc and hands it to PreviewNew for preview or
''' printing.
''' </summary>
Public Class PrBlankInspections

    Private Sub PrBlankInspections_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Blank Inspection Sheet")
        ToolTip.SetToolTip(BtnPrint, "Print Blank Inspection Sheet directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Blank Inspection Sheet")

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub PrBlankInspections_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' After this the form's Pdoc is disposed, so this instance must not be used for another
        ' Preview or Print.
        Pdoc.Dispose()
        GC.Collect()

    End Sub

    ''' <summary>
    ''' KeyPreview is on, so the form sees Enter before the focused control and turns it into Tab;
    ''' suppressing the key keeps the focused button from also acting on that Enter.
    ''' </summary>
    Private Sub PrBlankInspections_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click

        ' Setting DialogResult closes the form when it was opened with ShowDialog, and the caller
        ' gets OK.
        DialogResult = DialogResult.OK

    End Sub

    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click

        Cursor.Current = Cursors.WaitCursor

        ' The buttons stay disabled while Pdoc is built and shown, so another click cannot start a
        ' second build into the same document.
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False

        ' Call Print Blank Inspection Sheet Routine
        PrintBlankInspectionSheet()

        '' Auto generates output display
        Pdoc.Generate()

        Dim preview As PreviewNew = New PreviewNew(Pdoc, "Print Blank Inspection Sheet", False)
        ' ShowDialog blocks, so the Dispose and Pdoc.Clear below run only after the preview window
        ' is closed.
        preview.ShowDialog(Me) ' If no form is passed, the preview window doesn't know that it should close when the app closes.
        preview.Dispose()

        '' Clear the preview document
        Pdoc.Clear()
        GC.Collect()

        Me.Focus()

        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Cursor.Current = Cursors.WaitCursor

        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False

        Cursor.Current = Cursors.WaitCursor

        ' Call Print Blank Inspection Sheet Routine
        PrintBlankInspectionSheet()

        '' Auto generates output display
        Pdoc.Generate()

        Dim Preview As PreviewNew = New PreviewNew(Pdoc, "Print Blank Inspection Sheet", True)
        Preview.Show(Me) ' If no form is passed, the preview window doesn't know that it should close when the app closes.
        Preview.Dispose()

        '' Clear the preview document
        Pdoc.Clear()
        GC.Collect()

        Me.Focus()
        Cursor.Current = Cursors.Default

        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
    End Sub

    ''' <summary>
    ''' Each call sets the page header again and appends two new tables to Pdoc.Body, so Pdoc must
    ''' be cleared between runs or the tables repeat.
    ''' </summary>
    Private Sub PrintBlankInspectionSheet()
        Cursor.Current = Cursors.WaitCursor

        Dim i As Integer
        Dim z As Integer

        ' First Table in Report is Header Title
        Dim RptHdr As New C1.C1Preview.RenderTable(Pdoc)

        ' Second Table in Report is Row Labels, Values, Comments
        Dim RptTbl1 As New C1.C1Preview.RenderTable(Pdoc)

        ' Dimensions of Page Margins
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        ' Dimensions of Document Font
        Pdoc.Style.FontName = "Times New Roman"

        ' Added report header at top of page. Header only end when report ends.
        Pdoc.PageLayout.PageHeader = RptHdr

        ' Initialize column sizing in section of Report Header 
        RptHdr.Cols(0).SizingMode = TableSizingModeEnum.Proportional
        RptHdr.Cols(1).SizingMode = TableSizingModeEnum.Proportional
        RptHdr.Cols(2).SizingMode = TableSizingModeEnum.Proportional

        RptHdr.Style.Spacing.Bottom = "2mm"

        ' Contents of Page Header
        RptHdr.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        RptHdr.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        RptHdr.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Row 0 spans all three columns so the client name is centred across the full width; row 1
        ' uses columns 1 and 2, with column 0 left empty.
        RptHdr.Cells(0, 0).SpanCols = 3
        RptHdr.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        RptHdr.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        RptHdr.Cells(0, 0).Style.FontSize = 12
        RptHdr.Cells(0, 0).Style.FontBold = True
        RptHdr.Cells(0, 0).Style.FontUnderline = True

        RptHdr.Cells(1, 1).Text = "INSPECTION SHEET"
        RptHdr.Cells(1, 1).Style.FontSize = 10
        RptHdr.Cells(1, 1).Style.FontBold = True

        ' [PageNo] and [PageCount] are filled in at generation time, and because this table is the
        ' page header they appear on every page.
        RptHdr.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        RptHdr.Cells(1, 2).Style.FontSize = 10
        RptHdr.Cells(1, 2).Style.FontBold = True

        ' Column headings and widths in section of Report Table of Values
        RptTbl1.Cells(0, 0).Text = "CUSTOMER NAME"
        RptTbl1.Cells(0, 1).Text = "TELEPHONE #"
        RptTbl1.Cells(0, 2).Text = "UNIT #"
        RptTbl1.Cells(0, 3).Text = "DECAL #"
        RptTbl1.Cells(0, 4).Text = "DATE"
        RptTbl1.Cells(0, 5).Text = "MILEAGE"

        ' Row 0 repeats at the top of each page if the table breaks across pages.
        RptTbl1.RowGroups(0, 1).PageHeader = True

        ' Widths use the document's default unit and total 7.7.
        RptTbl1.Cols(0).Width = 2.5
        RptTbl1.Cols(1).Width = 1.1
        RptTbl1.Cols(2).Width = 0.8
        RptTbl1.Cols(3).Width = 1.0
        RptTbl1.Cols(4).Width = 1.1
        RptTbl1.Cols(5).Width = 1.2

        '' Header Sizing for Report of Values
        RptTbl1.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        RptTbl1.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        RptTbl1.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        RptTbl1.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        ' Create 1st line for Data Entry
        i = 1

        ' Setting text creates row 1, and the spaces plus the 3mm top padding leave an empty line
        ' to write on.
        RptTbl1.Cells(i, 0).Text = "    "
        RptTbl1.Rows(i).CellStyle.Padding.Top = "3mm"

        ' Create next line for Column Marker
        i += 1

        ' Row 2 spans all 6 columns as a shaded closing bar; the spaces give it a height.
        RptTbl1.Cells(i, 0).SpanCols = 6
        RptTbl1.Rows(i).Style.BackColor = Color.FromArgb(225, 225, 225)

        RptTbl1.Cells(i, 0).Text = "  "
        RptTbl1.Rows(i).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

        ' Execute Overall Formatting
        RptTbl1.CellStyle.FontSize = 9
        RptTbl1.CellStyle.Padding.All = "1mm"

        ' Construct Border Outlining
        RptTbl1.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)

        ' Construct Grid Lines
        RptTbl1.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        RptTbl1.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        RptTbl1.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)

        ' Adding the report table to the body of the report
        Pdoc.Body.Children.Add(RptTbl1)

        Dim RptTbl2 As New C1.C1Preview.RenderTable(Pdoc)

        RptTbl2.Cells(0, 0).Text = "NO."
        RptTbl2.Cells(0, 1).Text = "CLAMP"
        RptTbl2.Cells(0, 2).Text = "PUSH ROD - L"
        RptTbl2.Cells(0, 3).Text = "PUSH ROD - R"
        RptTbl2.Cells(0, 4).Text = "THICKNESS - L"
        RptTbl2.Cells(0, 5).Text = "THICKNESS - R"
        RptTbl2.Cells(0, 6).Text = "CAM ROTATION - L"
        RptTbl2.Cells(0, 7).Text = "CAM ROTATION - R"

        RptTbl2.RowGroups(0, 1).PageHeader = True

        ' These widths total 7.7, the same as the first table's 7.7.
        RptTbl2.Cols(0).Width = 0.4
        RptTbl2.Cols(1).Width = 1.0
        RptTbl2.Cols(2).Width = 1.0
        RptTbl2.Cols(3).Width = 1.0
        RptTbl2.Cols(4).Width = 1.0
        RptTbl2.Cols(5).Width = 1.0
        RptTbl2.Cols(6).Width = 1.15
        RptTbl2.Cols(7).Width = 1.15

        '' Header Sizing for Report of Values
        RptTbl2.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        RptTbl2.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        RptTbl2.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        RptTbl2.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        ' Create 1st line for Data Entry
        i = 1

        ' This writes four numbered rows, 1 to 4, leaving i at 5 for the closing bar.
        For z = 1 To 4
            RptTbl2.Cells(i, 0).Text = CStr(z)
            RptTbl2.Cells(i, 0).Style.TextAlignHorz = AlignHorzEnum.Center
            RptTbl2.Rows(i).CellStyle.Padding.Top = "4mm"

            i += 1
        Next z

        ' Create next line for Column Marker
        RptTbl2.Cells(i, 0).SpanCols = 8
        ' Row i, which is 5, spans all 8 columns as a shaded closing bar.
        RptTbl2.Rows(i).Style.BackColor = Color.FromArgb(225, 225, 225)

        RptTbl2.Cells(i, 0).Text = "  "
        RptTbl2.Rows(i).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

        ' Execute Overall Formatting
        RptTbl2.CellStyle.FontSize = 9
        RptTbl2.CellStyle.Padding.All = "1mm"

        ' Construct Border Outlining
        RptTbl2.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)

        ' Construct Grid Lines
        RptTbl2.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        RptTbl2.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        RptTbl2.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)

        ' Adding the report table to the body of the report
        Pdoc.Body.Children.Add(RptTbl2)

    End Sub
End Class
