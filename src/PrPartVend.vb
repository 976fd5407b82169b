' Lets the user pick a purchased/received date range and an optional vendor code, then builds a
' landscape report of INADJ rows in the shared Pdoc document. The Preview and Print handlers each
' run the same sequence: validate the dates, lock the controls through BtnSet, call
' PrintVendPurchList to fill Pdoc, generate it, hand it to PreviewNew, and then clear Pdoc for the
' next run. PrintVendPurchList walks the rows in vendor, part and date order. For each vendor it
' writes a banner row, one line per row, a subtotal per part and a vendor subtotal, and it ends
' with a grand total. Vendor codes can be picked through the LookVend dialog, which hands its
' choice back through SysVar.iStrData.
Option Compare Text
Imports System.Windows.Forms
Imports System.ComponentModel
Imports C1.Win.C1Input
Imports C1.C1Preview
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports VistaDB.Provider
Public Class PrPartVend

#Region "Printing Objects"

    ''' <summary>
    ''' Opens the vendor browser seeded with the current text; the chosen code comes back through
    ''' the shared SysVar.iStrData, which is reset first so a value left from an earlier lookup is
    ''' not taken as the answer.
    ''' </summary>
    Private Sub LookVendor()
        SysVar.iStrData = " "
        Dim LVend As LookVend = New LookVend(TxtVendor.Text.ToString)
        ' Only an OK result replaces the textbox contents; cancelling leaves whatever the user had
        ' typed.
        If LVend.ShowDialog() = DialogResult.OK Then
            TxtVendor.Text = SysVar.iStrData.ToString
        End If
        LVend.Dispose()
    End Sub

    Private Sub PrPartVend_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc lives for the whole form and is only cleared between runs, so it is disposed here
        ' when the form closes.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrPartVend_KeyDown(sender As System.Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Enter is turned into Tab so the user can move through the date and vendor fields with
        ' Enter; suppressing the key stops the default Enter handling, such as a beep or an accept
        ' button firing.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrPartVend_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Inventory Purchased from a Vendor")
        ToolTip.SetToolTip(BtnPrint, "Print Inventory Purchased from a Vendor List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Inventory Purchased from a Vendor List")
        ToolTip.SetToolTip(C1DFromDate, "Print From Purchased / Received Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Purchased / Received Date")
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor Code or leave blank for all - Press F5 or Double Click to Search / Browse Vendor File")
        TxtVendor.Clear()
        ' Default range is the last 30 days up to today, e.g. opening on March 31 gives March 1 to
        ' March 31.
        C1DFromDate.Value = VB.DateAdd(VB.DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns False after the first failed check and shows one message for it; later checks run
    ''' only while the result is still True, so the user never gets a second message box. Equal From
    ''' and To dates pass, since only From later than To is rejected.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        ValidateRepDataInput = True 'initialize to be True
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Purchased / Received Date!", MsgBoxStyle.OkOnly, "TO Purchased / Received Date Validation")
            ValidateRepDataInput = False
        End If
        '
        If ValidateRepDataInput Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Purchased / Received Date!", MsgBoxStyle.OkOnly, "From Purchased / Received Date Validation")
                ValidateRepDataInput = False
            End If
        End If
        '
        If ValidateRepDataInput Then
            ' Only the date parts are compared, so time values held by the controls cannot make a
            ' same-day range fail.
            Dim xDateFrom As Date = CDate(C1DFromDate.Value)
            Dim xDateTo As Date = CDate(C1DToDate.Value)
            If xDateFrom.Date > xDateTo.Date Then
                MsgBox("Error in Purchased / Received Date Range!", MsgBoxStyle.OkOnly, "Purchased / Received Date Range Validation")
                ValidateRepDataInput = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Called with False before a report is built and with True afterwards, so no second Preview or
    ''' Print click and no change to the inputs can happen while Pdoc is being filled.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtVendor.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown modally.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            '
            PrintVendPurchList()
            ' PrintVendPurchList only adds content to Pdoc; Generate must run before the document
            ' is handed to the preview form, and Clear afterwards empties it so the next run does
            ' not append to this report.
            Pdoc.Generate()
            ' Shown modally, so Pdoc is not cleared until the preview window is closed.
            Dim oPrePrint As New PreviewNew(Pdoc, "Print Parts Purchased from Vendor", False)
            oPrePrint.ShowDialog(Me)
            oPrePrint.Dispose()
            Pdoc.Clear()
            GC.Collect()
            '
            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            '
            PrintVendPurchList()
            Pdoc.Generate()
            ' Builds the same document as Preview but passes True to PreviewNew and shows it
            ' non-modally, then clears Pdoc in the same way.
            Dim oPrePrint As New PreviewNew(Pdoc, "Print Parts Purchased from Vendor", True)
            oPrePrint.Show(Me)
            oPrePrint.Dispose()
            Pdoc.Clear()
            GC.Collect()
            '
            Me.Focus()
            Cursor.Current = Cursors.Default
            BtnSet(True)
        End If
    End Sub

    Private Sub TxtVendor_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub

    Private Sub TxtVendor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub

    ''' <summary>
    ''' A blank vendor is accepted and means all vendors; a non-blank code is upper-cased, passed
    ''' through FillInSpace to 20, and looked up for its name, which is shown in LblVendName.
    ''' </summary>
    Private Sub TxtVendor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
        Dim strVend As String = TxtVendor.Text.ToString.ToUpper.Trim
        LblVendName.ResetText()
        If strVend.ToString.Trim.Length > 0 Then
            '
            strVend = FillInSpace(strVend.ToString, 20)
            Dim iVendor As String = ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", strVend.ToString, "NAME", "").ToString.Trim
            If iVendor.ToString.Trim.Length > 0 Then
                LblVendName.Text = iVendor.ToString.Trim
            Else
                ' An unknown code is cleared and e.Cancel keeps focus in the textbox until the
                ' user enters a valid code or leaves it blank.
                MsgBox("Vendor Code NOT on File.", MsgBoxStyle.Critical, "Vendor Code Validation")
                TxtVendor.Clear()
                e.Cancel = True
                '
            End If
        End If
    End Sub


