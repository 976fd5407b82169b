''' <summary>
''' Builds a parts inventory report in the shared C1 preview document Pdoc, then shows it for
''' preview or printing. Both buttons check the as-of date, lock the controls with BtnSet, and pick
''' one of two builders. PrintPartList reads the current PARTS quantities when the date is today or
''' later. InvetoryAsOfDate rebuilds each part's quantity for an earlier date from its initial
''' quantity plus adjustments, minus invoiced and uninvoiced work-order sales, using the three
''' Return functions. Each builder sets Pdoc's page header and appends one grid to its body; the
''' button handler then generates the document, passes it to PreviewNew and clears it so the next
''' run starts empty.
''' </summary>
Public Class PrParts

#Region "Form - Events"
    Private Sub PrParts_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc is reused by every report run on this form, so it is released only when the form
        ' closes, not after each preview.
        Pdoc.Dispose()                                             '...Dispose of Report Document
        GC.Collect()                                               '...Recover Ram space
    End Sub
    Private Sub PrParts_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into a Tab so the user can step through the date and check boxes with
        ' Enter; suppressing the key press keeps the original Enter from also reaching the focused
        ' control.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Sets the tooltips and defaults the as-of date to today, which sends a first run down the
    ''' current-stock path.
    ''' </summary>
    Private Sub PrParts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Parts Inventory List")
        ToolTip.SetToolTip(BtnPrint, "Print Parts Inventory List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Parts Inventory List")
        ToolTip.SetToolTip(ChkPartCode, "Check - To Sort Report by Inventory Parts Code")
        ToolTip.SetToolTip(ChkFact, "Check - To Sort Report by Factory Part #")
        ToolTip.SetToolTip(ChkBarcode, "Check - To Sort Report by Barcode Number")
        ToolTip.SetToolTip(ChkActive, "Check - To Print Current Items Only. Remove Check to Print all Items")
        ToolTip.SetToolTip(C1DToDate, "Print Inventory as of this date")
        C1DToDate.Value = Now                                                   '...Initialize Date Fields to today
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
#End Region

#Region "Form - Set Buttons"
    ''' <summary>
    ''' Enables or disables every input and button together. The handlers call it with False before
    ''' building a report and with True afterwards, so the buttons cannot be clicked again while a
    ''' build is using the shared Pdoc.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnExit.Enabled = lSet
        BtnPreview.Enabled = lSet
        BtnPrint.Enabled = lSet
        ChkActive.Enabled = lSet
        ChkBarcode.Enabled = lSet
        ChkFact.Enabled = lSet
        ChkPartCode.Enabled = lSet
        C1DToDate.Enabled = lSet
    End Sub
#End Region

#Region "Form - Button Exit"
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog and returns OK
        ' to the caller; FormClosing then disposes Pdoc.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
#End Region

#Region "Form - Button Preview"
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        ' The date control can hold DBNull, and the builders and Return functions all convert it
        ' with CDate, so an empty date is refused here before any control or document state
        ' changes.
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Inventory as of Date required", MsgBoxStyle.Critical, "Inventory as of Date Validation")
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor                     '...Set Cursor
        ' The controls stay disabled until the modal preview below has closed.
        BtnSet(False)
        ' Only the date parts are compared, so today or any later day takes the current-stock
        ' path: today or tomorrow uses PARTS.QTY, while yesterday goes to the rebuild in
        ' InvetoryAsOfDate.
        If CDate(C1DToDate.Value).Date >= Now.Date Then         '...Inventory as of Todays Date
            PrintPartList()
        Else
            InvetoryAsOfDate()
        End If
        ' Generate lays out the header and body tables the builder just attached to Pdoc; it must
        ' run before PreviewNew receives the document.
        Pdoc.Generate()                                             '...Finished Generate Report

        Dim PreviewScreen As New PreviewNew(Pdoc, "Print Parts Inventory List", False)
        ' Shown modally, so the lines below run only after the user closes the preview window.
        PreviewScreen.ShowDialog(Me)
        PreviewScreen.Dispose()
        ' Clearing empties Pdoc's body so the next click does not append a second grid after this
        ' one; the page header is reassigned by each builder.
        Pdoc.Clear()
        GC.Collect()                                                '...Recover Ram space
        BtnSet(True)
        System.Windows.Forms.Cursor.Current = Cursors.Default                        '...Set Cursor
    End Sub
