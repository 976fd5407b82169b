' Builds an A/R receipts summary from the CASH table for a receipt date range and an optional
' customer code, then shows it through PreviewNew. Preview and Print take the same path:
' ValidateRepDataInput, BtnSet(False), PrintRecSum filling the shared Pdoc, Pdoc.Generate,
' PreviewNew, Pdoc.Clear, BtnSet(True). The customer box is filled by LookCust through
' SysVar.iStrData and checked against the CUSTOMER table on Validating. Option Compare Text makes
' every string "=" in this file case-insensitive, including the payment-type match in PrintRecSum.
Option Compare Text
Imports C1.C1Preview
Imports VistaDB
Imports VistaDB.Provider
Public Class PrRecSum
    Sub LookCustomer()
        ' SysVar.iStrData is reset before the dialog opens because LookCust hands back its pick
        ' there; on OK the box takes that value, and on any other result the box keeps its text.
        SysVar.iStrData = " "
        Dim Chose As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        If (Chose.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        Chose.Dispose()
    End Sub
    Private Sub PrRecSum_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Pdoc is disposed when the form closes, so no report can be built on this form
        ' afterwards.
        Pdoc.Dispose()
        GC.Collect()
    End Sub
    Private Sub PrRecSum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Sending Tab makes Enter move focus to the next control, and SuppressKeyPress keeps the
        ' Enter out of the focused control; a form-level KeyDown sees child-control keys only when
        ' KeyPreview is on.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub PrRecSum_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print A/R Receipts Summary")
        ToolTip.SetToolTip(BtnPrint, "Print A/R Receipts Summary directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview A/R Receipts Summary")
        ToolTip.SetToolTip(C1DFromDate, "Print From A/R Receipt Date")
        ToolTip.SetToolTip(C1DToDate, "Print To A/R Receipt Date")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")

        TxtCust_Code.Clear()
        ' The default range is the 30 days up to today, and .Date sets both ends to midnight.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now().Date)
        C1DToDate.Value = Now().Date
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' The checks run in order (To date, From date, then range), and each runs only if the ones
    ''' before it passed, so at most one message shows. The range check compares date parts only, so
    ''' equal From and To dates pass.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim rtnValidateRepDataInput As Boolean = True
        'To Date
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Receipt Date!", MsgBoxStyle.OkOnly, "TO Receipt Date Validation")
            rtnValidateRepDataInput = False
        End If
        'From Date
        If rtnValidateRepDataInput = True Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Receipt Date!", MsgBoxStyle.OkOnly, "From Receipt Date Validation")
                rtnValidateRepDataInput = False
            End If
        End If
        'Date Range
        If rtnValidateRepDataInput = True Then
            Dim iFromDate As DateTime
            Dim iToDate As DateTime
            iFromDate = C1DFromDate.Value
            iToDate = C1DToDate.Value
            If DateTime.Compare(iFromDate.Date, iToDate.Date) > 0 Then
                MsgBox("Error in Receipt Date Range!", MsgBoxStyle.OkOnly, "Receipt Date Range Validation")
                rtnValidateRepDataInput = False
            End If
        End If
        Return rtnValidateRepDataInput
    End Function
    ''' <summary>
    ''' Locks the buttons and inputs while a report is built, so a second click cannot start another
    ''' build on the same Pdoc.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
        Exit Sub
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' When the form was opened with ShowDialog, setting DialogResult closes it.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() = False Then
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)
        ' PrintRecSum only fills Pdoc's header and body; Generate then lays out pages so the
        ' [PageNo]/[PageCount] tags resolve before the preview opens.
        PrintRecSum()
        Pdoc.Generate()
        Dim PrintPreview As New PreviewNew(Pdoc, "Print A/R Receipts Summary List", False)
        PrintPreview.ShowDialog(Me)
        PrintPreview.Dispose()
        ' Clearing after the preview empties Pdoc, so the next run starts with no table; otherwise
        ' the body would hold a second report table after the first.
        Pdoc.Clear()
        GC.Collect()
        BtnSet(True)
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() = False Then
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)
        PrintRecSum()
        Pdoc.Generate()
        ' The only differences from Preview are the True third argument and Show instead of
        ' ShowDialog.
        Dim PrintPreview As New PreviewNew(Pdoc, "Print A/R Receipts Summary List", True)

        PrintPreview.Show(Me)
        PrintPreview.Dispose()
        Pdoc.Clear()
        GC.Collect()

        Me.Focus()
        Cursor.Current = Cursors.Default
        BtnSet(True)
    End Sub
    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub
    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub
    ''' <summary>
    ''' An empty code is accepted and just clears the name label. A non-empty code is upper-cased,
    ''' passed through SysFunc.FillInSpace with 20, and looked up in CUSTOMER by CUST_ID for
    ''' COMPANY. A blank result clears the box and cancels validation, which holds focus in it.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim iStr1 As String
        Dim iStr2 As String
        iStr1 = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()
        If iStr1.ToString.Trim.Length > 0 Then
            iStr1 = SysFunc.FillInSpace(iStr1.ToString, 20)
            iStr2 = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", iStr1.ToString, "COMPANY", "").ToString.Trim
            If iStr2.ToString.Trim.Length > 0 Then
                LblCustName.Text = iStr2.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Customer Code Validation")
                TxtCust_Code.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the payment types, then the CASH rows in the date range (and for one customer if a
    ''' code is given), sorted by customer and date. It writes one table row per receipt, an
    ''' optional notes row, and an optional fee row. It adds each receipt plus its fee to a grand
    ''' total and to its payment-type bucket, and ends with both totals and a per-type breakdown.
    ''' </summary>
    Private Sub PrintRecSum()
        Dim iStrCustCode As String
        Dim iStrCustName As String
        Dim i As Integer
        Dim iR As Integer
        Dim iPType As Integer
        Dim iPTypes() As String
        Dim iPTAmount() As Double
        Dim iNCR As Double
        Dim iGrNCR As Double
        Dim lTDBOk As Boolean
        iStrCustCode = TxtCust_Code.Text.ToString.Trim
        ' A code of 1 to 19 characters goes through FillInSpace with 20, the same as in the
        ' Validating check; a 20-character code passes unchanged, and an empty one means every
        ' customer.
        If iStrCustCode.ToString.Length > 0 AndAlso iStrCustCode.ToString.Length < 20 Then
            iStrCustCode = SysFunc.FillInSpace(iStrCustCode.ToString, 20)
        End If
        Dim ds1 As New DataSet
        'Get Number of Rows
        lTDBOk = True
        ' Repeats the PAYTYPE query after each error message and leaves the loop only once Fill
        ' succeeds; Cancel on the message ends the report.
        While lTDBOk = True
            Try
                Dim MyCmd1 = New VistaDBDataAdapter
                MyCmd1.SelectCommand = New VistaDBCommand("SELECT * FROM PAYTYPE ORDER BY PAYTYPE", SysVar.TConn)
                MyCmd1.Fill(ds1, "PAYTYPE")
                lTDBOk = False
                MyCmd1.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    ds1.Dispose()
                    Exit Sub
                End If
            End Try
        End While
        ' Slot 0 of both arrays stays unused and slots 1..count hold the types. For example, 3
        ' types give arrays 0..3 with slots 1..3 filled. With no types, count becomes 1, so slot 1
        ' holds "" and amount 0, and the breakdown prints one blank-named row.
        iPType = 0
        For i = 0 To ds1.Tables("PAYTYPE").Rows.Count - 1
            iPType = iPType + 1
        Next i
        If iPType = 0 Then
            iPType = 1
        End If
        ReDim iPTypes(0 To iPType)
        ReDim iPTAmount(0 To iPType)
        iPTypes(1) = ""
        iR = 1
        For i = 0 To ds1.Tables("PAYTYPE").Rows.Count - 1
            iPTypes(iR) = ds1.Tables("PAYTYPE").Rows(i).Item("PAYTYPE").ToString
            iPTAmount(iR) = 0
            iR = iR + 1
        Next i
        ds1.Dispose()
        ' rngT becomes the page header repeated on every page, and rngP holds the body rows.
        Dim rngT As New RenderTable(Pdoc)
        Dim rngP As New RenderTable(Pdoc)
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.PageLayout.PageHeader = rngT
        rngT.Cols(0).SizingMode = CType(2, TableSizingModeEnum)
        rngT.Cols(1).SizingMode = CType(2, TableSizingModeEnum)
        rngT.Cols(2).SizingMode = CType(2, TableSizingModeEnum)
        rngT.Style.Spacing.Bottom = "2mm"
        rngT.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        rngT.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rngT.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        rngT.Cells(0, 0).SpanCols = 3
        rngT.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rngT.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rngT.Cells(0, 0).Style.FontSize = 12
        rngT.Cells(0, 0).Style.FontBold = True
        rngT.Cells(0, 0).Style.FontUnderline = True
        rngT.Cells(1, 0).Text = "Date: " & Format(Now().Date, "MMM dd, yyyy")
        rngT.Cells(1, 0).Style.FontSize = 10
        rngT.Cells(1, 0).Style.FontBold = True
        rngT.Cells(1, 1).Text = "A/R Receipts Summary"
        rngT.Cells(1, 1).Style.FontSize = 10
        rngT.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are C1 preview tags that are filled in when the document is
        ' generated.
        rngT.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rngT.Cells(1, 2).Style.FontSize = 10
        rngT.Cells(1, 2).Style.FontBold = True
        rngT.Cells(2, 0).SpanCols = 3
        rngT.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rngT.Cells(2, 0).Text = "From Receipt Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        rngT.Cells(2, 0).Style.FontSize = 10
        rngT.Cells(2, 0).Style.FontBold = True

        ' Marks row 0 (the column titles) to repeat at the top of each page of the body table.
        rngP.RowGroups(0, 1).PageHeader = True
        rngP.Cells(0, 0).Text = "Customer Code"
        rngP.Cells(0, 1).Text = "Customer Name"
        rngP.Cells(0, 2).Text = "Rec. Date"
        rngP.Cells(0, 3).Text = "Payment Type"
        rngP.Cells(0, 4).Text = "Cheq. Date"
        rngP.Cells(0, 5).Text = "Cheque #"
        rngP.Cells(0, 6).Text = "Amount"
        rngP.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        rngP.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        rngP.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rngP.Rows(0).Style.BackColor = Color.FromArgb(&HE1, &HE1, &HE1)
        rngP.Cols(0).Width = 1.5
        rngP.Cols(1).Width = 3.1
        rngP.Cols(2).Width = 0.9
        rngP.Cols(3).Width = 1.6
        rngP.Cols(4).Width = 0.9
        rngP.Cols(5).Width = 1.5
        rngP.Cols(6).Width = 1.1
        rngP.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        ' iR is the next free body row; row 0 holds the column titles.
        iR = 1
        Dim TFEE As DDA.IVistaDBTable
        ' The FEES table is opened once and searched for each receipt, then closed after the loop.
        TFEE = DBFOpen.OpenOneFile("FEES")
        Dim iGFEE As Double
        iGFEE = 0
        iGrNCR = 0
        LblMsg.Visible = True
        LblMsg.Text = "Processing A/R Receipts List..."
        LblMsg.Refresh()

        Dim iToDate As DateTime
        Dim iFromDate As DateTime
        iToDate = C1DToDate.Value
        iFromDate = C1DFromDate.Value
        Dim ds As New DataSet
        Dim iResult As String
        ' Both date bounds are inclusive and are inserted as text made by the two SysFunc
        ' formatters; only the customer filter goes in as a parameter.
        iResult = "SELECT * FROM CASH WHERE (TRANSDATE >= '" & SysFunc.RetDBFromDateFormatTime(iFromDate.Date) & "' AND TRANSDATE <= '" & _
            SysFunc.RetDBDateFormatTime(iToDate.Date) & "')"
        If iStrCustCode.ToString.Trim.Length > 0 Then
            iResult = iResult.ToString & " AND CUST_ID = @CUSTID"
        End If
        iResult = iResult.ToString & " ORDER BY CUST_ID, TRANSDATE"
        Try
            Dim MyCmd = New VistaDBDataAdapter
            MyCmd.SelectCommand = New VistaDBCommand(iResult.ToString, SysVar.TConn)
            If iStrCustCode.ToString.Trim.Length > 0 Then
                MyCmd.SelectCommand.Parameters.AddWithValue("@CUSTID", iStrCustCode.ToString)
            End If
            MyCmd.Fill(ds, "CASH")
            MyCmd.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "A/R Transactions Database Connection - SQL Error")
            ' If the query fails, an empty CASH table is added, so the loop runs zero times and
            ' the report still prints with zero totals.
            If Not ds.Tables.Contains("CASH") Then ds.Tables.Add("CASH")
        End Try
        For i = 0 To ds.Tables("CASH").Rows.Count - 1
            Dim iTNC As Long
            iTNC = ds.Tables("CASH").Rows(i).Item("TRANSNO")
            ' iStrCustCode is reused for each row; the filter value is no longer needed once the
            ' query has run. A row with a CUST_ID takes its name from CUSTOMER, and a row without
            ' one uses its own CUSTNAME.
            iStrCustCode = ds.Tables("CASH").Rows(i).Item("CUST_ID").ToString.Trim
            If iStrCustCode.ToString.Trim.Length > 0 Then
                iStrCustCode = SysFunc.FillInSpace(iStrCustCode.ToString, 20)
                iStrCustName = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", iStrCustCode.ToString, "COMPANY", "").ToString.Trim
            Else
                iStrCustName = ds.Tables("CASH").Rows(i).Item("CUSTNAME").ToString.Trim
            End If
            LblMsg.Text = "Processing A/R Receipts List for: " & iStrCustName.ToString
            LblMsg.Refresh()
            rngP.Cells(iR, 0).Text = ds.Tables("CASH").Rows(i).Item("CUST_ID").ToString.Trim
            rngP.Cells(iR, 1).Text = iStrCustName.ToString.Trim
            If Not IsDBNull(ds.Tables("CASH").Rows(i).Item("TRANSDATE")) Then
                rngP.Cells(iR, 2).Text = Format(ds.Tables("CASH").Rows(i).Item("TRANSDATE"), "MMM dd, yyyy")
            End If
            rngP.Cells(iR, 3).Text = ds.Tables("CASH").Rows(i).Item("PAYTYPE").ToString.Trim
            If Not IsDBNull(ds.Tables("CASH").Rows(i).Item("CHEQDATE")) Then
                rngP.Cells(iR, 4).Text = Format(ds.Tables("CASH").Rows(i).Item("CHEQDATE"), "MMM dd, yyyy")
            End If
            rngP.Cells(iR, 5).Text = ds.Tables("CASH").Rows(i).Item("CHEQNO").ToString.Trim
            rngP.Cells(iR, 6).Text = Format(ds.Tables("CASH").Rows(i).Item("AMOUNT"), "$###,###,##0.00")
            rngP.Rows(iR).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
            ' Notes get their own row under the receipt, starting at column 2 and spanning columns
            ' 2 through 6.
            If ds.Tables("CASH").Rows(i).Item("NOTES").ToString.Trim.Length > 0 Then
                iR = iR + 1
                rngP.Cells(iR, 2).SpanCols = 5
                rngP.Cells(iR, 2).Text = ds.Tables("CASH").Rows(i).Item("NOTES").ToString.Trim
                rngP.Rows(iR).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
            End If
            ' Rounding after each addition keeps the running total at 2 decimals.
            iGrNCR = iGrNCR + ds.Tables("CASH").Rows(i).Item("AMOUNT")
            iGrNCR = Math.Round(iGrNCR, 2)
            iR = iR + 1
            iNCR = 0
            ' The search key is TRANSTYPE 'AR' plus this receipt's TRANSNO, and one match adds one
            ' fee row. For example, a 100.00 receipt with a 2.50 fee adds 102.50 to the grand
            ' total and to its payment-type bucket.
            TFEE.ActiveIndex = "FEES_TRANSTYPE_TRANSNO"
            If TFEE.Find("TRANSTYPE: " & Chr(39) & "AR" & Chr(39) & ";" & "TRANSNO" & ":" & iTNC, "FEES_TRANSTYPE_TRANSNO", False, False) Then
                rngP.Cells(iR, 1).Text = "CREDIT CARD PROCESSING FEE"
                If Not TFEE.Get("TransDate").IsNull Then
                    rngP.Cells(iR, 2).Text = Format(TFEE.Get("TransDate").Value, "MMM dd, yyy")
                End If
                rngP.Cells(iR, 3).Text = DBFOpen.GetStrData(TFEE, "PayType").ToString.Trim
                rngP.Cells(iR, 6).Text = Format(DBFOpen.GetDoubleData(TFEE, "FeeTotal"), "$###,###,##0.00")
                rngP.Rows(iR).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                iNCR = iNCR + DBFOpen.GetDoubleData(TFEE, "FeeTotal")
                iR = iR + 1
            End If
            iGFEE = iGFEE + iNCR
            iGrNCR = iGrNCR + iNCR
            ' Matches the receipt's PAYTYPE to the list from slot 1 up; the match ignores case
            ' (Option Compare Text) and surrounding spaces. A receipt whose type is not in the
            ' list counts in the first total but in no bucket, so the breakdown total can be lower
            ' than the first total.
            For z = 1 To iPType
                If iPTypes(z).ToString.Trim = ds.Tables("CASH").Rows(i).Item("PAYTYPE").ToString.Trim Then
                    iPTAmount(z) = iPTAmount(z) + (ds.Tables("CASH").Rows(i).Item("AMOUNT") + iNCR)
                    iPTAmount(z) = Math.Round(iPTAmount(z), 2)
                    Exit For
                End If
            Next z
        Next i
        ' A blank row spanning all seven columns separates the detail rows from the first total.
        rngP.Cells(iR, 0).SpanCols = 7
        rngP.Cells(iR, 0).Text = "  "
        iR = iR + 1
        rngP.Cells(iR, 0).Text = " TOTAL RECEIPT:"
        rngP.Cells(iR, 6).Text = Format(iGrNCR, "$###,###,##0.00")
        rngP.Rows(iR).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        iR = iR + 1
        rngP.Rows(iR).Style.BackColor = Color.FromArgb(&HE1, &HE1, &HE1)
        rngP.Cells(iR, 0).Text = "  "
        iR = iR + 1
        rngP.Cells(iR, 0).SpanCols = 7
        rngP.Cells(iR, 0).Text = "PAYMENT BREAKDOWN"
        rngP.Rows(iR).Style.Font = New Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        rngP.Cells(iR, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        iR = iR + 1
        ' The second total is rebuilt from the rounded type buckets, not carried over from the
        ' detail total.
        iGrNCR = 0
        For i = 1 To iPType
            rngP.Cells(iR, 0).SpanCols = 5
            rngP.Cells(iR, 0).Text = iPTypes(i).ToString.Trim
            rngP.Cells(iR, 0).Style.TextAlignHorz = AlignHorzEnum.Right
            rngP.Cells(iR, 5).SpanCols = 3
            rngP.Cells(iR, 5).Text = "   " & Format(iPTAmount(i), "$###,###,##0.00")
            rngP.Rows(iR).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            iR = iR + 1
            iGrNCR = iGrNCR + iPTAmount(i)
            iGrNCR = Math.Round(iGrNCR, 2)
        Next i
        rngP.Cells(iR, 0).SpanCols = 7
        iR = iR + 1
        rngP.Cells(iR, 0).SpanCols = 5
        rngP.Cells(iR, 0).Style.TextAlignHorz = AlignHorzEnum.Right
        rngP.Cells(iR, 0).Text = " TOTAL RECEIPT:"
        rngP.Cells(iR, 5).SpanCols = 3
        rngP.Cells(iR, 5).Text = "   " & Format(iGrNCR, "$###,###,##0.00")
        rngP.Rows(iR).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

        ' The table-wide font, padding, borders and grid lines are set after every row exists, so
        ' they apply to the whole table.
        rngP.CellStyle.FontSize = 9
        rngP.CellStyle.Padding.All = "1mm"
        rngP.Style.Borders.All = New LineDef("1pt", Color.Black)
        rngP.Style.GridLines.All = New LineDef("1pt", Color.Black)
        rngP.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        rngP.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' Only this one table goes into the body; the header was attached through
        ' PageLayout.PageHeader.
        Pdoc.Body.Children.Add(rngP)
        LblMsg.Visible = False
        ds.Dispose()
        ' TFEE stays open for the whole loop and is closed and disposed here, after the last fee
        ' lookup.
        TFEE.Close()
        TFEE.Dispose()
        GC.Collect()
    End Sub
End Class
