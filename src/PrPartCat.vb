' Builds and shows a landscape parts inventory report grouped by parts category. It can be limited
' to one category, to active parts only, or both. The category code is typed in or picked from the
' LookPCat dialog, which hands its choice back through the shared SysVar.iStrData. On leaving the
' box, the code is checked against PARTCAT. Preview and Print each disable the inputs, call
' PrintPartList to fill Pdoc, generate it, pass it to PreviewNew and then clear Pdoc for the next
' run. Option Compare Text makes the string comparisons in this form, including the category break
' test, ignore case.
Option Compare Text

Imports C1.C1Preview
Imports C1.Win.C1Report
Imports C1.Win.C1Preview
Imports System.ComponentModel
Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Provider
Imports System.IO
Imports System.Math

Public Class PrPartCat

    ''' <summary>
    ''' SysVar.iStrData is set to a single space before the dialog opens, then read back only when
    ''' the dialog returns OK. On any other result the text box keeps whatever it held.
    ''' </summary>
    Private Sub LookPartCat()
        SysVar.iStrData = " "
        Dim GLook As New LookPCat(Me.TxtCatCode.Text.ToString)
        If GLook.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.TxtCatCode.Text = SysVar.iStrData.ToString
        End If
        GLook.Dispose()
    End Sub

    ''' <summary>
    ''' After Pdoc is disposed here, the form can no longer build a report.
    ''' </summary>
    Private Sub PrPartCat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrPartCat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter acts like Tab. SuppressKeyPress keeps the Enter key from also reaching the focused
        ' control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrPartCat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(Me.TxtCatCode, "Enter Parts Category Code. Press F5 or Double Click to search / browse Parts Category List. Leave blank for all.")

        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Parts List by Parts Category")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Parts List by Parts Category directly to Printer")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview Parts List by Parts Category")

        ToolTip.SetToolTip(Me.ChkActive, "Check - To Print Current Items Only. Remove Check to Print all Items")

        ' A blank code means all categories, both in validation and in PrintPartList. Upper casing
        ' makes typed codes match the form the lookup returns.
        Me.TxtCatCode.Text = ""

        Me.TxtCatCode.CharacterCasing = CharacterCasing.Upper

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes a form that was shown with ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click

        ' The inputs stay disabled while the report is built, so the category code and buttons
        ' cannot change mid-run.
        Cursor.Current = Cursors.WaitCursor

        Me.BtnPreview.Enabled = False
        Me.BtnExit.Enabled = False
        Me.BtnPrint.Enabled = False
        Me.TxtCatCode.Enabled = False

        PrintPartList()
        ' Generate lays out the content that PrintPartList added. The preview is shown modally
        ' with False as its third argument.
        Me.Pdoc.Generate()
        Dim DocPreview As New PreviewNew(Me.Pdoc, "Print Parts List By Part Category", False)

        DocPreview.ShowDialog(Me)
        DocPreview.Dispose()

        ' Clear empties Pdoc. PrintPartList adds a new table to Body on every call, so without
        ' this the tables would pile up across runs.
        Me.Pdoc.Clear()

        GC.Collect()

        Me.BtnPreview.Enabled = True
        Me.BtnExit.Enabled = True
        Me.BtnPrint.Enabled = True
        Me.TxtCatCode.Enabled = True

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click

        Cursor.Current = Cursors.WaitCursor

        Me.BtnPreview.Enabled = False
        Me.BtnExit.Enabled = False
        Me.BtnPrint.Enabled = False
        Me.TxtCatCode.Enabled = False

        PrintPartList()

        Me.Pdoc.Generate()
        ' Same sequence as Preview except True is passed and Show is used. Show returns at once,
        ' so Dispose, Clear and the re-enabling below run without waiting on the preview window.
        Dim DocPreview As New PreviewNew(Me.Pdoc, "Print Parts List By Part Category", True)
        DocPreview.Show(Me)
        DocPreview.Dispose()

        Me.Pdoc.Clear()

        GC.Collect()

        Me.Focus()

        Cursor.Current = Cursors.Default

        Me.BtnPreview.Enabled = True
        Me.BtnExit.Enabled = True
        Me.BtnPrint.Enabled = True
        Me.TxtCatCode.Enabled = True

    End Sub

    Private Sub TxtCatCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCatCode.DoubleClick
        LookPartCat()
    End Sub

    Private Sub TxtCatCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCatCode.KeyDown
        ' F5 opens the same category lookup as a double click.
        If e.KeyCode = Windows.Forms.Keys.F5 Then
            e.Handled = True
            LookPartCat()
        End If
    End Sub

    Private Sub TxtCatCode_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TxtCatCode.Validating

        ' A blank entry passes validation and means all categories.
        Dim CatCode As String = Me.TxtCatCode.Text.ToString.ToUpper.Trim

        Me.LblCatCode.ResetText()

        If CatCode.ToString.Trim.Length > 0 Then
            ' The code goes through SysFunc.FillInSpace with width 20, the same treatment
            ' PrintPartList gives the query parameter and group lookups.
            CatCode = SysFunc.FillInSpace(CatCode.ToString, 20)

            Dim RtnStr As String
            RtnStr = DBFOpen.ValidateIDReturnNameOrDecription("PARTCAT", "CATCODE", CatCode.ToString, "CATDESC", "").ToString.Trim
            ' An empty description result is taken as not on file. The box is cleared and Cancel
            ' keeps focus there, so the next attempt sees a blank box and passes.
            If RtnStr.ToString.Trim.Length > 0 Then
                Me.LblCatCode.Text = RtnStr.ToString.Trim
            Else
                MsgBox("Parts Category Code NOT on File.", MsgBoxStyle.Critical, "Parts Category Code Validation")
                Me.TxtCatCode.Clear()
                e.Cancel = True
            End If
        End If

    End Sub


    ''' <summary>
    ''' Builds the page header (Body) and the data table (Table) into Pdoc. It queries PARTS in
    ''' category then part order and writes one table row per part. A title row comes before each
    ''' category and a subtotal row after it, then a grand TOTAL row.
    ''' </summary>
    Private Sub PrintPartList()

        Dim RowCnt As Integer

        Dim I As Integer

        Dim Body As RenderTable = New RenderTable(Me.Pdoc)
        Dim Table As RenderTable = New RenderTable(Me.Pdoc)

        Me.Pdoc.PageLayout.PageSettings.Landscape = True
        Me.Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Me.Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Me.Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Me.Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Me.Pdoc.Style.FontName = "Times New Roman"

        ' Body is the page header, so it repeats on every page. Row 0 spans all three columns for
        ' the client name. Row 1 holds the date, the title and a page number that uses C1's
        ' [PageNo] and [PageCount] tags.
        Me.Pdoc.PageLayout.PageHeader = Body

        Body.Cols(0).SizingMode = TableSizingModeEnum.Auto
        Body.Cols(1).SizingMode = TableSizingModeEnum.Auto
        Body.Cols(2).SizingMode = TableSizingModeEnum.Auto

        Body.Style.Spacing.Bottom = "2mm"

        Body.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        Body.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        Body.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        Body.Cells(0, 0).SpanCols = 3
        Body.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        Body.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        Body.Cells(0, 0).Style.FontSize = 12
        Body.Cells(0, 0).Style.FontBold = True
        Body.Cells(0, 0).Style.FontUnderline = True

        Body.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        Body.Cells(1, 0).Style.FontSize = 10
        Body.Cells(1, 0).Style.FontBold = True

        Body.Cells(1, 1).Text = "PARTS INVENTORY LIST BY PARTS CATEGORY"
        Body.Cells(1, 1).Style.FontSize = 10
        Body.Cells(1, 1).Style.FontBold = True

        Body.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        Body.Cells(1, 2).Style.FontSize = 10
        Body.Cells(1, 2).Style.FontBold = True

        ' Row 0 of Table repeats at the top of each page as the column heading.
        Table.RowGroups(0, 1).PageHeader = True

        Table.Cells(0, 0).Text = "Part Code"
        Table.Cells(0, 1).Text = "Description"
        Table.Cells(0, 2).Text = "Barcode"
        Table.Cells(0, 3).Text = "Manufacturer Part #"
        Table.Cells(0, 4).Text = "Price"
        Table.Cells(0, 5).Text = "Qty. In Stock"
        Table.Cells(0, 6).Text = "Total Value"

        Table.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        Table.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        Table.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center

        Table.Rows(0).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)

        ' The seven widths add up to 10.6 units, which fits the landscape page inside the 0.3 inch
        ' margins.
        Table.Cols(0).Width = 1.7
        Table.Cols(1).Width = 3
        Table.Cols(2).Width = 1.4
        Table.Cols(3).Width = 1.5
        Table.Cols(4).Width = 1
        Table.Cols(5).Width = 1
        Table.Cols(6).Width = 1

        Table.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        Table.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        Table.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Rows start at 1 because row 0 is the heading. RowCnt always points at the next free row.
        RowCnt = 1
        Dim FirstTime As Boolean = True, FndItems As Boolean = False
        Dim ItemCnt As Long
        Dim TotItemCnt As Long = 0
        Dim TotItemSaleVal As Double
        Dim ItemSaleVal As Double
        Dim GrandTotVal As Double = 0.0
        Dim CatCodeStr As String
        Dim CatStrTitle As String

        Dim CatStr As String

        CatStr = Me.TxtCatCode.Text.ToString.Trim

        Me.LblMsg.Visible = True
        Me.LblMsg.Text = "Processing Inventory..."
        Me.LblMsg.Refresh()

        Dim DSet As New DataSet

        Dim FnameFields As String = "PARTNO, CATCODE, ACTIVE, DESCRIPT, BARCODE, FACTPARTNO, PRICE, QTY"

        Dim Fnames As String = "SELECT " & FnameFields.ToString & " FROM PARTS"

        ' Four query shapes are possible. For example, code BRAKE with Active checked gives "WHERE
        ' CATCODE = @CatCode AND ACTIVE = True". The code is bound as a parameter, not
        ' concatenated into the SQL.
        If CatStr.ToString.Length > 0 Then
            CatStr = SysFunc.FillInSpace(CatStr.ToString, 20)
            Fnames = Fnames.ToString & " WHERE CATCODE = @CatCode"
            If Me.ChkActive.Checked Then
                Fnames = Fnames.ToString & " AND ACTIVE = True"
            End If
        Else
            If Me.ChkActive.Checked Then
                Fnames = Fnames.ToString & " WHERE ACTIVE = True"
            End If
        End If

        ' Ordering by CATCODE keeps each category's rows together, which the control break in the
        ' loop depends on.
        Fnames = Fnames.ToString & " ORDER BY CATCODE, PARTNO"

        Try
            Dim DA As New VistaDBDataAdapter With {.SelectCommand = New VistaDBCommand(Fnames.ToString, SysVar.TConn)}
            If CatStr.ToString.Length > 0 Then
                DA.SelectCommand.Parameters.AddWithValue("@CatCode", CatStr.ToString)
            End If
            DA.Fill(DSet, "PARTS")
            DA.Dispose()
        Catch ex As Exception
            ' On a query error, an empty PARTS table is added so the loop below runs zero times
            ' and the report holds only a zero TOTAL row.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Inventory Database Connection - SQL Error")
            If Not DSet.Tables.Contains("PARTS") Then DSet.Tables.Add("PARTS")
        End Try

        CatCodeStr = ""

        ' CatCodeStr holds the current group's code. A new value in CATCODE closes the previous
        ' group's subtotal (skipped for the first row via FirstTime), resets the counters and
        ' writes a shaded title row.
        For I = 0 To DSet.Tables("PARTS").Rows.Count - 1

            If CatCodeStr.ToString.Trim.ToUpper <> DSet.Tables("PARTS").Rows(I).Item("CATCODE").ToString.Trim Then

                If FirstTime = False Then

                    TotItemCnt = TotItemCnt + ItemCnt
                    GrandTotVal = GrandTotVal + TotItemSaleVal

                    Table.Cells(RowCnt, 0).Text = CatCodeStr.ToString.Trim
                    Table.Cells(RowCnt, 1).Text = "Inventory Items: " & Format(ItemCnt, "###,###,##0")
                    Table.Cells(RowCnt, 6).Text = Format(TotItemSaleVal, "$###,###,##0.00")
                    Table.Rows(RowCnt).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

                    RowCnt = RowCnt + 1

                End If

                ItemCnt = 0
                TotItemSaleVal = 0

                CatCodeStr = DSet.Tables("PARTS").Rows(I).Item("CATCODE").ToString.Trim

                Me.LblMsg.Text = "Processing Part Category Code: " & CatCodeStr.ToString.Trim
                Me.LblMsg.Refresh()

                Table.Cells(RowCnt, 0).SpanCols = 7

                ' Padded for the PARTCAT description lookup. The comparison above trims it, so the
                ' padding does not cause false breaks.
                CatCodeStr = SysFunc.FillInSpace(CatCodeStr.ToString, 20)

                ' The title is the description, two spaces, then the code. If no description is
                ' found, it starts with the spaces.
                CatStrTitle = DBFOpen.ReturnNameOrDecription("PARTCAT", "CATCODE", CatCodeStr.ToString, "CATDESC", "").ToString.Trim & "  " & CatCodeStr.ToString.Trim

                Table.Cells(RowCnt, 0).Text = CatStrTitle.ToString
                Table.Cells(RowCnt, 0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                Table.Rows(RowCnt).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)

                RowCnt = RowCnt + 1

            End If

            FirstTime = False

            ItemCnt = ItemCnt + 1

            Me.LblMsg.Text = "Processing Part #: " & DSet.Tables("PARTS").Rows(I).Item("PARTNO").ToString.Trim
            Me.LblMsg.Refresh()

            Table.Cells(RowCnt, 0).Text = DSet.Tables("PARTS").Rows(I).Item("PARTNO").ToString.Trim
            Table.Cells(RowCnt, 1).Text = DSet.Tables("PARTS").Rows(I).Item("DESCRIPT").ToString.Trim
            Table.Cells(RowCnt, 2).Text = DSet.Tables("PARTS").Rows(I).Item("BARCODE").ToString.Trim
            Table.Cells(RowCnt, 3).Text = DSet.Tables("PARTS").Rows(I).Item("FACTPARTNO").ToString.Trim
            Table.Cells(RowCnt, 4).Text = Format(DSet.Tables("PARTS").Rows(I).Item("PRICE"), "$###,###,##0.00")
            Table.Cells(RowCnt, 5).Text = Format(DSet.Tables("PARTS").Rows(I).Item("QTY"), "###,###,##0")

            ' Line value is price times quantity. For example, 12.50 × 4 gives 50.00. It is added
            ' to the group total, and then to GrandTotVal when the group closes.
            ItemSaleVal = DSet.Tables("PARTS").Rows(I).Item("PRICE") * DSet.Tables("PARTS").Rows(I).Item("QTY")
            Table.Cells(RowCnt, 6).Text = Format(ItemSaleVal, "###,###,##0.00")

            Table.Rows(RowCnt).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)

            TotItemSaleVal = TotItemSaleVal + ItemSaleVal

            RowCnt = RowCnt + 1

            FndItems = True

        Next I

        ' The loop writes a subtotal only when the code changes, so the last group's subtotal is
        ' written here. For rows A, A, B the table gets title A, two parts, subtotal A (2 items),
        ' title B, one part, subtotal B, then TOTAL with 3 items.
        If FndItems = True Then

            TotItemCnt = TotItemCnt + ItemCnt
            GrandTotVal = GrandTotVal + TotItemSaleVal

            Table.Cells(RowCnt, 0).Text = CatCodeStr.ToString.Trim
            Table.Cells(RowCnt, 1).Text = "Inventory Items: " & Format(ItemCnt, "###,###,##0")
            Table.Cells(RowCnt, 6).Text = Format(TotItemSaleVal, "$###,###,##0.00")
            Table.Rows(RowCnt).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

            RowCnt = RowCnt + 1

        End If

        ' The TOTAL row is written even when no rows were found, showing 0 items and $0.00.
        Table.Cells(RowCnt, 0).Text = " TOTAL:"
        Table.Cells(RowCnt, 1).Text = "Total Inventory Items: " & Format(TotItemCnt, "###,###,##0")
        Table.Cells(RowCnt, 6).Text = Format(GrandTotVal, "$###,###,##0.00")
        Table.Rows(RowCnt).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

        Table.Rows(RowCnt).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)

        ' These styles go on after the rows are filled and apply to the whole table. Each row's
        ' earlier font setting still decides bold or regular.
        Table.CellStyle.FontSize = 9
        Table.CellStyle.Padding.All = "1mm"

        Table.Style.Borders.All = New LineDef("1pt", System.Drawing.Color.Black)
        Table.Style.GridLines.All = New LineDef("1pt", System.Drawing.Color.Black)

        Table.Style.GridLines.Horz = New LineDef("1pt", System.Drawing.Color.Black)
        Table.Style.GridLines.Vert = New LineDef("1pt", System.Drawing.Color.Black)

        ' This adds one table per call. The callers clear Pdoc after showing it.
        Me.Pdoc.Body.Children.Add(Table)

        DSet.Dispose()

        Me.LblMsg.Visible = False

    End Sub

End Class