#End Region

#Region "Form - Button Print"
    ''' <summary>
    ''' Follows the same steps as the preview handler. The differences are the True passed to
    ''' PreviewNew and a non-modal Show, so the lines after it run at once rather than when that
    ''' window closes.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Inventory as of Date required", MsgBoxStyle.Critical, "Inventory as of Date Validation")
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor                     '...Set Cursor
        BtnSet(False)

        If CDate(C1DToDate.Value).Date >= Now.Date Then         '...Inventory as of Todays Date
            PrintPartList()
        Else
            InvetoryAsOfDate()
        End If
        Pdoc.Generate()                                             '...Finished Generate Report
        Dim PreviewScreen As New PreviewNew(Pdoc, "Print Parts Inventory List", True)
        PreviewScreen.Show(Me)
        PreviewScreen.Dispose()
        Pdoc.Clear()
        GC.Collect()                                                '...Recover Ram space
        Me.Focus()

        System.Windows.Forms.Cursor.Current = Cursors.Default
        BtnSet(True)
    End Sub
#End Region

#Region "Form - Check Options and Pricing"
    ''' <summary>
    ''' The three sort boxes act like radio buttons that can also all be off. Checking one clears
    ''' the other two, and this does not cascade because each handler only acts when its own box
    ''' becomes checked. With none checked, the parts query gets no ORDER BY and rows come back in
    ''' database order.
    ''' </summary>
    Private Sub ChkPartCode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPartCode.CheckedChanged
        If ChkPartCode.Checked = True Then
            ChkFact.Checked = False
            ChkBarcode.Checked = False
        End If
    End Sub
    Private Sub ChkFact_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkFact.CheckedChanged
        If ChkFact.Checked = True Then
            ChkPartCode.Checked = False
            ChkBarcode.Checked = False
        End If
    End Sub
    Private Sub ChkBarcode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkBarcode.CheckedChanged
        If ChkBarcode.Checked = True Then
            ChkFact.Checked = False
            ChkPartCode.Checked = False
        End If
    End Sub
#End Region

