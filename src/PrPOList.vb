' Builds and shows a landscape purchase-order listing for a date range, optionally narrowed to one
' vendor, one part and only open lines. The form collects and checks the filters. The vendor and
' part boxes can be filled from lookup dialogs through the shared iStrData, and are checked
' against the VENDOR and PARTS tables when focus leaves them. Preview and Print both validate the
' dates, lock the controls, let PrintPODet fill Pdoc from the PO and PODET tables, generate it and
' pass it to PreviewNew, then clear Pdoc and unlock. Pdoc is shared by every run and is disposed
' only when the form closes.
Option Compare Text
Imports Microsoft.VisualBasic
Imports VistaDB
Imports VistaDB.Provider
Imports C1.Win.C1Input
Imports System.IO
Imports System.Drawing.Printing
Imports C1.C1Preview
Imports C1.C1Preview.Export
Public Class PrPOList
    ''' <summary>
    ''' Opens the vendor lookup, seeded with the current text. On OK the chosen code is read back
    ''' from the shared iStrData, which is reset to a blank first so that a value left by an earlier
    ''' lookup is not reused. Cancelling leaves the box unchanged.
    ''' </summary>
    Private Sub LookVendor()
        iStrData = " "
        Dim LVend As LookVend = New LookVend(TxtVendor.Text.ToString)
        If LVend.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtVendor.Text = iStrData.ToString
        End If
        LVend.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern as LookVendor, using the parts lookup and the part box.
    ''' </summary>
    Private Sub LookPartNo()
        iStrData = " "
        Dim LParts As LookParts = New LookParts(TxtPartNo.Text.ToString)
        If LParts.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtPartNo.Text = iStrData.ToString
        End If
        LParts.Dispose()
    End Sub

    ''' <summary>
    ''' Pdoc lives as long as the form and is reused by each preview or print, so it is released
    ''' only here.
    ''' </summary>
    Private Sub PrPOList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so the user can step through the filter fields with Enter. Suppressing
    ''' the key stops the Enter from also reaching the focused control.
    ''' </summary>
    Private Sub PrPOList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrPOList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'default control values
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Purchase Orders List")
        ToolTip.SetToolTip(BtnPrint, "Print  Purchase Orders List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview  Purchase Orders List")
        ToolTip.SetToolTip(C1DFromDate, "Print From Purchase Order (P.O.) Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Purchase Order (P.O) Date")
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor Code - Press F5 or Double Click to Search / Browse Vendor File")
        ToolTip.SetToolTip(TxtPartNo, "Enter Part Code - Press F5 or Double Click to Search / Browse Parts Inventory File")
        ' The default range is the 30 days ending today. Now.Date drops the time, so both pickers
        ' start at midnight values.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        TxtPartNo.Clear()
        TxtVendor.Clear()
        ' Upper-casing keeps typed codes in the same case that the validating handlers and
        ' PrintPODet search with.
        TxtPartNo.CharacterCasing = CharacterCasing.Upper
        TxtVendor.CharacterCasing = CharacterCasing.Upper
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns False at the first failed check and shows only that message. The To date is checked
    ''' first, then the From date, then their order. Times are dropped before comparing, so a From
    ''' date equal to the To date passes and gives a one-day report.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        ValidateRepDataInput = True
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To P.O Date!", , "TO P.O Date Validation")
            ValidateRepDataInput = False
        End If
        If ValidateRepDataInput Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From P.O Date!", , "From P.O Date Validation")
                ValidateRepDataInput = False
            End If
        End If
        If ValidateRepDataInput Then
            Dim FromDate As Date = C1DFromDate.Value
            Dim ToDate As Date = C1DToDate.Value
            If Date.Compare(FromDate.Date, ToDate.Date) > 0 Then
                MsgBox("Error in P.O Date Range!", , "P.O Date Range Validation")
                ValidateRepDataInput = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Turns every filter control and button on or off together. The report handlers disable them
    ''' while Pdoc is being built and re-enable them afterwards, so a second click cannot start
    ''' another run on the same document.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtVendor.Enabled = lSet
        TxtPartNo.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Generate lays out the content that PrintPODet added. After the modal preview closes,
    ''' Pdoc.Clear empties the document so the next run does not add its table after the previous
    ''' one.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() = True Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            PrintPODet()
            Pdoc.Generate()
            Dim preview As PreviewNew = New PreviewNew(Pdoc, "Print Parts Purchase Order List", False)
            preview.ShowDialog(Me)
            preview.Dispose()
            Pdoc.Clear()
            GC.Collect()
            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as the preview handler, except that PreviewNew gets True as its third argument
    ''' and is opened with Show instead of ShowDialog.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() = True Then
            BtnSet(False)
            Cursor.Current = Cursors.WaitCursor
            PrintPODet()
            Pdoc.Generate()
            Dim preview As PreviewNew = New PreviewNew(Pdoc, "Print Parts Purchase Order List", True)
            preview.Show(Me)
            preview.Dispose()
            Pdoc.Clear()
            GC.Collect()
            Me.Focus()
            Cursor.Current = Cursors.Default
            BtnSet(True)
        End If
    End Sub

    Private Sub TxtPartNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPartNo.DoubleClick
        LookPartNo()
    End Sub

    Private Sub TxtPartNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPartNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookPartNo()
        End If
    End Sub

    ''' <summary>
    ''' An empty box is accepted and means no part filter. Otherwise the code is padded with
    ''' FillInSpace to 20, as PrintPODet also does, and looked up in PARTS, with the description
    ''' shown in LblPartNo. An unknown code is cleared instead of cancelling the event, so focus
    ''' still moves on and the report then runs without a part filter.
    ''' </summary>
    Private Sub TxtPartNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPartNo.Validating
        Dim sPartNo As String = TxtPartNo.Text.ToString.Trim.ToUpper
        LblPartNo.ResetText()
        If sPartNo.ToString.Trim.Length > 0 Then
            sPartNo = FillInSpace(sPartNo.ToString, 20)
            Dim sPartDesc As String = DBFOpen.ValidateIDReturnNameOrDecription("PARTS", "PARTNO", sPartNo.ToString, "DESCRIPT", "").ToString.Trim
            If sPartDesc.ToString.Trim.Length > 0 Then
                LblPartNo.Text = sPartDesc.ToString.Trim
            Else
                MsgBox("Part Code NOT on file. Please Enter a Part Code in Inventory!", MsgBoxStyle.Critical, "Part Code Validation")
                TxtPartNo.Clear()
            End If
        End If
    End Sub

    Private Sub TxtVendor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub

    Private Sub TxtVendor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the part box, against the VENDOR table's NAME column. A cleared unknown code
    ''' leaves the report unfiltered by vendor.
    ''' </summary>
    Private Sub TxtVendor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
        Dim sVendCode As String = TxtVendor.Text.ToString.Trim.ToUpper
        LblVendor.ResetText()
        If sVendCode.ToString.Trim.Length > 0 Then
            sVendCode = FillInSpace(sVendCode.ToString, 20)
            Dim sVendName As String = DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", sVendCode.ToString, "NAME", "").ToString.Trim
            If sVendName.ToString.Trim.Length > 0 Then
                LblVendor.Text = sVendName.ToString.Trim
            Else
                MsgBox("Vendor (Supplier) Code NOT on file!", MsgBoxStyle.Critical, "Vendor Code Validation")
                TxtVendor.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the whole report into Pdoc without generating it: a three-line page header and one
    ''' detail table with a row per matching PODET line. POs in the date range are read first. Then
    ''' each PO's detail lines are read separately, applying the part and open-only filters, so a PO
    ''' with no matching lines adds nothing to the table.
    ''' </summary>
    Private Sub PrintPODet()
        Dim sVendor As String
        sVendor = TxtVendor.Text.ToString.Trim
        If sVendor.ToString.Length > 0 Then
            ' Codes of 20 or more characters are used as typed and shorter ones are padded, so the
            ' filter value has the same form the validating handlers look up.
            If sVendor.ToString.Length < 20 Then
                sVendor = FillInSpace(sVendor.ToString, 20)
            End If
        End If
        Dim sInvt As String
        sInvt = TxtPartNo.Text.ToString.Trim
        If sInvt.ToString.Length > 0 Then
            If sInvt.ToString.Length < 20 Then
                sInvt = FillInSpace(sInvt.ToString, 20)
            End If
        End If
        Dim IR As Integer
        Dim tblHead As RenderTable = New RenderTable(Pdoc)
        Dim tblDet As RenderTable = New RenderTable(Pdoc)
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        ' The header table repeats on every page. Its three auto-sized columns are aligned left,
        ' centre and right, which places the date, title and page number on the second line.
        Pdoc.PageLayout.PageHeader = tblHead 'set report header
        '========================================================================
        ' Format Table for Header
        '========================================================================
        tblHead.Cols(0).SizingMode = TableSizingModeEnum.Auto
        tblHead.Cols(1).SizingMode = TableSizingModeEnum.Auto
        tblHead.Cols(2).SizingMode = TableSizingModeEnum.Auto
        tblHead.Style.Spacing.Bottom = "2mm"
        tblHead.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        tblHead.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        tblHead.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        '1st Line Company Name
        tblHead.Cells(0, 0).SpanCols = 3
        tblHead.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        tblHead.Cells(0, 0).Text = iClientName.ToString.Trim
        tblHead.Cells(0, 0).Style.FontSize = 12
        tblHead.Cells(0, 0).Style.FontBold = True
        tblHead.Cells(0, 0).Style.FontUnderline = True

        '2nd Line 
        tblHead.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        tblHead.Cells(1, 0).Style.FontSize = 10
        tblHead.Cells(1, 0).Style.FontBold = True
        tblHead.Cells(1, 1).Text = "Purchase Order List (P.O)"
        tblHead.Cells(1, 1).Style.FontSize = 10
        tblHead.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that C1Preview fills in for each page when the
        ' document is generated.
        tblHead.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        tblHead.Cells(1, 2).Style.FontSize = 10
        tblHead.Cells(1, 2).Style.FontBold = True

        '3rd Line
        tblHead.Cells(2, 0).SpanCols = 3
        tblHead.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        tblHead.Cells(2, 0).Text = "From P.O. Date: " & Format((C1DFromDate.Value), "MMM dd, yyyy") & " TO: " & Format((C1DToDate.Value), "MMM dd, yyyy")
        tblHead.Cells(2, 0).Style.FontSize = 10
        tblHead.Cells(2, 0).Style.FontBold = True

        ' Format Table for Detail
        tblDet.RowGroups(0, 1).PageHeader = True ' Autorepeat column headers
        tblDet.Cells(0, 0).Text = "P.O. #"
        tblDet.Cells(0, 1).Text = "Vendor Code"
        tblDet.Cells(0, 2).Text = "P.O Date"
        tblDet.Cells(0, 3).Text = "Del. Date"
        tblDet.Cells(0, 4).Text = "Part Code"
        tblDet.Cells(0, 5).Text = "Qty"
        tblDet.Cells(0, 6).Text = "Qty Rec."
        tblDet.Cells(0, 7).Text = "Qty Out"
        tblDet.Cells(0, 8).Text = "Each"
        tblDet.Cells(0, 9).Text = "Total"
        tblDet.Cells(0, 10).Text = "Status"
        ' Styles only the column-heading row. Data rows get their own font as each row is filled.
        tblDet.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        tblDet.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        tblDet.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        tblDet.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        tblDet.Cols(0).Width = 1.2
        tblDet.Cols(1).Width = 1.5
        tblDet.Cols(2).Width = 0.9
        tblDet.Cols(3).Width = 0.9
        tblDet.Cols(4).Width = 1.5
        tblDet.Cols(5).Width = 0.7
        tblDet.Cols(6).Width = 0.7
        tblDet.Cols(7).Width = 0.7
        tblDet.Cols(8).Width = 0.8
        tblDet.Cols(9).Width = 0.9
        tblDet.Cols(10).Width = 0.9
        tblDet.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        tblDet.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        tblDet.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right
        tblDet.Cols(8).Style.TextAlignHorz = AlignHorzEnum.Right
        tblDet.Cols(9).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Row 0 holds the column headings, so data rows start at 1. IR always points at the next
        ' free row.
        IR = 1
        LblMsg.Visible = True
        LblMsg.Text = "Processing P.O List..."
        LblMsg.Refresh()
        ' FromDate here holds the To picker value and ToDate holds the From picker value. The
        ' query uses ToDate as the lower bound and FromDate as the upper bound, so the range still
        ' runs from the From date to the To date.
        Dim FromDate As Date = C1DToDate.Value
        Dim ToDate As Date = C1DFromDate.Value
        Dim PODS As DataSet = New DataSet
        Dim sPOSQL, sPOVendor As String
        Dim lPONum As Long
        Dim ipo, ipodet As Integer
        ' Dates are inlined as text built by the two RetDB helpers, while the vendor goes through
        ' the @VENDOR parameter. Sorting by date, then vendor, then PO number sets the order of
        ' the whole listing.
        sPOSQL = "SELECT * FROM PO WHERE (PODATE >= '" & RetDBFromDateFormatTime(ToDate.Date) & "' AND " &
                                    "PODATE <= '" & RetDBDateFormatTime(FromDate.Date) & "')"
        If sVendor.ToString.Trim.Length > 0 Then
            sPOSQL = sPOSQL.ToString & " AND VENDOR = @VENDOR"
        End If
        sPOSQL = sPOSQL.ToString & " ORDER BY PODATE, VENDOR, PONUM"
        Try
            Dim PODA As New VistaDBDataAdapter()
            PODA.SelectCommand = New VistaDBCommand(sPOSQL.ToString, TConn)
            If sVendor.ToString.Trim.Length > 0 Then
                PODA.SelectCommand.Parameters.AddWithValue("@VENDOR", sVendor.ToString)
            End If
            PODA.Fill(PODS, "PO")
            PODA.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Purchase Order Database Connection - SQL Error")
            ' Without this table, PODS.Tables("PO") would be Nothing and reading its rows below
            ' would throw.
            If Not PODS.Tables.Contains("PO") Then PODS.Tables.Add("PO")
        End Try
        ' If the fill above failed, the PO table is empty and no P.O. is listed.
        For ipo = 0 To PODS.Tables("PO").Rows.Count - 1
            sPOVendor = PODS.Tables("PO").Rows(ipo).Item("VENDOR").ToString.Trim
            lPONum = PODS.Tables("PO").Rows(ipo).Item("PONUM").ToString.Trim
            LblMsg.Text = "Processing P.O. List for: " & sPOVendor.ToString
            LblMsg.Refresh()
            ' display part number detail
            Dim PODETDS As DataSet = New DataSet
            ' PONUM is written into the SQL as a number, while the part code is passed through the
            ' @PARTNO parameter.
            sPOSQL = "SELECT * FROM PODET WHERE PONUM = " & lPONum
            If sInvt.ToString.Trim.Length > 0 Then
                sPOSQL = sPOSQL.ToString & " AND PARTNO = @PARTNO"
            End If
            ' Concatenating False produces the text "COMPLETE = False", so only incomplete lines
            ' are returned and every printed line then shows OPEN.
            If ChkComplete.Checked = True Then
                sPOSQL = sPOSQL.ToString & " AND COMPLETE = " & False
            End If
            sPOSQL = sPOSQL.ToString & " ORDER BY PARTNO"
            Try
                Dim PODETDA As New VistaDBDataAdapter()
                PODETDA.SelectCommand = New VistaDBCommand(sPOSQL.ToString, TConn)
                If sInvt.ToString.Trim.Length > 0 Then
                    PODETDA.SelectCommand.Parameters.AddWithValue("@PARTNO", sInvt.ToString)
                End If
                PODETDA.Fill(PODETDS, "PODET")
                PODETDA.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Purchase Order Detail Database Connection - SQL Error")
            End Try
            ' If the detail fill failed, the PODET table was never created, so this check skips
            ' the PO instead of failing.
            If PODETDS.Tables("PODET") IsNot Nothing Then
                For ipodet = 0 To PODETDS.Tables("PODET").Rows.Count - 1
                    ' Str puts a leading space before a non-negative number, which Trim removes.
                    ' For PO 1042 with type code R, the cell reads "1042 R".
                    tblDet.Cells(IR, 0).Text = Str(lPONum).ToString.Trim & " " & PODS.Tables("PO").Rows(ipo).Item("TYPECODE").ToString.Trim
                    ' Vendor, part, quantities and amounts come from the detail row. The dates,
                    ' type code, notes and user P.O. number come from the PO header row, so they
                    ' repeat on each line of the same PO.
                    tblDet.Cells(IR, 1).Text = PODETDS.Tables("PODET").Rows(ipodet).Item("VENDOR").ToString.Trim
                    tblDet.Cells(IR, 2).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                    ' A null date leaves the cell blank.
                    If Not IsDBNull(PODS.Tables("PO").Rows(ipo).Item("PODATE")) Then
                        tblDet.Cells(IR, 2).Text = Format(PODS.Tables("PO").Rows(ipo).Item("PODATE"), "MMM dd, yyyy")
                    End If
                    If Not IsDBNull(PODS.Tables("PO").Rows(ipo).Item("DELDATE")) Then
                        tblDet.Cells(IR, 3).Text = Format(PODS.Tables("PO").Rows(ipo).Item("DELDATE"), "MMM dd, yyyy")
                    End If
                    tblDet.Cells(IR, 4).Text = PODETDS.Tables("PODET").Rows(ipodet).Item("PARTNO").ToString.Trim
                    tblDet.Cells(IR, 5).Text = PODETDS.Tables("PODET").Rows(ipodet).Item("QTY")
                    tblDet.Cells(IR, 6).Text = PODETDS.Tables("PODET").Rows(ipodet).Item("QTYREC")
                    tblDet.Cells(IR, 7).Text = PODETDS.Tables("PODET").Rows(ipodet).Item("QTYOUT")
                    ' For example, 1234.5 formats as $1,234.50 and 0 formats as $0.00.
                    tblDet.Cells(IR, 8).Text = Format(PODETDS.Tables("PODET").Rows(ipodet).Item("PRICE"), "$##,###,##0.00")
                    tblDet.Cells(IR, 9).Text = Format(PODETDS.Tables("PODET").Rows(ipodet).Item("TOTAL"), "$##,###,##0.00")
                    If PODETDS.Tables("PODET").Rows(ipodet).Item("COMPLETE") = True Then
                        tblDet.Cells(IR, 10).Text = "CLOSED"
                    Else
                        tblDet.Cells(IR, 10).Text = "OPEN"
                    End If
                    tblDet.Rows(IR).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                    ' When the PO has notes or a user P.O. number, an extra regular-weight row
                    ' follows each of its detail lines. Column 0 gets the user P.O. number and the
                    ' notes span columns 2 to 6. A PO with two lines and notes therefore takes
                    ' four rows.
                    If PODS.Tables("PO").Rows(ipo).Item("NOTES").ToString.Trim.Length > 0 Or
                        PODS.Tables("PO").Rows(ipo).Item("USERPONUM").ToString.Trim.Length > 0 Then
                        IR = IR + 1
                        tblDet.Cells(IR, 0).Text = PODS.Tables("PO").Rows(ipo).Item("USERPONUM").ToString.Trim
                        tblDet.Cells(IR, 2).SpanCols = 5
                        tblDet.Cells(IR, 2).Text = PODS.Tables("PO").Rows(ipo).Item("NOTES").ToString.Trim
                        tblDet.Rows(IR).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                    End If
                    IR = IR + 1
                Next
            End If
            PODETDS.Dispose()
        Next
        '========================================================================
        ' Initialize table style defaults
        '========================================================================
        tblDet.CellStyle.FontSize = 9
        tblDet.CellStyle.Padding.All = "1mm"

        ' Set borders and grid lines to black, 1 pt wide
        tblDet.Style.Borders.All = New LineDef("1pt", Color.Black)
        tblDet.Style.GridLines.All = New LineDef("1pt", Color.Black)
        tblDet.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        tblDet.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' The table joins the body only once it is complete. The caller generates the document
        ' afterwards.
        Pdoc.Body.Children.Add(tblDet)
        PODS.Dispose()
        LblMsg.Visible = False
        GC.Collect()
    End Sub
End Class
