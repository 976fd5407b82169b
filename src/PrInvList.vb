' Builds a landscape report of closed invoices into the shared Pdoc document and hands it to
' PreviewNew for previewing or printing. Invoices are filtered by an invoice date range, an
' optional customer code and unit number, and an optional bad-debt checkbox, then grouped by
' customer with per-customer totals and grand totals. The Preview and Print buttons run the same
' sequence: ValidateRepDataInput, BtnSet(False), PrintInvList to fill Pdoc, Pdoc.Generate, then
' Pdoc.Clear so the next run starts from an empty document. Customer lookup (F5 or double-click)
' and the Validating handler keep TxtCust_Code and TxtUnitNo in step. Option Compare Text makes =
' and <> on strings in this file case-insensitive, which the customer break test in PrintInvList
' relies on.
Option Compare Text

Imports C1.Win.C1Input
Imports VistaDB.Provider
Imports C1.Win.C1Report
Imports C1.C1Preview

Public Class PrInvList

    ''' <summary>
    ''' Resets the shared iStrData before opening the lookup dialog; the code box is overwritten
    ''' with iStrData only when the dialog returns OK, so cancelling keeps whatever was typed.
    ''' </summary>
    Private Sub LookCustomer()
        iStrData = " "
        Dim frmLookCust As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        Dim iReturn As DialogResult = frmLookCust.ShowDialog()
        If iReturn = DialogResult.OK Then
            TxtCust_Code.Text = iStrData.ToString
        End If
        frmLookCust.Dispose()
    End Sub

    Private Sub PrInvList_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc is reused across every preview and print while the form is open and is disposed
        ' only here.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrInvList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Turns Enter into a Tab so focus moves to the next control; SuppressKeyPress keeps the
        ' Enter key itself from reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrInvList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Invoice List (Closed)")
        ToolTip.SetToolTip(BtnPrint, "Print Closed Invoice List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Closed Invoice List")
        ToolTip.SetToolTip(C1DFromDate, "Print From Invoice Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Invoice Date")
        ToolTip.SetToolTip(ChkBadDebt, "Include Invoices Marked as Bad Debt")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")
        ToolTip.SetToolTip(TxtUnitNo, "Enter Customer Unit Number to print for.")
        TxtCust_Code.Clear()
        TxtUnitNo.Clear()
        TxtCust_Code.CharacterCasing = CharacterCasing.Upper
        TxtUnitNo.CharacterCasing = CharacterCasing.Upper
        ' The default range runs from 30 days before today up to today, so both ends are included.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks the To date, then the From date, then the range, and reports only the first failure.
    ''' Equal From and To dates pass, because only a positive Compare result on the date parts is
    ''' rejected.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim isOkay As Boolean = True
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            isOkay = False
        End If
        If isOkay Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
                isOkay = False
            End If
        End If
        If isOkay Then
            Dim xFromDate As Date = C1DFromDate.Value
            Dim xToDate As Date = C1DToDate.Value
            If DateTime.Compare(xFromDate.Date, xToDate.Date) > 0 Then
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                isOkay = False
            End If
        End If
        Return isOkay
    End Function

    Private Sub BtnSet(ByVal lSet As Boolean)
        Me.BtnPreview.Enabled = lSet
        Me.BtnExit.Enabled = lSet
        Me.BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' The order matters: PrintInvList adds a new table to Pdoc's body, Generate lays it out, and
    ''' the modal preview uses it. Pdoc.Clear then empties the document so the next run does not
    ''' stack a second table onto the old one.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() Then
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            BtnSet(False)
            PrintInvList()
            Pdoc.Generate()
            Dim PrntForm As New PreviewNew(Pdoc, "Print Invoice List (Closed)", False)
            PrntForm.ShowDialog(Me)
            PrntForm.Dispose()
            Pdoc.Clear()
            GC.Collect()
            BtnSet(True)
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as Preview, except PreviewNew gets True as its third argument and is shown
    ''' modeless with Show, then disposed as soon as Show returns.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() Then
            BtnSet(False)
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            PrintInvList()
            Pdoc.Generate()
            Dim PrntForm As New PreviewNew(Pdoc, "Print Invoice List (Closed)", True)
            PrntForm.Show(Me)
            PrntForm.Dispose()
            Pdoc.Clear()
            GC.Collect()
            Me.Focus()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            BtnSet(True)
        End If
    End Sub

    Private Sub TxtCust_Code_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    ''' <summary>
    ''' Uppercases and trims the code, then pads it to 20 characters with FillInSpace before the
    ''' COMPANY lookup, so "ab" is looked up as "AB" followed by 18 spaces. A known code shows the
    ''' name and enables a cleared unit box. An unknown code clears the box and sets Cancel to keep
    ''' focus here. A blank code disables and clears the unit box, so a unit filter can only be
    ''' entered with a customer.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim tmp As String = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()
        If tmp.ToString.Trim.Length > 0 Then
            tmp = FillInSpace(tmp.ToString, 20)
            Dim sTmpName As String = ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", tmp.ToString, "COMPANY", "").ToString.Trim
            If sTmpName.ToString.Trim.Length > 0 Then
                LblCustName.Text = sTmpName.ToString.Trim
                TxtUnitNo.Enabled = True
                TxtUnitNo.Clear()
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                TxtUnitNo.Enabled = False
                TxtUnitNo.Clear()
                e.Cancel = True
            End If
        Else
            TxtUnitNo.Enabled = False
            TxtUnitNo.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Builds two RenderTables: H, which becomes the page header, and T, the body table. T holds
    ''' one row per invoice plus customer heading, total and spacer rows. iCnt is the running row
    ''' index into T; each block writes at iCnt and advances it, so T grows row by row.
    ''' </summary>
    Private Sub PrintInvList()
        Dim iCnt As Integer
        Dim xToDate, xFromDate As Date
        ' Index 0 of both arrays is unused. Slots 1 to 10 feed columns 2 to 11: parts, labour,
        ' service calls, subtotal, GST, PST, other tax, supplies, total and outstanding. dTot
        ' holds one customer's totals and dHTot the grand totals.
        Dim dTot(10), dHTot(10) As Double
        Dim sCust As String
        Dim sCustMst As String
        Dim sCustID, sUnit As String
        sCustID = TxtCust_Code.Text.ToString.Trim
        ' Pads only codes of 1 to 19 characters to the 20-character key width; blank or longer
        ' values are used as they are. The unit number below is padded the same way to 15
        ' characters.
        If sCustID.ToString.Length > 0 And sCustID.ToString.Length < 20 Then
            sCustID = FillInSpace(sCustID.ToString, 20)
        End If
        sUnit = TxtUnitNo.Text.ToString.Trim
        If sUnit.ToString.Length > 0 And sUnit.ToString.Length < 15 Then
            sUnit = FillInSpace(sUnit.ToString, 15)
        End If
        Dim H As New RenderTable(Pdoc)
        Dim T As New RenderTable(Pdoc)
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        ' Assigning H as the page header repeats the client name, date, title, page count and date
        ' range on every page.
        Pdoc.PageLayout.PageHeader = H
        H.Cols(0).SizingMode = TableSizingModeEnum.Auto
        H.Cols(1).SizingMode = TableSizingModeEnum.Auto
        H.Cols(2).SizingMode = TableSizingModeEnum.Auto
        H.Style.Spacing.Bottom = "2mm"
        H.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        H.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        H.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        H.Cells(0, 0).SpanCols = 3
        H.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        H.Cells(0, 0).Text = iClientName.ToString.Trim
        H.Cells(0, 0).Style.FontSize = 12
        H.Cells(0, 0).Style.FontBold = True
        H.Cells(0, 0).Style.FontUnderline = True
        H.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        H.Cells(1, 0).Style.FontSize = 10
        H.Cells(1, 0).Style.FontBold = True
        H.Cells(1, 1).Text = "INVOICE LIST (CLOSED) BY INVOICE DATE"
        H.Cells(1, 1).Style.FontSize = 10
        H.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that the C1 preview engine replaces with real numbers
        ' when the document is generated.
        H.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        H.Cells(1, 2).Style.FontSize = 10
        H.Cells(1, 2).Style.FontBold = True
        H.Cells(2, 0).SpanCols = 3
        H.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        H.Cells(2, 0).Text = "From Invoice Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        H.Cells(2, 0).Style.FontSize = 10
        H.Cells(2, 0).Style.FontBold = True
        ' Marks row 0 of T as a table header, so the column titles repeat at the top of every page
        ' the table spans.
        T.RowGroups(0, 1).PageHeader = True
        T.Cells(0, 0).Text = "INV. DATE"
        T.Cells(0, 1).Text = "INVOICE"
        T.Cells(0, 2).Text = "PARTS"
        ' The column title follows RetIsItUS: LABOR when it returns true, LABOUR otherwise. The
        ' GST title comes from GetTaxText for the To date, and the PST title from iPstText.
        T.Cells(0, 3).Text = IIf(RetIsItUS(), "LABOR", "LABOUR")
        T.Cells(0, 4).Text = "SERVICE CALLS"
        T.Cells(0, 5).Text = "SUB-TOTAL"
        T.Cells(0, 6).Text = GetTaxText("GST", C1DToDate.Text).ToString.Trim
        T.Cells(0, 7).Text = iPstText.ToString.Trim
        T.Cells(0, 8).Text = "OTHER TAX (TOTAL)"
        T.Cells(0, 9).Text = "SUPPLIES"
        T.Cells(0, 10).Text = "TOTAL"
        T.Cells(0, 11).Text = "BALANCE"
        T.Cols(0).Width = 0.8
        T.Cols(1).Width = 0.6
        T.Cols(2).Width = 0.8
        T.Cols(3).Width = 0.8
        T.Cols(4).Width = 0.8
        T.Cols(5).Width = 0.8
        T.Cols(6).Width = 0.8
        T.Cols(7).Width = 0.8
        T.Cols(8).Width = 1
        T.Cols(9).Width = 0.8
        T.Cols(10).Width = 1
        T.Cols(11).Width = 0.9
        T.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        T.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        T.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        T.Rows(0).Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        T.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        T.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        T.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        T.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        T.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        T.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right
        T.Cols(8).Style.TextAlignHorz = AlignHorzEnum.Right
        T.Cols(9).Style.TextAlignHorz = AlignHorzEnum.Right
        T.Cols(10).Style.TextAlignHorz = AlignHorzEnum.Right
        T.Cols(11).Style.TextAlignHorz = AlignHorzEnum.Right
        ' Row 0 holds the column titles, so data starts at row 1.
        iCnt = 1
        Dim lFirst As Boolean = True
        Dim lUpd As Boolean = False
        Dim iInvCnt As Integer = 0
        For iX As Long = 1 To 10
            dHTot(iX) = 0
        Next iX
        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..."
        LblMsg.Refresh()
        xToDate = C1DToDate.Value
        xFromDate = C1DFromDate.Value
        Dim xTax As Double
        Dim tmpDs As New DataSet
        Dim tmpCommand As String
        Dim tmpAdaptor As VistaDBDataAdapter
        Dim iTmp As Integer
        Dim sInvFields As String = "CUST_ID, INVOICE, INVDATE, UNITNO, INVSTAT, PARTS, LABOUR, SUBTOT, SUPPLIES, LEVY, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, TOTAL, OUTSTAND, VOID, BADDEBT, SERVICECALL"
        ' Both date bounds are inclusive, as formatted by the two Ret…FormatTime helpers. The
        ' customer and unit filters are appended only when non-blank and are quoted through
        ' PrepareStr. ORDER BY CUST_ID keeps each customer's rows together, which the
        ' control-break loop below depends on.
        tmpCommand = "SELECT " & sInvFields.ToString & " FROM INVOICE " & _
                                 "WHERE (INVDATE >= " & "'" & RetDBFromDateFormatTime(xFromDate.Date) & "'" & " AND INVDATE <= " & "'" & RetDBDateFormatTime(xToDate.Date) & "'" & ")"
        If sCustID.ToString.Trim.Length > 0 Then
            tmpCommand = tmpCommand.ToString & " AND CUST_ID = " & PrepareStr(sCustID.ToString)
        End If
        If sUnit.ToString.Trim.Length > 0 Then
            tmpCommand = tmpCommand.ToString & " AND UNITNO = " & PrepareStr(sUnit.ToString)
        End If
        ' Only CLOSED, non-void invoices are listed; bad-debt invoices are excluded unless
        ' ChkBadDebt is checked.
        tmpCommand = tmpCommand.ToString & " AND INVSTAT = 'CLOSED' AND VOID = False"
        If Not ChkBadDebt.Checked Then
            tmpCommand = tmpCommand.ToString & " AND BADDEBT = False"
        End If
        tmpCommand = tmpCommand.ToString & " ORDER BY CUST_ID, INVOICE"
        ' On a query error the message is shown and an empty INVOICE table is added, so the loop
        ' runs zero times and the report still prints with all-zero grand totals.
        Try
            tmpAdaptor = New VistaDBDataAdapter With {.SelectCommand = New VistaDBCommand(tmpCommand.ToString, TConn)}
            tmpAdaptor.Fill(tmpDs, "INVOICE")
            tmpAdaptor.Dispose()
        Catch oErr As Exception
            MsgBox(oErr.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            If Not tmpDs.Tables.Contains("INVOICE") Then tmpDs.Tables.Add("INVOICE")
        End Try
        sCust = ""
        For iTmp = 0 To tmpDs.Tables("INVOICE").Rows.Count - 1
            ' Control break: a new customer group starts when the trimmed CUST_ID differs from
            ' sCust. sCust starts as "", so the first non-blank ID always opens a group.
            If sCust.ToString.Trim.ToUpper <> tmpDs.Tables("INVOICE").Rows(iTmp).Item("CUST_ID").ToString.Trim Then
                ' lFirst skips the totals block before the first customer, since no totals exist
                ' yet.
                If Not lFirst Then
                    'Write Totals per Customer
                    T.Cells(iCnt, 0).SpanCols = 12
                    iCnt = iCnt + 1
                    T.Cells(iCnt, 0).SpanCols = 2
                    T.Rows(iCnt).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
                    T.Cells(iCnt, 0).Text = " CUSTOMER TOTALS:"
                    T.Cells(iCnt, 2).Text = Format(dTot(1), "$###,###,##0.00")
                    T.Cells(iCnt, 3).Text = Format(dTot(2), "$###,###,##0.00")
                    T.Cells(iCnt, 4).Text = Format(dTot(3), "$###,###,##0.00")
                    T.Cells(iCnt, 5).Text = Format(dTot(4), "$###,###,##0.00")
                    T.Cells(iCnt, 6).Text = Format(dTot(5), "$###,###,##0.00")
                    T.Cells(iCnt, 7).Text = Format(dTot(6), "$###,###,##0.00")
                    T.Cells(iCnt, 8).Text = Format(dTot(7), "$###,###,##0.00")
                    T.Cells(iCnt, 9).Text = Format(dTot(8), "$###,###,##0.00")
                    T.Cells(iCnt, 10).Text = Format(dTot(9), "$###,###,##0.00")
                    T.Cells(iCnt, 11).Text = Format(dTot(10), "$###,###,##0.00")
                    iCnt = iCnt + 1
                    T.Rows(iCnt).Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
                    iCnt = iCnt + 1
                End If
                sCust = tmpDs.Tables("INVOICE").Rows(iTmp).Item("CUST_ID").ToString.Trim
                LblMsg.Text = "Processing Customer: " & sCust.ToString.Trim
                LblMsg.Refresh()
                ' The heading row is shaded, spans all 12 columns and shows the company name, the
                ' trimmed ID and, when filtered, the unit number.
                T.Cells(iCnt, 0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                T.Rows(iCnt).Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
                T.Cells(iCnt, 0).SpanCols = 12
                ' Pads the ID back to 20 characters so the CUSTOMER lookup uses the same key form
                ' as TxtCust_Code_Validating.
                sCust = FillInSpace(sCust.ToString, 20)
                sCustMst = ReturnNameOrDecription("CUSTOMER", "CUST_ID", sCust.ToString, "COMPANY", "").ToString.Trim & "  " & sCust.ToString.Trim
                If sUnit.ToString.Length > 0 Then
                    sCustMst = sCustMst.ToString & "   UNIT #: " & sUnit.ToString.Trim
                End If
                T.Cells(iCnt, 0).Text = sCustMst.ToString
                iCnt = iCnt + 1
                ' Adds the previous customer's totals into the grand totals at each break,
                ' rounding to cents after each addition. At the first break dTot is still all
                ' zero, so nothing is added. The last customer is added after the loop.
                For X As Long = 1 To 10
                    dHTot(X) += dTot(X)
                    dHTot(X) = Math.Round(dHTot(X), 2)
                Next X
                ' Clears the per-customer totals only after they have been added into dHTot.
                For X As Long = 1 To 10
                    dTot(X) = 0
                Next X
            End If
            lFirst = False
            'Print Detail Of Customer
            If Not IsDBNull(tmpDs.Tables("INVOICE").Rows(iTmp).Item("INVDATE")) Then
                T.Cells(iCnt, 0).Text = Format(tmpDs.Tables("INVOICE").Rows(iTmp).Item("INVDATE"), "MMM dd, yyyy")
            End If
            T.Cells(iCnt, 1).Text = CStr(tmpDs.Tables("INVOICE").Rows(iTmp).Item("INVOICE"))
            T.Cells(iCnt, 2).Text = Format(tmpDs.Tables("INVOICE").Rows(iTmp).Item("PARTS"), "$###,###,##0.00")
            T.Cells(iCnt, 3).Text = Format(tmpDs.Tables("INVOICE").Rows(iTmp).Item("LABOUR"), "$###,###,##0.00")
            T.Cells(iCnt, 4).Text = Format(tmpDs.Tables("INVOICE").Rows(iTmp).Item("SERVICECALL"), "$###,###,##0.00")
            T.Cells(iCnt, 5).Text = Format(tmpDs.Tables("INVOICE").Rows(iTmp).Item("SUBTOT"), "$###,###,##0.00")
            T.Cells(iCnt, 6).Text = Format(tmpDs.Tables("INVOICE").Rows(iTmp).Item("GST"), "$###,###,##0.00")
            T.Cells(iCnt, 7).Text = Format(tmpDs.Tables("INVOICE").Rows(iTmp).Item("PST"), "$###,###,##0.00")
            ' The OTHER TAX column is OTHERTAX1 to 4 plus LEVY, so taxes of 1.50, 0, 0, 0 with a
            ' levy of 2.00 show $3.50. The sum uses late-bound addition on the row's Object
            ' values.
            xTax = tmpDs.Tables("INVOICE").Rows(iTmp).Item("OTHERTAX1") + tmpDs.Tables("INVOICE").Rows(iTmp).Item("OTHERTAX2") + tmpDs.Tables("INVOICE").Rows(iTmp).Item("OTHERTAX3") + tmpDs.Tables("INVOICE").Rows(iTmp).Item("OTHERTAX4")
            xTax += tmpDs.Tables("INVOICE").Rows(iTmp).Item("LEVY")
            T.Cells(iCnt, 8).Text = Format(xTax, "$###,###,##0.00")
            T.Cells(iCnt, 9).Text = Format(tmpDs.Tables("INVOICE").Rows(iTmp).Item("SUPPLIES"), "$###,###,##0.00")
            T.Cells(iCnt, 10).Text = Format(tmpDs.Tables("INVOICE").Rows(iTmp).Item("TOTAL"), "$###,###,##0.00")
            T.Cells(iCnt, 11).Text = Format(tmpDs.Tables("INVOICE").Rows(iTmp).Item("OUTSTAND"), "$###,###,##0.00")
            T.Rows(iCnt).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Regular)
            dTot(1) += tmpDs.Tables("INVOICE").Rows(iTmp).Item("PARTS")
            dTot(2) += tmpDs.Tables("INVOICE").Rows(iTmp).Item("LABOUR")
            dTot(3) += tmpDs.Tables("INVOICE").Rows(iTmp).Item("SERVICECALL")
            dTot(4) += tmpDs.Tables("INVOICE").Rows(iTmp).Item("SUBTOT")
            dTot(5) += tmpDs.Tables("INVOICE").Rows(iTmp).Item("GST")
            dTot(6) += tmpDs.Tables("INVOICE").Rows(iTmp).Item("PST")
            ' Slot 7 accumulates the combined xTax rather than any single column, matching column
            ' 8.
            dTot(7) += xTax
            dTot(8) += tmpDs.Tables("INVOICE").Rows(iTmp).Item("SUPPLIES")
            dTot(9) += tmpDs.Tables("INVOICE").Rows(iTmp).Item("TOTAL")
            dTot(10) += tmpDs.Tables("INVOICE").Rows(iTmp).Item("OUTSTAND")
            ' Rounds every running total to cents after each invoice, so the printed totals match
            ' the sums of the rounded detail values.
            For V As Long = 1 To 10
                dTot(V) = Math.Round(dTot(V), 2)
            Next V
            iInvCnt = iInvCnt + 1
            iCnt = iCnt + 1
            lUpd = True
        Next iTmp
        ' lUpd is set only after at least one invoice row, so an empty result skips this block. It
        ' writes the last customer's totals in the same layout as the break block, but without the
        ' shaded spacer row, and then folds them into dHTot.
        If lUpd Then         'Print Last Total For Last Customer...
            T.Cells(iCnt, 0).SpanCols = 12
            iCnt = iCnt + 1
            T.Cells(iCnt, 0).SpanCols = 2
            T.Rows(iCnt).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
            T.Cells(iCnt, 0).Text = " CUSTOMER TOTALS:"
            T.Cells(iCnt, 2).Text = Format(dTot(1), "$###,###,##0.00")
            T.Cells(iCnt, 3).Text = Format(dTot(2), "$###,###,##0.00")
            T.Cells(iCnt, 4).Text = Format(dTot(3), "$###,###,##0.00")
            T.Cells(iCnt, 5).Text = Format(dTot(4), "$###,###,##0.00")
            T.Cells(iCnt, 6).Text = Format(dTot(5), "$###,###,##0.00")
            T.Cells(iCnt, 7).Text = Format(dTot(6), "$###,###,##0.00")
            T.Cells(iCnt, 8).Text = Format(dTot(7), "$###,###,##0.00")
            T.Cells(iCnt, 9).Text = Format(dTot(8), "$###,###,##0.00")
            T.Cells(iCnt, 10).Text = Format(dTot(9), "$###,###,##0.00")
            T.Cells(iCnt, 11).Text = Format(dTot(10), "$###,###,##0.00")
            iCnt = iCnt + 1
            For X As Long = 1 To 10
                dHTot(X) += dTot(X)
                dHTot(X) = Math.Round(dHTot(X), 2)
            Next X
        End If
        ' The blank separator and the grand totals row are always written, showing zeros when no
        ' invoices matched.
        T.Cells(iCnt, 0).SpanCols = 12
        T.Cells(iCnt, 0).Text = "  "
        iCnt = iCnt + 1
        T.Rows(iCnt).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        T.Cells(iCnt, 0).SpanCols = 2
        T.Cells(iCnt, 0).Text = " GRAND TOTALS:"
        T.Cells(iCnt, 2).Text = Format(dHTot(1), "$###,###,##0.00")
        T.Cells(iCnt, 3).Text = Format(dHTot(2), "$###,###,##0.00")
        T.Cells(iCnt, 4).Text = Format(dHTot(3), "$###,###,##0.00")
        T.Cells(iCnt, 5).Text = Format(dHTot(4), "$###,###,##0.00")
        T.Cells(iCnt, 6).Text = Format(dHTot(5), "$###,###,##0.00")
        T.Cells(iCnt, 7).Text = Format(dHTot(6), "$###,###,##0.00")
        T.Cells(iCnt, 8).Text = Format(dHTot(7), "$###,###,##0.00")
        T.Cells(iCnt, 9).Text = Format(dHTot(8), "$###,###,##0.00")
        T.Cells(iCnt, 10).Text = Format(dHTot(9), "$###,###,##0.00")
        T.Cells(iCnt, 11).Text = Format(dHTot(10), "$###,###,##0.00")
        iCnt = iCnt + 1
        T.Cells(iCnt, 0).Text = "  "
        T.Cells(iCnt, 2).Text = "  "
        iCnt = iCnt + 1
        T.Rows(iCnt).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        T.Cells(iCnt, 0).SpanCols = 12
        ' TOTAL PAID is derived as total minus outstanding: with dHTot(9) at 1,000.00 and
        ' dHTot(10) at 250.00 it shows $750.00. The invoice count is iInvCnt, which counts detail
        ' rows only.
        T.Cells(iCnt, 0).Text = "TOTAL INVOICED: " & Format(dHTot(9), "$###,###,##0.00") & "     TOTAL PAID: " & Format((dHTot(9) - dHTot(10)), "$###,###,##0.00") & "         BALANCE: " & Format(dHTot(10), "$###,###,##0.00") & "   TOTAL #  OF INVOICES: " & iInvCnt
        ' These table-wide font, padding, border and grid settings are set after all rows are
        ' filled.
        T.CellStyle.FontSize = 9
        T.CellStyle.Padding.All = "1mm"
        T.Style.Borders.All = New LineDef("1pt", System.Drawing.Color.Black)
        T.Style.GridLines.All = New LineDef("1pt", System.Drawing.Color.Black)
        T.Style.GridLines.Horz = New LineDef("1pt", System.Drawing.Color.Black)
        T.Style.GridLines.Vert = New LineDef("1pt", System.Drawing.Color.Black)
        ' T only enters the document here; the caller's Pdoc.Generate lays it out.
        Pdoc.Body.Children.Add(T)
        ' The cells already hold formatted text, so the dataset is no longer needed once T is
        ' built.
        tmpDs.Dispose()
        LblMsg.Visible = False
        GC.Collect()
    End Sub

End Class