#Region "PrintPartList() - Report Current Used Inventory"
    ''' <summary>
    ''' Builds the report for today or a later date from the quantity stored on each part. It
    ''' creates a three-column page header and a seven-column grid with one row per part, followed
    ''' by a total row with the item count and the summed value.
    ''' </summary>
    Private Sub PrintPartList()
        Dim lRow As Integer
        ' rptPage becomes the page header repeated on every page; rptTable is the body grid added
        ' to Pdoc at the end.
        Dim rptPage As New C1.C1Preview.RenderTable(Pdoc)
        Dim rptTable As New C1.C1Preview.RenderTable(Pdoc)

        '...Set Header Settings
        Pdoc.PageLayout.PageSettings.Landscape = False
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        ' Assigning the header replaces any header left from an earlier run, since Pdoc is reused.
        Pdoc.PageLayout.PageHeader = rptPage

        '...Set Totals
        rptPage.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Fixed
        rptPage.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Fixed
        rptPage.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Fixed
        rptPage.Style.Spacing.Bottom = "2mm"                ' Add spacing below grid

        rptPage.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left           '...Justify Left
        rptPage.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center         '...Justify Center
        rptPage.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right            '...Justify Right

        ' Row 0 spans all three columns so the client name is centered across the page. Row 1 uses
        ' the three fixed columns for date, title and page number, aligned left, center and right
        ' by the column styles above.
        rptPage.Cells(0, 0).SpanCols = 3
        rptPage.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rptPage.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rptPage.Cells(0, 0).Style.FontSize = 12
        rptPage.Cells(0, 0).Style.FontBold = True
        rptPage.Cells(0, 0).Style.FontUnderline = True

        ' This is the date the report is printed, not the as-of date, which goes in row 2.
        rptPage.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        rptPage.Cells(1, 0).Style.FontSize = 10
        rptPage.Cells(1, 0).Style.FontBold = True

        rptPage.Cells(1, 1).Text = "PARTS INVENTORY LIST"
        rptPage.Cells(1, 1).Style.FontSize = 10
        rptPage.Cells(1, 1).Style.FontBold = True

        ' [PageNo] and [PageCount] are tags the C1 preview engine replaces with page numbers when
        ' the document is generated.
        rptPage.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rptPage.Cells(1, 2).Style.FontSize = 10
        rptPage.Cells(1, 2).Style.FontBold = True

        rptPage.Cells(2, 0).SpanCols = 3
        rptPage.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rptPage.Cells(2, 0).Text = "Inventory As of Date: " & Format(C1DToDate.Value, "MMM dd,yyyy")
        rptPage.Cells(2, 0).Style.FontSize = 10
        rptPage.Cells(2, 0).Style.FontBold = True

        ' Marks row 0 as a header row group so the column titles repeat at the top of every page
        ' the grid spans.
        rptTable.RowGroups(0, 1).PageHeader = True          '...Repeat on each Page

        '...Set Header
        rptTable.Cells(0, 0).Text = "Part Code"
        rptTable.Cells(0, 1).Text = "Description"
        rptTable.Cells(0, 2).Text = "Barcode"
        rptTable.Cells(0, 3).Text = "Manufacturer Part #"
        rptTable.Cells(0, 4).Text = "Price"
        rptTable.Cells(0, 5).Text = "Qty. In Stock"
        rptTable.Cells(0, 6).Text = "Total Value"
        rptTable.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        rptTable.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        rptTable.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rptTable.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        '...Set Column Justify and Size
        rptTable.Cols(0).Width = 1.5
        rptTable.Cols(1).Width = 2.9
        rptTable.Cols(2).Width = 1.3
        rptTable.Cols(3).Width = 1.4
        rptTable.Cols(4).Width = 0.8
        rptTable.Cols(5).Width = 0.8
        rptTable.Cols(6).Width = 1.2
        rptTable.Cols(4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right  '...Justify Right
        rptTable.Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right  '...Justify Right
        rptTable.Cols(6).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right  '...Justify Right

        ' Data rows start at 1 because row 0 holds the column titles.
        lRow = 1
        Dim lPartCount As Integer = 0
        Dim dTotalValue As Double = 0
        LblMsg.Visible = True
        LblMsg.Text = "Processing Inventory..."
        LblMsg.Refresh()

        '...Set Build Part
        Dim TParts As New DataSet
        Dim cField As String
        Dim cSql As String
        cField = "PARTNO, ACTIVE, DESCRIPT, BARCODE, FACTPARTNO, PRICE, QTY"

        ' The query is built from the form options: the ACTIVE filter is added only when its box
        ' is checked. At most one ORDER BY is added, because the CheckedChanged handlers keep at
        ' most one sort box checked.
        cSql = "SELECT " & cField.ToString & " FROM PARTS"          ' Build Selection
        If ChkActive.Checked = True Then                            ' Add Where Clause
            cSql = cSql.ToString & " WHERE ACTIVE = True"
        End If
        If ChkPartCode.Checked = True Then                          ' Add Sort Clause
            cSql = cSql & " ORDER BY PARTNO"
        End If
        If ChkFact.Checked = True Then                              ' Add Sort Clause
            cSql = cSql & " ORDER BY FACTPARTNO, PARTNO"
        End If
        If ChkBarcode.Checked = True Then                           ' Add Sort Clause
            cSql = cSql & " ORDER BY BARCODE, PARTNO"
        End If
        Try
            Dim da As New VistaDB.Provider.VistaDBDataAdapter   ' Set Adapter
            ' SysVar.TConn is the connection used by every query on this form.
            da.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, SysVar.TConn)  ' Set Select Command
            da.Fill(TParts, "PARTS")                    ' Fill the dataset.
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Inventory Database Connection - SQL Error")
            ' On failure an empty PARTS table is added, so the loop below runs zero times and the
            ' report still prints with a zero total.
            If Not TParts.Tables.Contains("PARTS") Then TParts.Tables.Add("PARTS")
        End Try
        Dim dPrice As Double
        With TParts.Tables("PARTS")
            ' DefaultView has no filter or sort set here, so its Count equals Rows.Count and the
            ' index walks the rows in the order the query returned them.
            For lPart = 0 To TParts.Tables("PARTS").DefaultView.Count - 1
                ' Refreshing forces the label to repaint during the loop, which runs on the UI
                ' thread.
                LblMsg.Text = "Processing Part Code: " & TParts.Tables("PARTS").Rows(lPart)("PARTNO").ToString.Trim
                LblMsg.Refresh()
                lPartCount = lPartCount + 1
                rptTable.Cells(lRow, 0).Text = TParts.Tables("PARTS").Rows(lPart)("PARTNO").ToString.Trim
                rptTable.Cells(lRow, 1).Text = TParts.Tables("PARTS").Rows(lPart)("DESCRIPT").ToString.Trim
                rptTable.Cells(lRow, 2).Text = TParts.Tables("PARTS").Rows(lPart)("BARCODE").ToString.Trim
                rptTable.Cells(lRow, 3).Text = TParts.Tables("PARTS").Rows(lPart)("FACTPARTNO").ToString.Trim
                rptTable.Cells(lRow, 4).Text = Format(TParts.Tables("PARTS").Rows(lPart)("PRICE"), "$###,###,##0.00")
                rptTable.Cells(lRow, 5).Text = Format(TParts.Tables("PARTS").Rows(lPart)("QTY"), "###,###,##0")
                ' The row value is price times quantity on hand; for example, PRICE 2.50 and QTY 4
                ' give 10.00, which is also added to the running total.
                dPrice = (TParts.Tables("PARTS").Rows(lPart)("PRICE") * TParts.Tables("PARTS").Rows(lPart)("QTY"))
                rptTable.Cells(lRow, 6).Text = Format(dPrice, "###,###,##0.00")
                rptTable.Rows(lRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                dTotalValue = dTotalValue + dPrice
                lRow = lRow + 1
            Next
        End With
        ' The extra increment leaves one blank row before the totals. With three parts in rows 1
        ' to 3, lRow is 4 after the loop and the total lands in row 5; with no parts the total
        ' lands in row 2.
        lRow = lRow + 1
        rptTable.Cells(lRow, 0).Text = " TOTAL:"
        rptTable.Cells(lRow, 1).Text = "Total Inventory Items: " & Format(lPartCount, "###,###,##0")
        ' Only the grand total carries a dollar sign; the row values in column 6 are formatted
        ' without one.
        rptTable.Cells(lRow, 6).Text = Format(dTotalValue, "$###,###,##0.00")
        rptTable.Rows(lRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        rptTable.Rows(lRow).Style.BackColor = Color.FromArgb(225, 225, 225)

        rptTable.CellStyle.FontSize = 9
        rptTable.CellStyle.Padding.All = "1mm"                                  ' Cell Spacing
        rptTable.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)  ' Table Border
        rptTable.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)  ' Grid Line All
        rptTable.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)  ' Grid Line Horizontal
        rptTable.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)  ' Grid Line Vertial
        ' Adding the grid to the body is what puts it in the report; Generate in the calling
        ' handler lays it out.
        Pdoc.Body.Children.Add(rptTable)

        '...Done, Dispose of Memory
        TParts.Dispose()
        LblMsg.Visible = False
    End Sub
#End Region

#Region "InvetoryAsOfDate(0 - Generate Inventory Report that is Not Current"
    ''' <summary>
    ''' Builds the same layout for a past date, with two differences. It includes only parts entered
    ''' on or before that date. Instead of the stored QTY, each quantity is rebuilt as INITQTY plus
    ''' adjustments up to the date, minus invoiced and uninvoiced work-order quantities up to the
    ''' date.
    ''' </summary>
    Private Sub InvetoryAsOfDate()
        ' The time of day is dropped with .Date before the value goes into the query.
        Dim TDate As Date = CDate(C1DToDate.Value)
        Dim lRow As Integer
        Dim rptPage As New C1.C1Preview.RenderTable(Pdoc)
        Dim rptTable As New C1.C1Preview.RenderTable(Pdoc)
        Dim lSoldCount As Long
        Dim lBoughtCount As Long
        Dim lPartCount As Long

        '...Set Header Settings
        Pdoc.PageLayout.PageSettings.Landscape = False
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.PageLayout.PageHeader = rptPage

        '...Set Totals
        rptPage.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Fixed
        rptPage.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Fixed
        rptPage.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Fixed
        rptPage.Style.Spacing.Bottom = "2mm"                ' Add spacing below grid

        rptPage.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left           '...Justify Left
        rptPage.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center         '...Justify Center
        rptPage.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right            '...Justify Right

        rptPage.Cells(0, 0).SpanCols = 3
        rptPage.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rptPage.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rptPage.Cells(0, 0).Style.FontSize = 12
        rptPage.Cells(0, 0).Style.FontBold = True
        rptPage.Cells(0, 0).Style.FontUnderline = True

        rptPage.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        rptPage.Cells(1, 0).Style.FontSize = 10
        rptPage.Cells(1, 0).Style.FontBold = True

        rptPage.Cells(1, 1).Text = "PARTS INVENTORY LIST"
        rptPage.Cells(1, 1).Style.FontSize = 10
        rptPage.Cells(1, 1).Style.FontBold = True

        rptPage.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rptPage.Cells(1, 2).Style.FontSize = 10
        rptPage.Cells(1, 2).Style.FontBold = True

        rptPage.Cells(2, 0).SpanCols = 3
        rptPage.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rptPage.Cells(2, 0).Text = "Inventory As of Date: " & Format(C1DToDate.Value, "MMM dd,yyyy")
        rptPage.Cells(2, 0).Style.FontSize = 10
        rptPage.Cells(2, 0).Style.FontBold = True

        rptTable.RowGroups(0, 1).PageHeader = True          '...Repeat on each Page

        '...Set Header
        rptTable.Cells(0, 0).Text = "Part Code"
        rptTable.Cells(0, 1).Text = "Description"
        rptTable.Cells(0, 2).Text = "Barcode"
        rptTable.Cells(0, 3).Text = "Manufacturer Part #"
        rptTable.Cells(0, 4).Text = "Price"
        rptTable.Cells(0, 5).Text = "Qty. In Stock"
        rptTable.Cells(0, 6).Text = "Total Value"
        rptTable.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        rptTable.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        rptTable.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rptTable.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        '...Set Column Justify and Size
        rptTable.Cols(0).Width = 1.5
        rptTable.Cols(1).Width = 2.9
        rptTable.Cols(2).Width = 1.3
        rptTable.Cols(3).Width = 1.4
        rptTable.Cols(4).Width = 0.8
        rptTable.Cols(5).Width = 0.8
        rptTable.Cols(6).Width = 1.2
        rptTable.Cols(4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right  '...Justify Right
        rptTable.Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right  '...Justify Right
        rptTable.Cols(6).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right  '...Justify Right

        lRow = 1
        Dim lPartItems As Integer = 0
        Dim dTotalValue As Double = 0
        LblMsg.Visible = True
        LblMsg.Text = "Processing Inventory..."
        LblMsg.Refresh()

        '...Set Build Part
        Dim TParts As New DataSet
        Dim cField As String
        Dim cSql As String
        cField = "PARTNO, ACTIVE, DESCRIPT, BARCODE, FACTPARTNO, PRICE, QTY, INITQTY, DATEENT"

        ' DATEENT <= the as-of date leaves out parts added after it; SysFunc.RetDBDateFormatTime
        ' turns the date into text, which is quoted in the query.
        cSql = "SELECT " & cField.ToString & " FROM PARTS WHERE DATEENT <= '" & SysFunc.RetDBDateFormatTime(TDate.Date) & "'"          ' Build Selection
        If ChkActive.Checked = True Then                            ' Add Where Clause
            cSql = cSql & " AND ACTIVE = True"
        End If
        If ChkPartCode.Checked = True Then                          ' Add Sort Clause
            cSql = cSql.ToString & " ORDER BY PARTNO"
        End If
        If ChkFact.Checked = True Then                              ' Add Sort Clause
            cSql = cSql.ToString & " ORDER BY FACTPARTNO, PARTNO"
        End If
        If ChkBarcode.Checked = True Then                           ' Add Sort Clause
            cSql = cSql.ToString & " ORDER BY BARCODE, PARTNO"
        End If
        Try
            Dim da As New VistaDB.Provider.VistaDBDataAdapter   ' Set Adapter
            da.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, SysVar.TConn)  ' Set Select Command
            da.Fill(TParts, "PARTS")                    ' Fill the dataset.
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Inventory Database Connection - SQL Error")
            If Not TParts.Tables.Contains("PARTS") Then TParts.Tables.Add("PARTS")
        End Try
        Dim dPrice As Double
        With TParts.Tables("PARTS")
            For lPart = 0 To TParts.Tables("PARTS").DefaultView.Count - 1
                LblMsg.Text = "Processing Part Code: " & TParts.Tables("PARTS").Rows(lPart)("PARTNO").ToString.Trim
                LblMsg.Refresh()
                ' Three extra queries run for each part, so N parts cost 3N+1 queries in all. Each
                ' lookup receives the trimmed part code and normalizes it itself.
                lSoldCount = ReturnSoldInvoicedParts(TParts.Tables("PARTS").Rows(lPart)("PARTNO").ToString.Trim)    '...Invoiced
                lSoldCount = lSoldCount + ReturnSoldWOdParts(TParts.Tables("PARTS").Rows(lPart)("PARTNO").ToString.Trim)
                lBoughtCount = ReturnBoughtParts(TParts.Tables("PARTS").Rows(lPart)("PARTNO").ToString.Trim)
                ' Worked example: INITQTY 10, adjustments totaling 5, invoiced 3 and open work
                ' orders 2 give 10 + 5 - 5 = 10 shown in stock.
                lPartCount = TParts.Tables("PARTS").Rows(lPart)("INITQTY")
                lPartCount = lPartCount + lBoughtCount  '...Add Buying
                lPartCount = lPartCount - lSoldCount    '...Decrease Selling
                ' lPartItems counts rows for the total line; lPartCount here holds one part's
                ' rebuilt quantity, unlike in PrintPartList.
                lPartItems = lPartItems + 1

                rptTable.Cells(lRow, 0).Text = TParts.Tables("PARTS").Rows(lPart)("PARTNO").ToString.Trim
                rptTable.Cells(lRow, 1).Text = TParts.Tables("PARTS").Rows(lPart)("DESCRIPT").ToString.Trim
                rptTable.Cells(lRow, 2).Text = TParts.Tables("PARTS").Rows(lPart)("BARCODE").ToString.Trim
                rptTable.Cells(lRow, 3).Text = TParts.Tables("PARTS").Rows(lPart)("FACTPARTNO").ToString.Trim
                rptTable.Cells(lRow, 4).Text = Format(TParts.Tables("PARTS").Rows(lPart)("PRICE"), "$###,###,##0.00")
                rptTable.Cells(lRow, 5).Text = Format(lPartCount, "###,###,##0")
                ' The value uses the rebuilt quantity with the part's current PRICE, since no
                ' price history is read.
                dPrice = (TParts.Tables("PARTS").Rows(lPart)("PRICE") * lPartCount)
                rptTable.Cells(lRow, 6).Text = Format(dPrice, "###,###,##0.00")
                rptTable.Rows(lRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                dTotalValue = dTotalValue + dPrice
                lRow = lRow + 1
            Next
        End With
        lRow = lRow + 1
        rptTable.Cells(lRow, 0).Text = " TOTAL:"
        rptTable.Cells(lRow, 1).Text = "Total Inventory Items: " & Format(lPartItems, "###,###,##0")
        rptTable.Cells(lRow, 6).Text = Format(dTotalValue, "$###,###,##0.00")
        rptTable.Rows(lRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        rptTable.Rows(lRow).Style.BackColor = Color.FromArgb(225, 225, 225)

        rptTable.CellStyle.FontSize = 9
        rptTable.CellStyle.Padding.All = "1mm"                                  ' Cell Spacing
        rptTable.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)  ' Table Border
        rptTable.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)  ' Grid Line All
        rptTable.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)  ' Grid Line Horizontal
        rptTable.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)  ' Grid Line Vertial
        Pdoc.Body.Children.Add(rptTable)

        '...Done, Dispose of Memory
        TParts.Dispose()
        LblMsg.Visible = False
    End Sub
#End Region

#Region "ReturnBoughtParts - Adjusted Bought Parts from Invoice - Back in Stock"
    ''' <summary>
    ''' Sums QTY from INADJ for one part where DATEREC is on or before the as-of date;
    ''' InvetoryAsOfDate adds the result to INITQTY. Returns 0 when no rows match or the query
    ''' fails.
    ''' </summary>
    Private Function ReturnBoughtParts(ByVal cParts As String) As Long
        Dim lQty As Long = 0
        ' Reads the date control again rather than taking the date as a parameter, so the control
        ' must hold a date when this is called; the buttons refuse a DBNull value before any
        ' builder runs.
        Dim TDate As Date = CDate(C1DToDate.Value)
        Dim TWOrder As New DataSet      ' Work Order
        Dim cField As String
        Dim cSql As String

        ' The code is trimmed, upper-cased and passed through SysFunc.FillInSpace with 20 before
        ' SysFunc.PrepareStr puts it into the query text, so the comparison uses that form of the
        ' code.
        cParts = cParts.ToString.Trim.ToUpper
        cParts = SysFunc.FillInSpace(cParts.ToString, 20)

        cField = "PARTNO, DATEREC, QTY"
        cSql = "SELECT " & cField.ToString & " FROM INADJ WHERE PARTNO = " & SysFunc.PrepareStr(cParts.ToString) & " AND DATEREC <= '" & SysFunc.RetDBDateFormatTime(TDate.Date) & "'"  ' Build Select
        Try
            Dim da As New VistaDB.Provider.VistaDBDataAdapter   ' Set Adapter 
            da.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, SysVar.TConn)  ' Set Select Command
            da.Fill(TWOrder, "INADJ")                    ' Fill the dataset.
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Inventory Database Connection - SQL Error")
            ' Same empty-table fallback as the parts query, so a failed lookup counts as 0 for
            ' this part.
            If Not TWOrder.Tables.Contains("INADJ") Then TWOrder.Tables.Add("INADJ")
        End Try
        For lPart = 0 To TWOrder.Tables("INADJ").Rows.Count - 1
            ' QTY values are added as stored, so any negative adjustment lowers the sum.
            lQty = lQty + TWOrder.Tables("INADJ").Rows(lPart)("QTY")
        Next
        TWOrder.Dispose()
        Return lQty
    End Function
