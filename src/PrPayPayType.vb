' Builds a landscape report of A/P payments whose payment date falls in a chosen range, grouped by
' payment type. Each group gets a subtotal, and the report ends with a grand total and a per-type
' breakdown. Invoice lines under each payment are optional. The Preview and Print handlers
' validate the dates, lock the controls and call PrintPayablesPayType, which fills the shared
' Pdoc. They then generate Pdoc, hand it to PreviewNew and clear it, so the next run starts from
' an empty document. Option Compare Text makes every string comparison here case-insensitive,
' including the payment-type matching that drives the grouping and totals.
Option Compare Text
Imports VistaDB.Provider
Imports C1.C1Preview
Imports VistaDB.DDA

Public Class PrPayPayType

#Region "Form Load"
    Private Sub PrPayPayType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Payables Paid by Payment Type")
        ToolTip.SetToolTip(BtnPrint, "Print Payables Paid by Payment Type directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Print Payables Paid by Payment Type List")
        ToolTip.SetToolTip(C1DFromDate, "Print From A/P Date Paid (Payment Date)")
        ToolTip.SetToolTip(C1DToDate, "Print To A/P Date Paid (Payment Date)")
        ' The range defaults to the 30 days ending today, with time parts dropped through
        ' Now.Date.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "Form Key Down"
    Private Sub PrPayPayType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus to the next control instead of triggering a button, so users can step
        ' through the date fields with Enter.
        If e.KeyCode = Keys.Enter Then
            ' Change Enter key to Tab key.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Form Closing"
    Private Sub PrPayPayType_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Pdoc is shared by every preview and print run of this form, so it is released only when
        ' the form closes.
        Pdoc.Dispose()
        GC.Collect()
    End Sub
#End Region

