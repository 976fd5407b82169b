' Builds a printable price list of the LABOUR table into the C1 document Pdoc and shows it through
' PreviewNew, either as a modal preview or from the print button. Load picks "Labour" or "Labor"
' (from RetIsItUS) into cLabSpell, which every tooltip, heading and window title reuses. Each
' button disables all three buttons, calls PrintLabList to fill Pdoc, calls Generate, passes Pdoc
' to PreviewNew, then calls Pdoc.Clear so the next click rebuilds from an empty document.
Imports VistaDB.Provider
Imports System.Data
Imports C1.C1Preview

Public Class PrLabList
  ''' <summary>
  ''' Spelling chosen in Load; it must be set before PrintLabList runs because the headings and
  ''' totals line concatenate it.
  ''' </summary>
  Dim cLabSpell As String

  ''' <summary>
  ''' Pdoc is disposed here, after both buttons' Clear calls, so the document is released only once
  ''' the form closes.
  ''' </summary>
  Private Sub PrLabList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    cLabSpell = Nothing
    Pdoc.Dispose()
    GC.Collect()
  End Sub
  ''' <summary>
  ''' Enter is turned into Tab so it moves focus to the next control; SuppressKeyPress stops the
  ''' Enter itself from reaching the focused control.
  ''' </summary>
  Private Sub PrLabList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = Keys.Enter Then
      System.Windows.Forms.SendKeys.Send("{Tab}")
      e.SuppressKeyPress = True
      e.Handled = True
    End If
  End Sub
  Private Sub PrLabList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    cLabSpell = "Labour"
    If RetIsItUS() = True Then cLabSpell = "Labor"
    ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print " & cLabSpell.ToString & " List")
    ToolTip.SetToolTip(Me.BtnPrint, "Print " & cLabSpell.ToString & " List directly to Printer")
    ToolTip.SetToolTip(Me.BtnPreview, "Preview " & cLabSpell.ToString & " List")
    Cursor.Current = Cursors.Default
  End Sub
  ''' <summary>
  ''' Setting DialogResult closes the form when it was opened with ShowDialog.
  ''' </summary>
  Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
  End Sub
  Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
    Cursor.Current = Cursors.WaitCursor
    BtnPreview.Enabled = False : BtnExit.Enabled = False : BtnPrint.Enabled = False
    PrintLabList()
    Pdoc.Generate()
    ' ShowDialog blocks, so Clear and the re-enabling of buttons happen only after the preview
    ' window is closed.
    Dim ReportView As New PreviewNew(Pdoc, cLabSpell.ToString & " Price List", False) : ReportView.ShowDialog(Me) : ReportView.Dispose() : Pdoc.Clear() : GC.Collect() : BtnPreview.Enabled = True : BtnExit.Enabled = True : BtnPrint.Enabled = True : Cursor.Current = Cursors.Default
  End Sub
  Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
    Cursor.Current = Cursors.WaitCursor
    BtnPreview.Enabled = False : BtnExit.Enabled = False : BtnPrint.Enabled = False : Cursor.Current = Cursors.WaitCursor
    PrintLabList()
    Pdoc.Generate()
    ' Same build as the preview, but the title differs, True is passed instead of False, and Show
    ' is used instead of ShowDialog.
    Dim ReportView As New PreviewNew(Pdoc, "Print " & cLabSpell.ToString & " Price List", True) : ReportView.Show(Me) : ReportView.Dispose() : Pdoc.Clear() : GC.Collect() : Me.Focus() : Cursor.Current = Cursors.Default : BtnPreview.Enabled = True : BtnExit.Enabled = True : BtnPrint.Enabled = True
  End Sub
  ''' <summary>
  ''' Fills two tables: iReportTitle becomes the page header, and iColsPrinted holds the column
  ''' headings, one row per record, then a shaded total block.
  ''' </summary>
  Private Sub PrintLabList()
    Dim x As Integer
    Dim iReportTitle As New RenderTable(Pdoc)
    Dim iColsPrinted As New RenderTable(Pdoc)

    Pdoc.PageLayout.PageSettings.BottomMargin = ".3in" : Pdoc.PageLayout.PageSettings.TopMargin = ".3in" : Pdoc.PageLayout.PageSettings.RightMargin = ".3in" : Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
    Pdoc.Style.FontName = "Times New Roman" : Pdoc.PageLayout.PageHeader = iReportTitle
    ' Proportional sizing lets the three title columns share the page width so cells align left,
    ' centre and right.
    iReportTitle.Cols(0).SizingMode = TableSizingModeEnum.Proportional
    iReportTitle.Cols(1).SizingMode = TableSizingModeEnum.Proportional
    iReportTitle.Cols(2).SizingMode = TableSizingModeEnum.Proportional
    iReportTitle.Style.Spacing.Bottom = "2mm"
    iReportTitle.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left : iReportTitle.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center : iReportTitle.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
    ' Row 0 spans all three columns so the client name is centred across the page.
    iReportTitle.Cells(0, 0).SpanCols = 3 : iReportTitle.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
    iReportTitle.Cells(0, 0).Text = iClientName.ToString.Trim : iReportTitle.Cells(0, 0).Style.FontSize = 12 : iReportTitle.Cells(0, 0).Style.FontBold = True : iReportTitle.Cells(0, 0).Style.FontUnderline = True
    iReportTitle.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy") : iReportTitle.Cells(1, 0).Style.FontSize = 10 : iReportTitle.Cells(1, 0).Style.FontBold = True
    iReportTitle.Cells(1, 1).Text = cLabSpell.ToString.ToUpper & " PRICE LIST" : iReportTitle.Cells(1, 1).Style.FontSize = 10 : iReportTitle.Cells(1, 1).Style.FontBold = True
    ' [PageNo] and [PageCount] are C1 tags filled in when Pdoc.Generate lays out pages.
    iReportTitle.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]" : iReportTitle.Cells(1, 2).Style.FontSize = 10 : iReportTitle.Cells(1, 2).Style.FontBold = True

    ' x is the next free row; row 0 holds column headings, so data starts at row 1.
    x = 1
    ' Marks row 0 as a header group so the column headings repeat at the top of each page.
    iColsPrinted.RowGroups(0, 1).PageHeader = True
    iColsPrinted.Cells(0, 0).Text = cLabSpell.ToString & " Code" : iColsPrinted.Cells(0, 1).Text = "Description" : iColsPrinted.Cells(0, 2).Text = "Price"
    iColsPrinted.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold) : iColsPrinted.Rows(0).Style.TextAlignVert = AlignVertEnum.Center : iColsPrinted.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center : iColsPrinted.Rows(0).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)
    iColsPrinted.Cols(0).Width = 1.6 : iColsPrinted.Cols(1).Width = 5.5 : iColsPrinted.Cols(2).Width = 1.0 : iColsPrinted.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
    Dim RecsPrinted As Long = 0

    Dim DsLabels As New DataSet

    Try
      Dim DaLabels As New VistaDBDataAdapter
      DaLabels.SelectCommand = (New VistaDBCommand("SELECT * FROM LABOUR ORDER BY LABNO", TConn)) : DaLabels.Fill(DsLabels, "LABOUR") : DaLabels.Dispose()
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "Labour Codes Database Connection - SQL Error")
      ' If the query fails, an empty LABOUR table is added so the loop below runs zero times and
      ' the report still prints with a total of 0.
      If Not DsLabels.Tables.Contains("LABOUR") Then DsLabels.Tables.Add("LABOUR")
    End Try

    For x1 = 0 To DsLabels.Tables("LABOUR").Rows.Count - 1
      RecsPrinted = RecsPrinted + 1
      iColsPrinted.Cells(x, 0).Text = DsLabels.Tables("LABOUR").Rows(x1).Item("LABNO").ToString.Trim
      iColsPrinted.Cells(x, 1).Text = DsLabels.Tables("LABOUR").Rows(x1).Item("DESCRIPT").ToString.Trim
      ' For example, a PRICE of 1234.5 formats as "$1,234.50".
      iColsPrinted.Cells(x, 2).Text = Format((DsLabels.Tables("LABOUR").Rows(x1).Item("PRICE")), "$###,###,##0.00")
      iColsPrinted.Rows(x).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
      x = x + 1
    Next
    ' After the loop x is one past the last data row; with 3 records, row 4 is shaded, row 5 holds
    ' the totals and row 6 is shaded.
    iColsPrinted.Rows(x).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225) : x = x + 1
    iColsPrinted.Cells(x, 0).Text = " TOTAL:" : iColsPrinted.Cells(x, 1).Text = "Total " & cLabSpell.ToString & " Records: " & Format(RecsPrinted, "###,###,##0") : iColsPrinted.Rows(x).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold) : x = x + 1
    iColsPrinted.Rows(x).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)

    iColsPrinted.CellStyle.FontSize = 9 : iColsPrinted.CellStyle.Padding.All = "1mm"
    iColsPrinted.Style.Borders.All = New LineDef("1pt", Color.Black) : iColsPrinted.Style.GridLines.All = New LineDef("1pt", Color.Black) : iColsPrinted.Style.GridLines.Horz = New LineDef("1pt", Color.Black) : iColsPrinted.Style.GridLines.Vert = New LineDef("1pt", Color.Black) ' Draw a black border
    Pdoc.Body.Children.Add(iColsPrinted)
    ' The dataset can be disposed here because its values have already been copied into the table
    ' cells as text.
    DsLabels.Dispose()
  End Sub

End Class