#End Region

#Region "ReturnSoldInvoicedParts - Return Total Parts Sold"
    ''' <summary>
    ''' Sums QTY from INVPART lines for one part whose INVDATE is on or before the as-of date;
    ''' InvetoryAsOfDate subtracts this from stock. A failed query leaves an empty table and returns
    ''' 0.
    ''' </summary>
    Private Function ReturnSoldInvoicedParts(ByVal cParts As String) As Long
        Dim lQty As Long = 0
        Dim TDate As Date = CDate(C1DToDate.Value)
        Dim TWOrder As New DataSet      ' Work Order 
        Dim cField As String
        Dim cSql As String

        ' Normalized the same way as in ReturnBoughtParts, so all three lookups compare the same
        ' form of the part code.
        cParts = cParts.ToString.Trim.ToUpper
        cParts = SysFunc.FillInSpace(cParts.ToString, 20)

        cField = "PARTNO, INVDATE, QTY"
        cSql = "SELECT " & cField.ToString & " FROM INVPART WHERE PARTNO = " & SysFunc.PrepareStr(cParts.ToString) & " AND INVDATE <= '" & SysFunc.RetDBDateFormatTime(TDate.Date) & "'"  ' Build Select
        Try
            Dim da As New VistaDB.Provider.VistaDBDataAdapter   ' Set Adapter 
            da.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, SysVar.TConn)  ' Set Select Command
            da.Fill(TWOrder, "INVPART")                    ' Fill the dataset.
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Invoiced Database Connection - SQL Error")
            If Not TWOrder.Tables.Contains("INVPART") Then TWOrder.Tables.Add("INVPART")
        End Try
        For lPart = 0 To TWOrder.Tables("INVPART").Rows.Count - 1
            lQty = lQty + TWOrder.Tables("INVPART").Rows(lPart)("QTY")
        Next
        TWOrder.Dispose()
        Return lQty
    End Function
#End Region

#Region "ReturnSoldWOdParts - Return Not Invoiced Sold Parts"
    ''' <summary>
    ''' Sums QTY on work-order lines for one part whose order date is on or before the as-of date
    ''' and whose INVOICE is 0. InvetoryAsOfDate adds this to the invoiced count before subtracting
    ''' both from stock.
    ''' </summary>
    Private Function ReturnSoldWOdParts(ByVal cParts As String) As Long
        Dim lQty As Long = 0
        Dim TDate As Date = CDate(C1DToDate.Value)
        Dim TWOrder As New DataSet      ' Work Order
        Dim cField As String
        Dim cSql As String

        cParts = cParts.ToString.Trim.ToUpper
        cParts = SysFunc.FillInSpace(cParts.ToString, 20)

        cField = "PARTNO, WOPART.ORDERNUM, INVOICE, WORDER.ORDDATE, QTY"
        ' The join supplies ORDDATE from WORDER, since WOPART rows are tied to their order only by
        ' ORDERNUM; lines with a nonzero INVOICE are left out.
        cSql = "SELECT " & cField.ToString & " FROM WOPART INNER JOIN WORDER ON WOPART.ORDERNUM = WORDER.ORDERNUM WHERE PARTNO = " & SysFunc.PrepareStr(cParts.ToString) & " AND WORDER.ORDDATE <= '" & SysFunc.RetDBDateFormatTime(TDate.Date) & "' AND INVOICE = 0"  ' Build Select
        Try
            Dim da As New VistaDB.Provider.VistaDBDataAdapter   ' Set Adapter 
            da.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, SysVar.TConn)  ' Set Select Command
            da.Fill(TWOrder, "WOPART")                    ' Fill the dataset.
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Work Order Database Connection - SQL Error")
            ' Same empty-table fallback as the other lookups, giving 0 for this part.
            If Not TWOrder.Tables.Contains("WOPART") Then TWOrder.Tables.Add("WOPART")
        End Try
        For lPart = 0 To TWOrder.Tables("WOPART").Rows.Count - 1
            lQty = lQty + TWOrder.Tables("WOPART").Rows(lPart)("QTY")
        Next
        TWOrder.Dispose()
        Return lQty
    End Function
#End Region
End Class
