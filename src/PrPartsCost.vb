' Builds a parts inventory cost report from the PARTS table and shows it for preview or for
' printing. The Preview and Print buttons each disable the form's buttons, call PrintPartList to
' fill the shared Pdoc document, generate it, pass it to a PreviewNew window, and then clear Pdoc
' so the next run starts empty. PrintPartList turns the check boxes into a SQL query and fills a
' DataSet through SysVar.TConn. It then lays out a page header table and a body table with one row
' per part and a closing totals row. ChkPartCode and ChkFact are kept mutually exclusive so that
' at most one ORDER BY clause is appended.
Imports C1.C1Preview
Imports VistaDB
Imports VistaDB.Provider

Public Class PrPartsCost

    ''' <summary>
    ''' Releases the report document when the form closes, then forces a garbage collection; Pdoc is
    ''' not used after this point.
    ''' </summary>
    Private Sub PrPartsCost_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub
    Private Sub PrPartsCost_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter acts as Tab so the user can move between the check boxes and buttons with Enter;
        ' suppressing the key press stops the focused control from also acting on it.
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrPartsCost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Parts Inventory Cost List")
        ToolTip.SetToolTip(BtnPrint, "Print Parts Inventory List Cost directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Parts Inventory Cost List")
        ToolTip.SetToolTip(ChkPartCode, "Check - To Sort Report by Inventory Parts Code")
        ToolTip.SetToolTip(ChkFact, "Check - To Sort Report by Factory Part #")
        ToolTip.SetToolTip(ChkActive, "Check - To Print Current Items Only. Remove Check to Print all Items")

        ToolTip.SetToolTip(ChkPrice, "Check - To Print Selling Price column in the report")
        ToolTip.SetToolTip(ChkZero, "Check - To Print Inventory Items with zero quantity in Inventory")

        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' When the form was opened with ShowDialog, setting DialogResult closes it and returns OK
        ' to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        Cursor.Current = Cursors.WaitCursor
        ' The buttons stay disabled while the report is built and shown, so a second click cannot
        ' start another build into the same Pdoc.
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False

        ' PrintPartList must run before Generate because it sets the page layout and adds the body
        ' table; Generate then lays out the pages and fills in the page-number tags in the header.
        Call PrintPartList()
        Pdoc.Generate()

        Dim frm As New PreviewNew(Pdoc, "Print Parts Inventory Cost List", False)
        frm.ShowDialog(Me)
        frm.Dispose()
        ' Clearing Pdoc after the preview closes removes the body that PrintPartList added, so the
        ' next run does not append a second table.
        Pdoc.Clear()
        GC.Collect()

        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Cursor.Current = Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False

        Cursor.Current = Cursors.WaitCursor
        Call PrintPartList()
        Pdoc.Generate()

        ' Same steps as the preview path, except that the third PreviewNew argument is True and
        ' the window is opened with Show rather than ShowDialog.
        Dim frm As New PreviewNew(Pdoc, "Print Parts Inventory Cost List", True)
        frm.Show(Me)
        frm.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()
        Cursor.Current = Cursors.Default

        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
    End Sub

    Private Sub ChkPartCode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPartCode.CheckedChanged
        ' Unchecking the other box keeps both ORDER BY clauses from being appended; both boxes may
        ' still be unchecked, and then the query has no ORDER BY.
        If ChkPartCode.Checked = True Then
            ChkFact.Checked = False
        End If
    End Sub

    Private Sub ChkFact_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkFact.CheckedChanged
        If ChkFact.Checked = True Then
            ChkPartCode.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the report content in Pdoc from the current check boxes. rht becomes the page
    ''' header, and rtd is the body table: row 0 holds the column titles, the next rows hold one
    ''' part each, and the last row holds the totals. On a query error it shows the message and
    ''' returns before anything is added to the body.
    ''' </summary>
    Private Sub PrintPartList()
        Dim i As Integer
        Dim RowCnt As Integer

        Dim rht As New RenderTable(Pdoc)
        Dim rtd As New RenderTable(Pdoc)

        ' Landscape.
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"
        ' The header table is filled after this assignment and is printed at the top of every
        ' page.
        Pdoc.PageLayout.PageHeader = rht

        ' Width and alignment.
        rht.Cols(0).SizingMode = TableSizingModeEnum.Proportional
        rht.Cols(1).SizingMode = TableSizingModeEnum.Proportional
        rht.Cols(2).SizingMode = TableSizingModeEnum.Proportional
        rht.Style.Spacing.Bottom = "2mm"
        rht.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        rht.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rht.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Add text.
        rht.Cells(0, 0).SpanCols = 3
        rht.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rht.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rht.Cells(0, 0).Style.FontSize = 12
        rht.Cells(0, 0).Style.FontBold = True
        rht.Cells(0, 0).Style.FontUnderline = True

        ' Page Header.
        rht.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        rht.Cells(1, 0).Style.FontSize = 10
        rht.Cells(1, 0).Style.FontBold = True
        rht.Cells(1, 1).Text = "PARTS INVENTORY COST LIST"
        rht.Cells(1, 1).Style.FontSize = 10
        rht.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that the preview library replaces with numbers when
        ' Pdoc.Generate runs.
        rht.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rht.Cells(1, 2).Style.FontSize = 10
        rht.Cells(1, 2).Style.FontBold = True

        ' lTotal sums price times quantity, TmpSubTotal sums cost times quantity, and TmpTotal
        ' holds the current row's product for either sum.
        Dim lCount As Long = 0
        Dim lTotal As Double = 0.0
        Dim TmpTotal As Double
        Dim TmpSubTotal As Double = 0.0
        Dim lPrint As Boolean = False
        Dim dsReport As New DataSet
        Dim lField As String = "PARTNO, ACTIVE, DESCRIPT, BARCODE, FACTPARTNO, PRICE, QTY, COST"

        Dim sSQLIns As String = "SELECT " & lField.ToString & " FROM PARTS"
        ' The filter is built in steps, and lPrint records that WHERE is already present so the
        ' quantity test joins with AND. For example, ChkActive checked, ChkZero unchecked and
        ' ChkFact checked give "... WHERE ACTIVE = True AND QTY <> 0 ORDER BY FACTPARTNO, PARTNO".
        If ChkActive.Checked = True Then
            sSQLIns = sSQLIns & " WHERE ACTIVE = True"
            lPrint = True
        End If
        If ChkZero.Checked = False Then
            If lPrint = True Then
                sSQLIns = sSQLIns & " AND QTY <> 0"
            Else
                sSQLIns = sSQLIns & " WHERE QTY <> 0"
            End If
        End If
        If ChkPartCode.Checked = True Then
            sSQLIns = sSQLIns & " ORDER BY PARTNO"
        End If
        If ChkFact.Checked = True Then
            sSQLIns = sSQLIns & " ORDER BY FACTPARTNO, PARTNO"
        End If

        ' A failure from the connection or the query is shown in a message box, and the method
        ' returns with nothing added to Pdoc's body.
        Try
            Dim dapNew As New VistaDBDataAdapter
            dapNew.SelectCommand = New VistaDBCommand(sSQLIns.ToString, SysVar.TConn)
            dapNew.Fill(dsReport, "PARTS")
            dapNew.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Parts Inventory Database Connection - SQL Error")
            dsReport.Dispose()
            Exit Sub
        End Try

        ' Marks row 0 as a table header, so the column titles repeat at the top of each page the
        ' table runs onto.
        rtd.RowGroups(0, 1).PageHeader = True

        ' With ChkPrice checked the table has eight columns, adding selling price and total value
        ' beside the cost columns; otherwise it has six columns.
        If ChkPrice.Checked = True Then
            rtd.Cells(0, 0).Text = "Part Code"
            rtd.Cells(0, 1).Text = "Description"
            rtd.Cells(0, 2).Text = "Manufacturer Part #"
            rtd.Cells(0, 3).Text = "Price"
            rtd.Cells(0, 4).Text = "Qty. In Stock"
            rtd.Cells(0, 5).Text = "Total Value"
            rtd.Cells(0, 6).Text = "Cost"
            rtd.Cells(0, 7).Text = "Total Cost"
            rtd.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            rtd.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
            rtd.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
            rtd.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

            ' The eight widths sum to 10.6, close to the 10.4 of the six-column layout, so both
            ' layouts fill a similar width of the landscape page.
            rtd.Cols(0).Width = 1.6
            rtd.Cols(1).Width = 2.8
            rtd.Cols(2).Width = 1.5
            rtd.Cols(3).Width = 0.9
            rtd.Cols(4).Width = 0.8
            rtd.Cols(5).Width = 1.1
            rtd.Cols(6).Width = 0.8
            rtd.Cols(7).Width = 1.1


            rtd.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
            rtd.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
            rtd.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
            rtd.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
            rtd.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right

            RowCnt = 1
            LblMsg.Visible = True

            LblMsg.Text = "Processing Inventory..."
            LblMsg.Refresh()

            ' Each row's products are added to the running sums as the row is written. For
            ' example, PRICE 2.50, COST 1.75 and QTY 4 give a Total Value of 10.00 and a Total
            ' Cost of $7.00, adding 10 to lTotal and 7 to TmpSubTotal.
            For i = 0 To dsReport.Tables("PARTS").DefaultView.Count - 1
                LblMsg.Text = "Processing Part Code: " & dsReport.Tables("PARTS").Rows(i)("PARTNO").ToString.Trim
                ' Refresh repaints the label at once, because the loop runs on the UI thread and
                ' does not return to the message loop until the report is built.
                LblMsg.Refresh()
                lCount = lCount + 1
                rtd.Cells(RowCnt, 0).Text = dsReport.Tables("PARTS").Rows(i)("PARTNO").ToString.Trim
                rtd.Cells(RowCnt, 1).Text = dsReport.Tables("PARTS").Rows(i)("DESCRIPT").ToString.Trim
                rtd.Cells(RowCnt, 2).Text = dsReport.Tables("PARTS").Rows(i)("FACTPARTNO").ToString.Trim
                ' The pattern adds thousands separators and two decimals, so 1234.5 prints as
                ' $1,234.50; the per-row Total Value in column 5 uses the same pattern without the
                ' dollar sign.
                rtd.Cells(RowCnt, 3).Text = Format(dsReport.Tables("PARTS").Rows(i)("PRICE"), "$###,###,##0.00")
                rtd.Cells(RowCnt, 4).Text = Format(dsReport.Tables("PARTS").Rows(i)("QTY"), "###,###,##0")
                TmpTotal = dsReport.Tables("PARTS").Rows(i)("PRICE") * dsReport.Tables("PARTS").Rows(i)("QTY")
                rtd.Cells(RowCnt, 5).Text = Format(TmpTotal, "###,###,##0.00")
                lTotal = lTotal + TmpTotal
                rtd.Cells(RowCnt, 6).Text = Format(dsReport.Tables("PARTS").Rows(i)("COST"), "$###,###,##0.00")
                TmpTotal = dsReport.Tables("PARTS").Rows(i)("COST") * dsReport.Tables("PARTS").Rows(i)("QTY")
                rtd.Cells(RowCnt, 7).Text = Format(TmpTotal, "$###,###,##0.00")
                TmpSubTotal = TmpSubTotal + TmpTotal
                rtd.Rows(RowCnt).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                RowCnt = RowCnt + 1
            Next
            ' After the loop, RowCnt is one past the last part row, so the totals go directly
            ' under the parts; with no parts they land in row 1.
            rtd.Cells(RowCnt, 0).Text = " TOTAL:"
            rtd.Cells(RowCnt, 1).Text = "Total Inventory Items: " & Format(lCount, "###,###,##0")
            rtd.Cells(RowCnt, 5).Text = Format(lTotal, "$###,###,##0.00")
            rtd.Cells(RowCnt, 7).Text = Format(TmpSubTotal, "$###,###,##0.00")
            rtd.Rows(RowCnt).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            rtd.Rows(RowCnt).Style.BackColor = Color.FromArgb(225, 225, 225)

        Else
            rtd.Cells(0, 0).Text = "Part Code"
            rtd.Cells(0, 1).Text = "Description"
            rtd.Cells(0, 2).Text = "Manufacturer Part #"
            rtd.Cells(0, 3).Text = "Qty. In Stock"
            rtd.Cells(0, 4).Text = "Cost"
            rtd.Cells(0, 5).Text = "Total Cost"
            rtd.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            rtd.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
            rtd.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
            rtd.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

            rtd.Cols(0).Width = 1.9
            rtd.Cols(1).Width = 3.5
            rtd.Cols(2).Width = 1.9
            rtd.Cols(3).Width = 1.0
            rtd.Cols(4).Width = 1.0
            rtd.Cols(5).Width = 1.1

            rtd.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
            rtd.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
            rtd.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right

            RowCnt = 1
            LblMsg.Visible = True

            LblMsg.Text = "Processing Inventory..."
            LblMsg.Refresh()

            For i = 0 To dsReport.Tables("PARTS").DefaultView.Count - 1
                LblMsg.Text = "Processing Part Code: " & dsReport.Tables("PARTS").Rows(i)("PARTNO").ToString.Trim
                LblMsg.Refresh()
                lCount = lCount + 1
                rtd.Cells(RowCnt, 0).Text = dsReport.Tables("PARTS").Rows(i)("PARTNO").ToString.Trim
                rtd.Cells(RowCnt, 1).Text = dsReport.Tables("PARTS").Rows(i)("DESCRIPT").ToString.Trim
                rtd.Cells(RowCnt, 2).Text = dsReport.Tables("PARTS").Rows(i)("FACTPARTNO").ToString.Trim
                rtd.Cells(RowCnt, 3).Text = Format(dsReport.Tables("PARTS").Rows(i)("QTY"), "###,###,##0")
                rtd.Cells(RowCnt, 4).Text = Format(dsReport.Tables("PARTS").Rows(i)("COST"), "$###,###,##0.00")
                TmpTotal = dsReport.Tables("PARTS").Rows(i)("COST") * dsReport.Tables("PARTS").Rows(i)("QTY")
                rtd.Cells(RowCnt, 5).Text = Format(TmpTotal, "$###,###,##0.00")
                TmpSubTotal = TmpSubTotal + TmpTotal

                rtd.Rows(RowCnt).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                RowCnt = RowCnt + 1
            Next
            ' In this layout the row after the last part is left blank and shaded, and the totals
            ' go on the row below it.
            rtd.Rows(RowCnt).Style.BackColor = Color.FromArgb(225, 225, 225)
            RowCnt = RowCnt + 1
            rtd.Cells(RowCnt, 0).Text = " TOTAL:"
            rtd.Cells(RowCnt, 1).Text = "Total Inventory Items: " & Format(lCount, "###,###,##0")
            rtd.Cells(RowCnt, 5).Text = Format(TmpSubTotal, "$###,###,##0.00")
            rtd.Rows(RowCnt).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            rtd.Rows(RowCnt).Style.BackColor = Color.FromArgb(225, 225, 225)
        End If

        ' Body design.
        rtd.CellStyle.FontSize = 9
        rtd.CellStyle.Padding.All = "1mm"
        rtd.Style.Borders.All = New LineDef("1pt", System.Drawing.Color.Black)
        rtd.Style.GridLines.All = New LineDef("1pt", System.Drawing.Color.Black)
        rtd.Style.GridLines.Horz = New LineDef("1pt", System.Drawing.Color.Black)
        rtd.Style.GridLines.Vert = New LineDef("1pt", System.Drawing.Color.Black)

        ' Add the body.
        Pdoc.Body.Children.Add(rtd)
        dsReport.Dispose()
        LblMsg.Visible = False

    End Sub

End Class
