' Builds a landscape parts-inventory report from the PARTS table, sorted by location and then part
' number, and shows it for preview or printing. Both report buttons follow the same order: clear
' the shared Pdoc, fill it through PrintPartByLocation, call Generate, pass it to PreviewNew, then
' clear it again. PrintPartByLocation reads the rows through TConn and builds a page-header table
' and a body table with one row per part plus a totals row. ChkActive decides whether inactive
' parts are left out.
Imports C1.C1Preview
Imports VistaDB.DDA, VistaDB.Provider

Public Class PrPartLoc
    Private Sub PrPartLoc_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc is shared by both report buttons, so it is disposed only here, when the form
        ' closes, and not after each run.
        Pdoc.Dispose() : GC.Collect()
    End Sub

    Private Sub PrPartLoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Turns Enter into Tab so it moves to the next control, and suppresses the Enter key
            ' itself.
            SendKeys.Send("{Tab}") : e.SuppressKeyPress = True : e.Handled = True
        End If
    End Sub

    Private Sub PrPartLoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Parts Inventory List by Location")
        ToolTip.SetToolTip(BtnPrint, "Print Parts Inventory List by Location directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Parts Inventory List by Location")
        ToolTip.SetToolTip(ChkActive, "Print Current Parts Inventory Items. Remove Check for all")
        ' The report lists only active parts by default.
        ChkActive.Checked = True : Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK : Return
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        ' The buttons stay disabled while Pdoc is being filled, so a second click cannot start
        ' another build on the same document.
        Cursor.Current = Cursors.WaitCursor : BtnPreview.Enabled = False : BtnExit.Enabled = False : BtnPrint.Enabled = False
        ' Clearing first stops content from an earlier run being added to Body again, and Generate
        ' must come after the build so the page tags in the header are filled.
        Pdoc.Clear() : PrintPartByLocation() : Pdoc.Generate()
        ' The False flag here and True in BtnPrint_Click is the only difference between the two
        ' PreviewNew calls.
        Dim oFrm As New PreviewNew(Pdoc, "Print Parts Inventory List by Location", False) : oFrm.ShowDialog(Me) : oFrm.Dispose()
        ' Clearing after the dialog closes drops the generated pages until the next run.
        Pdoc.Clear() : GC.Collect() : BtnPreview.Enabled = True : BtnExit.Enabled = True : BtnPrint.Enabled = True
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Cursor.Current = Cursors.WaitCursor : BtnPreview.Enabled = False : BtnExit.Enabled = False : BtnPrint.Enabled = False
        Pdoc.Clear() : PrintPartByLocation() : Pdoc.Generate()
        Dim oFrm As New PreviewNew(Pdoc, "Print Parts Inventory List by Location", True) : oFrm.Show(Me) : oFrm.Dispose()
        Pdoc.Clear() : GC.Collect() : Me.Focus() : Cursor.Current = Cursors.Default
        BtnPreview.Enabled = True : BtnExit.Enabled = True : BtnPrint.Enabled = True
    End Sub

    Private Sub PrintPartByLocation()
        Dim DaView As VistaDBDataAdapter = Nothing
        Dim DsView As New DataSet
        Dim sView, sSQL As String
        Dim I As Integer
        ' The checkbox is read once, so changing it during a run has no effect on that run.
        Dim iActive As Boolean = ChkActive.Checked
        Dim rt1, rt2 As RenderTable
        Dim dAmount, dTotal As Double
        Dim n, iNo As Integer

        LblMsg.Visible = True : LblMsg.Text = "Processing Part Inventory List by Location..." : LblMsg.Refresh()
        ' This column list is the SELECT list, and every field the loop reads must appear in it.
        sView = "PARTNO, LOCATION, ACTIVE, DESCRIPT, FACTPARTNO, PRICE, QTY"

        sSQL = "SELECT " & sView.ToString & " FROM PARTS"
        If iActive = True Then
            sSQL = sSQL.ToString & " WHERE ACTIVE = True"
        End If
        ' Ordering by LOCATION and then PARTNO keeps parts at the same location together in the
        ' report.
        sSQL = sSQL.ToString() & " ORDER BY LOCATION, PARTNO"
        Try
            DaView = New VistaDBDataAdapter With {.SelectCommand = New VistaDBCommand(sSQL.ToString, TConn)}
            DaView.Fill(DsView, "PARTS")
        Catch ex As Exception
            ' On a query error the method returns with Pdoc still empty, and the caller still
            ' calls Generate on it.
            MsgBox(ex.Message, vbCritical, "Parts Inventory - SQL Error")
            DsView.Dispose() : LblMsg.Visible = False : Return
        Finally
            ' Runs on both paths; only the adapter and command are disposed, and the filled
            ' DataSet stays usable.
            If DaView IsNot Nothing Then DaView.SelectCommand.Dispose() : DaView.Dispose()
        End Try
        '=============================================================================================================
        rt1 = New RenderTable(Pdoc) : rt2 = New RenderTable(Pdoc)
        Pdoc.PageLayout.PageSettings.Landscape = True : Pdoc.PageLayout.PageSettings.BottomMargin = ".3in" : Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in" : Pdoc.PageLayout.PageSettings.LeftMargin = ".3in" : Pdoc.Style.FontName = "Times New Roman"
        ' rt1 is set as the page header, so the client name, date and page count repeat on every
        ' page.
        Pdoc.PageLayout.PageHeader = rt1
        rt1.Cols(0).SizingMode = TableSizingModeEnum.Proportional : rt1.Cols(1).SizingMode = TableSizingModeEnum.Proportional
        rt1.Cols(2).SizingMode = TableSizingModeEnum.Proportional : rt1.Style.Spacing.Bottom = "2mm"
        rt1.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Near : rt1.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rt1.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Far
        rt1.Cells(0, 0).SpanCols = 3 : rt1.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center : rt1.Cells(0, 0).Text = iClientName.ToString.Trim
        rt1.Cells(0, 0).Style.FontSize = 12 : rt1.Cells(0, 0).Style.FontBold = True : rt1.Cells(0, 0).Style.FontUnderline = True
        rt1.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy") : rt1.Cells(1, 0).Style.FontSize = 10 : rt1.Cells(1, 0).Style.FontBold = True
        rt1.Cells(1, 1).Text = "Parts Inventory List by Location" : rt1.Cells(1, 1).Style.FontSize = 10 : rt1.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are page tags that the preview library fills in during
        ' Generate.
        rt1.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]" : rt1.Cells(1, 2).Style.FontSize = 10 : rt1.Cells(1, 2).Style.FontBold = True
        '================================================================================================================
        rt2.RowGroups(0, 1).PageHeader = True : rt2.Cells(0, 0).Text = "LOCATION" : rt2.Cells(0, 1).Text = "PART CODE"
        rt2.Cells(0, 2).Text = "DESCRIPTION" : rt2.Cells(0, 3).Text = "MANUFACTURER PART #" : rt2.Cells(0, 4).Text = "PRICE"
        rt2.Cells(0, 5).Text = "QTY. IN STOCK" : rt2.Cells(0, 6).Text = "TOTAL VALUE"
        rt2.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold) : rt2.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        rt2.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center : rt2.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        ' The seven column widths add up to 10.3.
        rt2.Cols(0).Width = 1.4 : rt2.Cols(1).Width = 1.7 : rt2.Cols(2).Width = 3.2
        rt2.Cols(3).Width = 1.4 : rt2.Cols(4).Width = 0.8 : rt2.Cols(5).Width = 0.8
        rt2.Cols(6).Width = 1.0 : rt2.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Far : rt2.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Far
        rt2.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Far

        ' iNo starts at 1 because row 0 holds the titles; after the loop iNo equals n + 1, which
        ' is the row for the totals.
        iNo = 1 : dTotal = 0 : n = 0
        ' The default view has no filter, so its count matches Rows and the rows come in the ORDER
        ' BY order.
        For I = 0 To DsView.Tables("PARTS").DefaultView.Count - 1
            LblMsg.Text = "Processing Part Category Code: " & DsView.Tables("PARTS").Rows(I).Item("PARTNO").ToString.Trim : LblMsg.Refresh()
            n = n + 1 : rt2.Cells(iNo, 0).Text = DsView.Tables("PARTS").Rows(I).Item("LOCATION").ToString.Trim
            rt2.Cells(iNo, 1).Text = DsView.Tables("PARTS").Rows(I).Item("PARTNO").ToString.Trim
            rt2.Cells(iNo, 2).Text = DsView.Tables("PARTS").Rows(I).Item("DESCRIPT").ToString.Trim
            rt2.Cells(iNo, 3).Text = DsView.Tables("PARTS").Rows(I).Item("FACTPARTNO").ToString.Trim
            rt2.Cells(iNo, 4).Text = Format(DsView.Tables("PARTS").Rows(I).Item("PRICE"), "$###,###,##0.00")
            rt2.Cells(iNo, 5).Text = Format(DsView.Tables("PARTS").Rows(I).Item("QTY"), "###,###,##0")
            ' The line value is price times quantity, for example 2.50 × 4 = 10.00, and it is
            ' added to dTotal below.
            dAmount = DsView.Tables("PARTS").Rows(I).Item("PRICE") * DsView.Tables("PARTS").Rows(I).Item("QTY")
            ' Line values are printed without a dollar sign, while the total below has one; for
            ' example 1234.5 prints as "1,234.50".
            rt2.Cells(iNo, 6).Text = Format(dAmount, "###,###,##0.00")
            rt2.Rows(iNo).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
            dTotal = dTotal + dAmount : iNo = iNo + 1
        Next
        ' For three parts, rows 1 to 3 hold the data and row 4 gets the totals with a count of 3.
        rt2.Cells(iNo, 1).Text = " TOTAL:" : rt2.Cells(iNo, 2).Text = "Total Inventory Items: " & Format(n, "###,###,##0")
        rt2.Cells(iNo, 6).Text = Format(dTotal, "$###,###,##0.00")
        rt2.Rows(iNo).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold) : rt2.Rows(iNo).Style.BackColor = Color.FromArgb(225, 225, 225)

        '================================================================
        rt2.CellStyle.FontSize = 9 : rt2.CellStyle.Padding.All = "1mm"
        ' Every border and grid line is set to 1pt black, so every cell is boxed.
        rt2.Style.Borders.All = New LineDef("1pt", Color.Black) : rt2.Style.GridLines.All = New LineDef("1pt", Color.Black)
        rt2.Style.GridLines.Horz = New LineDef("1pt", Color.Black) : rt2.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        '================================================================
        Pdoc.Body.Children.Add(rt2)
        '================================================================
        DsView.Dispose()
        ' The cells already hold their text, so the DataSet can be disposed before the caller
        ' generates the report.
        LblMsg.Visible = False
    End Sub

End Class
