' Builds a parts inventory transaction report for a date range and shows it in a preview dialog,
' either for viewing or for direct printing. The report can be narrowed to one part code, one
' parts category, or both. The part and category boxes are checked against PARTS and PARTCAT when
' focus leaves them. F5 or a double click opens a lookup dialog that returns its pick through
' SysVar.iStrData. Preview and Print both validate the dates, lock the inputs, fill the shared
' Pdoc document through the detail or the summary builder, generate and show it, then clear Pdoc
' for the next run. Each builder reads the matching PARTS rows and, for each part, queries INADJ,
' PARTRDET and INVPART over the same date range.
Option Compare Text
Option Strict Off
Imports System.Drawing
Imports C1.C1Preview
Imports VistaDB.Provider

''' <summary>
''' All run-time state lives in the form's controls and in the Pdoc print document, which both
''' report builders write into and the preview dialog reads.
''' </summary>
Public Class PrPartTrans
    Inherits System.Windows.Forms.Form

    Private Sub LookPartNo()
        ' The pick is read back from SysVar.iStrData, and only when the dialog returns OK, so
        ' Cancel leaves the typed part code as it was. Seeding the shared variable first means a
        ' value left over from an earlier lookup is not what gets read.
        SysVar.iStrData = " "

        Dim MyUser As New LookParts(TxtPartNo.Text.ToString)
        If MyUser.ShowDialog = DialogResult.OK Then
            ' The picked code is not checked here. TxtPartNo_Validating checks it and fills the
            ' description label when focus leaves the box.
            TxtPartNo.Text = SysVar.iStrData.ToString
        End If
        MyUser.Dispose()
    End Sub

    Private Sub LookPartCat()
        ' Same pattern as LookPartNo: the shared variable is reset, then copied into the category
        ' box only on OK, and TxtCatCode_Validating checks it later.
        SysVar.iStrData = " "

        Dim MyUser As New LookPCat(TxtCatCode.Text.ToString)
        If MyUser.ShowDialog = DialogResult.OK Then
            TxtCatCode.Text = SysVar.iStrData.ToString
        End If
        MyUser.Dispose()
    End Sub

    Private Sub PrPartTrans_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc is released when the form closes. GC.Collect then asks the runtime to reclaim the
        ' report objects built during the session.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrPartTrans_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Turns Enter into Tab so Enter moves focus to the next control. Suppressing the key press
        ' stops the Enter itself from reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrPartTrans_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Inventory Transactions List")
        ToolTip.SetToolTip(BtnPrint, "Print Inventory Transactions List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Inventory Transactions List")
        ToolTip.SetToolTip(C1DFromDate, "Print From Purchased / Received / Sold Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Purchased / Received / Sold Date")
        ToolTip.SetToolTip(ChkSummary, "Print Inventory Transactions Summary")
        ToolTip.SetToolTip(TxtCatCode, "Enter Parts Category Code. Press F5 or Double Click to search / browse Parts Category List.")
        ToolTip.SetToolTip(TxtPartNo, "Enter Part Code or leave blank for all - Press F5 or Double Click to Search / Browse Parts Inventory File")

        ' The default range is the 30 days before today through today, so with no date changes the
        ' report covers roughly the last month.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        TxtPartNo.Text = ""
        TxtCatCode.Text = ""
        ChkSummary.Checked = False

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks the To date first, then the From date, then their order. Each check runs only if the
    ''' previous ones passed, so the user sees at most one message. The result gates both Preview
    ''' and Print; on False nothing is built.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim lValidate As Boolean = True

        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Purchased / Received / Sold Date!", MsgBoxStyle.OkOnly, "TO Purchased / Received / Sold Date Validation")
            lValidate = False
        End If

        If lValidate Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Purchased / Received / Sold Date!", MsgBoxStyle.OkOnly, "From Purchased / Received / Sold Date Validation")
                lValidate = False
            End If
        End If

        If lValidate Then
            Dim lFDate As DateTime = C1DFromDate.Value
            Dim lTDate As DateTime = C1DToDate.Value
            ' Only the date parts are compared. Equal From and To dates pass and give a one-day
            ' report; a From date one day after the To date fails.
            If lFDate.Date > lTDate.Date Then
                MsgBox("Error in Purchased / Received / Sold Date Range!", MsgBoxStyle.OkOnly, "Purchased / Received / Sold Date Range Validation")
                lValidate = False
            End If
        End If

        ValidateRepDataInput = lValidate
    End Function

    ''' <summary>
    ''' Called with False before a report is built and with True afterwards, so the user cannot
    ''' start a second run, change filters or exit while rows are being added to Pdoc.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCatCode.Enabled = lSet
        TxtPartNo.Enabled = lSet
        ChkSummary.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult on a form shown modally closes it; the value OK is what the caller
        ' receives.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)

            ' The summary check box picks the builder. Both builders add exactly one body table to
            ' Pdoc and set the page header, so only one of them may run per report.
            If ChkSummary.Checked = False Then
                PrintPartTrans()
            Else
                PrintPartTransSummary()
            End If

            Dim wprt As PreviewNew
            ' Pdoc must be generated after the builder has added its tables and before the preview
            ' dialog receives it. The last argument is False here, while the Print button passes
            ' True with the same document.
            Pdoc.Generate()
            wprt = New PreviewNew(Pdoc, "Print Inventory Parts Transaction Report", False)
            wprt.ShowDialog(Me)
            wprt.Dispose()
            ' Clearing Pdoc after the dialog closes means the next run starts from an empty
            ' document, rather than appending a second table to the one already in the body.
            Pdoc.Clear()
            GC.Collect()
            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim wprt As PreviewNew
        If ValidateRepDataInput() Then
            BtnSet(False)
            Cursor.Current = Cursors.WaitCursor

            If ChkSummary.Checked = False Then
                PrintPartTrans()
            Else
                PrintPartTransSummary()
            End If

            Pdoc.Generate()
            ' Same sequence as Preview, but the dialog is created with True as its last argument
            ' and a different title. Me.Focus below returns focus to this form once the dialog has
            ' been disposed.
            wprt = New PreviewNew(Pdoc, "Print Parts Inventory Transaction List", True)
            wprt.ShowDialog(Me)
            wprt.Dispose()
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

    Private Sub TxtPartNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPartNo.Validating
        ' The entry is trimmed and upper-cased. A blank entry is accepted and means all parts, so
        ' no lookup runs and the description label stays cleared.
        Dim sPartNo As String = TxtPartNo.Text.ToString.Trim.ToUpper
        LblPartNo.ResetText()
        Dim sDescript As String
        If sPartNo.ToString.Trim.Length > 0 Then
            ' The code is run through FillInSpace with 20, the same form every PARTNO comparison
            ' in this file uses, before it is looked up in PARTS.
            sPartNo = SysFunc.FillInSpace(sPartNo.ToString, 20)
            ' An empty DESCRIPT from the lookup is treated as "part not on file". A part stored
            ' with a blank description would therefore also be rejected.
            sDescript = DBFOpen.ValidateIDReturnNameOrDecription("PARTS", "PARTNO", sPartNo.ToString, "DESCRIPT", "").ToString.Trim
            If sDescript.ToString.Trim.Length > 0 Then
                LblPartNo.Text = sDescript.ToString.Trim
                Return
            Else
                MsgBox("Part Code NOT on file. Please Enter a Part Code in Inventory!", MsgBoxStyle.Critical, "Part Code Validation")
                ' The box is cleared but e.Cancel is not set, so focus moves on and the blank box
                ' then means all parts. The category box below instead keeps focus on a bad code.
                TxtPartNo.Clear()
            End If
        End If
    End Sub

    Private Sub TxtCatCode_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCatCode.DoubleClick
        LookPartCat()
    End Sub

    Private Sub TxtCatCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCatCode.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookPartCat()
        End If
    End Sub

    Private Sub TxtCatCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCatCode.Validating
        ' Blank means no category filter. A non-blank code must exist in PARTCAT with a non-empty
        ' CATDESC, whose text is shown in LblCatCode and later printed in the report header.
        Dim sCatCode As String = TxtCatCode.Text.ToString.ToUpper.Trim
        LblCatCode.ResetText()
        Dim sID As String
        If sCatCode.ToString.Trim.Length > 0 Then
            sCatCode = SysFunc.FillInSpace(sCatCode.ToString, 20)
            sID = DBFOpen.ValidateIDReturnNameOrDecription("PARTCAT", "CATCODE", sCatCode.ToString, "CATDESC", "").ToString.Trim
            If sID.ToString.Trim.Length > 0 Then
                LblCatCode.Text = sID.ToString.Trim
                Return
            Else
                MsgBox("Parts Category Code NOT on File.", MsgBoxStyle.Critical, "Parts Category Code Validation")
                TxtCatCode.Clear()
                ' Cancelling the event keeps focus in the cleared box until a valid code or a
                ' blank value is left there.
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the detailed report. For each selected part, up to three groups of rows are written:
    ''' INADJ receipts, non-core PARTRDET returns and INVPART invoice lines. The part's heading row
    ''' is written on the first transaction found from any source. Parts with no activity in the
    ''' range therefore print nothing. A part with activity gets a totals row and a shaded separator
    ''' row. All rows go into one RenderTable, which is added to Pdoc.Body at the end.
    ''' </summary>
    Private Sub PrintPartTrans()
        Dim SQL1, SQL2 As String
        Dim iLine As Integer
        Dim lDescription As String
        Dim sCatCode As String = TxtCatCode.Text.ToString.Trim
        Dim GTotal(3) As Double
        Dim RTotal(3) As Double
        Dim sPartNo As String

        ' A part code shorter than 20 characters goes through FillInSpace so it matches the stored
        ' PARTNO form in the PARTS query below.
        sPartNo = TxtPartNo.Text.ToString.Trim
        If sPartNo.ToString.Length > 0 Then
            If sPartNo.ToString.Length < 20 Then
                sPartNo = SysFunc.FillInSpace(sPartNo.ToString, 20)
            End If
        End If

        Dim myTable1 As New C1.C1Preview.RenderTable(Pdoc)
        Dim myTable2 As New C1.C1Preview.RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"
        ' myTable1 becomes the page header, so it repeats on every page. Row 0 holds the client
        ' name across all three columns. Row 1 holds the print date, the title and the page
        ' counter. Row 2 holds the date range. Row 3 is filled only when a category filter is set.
        Pdoc.PageLayout.PageHeader = myTable1
        'Set the column with for column 0
        myTable1.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        myTable1.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        myTable1.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        myTable1.Style.Spacing.Bottom = "2mm"
        'Set Text alignment
        myTable1.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        myTable1.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        myTable1.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        myTable1.Cells(0, 0).SpanCols = 3
        myTable1.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        myTable1.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        myTable1.Cells(0, 0).Style.FontSize = 12
        myTable1.Cells(0, 0).Style.FontBold = True
        myTable1.Cells(0, 0).Style.FontUnderline = True
        myTable1.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        myTable1.Cells(1, 0).Style.FontSize = 10
        myTable1.Cells(1, 0).Style.FontBold = True
        myTable1.Cells(1, 1).Text = "Parts Transaction List"
        myTable1.Cells(1, 1).Style.FontSize = 10
        myTable1.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are C1Preview tags that are replaced with the page numbers when
        ' Pdoc is generated.
        myTable1.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        myTable1.Cells(1, 2).Style.FontSize = 10
        myTable1.Cells(1, 2).Style.FontBold = True
        myTable1.Cells(2, 0).SpanCols = 3
        myTable1.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        myTable1.Cells(2, 0).Text = "From Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " " & _
                                    "TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        myTable1.Cells(2, 0).Style.FontSize = 10
        myTable1.Cells(2, 0).Style.FontBold = True
        If sCatCode.ToString.Trim.Length > 0 Then
            myTable1.Cells(3, 0).SpanCols = 3
            myTable1.Cells(3, 0).Style.TextAlignHorz = AlignHorzEnum.Center
            myTable1.Cells(3, 0).Text = "CATEGORY: " & sCatCode.ToString.Trim & "   " & LblCatCode.Text.ToString.Trim
            myTable1.Cells(3, 0).Style.FontSize = 10
            myTable1.Cells(3, 0).Style.FontBold = True
        End If
        ' Marks row 0 of the body table as a repeating header, so the column titles reappear at
        ' the top of every page the table spans.
        myTable2.RowGroups(0, 1).PageHeader = True
        myTable2.Cells(0, 0).Text = "VENDOR"
        myTable2.Cells(0, 1).Text = "DATE"
        myTable2.Cells(0, 2).Text = "TYPE"
        myTable2.Cells(0, 3).Text = "QTY"
        myTable2.Cells(0, 4).Text = "COST"
        myTable2.Cells(0, 5).Text = "TOTAL COST"
        myTable2.Cells(0, 6).Text = "SALE PRICE"
        myTable2.Cells(0, 7).Text = "TOTAL PRICE"
        myTable2.Cells(0, 8).Text = "MARGIN"
        myTable2.Cells(0, 9).Text = "INV #"
        myTable2.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        myTable2.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        myTable2.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        myTable2.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        ' The ten columns 0 to 9 match the header cells above. Heading rows later span the first
        ' nine of them (SpanCols 9), which leaves the invoice number column outside the span.
        myTable2.Cols(0).Width = 1.7
        myTable2.Cols(1).Width = 1.0
        myTable2.Cols(2).Width = 0.6
        myTable2.Cols(3).Width = 0.8
        myTable2.Cols(4).Width = 0.9
        myTable2.Cols(5).Width = 1.1
        myTable2.Cols(6).Width = 0.9
        myTable2.Cols(7).Width = 1.1
        myTable2.Cols(8).Width = 0.9
        myTable2.Cols(9).Width = 0.9
        myTable2.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        myTable2.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        myTable2.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        myTable2.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        myTable2.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right
        myTable2.Cols(8).Style.TextAlignHorz = AlignHorzEnum.Right

        Dim PTotal(3) As Double

        Dim nRecords, I, X As Integer
        For i = 1 To 3
            RTotal(i) = 0.0#
        Next

        ' Body rows start at 1 because row 0 holds the column titles. iLine is the next free row
        ' and only ever moves forward.
        iLine = 1
        LblMsg.Visible = True
        LblMsg.Text = "Processing Inventory Transaction List..."
        LblMsg.Refresh()

        'OPEN INVENTORY TRANSACTION TABLE FILE
        Dim exAmt, rAmt As Double
        Dim llFound As Boolean

        Dim ds As New DataSet
        Dim dsInner1, dsInner2, dsInner3 As DataSet
        Dim dDateTo, dDateFrom As Date

        dDateTo = C1DToDate.Value
        dDateFrom = C1DFromDate.Value

        SQL1 = "PARTNO, CATCODE, DESCRIPT"
        SQL2 = "SELECT " & SQL1.ToString & " FROM PARTS"
        ' The filter covers four cases: part and category (both must match), part only, category
        ' only, or neither (every part). The result is always ordered by PARTNO, which sets the
        ' order of the groups in the report.
        If (sPartNo.ToString.Trim.Length > 0) Then
            SQL2 = SQL2.ToString & " WHERE PARTNO = " & SysFunc.PrepareStr(sPartNo.ToString)
            If sCatCode.ToString.Trim.Length > 0 Then
                sCatCode = SysFunc.FillInSpace(sCatCode.ToString, 20)
                SQL2 = SQL2.ToString & " AND CATCODE = " & SysFunc.PrepareStr(sCatCode.ToString)
            End If
        Else
            If sCatCode.ToString.Trim.Length > 0 Then
                sCatCode = SysFunc.FillInSpace(sCatCode.ToString, 20)
                SQL2 = SQL2.ToString & " WHERE CATCODE = " & SysFunc.PrepareStr(sCatCode.ToString)
            End If
        End If
        SQL2 = SQL2.ToString & " ORDER BY PARTNO"

        ' Create a new Adapter and fill it
        Try
            ' A failed query shows a message and leaves an empty PARTS table. It is not rethrown,
            ' and the code after the Try still runs.
            Dim SQLAdp As New VistaDBDataAdapter With {
                .SelectCommand = New VistaDBCommand(SQL2.ToString, SysVar.TConn)
            }
            SQLAdp.Fill(ds, "PARTS")
            SQLAdp.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Database Connection - SQL Error")
            If Not ds.Tables.Contains("PARTS") Then ds.Tables.Add("PARTS")
        End Try

        For I = 0 To ds.Tables("PARTS").Rows.Count - 1
            For X = 1 To 3
                PTotal(X) = 0.0#
            Next X
            ' llFound records whether this part's heading row has been written yet. It is shared
            ' by the three transaction loops below, so the heading appears once, above whichever
            ' source yields the first row.
            llFound = False
            sPartNo = ds.Tables("PARTS").Rows(I).Item("PARTNO").ToString.Trim
            sPartNo = SysFunc.FillInSpace(sPartNo.ToString, 20)
            LblMsg.Text = "Processing Part Code: " & sPartNo.ToString.Trim
            LblMsg.Refresh()

            'GET INVENTORY ADJUSTMENT FOR THIS PART (PURCAHSED INVENTORY)
            dsInner1 = New DataSet
            SQL1 = "PARTNO, DATEREC, TYPE, QTY, COST, VENDOR, PRICE, ADJID"
            SQL2 = "SELECT " & SQL1.ToString & " FROM INADJ WHERE PARTNO = " & SysFunc.PrepareStr(sPartNo.ToString)
            ' The two range bounds are formatted by different helpers, RetDBFromDateFormatTime for
            ' From and RetDBDateFormatTime for To, and both are placed inside quotes in the SQL
            ' text.
            SQL2 = SQL2.ToString & " AND (DATEREC BETWEEN '" & SysFunc.RetDBFromDateFormatTime(dDateFrom.Date) & "' AND '" & SysFunc.RetDBDateFormatTime(dDateTo.Date) & "')"
            SQL2 = SQL2.ToString & " ORDER BY PARTNO, DATEREC"

            Try
                Dim SQLAdp As New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDBCommand(SQL2.ToString, SysVar.TConn)
                }
                SQLAdp.Fill(dsInner1, "INADJ")
                SQLAdp.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Transactions - SQL Error")
                ' A failed transaction query shows a message and leaves an empty INADJ table. The
                ' loop below then runs zero times, and the part simply gets no receipt rows.
                If Not dsInner1.Tables.Contains("INADJ") Then dsInner1.Tables.Add("INADJ")
            End Try

            For X = 0 To dsInner1.Tables("INADJ").Rows.Count - 1
                If Not llFound Then
                    llFound = True
                    LblMsg.Text = "Processing Part Code: " & sPartNo.ToString.Trim
                    LblMsg.Refresh()
                    ' The heading row is shaded and spans nine columns. It carries the part code
                    ' and description from the outer PARTS row I, not from the transaction row.
                    myTable2.Rows(iLine).Style.BackColor = Color.FromArgb(225, 225, 225)
                    myTable2.Cells(iLine, 0).SpanCols = 9
                    lDescription = ds.Tables("PARTS").Rows(I).Item("PARTNO").ToString.Trim & "  " & ds.Tables("PARTS").Rows(I).Item("DESCRIPT").ToString.Trim
                    myTable2.Cells(iLine, 0).Text = lDescription.ToString.Trim
                    myTable2.Rows(iLine).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                    iLine = iLine + 1
                End If
                myTable2.Cells(iLine, 0).Text = dsInner1.Tables("INADJ").Rows(X).Item("VENDOR").ToString.Trim
                If Not IsDBNull(dsInner1.Tables("INADJ").Rows(X).Item("DATEREC")) Then
                    myTable2.Cells(iLine, 1).Text = Format(dsInner1.Tables("INADJ").Rows(X).Item("DATEREC"), "MMM dd, yyyy")
                End If
                myTable2.Cells(iLine, 2).Text = dsInner1.Tables("INADJ").Rows(X).Item("TYPE").ToString.Trim
                myTable2.Cells(iLine, 3).Text = Format(dsInner1.Tables("INADJ").Rows(X).Item("QTY"), "###,###,##0")
                myTable2.Cells(iLine, 4).Text = Format(dsInner1.Tables("INADJ").Rows(X).Item("COST"), "$###,###,##0.00")
                ' Extended cost is QTY times COST, and extended price (rAmt) is QTY times PRICE.
                ' The margin column is their difference. Example: QTY 4, COST 2.50, PRICE 4.00
                ' gives total cost 10.00, total price 16.00 and margin 6.00.
                exAmt = dsInner1.Tables("INADJ").Rows(X).Item("QTY") * dsInner1.Tables("INADJ").Rows(X).Item("COST")
                ' nRecords is an Integer in this method, so QTY is converted to a whole number
                ' before it is added to the quantity total. The extended amounts use the
                ' unconverted QTY.
                nRecords = dsInner1.Tables("INADJ").Rows(X).Item("QTY")
                PTotal(1) += nRecords
                PTotal(2) += exAmt
                myTable2.Cells(iLine, 5).Text = Format(exAmt, "$###,###,##0.00")
                myTable2.Cells(iLine, 6).Text = Format(dsInner1.Tables("INADJ").Rows(X).Item("PRICE"), "$###,###,##0.00")
                rAmt = dsInner1.Tables("INADJ").Rows(X).Item("QTY") * dsInner1.Tables("INADJ").Rows(X).Item("PRICE")
                myTable2.Cells(iLine, 7).Text = Format(rAmt, "$###,###,##0.00")
                myTable2.Cells(iLine, 8).Text = Format(rAmt - exAmt, "$###,###,##0.00")
                PTotal(3) += rAmt

                For j As Integer = 1 To 3
                    ' The three running totals are rounded to two decimals after every row. The
                    ' part totals are therefore sums of already-rounded values.
                    PTotal(j) = Math.Round(PTotal(j), 2)
                Next

                myTable2.Rows(iLine).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                iLine = iLine + 1
            Next

            dsInner1.Dispose()

            'GET INVENTORY ADJUSTMENTS FOR THIS PART (RETURNED INVENTORY)
            dsInner2 = New DataSet
            SQL1 = "PARTNO, RETDATE, RETDETID, VENDOR, QTY, PRICE, COREPART"
            SQL2 = "SELECT " & SQL1.ToString & " FROM PARTRDET WHERE PARTNO = " & SysFunc.PrepareStr(sPartNo.ToString)
            SQL2 = SQL2.ToString & " AND (RETDATE BETWEEN '" & SysFunc.RetDBFromDateFormatTime(dDateFrom.Date) & "' AND '" & SysFunc.RetDBDateFormatTime(dDateTo.Date) & "')"
            SQL2 = SQL2.ToString & " ORDER BY PARTNO, RETDATE"

            Try
                Dim SQLAdp As New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDBCommand(SQL2.ToString, SysVar.TConn)
                }
                SQLAdp.Fill(dsInner2, "PARTRDET")
                SQLAdp.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Transactions - SQL Error")
                If Not dsInner2.Tables.Contains("PARTRDET") Then dsInner2.Tables.Add("PARTRDET")
            End Try

            For X = 0 To dsInner2.Tables("PARTRDET").Rows.Count - 1
                ' Rows flagged COREPART are skipped entirely. With Option Strict Off the flag is
                ' compared late-bound against False.
                If dsInner2.Tables("PARTRDET").Rows(X).Item("COREPART") = False Then
                    If Not llFound Then
                        llFound = True
                        LblMsg.Text = "Processing Part Code: " & sPartNo.ToString.Trim
                        LblMsg.Refresh()
                        myTable2.Rows(iLine).Style.BackColor = Color.FromArgb(225, 225, 225)
                        myTable2.Cells(iLine, 0).SpanCols = 9
                        lDescription = ds.Tables("PARTS").Rows(I).Item("PARTNO").ToString.Trim & "  " & ds.Tables("PARTS").Rows(I).Item("DESCRIPT").ToString.Trim
                        myTable2.Cells(iLine, 0).Text = lDescription.ToString.Trim
                        myTable2.Rows(iLine).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                        iLine = iLine + 1
                    End If
                    myTable2.Cells(iLine, 0).Text = dsInner2.Tables("PARTRDET").Rows(X).Item("VENDOR").ToString.Trim
                    If Not IsDBNull(dsInner2.Tables("PARTRDET").Rows(X).Item("RETDATE")) Then
                        myTable2.Cells(iLine, 1).Text = Format(dsInner2.Tables("PARTRDET").Rows(X).Item("RETDATE"), "MMM dd, yyyy")
                    End If
                    myTable2.Cells(iLine, 2).Text = "RETURNS"
                    ' Literal parentheses in the format string wrap the returned quantity, for
                    ' example 2 shows as (2). The quantity itself is subtracted from the quantity
                    ' total through the negated nRecords.
                    myTable2.Cells(iLine, 3).Text = Format(dsInner2.Tables("PARTRDET").Rows(X).Item("QTY"), "(###,###,##0)")
                    myTable2.Cells(iLine, 4).Text = Format(dsInner2.Tables("PARTRDET").Rows(X).Item("PRICE"), "$###,###,##0.00")
                    ' PRICE alone, not multiplied by QTY, is negated and added to the cost total.
                    ' The negative section of the format on column 5 shows it in parentheses.
                    ' Example: QTY 2 and PRICE 5.00 take 2 off the quantity total and 5.00 off the
                    ' cost total, and column 5 shows ($5.00). The price total is not changed by
                    ' returns.
                    rAmt = dsInner2.Tables("PARTRDET").Rows(X).Item("PRICE") * -1
                    nRecords = dsInner2.Tables("PARTRDET").Rows(X).Item("QTY") * -1
                    PTotal(1) += nRecords
                    PTotal(2) += rAmt
                    myTable2.Cells(iLine, 5).Text = Format(rAmt, "$###,###,##0.00;($###,###,##0.00)")

                    For j As Integer = 1 To 3
                        PTotal(j) = Math.Round(PTotal(j), 2)
                    Next

                    myTable2.Rows(iLine).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                    iLine = iLine + 1
                End If
            Next

            dsInner2.Dispose()

            'GET INVOICED PARTS FOR THIS PART (OUTGOING FROM INVENTORY)
            dsInner3 = New DataSet
            SQL1 = "PARTNO, INVDATE, QTY, COST, EACH, DETID, INVOICE"
            SQL2 = "SELECT " & SQL1.ToString & " FROM INVPART WHERE PARTNO = " & SysFunc.PrepareStr(sPartNo.ToString)
            SQL2 = SQL2.ToString & " AND (INVDATE BETWEEN '" & SysFunc.RetDBFromDateFormatTime(dDateFrom.Date) & "' AND '" & SysFunc.RetDBDateFormatTime(dDateTo.Date) & "')"
            SQL2 = SQL2.ToString & " ORDER BY PARTNO, INVDATE"

            Try
                Dim SQLAdp As New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDBCommand(SQL2.ToString, SysVar.TConn)
                }
                SQLAdp.Fill(dsInner3, "INVPART")
                SQLAdp.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Transactions - SQL Error")
                If Not dsInner3.Tables.Contains("INVPART") Then dsInner3.Tables.Add("INVPART")
            End Try

            For X = 0 To dsInner3.Tables("INVPART").Rows.Count - 1
                If Not llFound Then
                    llFound = True
                    LblMsg.Text = "Processing Part Code: " & sPartNo.ToString.Trim
                    LblMsg.Refresh()
                    myTable2.Rows(iLine).Style.BackColor = Color.FromArgb(225, 225, 225)
                    myTable2.Cells(iLine, 0).SpanCols = 9
                    lDescription = ds.Tables("PARTS").Rows(I).Item("PARTNO").ToString.Trim & "  " & ds.Tables("PARTS").Rows(I).Item("DESCRIPT").ToString.Trim
                    myTable2.Cells(iLine, 0).Text = lDescription.ToString
                    myTable2.Rows(iLine).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                    iLine = iLine + 1
                End If
                ' Invoice lines have no vendor, so column 0 gets a single space. The type column
                ' reads OUT, and column 9 carries the invoice number.
                myTable2.Cells(iLine, 0).Text = " "
                If Not IsDBNull(dsInner3.Tables("INVPART").Rows(X).Item("INVDATE")) Then
                    myTable2.Cells(iLine, 1).Text = Format(dsInner3.Tables("INVPART").Rows(X).Item("INVDATE"), "MMM dd, yyyy")
                End If
                myTable2.Cells(iLine, 2).Text = "OUT"
                myTable2.Cells(iLine, 3).Text = Format(dsInner3.Tables("INVPART").Rows(X).Item("QTY"), "###,###,##0")
                myTable2.Cells(iLine, 4).Text = Format(dsInner3.Tables("INVPART").Rows(X).Item("COST"), "$###,###,##0.00")
                exAmt = dsInner3.Tables("INVPART").Rows(X).Item("QTY") * dsInner3.Tables("INVPART").Rows(X).Item("COST")
                nRecords = dsInner3.Tables("INVPART").Rows(X).Item("QTY")
                ' The quantity sold is subtracted from the quantity total, while its extended cost
                ' and extended price are added to the cost and price totals.
                PTotal(1) -= nRecords
                PTotal(2) += exAmt
                myTable2.Cells(iLine, 5).Text = Format(exAmt, "$###,###,##0.00")
                myTable2.Cells(iLine, 6).Text = Format(dsInner3.Tables("INVPART").Rows(X).Item("EACH"), "$###,###,##0.00")
                rAmt = dsInner3.Tables("INVPART").Rows(X).Item("QTY") * dsInner3.Tables("INVPART").Rows(X).Item("EACH")
                myTable2.Cells(iLine, 7).Text = Format(rAmt, "$###,###,##0.00")
                myTable2.Cells(iLine, 8).Text = Format(rAmt - exAmt, "$###,###,##0.00")
                ' This line reads through DefaultView rather than Rows. With no sort or filter set
                ' on the view, index X points at the same row as Rows(X).
                myTable2.Cells(iLine, 9).Text = dsInner3.Tables("INVPART").DefaultView(X).Item("INVOICE")
                PTotal(3) += rAmt

                For j As Integer = 1 To 3
                    PTotal(j) = Math.Round(PTotal(j), 2)
                Next

                myTable2.Rows(iLine).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                iLine = iLine + 1
            Next

            dsInner3.Dispose()

            If llFound Then
                ' Skipping one row leaves a blank line between the last transaction and the totals
                ' row. Example: receipts of 10, a return of 2 and invoices of 3 give a quantity
                ' total of 5.
                iLine = iLine + 1
                myTable2.Cells(iLine, 0).SpanCols = 2
                myTable2.Cells(iLine, 0).Text = " Part Code TOTALS:"

                myTable2.Cells(iLine, 3).Text = Format(PTotal(1), "###,###,##0")
                myTable2.Cells(iLine, 5).Text = Format(PTotal(2), "$###,###,##0.00")
                myTable2.Cells(iLine, 7).Text = Format(PTotal(3), "$###,###,##0.00")
                myTable2.Rows(iLine).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                iLine = iLine + 1

                For j As Integer = 1 To 3
                    GTotal(j) += PTotal(j)
                    GTotal(j) = Math.Round(GTotal(j), 2)
                Next

                ' The row after the totals is left empty but shaded, as a visual separator before
                ' the next part's heading.
                myTable2.Rows(iLine).Style.BackColor = Color.FromArgb(225, 225, 225)
                iLine = iLine + 1
            End If
        Next
        ds.Dispose()

        ' Table-wide font, padding, borders and grid lines are applied once, after every row
        ' exists. The finished table is then added to Pdoc.Body exactly once.
        myTable2.CellStyle.FontSize = 9
        myTable2.CellStyle.Padding.All = "1mm"
        myTable2.Style.Borders.All = New LineDef("1pt", Color.Black)
        myTable2.Style.GridLines.All = New LineDef("1pt", Color.Black)
        myTable2.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        myTable2.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        Pdoc.Body.Children.Add(myTable2)
        LblMsg.Visible = False
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Builds the summary report: one row per selected part, whether or not it had activity in the
    ''' range. Each row shows a net quantity for the date range and values it at the part's current
    ''' COST and PRICE from PARTS. The transaction tables supply only quantities here.
    ''' </summary>
    Private Sub PrintPartTransSummary()
        Dim SQL1, SQL2 As String
        Dim iLine As Integer
        Dim sCatCode As String = TxtCatCode.Text.ToString.Trim
        Dim sPartNo As String

        ' A part code shorter than 20 characters goes through FillInSpace, as in the detail
        ' builder, before it filters the PARTS query.
        sPartNo = TxtPartNo.Text.ToString.Trim
        If sPartNo.ToString.Length > 0 Then
            If sPartNo.ToString.Length < 20 Then
                sPartNo = SysFunc.FillInSpace(sPartNo.ToString, 20)
            End If
        End If

        Dim myTable1 As New C1.C1Preview.RenderTable(Pdoc)
        Dim myTable2 As New C1.C1Preview.RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"
        ' The header layout matches PrintPartTrans, differing only in the title text in row 1.
        Pdoc.PageLayout.PageHeader = myTable1
        'Set the column with for column 0
        myTable1.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        myTable1.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        myTable1.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        myTable1.Style.Spacing.Bottom = "2mm"
        'Set Text alignment
        myTable1.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        myTable1.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        myTable1.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        myTable1.Cells(0, 0).SpanCols = 3
        myTable1.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        myTable1.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        myTable1.Cells(0, 0).Style.FontSize = 12
        myTable1.Cells(0, 0).Style.FontBold = True
        myTable1.Cells(0, 0).Style.FontUnderline = True
        myTable1.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        myTable1.Cells(1, 0).Style.FontSize = 10
        myTable1.Cells(1, 0).Style.FontBold = True
        myTable1.Cells(1, 1).Text = "Parts Transaction Summary List"
        myTable1.Cells(1, 1).Style.FontSize = 10
        myTable1.Cells(1, 1).Style.FontBold = True
        myTable1.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        myTable1.Cells(1, 2).Style.FontSize = 10
        myTable1.Cells(1, 2).Style.FontBold = True
        myTable1.Cells(2, 0).SpanCols = 3
        myTable1.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        myTable1.Cells(2, 0).Text = "From Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " " & _
                                    "TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        myTable1.Cells(2, 0).Style.FontSize = 10
        myTable1.Cells(2, 0).Style.FontBold = True
        If sCatCode.ToString.Trim.Length > 0 Then
            myTable1.Cells(3, 0).SpanCols = 3
            myTable1.Cells(3, 0).Style.TextAlignHorz = AlignHorzEnum.Center
            myTable1.Cells(3, 0).Text = "CATEGORY: " & sCatCode.ToString.Trim & "   " & LblCatCode.Text.ToString.Trim
            myTable1.Cells(3, 0).Style.FontSize = 10
            myTable1.Cells(3, 0).Style.FontBold = True
        End If
        ' Seven columns, with row 0 repeated on each page. The quantity column is left at the
        ' default alignment, while columns 2 to 6 are right-aligned.
        myTable2.RowGroups(0, 1).PageHeader = True
        myTable2.Cells(0, 0).Text = "PART CODE"
        myTable2.Cells(0, 1).Text = "QTY (REC minus SOLD)"
        myTable2.Cells(0, 2).Text = "COST"
        myTable2.Cells(0, 3).Text = "TOTAL COST"
        myTable2.Cells(0, 4).Text = "SALE PRICE"
        myTable2.Cells(0, 5).Text = "TOTAL PRICE"
        myTable2.Cells(0, 6).Text = "MARGIN"
        myTable2.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        myTable2.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        myTable2.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        myTable2.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        myTable2.Cols(0).Width = 1.7
        myTable2.Cols(1).Width = 1.1
        myTable2.Cols(2).Width = 0.9
        myTable2.Cols(3).Width = 0.9
        myTable2.Cols(4).Width = 0.9
        myTable2.Cols(5).Width = 1.1
        myTable2.Cols(6).Width = 0.9
        myTable2.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        myTable2.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        myTable2.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        myTable2.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        myTable2.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right

        Dim GTotal(3) As Double

        Dim I, X As Integer
        For i = 1 To 3
            GTotal(i) = 0.0#
        Next

        iLine = 1
        LblMsg.Visible = True
        LblMsg.Text = "Processing Inventory Transaction List..."
        LblMsg.Refresh()

        'OPEN INVENTORY TRANSACTION TABLE FILE
        Dim nRecords As Long
        Dim exAmt, rAmt As Double

        Dim ds As New DataSet
        Dim dsInner1, dsInner2, dsInner3 As DataSet
        Dim dDateTo, dDateFrom As Date

        dDateTo = C1DToDate.Value
        dDateFrom = C1DFromDate.Value
        ' COST and PRICE are selected here, unlike the detail query, because the summary values
        ' each part at these master-file prices.
        SQL1 = "PARTNO, CATCODE, DESCRIPT, COST, PRICE"
        SQL2 = "SELECT " & SQL1.ToString & " FROM PARTS"
        If (sPartNo.ToString.Trim.Length > 0) Then
            SQL2 = SQL2.ToString & " WHERE PARTNO = " & SysFunc.PrepareStr(sPartNo.ToString)
            If sCatCode.ToString.Trim.Length > 0 Then
                sCatCode = SysFunc.FillInSpace(sCatCode.ToString, 20)
                SQL2 = SQL2.ToString & " AND CATCODE = " & SysFunc.PrepareStr(sCatCode.ToString)
            End If
        Else
            If sCatCode.ToString.Trim.Length > 0 Then
                sCatCode = SysFunc.FillInSpace(sCatCode.ToString, 20)
                SQL2 = SQL2.ToString & " WHERE CATCODE = " & SysFunc.PrepareStr(sCatCode.ToString)
            End If
        End If
        SQL2 = SQL2.ToString & " ORDER BY PARTNO"

        ' Create a new Adapter and fill it
        Try
            Dim SQLAdp As New VistaDBDataAdapter With {
                .SelectCommand = New VistaDBCommand(SQL2.ToString, SysVar.TConn)
            }
            SQLAdp.Fill(ds, "PARTS")
            SQLAdp.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Database Connection - SQL Error")
            If Not ds.Tables.Contains("PARTS") Then ds.Tables.Add("PARTS")
        End Try

        For I = 0 To ds.Tables("PARTS").Rows.Count - 1
            ' nRecords is a Long here and is reset for each part. The three loops below only add
            ' to or subtract from it.
            nRecords = 0
            sPartNo = ds.Tables("PARTS").Rows(I).Item("PARTNO").ToString.Trim
            sPartNo = SysFunc.FillInSpace(sPartNo.ToString, 20)
            LblMsg.Text = "Processing Part Code: " & sPartNo.ToString.Trim
            LblMsg.Refresh()

            'GET INVENTORY ADJUSTMENT FOR THIS PART (PURCAHSED INVENTORY)
            dsInner1 = New DataSet
            SQL1 = "PARTNO, DATEREC, QTY, ADJID"
            SQL2 = "SELECT " & SQL1.ToString & " FROM INADJ WHERE PARTNO = " & SysFunc.PrepareStr(sPartNo.ToString)
            SQL2 = SQL2.ToString & " AND (DATEREC BETWEEN '" & SysFunc.RetDBFromDateFormatTime(dDateFrom.Date) & "' AND '" & SysFunc.RetDBDateFormatTime(dDateTo.Date) & "')"
            SQL2 = SQL2.ToString & " ORDER BY PARTNO, DATEREC"

            Try
                Dim SQLAdp As New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDBCommand(SQL2.ToString, SysVar.TConn)
                }
                SQLAdp.Fill(dsInner1, "INADJ")
                SQLAdp.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Transactions - SQL Error")
                If Not dsInner1.Tables.Contains("INADJ") Then dsInner1.Tables.Add("INADJ")
            End Try

            For X = 0 To dsInner1.Tables("INADJ").Rows.Count - 1
                ' Each receipt quantity in the range is added to the net quantity.
                nRecords = nRecords + dsInner1.Tables("INADJ").Rows(X).Item("QTY")
            Next

            dsInner1.Dispose()

            'GET INVENTORY ADJUSTMENTS FOR THIS PART (RETURNED INVENTORY)
            dsInner2 = New DataSet
            SQL1 = "PARTNO, RETDATE, RETDETID, VENDOR, QTY, PRICE, COREPART"
            SQL2 = "SELECT " & SQL1.ToString & " FROM PARTRDET WHERE PARTNO = " & SysFunc.PrepareStr(sPartNo.ToString)
            SQL2 = SQL2.ToString & " AND (RETDATE BETWEEN '" & SysFunc.RetDBFromDateFormatTime(dDateFrom.Date) & "' AND '" & SysFunc.RetDBDateFormatTime(dDateTo.Date) & "')"
            SQL2 = SQL2.ToString & " ORDER BY PARTNO, RETDATE"

            Try
                Dim SQLAdp As New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDBCommand(SQL2.ToString, SysVar.TConn)
                }
                SQLAdp.Fill(dsInner2, "PARTRDET")
                SQLAdp.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Transactions - SQL Error")
                If Not dsInner2.Tables.Contains("PARTRDET") Then dsInner2.Tables.Add("PARTRDET")
            End Try

            For X = 0 To dsInner2.Tables("PARTRDET").Rows.Count - 1
                ' Non-core return quantities are added to the net quantity in this method, unlike
                ' the detail report, where they are subtracted.
                If dsInner2.Tables("PARTRDET").Rows(X).Item("COREPART") = False Then
                    nRecords = nRecords + dsInner2.Tables("PARTRDET").Rows(X).Item("QTY")
                End If
            Next

            dsInner2.Dispose()

            'GET INVOICED PARTS FOR THIS PART (OUTGOING FROM INVENTORY)
            dsInner3 = New DataSet
            SQL1 = "PARTNO, INVDATE, QTY, DETID"
            SQL2 = "SELECT " & SQL1.ToString & " FROM INVPART WHERE PARTNO = " & SysFunc.PrepareStr(sPartNo.ToString)
            SQL2 = SQL2.ToString & " AND (INVDATE BETWEEN '" & SysFunc.RetDBFromDateFormatTime(dDateFrom.Date) & "' AND '" & SysFunc.RetDBDateFormatTime(dDateTo.Date) & "')"
            SQL2 = SQL2.ToString & " ORDER BY PARTNO, INVDATE"

            Try
                Dim SQLAdp As New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDBCommand(SQL2.ToString, SysVar.TConn)
                }
                SQLAdp.Fill(dsInner3, "INVPART")
                SQLAdp.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Transactions - SQL Error")
                If Not dsInner3.Tables.Contains("INVPART") Then dsInner3.Tables.Add("INVPART")
            End Try

            For X = 0 To dsInner3.Tables("INVPART").Rows.Count - 1
                ' Invoiced quantities are subtracted, which gives the "REC minus SOLD" figure
                ' named in the column header.
                nRecords = nRecords - dsInner3.Tables("INVPART").Rows(X).Item("QTY")
            Next

            dsInner3.Dispose()

            myTable2.Cells(iLine, 0).Text = ds.Tables("PARTS").Rows(I).Item("PARTNO").ToString.Trim
            myTable2.Cells(iLine, 1).Text = Format(nRecords, "###,###,##0")
            myTable2.Cells(iLine, 2).Text = Format(ds.Tables("PARTS").Rows(I).Item("COST"), "$###,###,##0.00")
            ' In this method rAmt holds the cost value and exAmt the price value, the reverse of
            ' their use in PrintPartTrans. Example: net quantity 5, COST 3.00 and PRICE 4.50 give
            ' total cost 15.00, total price 22.50 and margin 7.50.
            rAmt = nRecords * ds.Tables("PARTS").Rows(I).Item("COST")
            exAmt = nRecords * ds.Tables("PARTS").Rows(I).Item("PRICE")

            GTotal(1) = GTotal(1) + nRecords
            GTotal(2) = GTotal(2) + rAmt
            GTotal(3) = GTotal(3) + exAmt

            myTable2.Cells(iLine, 3).Text = Format(rAmt, "$###,###,##0.00")
            myTable2.Cells(iLine, 4).Text = Format(ds.Tables("PARTS").Rows(I).Item("PRICE"), "$###,###,##0.00")
            myTable2.Cells(iLine, 5).Text = Format(exAmt, "$###,###,##0.00")
            ' The margin is total price minus total cost. A negative net quantity gives negative
            ' values in all three money columns.
            myTable2.Cells(iLine, 6).Text = Format(exAmt - rAmt, "$###,###,##0.00")
            myTable2.Rows(iLine).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)

            iLine = iLine + 1
        Next

        ds.Dispose()

        ' Styling is applied and the table is added to Pdoc.Body once, after all part rows are
        ' written, as in the detail builder.
        myTable2.CellStyle.FontSize = 9
        myTable2.CellStyle.Padding.All = "1mm"
        myTable2.Style.Borders.All = New LineDef("1pt", Color.Black)
        myTable2.Style.GridLines.All = New LineDef("1pt", Color.Black)
        myTable2.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        myTable2.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        Pdoc.Body.Children.Add(myTable2)
        LblMsg.Visible = False
        GC.Collect()
    End Sub

End Class
