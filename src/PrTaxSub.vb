' A Windows Forms screen that builds a sales tax summary for a transaction date range, optionally
' limited to one customer, and previews or prints it. The Preview and Print buttons validate the
' dates, disable the inputs, and call PrintSumm to fill the form-level Pdoc document. They then
' generate it, hand it to a PreviewNew window and clear Pdoc so the next run starts empty.
' PrintSumm reads INVOICE, FEES, OFFSET, bad-debt INVOICE rows and CASH over SysVar.TConn. It adds
' invoiced amounts into sAmt and write-off amounts into oAmt, slot by slot, then lays both out
' side by side. The customer box is checked when the user leaves it, and a lookup opens on F5 or
' double-click; the lookup returns its result through SysVar.iStrData.
Option Compare Text
Option Explicit On
Public Class PrTaxSub

#Region "Look Up Customer File"
    ''' <summary>
    ''' Opens the LookCust dialog seeded with whatever is typed in the box; on OK the chosen code is
    ''' read back from SysVar.iStrData, and on any other result the box is left unchanged.
    ''' </summary>
    Private Sub LookCustomer()
        ' Cleared first so a value left by an earlier lookup is not taken as this one's answer; if
        ' the dialog returns OK without setting it, the box receives this single space.
        SysVar.iStrData = " " ' Clear Look Up Field from SysVar
        Dim iLook As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        If iLook.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' explicitly.
        iLook.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' Pdoc is disposed here, so it is not available for another report once this form has closed.
    ''' </summary>
    Private Sub PrTaxSub_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose() : GC.Collect()
    End Sub

    ''' <summary>
    ''' Makes Enter act like Tab between fields; a form-level KeyDown only sees keys typed in child
    ''' controls when the form's KeyPreview is on.
    ''' </summary>
    Private Sub PrTaxSub_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            ' Suppressing the key press keeps the Enter itself from reaching the focused control
            ' after the Tab has been queued.
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets defaults so that a report run straight away covers all customers over the last 30 days,
    ''' ending today.
    ''' </summary>
    Private Sub PrTaxSub_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        '--------------------------------------------------------------
        ' TOOL TIP DESCRIPTIONS FOR THE SCREEN OBJECTS ON THIS SCREEN
        '--------------------------------------------------------------
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Sales Tax Submission by Transaction Date Range")
        ToolTip.SetToolTip(BtnPrint, "Print Sales Tax Submission by Transaction Date directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Sales Tax Submission by Transaction Date")
        ToolTip.SetToolTip(C1DFromDate, "Print From Transaction Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Transaction Date")

        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")
        TxtCust_Code.Clear()
        ' Now.Date drops the time of day, so both range ends start as midnight dates; for example,
        ' today 2 March gives 31 January in a non-leap year.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default ' Set Cursor
    End Sub

    ''' <summary>
    ''' Checks the To date, then the From date, then their order, stopping at the first failure so
    ''' that only one message box appears; returns True only when all three checks pass.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim iRetValue As Boolean

        ValidateRepDataInput = False : iRetValue = True
        If C1DToDate.ValueIsDbNull = True Then
            MsgBox("Error in To Transaction Date!", MsgBoxStyle.OkOnly, "TO Transaction Date Validation")
            iRetValue = False
        End If

        If iRetValue = True Then
            If C1DFromDate.ValueIsDbNull = True Then
                MsgBox("Error in From Transaction Date!", MsgBoxStyle.OkOnly, "From Transaction Date Validation")
                iRetValue = False
            End If
        End If

        If iRetValue = True Then
            ' Both values were confirmed non-null above, so CDate here only converts them.
            Dim iFromDate As Date = CDate(C1DFromDate.Value)
            Dim iToDate As Date = CDate(C1DToDate.Value)
            ' Only the date parts are compared and the test is strictly greater, so a one-day
            ' range with From equal to To is accepted.
            If iFromDate.Date > iToDate.Date Then
                MsgBox("Error in Transaction Date Range!", MsgBoxStyle.OkOnly, "Transaction Date Range Validation")
                iRetValue = False
            End If
        End If
        ValidateRepDataInput = iRetValue
    End Function

    ''' <summary>
    ''' Turns every input and button on or off together, so a report cannot be started twice, and
    ''' the dates cannot be changed, while PrintSumm is running.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it was opened with ShowDialog.
    ''' </summary>
    Private Sub BtnExit_Click(sender As Object, e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' The order matters: PrintSumm appends a new body table to Pdoc on every run, so Pdoc.Clear
    ''' after the preview is what keeps the tables from earlier runs out of the next report.
    ''' </summary>
    Private Sub BtnPreview_Click(sender As Object, e As System.EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() = True Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            Call PrintSumm()
            ' Generate runs after PrintSumm has attached the header and the body, and before the
            ' document is handed over; the Print button passes True where this passes False.
            Pdoc.Generate() : Dim iPre As New PreviewNew(Pdoc, "Print Sales Tax Submission by Transaction Date", False)
            iPre.ShowDialog(Me)
            iPre.Dispose() : Pdoc.Clear() : GC.Collect()
            BtnSet(True)
            Cursor.Current = Cursors.Default ' Set Cursor
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as Preview, except the PreviewNew window gets True as its last argument and is
    ''' opened with Show instead of ShowDialog; Me.Focus then returns focus to this form.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As System.EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() = True Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            Call PrintSumm()
            Pdoc.Generate() : Dim iPre As New PreviewNew(Pdoc, "Print Sales Tax Submission by Transaction Date", True)
            iPre.Show(Me)
            iPre.Dispose() : Pdoc.Clear() : GC.Collect()
            Me.Focus()
            Cursor.Current = Cursors.Default ' Set Cursor
            BtnSet(True)
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the code box starts the same lookup as F5.
    ''' </summary>
    Private Sub TxtCust_Code_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        Call LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        ' Handled is set so that F5 is not processed further by the text box.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            Call LookCustomer()
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the box; an empty code is accepted and means all customers.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim sStr, sDesc As String : sStr = TxtCust_Code.Text.ToString.ToUpper.Trim
        ' The name label is reset on every check, so a name from an earlier code never stays
        ' beside a new or cleared code.
        LblCustName.ResetText()
        If sStr.ToString.Trim.Length > 0 Then
            ' The code goes through SysFunc.FillInSpace with width 20, the same treatment
            ' PrintSumm gives it before filtering on CUST_ID, so the lookup matches the form the
            ' queries use.
            sStr = SysFunc.FillInSpace(sStr.ToString, 20)
            sDesc = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", sStr.ToString, "COMPANY", "").ToString.Trim
            If sDesc.ToString.Trim.Length > 0 Then
                LblCustName.Text = sDesc.ToString.Trim
            Else
                ' An unknown code is wiped and e.Cancel keeps focus in the box; because the box is
                ' now empty, the next attempt to leave passes validation.
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the whole report into Pdoc: a repeating page header, then a four-column body of
    ''' description, invoiced, write-off and net. Net is invoiced minus write-off for each category.
    ''' Each of the five queries shows its own error and falls back to an empty table, so the report
    ''' still prints with zeros.
    ''' </summary>
    Private Sub PrintSumm()
        Dim I, lLine As Integer
        Dim lDescr, sStr As String
        ' Slot map shared by sAmt (invoiced) and oAmt (write-offs): 1 parts, 2 labour, 3 supplies,
        ' 4 discount, 5 subtotal, 6 interest, 7 GST, 8 PST, 9 and 10 other taxes 1 and 2, 14 and
        ' 15 other taxes 3 and 4, 16 levy, 17 service call, 18 card fees, 11 grand total, 12 cash
        ' received.
        Dim sAmt(18) As Double, sTot As Double, oAmt(18) As Double
        Dim bAmt As Double
        Dim depAmt As Double ' Deposit / Pre-Payment Amount

        sStr = TxtCust_Code.Text.ToString.Trim
        ' Codes of 1 to 19 characters go through FillInSpace with width 20; a code of 20 or more
        ' characters is kept as it is, and an empty code leaves every query without a CUST_ID
        ' filter.
        If sStr.ToString.Length > 0 AndAlso sStr.ToString.Length < 20 Then sStr = FillInSpace(sStr.ToString, 20)


        ' oRH becomes the page header, so it is drawn at the top of every page; m_tableBody holds
        ' the figures.
        Dim oRH As New C1.C1Preview.RenderTable(Pdoc)
        Dim m_tableBody As New C1.C1Preview.RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.PageLayout.PageHeader = oRH

        oRH.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        oRH.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        oRH.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        oRH.Style.Spacing.Bottom = "2mm"
        oRH.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        oRH.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        oRH.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        ' Row 0 spans all three header columns to centre the client name; row 1 splits into the
        ' print date, the title and the page counter.
        oRH.Cells(0, 0).SpanCols = 3
        oRH.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        oRH.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        oRH.Cells(0, 0).Style.FontSize = 12
        oRH.Cells(0, 0).Style.FontBold = True
        oRH.Cells(0, 0).Style.FontUnderline = True

        oRH.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        oRH.Cells(1, 0).Style.FontSize = 10
        oRH.Cells(1, 0).Style.FontBold = True

        oRH.Cells(1, 1).Text = "SALES SUMMARY (TAX SUBMISSION)"
        oRH.Cells(1, 1).Style.FontSize = 10
        oRH.Cells(1, 1).Style.FontBold = True
        ' The bracketed tags are filled in by the preview engine when the document is generated,
        ' giving the current page and the total page count.
        oRH.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        oRH.Cells(1, 2).Style.FontSize = 10
        oRH.Cells(1, 2).Style.FontBold = True

        oRH.Cells(2, 0).SpanCols = 3
        oRH.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        oRH.Cells(2, 0).Text = "From TRANSACTION Posted Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        oRH.Cells(2, 0).Style.FontSize = 10
        oRH.Cells(2, 0).Style.FontBold = True

        oRH.Cells(3, 0).SpanCols = 3
        oRH.Cells(3, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        oRH.Cells(3, 0).Text = "Total Invoiced for the Period MINUS Bad Debts Marked"
        oRH.Cells(3, 0).Style.FontSize = 10
        oRH.Cells(3, 0).Style.FontBold = True

        ' Marks body row 0 as a header group, so the column headings repeat on each page the table
        ' runs onto.
        m_tableBody.RowGroups(0, 1).PageHeader = True
        m_tableBody.Cells(0, 0).Text = "DESCRIPTION"
        m_tableBody.Cells(0, 1).Text = "AMOUNT"
        m_tableBody.Cells(0, 2).Text = "WRITE-OFF - BAD DEBT - DB/CR"
        m_tableBody.Cells(0, 3).Text = "TOTALS"

        With m_tableBody.Rows(0)
            .Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            .Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
            .Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
            .Style.BackColor = Color.FromArgb(225, 225, 225)
        End With

        ' The description column is given the most width; the three amount columns share one equal
        ' width.
        m_tableBody.Cols(0).Width = 3.6 ' lDescr
        m_tableBody.Cols(1).Width = 1.3
        m_tableBody.Cols(2).Width = 1.3
        m_tableBody.Cols(3).Width = 1.3

        m_tableBody.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        m_tableBody.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        m_tableBody.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        m_tableBody.Cols(3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        ' Body row 0 holds the column headings, so data rows start at 1.
        lLine = 1
        ' Resets slots 1 to 18; slot 0 is never read or written.
        For I = 1 To 18
            sAmt(I) = 0
            oAmt(I) = 0
        Next

        LblMsg.Visible = True
        LblMsg.Text = "Processing Sales Tax Submission List..." : LblMsg.Refresh()
        ' Both dates are known to be non-null here because ValidateRepDataInput runs before
        ' PrintSumm in both button handlers.
        Dim iToDate As Date = CDate(C1DToDate.Value) : Dim iFromDate As Date = CDate(C1DFromDate.Value)
        Dim dAmtEx, dAmtIn As Double

        ' Invoices table
        Dim iInvoice As DataSet = New DataSet
        Dim sVer As String = "CUST_ID, INVOICE, INVDATE, VOID, PARTS, LABOUR, DISCOUNT, SUBTOT, LEVY, SERVICECALL, SUPPLIES, INTEREST, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, TOTAL, OUTSTAND, BADDEBT, INVSTAT"
        ' The date bounds are put into the SQL as quoted strings from two different helpers, one
        ' for the start of the range and one for the end; the customer code is added through
        ' PrepareStr.
        Dim sSQL As String = "SELECT " & sVer.ToString & " FROM INVOICE WHERE " & _
        "(INVDATE >= '" & RetDBFromDateFormatTime(iFromDate.Date) & "' AND " & _
        "INVDATE <= '" & RetDBDateFormatTime(iToDate.Date) & "')"

        If sStr.ToString.Trim.Length > 0 Then
            sSQL = sSQL.ToString & " AND CUST_ID = " & PrepareStr(sStr.ToString)
        End If

        ' Only invoices that are not void and have INVSTAT CLOSED are counted.
        sSQL = sSQL.ToString & " AND VOID = False AND INVSTAT = 'CLOSED'"
        ' If the query fails, an empty INVOICE table is added, so the loop below runs zero times.
        Try
            Dim oDb As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQL.ToString, SysVar.TConn)}
            oDb.Fill(iInvoice, "INVOICE") : oDb.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            If Not iInvoice.Tables.Contains("INVOICE") Then iInvoice.Tables.Add("INVOICE")
        End Try

        ' Loop for Invoices
        Dim I10 As Integer
        ' lCnt is the row count minus one, so an empty table gives -1 and the For loop body never
        ' runs.
        Dim lNum, lCnt As Integer : lCnt = iInvoice.Tables("INVOICE").Rows.Count() - 1
        For lNum = 0 To lCnt
            ' Counts only invoices with a nonzero TOTAL, while all rows are still added into the
            ' amounts; totals of 100, 0 and 50 give a count of 2.
            If Not iInvoice.Tables("INVOICE").Rows(lNum).Item("TOTAL") = 0 Then
                sTot = sTot + 1
            End If
            ' Each Item returns an Object; the additions depend on late-bound conversion of these
            ' column values to Double.
            sAmt(1) += iInvoice.Tables("INVOICE").Rows(lNum).Item("PARTS")
            sAmt(2) += iInvoice.Tables("INVOICE").Rows(lNum).Item("LABOUR")
            sAmt(3) += iInvoice.Tables("INVOICE").Rows(lNum).Item("SUPPLIES")
            ' The discount sign is flipped, so a stored discount of 25.00 adds -25.00 to slot 4.
            sAmt(4) += iInvoice.Tables("INVOICE").Rows(lNum).Item("DISCOUNT") * -1
            sAmt(5) += iInvoice.Tables("INVOICE").Rows(lNum).Item("SUBTOT")
            sAmt(6) += iInvoice.Tables("INVOICE").Rows(lNum).Item("INTEREST")
            sAmt(7) += iInvoice.Tables("INVOICE").Rows(lNum).Item("GST")
            sAmt(8) += iInvoice.Tables("INVOICE").Rows(lNum).Item("PST")
            sAmt(9) += iInvoice.Tables("INVOICE").Rows(lNum).Item("OTHERTAX1")
            sAmt(10) += iInvoice.Tables("INVOICE").Rows(lNum).Item("OTHERTAX2")
            sAmt(14) += iInvoice.Tables("INVOICE").Rows(lNum).Item("OTHERTAX3")
            sAmt(15) += iInvoice.Tables("INVOICE").Rows(lNum).Item("OTHERTAX4")
            sAmt(16) += iInvoice.Tables("INVOICE").Rows(lNum).Item("LEVY")
            sAmt(17) += iInvoice.Tables("INVOICE").Rows(lNum).Item("SERVICECALL")
        Next lNum
        iInvoice.Dispose()

        ' Get Card Processing Fee(s) for the period.
        dAmtEx = 0 : dAmtIn = 0
        ' Card Processing Fee table
        Dim iFee As DataSet = New DataSet
        ' Reads AR-type fee rows whose TRANSDATE falls in the range, filtered by customer like the
        ' invoices.
        sSQL = "SELECT * FROM FEES WHERE TRANSTYPE = 'AR' AND (TRANSDATE >= '" & RetDBFromDateFormatTime(iFromDate.Date) & "' AND " & _
            "TRANSDATE <= '" & RetDBDateFormatTime(iToDate.Date) & "')"
        If sStr.ToString.Trim.Length > 0 Then
            sSQL = sSQL.ToString & " AND CUST_ID = " & PrepareStr(sStr.ToString)
        End If
        Try
            Dim oDb As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQL.ToString, SysVar.TConn)}
            oDb.Fill(iFee, "FEES") : oDb.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Credit Card Processing Fees Database Connection - SQL Error")
            If Not iFee.Tables.Contains("FEES") Then iFee.Tables.Add("FEES")
        End Try

        ' Loop for Card Processing Fee(s) for the period.
        Dim I2 As Integer : lCnt = iFee.Tables("FEES").Rows.Count - 1
        For I2 = 0 To lCnt
            ' The fee itself goes to slot 18, and its GST and PST are added to the invoice tax
            ' slots 7 and 8.
            sAmt(18) += iFee.Tables("FEES").Rows(I2).Item("FEEAMOUNT")
            sAmt(7) += iFee.Tables("FEES").Rows(I2).Item("GST")
            sAmt(8) += iFee.Tables("FEES").Rows(I2).Item("PST")
            ' The fee taxes are also kept apart in dAmtEx (PST) and dAmtIn (GST), because they are
            ' added again to the receipts line at the end.
            dAmtEx = dAmtEx + iFee.Tables("FEES").Rows(I2).Item("PST")
            dAmtIn = dAmtIn + iFee.Tables("FEES").Rows(I2).Item("GST")
        Next I2 : iFee.Dispose()

        ' Offset / Discount - Credit then reversed with a Debit. - used in Sales Summary.
        ' Offset table
        Dim iOffset As DataSet = New DataSet
        ' Offset rows of TRANSTYPE X or Y in the date range feed only the write-off column.
        sVer = "CUST_ID, TRANSDATE, AMOUNT, LINETYPE, TRANSTYPE"
        sSQL = "SELECT " & sVer.ToString & " FROM OFFSET WHERE " & _
            "(TRANSDATE >= '" & RetDBFromDateFormatTime(iFromDate.Date) & "' AND " & _
            "TRANSDATE <= '" & RetDBDateFormatTime(iToDate.Date) & "')"

        If sStr.ToString.Trim.Length > 0 Then
            sSQL = sSQL.ToString & " AND CUST_ID = " & PrepareStr(sStr.ToString)
        End If

        sSQL = sSQL.ToString & " AND (TRANSTYPE = 'X' OR " & _
            "TRANSTYPE = 'Y')"
        Try
            Dim oDb As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQL.ToString, SysVar.TConn)}
            oDb.Fill(iOffset, "OFFSET") : oDb.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "A/R Transactions Database Connection - SQL Error")
            If Not iOffset.Tables.Contains("OFFSET") Then iOffset.Tables.Add("OFFSET")
        End Try

        ' Loop for Offset
        Dim I11 As Integer
        Dim [cType], sType As String
        lCnt = iOffset.Tables("OFFSET").Rows.Count - 1
        For I11 = 0 To lCnt


            [cType] = iOffset.Tables("OFFSET").Rows(I11).Item("LINETYPE").ToString.Trim
            ' The amount is negated before use; a PARTS row with AMOUNT -40 adds 40 to oAmt(1) and
            ' 40 to oAmt(5).
            bAmt = iOffset.Tables("OFFSET").Rows(I11).Item("AMOUNT") * -1 : sType = [cType].ToString.Trim
            ' Option Compare Text makes these string cases case-insensitive, so "parts" also
            ' matches; a LINETYPE matching no case is skipped. Parts, labour, supplies and service
            ' also add to the subtotal slot 5.
            Select Case sType
                Case "PARTS" : oAmt(1) += bAmt : oAmt(5) += bAmt
                Case "LABOUR" : oAmt(2) += bAmt : oAmt(5) += bAmt
                Case "DISCOUNT" : oAmt(4) += bAmt
                Case "SUPPLIES" : oAmt(3) += bAmt : oAmt(5) += bAmt
                Case "PST" : oAmt(8) += bAmt
                Case "GST" : oAmt(7) += bAmt
                Case "OTAX1" : oAmt(9) += bAmt
                Case "OTAX2" : oAmt(10) += bAmt
                Case "OTAX3" : oAmt(14) += bAmt
                Case "OTAX4" : oAmt(15) += bAmt
                Case "LEVY" : oAmt(16) += bAmt
                Case "SERVICE" : oAmt(17) += bAmt : oAmt(5) += bAmt
            End Select
        Next I11
        iOffset.Dispose()

        ' Bad Debts table - For Write Off
        Dim iBad As DataSet = New DataSet
        sVer = "CUST_ID, INVOICE, INVDATE, VOID, PARTS, LABOUR, DISCOUNT, LEVY, SERVICECALL, SUBTOT, SUPPLIES, INTEREST, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, TOTAL, OUTSTAND, BADDEBT, AMT_PAID, ASOFBD"
        ' Picks invoices marked as bad debts whose ASOFBD date, not their invoice date, is in the
        ' range, excluding void invoices.
        sSQL = "SELECT " & sVer.ToString & " FROM INVOICE WHERE BADDEBT = True AND " & _
                "(ASOFBD >= '" & RetDBFromDateFormatTime(iFromDate.Date) & "' AND " & _
                "ASOFBD <= '" & RetDBDateFormatTime(iToDate.Date) & "')"

        ' Invoice table - look for any Bad Debts within timeframe.
        If sStr.ToString.Trim.Length > 0 Then
            sSQL = sSQL.ToString & " AND CUST_ID = " & PrepareStr(sStr.ToString)
        End If

        sSQL = sSQL.ToString & " AND VOID = False"
        Try
            Dim oDb As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQL.ToString, SysVar.TConn)}
            oDb.Fill(iBad, "INVOICE") : oDb.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            If Not iBad.Tables.Contains("INVOICE") Then iBad.Tables.Add("INVOICE")
        End Try

        Dim bBadAmtMult As Double ' Bad Debt Multiplier Value
        Dim I4 As Integer
        lCnt = iBad.Tables("INVOICE").Rows.Count - 1
        For I4 = 0 To lCnt
            ' The multiplier scales each component by the share still unpaid: 1 - (-AMT_PAID /
            ' TOTAL). AMT_PAID -50 with TOTAL 200 gives 0.75, so PARTS 120 adds 90. With AMT_PAID
            ' 0 the whole amount counts. A zero TOTAL with a nonzero AMT_PAID makes the Double
            ' division give an infinite or NaN value instead of raising.
            bBadAmtMult = 1
            If Not iBad.Tables("INVOICE").Rows(I4).Item("AMT_PAID") = 0 Then
                bBadAmtMult = iBad.Tables("INVOICE").Rows(I4).Item("AMT_PAID") * -1 ' used to redicuce it!
                bBadAmtMult = bBadAmtMult / iBad.Tables("INVOICE").Rows(I4).Item("TOTAL")
                bBadAmtMult = 1 - bBadAmtMult
            End If
            ' Parts
            If Not iBad.Tables("INVOICE").Rows(I4).Item("PARTS") = 0 Then
                oAmt(1) += (iBad.Tables("INVOICE").Rows(I4).Item("PARTS") * bBadAmtMult)
                oAmt(5) += (iBad.Tables("INVOICE").Rows(I4).Item("PARTS") * bBadAmtMult)
            End If
            ' Labour
            If Not iBad.Tables("INVOICE").Rows(I4).Item("LABOUR") = 0 Then
                oAmt(2) += (iBad.Tables("INVOICE").Rows(I4).Item("LABOUR") * bBadAmtMult)
                oAmt(5) += (iBad.Tables("INVOICE").Rows(I4).Item("LABOUR") * bBadAmtMult)
            End If
            ' Supplies
            If Not iBad.Tables("INVOICE").Rows(I4).Item("SUPPLIES") = 0 Then
                oAmt(3) += (iBad.Tables("INVOICE").Rows(I4).Item("SUPPLIES") * bBadAmtMult)
                oAmt(5) += (iBad.Tables("INVOICE").Rows(I4).Item("SUPPLIES") * bBadAmtMult)
            End If
            ' Discount
            If Not iBad.Tables("INVOICE").Rows(I4).Item("DISCOUNT") = 0 Then
                ' Unlike the invoice discount in sAmt(4), the bad-debt discount is added without a
                ' sign flip.
                oAmt(4) += (iBad.Tables("INVOICE").Rows(I4).Item("DISCOUNT") * bBadAmtMult)
            End If
            ' Interest
            If Not iBad.Tables("INVOICE").Rows(I4).Item("INTEREST") = 0 Then
                oAmt(6) += (iBad.Tables("INVOICE").Rows(I4).Item("INTEREST") * bBadAmtMult)
            End If
            If Not iBad.Tables("INVOICE").Rows(I4).Item("GST") = 0 Then
                oAmt(7) += (iBad.Tables("INVOICE").Rows(I4).Item("GST") * bBadAmtMult)
            End If
            If Not iBad.Tables("INVOICE").Rows(I4).Item("PST") = 0 Then
                oAmt(8) += (iBad.Tables("INVOICE").Rows(I4).Item("PST") * bBadAmtMult)
            End If
            If Not iBad.Tables("INVOICE").Rows(I4).Item("OTHERTAX1") = 0 Then
                oAmt(9) += (iBad.Tables("INVOICE").Rows(I4).Item("OTHERTAX1") * bBadAmtMult)
            End If
            If Not iBad.Tables("INVOICE").Rows(I4).Item("OTHERTAX2") = 0 Then
                oAmt(10) += (iBad.Tables("INVOICE").Rows(I4).Item("OTHERTAX2") * bBadAmtMult)
            End If
            If Not iBad.Tables("INVOICE").Rows(I4).Item("OTHERTAX3") = 0 Then
                oAmt(14) += (iBad.Tables("INVOICE").Rows(I4).Item("OTHERTAX3") * bBadAmtMult)
            End If
            If Not iBad.Tables("INVOICE").Rows(I4).Item("OTHERTAX4") = 0 Then
                oAmt(15) += (iBad.Tables("INVOICE").Rows(I4).Item("OTHERTAX4") * bBadAmtMult)
            End If
            If Not iBad.Tables("INVOICE").Rows(I4).Item("LEVY") = 0 Then
                oAmt(16) += (iBad.Tables("INVOICE").Rows(I4).Item("LEVY") * bBadAmtMult)
            End If
            If Not iBad.Tables("INVOICE").Rows(I4).Item("SERVICECALL") = 0 Then
                oAmt(17) += (iBad.Tables("INVOICE").Rows(I4).Item("SERVICECALL") * bBadAmtMult)
                oAmt(5) += (iBad.Tables("INVOICE").Rows(I4).Item("SERVICECALL") * bBadAmtMult)
            End If
            ' Every oAmt slot, including the offset totals from the loop above, is rounded to 2
            ' decimals after each bad-debt row, with Math.Round's default round-half-to-even; if
            ' there are no bad-debt rows, nothing is rounded here.
            For I10 = 1 To 18
                oAmt(I10) = Math.Round(oAmt(I10), 2)
            Next I10
        Next I4
        ' After the disposal, the line below takes the discount write-off out of the subtotal
        ' write-off; for example, oAmt(5) 300 and oAmt(4) 20 leave 280.
        iBad.Dispose()

        ' For Write Off
        oAmt(5) -= oAmt(4)

        ' Cash / Deposit Transactions table
        Dim iCash As DataSet = New DataSet
        ' Cash rows in the date range supply the receipts figure and the amount of deposits used.
        sVer = "CUST_ID, TRANSDATE, AMOUNT, DEPINC"
        sSQL = "SELECT " & sVer.ToString & " FROM CASH WHERE " & _
            "(TRANSDATE >= '" & RetDBFromDateFormatTime(iFromDate.Date) & "' AND " & _
            "TRANSDATE <= '" & RetDBDateFormatTime(iToDate.Date) & "')"
        If sStr.ToString.Trim.Length > 0 Then
            sSQL = sSQL.ToString & " AND CUST_ID = " & PrepareStr(sStr.ToString)
        End If
        Try
            Dim oDb As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQL.ToString, SysVar.TConn)}
            oDb.Fill(iCash, "CASH") : oDb.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice A/R Transaction Database Connection - SQL Error")
            If Not iCash.Tables.Contains("CASH") Then iCash.Tables.Add("CASH")
        End Try

        Dim I5, lCh As Integer
        lCh = iCash.Tables("CASH").Rows.Count - 1
        For I5 = 0 To lCh
            ' The running cash total is rounded to 2 decimals after every row, while depAmt is
            ' added up unrounded.
            sAmt(12) += iCash.Tables("CASH").Rows(I5).Item("AMOUNT") : sAmt(12) = Math.Round(CDbl(sAmt(12)), 2)
            depAmt = depAmt + iCash.Tables("CASH").Rows(I5).Item("DEPINC")
        Next I5
        iCash.Dispose()

        ' When one customer is chosen, a grey band with the customer name followed by the code is
        ' written first, taking up a body row.
        If sStr.ToString.Trim.Length > 0 Then
            LblMsg.Text = "Processing Customer: " & sStr.ToString.Trim : LblMsg.Refresh()
            With m_tableBody
                .Cells(lLine, 0).SpanCols = 2
                sStr = FillInSpace(sStr.ToString, 20)
                lDescr = ReturnNameOrDecription("CUSTOMER", "CUST_ID", sStr.ToString, "COMPANY", "").ToString.Trim & "  " & sStr.ToString.Trim
                .Cells(lLine, 0).Text = lDescr.ToString
                .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                .Rows(lLine).Style.BackColor = Color.FromArgb(225, 225, 225)
                lLine = lLine + 1
            End With
        End If

        ' Each category row shows invoiced in column 1, write-off in column 2 and the difference
        ' in column 3.
        With m_tableBody
            .Cells(lLine, 0).Text = "Total Number of Invoices: "
            .Cells(lLine, 1).Text = Format(sTot, "###,###,##0")
            lLine = lLine + 1

            .Cells(lLine, 0).Text = "Total Parts $$: "
            .Cells(lLine, 1).Text = Format(sAmt(1), "$###,###,##0.00")
            .Cells(lLine, 2).Text = Format(oAmt(1), "($###,###,##0.00)")
            .Cells(lLine, 3).Text = Format(sAmt(1) - oAmt(1), "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            lLine = lLine + 1

            .Cells(lLine, 0).Text = "Total " & IIf(RetIsItUS(), "Labor", "Labour") & " $$: "
            .Cells(lLine, 1).Text = Format(sAmt(2), "$###,###,##0.00")
            .Cells(lLine, 2).Text = Format(oAmt(2), "($###,###,##0.00)")
            .Cells(lLine, 3).Text = Format(sAmt(2) - oAmt(2), "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            lLine = lLine + 1


            .Cells(lLine, 0).Text = "Total Service Calls $$: "
            .Cells(lLine, 1).Text = Format(sAmt(17), "$###,###,##0.00")
            .Cells(lLine, 2).Text = Format(oAmt(17), "($###,###,##0.00)")
            .Cells(lLine, 3).Text = Format(sAmt(17) - oAmt(17), "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            lLine = lLine + 1

            .Cells(lLine, 0).Text = "Total Shop Supplies $$: "
            .Cells(lLine, 1).Text = Format(sAmt(3), "$###,###,##0.00")
            .Cells(lLine, 2).Text = Format(oAmt(3), "($###,###,##0.00)")
            .Cells(lLine, 3).Text = Format(sAmt(3) - oAmt(3), "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            lLine = lLine + 1

            '---------------------------------------------------------------------------------------------------------------------------------------
            .Cells(lLine, 0).Text = "Total Environment Handling Fees / Levy $$: "
            .Cells(lLine, 1).Text = Format(sAmt(16), "$###,###,##0.00")
            .Cells(lLine, 2).Text = Format(oAmt(16), "($###,###,##0.00)")
            .Cells(lLine, 3).Text = Format(sAmt(16) - oAmt(16), "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            lLine = lLine + 1
            '----------------------------------------------------------------------------------------------------------------------------------------

            ' Card Processing Fee again... 1st time it's added to the GST and PST
            .Cells(lLine, 0).Text = "Total Credit Card Processing Fees $$: "
            ' Card fees have no write-off, so columns 1 and 3 both show the plain fee total.
            .Cells(lLine, 1).Text = Format(sAmt(18), "$###,###,##0.00")
            .Cells(lLine, 3).Text = Format(sAmt(18), "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            lLine = lLine + 1

            .Cells(lLine, 0).Text = "Minus Total Discount $$: "
            .Cells(lLine, 1).Text = Format(sAmt(4), "($###,###,##0.00)")
            .Cells(lLine, 2).Text = Format(oAmt(4), "($###,###,##0.00)")
            .Cells(lLine, 3).Text = Format(sAmt(4) - oAmt(4), "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

            ' Skipping two rows leaves one empty row after the discount line, before the grey
            ' separator.
            lLine = lLine + 2
            .Cells(lLine, 0).Text = ""
            .Rows(lLine).Style.BackColor = Color.FromArgb(225, 225, 225)
            lLine = lLine + 1


            ' The invoiced subtotal includes the card fees; subtotal 1000 plus fees 30 with a
            ' write-off of 100 shows 1030 and a net of 930.
            .Cells(lLine, 0).Text = "Sub-Total $$: "
            .Cells(lLine, 1).Text = Format(sAmt(5) + sAmt(18), "$###,###,##0.00")
            .Cells(lLine, 2).Text = Format(oAmt(5), "($###,###,##0.00)")
            .Cells(lLine, 3).Text = Format(sAmt(5) + sAmt(18) - oAmt(5), "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            lLine = lLine + 1

            .Cells(lLine, 0).Text = "Total Overdue Interest Charged $$: "
            .Cells(lLine, 1).Text = Format(sAmt(6), "$###,###,##0.00")
            .Cells(lLine, 2).Text = Format(oAmt(6), "($###,###,##0.00)")
            .Cells(lLine, 3).Text = Format(sAmt(6) - oAmt(6), "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            lLine = lLine + 1

            ' The GST label comes from GetTaxText for the To date; the other tax labels come from
            ' the fixed SysVar texts.
            .Cells(lLine, 0).Text = GetTaxText("GST", iToDate.Date).ToString.Trim & " $$: "
            .Cells(lLine, 1).Text = Format(sAmt(7), "$###,###,##0.00")
            .Cells(lLine, 2).Text = Format(oAmt(7), "($###,###,##0.00)")
            .Cells(lLine, 3).Text = Format(sAmt(7) - oAmt(7), "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            lLine = lLine + 1

            .Cells(lLine, 0).Text = SysVar.iPstText.ToString.Trim & " $$: "
            .Cells(lLine, 1).Text = Format(sAmt(8), "$###,###,##0.00")
            .Cells(lLine, 2).Text = Format(oAmt(8), "($###,###,##0.00)")
            .Cells(lLine, 3).Text = Format(sAmt(8) - oAmt(8), "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            lLine = lLine + 1

            .Cells(lLine, 0).Text = SysVar.iOtherTax1Text.ToString.Trim & " $$: "
            .Cells(lLine, 1).Text = Format(sAmt(9), "$###,###,##0.00")
            .Cells(lLine, 2).Text = Format(oAmt(9), "($###,###,##0.00)")
            .Cells(lLine, 3).Text = Format(sAmt(9) - oAmt(9), "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            lLine = lLine + 1

            .Cells(lLine, 0).Text = SysVar.iOtherTax2Text.ToString.Trim & " $$: "
            .Cells(lLine, 1).Text = Format(sAmt(10), "$###,###,##0.00")
            .Cells(lLine, 2).Text = Format(oAmt(10), "($###,###,##0.00)")
            .Cells(lLine, 3).Text = Format(sAmt(10) - oAmt(10), "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            ' Adding two leaves a blank row between this tax line and the next; the same spacing
            ' follows other tax 3.
            lLine = lLine + 2

            .Cells(lLine, 0).Text = SysVar.iOtherTax3Text.ToString.Trim & " $$: "
            .Cells(lLine, 1).Text = Format(sAmt(14), "$###,###,##0.00")
            .Cells(lLine, 2).Text = Format(oAmt(14), "($###,###,##0.00)")
            .Cells(lLine, 3).Text = Format(sAmt(14) - oAmt(14), "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            lLine = lLine + 2

            .Cells(lLine, 0).Text = SysVar.iOtherTax4Text.ToString.Trim & " $$: "
            .Cells(lLine, 1).Text = Format(sAmt(15), "$###,###,##0.00")
            .Cells(lLine, 2).Text = Format(oAmt(15), "($###,###,##0.00)")
            .Cells(lLine, 3).Text = Format(sAmt(15) - oAmt(15), "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

            lLine = lLine + 2 : .Cells(lLine, 0).Text = ""
            .Rows(lLine).Style.BackColor = Color.FromArgb(225, 225, 225)
            lLine = lLine + 1


            ' Grand total: subtotal plus interest, all six taxes, levy and card fees. Service
            ' calls are not added separately. For example 1000 + 10 + 50 + 70 + 5 + 30 = 1165.
            sAmt(11) = sAmt(5) + sAmt(6) + sAmt(7) + _
                         sAmt(8) + sAmt(9) + _
                         sAmt(10) + sAmt(14) + sAmt(15) + sAmt(16) + sAmt(18)
            .Cells(lLine, 0).Text = "Total $$: "
            .Cells(lLine, 1).Text = Format(sAmt(11), "$###,###,##0.00")
            ' The write-off total uses the same slots except card fees (18), which never receive a
            ' write-off.
            oAmt(11) = oAmt(5) + oAmt(6) + oAmt(7) + _
                         oAmt(8) + oAmt(9) + _
                         oAmt(10) + oAmt(14) + oAmt(15) + oAmt(16)
            .Cells(lLine, 2).Text = Format(oAmt(11), "($###,###,##0.00)")
            .Cells(lLine, 3).Text = Format(sAmt(11) - oAmt(11), "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

            lLine = lLine + 2 : .Cells(lLine, 0).Text = ""
            .Rows(lLine).Style.BackColor = Color.FromArgb(225, 225, 225)
            lLine = lLine + 1


            .Cells(lLine, 0).Text = "Total Receipts for the period $$: "
            ' Receipts are cash plus card fees plus the fees' GST and PST; cash 500, fees 30, GST
            ' 1.50 and PST 2.10 show 533.60.
            .Cells(lLine, 1).Text = Format(sAmt(12) + sAmt(18) + dAmtIn + dAmtEx, "$###,###,##0.00") ' Deposit used is also taken as cash!
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

            lLine = lLine + 1
            .Cells(lLine, 0).Text = " "
            .Cells(lLine, 0).Text = "Total Deposits / Pre-Payments Used in the period $$: "
            ' Deposits used are only shown here and are not added into any other total.
            .Cells(lLine, 1).Text = Format(depAmt, "$###,###,##0.00")
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

            lLine = lLine + 1
            .Cells(lLine, 0).Text = " "

            lLine = lLine + 1
            .Cells(lLine, 0).Text = " "
            lLine = lLine + 1
            ' The closing note is merged over all four columns and three rows so the long text
            ' wraps inside one block.
            .Cells(lLine, 0).SpanCols = 4
            .Cells(lLine, 0).SpanRows = 3
            .Cells(lLine, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
            .Cells(lLine, 0).Text = "Transactions totals are based on Postings date range. Totals of Invoices Posted regardless of Invoice Date (changes, additions, write offs). Totaled all transactions in Transaction Posted date range selected."
            .Rows(lLine).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

            m_tableBody.CellStyle.FontSize = 9
            m_tableBody.CellStyle.Padding.All = "1mm"

        End With ' Table Body

        ' B O R D E R S
        m_tableBody.Style.Borders.All = New C1.C1Preview.LineDef("1pt", System.Drawing.Color.Black)
        ' Outer border and all inner grid lines are set to the same 1pt black line.
        m_tableBody.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        m_tableBody.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        m_tableBody.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)

        ' The body table is appended to whatever Pdoc.Body already holds, which is why both button
        ' handlers clear Pdoc after showing it.
        Pdoc.Body.Children.Add(m_tableBody)

        ' The progress label shown during the queries is hidden once the document content is
        ' complete.
        LblMsg.Visible = False : GC.Collect() : Exit Sub
    End Sub

End Class