#End Region


#Region "Printing to Grid"

    ''' <summary>
    ''' Fills Pdoc with a page header and one RenderTable. The table's rows are a column header,
    ''' then per vendor a gray banner, detail lines, part totals and vendor totals, and finally the
    ''' grand totals. RowCount is the next free table row and only ever grows.
    ''' </summary>
    Private Sub PrintVendPurchList()
        '
        Dim RowCount As Integer
        Dim sVendNo, sVendName As String
        Dim sPart As String
        Dim lVend As Long
        ' dQty, dQtyTTl and GrandTotal are 0 to 3 arrays, but only slots 1 to 3 are used: 1 is
        ' quantity, 2 is total cost and 3 is total price. They hold the part, vendor and report
        ' levels respectively.
        Dim dQty(3), dQtyTTl(3), dLndAmt, GrandTotal(3) As Double
        '
        sVendNo = TxtVendor.Text.ToString.Trim
        ' Codes of 1 to 19 characters go through FillInSpace with 20 so the query matches the same
        ' form that TxtVendor_Validating checks. An empty code stays empty, which leaves the
        ' vendor filter off.
        If sVendNo.ToString.Length > 0 AndAlso sVendNo.ToString.Length < 20 Then
            sVendNo = FillInSpace(sVendNo.ToString, 20)
        End If
        '
        '
        Dim oHdr As New RenderTable(Pdoc)
        Dim oTable As New RenderTable(Pdoc)
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.PageLayout.PageHeader = oHdr
        '
        '
        oHdr.Cols(0).SizingMode = TableSizingModeEnum.Stretch
        oHdr.Cols(1).SizingMode = TableSizingModeEnum.Stretch
        oHdr.Cols(2).SizingMode = TableSizingModeEnum.Stretch
        oHdr.Style.Spacing.Bottom = "2mm"
        oHdr.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        oHdr.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        oHdr.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        '
        '
        oHdr.Cells(0, 0).SpanCols = 3
        oHdr.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        oHdr.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        oHdr.Cells(0, 0).Style.FontSize = 12
        oHdr.Cells(0, 0).Style.FontBold = True
        oHdr.Cells(0, 0).Style.FontUnderline = True
        '
        oHdr.Cells(1, 0).Text = "Date: " & VB.Format(Now.Date, "MMM dd, yyyy")
        oHdr.Cells(1, 0).Style.FontSize = 10
        oHdr.Cells(1, 0).Style.FontBold = True
        oHdr.Cells(1, 1).Text = "Parts Purchased From Vendor"
        oHdr.Cells(1, 1).Style.FontSize = 10
        oHdr.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that the preview library fills in for each page when
        ' the document is generated.
        oHdr.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        oHdr.Cells(1, 2).Style.FontSize = 10
        oHdr.Cells(1, 2).Style.FontBold = True
        '
        oHdr.Cells(2, 0).SpanCols = 3
        oHdr.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        oHdr.Cells(2, 0).Text = "From Purchase/Rec Date: " & VB.Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & VB.Format(C1DToDate.Value, "MMM dd, yyyy")
        oHdr.Cells(2, 0).Style.FontSize = 10
        oHdr.Cells(2, 0).Style.FontBold = True
        '
        '
        oTable.RowGroups(0, 1).PageHeader = True
        '
        oTable.Cells(0, 0).Text = "PART CODE"
        oTable.Cells(0, 1).Text = "DATE"
        oTable.Cells(0, 2).Text = "TYPE"
        oTable.Cells(0, 3).Text = "QUANTITY"
        oTable.Cells(0, 4).Text = "COST"
        oTable.Cells(0, 5).Text = "TOTAL COST"
        oTable.Cells(0, 6).Text = "PRICE"
        oTable.Cells(0, 7).Text = "TOTAL PRICE"
        oTable.Cells(0, 8).Text = "VENDOR INVOICE"
        oTable.Cells(0, 9).Text = "INV. POSTED"
        '
        oTable.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        oTable.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        oTable.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        oTable.Rows(0).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)
        '
        oTable.Cols(0).Width = 1.7
        oTable.Cols(1).Width = 0.9
        oTable.Cols(2).Width = 0.5
        oTable.Cols(3).Width = 0.9
        oTable.Cols(4).Width = 0.9
        oTable.Cols(5).Width = 1.1
        oTable.Cols(6).Width = 0.9
        oTable.Cols(7).Width = 1.1
        oTable.Cols(8).Width = 1.0
        oTable.Cols(9).Width = 0.8
        '
        oTable.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        oTable.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        oTable.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        oTable.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        oTable.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right
        '
        RowCount = 1
        For lVend = 1 To 3
            GrandTotal(lVend) = 0.0
        Next
        '
        LblMsg.Visible = True
        LblMsg.Text = "Processing Inventory Purchase List..."
        LblMsg.Refresh()
        '
        Dim xDStart As Date = CDate(C1DToDate.Value)
        Dim xDEnd As Date = CDate(C1DFromDate.Value)
        Dim sFullDesc As String
        '
        Dim Tdst As New DataSet
        Dim sColName As String = "PARTNO, VENDOR, DATEREC, TYPE, QTY, COST, PRICE, PAYABLEINVOICE, PAYABLEPOSTED"
        Dim sSQL As String = "SELECT " & sColName.ToString
        sSQL = sSQL.ToString & " FROM INADJ WHERE (DATEREC >= '" & RetDBFromDateFormatTime(xDEnd.Date) & "' AND DATEREC <= '" & RetDBDateFormatTime(xDStart.Date) & "')"
        If sVendNo.ToString.Trim.Length > 0 Then
            sSQL = sSQL.ToString & " AND VENDOR = " & PrepareStr(sVendNo.ToString)
        End If
        ' The loops below depend on this ordering: they group consecutive rows with equal VENDOR
        ' and then equal PARTNO, so rows for one vendor or part must be adjacent.
        sSQL = sSQL.ToString & " ORDER BY VENDOR, PARTNO, DATEREC"
        Dim iLastRow, X As Integer
        Try
            Dim Tcmd As New VistaDBDataAdapter
            Tcmd.SelectCommand = New VistaDBCommand(sSQL.ToString, SysVar.TConn)
            Tcmd.Fill(Tdst, "INADJ")
            Tcmd.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Database Connection - SQL Error")
            ' After a query error an empty INADJ table is added, so the rest of the method still
            ' runs and the report shows only a grand total of zero. An empty result set takes the
            ' same path because iLastRow becomes -1.
            If Not Tdst.Tables.Contains("INADJ") Then Tdst.Tables.Add("INADJ")
        End Try
        '
        iLastRow = Tdst.Tables("INADJ").Rows.Count - 1
        X = 0
        Do While X <= iLastRow
            For lVend = 1 To 3
                dQtyTTl(lVend) = 0.0
            Next
            ' Each pass of this outer loop starts a new vendor group at row X and writes its
            ' banner row, with the vendor name looked up from the VENDOR table followed by the
            ' code.
            sVendName = Tdst.Tables("INADJ").Rows(X).Item("VENDOR").ToString.Trim
            LblMsg.Text = "Processing Vendor: " & sVendName.ToString.Trim
            LblMsg.Refresh()
            oTable.Rows(RowCount).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)
            oTable.Cells(RowCount, 0).SpanCols = 8
            sVendName = FillInSpace(sVendName.ToString, 20)
            sFullDesc = ReturnNameOrDecription("VENDOR", "VENDOR", sVendName.ToString, "NAME", "").ToString.Trim & "  " & sVendName.ToString.Trim
            oTable.Cells(RowCount, 0).Text = sFullDesc.ToString
            oTable.Rows(RowCount).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            RowCount = RowCount + 1
            '
            Do While sVendName.ToString.Trim = Tdst.Tables("INADJ").Rows(X).Item("VENDOR").ToString.Trim
                For lVend = 1 To 3
                    dQty(lVend) = 0.0
                Next
                sPart = Tdst.Tables("INADJ").Rows(X).Item("PARTNO").ToString.Trim
                ' The innermost loop writes one detail line per INADJ row for the current vendor
                ' and part, advancing X each time.
                Do While Tdst.Tables("INADJ").Rows(X).Item("VENDOR").ToString.Trim = sVendName.ToString.Trim And _
                         Tdst.Tables("INADJ").Rows(X).Item("PARTNO").ToString.Trim = sPart.ToString.Trim
                    oTable.Cells(RowCount, 0).Text = Tdst.Tables("INADJ").Rows(X).Item("PARTNO").ToString.Trim
                    If Not IsDBNull(Tdst.Tables("INADJ").Rows(X).Item("DATEREC")) Then oTable.Cells(RowCount, 1).Text = VB.Format(Tdst.Tables("INADJ").Rows(X).Item("DATEREC"), "MMM dd, yyyy")
                    oTable.Cells(RowCount, 2).Text = Tdst.Tables("INADJ").Rows(X).Item("TYPE").ToString.Trim
                    oTable.Cells(RowCount, 3).Text = VB.Format(Tdst.Tables("INADJ").Rows(X).Item("QTY"), "###,###,##0")
                    oTable.Cells(RowCount, 4).Text = VB.Format(Tdst.Tables("INADJ").Rows(X).Item("COST"), "$###,###,##0.00")
                    '
                    dLndAmt = Tdst.Tables("INADJ").Rows(X).Item("QTY") * Tdst.Tables("INADJ").Rows(X).Item("COST")
                    '
                    lVend = Tdst.Tables("INADJ").Rows(X).Item("QTY")
                    dQty(1) += lVend
                    dQty(2) += dLndAmt
                    '
                    oTable.Cells(RowCount, 5).Text = VB.Format(dLndAmt, "$###,###,##0.00")
                    oTable.Cells(RowCount, 6).Text = VB.Format(Tdst.Tables("INADJ").Rows(X).Item("PRICE"), "$###,###,##0.00")
                    '
                    dLndAmt = Tdst.Tables("INADJ").Rows(X).Item("QTY") * Tdst.Tables("INADJ").Rows(X).Item("PRICE")
                    oTable.Cells(RowCount, 7).Text = VB.Format(dLndAmt, "$###,###,##0.00")
                    '
                    oTable.Cells(RowCount, 8).Text = Tdst.Tables("INADJ").Rows(X).Item("PAYABLEINVOICE").ToString.Trim
                    ' The posted/open status is only written when a vendor invoice number is
                    ' present; otherwise the column stays blank.
                    If Tdst.Tables("INADJ").Rows(X).Item("PAYABLEINVOICE").ToString.Trim.Length > 0 Then
                        If Tdst.Tables("INADJ").Rows(X).Item("PAYABLEPOSTED") = True Then
                            oTable.Cells(RowCount, 9).Text = "POSTED"
                        Else
                            oTable.Cells(RowCount, 9).Text = "OPEN"
                        End If
                    End If
                    '
                    dQty(3) += dLndAmt
                    ' Totals are rounded to cents after each line, so the rounding carries forward
                    ' as the part total grows.
                    For lVend = 1 To 3
                        dQty(lVend) = Math.Round(dQty(lVend), 2)
                    Next
                    oTable.Rows(RowCount).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Regular)
                    RowCount = RowCount + 1
                    X = X + 1
                    ' Leaving here at the last row matters because each loop condition reads
                    ' Rows(X), which would fail once X passes iLastRow.
                    If X > iLastRow Then Exit Do
                Loop
                ' Skipping a row first leaves a blank line between the detail lines and the part
                ' totals.
                RowCount = RowCount + 1
                oTable.Cells(RowCount, 0).SpanCols = 2
                oTable.Cells(RowCount, 0).Text = " Part Code TOTALS:"
                oTable.Cells(RowCount, 3).Text = VB.Format(dQty(1), "###,###,##0")
                oTable.Cells(RowCount, 5).Text = VB.Format(dQty(2), "$###,###,##0.00")
                oTable.Cells(RowCount, 7).Text = VB.Format(dQty(3), "$###,###,##0.00")
                oTable.Rows(RowCount).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
                RowCount = RowCount + 1
                ' Adds the finished part totals into the vendor totals, again rounded to cents.
                For lVend = 1 To 3
                    dQtyTTl(lVend) += dQty(lVend)
                    dQtyTTl(lVend) = Math.Round(dQtyTTl(lVend), 2)
                Next
                oTable.Rows(RowCount).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)
                RowCount = RowCount + 1
                ' When the data ends inside a vendor group, leaving here lets the vendor totals
                ' still be written; the outer loop then ends because X is past iLastRow.
                If X > iLastRow Then Exit Do
            Loop
            RowCount = RowCount + 1
            oTable.Cells(RowCount, 0).SpanCols = 2
            oTable.Cells(RowCount, 0).Text = " VENDOR TOTALS:"
            ' Only cost and price totals are printed at vendor and grand level; the quantity
            ' column is left blank there.
            oTable.Cells(RowCount, 5).Text = VB.Format(dQtyTTl(2), "$###,###,##0.00")
            oTable.Cells(RowCount, 7).Text = VB.Format(dQtyTTl(3), "$###,###,##0.00")
            oTable.Rows(RowCount).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
            RowCount = RowCount + 1
            ' Adds the vendor totals into the grand totals, which are printed once after all
            ' vendor groups.
            For lVend = 1 To 3
                GrandTotal(lVend) += dQtyTTl(lVend)
                GrandTotal(lVend) = Math.Round(GrandTotal(lVend), 2)
            Next
            '
            oTable.Rows(RowCount).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)
            RowCount = RowCount + 1
        Loop
        '
        '
        oTable.Cells(RowCount, 0).SpanCols = 10
        oTable.Cells(RowCount, 0).Text = "   "
        RowCount = RowCount + 1
        oTable.Cells(RowCount, 0).SpanCols = 2
        oTable.Cells(RowCount, 0).Text = " GRAND TOTALS:"
        oTable.Cells(RowCount, 5).Text = VB.Format(GrandTotal(2), "$###,###,##0.00")
        oTable.Cells(RowCount, 7).Text = VB.Format(GrandTotal(3), "$###,###,##0.00")
        oTable.Rows(RowCount).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        '
        oTable.CellStyle.FontSize = 8
        oTable.CellStyle.Padding.All = "1mm"
        oTable.Style.Borders.All = New LineDef("1pt", Color.Black)
        oTable.Style.GridLines.All = New LineDef("1pt", Color.Black)
        oTable.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        oTable.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' The table becomes the document body; Pdoc is only generated later by the calling button
        ' handler.
        Pdoc.Body.Children.Add(oTable)
        '
        Tdst.Dispose()
        LblMsg.Visible = False
        GC.Collect()
        '
        '
    End Sub

#End Region

End Class
