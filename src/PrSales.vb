' Builds a printed or previewed list of closed, non-void invoices in a chosen invoice date range,
' grouped by customer with subtotals and a grand total, optionally for one customer and optionally
' including bad debts. The preview and print buttons validate the dates, call PrintTaxDet to fill
' the shared Pdoc document, generate it, hand it to a PreviewNew window, then clear it.
' PrintTaxDet reads INVOICE through SysVar.TConn and, for each invoice row, calls GetAmountPaid,
' which queries TRANS for that invoice. The customer box is checked against CUSTOMER when it is
' left, and it can be filled from a lookup dialog that returns its choice in SysVar.iStrData.
' Option Compare Text makes the string comparisons below case-insensitive, including the
' customer-change test and the TRANSTYPE test.
Option Compare Text
Imports C1.C1Preview
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Provider

''' <summary>
''' State shared between the methods is the Pdoc document and the date and customer controls; both
''' query methods read the dates straight from the controls instead of taking them as parameters.
''' </summary>
Public Class PrSales

#Region "Form Code"
    ''' <summary>
    ''' Opens the customer lookup seeded with the current code; the dialog passes its selection back
    ''' through SysVar.iStrData, which is reset first so a value left by an earlier lookup is not
    ''' reused. The code box only changes when the dialog returns OK.
    ''' </summary>
    Private Sub LookCustomer()
        SysVar.iStrData = " "
        Dim FLookup As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        If FLookup.ShowDialog() = DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        FLookup.Dispose()
    End Sub
    ''' <summary>
    ''' The report document is disposed only here; the preview and print handlers just clear it
    ''' between runs.
    ''' </summary>
    Private Sub PrSales_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Pdoc.Dispose()
        GC.Collect()
    End Sub
    Private Sub PrSales_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into Tab to move from field to field, and suppressing the key stops the
        ' Enter from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub PrSales_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ToolTip.SetToolTip(BtnExit, "Close and Exit Print Sales and Payment List by Invoice Date")
        Me.ToolTip.SetToolTip(BtnPrint, "Print Sales and Payment List by Invoice Date directly to Printer")
        Me.ToolTip.SetToolTip(BtnPreview, "Preview Sales and Payment List by Invoice Date")
        Me.ToolTip.SetToolTip(C1DFromDate, "Print From Invoice Date")
        Me.ToolTip.SetToolTip(ChkBadDebt, "Include Invoices Marked as Bad Debt")
        Me.ToolTip.SetToolTip(C1DToDate, "Print To Invoice Date")
        Me.ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")

        TxtCust_Code.Clear()
        ' From defaults to 30 days before today and To to today, both without a time part.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now().Date)
        C1DToDate.Value = Now().Date
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Checks the To date, then the From date, then their order, stopping at the first failure so
    ''' only one message shows; equal dates pass because only From later than To is rejected.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim Result As Boolean = True

        'Validate data input
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            Result = False
        End If
        If Result = True Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
                Result = False
            End If
        End If

        If Result = True Then
            Dim lFromDate As Date = C1DFromDate.Value
            Dim lToDate As Date = C1DToDate.Value
            If lFromDate.Date > lToDate.Date Then 'Is the From Date greater than TO Date?
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                Result = False
            End If
        End If

        Return Result
    End Function
    ''' <summary>
    ''' Enables or disables the buttons and range inputs together so input is locked while a report
    ''' is built; ChkBadDebt is not part of this set.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet

        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet

    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was shown as a dialog.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' The False argument to PreviewNew and the modal ShowDialog are the only differences from the
    ''' print path.
    ''' </summary>
    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() = False Then Exit Sub
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        BtnSet(False)

        Call PrintTaxDet()
        ' Generate must come after PrintTaxDet, which only sets up the page header and adds the
        ' table to the body.
        Pdoc.Generate()

        Dim Pview As New PreviewNew(Pdoc, "Print Sales and Payment List by Invoice Date List", False)
        Pview.ShowDialog(Me)
        Pview.Dispose()
        ' Clearing empties the document so the next PrintTaxDet run starts without the previous
        ' table.
        Pdoc.Clear()

        GC.Collect()
        BtnSet(True)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' Same sequence as preview, but True is passed to PreviewNew and the window is shown
    ''' modelessly.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() = False Then Exit Sub
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        BtnSet(False)

        Call PrintTaxDet()
        Pdoc.Generate()

        Dim Pview As New PreviewNew(Pdoc, "Print Sales and Payment List by Invoice Date List", True)
        Pview.Show(Me)
        Pview.Dispose()
        Pdoc.Clear()

        GC.Collect()
        Me.Focus()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        BtnSet(True)
    End Sub
    Private Sub TxtCust_Code_DoubleClick(sender As Object, e As EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub
    Private Sub TxtCust_Code_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub
    ''' <summary>
    ''' Upper-cases and trims the code, passes it through SysFunc.FillInSpace with width 20, then
    ''' looks up COMPANY in CUSTOMER. An empty box is accepted and means all customers. An unknown
    ''' code clears the box and cancels validation, which keeps focus in it.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim lCustID As String = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()
        If lCustID.ToString.Trim.Length > 0 Then
            lCustID = SysFunc.FillInSpace(lCustID.ToString, 20)
            Dim CustName As String = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", lCustID.ToString, "COMPANY", "").ToString.Trim
            If CustName.ToString.Trim.Length > 0 Then
                LblCustName.Text = CustName.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                e.Cancel = True
            End If
        End If
    End Sub
#End Region

#Region "Print Function"
    ''' <summary>
    ''' Builds the whole report into Pdoc: a page header table RBPa and a body table RBP whose first
    ''' row repeats on each page. Indexes 1 to 7 of both arrays hold, in order, taxable total, GST,
    ''' PST, other tax, total, paid and balance, matching columns 2 to 8; element 0 is unused. lCTPS
    ''' accumulates the current customer and is added to lGTPS when the customer changes and once
    ''' more after the loop.
    ''' </summary>
    Private Sub PrintTaxDet()
        Dim lcRow As Integer
        Dim lCustPrintName As String
        Dim lCustValue As String
        Dim lGTPS(7) As Double
        Dim lCTPS(7) As Double

        'Work out the Range
        lCustValue = TxtCust_Code.Text.ToString.Trim
        ' Codes of 20 characters or more are left as typed; shorter ones go through FillInSpace,
        ' as in the Validating handler.
        If lCustValue.ToString.Length > 0 AndAlso lCustValue.ToString.Length < 20 Then lCustValue = SysFunc.FillInSpace(lCustValue.ToString, 20)

        Dim RBPa As C1.C1Preview.RenderTable = New C1.C1Preview.RenderTable(Pdoc)
        Dim RBP As C1.C1Preview.RenderTable = New C1.C1Preview.RenderTable(Pdoc)

        ' Header Line 
        Pdoc.PageLayout.PageSettings.Landscape = False
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"

        Pdoc.PageLayout.PageHeader = RBPa

        RBPa.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        RBPa.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        RBPa.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        RBPa.Style.Spacing.Bottom = "2mm"
        RBPa.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        RBPa.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        RBPa.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        RBPa.Cells(0, 0).SpanCols = 3
        RBPa.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        RBPa.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        RBPa.Cells(0, 0).Style.FontSize = 12
        RBPa.Cells(0, 0).Style.FontBold = True
        RBPa.Cells(0, 0).Style.FontUnderline = True

        RBPa.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        RBPa.Cells(1, 0).Style.FontSize = 10
        RBPa.Cells(1, 0).Style.FontBold = True
        RBPa.Cells(1, 1).Text = "INVOICE SALES & PAYMENT LIST BY INVOICE DATE"
        RBPa.Cells(1, 1).Style.FontSize = 10
        RBPa.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags the preview engine fills in when the pages are
        ' rendered.
        RBPa.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        RBPa.Cells(1, 2).Style.FontSize = 10
        RBPa.Cells(1, 2).Style.FontBold = True
        RBPa.Cells(2, 0).SpanCols = 3
        RBPa.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        RBPa.Cells(2, 0).Text = "From Invoice Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        RBPa.Cells(2, 0).Style.FontSize = 10
        RBPa.Cells(2, 0).Style.FontBold = True

        'Column Header
        RBP.RowGroups(0, 1).PageHeader = True
        RBP.Cells(0, 0).Text = "INV. DATE"
        RBP.Cells(0, 1).Text = "INVOICE"
        RBP.Cells(0, 2).Text = "TAXABLE TOTAL"
        ' The GST caption comes from SysFunc.GetTaxText for the To date, so the label follows the
        ' end of the range.
        RBP.Cells(0, 3).Text = SysFunc.GetTaxText("GST", CDate(C1DToDate.Text)).ToString.Trim
        RBP.Cells(0, 4).Text = SysVar.iPstText.ToString.Trim
        RBP.Cells(0, 5).Text = "OTHER TAX (TOTAL)"
        RBP.Cells(0, 6).Text = "TOTAL"
        RBP.Cells(0, 7).Text = "AMT PAID"
        RBP.Cells(0, 8).Text = "BALANCE"

        RBP.Cols(0).Width = 0.9
        RBP.Cols(1).Width = 0.8
        RBP.Cols(2).Width = 1.1
        RBP.Cols(3).Width = 1.1
        RBP.Cols(4).Width = 1.1
        RBP.Cols(5).Width = 1.1
        RBP.Cols(6).Width = 1.1
        RBP.Cols(7).Width = 1.1
        RBP.Cols(8).Width = 1.1

        RBP.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        RBP.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        RBP.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        RBP.Rows(0).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)
        RBP.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        RBP.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        RBP.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        RBP.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        RBP.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        RBP.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right
        RBP.Cols(8).Style.TextAlignHorz = AlignHorzEnum.Right

        lcRow = 1
        Dim lX As Long
        Dim lFirstRec As Boolean = True ' First Record flag
        Dim lCustomerFound As Boolean = False                   'Has any invoice been entered 
        Dim lBadDebt As Integer = 0
        ' lCTPS is not reset here; it starts at zero from its declaration, so the first customer
        ' change adds nothing to the grand totals.
        For lX = 1 To 7
            lGTPS(lX) = 0.0
        Next
        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..."
        LblMsg.Refresh()

        Dim ldToDate As Date = C1DToDate.Value
        Dim ldFromDate As Date = C1DFromDate.Value

        Dim myTrans As New DataSet
        Dim FieldList As String = "CUST_ID, INVOICE, INVDATE, INVSTAT, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, SUBTOT, TOTAL, BADDEBT, INVSTAT, VOID, LEVY"
        ' Keeps only invoices in the inclusive date range; the clauses added below narrow it to
        ' one customer if a code was given, to CLOSED and non-void invoices, and to non-bad-debt
        ' ones unless the box is ticked.
        Dim StrSql As String = "SELECT " & FieldList.ToString & " FROM INVOICE WHERE (INVDATE >= '" & SysFunc.RetDBFromDateFormatTime(ldFromDate.Date) & "' AND INVDATE <= '" & SysFunc.RetDBDateFormatTime(ldToDate.Date) & "')"
        If lCustValue.ToString.Trim.Length > 0 Then
            StrSql = StrSql.ToString & " AND CUST_ID = " & SysFunc.PrepareStr(lCustValue.ToString)
        End If
        StrSql = StrSql.ToString & " AND INVSTAT = 'CLOSED' AND VOID = False"
        If ChkBadDebt.Checked = False Then
            StrSql = StrSql.ToString & " AND BADDEBT = False"
        End If
        ' Ordering by CUST_ID is what the grouping loop relies on: a customer's invoices must be
        ' contiguous or that customer would get several groups.
        StrSql = StrSql.ToString & " ORDER BY CUST_ID, INVOICE"
        Try
            Dim TMPDataAdapter As New VistaDB.Provider.VistaDBDataAdapter
            TMPDataAdapter.SelectCommand = New VistaDBCommand(StrSql.ToString, SysVar.TConn)
            TMPDataAdapter.Fill(myTrans, "INVOICE")
            TMPDataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            ' On a query error an empty INVOICE table is added, so the loop runs zero times and
            ' the report still renders with zero grand totals.
            If Not myTrans.Tables.Contains("INVOICE") Then myTrans.Tables.Add("INVOICE")
        End Try

        Dim lCustID As String = ""
        Dim lPd As Double
        Dim lBal As Double
        Dim lTotalOther As Double
        For X = 0 To myTrans.Tables("INVOICE").Rows.Count - 1
            ' A group break happens whenever CUST_ID differs from the previous row's trimmed ID;
            ' lCustID starts empty, so the first row breaks unless its CUST_ID is blank.
            If lCustID.ToString.Trim.ToUpper <> myTrans.Tables("INVOICE").Rows(X).Item("CUST_ID").ToString.Trim Then 'Which customer? Do the totals for previous
                ' Before the new customer's heading, the previous customer is closed with a blank
                ' spanning row, a bold totals row and a grey spacer. Trace: heading at row 1,
                ' invoices at rows 2 and 3, then row 4 blank, row 5 totals, row 6 grey, and the
                ' next heading at row 7.
                If lFirstRec = False Then 'First row so do not need to do anything
                    RBP.Cells(lcRow, 0).SpanCols = 10
                    lcRow = lcRow + 1
                    RBP.Cells(lcRow, 0).SpanCols = 2
                    RBP.Rows(lcRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
                    RBP.Cells(lcRow, 0).Text = " CUSTOMER TOTALS:"
                    RBP.Cells(lcRow, 2).Text = Format(lCTPS(1), "$###,###,##0.00")
                    RBP.Cells(lcRow, 3).Text = Format(lCTPS(2), "$###,###,##0.00")
                    RBP.Cells(lcRow, 4).Text = Format(lCTPS(3), "$###,###,##0.00")
                    RBP.Cells(lcRow, 5).Text = Format(lCTPS(4), "$###,###,##0.00")
                    RBP.Cells(lcRow, 6).Text = Format(lCTPS(5), "$###,###,##0.00")
                    RBP.Cells(lcRow, 7).Text = Format(lCTPS(6), "$###,###,##0.00")
                    RBP.Cells(lcRow, 8).Text = Format(lCTPS(7), "$###,###,##0.00")
                    lcRow = lcRow + 1
                    RBP.Rows(lcRow).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)
                    lcRow = lcRow + 1
                End If
                lCustID = myTrans.Tables("INVOICE").Rows(X).Item("CUST_ID").ToString.Trim
                LblMsg.Text = "Processing Customer: " & lCustID.ToString.Trim
                LblMsg.Refresh()
                RBP.Cells(lcRow, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                RBP.Rows(lcRow).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)
                RBP.Cells(lcRow, 0).SpanCols = 10
                ' The padded ID is used for the CUSTOMER lookup and stays in lCustID, which is why
                ' the break test above trims it.
                lCustID = SysFunc.FillInSpace(lCustID.ToString, 20)
                lCustPrintName = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", lCustID.ToString, "COMPANY", "").ToString.Trim & "  " & lCustID.ToString.Trim
                RBP.Cells(lcRow, 0).Text = lCustPrintName.ToString
                lcRow = lcRow + 1

                ' The finished customer is added into the grand totals only after its totals row
                ' is printed; the last customer is added after the loop.
                For lX = 1 To 7
                    lGTPS(lX) = lGTPS(lX) + lCTPS(lX)
                    lGTPS(lX) = Math.Round(lGTPS(lX), 2)
                Next

                For lX = 1 To 7
                    lCTPS(lX) = 0.0
                Next
            End If
            lFirstRec = False '   Not the end of the first record
            ' A null invoice date leaves the date cell blank.
            If IsDBNull(myTrans.Tables("INVOICE").Rows(X).Item("INVDATE")) = False Then
                RBP.Cells(lcRow, 0).Text = Format(myTrans.Tables("INVOICE").Rows(X).Item("INVDATE"), "MMM dd, yyyy")
            End If

            RBP.Cells(lcRow, 1).Text = CStr(myTrans.Tables("INVOICE").Rows(X).Item("INVOICE"))
            RBP.Cells(lcRow, 2).Text = Format(myTrans.Tables("INVOICE").Rows(X).Item("SUBTOT"), "$###,###,##0.00")
            RBP.Cells(lcRow, 3).Text = Format(myTrans.Tables("INVOICE").Rows(X).Item("GST"), "$###,###,##0.00")
            RBP.Cells(lcRow, 4).Text = Format(myTrans.Tables("INVOICE").Rows(X).Item("PST"), "$###,###,##0.00")
            ' The other-tax column is the four OTHERTAX fields plus LEVY; for example 1.00, 0.50,
            ' 0 and 0 with a levy of 2.00 show $3.50.
            lTotalOther = (myTrans.Tables("INVOICE").Rows(X).Item("OTHERTAX1") + myTrans.Tables("INVOICE").Rows(X).Item("OTHERTAX2") + myTrans.Tables("INVOICE").Rows(X).Item("OTHERTAX3") + myTrans.Tables("INVOICE").Rows(X).Item("OTHERTAX4"))
            lTotalOther = lTotalOther + myTrans.Tables("INVOICE").Rows(X).Item("LEVY")
            RBP.Cells(lcRow, 5).Text = Format(lTotalOther, "$###,###,##0.00")
            RBP.Cells(lcRow, 6).Text = Format(myTrans.Tables("INVOICE").Rows(X).Item("TOTAL"), "$###,###,##0.00")
            ' Payments come from a separate TRANS query per invoice, so a report with n invoices
            ' runs n + 1 queries.
            lPd = GetAmountPaid(myTrans.Tables("INVOICE").Rows(X).Item("INVOICE")) 'Get the Amount Paid so far against this invoice
            lPd = Math.Round(lPd, 2)
            RBP.Cells(lcRow, 7).Text = Format(lPd, "$###,###,##0.00")
            lBal = myTrans.Tables("INVOICE").Rows(X).Item("TOTAL") - lPd 'Subtract Amount Paid from Total to get Balance
            ' Balances within five cents of zero print and total as zero; for example a total of
            ' 100.00 with 99.97 paid gives 0.03 and shows $0.00, while exactly -0.05 is kept
            ' because the lower bound is exclusive.
            If lBal > -0.05 And lBal <= 0.05 Then lBal = 0
            RBP.Cells(lcRow, 8).Text = Format(lBal, "$###,###,##0.00")

            RBP.Rows(lcRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Regular)

            lCTPS(1) += myTrans.Tables("INVOICE").Rows(X).Item("SUBTOT")
            lCTPS(2) += myTrans.Tables("INVOICE").Rows(X).Item("GST")
            lCTPS(3) += myTrans.Tables("INVOICE").Rows(X).Item("PST")
            lCTPS(4) += lTotalOther
            lCTPS(5) += myTrans.Tables("INVOICE").Rows(X).Item("TOTAL")
            lCTPS(6) += lPd
            lCTPS(7) += lBal       'Add to Invoice total balance

            ' Each running total is rounded to cents after every invoice so floating-point drift
            ' does not build up across many rows.
            For lX = 1 To 7
                lCTPS(lX) = Math.Round(lCTPS(lX), 2)
            Next
            If Not myTrans.Tables("INVOICE").Rows(X).Item("TOTAL") = 0 Then lBadDebt = lBadDebt + 1
            lcRow = lcRow + 1
            lCustomerFound = True
        Next
        ' lCustomerFound is set only inside the loop, so with no matching invoices no customer
        ' totals row is printed and only a grand totals row of zeros appears.
        If lCustomerFound = True Then
            RBP.Cells(lcRow, 0).SpanCols = 10
            lcRow = lcRow + 1
            RBP.Cells(lcRow, 0).SpanCols = 2
            RBP.Rows(lcRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
            RBP.Cells(lcRow, 0).Text = " CUSTOMER TOTALS:"
            RBP.Cells(lcRow, 2).Text = Format(lCTPS(1), "$###,###,##0.00")
            RBP.Cells(lcRow, 3).Text = Format(lCTPS(2), "$###,###,##0.00")
            RBP.Cells(lcRow, 4).Text = Format(lCTPS(3), "$###,###,##0.00")
            RBP.Cells(lcRow, 5).Text = Format(lCTPS(4), "$###,###,##0.00")
            RBP.Cells(lcRow, 6).Text = Format(lCTPS(5), "$###,###,##0.00")
            RBP.Cells(lcRow, 7).Text = Format(lCTPS(6), "$###,###,##0.00")
            RBP.Cells(lcRow, 8).Text = Format(lCTPS(7), "$###,###,##0.00")
            lcRow = lcRow + 1

            For lX = 1 To 7
                lGTPS(lX) = lGTPS(lX) + lCTPS(lX)
                lGTPS(lX) = Math.Round(lGTPS(lX), 2)
            Next
        End If

        ' A blank spacer row spanning nine columns separates the last customer totals from the
        ' grand totals.
        RBP.Cells(lcRow, 0).SpanCols = 9
        RBP.Cells(lcRow, 0).Text = "  "
        lcRow = lcRow + 1
        RBP.Rows(lcRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        RBP.Cells(lcRow, 0).SpanCols = 2
        RBP.Cells(lcRow, 0).Text = " GRAND TOTALS:"
        RBP.Cells(lcRow, 2).Text = Format(lGTPS(1), "$###,###,##0.00")
        RBP.Cells(lcRow, 3).Text = Format(lGTPS(2), "$###,###,##0.00")
        RBP.Cells(lcRow, 4).Text = Format(lGTPS(3), "$###,###,##0.00")
        RBP.Cells(lcRow, 5).Text = Format(lGTPS(4), "$###,###,##0.00")
        RBP.Cells(lcRow, 6).Text = Format(lGTPS(5), "$###,###,##0.00")
        RBP.Cells(lcRow, 7).Text = Format(lGTPS(6), "$###,###,##0.00")
        RBP.Cells(lcRow, 8).Text = Format(lGTPS(7), "$###,###,##0.00")

        RBP.CellStyle.FontSize = 9
        RBP.CellStyle.Padding.All = "1mm"
        RBP.Style.Borders.All = New LineDef("1pt", Color.Black)
        RBP.Style.GridLines.All = New LineDef("1pt", Color.Black)
        RBP.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        RBP.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' RBP joins the body only after every row is filled.
        Pdoc.Body.Children.Add(RBP)
        myTrans.Dispose()
        LblMsg.Visible = False
        GC.Collect()

    End Sub
    Private Function GetAmountPaid(ByVal nInv As Long) As Double
        Dim lAmtPaid As Double = 0.0
        Dim lValue As Double
        Dim ldToDate As Date = C1DToDate.Value
        Dim ldFromDate As Date = C1DFromDate.Value

        Dim myTrans As New DataSet
        Dim FieldList As String = "CUST_ID, INVOICE, TRANSDATE, TRANSTYPE, TOTAL"
        Dim StrSql As String = "SELECT " & FieldList.ToString & " FROM TRANS WHERE INVOICE = " & CStr(nInv) & " AND (TRANSDATE >= '" & SysFunc.RetDBFromDateFormatTime(ldFromDate.Date) & "' AND TRANSDATE <= '" & SysFunc.RetDBDateFormatTime(ldToDate.Date) & "')"
        StrSql = StrSql.ToString & " ORDER BY CUST_ID, INVOICE"
        Try
            Dim TMPDataAdapter As New VistaDB.Provider.VistaDBDataAdapter
            TMPDataAdapter.SelectCommand = New VistaDBCommand(StrSql.ToString, SysVar.TConn)
            TMPDataAdapter.Fill(myTrans, "TRANS")
            TMPDataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "A/R Database Connection - SQL Error")
            If Not myTrans.Tables.Contains("TRANS") Then myTrans.Tables.Add("TRANS")
        End Try

        For X = 0 To myTrans.Tables("TRANS").Rows.Count - 1
            'From the first item found in Trans do the Amount Paid, do not include the Invoice Amount as this will give a negative amount paid.
            If myTrans.Tables("TRANS").Rows(X).Item("TRANSTYPE").ToString.Trim <> "I" Then
                lValue = myTrans.Tables("TRANS").Rows(X).Item("TOTAL") * -1
                lAmtPaid = lAmtPaid + lValue
            End If
        Next
        myTrans.Dispose()
        Return lAmtPaid

    End Function
#End Region

End Class
