' Builds a customer statement of account for a chosen invoice date range, then previews it, sends
' it to the printer through the preview form, or exports it to a PDF and opens an e-mail form
' filled with the customer's addresses. Each button validates the inputs and calls
' PrintStatements. That method fills aAgeTot with the aging amounts, works out the opening balance
' from transactions before the From date, reads the transactions inside the range and, when there
' is something to show, lays out Pdoc. MakeHeader (with MakeSubHeader, FillCustInfo and
' FillStateInfo) and MakeFooter build the page decorations, and MakeBody adds the transaction
' table and the aging table. Pdoc is shared by all of these and is cleared after each run so the
' next one starts empty. Option Compare Text makes the transaction type checks case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports VistaDB.Provider
Imports C1.C1Preview
''' <summary>
''' The form works on one customer at a time. Every lookup turns the customer code into the same
''' FillInSpace width-20 form before it is used as the CUST_ID parameter, so the statement, the
''' opening balance, the aging and the e-mail addresses all match on the same key.
''' </summary>
Public Class PrState

    ''' <summary>
    ''' Aging buckets filled by ClearResetAging and read by MakeAgingLine. Only slots 1 to 4 are
    ''' reset and printed (0–30, 31–60, 61–90 and 91+ days), so ClearResetAging has to run before
    ''' MakeBody builds the aging table.
    ''' </summary>
    Dim aAgeTot(4) As Double

    Private Sub LookCustomer()
        ' The lookup form hands the chosen code back through SysVar.iStrData. Seeding it with a
        ' blank first means a stale value from an earlier lookup can't leak in.
        SysVar.iStrData = " "
        Dim frmChild As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        ' The text box is only overwritten when the lookup ends with OK, so cancelling keeps
        ' whatever code was typed.
        If frmChild.ShowDialog = DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        frmChild.Dispose()
    End Sub

    ''' <summary>
    ''' The checks run in order and stop at the first failure, so the user sees one message per
    ''' attempt: To date, From date, the range, then the customer code.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim lResult As Boolean = True

        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Date!", , "TO Invoice Date Validation")
            lResult = False
        End If
        If lResult Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Invoice Date!", , "From Invoice Date Validation")
                lResult = False
            End If
        End If

        If lResult Then
            Dim dFromDate As Date = C1DFromDate.Value
            Dim dTODate As Date = C1DToDate.Value
            ' Only the date parts are compared. A From date equal to the To date passes, which
            ' gives a one-day statement.
            If dFromDate.Date > dTODate.Date Then
                MsgBox("Error in Invoice Date Range!", , "Invoice Date Range Validation")
                lResult = False
            End If
        End If

        If lResult Then
            If TxtCust_Code.Text.ToString.Trim.Length = 0 Then
                MsgBox("Customer Code Required!", MsgBoxStyle.Critical, "Customer Code Validation")
                lResult = False
            End If
        End If

        Return lResult

    End Function

    ''' <summary>
    ''' Called with False while a statement is being generated and with True afterwards, so the user
    ''' can't start a second run or change the inputs while Pdoc is being filled.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnEmail.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
    End Sub

    ''' <summary>
    ''' The code is trimmed and padded again even when PrintStatements has already padded it, so
    ''' this method gets the same key whatever the caller passes.
    ''' </summary>
    Private Sub ClearResetAging(cCust As String)
        cCust = cCust.ToString.Trim
        cCust = SysFunc.FillInSpace(cCust.ToString, 20)

        For I = 1 To 4
            aAgeTot(I) = 0
        Next
        ' The field is replaced by the array that GetCustomerAgingAmount returns. The bad-debt
        ' check box is passed through, so the aging follows the same inclusion rule as the
        ' statement body.
        aAgeTot = DBFOpen.GetCustomerAgingAmount(aAgeTot, cCust.ToString, ChkBadDebt.Checked)

    End Sub


    Private Sub PrState_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Releases the preview document that every statement run builds into.
        Pdoc.Dispose()

        GC.Collect()
    End Sub

    Private Sub PrState_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter moves to the next control like Tab. Suppressing the key press keeps the Enter
            ' from also reaching the focused control.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrState_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadSysLogoFile()


        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Statements")
        ToolTip.SetToolTip(BtnPrint, "Print Statements directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Statements")
        ToolTip.SetToolTip(BtnEmail, "E-Mail Statement")
        ToolTip.SetToolTip(C1DFromDate, "Print From Invoice Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Invoice Date")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code you want print for or Print from - Press F5 or Double Click to Search / Browse Customer File")
        ' The default range covers the last 30 days up to today. For example, opening the form on
        ' the 31st gives a From date of the 1st.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        ' Validation comes first, so PrintStatements never runs with an empty date or customer
        ' code.
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)

            ' PrintStatements returns False both when there is nothing to print and when a query
            ' fails. A failed query has already shown its own error, so this message follows it in
            ' that case.
            If PrintStatements() Then
                Dim frmChild As PreviewNew
                frmChild = New PreviewNew(Pdoc, "Print Statement", False)
                frmChild.ShowDialog(Me)
                frmChild.Dispose()
                ' Clearing Pdoc after the modal preview closes lets the next run start from an
                ' empty document.
                Pdoc.Clear()
                GC.Collect()
            Else
                MsgBox("No statement data to print", MsgBoxStyle.Information, "Preview Statement")
            End If
            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)

            If PrintStatements() Then
                Dim frmChild As PreviewNew
                ' The third argument is True here and False in the preview handler. This is the
                ' only difference between the two buttons' use of PreviewNew.
                frmChild = New PreviewNew(Pdoc, "Print Statement", True)
                frmChild.Show(Me)
                frmChild.Dispose()
                Pdoc.Clear()
                GC.Collect()
                Me.Focus()
            Else
                MsgBox("No statement data to print", MsgBoxStyle.Information, "Print Statement")
            End If
            Cursor.Current = Cursors.Default
            BtnSet(True)
        End If
    End Sub

    Private Sub BtnEmail_Click(sender As Object, e As EventArgs) Handles BtnEmail.Click
        ' The user confirms before any data is read. Answering No leaves the form unchanged.
        If MsgBox("E-Mail Statement in PDF format?", MsgBoxStyle.YesNo, "E-Mail Statement") = MsgBoxResult.Yes Then
            If ValidateRepDataInput() Then
                Cursor.Current = Cursors.WaitCursor
                BtnSet(False)

                If PrintStatements() Then
                    Cursor.Current = Cursors.WaitCursor

                    Dim sMsg As String
                    Dim sTo As String
                    Dim sTo2 As String
                    Dim sTo3 As String

                    Dim sSubject As String

                    Dim frmStat As New FrmStatus
                    frmStat.Show("Creating PDF File.... Please wait.....")
                    ' The statement is written as STATE.PDF in the user data folder. The same file
                    ' name is passed to the e-mail form, so export has to finish before that form
                    ' opens.
                    Pdoc.Export(SysFunc.ReturnUserDataPath.ToString + "STATE.PDF", True)
                    Pdoc.Clear()

                    sTo = ""
                    sTo2 = ""
                    sTo3 = ""
                    ' The addresses start blank. With an empty code, or no matching customer row,
                    ' the e-mail form opens with no recipients.
                    Dim cCust As String = TxtCust_Code.Text.ToString.Trim
                    If cCust.ToString.Trim.Length > 0 Then
                        cCust = SysFunc.FillInSpace(cCust.ToString, 20)
                        Dim DsFax As New DataSet
                        Dim sSelText As String
                        Dim sFld As String = "CUST_ID, EMAIL, EMAIL2, EMAIL3"

                        sSelText = "SELECT " + sFld.ToString + " FROM CUSTOMER WHERE CUST_ID = @CUST_ID"

                        Try
                            Dim DaInv As New VistaDB.Provider.VistaDBDataAdapter
                            DaInv.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSelText.ToString, SysVar.TConn)
                            DaInv.SelectCommand.Parameters.AddWithValue("@CUST_ID", cCust.ToString)
                            DaInv.Fill(DsFax, "CUSTOMER")
                            DaInv.Dispose()
                        Catch sqlExc As Exception
                            MsgBox(sqlExc.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                            ' After a failed query an empty CUSTOMER table is added, so the loop
                            ' below runs zero times instead of failing on a missing table.
                            If Not DsFax.Tables.Contains("CUSTOMER") Then DsFax.Tables.Add("CUSTOMER")
                        End Try

                        ' Each row overwrites the three addresses, so if more than one customer
                        ' row matches, the last row's addresses are used.
                        For I As Integer = 0 To DsFax.Tables("CUSTOMER").Rows.Count - 1
                            sTo = DsFax.Tables("CUSTOMER").Rows(I).Item("EMAIL").ToString.Trim
                            sTo2 = DsFax.Tables("CUSTOMER").Rows(I).Item("EMAIL2").ToString.Trim
                            sTo3 = DsFax.Tables("CUSTOMER").Rows(I).Item("EMAIL3").ToString.Trim
                        Next
                        DsFax.Dispose()
                    End If
                    frmStat.Dispose()

                    sMsg = "STATEMENT Attached in PDF format"
                    sSubject = "Re: Statement of Accounts"
                    Dim frmChild3 As New EMail(sTo.ToString, sTo2.ToString, sTo3.ToString, sMsg, "STATE.PDF", sSubject.ToString)
                    frmChild3.ShowDialog(Me)
                    frmChild3.Dispose()
                    Me.Refresh()

                Else
                    MsgBox("No statement data to create E-Mail file with.", MsgBoxStyle.Information, "E-Mail Statement")
                End If
                BtnSet(True)
                GC.Collect()
                Cursor.Current = Cursors.Default
            End If
        End If

    End Sub

    Private Sub TxtCust_Code_DoubleClick(sender As Object, e As EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    Private Sub TxtCust_Code_Validating(sender As Object, e As CancelEventArgs) Handles TxtCust_Code.Validating
        ' The code is upper-cased before the lookup, matching how PrintStatements builds its key.
        Dim cID As String = TxtCust_Code.Text.ToString.ToUpper.Trim

        ' The name label is cleared and e-mail is disabled before the check. An empty code
        ' therefore leaves e-mail off without raising an error, and only a code that is on file
        ' turns it back on.
        LblCustName.ResetText()
        BtnEmail.Enabled = False
        If cID.ToString.Trim.Length > 0 Then
            cID = SysFunc.FillInSpace(cID.ToString, 20)

            ' An empty result means no CUSTOMER row has this CUST_ID. The COMPANY column supplies
            ' the name shown beside the code.
            Dim sName As String = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", cID.ToString, "COMPANY", "")
            sName = sName.ToString.Trim
            If sName.ToString.Trim.Length > 0 Then
                LblCustName.Text = sName.ToString.Trim
                BtnEmail.Enabled = True
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                ' Cancelling keeps focus in the text box. Because the box was just cleared, the
                ' user can leave it empty or type a valid code.
                e.Cancel = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' Sums every transaction type dated before the From date. It returns 0 when there are no rows
    ''' and Double.NaN when the query fails.
    ''' </summary>
    Private Function ReturnOpeningBalance(ByVal cCust As String, ByVal dFromDate As Date) As Double
        Dim nStartBal As Double = 0.0
        Dim sSelText As String
        Dim ds As New DataSet

        cCust = cCust.ToString.Trim
        cCust = SysFunc.FillInSpace(cCust.ToString, 20)

        ' The inner join to INVOICE keeps only transactions that have an invoice row, which the
        ' bad-debt filter below needs.
        sSelText = "SELECT SUM(TRANS.TOTAL) AS TOTALINV FROM TRANS INNER JOIN INVOICE ON TRANS.INVOICE = INVOICE.INVOICE WHERE"
        sSelText = sSelText.ToString + " TRANS.CUST_ID = @CUST_ID"
        ' The cut-off date is built into the SQL text by SysFunc.RetDBFromDateFormatTime, while
        ' the customer goes in as a parameter. The less-than test leaves the From date itself to
        ' the detail query.
        sSelText = sSelText.ToString + " AND TRANSDATE < '" + SysFunc.RetDBFromDateFormatTime(dFromDate.Date) + "'"
        ' With the check box cleared, transactions of invoices flagged as bad debt are left out of
        ' the opening balance. The detail rows are filtered the same way in FillStateDetail.
        If Not ChkBadDebt.Checked Then sSelText = sSelText.ToString + " AND INVOICE.BADDEBT = False"

        Cursor.Current = Cursors.WaitCursor

        Try
            Dim daTrans As New VistaDB.Provider.VistaDBDataAdapter
            daTrans.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSelText.ToString, SysVar.TConn)
            daTrans.SelectCommand.Parameters.AddWithValue("@CUST_ID", cCust.ToString)
            daTrans.Fill(ds, "TRANS")
            ' SUM returns a single row even when nothing matches, with a null total, so a customer
            ' with no earlier transactions keeps the starting 0.
            If Not IsDBNull(ds.Tables("TRANS").Rows(0).Item("TOTALINV")) Then
                nStartBal = ds.Tables("TRANS").Rows(0).Item("TOTALINV")
            End If
            daTrans.Dispose()
        Catch sqlExc As Exception
            MsgBox(sqlExc.Message, MsgBoxStyle.Critical, "Invoice Transaction Database Connection - SQL Error")
            ' NaN is used instead of 0 so that PrintStatements can tell a failed query from a zero
            ' balance.
            nStartBal = Double.NaN
        End Try

        ds.Dispose()

        Cursor.Current = Cursors.Default

        Return nStartBal

    End Function

    Private Function PrintStatements() As Boolean
        Cursor.Current = Cursors.WaitCursor

        Dim cCust As String
        Dim dFromDate As Date = C1DFromDate.Value
        Dim dToDate As Date = C1DToDate.Value
        ' Leading and trailing spaces are removed and the code is upper-cased before padding, so
        ' it matches the same key that the Validating handler checked.
        cCust = TxtCust_Code.Text.ToString.ToUpper.Trim
        If cCust.ToString.Length > 0 Then
            If cCust.ToString.Length < 20 Then cCust = SysFunc.FillInSpace(cCust.ToString, 20)
        End If

        ' The aging has to be loaded here, before MakeBody reads aAgeTot.
        ClearResetAging(cCust.ToString)
        Dim dStartBal As Double = ReturnOpeningBalance(cCust.ToString, dFromDate)
        If Double.IsNaN(dStartBal) Then Return False
        ' A balance above -0.05 and up to 0.05 is treated as zero. For example, 0.03 becomes 0.00
        ' and prints as a zero Balance Forward, while -0.05 itself stays as it is. This snapped
        ' value also decides below whether there is anything to print.
        If dStartBal > -0.05 And dStartBal <= 0.05 Then dStartBal = 0.0

        Dim sSelText As String
        Dim ds As New DataSet


        cCust = cCust.ToString.Trim
        cCust = SysFunc.FillInSpace(cCust.ToString, 20)

        sSelText = "SELECT TRANSDATE, CUST_ID, INVOICE, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, TOTAL, TRANSTYPE FROM TRANS WHERE"
        ' Both ends are inclusive, with From and To built by two different SysFunc date
        ' formatters. Together with the less-than test in ReturnOpeningBalance, each transaction
        ' counts either in the opening balance or in the detail, not in both.
        sSelText = sSelText.ToString + " (TRANSDATE BETWEEN '" + SysFunc.RetDBFromDateFormatTime(dFromDate.Date) + "' AND '" + SysFunc.RetDBDateFormatTime(dToDate.Date) + "')"
        sSelText = sSelText.ToString + " AND CUST_ID = @CUST_ID"
        ' Ordering by date and then invoice makes the running balance in FillStateDetail follow
        ' the transactions in time order.
        sSelText = sSelText.ToString + " ORDER BY TRANSDATE, INVOICE"

        Cursor.Current = Cursors.WaitCursor

        Try
            Dim daTrans As New VistaDB.Provider.VistaDBDataAdapter
            daTrans.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSelText.ToString, SysVar.TConn)
            daTrans.SelectCommand.Parameters.AddWithValue("@CUST_ID", cCust.ToString)
            ' Bad-debt rows are not filtered here. FillStateDetail drops them row by row through
            ' the invoice table.
            daTrans.Fill(ds, "TRANS")
            daTrans.Dispose()
        Catch sqlExc As Exception
            MsgBox(sqlExc.Message, MsgBoxStyle.Critical, "Invoice Transaction Database Connection - SQL Error")
            Return False
        End Try

        ' The run is skipped only when there are no rows in the range and the opening balance is
        ' zero. A customer with only a Balance Forward still gets a statement, and so does one
        ' whose rows are all filtered out later.
        If ds.Tables("TRANS").Rows.Count - 1 < 0 And dStartBal = 0 Then
            ds.Dispose()
            Return False
        Else
            Pdoc.AllowNonReflowableDocs = True
            Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
            Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
            Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
            Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"

            Pdoc.Style.FontName = "Times New Roman"
            Pdoc.Style.TextColor = Color.Blue
            ' Header and footer are set once before StartDoc and again after it. Each call assigns
            ' a new table to PageLayout.PageHeader or PageFooter, so the second pair replaces the
            ' first.
            MakeHeader()
            MakeFooter()
            Pdoc.StartDoc()
            MakeHeader()
            MakeFooter()
            ' The body needs the snapped opening balance so that the Balance Forward line and the
            ' running total start from the same figure.
            MakeBody(ds, dStartBal)

            ds.Dispose()
            ' EndDoc finishes the document that the preview, print and PDF export paths then use.
            Pdoc.EndDoc()
            Return True
        End If


    End Function

    Private Sub MakeBody(dsInv As DataSet, nOpen As Double)
        Dim rList As RenderTable = New RenderTable(Pdoc)

        ' The transaction table is rendered before the aging table, so the aging summary always
        ' follows the last transaction and the totals.
        rList = FillStateDetail(rList, dsInv, nOpen)
        rList.Style.GridLines.All = LineDef.Default
        rList.Style.GridLines.Horz = LineDef.Default
        rList.Style.GridLines.Vert = LineDef.Default

        Pdoc.RenderBlock(rList)

        Dim rAge As RenderTable = New RenderTable(Pdoc)
        rAge = MakeAgingLine(rAge)
        Pdoc.RenderBlock(rAge)

    End Sub

    Private Function FillStateDetail(rDetail As C1.C1Preview.RenderTable, dsInv As DataSet, nOpen As Double) As RenderTable

        rDetail.CellStyle.Padding.All = "1mm"
        rDetail.Style.FontSize = 10.0!
        ' Row 0 is a page header, so the column titles repeat on every page the table spans.
        rDetail.RowGroups(0, 1).Header = TableHeaderEnum.Page
        ' ... set header style to look different from the rest of the table
        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        ' ... fill in headers
        rDetail.Cells(0, 0).Text = "DATE"
        rDetail.Cells(0, 1).Text = "INVOICE #"
        rDetail.Cells(0, 2).Text = "UNIT # / PLATE #"
        rDetail.Cells(0, 3).Text = "TRANSACTION TYPE"
        rDetail.Cells(0, 4).Text = "AMOUNT"
        rDetail.Cells(0, 5).Text = "TOTAL"
        ' ... set columns with and resizing mode
        rDetail.Cols(0).Width = 1.1
        rDetail.Cols(1).Width = 1.0
        rDetail.Cols(2).Width = 1.3
        rDetail.Cols(3).Width = 1.7
        rDetail.Cols(4).Width = 1.1
        rDetail.Cols(5).Width = 1.1
        rDetail.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        rDetail.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rDetail.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Rows(0).Style.FontBold = True
        ' ... fill in cells
        Dim nRows As Integer = 1
        Dim nBalDue As Double = 0.0
        Dim nGSTTot As Double = 0.0
        Dim nPSTTot As Double = 0.0
        Dim nOTaxTot1 As Double = 0.0
        Dim nOTaxTot2 As Double = 0.0
        Dim nOTaxTot3 As Double = 0.0
        Dim nOTaxTot4 As Double = 0.0
        ' The running balance starts at the opening balance. Every printed transaction then adds
        ' its TOTAL to it.
        nBalDue = nOpen

        rDetail.Cells(1, 0).Text = Format(C1DFromDate.Value, "MMM dd, yyyy")
        rDetail.Cells(1, 1).SpanCols = 4
        rDetail.Cells(1, 1).Text = "Balance Forward"
        ' The Balance Forward row is dated with the From date and shows the opening balance in the
        ' TOTAL column, with its label spanning columns 1 to 4.
        rDetail.Cells(1, 5).Text = Format(nBalDue, "$###,###,##0.00")

        rDetail.Rows(1).Style.TextColor = Color.Blue
        rDetail.Rows(1).Style.FontSize = 10.0!
        nRows = nRows + 1

        Dim lPrint As Boolean
        Dim nPayments As Double = 0.0
        Dim nDebit As Double = 0.0
        Dim nCredit As Double = 0.0
        Dim nInvoice As Double = 0.0

        For I As Integer = 0 To dsInv.Tables("TRANS").Rows.Count - 1
            Dim nInv As Long
            nInv = dsInv.Tables("TRANS").Rows(I).Item("INVOICE")
            ' The invoice is looked up by number. Rows whose invoice isn't found are skipped and
            ' print nothing. After a successful Find, the BadDebt flag, unit number and plate
            ' number are read from TInvoiceTable.
            If TInvoiceTable.Find("INVOICE:" & nInv, "INVOICE_INVOICE", False, False) Then
                lPrint = True
                ' Bad-debt invoices are dropped unless the check box is set. Such rows affect
                ' neither the tax totals nor the balance.
                If Not ChkBadDebt.Checked AndAlso DBFOpen.GetBooleanData(TInvoiceTable, "BadDebt") Then lPrint = False
                If lPrint Then
                    ' Taxes are summed only for invoices, credit notes and debit notes, never for
                    ' payments. Each sum is rounded to cents after every addition, so it can't
                    ' drift from the printed amounts.
                    If (dsInv.Tables("TRANS").Rows(I).Item("TRANSTYPE") = "Y" Or dsInv.Tables("TRANS").Rows(I).Item("TRANSTYPE") = "X" Or dsInv.Tables("TRANS").Rows(I).Item("TRANSTYPE") = "I") Then
                        nGSTTot = nGSTTot + dsInv.Tables("TRANS").Rows(I).Item("GST")
                        nGSTTot = Math.Round(nGSTTot, 2)
                        nPSTTot = nPSTTot + dsInv.Tables("TRANS").Rows(I).Item("PST")
                        nPSTTot = Math.Round(nPSTTot, 2)
                        nOTaxTot1 = nOTaxTot1 + dsInv.Tables("TRANS").Rows(I).Item("OTHERTAX1")
                        nOTaxTot1 = Math.Round(nOTaxTot1, 2)
                        nOTaxTot2 = nOTaxTot2 + dsInv.Tables("TRANS").Rows(I).Item("OTHERTAX2")
                        nOTaxTot2 = Math.Round(nOTaxTot2, 2)
                        nOTaxTot3 = nOTaxTot3 + dsInv.Tables("TRANS").Rows(I).Item("OTHERTAX3")
                        nOTaxTot3 = Math.Round(nOTaxTot3, 2)
                        nOTaxTot4 = nOTaxTot4 + dsInv.Tables("TRANS").Rows(I).Item("OTHERTAX4")
                        nOTaxTot4 = Math.Round(nOTaxTot4, 2)
                    End If
                    If Not IsDBNull(dsInv.Tables("TRANS").Rows(I).Item("TRANSDATE")) Then rDetail.Cells(nRows, 0).Text = Format(dsInv.Tables("TRANS").Rows(I).Item("TRANSDATE"), "MMM dd, yyyy")
                    rDetail.Cells(nRows, 1).Text = nInv
                    Select Case dsInv.Tables("TRANS").Rows(I).Item("TRANSTYPE")
                        Case "I"
                            rDetail.Cells(nRows, 2).Text = DBFOpen.GetStrData(TInvoiceTable, "UnitNo").ToString.Trim & "       " & DBFOpen.GetStrData(TInvoiceTable, "PlateNo").ToString.Trim
                            rDetail.Cells(nRows, 3).Text = "Invoice"
                            nInvoice = nInvoice + dsInv.Tables("TRANS").Rows(I).Item("TOTAL")
                        Case "Y"
                            rDetail.Cells(nRows, 3).Text = "Credit Note"
                            nCredit = nCredit + dsInv.Tables("TRANS").Rows(I).Item("TOTAL")
                        Case "X"
                            rDetail.Cells(nRows, 3).Text = "Debit Note"
                            nDebit = nDebit + dsInv.Tables("TRANS").Rows(I).Item("TOTAL")
                        Case "P"
                            rDetail.Cells(nRows, 3).Text = "Payment Recceived"
                            nPayments = nPayments + dsInv.Tables("TRANS").Rows(I).Item("TOTAL")
                    End Select
                    rDetail.Cells(nRows, 4).Text = Format(dsInv.Tables("TRANS").Rows(I).Item("TOTAL"), "$###,###,##0.00")
                    ' TOTAL is added as stored for every type, so the running balance depends on
                    ' credit notes and payments carrying their own sign. For example, with 100.00
                    ' forward, an invoice of 50.00 and a payment stored as -30.00, the TOTAL
                    ' column shows 150.00 and then 120.00.
                    nBalDue = nBalDue + dsInv.Tables("TRANS").Rows(I).Item("TOTAL")
                    rDetail.Cells(nRows, 5).Text = Format(nBalDue, "$###,###,##0.00")

                    rDetail.Rows(nRows).Style.FontSize = 10.0!
                    nRows = nRows + 1
                End If
            End If

        Next

        Dim l As Integer = nRows
        ' Short statements are padded with blank rows so the totals start low on the page. For
        ' example, with nRows at 5 the loop runs 14 times (5 to 18) and leaves nRows at 19.
        If l < 18 Then
            For I As Integer = l To 18
                rDetail.Cells(nRows, 1).Text = " "
                nRows = nRows + 1
            Next
        End If

        rDetail.Cells(nRows, 0).SpanCols = 6
        rDetail.Cells(nRows, 1).Text = " "
        nRows = nRows + 1
        ' The GST part is always printed, even at zero, using the label in force on the To date.
        ' The PST and other-tax parts are added only when their totals are above zero.
        Dim sGST As String = SysFunc.GetTaxText("GST", CDate(C1DToDate.Text).Date).ToString.Trim + " Included: " + Format(nGSTTot, "$###,###,##0.00")
        If nPSTTot > 0 Then sGST = sGST.ToString + "     " + SysVar.iPstText.ToString.Trim + " Included: " + Format(nPSTTot, "$###,###,##0.00")
        If nOTaxTot1 > 0 Then sGST = sGST.ToString + "       " + SysVar.iOtherTax1Text.ToString.Trim + " Included: " + Format(nOTaxTot1, "$###,###,##0.00")
        If nOTaxTot2 > 0 Then sGST = sGST.ToString + "     " + SysVar.iOtherTax2Text.ToString.Trim + " Included: " + Format(nOTaxTot2, "$###,###,##0.00")
        If nOTaxTot3 > 0 Then sGST = sGST.ToString + "     " + SysVar.iOtherTax3Text.ToString.Trim + " Included: " + Format(nOTaxTot3, "$###,###,##0.00")
        If nOTaxTot4 > 0 Then sGST = sGST.ToString + "     " + SysVar.iOtherTax4Text.ToString.Trim + " Included: " + Format(nOTaxTot4, "$###,###,##0.00")
        rDetail.Cells(nRows, 0).SpanCols = 6
        rDetail.Cells(nRows, 0).Style.TextAlignHorz = AlignHorzEnum.Left
        rDetail.Cells(nRows, 0).Text = sGST.ToString
        rDetail.Rows(nRows).Style.TextColor = Color.Blue
        rDetail.Rows(nRows).Style.FontBold = True
        rDetail.Rows(nRows).Style.FontSize = 11.0!
        nRows = nRows + 1
        rDetail.Cells(nRows, 0).SpanCols = 5
        rDetail.Cells(nRows, 0).Style.TextAlignHorz = AlignHorzEnum.Right
        ' The closing figure is the final running balance, that is, the opening balance plus every
        ' transaction printed above.
        rDetail.Cells(nRows, 0).Text = "STATEMENT - TRANSACTIONS TOTAL TO: " + Format(C1DToDate.Value, "MMM dd, yyyy")
        rDetail.Cells(nRows, 5).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cells(nRows, 5).Text = Format(nBalDue, "$###,###,##0.00")
        rDetail.Rows(nRows).Style.TextColor = Color.Blue
        rDetail.Rows(nRows).Style.FontBold = True
        nRows = nRows + 1

        rDetail.Cells(nRows, 0).SpanCols = 6
        rDetail.Cells(nRows, 0).Text = "  "

        nRows = nRows + 1
        rDetail.Cells(nRows, 0).SpanCols = 5
        rDetail.Cells(nRows, 0).Style.TextAlignHorz = AlignHorzEnum.Right
        ' The invoice and payment totals always print. The debit and credit note lines below
        ' appear only when their totals are non-zero, so the block is two to four rows long.
        rDetail.Cells(nRows, 0).Text = "Total Invoice Amount for the period: "
        rDetail.Rows(nRows).Style.TextColor = Color.Blue
        rDetail.Rows(nRows).Style.FontBold = True
        rDetail.Rows(nRows).Style.FontSize = 10.0!
        rDetail.Cells(nRows, 5).Text = Format(nInvoice, "$###,###,##0.00")

        nRows = nRows + 1
        If nDebit <> 0 Then
            rDetail.Cells(nRows, 0).SpanCols = 5
            rDetail.Cells(nRows, 0).Style.TextAlignHorz = AlignHorzEnum.Right
            rDetail.Cells(nRows, 0).Text = "Total Debit Note for the period: "
            rDetail.Rows(nRows).Style.TextColor = Color.Blue
            rDetail.Rows(nRows).Style.FontBold = True
            rDetail.Rows(nRows).Style.FontSize = 10.0!
            rDetail.Cells(nRows, 5).Text = Format(nDebit, "$###,###,##0.00")
            nRows = nRows + 1
        End If
        If nCredit <> 0 Then
            rDetail.Cells(nRows, 0).SpanCols = 5
            rDetail.Cells(nRows, 0).Style.TextAlignHorz = AlignHorzEnum.Right
            rDetail.Cells(nRows, 0).Text = "Total Credit Note for the period: "
            rDetail.Rows(nRows).Style.TextColor = Color.Blue
            rDetail.Rows(nRows).Style.FontBold = True
            rDetail.Rows(nRows).Style.FontSize = 10.0!
            rDetail.Cells(nRows, 5).Text = Format(nCredit, "$###,###,##0.00")
            nRows = nRows + 1
        End If

        rDetail.Cells(nRows, 0).SpanCols = 5
        rDetail.Cells(nRows, 0).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cells(nRows, 0).Text = "Total Payments (Receipts) for the period: "
        rDetail.Rows(nRows).Style.TextColor = Color.Blue
        rDetail.Rows(nRows).Style.FontBold = True
        rDetail.Rows(nRows).Style.FontSize = 10.0!
        rDetail.Cells(nRows, 5).Text = Format(nPayments, "$###,###,##0.00")
        nRows = nRows + 1
        rDetail.Cells(nRows, 0).SpanCols = 6
        rDetail.Cells(nRows, 0).Text = "  "
        nRows = nRows + 1
        rDetail.Cells(nRows, 0).SpanCols = 6
        rDetail.Cells(nRows, 0).Text = "  "


        Return rDetail
    End Function

    Private Sub MakeHeader()
        ' The header table is assigned to PageLayout.PageHeader, so it repeats at the top of every
        ' page.
        Dim rTop As RenderTable = New RenderTable(Pdoc)
        ' ... get page layout object
        Dim pl As C1.C1Preview.PageLayout = Pdoc.PageLayout
        ' ... and set the header for the document
        pl.PageHeader = rTop
        rTop.Style.Borders.Bottom = LineDef.Default
        rTop.Style.Spacing.Bottom = ".5mm"
        rTop.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rTop.Cols(2).SizingMode = TableSizingModeEnum.Auto
        rTop.Cols(3).SizingMode = TableSizingModeEnum.Auto

        rTop.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rTop.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        rTop.Style.MeasureTrailingSpaces = True
        Dim PrtDir As String
        PrtDir = SysFunc.ReturnUserDataPath.ToString
        Dim rImg As New C1.C1Preview.RenderImage
        ' The logo is copied into a new Bitmap and the loaded image is disposed, which releases
        ' Logo.Bmp while the copy stays with the render image. If the file is missing, the error
        ' is not caught here.
        Using fImg As Image = Bitmap.FromFile(PrtDir.ToString + "Logo.Bmp")
            rImg.Image = New Bitmap(fImg)
        End Using
        rImg.Height = "2.25cm"
        ' The first two rows, which hold the logo, the client name and the address block, are
        ' marked as a page header of the table.
        rTop.RowGroups(0, 2).Header = TableHeaderEnum.Page
        rTop.Cells(0, 0).RenderObject = rImg
        rTop.Cells(0, 0).SpanRows = 4
        rTop.Cells(0, 1).Text = SysVar.iClientName.ToString.Trim
        rTop.Cells(0, 1).Style.TextColor = Color.Red
        rTop.Cells(0, 1).Style.FontSize = 18.0!
        rTop.Cells(0, 1).Style.FontUnderline = True

        Dim sCityProv As String = ""
        Dim sPhFax As String = ""
        Dim sAdd1 As String = ""
        Dim sAdd2 As String = ""
        Dim sWeb As String = ""
        Dim lOpen As Boolean = True
        Dim VSDset As New DataSet
        Dim sSelText As String = "SELECT COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE FROM SYSVALUE"
        ' This loops until the fill succeeds or the user cancels. Every failure shows a message box
        ' and, on Retry, tries again.
        While lOpen
            Try
                Dim c As New VistaDB.Provider.VistaDBDataAdapter
                c.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSelText.ToString, SysVar.TConn)
                c.Fill(VSDset, "SYSVALUE")
                lOpen = False
                c.Dispose()
            Catch sqlExc As Exception
                If MsgBox(sqlExc.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOpen = False
                    If Not VSDset.Tables.Contains("SYSVALUE") Then VSDset.Tables.Add("SYSVALUE")
                End If
            End Try
        End While
        ' If SYSVALUE has several rows, the address, phone and web lines come from the last one.
        For I As Integer = 0 To VSDset.Tables("SYSVALUE").Rows.Count - 1
            sAdd1 = VSDset.Tables("SYSVALUE").Rows(I).Item("ADDR1").ToString.Trim
            If VSDset.Tables("SYSVALUE").Rows(I).Item("ADDR2").ToString.Trim.Length > 0 Then sAdd1 = sAdd1 + "   " + VSDset.Tables("SYSVALUE").Rows(I).Item("ADDR2").ToString.Trim
            sCityProv = CityProv(VSDset.Tables("SYSVALUE").Rows(I).Item("CITY").ToString, VSDset.Tables("SYSVALUE").Rows(I).Item("PROVINCE").ToString, "").ToString.Trim
            sCityProv = sCityProv + " " + VSDset.Tables("SYSVALUE").Rows(I).Item("POSTALCODE").ToString.Trim

            sPhFax = "Telephone " + SysFunc.ReturnPhoneFormat(VSDset.Tables("SYSVALUE").Rows(I).Item("PHONE").ToString).ToString.Trim
            If VSDset.Tables("SYSVALUE").Rows(I).Item("FAX").ToString.Trim.Length > 0 Then sPhFax = sPhFax + "   FAX  " + SysFunc.ReturnPhoneFormat(VSDset.Tables("SYSVALUE").Rows(I).Item("FAX").ToString).ToString.Trim

            sWeb = ""
            If VSDset.Tables("SYSVALUE").Rows(I).Item("EMAIL").ToString.Trim.Length > 0 Then
                sWeb = sWeb + VSDset.Tables("SYSVALUE").Rows(I).Item("EMAIL").ToString.Trim
            End If
            If VSDset.Tables("SYSVALUE").Rows(I).Item("WEBSITE").ToString.Trim.Length > 0 Then
                sWeb = sWeb + "  " + VSDset.Tables("SYSVALUE").Rows(I).Item("WEBSITE").ToString.Trim
            End If
            sWeb = sWeb.ToString.Trim
        Next
        VSDset.Dispose()

        rTop.Cells(1, 1).Style.FontSize = 8.0!
        ' Address, city line, phones and web details go into one cell, one line each, spanning the
        ' four rows beside the logo.
        rTop.Cells(1, 1).Text = sAdd1.ToString.Trim + ControlChars.NewLine + sCityProv.ToString.Trim + ControlChars.NewLine + sPhFax.ToString.Trim + ControlChars.NewLine + sWeb.ToString.Trim
        rTop.Cells(1, 1).SpanRows = 4
        rTop.Cells(1, 1).Style.FontItalic = True
        rTop.Cells(1, 1).Style.TextAlignVert = AlignVertEnum.Center
        ' Runs of spaces, together with MeasureTrailingSpaces, keep column 2 at a fixed width even
        ' though it has no visible text.
        rTop.Cells(1, 2).Text = "                   "
        rTop.Cells(2, 2).Text = "                   "
        rTop.Cells(3, 2).Text = "                   "
        rTop.Cols(2).Style.FontBold = True
        rTop.Cols(3).Style.FontBold = True
        rTop.Cells(4, 2).Text = " "

        Dim rSub As RenderTable = New RenderTable(Pdoc)
        rSub = MakeSubHeader(rSub)
        rTop.Cells(5, 0).SpanCols = 3
        ' Row 5 carries the statement title, customer block and period, spanning all three columns
        ' under the logo and address.
        rTop.Cells(5, 0).RenderObject = rSub

    End Sub

    Private Function MakeSubHeader(rTop As RenderTable) As RenderTable
        ' ... set page numbering style
        rTop.PageNumberingChange = New PageNumberingChange(PageNumberingChangeModeEnum.PageIndex, 1)
        ' ... alignment
        rTop.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        ' ... set cell padding
        rTop.Rows(0).CellStyle.Padding.All = "1mm"
        ' ... set header repeat style
        rTop.RowGroups(0, 2).Header = TableHeaderEnum.Page
        rTop.Rows(0).Style.Borders.Top = LineDef.Default
        rTop.Rows(0).Style.Borders.Bottom = LineDef.Default
        rTop.Rows(0).Style.Borders.Right = LineDef.Default
        rTop.Rows(0).Style.Borders.Left = LineDef.Default
        rTop.Cells(0, 1).Style.Borders.Left = LineDef.Default

        rTop.Rows(0).Style.BackColor = Color.LightGray
        ' ... set header labels
        rTop.Cells(0, 0).SpanCols = 2
        ' The title spans both columns of row 0. Row 1 puts the customer address on the left and
        ' the statement period on the right.
        rTop.Cells(0, 0).Text = "STATEMENT OF ACCOUNT"
        rTop.Rows(0).Style.FontBold = True
        rTop.Rows(0).Style.FontSize = 14.0!
        rTop.Rows(0).Style.TextColor = Color.Red
        Dim rCustList As RenderTable = New RenderTable(Pdoc)
        rCustList = FillCustInfo(rCustList)

        Dim rStateList As RenderTable = New RenderTable(Pdoc)
        rStateList = FillStateInfo(rStateList)

        rTop.Cells(1, 0).RenderObject = rCustList
        rTop.Cells(1, 1).RenderObject = rStateList


        Return rTop

    End Function

    Private Sub MakeFooter()
        Dim rBot As RenderTable = New RenderTable(Pdoc)
        ' ... get page layout object
        Dim pl As C1.C1Preview.PageLayout = Pdoc.PageLayout
        pl.PageFooter = rBot

        ' The registration line appears only when a GST label is set, with the number read from
        ' SYSVALUE through GSTNO.
        If SysVar.iGstText.ToString.Trim.Length > 0 Then
            rBot.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Left
            rBot.Cells(0, 0).Text = SysVar.iGstText.ToString.Trim + " #: " + DBFOpen.ReturnSysValueString("GSTNO").ToString.Trim
            rBot.Cells(0, 0).Style.FontBold = True
            rBot.Cells(0, 0).Style.FontSize = 10.0!
        End If

        rBot.Cells(0, 1).Text = "Thank you for your business!"
        rBot.Cells(0, 1).Style.TextAlignHorz = AlignHorzEnum.Right
        rBot.Cells(0, 1).Style.FontBold = True
        rBot.Cells(0, 1).Style.FontItalic = True
        rBot.Cells(0, 1).Style.FontSize = 10.0!

        ' [PageNo] and [PageCount] are tags that the preview engine fills in when pages are laid
        ' out, giving, for example, "Page: 2 of 3".
        rBot.Cells(0, 2).Text = "Page: [PageNo] of [PageCount]"
        rBot.Cells(0, 2).Style.TextAlignHorz = AlignHorzEnum.Right
        rBot.Cells(0, 2).Style.FontBold = True
        rBot.Cells(0, 2).Style.FontSize = 10.0!

    End Sub

    Private Function MakeAgingLine(rFoot As RenderTable) As RenderTable
        rFoot.Rows(0).Style.TextColor = Color.Black
        rFoot.Rows(0).Style.BackColor = Color.LightGray
        ' ... fill in header row
        rFoot.Cells(0, 0).SpanCols = 5
        ' The aging is dated today, not with the To date, so it shows what is outstanding now
        ' whatever range the statement covers.
        rFoot.Cells(0, 0).Text = "Outstanding as of: " + Format(Now.Date, "MMM dd, yyyy")
        rFoot.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rFoot.Cells(0, 0).Style.FontSize = 10.0!
        rFoot.Rows(0).Style.FontBold = True
        rFoot.Rows(0).Style.Borders.Top = LineDef.Default
        rFoot.Rows(0).Style.Borders.Bottom = LineDef.Default
        rFoot.Rows(0).Style.Borders.Right = LineDef.Default
        rFoot.Rows(0).Style.Borders.Left = LineDef.Default

        rFoot.Cells(1, 0).Text = "0 to 30 Days"
        rFoot.Cells(1, 1).Text = "31 to 60 Days"
        rFoot.Cells(1, 2).Text = "61 to 90 Days"
        rFoot.Cells(1, 3).Text = "91 Plus Days"
        rFoot.Cells(1, 4).Text = "Total Outstanding"
        rFoot.Rows(1).Style.BackColor = Color.LightGray
        rFoot.Rows(1).Style.Borders.Top = LineDef.Default
        rFoot.Rows(1).Style.Borders.Bottom = LineDef.Default
        rFoot.Rows(1).Style.Borders.Right = LineDef.Default
        rFoot.Rows(1).Style.Borders.Left = LineDef.Default
        rFoot.Cells(1, 0).Style.Borders.Right = LineDef.Default
        rFoot.Cells(1, 1).Style.Borders.Right = LineDef.Default
        rFoot.Cells(1, 2).Style.Borders.Right = LineDef.Default
        rFoot.Cells(1, 3).Style.Borders.Right = LineDef.Default

        rFoot.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rFoot.Cols(1).SizingMode = TableSizingModeEnum.Auto
        rFoot.Cols(2).SizingMode = TableSizingModeEnum.Auto
        rFoot.Cols(3).SizingMode = TableSizingModeEnum.Auto
        rFoot.Cols(4).SizingMode = TableSizingModeEnum.Auto
        rFoot.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Center
        rFoot.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rFoot.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Center
        rFoot.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Center
        rFoot.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Center

        rFoot.Rows(1).Style.FontBold = True
        rFoot.Rows(1).Style.FontSize = 10.0!
        ' The total is the sum of the four buckets. For example, 120.00, 0.00, 35.50 and 0.00 give
        ' a Total Outstanding of 155.50.
        Dim dTot As Double = aAgeTot(1) + aAgeTot(2) + aAgeTot(3) + aAgeTot(4)
        rFoot.Cells(2, 0).Text = Format(aAgeTot(1), "$###,###,##0.00")
        rFoot.Cells(2, 1).Text = Format(aAgeTot(2), "$###,###,##0.00")
        rFoot.Cells(2, 2).Text = Format(aAgeTot(3), "$###,###,##0.00")
        rFoot.Cells(2, 3).Text = Format(aAgeTot(4), "$###,###,##0.00")
        rFoot.Cells(2, 4).Text = Format(dTot, "$###,###,##0.00")
        rFoot.Rows(2).Style.TextColor = Color.Black
        rFoot.Rows(2).Style.FontBold = True
        rFoot.Rows(2).Style.FontSize = 10.0!
        rFoot.Cells(2, 0).Style.Borders.Right = LineDef.Default
        rFoot.Cells(2, 1).Style.Borders.Right = LineDef.Default
        rFoot.Cells(2, 2).Style.Borders.Right = LineDef.Default
        rFoot.Cells(2, 3).Style.Borders.Right = LineDef.Default
        rFoot.Rows(2).Style.Borders.Top = LineDef.Default
        rFoot.Rows(2).Style.Borders.Bottom = LineDef.Default
        rFoot.Rows(2).Style.Borders.Right = LineDef.Default
        rFoot.Rows(2).Style.Borders.Left = LineDef.Default

        Return rFoot
    End Function

    Private Function FillCustInfo(rCust As C1.C1Preview.RenderTable) As RenderTable
        ' Slots 1 to 6 hold the address lines and start as a single space, which counts as empty
        ' once trimmed. Slot 0 is not used.
        Dim rCustInfo(6) As String
        Dim cCity As String
        Dim cCust As String = TxtCust_Code.Text.ToString.Trim
        Dim I As Integer
        Dim J As Integer
        For I = 1 To 6
            rCustInfo(I) = " "
        Next
        cCust = SysFunc.FillInSpace(cCust.ToString, 20)
        Dim VSDCust As New DataSet
        Dim sSelText As String
        Dim sChoice As String = "CUST_ID, COMPANY, COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE"
        sSelText = "SELECT " + sChoice.ToString + " FROM CUSTOMER WHERE CUST_ID = @CUST_ID"
        Try
            Dim c As New VistaDB.Provider.VistaDBDataAdapter
            c.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSelText.ToString, SysVar.TConn)
            c.SelectCommand.Parameters.AddWithValue("@CUST_ID", cCust.ToString)
            c.Fill(VSDCust, "CUSTOMER")
            c.Dispose()
        Catch sqlExc As Exception
            MsgBox(sqlExc.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
            If Not VSDCust.Tables.Contains("CUSTOMER") Then VSDCust.Tables.Add("CUSTOMER")
        End Try
        ' J only moves forward past optional lines that have text, so a missing COMP2 or ADDR2
        ' leaves no gap. Company, COMP2, ADDR1, ADDR2 and the city line fill at most five slots.
        For I = 0 To VSDCust.Tables("CUSTOMER").Rows.Count - 1
            J = 1
            rCustInfo(J) = VSDCust.Tables("CUSTOMER").Rows(I).Item("COMPANY").ToString.Trim
            J = J + 1
            If VSDCust.Tables("CUSTOMER").Rows(I).Item("COMP2").ToString.Trim.Length > 0 Then
                rCustInfo(J) = VSDCust.Tables("CUSTOMER").Rows(I).Item("COMP2").ToString.Trim
                J = J + 1
            End If
            rCustInfo(J) = VSDCust.Tables("CUSTOMER").Rows(I).Item("ADDR1").ToString.Trim
            J = J + 1
            If VSDCust.Tables("CUSTOMER").Rows(I).Item("ADDR2").ToString.Trim.Length > 0 Then
                rCustInfo(J) = VSDCust.Tables("CUSTOMER").Rows(I).Item("ADDR2").ToString.Trim
                J = J + 1
            End If
            cCity = SysFunc.CityProv(VSDCust.Tables("CUSTOMER").Rows(I).Item("CITY").ToString, VSDCust.Tables("CUSTOMER").Rows(I).Item("PROVINCE").ToString, VSDCust.Tables("CUSTOMER").Rows(I).Item("POSTALCODE").ToString)
            ' The city line is kept only when it is longer than one character after trimming, so a
            ' bare separator from SysFunc.CityProv is dropped.
            If cCity.ToString.Trim.Length > 1 Then rCustInfo(J) = cCity.ToString
        Next
        VSDCust.Dispose()

        rCust.Cells(0, 0).Text = " "
        Dim nRows As Integer = 1
        J = 1
        ' Blank slots are skipped and the lines move up. For example, company, ADDR1 and city
        ' alone land in rows 1 to 3, followed by one blank row. With no customer row, only the
        ' blank rows are printed.
        Do While J <= 6
            If rCustInfo(J).ToString.Trim.Length > 0 Then
                rCust.Cells(nRows, 0).Text = rCustInfo(J).ToString.Trim
                nRows = nRows + 1
            End If
            J = J + 1
        Loop
        rCust.Cells(nRows, 0).Text = " "

        rCust.Style.FontBold = True

        Return rCust
    End Function

    Private Function FillStateInfo(vInfo As RenderTable) As RenderTable

        vInfo.Cols(0).SizingMode = TableSizingModeEnum.Auto
        vInfo.Cols(0).CellStyle.Padding.Left = "1mm"
        vInfo.Cols(1).CellStyle.Padding.Left = "2mm"
        vInfo.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        vInfo.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Left
        vInfo.Cols(0).Style.FontBold = True
        vInfo.Cols(1).Style.FontBold = True
        vInfo.Cells(0, 0).Text = " "
        vInfo.Cells(1, 0).Text = "Statement From: "
        ' The period uses the same From and To values as the detail query, so the heading matches
        ' the rows listed.
        vInfo.Cells(1, 1).Text = Format(C1DFromDate.Value, "MMM dd, yyyy") + " To: " + Format(C1DToDate.Value, "MMM dd, yyyy")
        vInfo.Rows(1).Style.FontSize = 10.0!

        vInfo.Style.FontBold = True
        vInfo.Style.FontSize = 10.0!

        Return vInfo
    End Function

End Class
