' Builds a printable list of parts purchased and sold within a date range, filtered by an optional
' part code, an optional category code and an active-only check box. Preview and Print both
' validate the inputs, disable the form with BtnSet, and have PrintPartTrans fill the shared Pdoc
' document. They then generate it, show it in PreviewNew, and clear it. PrintPartTrans selects the
' matching PARTS rows and calls ReturnSalesPurchase for each one. That method sums purchase rows
' from INADJ and sale rows from INVPART within the range. The two lookup helpers and the look
' dialogs exchange the chosen code through SysVar.iStrData.
Imports C1.C1Preview
Imports System.ComponentModel
Imports System.IO
Imports C1.Win.C1Input
Imports VistaDB
Imports VistaDB.Provider
Public Class PrPartsSalesPurchase
    '========================================================================================
    Private Sub LookPartNo()
        ' SysVar.iStrData is read back only when the dialog returns OK, so a cancelled lookup
        ' leaves the text box as it was.
        SysVar.iStrData = " "
        Dim LookPart As New LookParts(TxtPartNo.Text.ToString)
        If LookPart.ShowDialog() = DialogResult.OK Then
            TxtPartNo.Text = SysVar.iStrData.ToString
        End If
        ' The dialog is disposed on both the OK and the cancel path.
        LookPart.Dispose()
    End Sub
    '========================================================================================
    Private Sub LookPartCat()
        ' Works the same way as LookPartNo, but for category codes and TxtCatCode.
        SysVar.iStrData = " "
        Dim LookCat As New LookPCat(TxtCatCode.Text.ToString)
        If LookCat.ShowDialog() = DialogResult.OK Then
            TxtCatCode.Text = SysVar.iStrData.ToString
        End If
        LookCat.Dispose()
    End Sub
    '========================================================================================
    Private Sub PrPartsSalesPurchase_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc is disposed when the form closes, so the form's report document cannot be used
        ' again after this.
        Pdoc.Dispose()
        GC.Collect()
    End Sub
    '===============================================================================================
    Private Sub PrPartsSalesPurchase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus to the next control as Tab would, and the key press itself is
        ' swallowed.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    '===============================================================================================
    Private Sub PrPartsSalesPurchase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Parts Sales and Purchase List")
        ToolTip.SetToolTip(BtnPrint, "Print Parts Sales and Purchase List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Parts Sales and Purchase List")
        ToolTip.SetToolTip(C1DFromDate, "Print From Sales/Purchase Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Sales/Purchase Date")
        ToolTip.SetToolTip(ChkActive, "Check - To Print Current Items Only. Remove Check to Print all Items")
        ToolTip.SetToolTip(TxtCatCode, "Enter Parts Category Code. Press F5 or Double Click to search / browse Parts Category List.")
        ToolTip.SetToolTip(TxtPartNo, "Enter Part Code or leave blank for all - Press F5 or Double Click to Search / Browse Parts Inventory File")

        ' The default range runs from 30 days before today through today.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date

        TxtPartNo.Text = ""
        TxtCatCode.Text = ""
        Cursor.Current = Cursors.Default
    End Sub
    '=========================================================================================
    Private Function ValidateRepDataInput() As Boolean
        ' The checks run in order, and each runs only if the earlier ones passed, so the user sees
        ' at most one message.
        Dim iDataValidate As Boolean = True

        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Sales/Purchase Date!", MsgBoxStyle.OkOnly, "TO Sales/Purchase Date Validation")
            iDataValidate = False
        End If

        If iDataValidate Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Sales/Purchase Date!", MsgBoxStyle.OkOnly, "From Sales/Purchase Date Validation")
                iDataValidate = False
            End If
        End If

        If iDataValidate Then
            Dim iLastDate As Date = CDate(C1DFromDate.Value)
            Dim iToDate As Date = CDate(C1DToDate.Value)
            ' Only the date parts are compared, so a range whose From and To fall on the same day
            ' is accepted.
            If iLastDate.Date > iToDate.Date Then
                MsgBox("Error in Sales/Purchase Date Range!", MsgBoxStyle.OkOnly, "Sales/Purchase Date Range Validation")
                iDataValidate = False
            End If
        End If

        Return iDataValidate
    End Function
    '===============================================================================================
    Private Sub BtnSet(ByVal lSet As Boolean)
        ' All inputs and buttons are switched together, so filters cannot change and no second
        ' report can start while PrintPartTrans is running.
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCatCode.Enabled = lSet
        TxtPartNo.Enabled = lSet
        ChkActive.Enabled = lSet
    End Sub
    '========================================================================================
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult on a form shown modally closes it.
        Me.DialogResult = DialogResult.OK
    End Sub
    '==========================================================================================
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            ' PrintPartTrans only adds content to Pdoc, and Generate lays it out. Pdoc.Clear
            ' afterwards empties the document, otherwise the next run would stack a second table
            ' onto the first.
            PrintPartTrans()

            Pdoc.Generate()

            Dim PreviewX As New PreviewNew(Pdoc, "Print Parts Sales and Purchase List", False)
            PreviewX.ShowDialog(Me)
            PreviewX.Dispose()
            Pdoc.Clear()
            GC.Collect()

            BtnSet(True)

            Cursor.Current = Cursors.Default
        End If
    End Sub
    '==========================================================================================
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() Then
            BtnSet(False)

            Cursor.Current = Cursors.WaitCursor
            PrintPartTrans()

            Pdoc.Generate()

            ' This follows the same sequence as Preview. The only difference is the True passed as
            ' the third PreviewNew argument.
            Dim PreviewX As New PreviewNew(Pdoc, "Print Parts Sales and Purchase List", True)
            PreviewX.ShowDialog(Me)
            PreviewX.Dispose()

            Pdoc.Clear()
            GC.Collect()
            Me.Focus()

            Cursor.Current = Cursors.Default

            BtnSet(True)

        End If
    End Sub
    '========================================================================================
    Private Sub TxtPartNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPartNo.DoubleClick
        LookPartNo()
    End Sub
    '========================================================================================
    Private Sub TxtPartNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPartNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookPartNo()
        End If
    End Sub
    '=========================================================================================
    Private Sub TxtPartNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPartNo.Validating
        ' A blank code is accepted and means all parts. A non-blank code is trimmed, uppercased
        ' and brought to width 20 before it is looked up in PARTS.PARTNO. The description found is
        ' shown in LblPartNo.
        Dim iData As String = TxtPartNo.Text.ToString.Trim.ToUpper
        LblPartNo.ResetText()
        If iData.ToString.Trim.Length > 0 Then
            iData = SysFunc.FillInSpace(iData.ToString, 20)
            Dim iDataS As String = DBFOpen.ValidateIDReturnNameOrDecription("PARTS", "PARTNO", iData.ToString, "DESCRIPT", "").ToString.Trim
            If iDataS.ToString.Trim.Length > 0 Then
                LblPartNo.Text = iDataS.ToString.Trim
            Else
                ' e.Cancel is not set here, so after an unknown code focus can leave with an empty
                ' box, and the report then covers all parts.
                MsgBox("Part Code NOT on file. Please Enter a Part Code in Inventory!", MsgBoxStyle.Critical, "Part Code Validation")
                TxtPartNo.Clear()
            End If
        End If
    End Sub
    '========================================================================================
    Private Sub TxtCatCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCatCode.DoubleClick
        LookPartCat()
    End Sub
    '========================================================================================
    Private Sub TxtCatCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCatCode.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookPartCat()
        End If
    End Sub
    '=========================================================================================
    Private Sub TxtCatCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCatCode.Validating
        ' This follows the same steps as the part code check, but against PARTCAT.CATCODE.
        ' LblCatCode later supplies the category text in the report header.
        Dim iData As String = TxtCatCode.Text.ToString.ToUpper.Trim
        LblCatCode.ResetText()
        If iData.ToString.Trim.Length > 0 Then
            iData = SysFunc.FillInSpace(iData.ToString, 20)
            Dim iDataS As String = DBFOpen.ValidateIDReturnNameOrDecription("PARTCAT", "CATCODE", iData.ToString, "CATDESC", "").ToString.Trim
            If iDataS.ToString.Trim.Length > 0 Then
                LblCatCode.Text = iDataS.ToString.Trim
            Else
                MsgBox("Parts Category Code NOT on File.", MsgBoxStyle.Critical, "Parts Category Code Validation")
                TxtCatCode.Clear()
                ' Cancelling keeps focus in the category box after an unknown code is cleared.
                e.Cancel = True
            End If
        End If
    End Sub
    '========================================================================================
    Private Sub PrintPartTrans()
        ' This method builds the page header table (tb) and the body table (TableList), queries
        ' PARTS, and writes one body row per part that has purchases or sales. A totals row comes
        ' last.
        Dim i As Integer
        Dim TRow As Integer
        Dim iCatCode As String = TxtCatCode.Text.ToString.Trim
        Dim iPartNo As String
        ' Only indexes 1 to 4 are used: 1 is quantity purchased, 2 is total cost, 3 is quantity
        ' sold and 4 is sale price. Index 0 is never touched.
        Dim iArray(4) As Double
        ' iTotals(1) accumulates total cost and iTotals(2) accumulates sale price. Index 0 is
        ' unused.
        Dim iTotals(2) As Double

        iPartNo = TxtPartNo.Text.ToString.Trim

        If iPartNo.ToString.Length > 0 Then
            ' Codes already 20 characters or longer are passed on unchanged.
            If iPartNo.ToString.Length < 20 Then
                iPartNo = SysFunc.FillInSpace(iPartNo.ToString, 20)
            End If
        End If

        Dim tb As New RenderTable(Pdoc)
        Dim TableList As New RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        ' Because tb is the page header, it repeats on every page. This is what lets the [PageNo]
        ' and [PageCount] tags in cell (1, 2) show per-page values.
        Pdoc.PageLayout.PageHeader = tb

        tb.Cols(0).SizingMode = TableSizingModeEnum.Proportional
        tb.Cols(1).SizingMode = TableSizingModeEnum.Proportional
        tb.Cols(2).SizingMode = TableSizingModeEnum.Proportional

        tb.Style.Spacing.Bottom = "2mm"

        tb.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        tb.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        tb.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Rows 0 and 2 span all three columns so they centre across the page. Row 1 uses the left,
        ' centre and right column alignments.
        tb.Cells(0, 0).SpanCols = 3
        tb.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        tb.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        tb.Cells(0, 0).Style.FontSize = 12.0F
        tb.Cells(0, 0).Style.FontBold = True
        tb.Cells(0, 0).Style.FontUnderline = True

        tb.Cells(1, 0).Text = "Date: " + Format(Now.Date, "MMM dd, yyyy")
        tb.Cells(1, 0).Style.FontSize = 10.0F
        tb.Cells(1, 0).Style.FontBold = True

        tb.Cells(1, 1).Text = "Parts Sales and Purchase List"
        tb.Cells(1, 1).Style.FontSize = 10.0F
        tb.Cells(1, 1).Style.FontBold = True

        tb.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        tb.Cells(1, 2).Style.FontSize = 10.0F
        tb.Cells(1, 2).Style.FontBold = True

        tb.Cells(2, 0).SpanCols = 3
        tb.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        tb.Cells(2, 0).Text = "From Date: " + Format(C1DFromDate.Value, "MMM dd, yyyy") + " TO: " + Format(C1DToDate.Value, "MMM dd, yyyy")

        tb.Cells(2, 0).Style.FontSize = 10.0F
        tb.Cells(2, 0).Style.FontBold = True

        ' The category line is added only when a category was entered. Otherwise the header has
        ' three rows.
        If iCatCode.ToString.Trim.Length > 0 Then
            tb.Cells(3, 0).SpanCols = 3
            tb.Cells(3, 0).Style.TextAlignHorz = AlignHorzEnum.Center
            tb.Cells(3, 0).Text = "CATEGORY: " + iCatCode.ToString.Trim + "   " + LblCatCode.Text.ToString.Trim
            tb.Cells(3, 0).Style.FontSize = 10.0F
            tb.Cells(3, 0).Style.FontBold = True

        End If

        ' Row 0 of TableList holds the column headings, so data rows start at 1.
        TRow = 1

        ' Marking row 0 as a page header repeats the column headings on each page the table spans.
        TableList.RowGroups(0, 1).PageHeader = True
        TableList.Cells(0, 0).Text = "PARTS CODE"
        TableList.Cells(0, 1).Text = "CATEGORY"

        TableList.Cells(0, 2).Text = "QTY PURCHASED"
        TableList.Cells(0, 3).Text = "TOTAL COST"

        TableList.Cells(0, 4).Text = "QTY SOLD"
        TableList.Cells(0, 5).Text = "SALE PRICE"

        TableList.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

        TableList.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        TableList.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        TableList.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        TableList.Cols(0).Width = 1.5
        TableList.Cols(1).Width = 1.1

        TableList.Cols(2).Width = 0.8
        TableList.Cols(3).Width = 1.1

        TableList.Cols(4).Width = 0.9
        TableList.Cols(5).Width = 1.1

        TableList.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        TableList.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        TableList.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        TableList.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right

        For i = 1 To 2
            iTotals(i) = 0.0
        Next i

        LblMsg.Visible = True
        LblMsg.Text = "Processing Parts Inventory Sales/Purchase List..."
        LblMsg.Refresh()

        Dim tTransData As New DataSet
        Dim iTotalDate As Date = CDate(C1DToDate.Value)
        Dim iFromDate As Date = CDate(C1DFromDate.Value)

        Dim strF As String
        Dim strS As String

        ' There are four query shapes. If a part is given, the query filters on PARTNO and
        ' optionally adds CATCODE and ACTIVE. Otherwise a category filters on CATCODE with
        ' optional ACTIVE, or the active check alone, or no filter at all. For example, a blank
        ' part, category AB and the box checked give "SELECT PARTNO, CATCODE, ACTIVE FROM PARTS
        ' WHERE CATCODE = @CATCODE AND ACTIVE = True ORDER BY CATCODE, PARTNO".
        strF = "PARTNO, CATCODE, ACTIVE"

        strS = "SELECT " + strF.ToString + " FROM PARTS"
        If iPartNo.ToString.Trim.Length > 0 Then
            strS = strS.ToString + " WHERE PARTNO = @PARTNO"
            If iCatCode.ToString.Trim.Length > 0 Then
                ' iCatCode is brought to width 20 only in the branches that use @CATCODE, and it
                ' matches the value bound below.
                iCatCode = SysFunc.FillInSpace(iCatCode, 20)
                strS = strS + " AND CATCODE = @CATCODE"
            End If
            If ChkActive.Checked Then
                strS = strS + " AND ACTIVE = True"
            End If

        ElseIf iCatCode.ToString.Trim.Length > 0 Then
            iCatCode = SysFunc.FillInSpace(iCatCode, 20)
            strS = strS.ToString + " WHERE CATCODE = @CATCODE"
            If ChkActive.Checked Then
                strS = strS + " AND ACTIVE = True"
            End If
        ElseIf ChkActive.Checked Then
            strS = strS + " WHERE ACTIVE = True"
        End If

        strS = strS.ToString + " ORDER BY CATCODE, PARTNO"

        Try
            Dim tAdapt As New VistaDBDataAdapter
            tAdapt.SelectCommand = New VistaDBCommand(strS.ToString, SysVar.TConn)
            ' Parameters are added under the same conditions that put their names into strS. A
            ' blank code therefore adds neither the clause nor the parameter.
            If iPartNo.ToString.Trim.Length > 0 Then
                tAdapt.SelectCommand.Parameters.AddWithValue("@PARTNO", iPartNo.ToString)
            End If
            If iCatCode.ToString.Trim.Length > 0 Then
                tAdapt.SelectCommand.Parameters.AddWithValue("@CATCODE", iCatCode.ToString)
            End If
            tAdapt.Fill(tTransData, "PARTS")
            tAdapt.Dispose()
        Catch tExc As Exception
            MsgBox(tExc.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Parts Database Connection - SQL Error")
            ' After a failed query an empty PARTS table is added. The loop below then runs zero
            ' times and the report prints only headings and zero totals.
            If Not tTransData.Tables.Contains("PARTS") Then tTransData.Tables.Add("PARTS")
        End Try

        With tTransData

            For i = 0 To .Tables("PARTS").Rows.Count - 1
                Dim tPartsNo As String

                ' ReturnSalesPurchase also zeroes indexes 1 to 4. It fills and returns the same
                ' array object, which is assigned back here.
                For iCount = 1 To 4
                    iArray(iCount) = 0.0
                Next iCount

                tPartsNo = .Tables("PARTS").Rows(i).Item("PARTNO").ToString.Trim
                iArray = ReturnSalesPurchase(tPartsNo.ToString.Trim, iArray)

                ' A part is listed only if it has a nonzero purchased or sold quantity in the
                ' range. Parts with neither are skipped and take no row.
                If iArray(1) <> 0 Or iArray(3) <> 0 Then

                    LblMsg.Text = "Processing Part Code: " + tPartsNo.ToString.Trim
                    LblMsg.Refresh()

                    TableList.Cells(TRow, 0).Text = .Tables("PARTS").Rows(i).Item("PARTNO").ToString.Trim
                    TableList.Cells(TRow, 1).Text = .Tables("PARTS").Rows(i).Item("CATCODE").ToString.Trim

                    TableList.Cells(TRow, 2).Text = Format(iArray(1), "###,###,##0")
                    TableList.Cells(TRow, 3).Text = Format(iArray(2), "$###,###,##0.00")

                    TableList.Cells(TRow, 4).Text = Format(iArray(3), "###,###,##0")
                    TableList.Cells(TRow, 5).Text = Format(iArray(4), "$###,###,##0.00")

                    ' Only the money columns are totalled, so the totals row leaves both quantity
                    ' columns blank.
                    iTotals(1) += iArray(2)
                    iTotals(2) += iArray(4)

                    TableList.Rows(TRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                    TRow += 1

                End If
            Next i
        End With

        ' TRow now points one past the last data row. For example, three listed parts fill rows 1
        ' to 3 and the totals go in row 4. The label spans the code and category columns.
        TableList.Cells(TRow, 0).SpanCols = 2
        TableList.Cells(TRow, 0).Text = "TOTALS:"
        TableList.Cells(TRow, 3).Text = Format(iTotals(1), "$###,###,##0.00")
        TableList.Cells(TRow, 5).Text = Format(iTotals(2), "$###,###,##0.00")

        TableList.Rows(TRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

        tTransData.Dispose()

        ' These cell and grid styles are set after the rows are filled, and they apply to the
        ' whole table, including the heading and totals rows.
        TableList.CellStyle.FontSize = 9
        TableList.CellStyle.Padding.All = "1mm"
        TableList.Style.Borders.All = New LineDef("1pt", Color.Black)
        TableList.Style.GridLines.All = New LineDef("1pt", Color.Black)
        TableList.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        TableList.Style.GridLines.Vert = New LineDef("1pt", Color.Black)

        ' The header was attached earlier, and this adds the only body content. The caller's
        ' Pdoc.Clear removes it again after the preview.
        Pdoc.Body.Children.Add(TableList)

        LblMsg.Visible = False
        GC.Collect()

    End Sub
    '==========================================================================================
    Private Function ReturnSalesPurchase(ByVal cPartsNo As String, ByVal aArray As Array) As Array
        ' Returns aArray with index 1 holding the summed INADJ QTY and index 2 the summed
        ' TOTALPART, and with index 3 holding the summed INVPART QTY and index 4 the summed PRICE.
        ' All sums cover the From to To dates, inclusive.
        Dim lContinue As Boolean = True
        Dim tData As New DataSet
        Dim tDate As Date = CDate(C1DToDate.Value)
        Dim tFromDate As Date = CDate(C1DFromDate.Value)

        Dim strS As String
        Dim i As Integer

        ' The array is zeroed here whatever the caller passed, so sums never carry over between
        ' parts.
        For i = 1 To 4
            aArray(i) = 0
        Next i

        ' The part code gets the same uppercase and width-20 treatment the validation applies
        ' before the lookup.
        cPartsNo = cPartsNo.ToString.Trim.ToUpper
        cPartsNo = SysFunc.FillInSpace(cPartsNo.ToString, 20)

        strS = "SELECT PARTNO, DATEREC, TYPE, QTY, TOTALPART FROM INADJ WHERE PARTNO = @PARTNO"
        ' The date bounds are written into the SQL text as strings produced by SysFunc, while the
        ' part code is bound as a parameter.
        strS = strS + " AND (DATEREC BETWEEN '" + SysFunc.RetDBFromDateFormatTime(tFromDate.Date) + "' AND '" + SysFunc.RetDBDateFormatTime(tDate.Date) + "')"
        ' The match is on the literal 'IN ' with its trailing space, so only rows whose TYPE
        ' equals that exact value count as purchases.
        strS = strS + " AND TYPE = 'IN '"

        ' This loop ends when Fill succeeds or the user cancels. Each failure shows the message and,
        ' on Retry, runs the same query again.
        While lContinue
            Try
                Dim tAdapt As New VistaDBDataAdapter
                tAdapt.SelectCommand = New VistaDBCommand(strS.ToString, SysVar.TConn)
                tAdapt.SelectCommand.Parameters.AddWithValue("@PARTNO", cPartsNo.ToString)
                tAdapt.Fill(tData, "INADJ")
                lContinue = False
                tAdapt.Dispose()
            Catch tExc As Exception
                If MsgBox(tExc.Message, MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, "Processing Parts Purchase Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lContinue = False
                    ' On Cancel an empty INADJ table is added, so the purchase sums stay 0 and the
                    ' method still goes on to the sales query.
                    If Not tData.Tables.Contains("INADJ") Then tData.Tables.Add("INADJ")
                End If
            End Try
        End While

        With tData
            For i = 0 To .Tables("INADJ").Rows.Count - 1
                ' Each row adds its value to the running total. For example, rows with QTY 5 and 3
                ' and TOTALPART 50 and 36 give aArray(1) = 8 and aArray(2) = 86.
                aArray(1) += .Tables("INADJ").Rows(i).Item("QTY")
                aArray(2) += .Tables("INADJ").Rows(i).Item("TOTALPART")
            Next i
        End With

        tData.Dispose()
        ' A fresh DataSet is used for the sales query, so the INVPART table is filled
        ' independently of the INADJ results.
        tData = New DataSet

        strS = "SELECT PARTNO, INVDATE, QTY, PRICE FROM INVPART WHERE PARTNO = @PARTNO"
        strS = strS + " AND (INVDATE BETWEEN '" + SysFunc.RetDBFromDateFormatTime(tFromDate.Date) + "' AND '" + SysFunc.RetDBDateFormatTime(tDate.Date) + "')"

        lContinue = True
        ' Sales use the same retry or cancel loop, this time against INVPART on INVDATE.
        While lContinue
            Try
                Dim tAdapt As New VistaDBDataAdapter
                tAdapt.SelectCommand = New VistaDBCommand(strS.ToString, SysVar.TConn)
                tAdapt.SelectCommand.Parameters.AddWithValue("@PARTNO", cPartsNo.ToString)
                tAdapt.Fill(tData, "INVPART")
                lContinue = False
                tAdapt.Dispose()
            Catch tExc As Exception
                If MsgBox(tExc.Message, MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, "Processing Parts Sales Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lContinue = False
                    If Not tData.Tables.Contains("INVPART") Then tData.Tables.Add("INVPART")
                End If
            End Try
        End While

        With tData

            For i = 0 To .Tables("INVPART").Rows.Count - 1
                ' PRICE is added once per row, without being multiplied by QTY. For example, rows
                ' (QTY 2, PRICE 10) and (QTY 1, PRICE 15) give aArray(3) = 3 and aArray(4) = 25.
                aArray(3) += .Tables("INVPART").Rows(i).Item("QTY")
                aArray(4) += .Tables("INVPART").Rows(i).Item("PRICE")
            Next i

        End With

        tData.Dispose()

        ' The returned array is the same object the caller passed in.
        Return aArray
    End Function

End Class
