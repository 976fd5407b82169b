' Builds a printable parts re-order list and lets the user narrow it to parts last received from
' up to five chosen vendors. Vendor boxes are checked on leaving them by CheckVendorCode, which
' rejects duplicates and codes that return no name, and can be filled from a lookup dialog through
' LookVendor. Preview and Print both disable the controls, call PrintPartReOrd to fill the shared
' Pdoc, generate it, hand it to PreviewNew and then clear it for the next run. PrintPartReOrd
' reads the flagged parts and, when any vendor was entered, calls BoughtFromLastVendor once per
' part to keep or drop it. Option Compare Text makes every string "=" test in this file
' case-insensitive, which the duplicate check relies on.
Option Compare Text

Imports C1.C1Preview
Imports VistaDB
Imports VistaDB.Provider

Public Class PrReOrder
    ''' <summary>
    ''' nW picks the vendor box (1 to 5). Any other value leaves cVendCode empty and writes the
    ''' dialog result nowhere. The box's current text seeds the dialog, and the shared iStrData is
    ''' copied back into the same box only when the dialog returns OK.
    ''' </summary>
    Private Sub LookVendor(ByVal nW As Integer)
        Dim cVendCode As String

        cVendCode = ""
        If nW = 1 Then cVendCode = TxtVendor1.Text.ToString().Trim()
        If nW = 2 Then cVendCode = TxtVendor2.Text.ToString().Trim()
        If nW = 3 Then cVendCode = TxtVendor3.Text.ToString().Trim()
        If nW = 4 Then cVendCode = TxtVendor4.Text.ToString().Trim()
        If nW = 5 Then cVendCode = TxtVendor5.Text.ToString().Trim()
        ' Reset before the dialog opens, so an earlier lookup's value is not carried into this box
        ' unless the dialog sets it again.
        iStrData = " "
        Dim LookVend As New LookVend(cVendCode.ToString)
        If LookVend.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If nW = 1 Then TxtVendor1.Text = iStrData.ToString()
            If nW = 2 Then TxtVendor2.Text = iStrData.ToString()
            If nW = 3 Then TxtVendor3.Text = iStrData.ToString()
            If nW = 4 Then TxtVendor4.Text = iStrData.ToString()
            If nW = 5 Then TxtVendor5.Text = iStrData.ToString()
        End If
        ' A form shown with ShowDialog is not released when it closes, so it is disposed here
        ' explicitly.
        LookVend.Dispose()
    End Sub

    Private Sub PrReOrder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc is disposed only here, when the form goes away, because every Preview or Print run
        ' reuses the same document.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrReOrder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter acts like Tab to move through the fields. SuppressKeyPress keeps the Enter key
        ' itself from reaching the focused control.
        If (e.KeyCode = Keys.Enter) Then ' Return
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrReOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Parts Re-Order List")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Parts Re-Order List directly to Printer")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview Parts Re-Order List")
        ToolTip.SetToolTip(Me.TxtVendor1, "Enter Vendor Code. Press F5 or Double Click to Browse Vendor Code Table")
        ToolTip.SetToolTip(Me.TxtVendor2, "Enter Vendor Code. Press F5 or Double Click to Browse Vendor Code Table")
        ToolTip.SetToolTip(Me.TxtVendor3, "Enter Vendor Code. Press F5 or Double Click to Browse Vendor Code Table")
        ToolTip.SetToolTip(Me.TxtVendor4, "Enter Vendor Code. Press F5 or Double Click to Browse Vendor Code Table")
        ToolTip.SetToolTip(Me.TxtVendor5, "Enter Vendor Code. Press F5 or Double Click to Browse Vendor Code Table")

        ' The boxes start empty, which PrintPartReOrd reads as "no vendor filter". Upper casing
        ' matches the ToUpper applied in the Validating handlers.
        TxtVendor1.Text = ""
        TxtVendor2.Text = ""
        TxtVendor3.Text = ""
        TxtVendor4.Text = ""
        TxtVendor5.Text = ""
        TxtVendor1.CharacterCasing = CharacterCasing.Upper
        TxtVendor2.CharacterCasing = CharacterCasing.Upper
        TxtVendor3.CharacterCasing = CharacterCasing.Upper
        TxtVendor4.CharacterCasing = CharacterCasing.Upper
        TxtVendor5.CharacterCasing = CharacterCasing.Upper

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Buttons and vendor boxes are switched together, so no second run and no vendor edit can
    ''' start while a report is being built.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        TxtVendor1.Enabled = lSet
        TxtVendor2.Enabled = lSet
        TxtVendor3.Enabled = lSet
        TxtVendor4.Enabled = lSet
        TxtVendor5.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        ' The order matters: PrintPartReOrd fills Pdoc, Generate lays out the pages, and only then
        ' can the preview show them.
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)
        PrintPartReOrd()
        Pdoc.Generate()
        Dim cPreview As New PreviewNew(Me.Pdoc, "Parts Re-Order List", False)
        cPreview.ShowDialog(Me)
        cPreview.Dispose()

        ' PrintPartReOrd appends its table to Pdoc.Body, so without this Clear the next click
        ' would add a second copy of the report after the first.
        Pdoc.Clear()
        GC.Collect()
        BtnSet(True)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Same build sequence as Preview. It differs only in passing True to PreviewNew and in
        ' showing it with Show instead of ShowDialog.
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)
        PrintPartReOrd()
        Pdoc.Generate()
        Dim cPreview As New PreviewNew(Me.Pdoc, "Parts Re-Order List", True)
        cPreview.Show(Me)
        cPreview.Dispose()

        Pdoc.Clear()
        GC.Collect()
        Me.Focus()
        Cursor.Current = Cursors.Default
        BtnSet(True)
    End Sub

    ''' <summary>
    ''' Lays out a page header, queries the flagged parts, optionally filters them by vendor, and
    ''' adds one bordered table to Pdoc.Body. It does not clear Pdoc, so callers must clear it
    ''' between runs.
    ''' </summary>
    Private Sub PrintPartReOrd()
        Dim nC As Integer
        Dim lMatch As Boolean
        Dim tableHeader As RenderTable = New RenderTable(Pdoc)
        Dim tableRpt As RenderTable = New RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        ' create extra tall header
        Pdoc.PageLayout.PageHeader = tableHeader
        ' format the columns and add some space to before and after the header table
        tableHeader.Cols(0).SizingMode = TableSizingModeEnum.Auto
        tableHeader.Cols(1).SizingMode = TableSizingModeEnum.Auto
        tableHeader.Cols(2).SizingMode = TableSizingModeEnum.Auto
        tableHeader.Style.Spacing.Bottom = "2mm"
        tableHeader.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        tableHeader.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        tableHeader.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        ' The client-name cell spans all three header columns, so its centring is measured across
        ' the full width instead of the first column.
        tableHeader.Cells(0, 0).SpanCols = 3
        ' tableHeader: row 1
        tableHeader.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center

        tableHeader.Cells(0, 0).Text = iClientName.ToString.Trim()
        tableHeader.Cells(0, 0).Style.FontSize = 12
        tableHeader.Cells(0, 0).Style.FontBold = True
        tableHeader.Cells(0, 0).Style.FontUnderline = True

        ' The header carries the date the report is generated, with an abbreviated month, a
        ' two-digit day and a four-digit year.
        tableHeader.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        tableHeader.Cells(1, 0).Style.FontSize = 10
        tableHeader.Cells(1, 0).Style.FontBold = True
        tableHeader.Cells(1, 1).Text = "Parts Re-Order List"
        tableHeader.Cells(1, 1).Style.FontSize = 10
        tableHeader.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that C1 fills in at Generate time. Because this table
        ' is the PageHeader, it repeats on every page with the right numbers.
        tableHeader.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        tableHeader.Cells(1, 2).Style.FontSize = 10
        tableHeader.Cells(1, 2).Style.FontBold = True
        ''' ************************************************************
        ''' report line
        tableRpt.RowGroups(0, 1).PageHeader = True
        ' Row 0 holds the column titles. RowGroups(0, 1).PageHeader above makes that one row
        ' repeat at the top of every page the table spills onto.
        tableRpt.Cells(0, 0).Text = "PART CODE"
        tableRpt.Cells(0, 1).Text = "DESCRIPTION"
        tableRpt.Cells(0, 2).Text = "FACTORY PART #"
        tableRpt.Cells(0, 3).Text = "COST"
        tableRpt.Cells(0, 4).Text = "UNIT"
        tableRpt.Cells(0, 5).Text = "QTY IN STOCK"
        tableRpt.Cells(0, 6).Text = "VENDOR"
        tableRpt.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        tableRpt.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        tableRpt.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        tableRpt.Rows(0).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)
        ' The seven widths add up to 10.6, so widening one column changes the total width of the
        ' table unless another is narrowed.
        tableRpt.Cols(0).Width = 1.7
        tableRpt.Cols(1).Width = 3.0
        tableRpt.Cols(2).Width = 1.7
        tableRpt.Cols(3).Width = 0.9
        tableRpt.Cols(4).Width = 0.5
        tableRpt.Cols(5).Width = 1.1
        tableRpt.Cols(6).Width = 1.7
        tableRpt.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        tableRpt.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        ''' ************************************************************
        nC = 1
        ' lMatch True means no vendor filter. It turns False as soon as any box holds a code. Vend
        ' is used at indexes 1 to 5, matching the box numbers, and index 0 is never set.
        lMatch = True
        Dim aVendor(5, 2) As String
        Dim Vend(5) As String

        Vend(1) = TxtVendor1.Text.ToString.Trim()
        Vend(2) = TxtVendor2.Text.ToString.Trim()
        Vend(3) = TxtVendor3.Text.ToString.Trim()
        Vend(4) = TxtVendor4.Text.ToString.Trim()
        Vend(5) = TxtVendor5.Text.ToString.Trim()
        For x As Integer = 1 To 5
            ' Only non-empty codes go through FillInSpace with width 20. Empty entries stay empty,
            ' which is how BoughtFromLastVendor knows to leave that slot out of its query.
            If (Vend(x).ToString.Trim.Length > 0) Then
                lMatch = False
                Vend(x) = FillInSpace(Vend(x).ToString, 20)
            End If
        Next
        ''' *************************************************************
        LblMsg.Visible = True
        ' Refresh repaints the label at once, because the UI thread stays busy in this method
        ' until the table is built.
        LblMsg.Text = "Processing Inventory Re-Order List..."
        LblMsg.Refresh()
        Dim dParts As New DataSet
        Dim cFields As String = "PARTNO, DESCRIPT, FACTPARTNO, UNIT, QTY, VENDOR, REORDER, REORDQTY, COST"
        ' Vendor filtering is not done in SQL; only the re-order test is. For example, REORDQTY 10
        ' with QTY 10 is listed, while QTY 11 is not. Rows come back sorted by PARTNO.
        Dim cSQLCmd As String = "SELECT " + cFields.ToString + " FROM PARTS WHERE REORDER = True AND REORDQTY >= QTY"
        Dim cWhere As String = ""
        cSQLCmd = cSQLCmd.ToString + cWhere.ToString + " ORDER BY PARTNO"

        ' If the query fails, the error is shown and an empty PARTS table is added. The loop below
        ' then sees zero rows and the report prints headings only.
        Try
            Dim Adapter = New VistaDBDataAdapter With {
                .SelectCommand = New VistaDBCommand(cSQLCmd.ToString(), TConn)
            }
            Adapter.Fill(dParts, "PARTS")
            Adapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + MsgBoxStyle.Critical, "Parts Database Connection - SQL Error")
            If Not dParts.Tables.Contains("PARTS") Then dParts.Tables.Add("PARTS")
        End Try

        Dim x1 As Integer

        ' nC starts at 1 because row 0 holds the titles. It advances only for rows that are shown,
        ' so skipped parts leave no blank rows.
        For x1 = 0 To dParts.Tables("PARTS").Rows.Count - 1
            Dim lShow As Boolean = False
            Dim cRtnVendor As String = ""
            ' With a vendor filter, each part costs one INADJ query. A part is listed only when a
            ' matching receipt exists, and its vendor column shows that receipt's vendor instead
            ' of the part's own VENDOR field.
            If (lMatch = False) Then
                cRtnVendor = BoughtFromLastVendor(Vend, dParts.Tables("PARTS").Rows(x1).Item("PARTNO").ToString.Trim)
                If (cRtnVendor.ToString.Trim.Length > 0) Then
                    lShow = True
                End If
            Else
                lShow = True
            End If
            If (lShow = True) Then
                tableRpt.Cells(nC, 0).Text = dParts.Tables("PARTS").Rows(x1).Item("PARTNO").ToString.Trim
                tableRpt.Cells(nC, 1).Text = dParts.Tables("PARTS").Rows(x1).Item("DESCRIPT").ToString.Trim
                tableRpt.Cells(nC, 2).Text = dParts.Tables("PARTS").Rows(x1).Item("FACTPARTNO").ToString.Trim
                ' COST 1234.5 prints as "$1,234.50", and QTY 1500 prints as "1,500".
                tableRpt.Cells(nC, 3).Text = Format(dParts.Tables("PARTS").Rows(x1).Item("COST"), "$###,###,##0.00")
                tableRpt.Cells(nC, 4).Text = dParts.Tables("PARTS").Rows(x1).Item("UNIT").ToString.Trim
                tableRpt.Cells(nC, 5).Text = Format(dParts.Tables("PARTS").Rows(x1).Item("QTY"), "###,###,##0")
                If (lMatch = False) Then
                    tableRpt.Cells(nC, 6).Text = cRtnVendor.ToString.Trim
                Else
                    tableRpt.Cells(nC, 6).Text = dParts.Tables("PARTS").Rows(x1).Item("VENDOR").ToString.Trim
                End If
                tableRpt.Rows(nC).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                nC = nC + 1
            End If
        Next
        dParts.Dispose()

        ' These styles are set after the rows are filled and apply to the whole table, so they
        ' override nothing set per row except the fonts given above.
        tableRpt.CellStyle.FontSize = 9
        tableRpt.CellStyle.Padding.All = "1mm"
        tableRpt.Style.Borders.All = New LineDef("1pt", Color.Black)
        tableRpt.Style.GridLines.All = New LineDef("1pt", Color.Black)
        tableRpt.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        tableRpt.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' The table is appended, not substituted, which is why both button handlers clear Pdoc
        ' after use.
        Pdoc.Body.Children.Add(tableRpt)

        LblMsg.Visible = False
        GC.Collect()
    End Sub

    Private Function BoughtFromLastVendor(ByVal aVend As Array, ByVal cPartNo As String) As String
        Dim lFound As Boolean = True
        Dim cSQLCmd As String
        Dim cFields As String
        Dim dParts As New DataSet
        Dim cSelect As String
        Dim cPVendor As String = ""
        Dim cLVendor As String = ""

        ''' *************************************************************
        cPartNo = cPartNo.ToString.Trim
        ' The part number is passed through FillInSpace with width 20, the same way as the vendor
        ' codes, before both are compared against INADJ.
        cPartNo = FillInSpace(cPartNo.ToString, 20)
        cFields = "VENDOR, PARTNO, DATEREC, TYPE"
        cSQLCmd = "SELECT " + cFields.ToString + " FROM INADJ WHERE VENDOR IN "
        cSelect = ""
        ' Parameter names keep the box index, so gaps between filled boxes need no renumbering.
        For x As Integer = 1 To 5
            If (aVend(x).ToString.Trim.Length > 0) Then
                If (cSelect.ToString.Trim.Length > 0) Then
                    cSelect = cSelect.ToString + ", @V" + x.ToString
                Else
                    cSelect = "(@V" + x.ToString
                End If
            End If
        Next
        ' TYPE is compared with 'IN ' including its trailing space. DATEREC DESC puts the most
        ' recent receipt first.
        cSQLCmd = cSQLCmd.ToString + cSelect.ToString + ") AND PARTNO = @PARTNO AND TYPE = 'IN ' ORDER BY DATEREC DESC"
        ''' ************************************************************
        While (lFound = True)
            Try
                Dim Adapter = New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDBCommand(cSQLCmd.ToString(), TConn)
                }
                For x As Integer = 1 To 5
                    If (aVend(x).ToString.Trim.Length > 0) Then
                        Adapter.SelectCommand.Parameters.AddWithValue("@V" + x.ToString, aVend(x).ToString)
                    End If
                Next
                Adapter.SelectCommand.Parameters.AddWithValue("@PARTNO", cPartNo.ToString)
                Adapter.Fill(dParts, "INADJ")
                lFound = False
                Adapter.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, vbRetryCancel + MsgBoxStyle.Critical, "Inventory Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lFound = False
                    ' On Cancel an empty INADJ table is added, so the read below finds no rows and
                    ' the function returns an empty string, which drops the part from the report.
                    If Not dParts.Tables.Contains("INADJ") Then dParts.Tables.Add("INADJ")
                End If
            End Try
        End While
        cLVendor = ""
        ' Only the first row is taken, which is the newest receipt because of the DESC ordering.
        For x As Integer = 0 To dParts.Tables("INADJ").Rows.Count - 1
            cLVendor = dParts.Tables("INADJ").Rows(x)("VENDOR").ToString.Trim
            Exit For
        Next
        BoughtFromLastVendor = cLVendor.ToString.Trim
        dParts.Dispose()
    End Function

    ''' <summary>
    ''' Double-click and F5 both open the vendor lookup for box 1.
    ''' </summary>
    Private Sub TxtVendor1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVendor1.DoubleClick
        LookVendor(1)
    End Sub

    Private Sub TxtVendor1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVendor1.KeyDown
        ' In a single-line If, every statement after the colon belongs to the If, so the lookup
        ' opens only for F5.
        If e.KeyCode = Keys.F5 Then e.Handled = True : LookVendor(1)
    End Sub

    ''' <summary>
    ''' An empty box just clears the label. A non-empty box shows the vendor name when
    ''' CheckVendorCode accepts it, and is cleared otherwise. e.Cancel is never set, so focus still
    ''' moves on after a rejection.
    ''' </summary>
    Private Sub TxtVendor1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVendor1.Validating
        Dim cVendCode As String = TxtVendor1.Text.ToString.Trim.ToUpper()
        LblVendor1.ResetText()
        If (cVendCode.ToString.Trim.Length > 0) Then
            cVendCode = CheckVendorCode(1, cVendCode.ToString)
            If (cVendCode.ToString.Trim.Length > 0) Then
                LblVendor1.Text = cVendCode.ToString.Trim()
            Else
                TxtVendor1.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Boxes 2 to 5 repeat the box 1 handlers with their own index. A change to one set needs the
    ''' same change in the others.
    ''' </summary>
    Private Sub TxtVendor2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVendor2.DoubleClick
        LookVendor(2)
    End Sub

    Private Sub TxtVendor2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVendor2.KeyDown
        If e.KeyCode = Keys.F5 Then e.Handled = True : LookVendor(2)
    End Sub

    Private Sub TxtVendor2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVendor2.Validating
        Dim cVendCode As String = TxtVendor2.Text.ToString.Trim.ToUpper()
        LblVendor2.ResetText()
        If (cVendCode.ToString.Trim.Length > 0) Then
            cVendCode = CheckVendorCode(2, cVendCode.ToString)
            If (cVendCode.ToString.Trim.Length > 0) Then
                LblVendor2.Text = cVendCode.ToString.Trim()
            Else
                TxtVendor2.Clear()
            End If
        End If
    End Sub

    Private Sub TxtVendor3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVendor3.DoubleClick
        LookVendor(3)
    End Sub

    Private Sub TxtVendor3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVendor3.KeyDown
        If e.KeyCode = Keys.F5 Then e.Handled = True : LookVendor(3)
    End Sub

    Private Sub TxtVendor3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVendor3.Validating
        Dim cVendCode As String = TxtVendor3.Text.ToString.Trim.ToUpper()
        LblVendor3.ResetText()
        If (cVendCode.ToString.Trim.Length > 0) Then
            cVendCode = CheckVendorCode(3, cVendCode.ToString)
            If (cVendCode.ToString.Trim.Length > 0) Then
                LblVendor3.Text = cVendCode.ToString.Trim()
            Else
                TxtVendor3.Clear()
            End If
        End If
    End Sub

    Private Sub TxtVendor4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVendor4.DoubleClick
        LookVendor(4)
    End Sub

    Private Sub TxtVendor4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVendor4.KeyDown
        If e.KeyCode = Keys.F5 Then e.Handled = True : LookVendor(4)
    End Sub

    Private Sub TxtVendor4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVendor4.Validating
        Dim cVendCode As String = TxtVendor4.Text.ToString.Trim.ToUpper()
        LblVendor4.ResetText()
        If (cVendCode.ToString.Trim.Length > 0) Then
            cVendCode = CheckVendorCode(4, cVendCode.ToString)
            If (cVendCode.ToString.Trim.Length > 0) Then
                LblVendor4.Text = cVendCode.ToString.Trim()
            Else
                TxtVendor4.Clear()
            End If
        End If
    End Sub

    Private Sub TxtVendor5_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVendor5.DoubleClick
        LookVendor(5)
    End Sub

    Private Sub TxtVendor5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVendor5.KeyDown
        If e.KeyCode = Keys.F5 Then e.Handled = True : LookVendor(5)
    End Sub

    Private Sub TxtVendor5_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVendor5.Validating
        Dim cVendCode As String = TxtVendor5.Text.ToString.Trim.ToUpper()
        LblVendor5.ResetText()
        If (cVendCode.ToString.Trim.Length > 0) Then
            cVendCode = CheckVendorCode(5, cVendCode.ToString)
            If (cVendCode.ToString.Trim.Length > 0) Then
                LblVendor5.Text = cVendCode.ToString.Trim()
            Else
                TxtVendor5.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compares cVend with the other four boxes, skipping box nWhich itself. It returns the vendor
    ''' NAME, or an empty string on a duplicate or an unknown code. Callers pass only non-empty
    ''' codes, so empty boxes never count as duplicates.
    ''' </summary>
    Private Function CheckVendorCode(ByVal nWhich As Integer, ByVal cVend As String) As String
        Dim nW As Integer
        Dim Vend(5) As String
        Dim cVendor As String = ""
        Dim lOK As Boolean = True

        Vend(1) = TxtVendor1.Text.ToString.Trim()
        Vend(2) = TxtVendor2.Text.ToString.Trim()
        Vend(3) = TxtVendor3.Text.ToString.Trim()
        Vend(4) = TxtVendor4.Text.ToString.Trim()
        Vend(5) = TxtVendor5.Text.ToString.Trim()
        For nW = 1 To 5
            If (nW <> nWhich) Then
                ' Under Option Compare Text this test ignores case. For example, "AB1" in box 2
                ' and "ab1" in box 4 count as duplicates, so box 2 is cleared.
                If (Vend(nW).ToString.Trim = cVend.ToString.Trim) Then
                    lOK = False
                End If
            End If
        Next
        If (lOK = False) Then
            MsgBox("Error in Vendor Selection - Duplicate Vendor", vbOKOnly + MsgBoxStyle.Critical, "Vendor Verification")
        Else
            cVend = FillInSpace(cVend.ToString, 20)
            ' The code is passed through FillInSpace with width 20 before the lookup, the same way
            ' PrintPartReOrd prepares it. A blank trimmed result is treated as "not on file".
            cVendor = DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", cVend.ToString, "NAME", "").ToString.Trim
            If (cVendor.ToString.Trim.Length = 0) Then : MsgBox("Vendor Code NOT on file!", vbOKOnly + MsgBoxStyle.Critical, "Vendor Code Validation") : End If
        End If

        CheckVendorCode = cVendor.ToString
    End Function
End Class