#Region "Validate Input Data"
    ''' <summary>
    ''' Locks or unlocks every input and button together, so the report cannot be started again or
    ''' its dates changed while Pdoc is being built and shown.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        ChkDetail.Enabled = lSet
    End Sub

    ''' <summary>
    ''' Checks run in order (To date, From date, then the range), and the first failure ends the
    ''' checks, so only one message box is shown.
    ''' </summary>
    Private Function ValInputRepData() As Boolean
        Dim lValData As Boolean = True
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Date Paid!", MsgBoxStyle.OkOnly, "TO Date Paid Validation")
            lValData = False
        End If
        'checks if from date paid was entered
        If lValData Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Date Paid!", MsgBoxStyle.OkOnly, "From Date Paid Validation")
                lValData = False
            End If
        End If
        If lValData Then
            Dim lFrmDate As Date = C1DFromDate.Value
            Dim lToDate As Date = C1DToDate.Value
            ' Only the date parts are compared, so a From date later the same day as the To date
            ' still passes.
            If lFrmDate.Date > lToDate.Date Then
                MsgBox("Error in Date Paid Range!!", MsgBoxStyle.OkOnly, "Date Paid Range Validation")
                lValData = False
            End If
        End If
        Return lValData
    End Function
#End Region

#Region "Exit Button"
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened modally and reports OK to the
        ' caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
#End Region

#Region "Preview Button"
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles BtnPreview.Click
        If ValInputRepData() = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)
        ' PrintPayablesPayType appends the report table to Pdoc, and Generate lays it out before
        ' the document is handed to the viewer.
        Call PrintPayablesPayType()
        Pdoc.Generate()
        Dim clsPVPayPayType As New PreviewNew(Pdoc, "Print Payables Paid by Payment Type", False)
        ' The dialog is modal, so Pdoc is cleared only after the user closes it. Clearing removes
        ' the table added above, so a later run does not print it twice.
        clsPVPayPayType.ShowDialog(Me)
        clsPVPayPayType.Dispose()
        Pdoc.Clear()
        GC.Collect()
        BtnSet(True)
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "Print Button"
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValInputRepData() = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)
        Cursor.Current = Cursors.WaitCursor
        Call PrintPayablesPayType()
        Pdoc.Generate()
        ' This follows the same sequence as the preview, but passes True as the last PreviewNew
        ' argument and opens the window with Show.
        Dim clsPVPayType As New PreviewNew(Pdoc, "Print Payables Paid by Payment Type", True)
        clsPVPayType.Show(Me)
        clsPVPayType.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()
        Cursor.Current = Cursors.Default
        BtnSet(True)
    End Sub
#End Region

#Region "Print Payables Paid By Payment Type"
    ''' <summary>
    ''' Loads all payment types to size the per-type total arrays. It then reads every PAYCASH row
    ''' in the date range, ordered by type, and writes one row per payment into TableBody. A
    ''' subtotal row is inserted whenever the type changes. With detail on, the matching PAYDET
    ''' invoice lines follow each payment. ctPrintR is the next free table row throughout, and it is
    ''' incremented after every row written.
    ''' </summary>
    Private Sub PrintPayablesPayType()
        Dim I As Integer
        Dim TotalPayTypes As Integer
        Dim lPrintTotal As Boolean = True
        Dim ctR As Long
        Dim tDsTable As New DataSet
        ' After each error the query runs again unless the user cancels, which ends the report,
        ' so the code below always gets a filled PAYTYPE table.
        While lPrintTotal = True
            Dim tAdapter As New VistaDBDataAdapter
            Try
                ' If the user cancels after a query error, the method exits before anything is
                ' added to Pdoc, so the caller generates an empty document.
                tAdapter.SelectCommand = New VistaDBCommand("SELECT * FROM PAYTYPE ORDER BY PAYTYPE", SysVar.TConn)
                tAdapter.Fill(tDsTable, "PAYTYPE")
                lPrintTotal = False
            Catch exp As Exception
                If MsgBox(exp.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    tDsTable.Dispose()
                    Exit Sub
                End If
            Finally
                tAdapter.SelectCommand.Dispose() : tAdapter.Dispose()
            End Try
        End While
        ' This loop only counts the rows, so TotalPayTypes ends equal to the PAYTYPE row count.
        For I = 0 To (tDsTable.Tables("PAYTYPE").Rows.Count - 1)
            TotalPayTypes += 1
        Next
        ' A floor of 1 keeps slot 1 valid when PAYTYPE is empty. In that case tPType(1) stays ""
        ' from the next lines.
        If TotalPayTypes = 0 Then TotalPayTypes = 1
        ' The arrays are declared with upper bound TotalPayTypes and filled from index 1, so index
        ' 0 is never used. For example, 3 types fill indexes 1 to 3.
        Dim tPType(TotalPayTypes) As String
        Dim tTotalPByType(TotalPayTypes) As Double
        tPType(1) = ""
        ctR = 1
        For I = 0 To (tDsTable.Tables("PAYTYPE").Rows.Count - 1)
            tPType(ctR) = tDsTable.Tables("PAYTYPE").Rows(I).Item("PAYTYPE").ToString
            tTotalPByType(ctR) = 0
            ctR += 1
        Next
        tDsTable.Dispose()
        Dim TableHead = New RenderTable(Pdoc)
        Dim TableBody = New RenderTable(Pdoc)
        ' The page settings and fonts are set on each call. TableHead becomes the page header, so
        ' it repeats on every page.
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.PageLayout.PageHeader = TableHead
        TableHead.Cols(0).SizingMode = TableSizingModeEnum.Auto
        TableHead.Cols(1).SizingMode = TableSizingModeEnum.Auto
        TableHead.Cols(2).SizingMode = TableSizingModeEnum.Auto
        TableHead.Style.Spacing.Bottom = "2mm"
        TableHead.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        TableHead.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        TableHead.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        TableHead.Cells(0, 0).SpanCols = 3
        TableHead.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        TableHead.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        TableHead.Cells(0, 0).Style.FontSize = 12
        TableHead.Cells(0, 0).Style.FontBold = True
        TableHead.Cells(0, 0).Style.FontUnderline = True
        TableHead.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        TableHead.Cells(1, 0).Style.FontSize = 10
        TableHead.Cells(1, 0).Style.FontBold = True
        TableHead.Cells(1, 1).Text = "A/P Payments List By Payment Type"
        TableHead.Cells(1, 1).Style.FontSize = 10
        TableHead.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that the print library replaces with the real numbers
        ' at render time.
        TableHead.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        TableHead.Cells(1, 2).Style.FontSize = 10
        TableHead.Cells(1, 2).Style.FontBold = True
        TableHead.Cells(2, 0).SpanCols = 3
        TableHead.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        TableHead.Cells(2, 0).Text = "From Payment Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        TableHead.Cells(2, 0).Style.FontSize = 10
        TableHead.Cells(2, 0).Style.FontBold = True
        ' Marks row 0, the column captions, as a page header of the table so it repeats at the top
        ' of each page the table spans.
        TableBody.RowGroups(0, 1).PageHeader = True
        TableBody.Cells(0, 0).Text = "Payment Type"
        TableBody.Cells(0, 1).Text = "Vendor Code"
        TableBody.Cells(0, 2).Text = "Vendor Name"
        TableBody.Cells(0, 3).Text = "Payment Date"
        TableBody.Cells(0, 4).Text = "Cheq. Date"
        ' In detail mode columns 5 and 6 hold the cheque number and amount on payment rows, and
        ' the invoice number and amount on the invoice rows beneath them.
        If ChkDetail.Checked Then
            TableBody.Cells(0, 5).Text = "Cheque # / Invoice #"
            TableBody.Cells(0, 6).Text = "Amount / Invoice Amount"
        Else
            TableBody.Cells(0, 5).Text = "Cheque #"
            TableBody.Cells(0, 6).Text = "Amount"
        End If
        TableBody.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        TableBody.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        TableBody.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        TableBody.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        TableBody.Cols(0).Width = 1.4
        TableBody.Cols(1).Width = 1.8
        TableBody.Cols(2).Width = 3.3
        TableBody.Cols(3).Width = 1
        TableBody.Cols(4).Width = 1
        TableBody.Cols(5).Width = 1.5
        TableBody.Cols(6).Width = 1.1
        TableBody.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        ' lTPayments starts True and is only ever set True, so the final subtotal block further
        ' down always runs.
        Dim tFirstPayType As Boolean = True
        Dim lTPayments As Boolean = True
        Dim tTPayType As String = ""
        Dim tVendorCode As String
        Dim tSQLStr As String
        Dim ctPrintR As Integer = 1
        Dim tTotalPayment As Double = 0
        Dim tCInvNum As Long
        Dim tFindOK1 As Boolean
        ' PAYDET is opened once here and walked by index for every payment in detail mode. It is
        ' closed only at the end of the method.
        Dim tPayDetTable As IVistaDBTable = DBFOpen.OpenOneFile("PAYDET")
        Dim tDate1 As Date
        Dim tDate2 As Date
        tDate1 = C1DFromDate.Value
        tDate2 = C1DToDate.Value
        tSQLStr = "SELECT * FROM PAYCASH WHERE "
        tSQLStr = tSQLStr.ToString & "(PAYDATE >= '" & SysFunc.RetDBFromDateFormatTime(tDate1.Date) & "' AND PAYDATE <= '" & SysFunc.RetDBDateFormatTime(tDate2.Date) & "')"
        ' Ordering by PAYTYPE first is what keeps each type in one contiguous group. The break
        ' test below only compares each row with the previous one, so an unordered result would
        ' split a type into several groups.
        tSQLStr = tSQLStr.ToString & " ORDER BY PAYTYPE, PAYDATE, VENDOR"
        Dim lSearch As Boolean = True
        Dim tDsT2 As New DataSet
        While lSearch = True
            Dim tAdapter2 As New VistaDBDataAdapter
            Try
                tAdapter2.SelectCommand = New VistaDBCommand(tSQLStr.ToString, SysVar.TConn)
                ' A new DataSet is made for each attempt, so a retry does not add rows to a table
                ' a failed attempt may have partly filled.
                tDsT2 = New DataSet
                tAdapter2.Fill(tDsT2, "PAYCASH")
                lSearch = False
            Catch exp As Exception
                If MsgBox(exp.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Payments Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lSearch = False
                    ' On cancel an empty PAYCASH table is added so the loop below runs zero times.
                    ' The report still prints, with zero totals and the breakdown of all types.
                    If Not tDsT2.Tables.Contains("PAYCASH") Then tDsT2.Tables.Add("PAYCASH")
                End If
            Finally
                tAdapter2.SelectCommand.Dispose() : tAdapter2.Dispose()
            End Try
        End While
        For ctR = 0 To (tDsT2.Tables("PAYCASH").Rows.Count - 1)
            ' A type change closes the previous group with its subtotal row, then writes a heading
            ' row for the new group. tFirstPayType suppresses the subtotal before the first group.
            If tTPayType.ToString.Trim <> tDsT2.Tables("PAYCASH").Rows(ctR).Item("PAYTYPE").ToString.Trim Then
                If tFirstPayType = False Then
                    For I = 1 To TotalPayTypes
                        ' The subtotal is looked up by name in tPType. A type missing from PAYTYPE
                        ' finds no match, so its group gets no subtotal row, though its amounts
                        ' still reach tTotalPayment.
                        If tPType(I).ToString.Trim = tTPayType.ToString.Trim Then
                            TableBody.Cells(ctPrintR, 0).SpanCols = 6
                            TableBody.Cells(ctPrintR, 0).Text = "TOTAL: " & tTPayType.ToString.Trim
                            TableBody.Cells(ctPrintR, 0).Style.TextAlignHorz = AlignHorzEnum.Right
                            TableBody.Cells(ctPrintR, 6).Text = Format(tTotalPByType(I), "$###,###,##0.00")
                            TableBody.Rows(ctPrintR).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                            ctPrintR += 1
                            Exit For
                        End If
                    Next
                End If
                TableBody.Cells(ctPrintR, 0).SpanCols = 7
                TableBody.Cells(ctPrintR, 0).Text = "PAYMENT TYPE: " & tDsT2.Tables("PAYCASH").Rows(ctR).Item("PAYTYPE").ToString.Trim
                TableBody.Rows(ctPrintR).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
                ctPrintR += 1
                tTPayType = tDsT2.Tables("PAYCASH").Rows(ctR).Item("PAYTYPE").ToString.Trim
                tFirstPayType = False
            End If
            TableBody.Cells(ctPrintR, 0).Text = tDsT2.Tables("PAYCASH").Rows(ctR).Item("PAYTYPE").ToString.Trim
            tVendorCode = tDsT2.Tables("PAYCASH").Rows(ctR).Item("VENDOR").ToString.Trim
            ' The FillInSpace result with length argument 20 is passed to the vendor name lookup,
            ' while the trimmed value is shown in the Vendor Code column.
            tVendorCode = SysFunc.FillInSpace(tVendorCode.ToString, 20)
            TableBody.Cells(ctPrintR, 1).Text = tVendorCode.ToString.Trim
            TableBody.Cells(ctPrintR, 2).Text = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", tVendorCode.ToString, "NAME", "").ToString.Trim
            If IsDBNull(tDsT2.Tables("PAYCASH").Rows(ctR).Item("PAYDATE")) = False Then
                TableBody.Cells(ctPrintR, 3).Text = Format(tDsT2.Tables("PAYCASH").Rows(ctR).Item("PAYDATE"), "MMM dd, yyyy")
            End If
            If IsDBNull(tDsT2.Tables("PAYCASH").Rows(ctR).Item("CHEQDATE")) = False Then
                TableBody.Cells(ctPrintR, 4).Text = Format(tDsT2.Tables("PAYCASH").Rows(ctR).Item("CHEQDATE"), "MMM dd, yyyy")
            End If
            TableBody.Cells(ctPrintR, 5).Text = tDsT2.Tables("PAYCASH").Rows(ctR).Item("CHEQNO").ToString.Trim
            TableBody.Cells(ctPrintR, 6).Text = Format(tDsT2.Tables("PAYCASH").Rows(ctR).Item("AMOUNT"), "$###,###,##0.00")
            tTotalPayment += tDsT2.Tables("PAYCASH").Rows(ctR).Item("AMOUNT")
            ' Rounding after each addition keeps the running total at whole cents. For example,
            ' 0.1 + 0.2 gives 0.30000000000000004 in Double, which rounds to 0.3.
            tTotalPayment = Math.Round(tTotalPayment, 2)
            For I = 1 To TotalPayTypes
                If tPType(I).ToString.Trim = tDsT2.Tables("PAYCASH").Rows(ctR).Item("PAYTYPE").ToString.Trim Then
                    tTotalPByType(I) += tDsT2.Tables("PAYCASH").Rows(ctR).Item("AMOUNT")
                    tTotalPByType(I) = Math.Round(tTotalPByType(I), 2)
                    Exit For
                End If
            Next
            ' In detail mode the payment row is bold so it stands out from the regular-weight
            ' invoice rows printed under it.
            If ChkDetail.Checked Then
                TableBody.Rows(ctPrintR).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            Else
                TableBody.Rows(ctPrintR).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
            End If
            ctPrintR += 1
            If ChkDetail.Checked Then
                tCInvNum = tDsT2.Tables("PAYCASH").Rows(ctR).Item("PAYTRANS")
                tPayDetTable.ActiveIndex = "PAYDET_PAYTRANS"
                ' Find positions the PAYDET cursor on the first record whose PAYTRANS key matches
                ' this payment. The loop then walks forward through the index while PayTrans still
                ' equals tCInvNum.
                tFindOK1 = tPayDetTable.Find("PAYTRANS:" & tCInvNum, "PAYDET_PAYTRANS", False, False)
                If tFindOK1 = True Then
                    While DBFOpen.GetInt64Data(tPayDetTable, "PayTrans") = tCInvNum And tPayDetTable.EndOfTable = False
                        TableBody.Cells(ctPrintR, 5).Text = DBFOpen.GetStrData(tPayDetTable, "InvoiceNum").ToString.Trim
                        TableBody.Cells(ctPrintR, 6).Text = Format(DBFOpen.GetDoubleData(tPayDetTable, "Amount"), "$###,###,##0.00")
                        TableBody.Rows(ctPrintR).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                        ctPrintR += 1
                        tPayDetTable.Next()
                    End While
                End If

            End If
            lTPayments = True
        Next
        ' Writes the subtotal for the last group, since no later type change triggers it. With no
        ' payments, tTPayType is "", which matches only a blank entry in tPType, such as the ""
        ' placed in slot 1 when PAYTYPE is empty.
        If lTPayments Then
            For I = 1 To TotalPayTypes
                If tPType(I).ToString.Trim = tTPayType.ToString.Trim Then
                    TableBody.Cells(ctPrintR, 0).SpanCols = 6
                    TableBody.Cells(ctPrintR, 0).Text = "TOTAL: " & tTPayType.ToString.Trim
                    TableBody.Cells(ctPrintR, 0).Style.TextAlignHorz = AlignHorzEnum.Right
                    TableBody.Cells(ctPrintR, 6).Text = Format(tTotalPByType(I), "$###,###,##0.00")
                    TableBody.Rows(ctPrintR).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                    ctPrintR += 1
                    Exit For
                End If
            Next
        End If
        ' This row is an empty full-width spacer between the last subtotal and the grand total.
        TableBody.Cells(ctPrintR, 0).SpanCols = 7
        ctPrintR += 1
        TableBody.Cells(ctPrintR, 0).SpanCols = 6
        TableBody.Cells(ctPrintR, 0).Style.TextAlignHorz = AlignHorzEnum.Right
        TableBody.Cells(ctPrintR, 0).Text = "TOTAL PAYMENT:"
        TableBody.Cells(ctPrintR, 6).Text = Format(tTotalPayment, "$###,###,##0.00")
        TableBody.Rows(ctPrintR).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        ctPrintR += 1
        ' Two empty shaded rows separate the payment list from the breakdown section.
        TableBody.Rows(ctPrintR).Style.BackColor = Color.FromArgb(225, 225, 225)
        ctPrintR += 1
        TableBody.Rows(ctPrintR).Style.BackColor = Color.FromArgb(225, 225, 225)
        ctPrintR += 1
        TableBody.Cells(ctPrintR, 0).SpanCols = 7
        TableBody.Cells(ctPrintR, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        TableBody.Cells(ctPrintR, 0).Text = "PAYMENT BREAKDOWN"
        TableBody.Rows(ctPrintR).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        ctPrintR += 1
        ' The grand total is reset and rebuilt from the per-type totals. Amounts whose type is not
        ' in PAYTYPE are not part of this sum.
        tTotalPayment = 0
        ' Every PAYTYPE entry is listed, including types with no payments in the range, which show
        ' $0.00.
        For I = 1 To TotalPayTypes
            TableBody.Cells(ctPrintR, 0).SpanCols = 3
            TableBody.Cells(ctPrintR, 3).SpanCols = 2
            TableBody.Cells(ctPrintR, 3).Text = tPType(I).ToString.Trim
            TableBody.Cells(ctPrintR, 5).SpanCols = 2
            TableBody.Cells(ctPrintR, 5).Text = Format(tTotalPByType(I), "$###,###,##0.00")
            TableBody.Rows(ctPrintR).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            ctPrintR += 1
            tTotalPayment += tTotalPByType(I)
            tTotalPayment = Math.Round(tTotalPayment, 2)
        Next
        TableBody.Cells(ctPrintR, 0).SpanCols = 7
        ctPrintR += 1
        TableBody.Cells(ctPrintR, 0).SpanCols = 5
        TableBody.Cells(ctPrintR, 0).Style.TextAlignHorz = AlignHorzEnum.Right
        TableBody.Cells(ctPrintR, 0).Text = "TOTAL PAYMENT:"
        TableBody.Cells(ctPrintR, 5).SpanCols = 2
        TableBody.Cells(ctPrintR, 5).Text = Format(tTotalPayment, "$###,###,##0.00")
        TableBody.Rows(ctPrintR).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        ' These styles are set after all rows exist and apply to the whole table, giving 9pt text
        ' with 1mm padding wherever a row did not set its own font.
        TableBody.CellStyle.FontSize = 9
        TableBody.CellStyle.Padding.All = "1mm"
        TableBody.Style.Borders.All = New LineDef("1pt", Color.Black)
        TableBody.Style.GridLines.All = New LineDef("1pt", Color.Black)
        TableBody.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        TableBody.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' The finished table becomes the only body content of Pdoc. The caller's Pdoc.Clear
        ' removes it after viewing.
        Pdoc.Body.Children.Add(TableBody)
        tPayDetTable.Close()
        tPayDetTable.Dispose()
        tDsT2.Dispose()
        GC.Collect()
    End Sub
#End Region

End Class
