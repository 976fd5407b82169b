' Builds an accounts-receivable aging report on the shared Pdoc document in one of three layouts
' and then previews it, prints it or exports it to PDF for e-mail. The layouts are a per-invoice
' list with four age columns, a per-invoice list of only the invoices older than the third
' column's limit, and one line per customer. Each report method sums TRANS per customer and
' invoice up to the as-of date and filters each sum against its invoice record. It collects the
' survivors in the INVAGE table of dsInv, then walks a sorted view to write table rows and running
' totals. Option Compare Text makes the string = and <> tests in this file ignore case.
Option Compare Text

Imports C1.C1Preview
Imports VistaDB.Provider

''' <summary>
''' Form whose state between runs is the lToPrint flag and the dsInv working table. Every report
''' writes into Pdoc and reports progress through LblMsg, so only one report can be built at a time.
''' </summary>
Public Class AgedAr

#Region " Variables Declaration "

    ''' <summary>
    ''' False, which is also the default left by the parameterless constructor, makes Load build and
    ''' preview the customer summary straight away and then close the form. True leaves the option
    ''' screen up for the user. FormClosing sets it back to False.
    ''' </summary>
    Private lToPrint As Boolean
    ''' <summary>
    ''' Holds the INVAGE working table. Every CreateToTTable call replaces it with a new DataSet, so
    ''' a reference taken before a report run does not see that run's rows.
    ''' </summary>
    Private dsInv As DataSet

#End Region

#Region " Aged A/R Form Load, Show And Close "

    '***************************************************************
    '*   SUB         : New
    '*   DESCRIPTION : Initializes a new instance of the Aged A/R List Form
    '*   PARAMETERS  : N/A
    '*   RETURNS     : N/A
    '***************************************************************
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    '***************************************************************
    '*   SUB         : New
    '*   DESCRIPTION : Initializes a new instance of the Aged A/R List Form
    '*   PARAMETERS  : lP - True to open the form, False to preview the summary and close
    '*   RETURNS     : N/A
    '***************************************************************
    Friend Sub New(ByVal lP As Boolean)
        ' Chains to the parameterless constructor so InitializeComponent runs before the flag is
        ' stored. Load reads the flag only later, when the form is first shown, so the value set
        ' here is the one Load sees.
        Me.New()

        lToPrint = lP

    End Sub

    '***************************************************************
    '*    SUB        : LookCustomer
    '*   DESCRIPTION     : Look Up and Select Customer
    '*   PARAMETERS  : N/A
    '*   RETURNS     : N/A
    '***************************************************************
    Private Sub LookCustomer()


        ' The lookup dialog's choice is read from iStrData after OK. It is set to a blank first so
        ' a value left there by an earlier lookup is not picked up.
        iStrData = " "
        Dim vLookCust As LookCust
        ' The current contents of the code box are passed to LookCust together with "CUSTID". On
        ' any result other than OK the text box keeps what it had.
        vLookCust = New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        Dim Response As DialogResult = vLookCust.ShowDialog()


        If Response = Windows.Forms.DialogResult.OK Then
            TxtCust_Code.Text = iStrData.ToString

        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here by
        ' hand.
        vLookCust.Dispose()


    End Sub

    ''' <summary>
    ''' Creates the INVAGE table: one row per invoice to be reported, with invoice number, invoice
    ''' date, invoice total, outstanding balance, customer code and customer name. It puts the table
    ''' in a brand-new dsInv. The button handlers call it, and each report method calls it again, so
    ''' every report pass starts from an empty table.
    ''' </summary>
    Private Sub CreateToTTable()
        Dim iColumn As DataColumn
        Dim iTable As New DataTable("INVAGE")
        iColumn = New DataColumn()

        ' INVOICE is read-only. A new row can still be given its value before Rows.Add, but the
        ' value cannot be changed afterwards. Unique stays False because the query groups by
        ' customer and invoice, so one invoice number can arrive under two customer codes.
        iColumn.DataType = System.Type.GetType("System.Int64")
        iColumn.ColumnName = "INVOICE"
        iColumn.ReadOnly = True
        iColumn.Unique = False
        iTable.Columns.Add(iColumn)
        '             ------------
        iColumn = New DataColumn()
        iColumn.DataType = System.Type.GetType("System.DateTime")
        iColumn.ColumnName = "INVDATE"
        iColumn.ReadOnly = False
        iColumn.Unique = False
        iTable.Columns.Add(iColumn)
        '             -------------------

        iColumn = New DataColumn()
        iColumn.DataType = System.Type.GetType("System.Double")
        iColumn.ColumnName = "TOTAL"
        iColumn.ReadOnly = False
        iColumn.Unique = False
        iTable.Columns.Add(iColumn)
        '                                    
        iColumn = New DataColumn()
        iColumn.DataType = System.Type.GetType("System.Double")
        iColumn.ColumnName = "OUTSTAND"
        iColumn.ReadOnly = False
        iColumn.Unique = False
        iTable.Columns.Add(iColumn)
        '                         
        iColumn = New DataColumn()
        iColumn.DataType = System.Type.GetType("System.String")
        iColumn.ColumnName = "CUSTCODE"
        ' Rows store the trimmed customer code, and a value longer than MaxLength is rejected with
        ' an exception when it is assigned.
        iColumn.MaxLength = 20
        iColumn.ReadOnly = False
        iColumn.Unique = False
        iTable.Columns.Add(iColumn)
        '                         
        iColumn = New DataColumn()
        iColumn.DataType = System.Type.GetType("System.String")
        iColumn.ColumnName = "CUSTNAME"
        ' CUSTNAME is the first sort key of every report view, so its content decides the order in
        ' which customers are printed.
        iColumn.MaxLength = 50
        iColumn.ReadOnly = False
        iColumn.Unique = False
        iTable.Columns.Add(iColumn)

        ' A new DataSet is made every time because adding a second table named INVAGE to the same
        ' DataSet would throw on the duplicate name. This is what lets CreateToTTable be called
        ' repeatedly.
        dsInv = New DataSet
        dsInv.Tables.Add(iTable)
        '-------------------------------

        iColumn.Dispose()

    End Sub

    '***************************************************************
    '*   EVENT       : AgedAr_FormClosing
    '*   DESCRIPTION : AgedAr Form Closing Event       
    '*   PARAMETERS  : N/A
    '*   RETURNS     : N/A
    '***************************************************************
    Private Sub AgedAr_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clears the flag and releases the working DataSet and the report document. GC.Collect
        ' then reclaims what the report runs left behind.
        lToPrint = False
        dsInv.Dispose()
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    '***************************************************************
    '*   EVENT       : AgedAr_KeyDown
    '*   DESCRIPTION : Handles Keydown Events
    '*   PARAMETERS  : N/A
    '*   RETURNS     : N/A
    '***************************************************************
    Private Sub AgedAr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Turns Enter into Tab so that Enter moves to the next control. SuppressKeyPress keeps the
        ' focused control from also receiving the Enter keystroke.
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    '***************************************************************
    '*   EVENT       : AgedAr_Load
    '*   DESCRIPTION : Handles Form Load Event       
    '*   PARAMETERS  : N/A
    '*   RETURNS     : N/A
    '***************************************************************
    Private Sub AgedAr_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Aged A/R List")
        ToolTip.SetToolTip(BtnPrint, "Print Aged A/R List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Aged A/R List")
        ToolTip.SetToolTip(ChkOver45, "Check - to print Aging list > 60 days")
        ToolTip.SetToolTip(C1NCol1To, "Column 1  - Age to days")
        ToolTip.SetToolTip(C1NCol2To, "Column 2  - Age to days")
        ToolTip.SetToolTip(C1NCol3To, "Column 3  - Age to days")
        ToolTip.SetToolTip(C1DToDate, "Enter Aging To Invoice Date")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")
        ' The as-of date starts at today with no time part. The reports compare only its Date
        ' portion with invoice dates, so a time part would not change the result.
        C1DToDate.Value = Now.Date
        ' Must run before anything touches dsInv, because the preview, print and e-mail handlers
        ' call dsInv.Clear before each run and that needs an existing DataSet.
        CreateToTTable()
        Cursor.Current = Cursors.Default
        ' When lToPrint is False, the form builds the one-line-per-customer summary at once and
        ' shows it in the preview. It then closes itself through BtnExit_Click, so the user never
        ' works with the option controls on this path.
        If lToPrint = False Then
            Dim vVStatus As FrmStatus
            vVStatus = New FrmStatus
            vVStatus.Show("Processing Aged Summary List.... Please wait.....")
            ChkOver45.Checked = False
            PrintSubTotals()
            ' Generate lays out the pages from what PrintSubTotals put into Pdoc. It has to run
            ' after the report method and before the preview window shows the document.
            Pdoc.Generate()
            vVStatus.Dispose()
            Dim rvw As New PreviewNew(Pdoc, "A/R Aging List", False)
            rvw.ShowDialog(Me)
            rvw.Dispose()
            ' Calling the exit handler sets DialogResult, which closes the form when it was opened
            ' with ShowDialog.
            BtnExit_Click(sender, e)
        End If

    End Sub

#End Region

#Region " Aged A/R Button Section and Function Call "

    '***************************************************************
    '*   EVENT       : BtnExit_Click
    '*   DESCRIPTION : Exit Aged A/R List Screen and back to Main Menu Screen
    '*   PARAMETERS  : N/A
    '*   RETURNS     : N/A
    '***************************************************************
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes a form shown with ShowDialog and hands OK back to the
        ' caller. FormClosing then disposes dsInv and Pdoc.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    '***************************************************************
    '*   EVENT       : TxtCust_Code_DoubleClick
    '*   DESCRIPTION : Show the Customer Lookup Screen to select Customer
    '*   PARAMETERS  : N/A
    '*   RETURNS     : N/A
    '***************************************************************
    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    '***************************************************************
    '*    EVENT       : TxtCust_Code_KeyDown
    '*    DESCRIPTION : Show the Customer Lookup Screen to select Customer
    '*    PARAMETERS  : N/A
    '*    RETURNS     : N/A
    '***************************************************************
    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        ' F5 opens the same lookup as a double-click. Handled stops the text box from processing
        ' the key itself.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    '***************************************************************
    '*    EVENT       : TxtCust_Code_Validating
    '*    DESCRIPTION : Validate Customer Code, exit control if on error
    '*    PARAMETERS : ByVal sender As Object - The object where the event handler is attached
    '*                 ByVal e As System.ComponentModel.CancelEventArgs - The event data       
    '*    RETURNS     : N/A
    '***************************************************************
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim cCustCode As String

        ' The code is trimmed and upper-cased before the lookup. An empty box passes validation,
        ' leaves the name label blank and keeps the e-mail button disabled. The report methods
        ' treat an empty box as every customer, because they filter by customer only when the box
        ' has text.
        cCustCode = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()
        BtnEMail.Enabled = False
        If cCustCode.ToString.Trim.Length > 0 Then
            cCustCode = FillInSpace(cCustCode.ToString, 20)
            Dim strCustName As String
            ' The result is treated as the company name for the code. An empty result is taken to
            ' mean the code is not on file.
            strCustName = ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustCode.ToString, "COMPANY", "").ToString.Trim
            If strCustName.ToString.Trim.Length > 0 Then
                LblCustName.Text = strCustName.ToString.Trim
                BtnEMail.Enabled = True
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                ' Cancel keeps the focus in the text box. Because the box has already been
                ' cleared, the next Validating finds it empty and lets the focus leave.
                e.Cancel = True
            End If
        End If

    End Sub

    '***************************************************************
    '*    SUB       : PrAgedList
    '*    DESCRIPTION : Print A/R Aged List by Customers with sub-totals by Customer
    '*    PARAMETERS : N/A
    '*    RETURNS     : N/A
    '***************************************************************
    Private Sub PrAgedList()

        ' Builds the detailed report. Each customer gets a heading with company, contact and phone
        ' lines, then one row per invoice with its balance placed in one of four age columns.
        ' After the invoices come a bold totals row and a grey spacer, and the grand totals close
        ' the table. iLine slots 1 to 6 hold the current customer's invoice amount, four age sums
        ' and outstanding total, and iTotLine holds the grand sums. Slot 0 of both arrays is
        ' unused.
        Dim iCustCode, iCustNam, cCodeCust As String
        ' ----- LINESTRING ARRAY ------------------
        Dim iLine(6), iTotLine(6) As Double
        Dim iColCount As Integer


        ' A code in the box limits the query to that customer. The code is first run through
        ' FillInSpace with 20, the same form used for every CUST_ID key in this file.
        iCustCode = TxtCust_Code.Text.ToString.Trim
        If iCustCode.ToString.Length > 0 Then
            If iCustCode.ToString.Length < 20 Then
                iCustCode = FillInSpace(iCustCode.ToString, 20)
            End If

        End If

        Dim ii, iInvNum As Long
        Dim iAmount, iBalance As Double
        Dim iInvDate As Date

        ' iRcTrans becomes the page header repeated on every page, and iRTable is the body table.
        ' Both are created against Pdoc, but only iRTable is added to Body, at the end of the
        ' method.
        Dim iRcTrans As RenderTable = New RenderTable(Pdoc)
        Dim iRTable As RenderTable = New RenderTable(Pdoc)
        ' --- Setup PAGE -----------
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        '

        Pdoc.PageLayout.PageHeader = iRcTrans
        ' The header is a three-column table: the run date on the left, the title in the centre
        ' and the page number on the right, with row 0 spanning all three for the client name.
        iRcTrans.Cols(0).SizingMode = TableSizingModeEnum.Auto
        iRcTrans.Cols(1).SizingMode = TableSizingModeEnum.Auto
        iRcTrans.Cols(2).SizingMode = TableSizingModeEnum.Auto

        iRcTrans.Style.Spacing.Bottom = "2mm"
        iRcTrans.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        iRcTrans.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        iRcTrans.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        ' 1st Line Page Header
        iRcTrans.Cells(0, 0).SpanCols = 3
        iRcTrans.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        iRcTrans.Cells(0, 0).Text = iClientName.ToString.Trim
        iRcTrans.Cells(0, 0).Style.FontSize = 12
        iRcTrans.Cells(0, 0).Style.FontBold = True
        iRcTrans.Cells(0, 0).Style.FontUnderline = True
        ' 2nd Line
        iRcTrans.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        iRcTrans.Cells(1, 0).Style.FontBold = True
        iRcTrans.Cells(1, 1).Text = "A/R AGING LIST"
        iRcTrans.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that the document fills in with the page numbers when
        ' Generate lays out the pages.
        iRcTrans.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        iRcTrans.Cells(1, 2).Style.FontBold = True
        iRcTrans.Rows(1).Style.FontSize = 10
        ' 3rd Line
        '
        iRcTrans.Cells(2, 0).SpanCols = 3
        iRcTrans.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        ' The third header line shows the chosen as-of date. The line above shows today's date, so
        ' the two can differ.
        iRcTrans.Cells(2, 0).Text = "Aging To Invoice Date: " & Format(C1DToDate.Value, "MMMM dd, yyyy")
        iRcTrans.Cells(2, 0).Style.FontBold = True
        iRcTrans.Rows(2).Style.FontSize = 10
        '

        '
        ' --- Create GROUPING  -------------------------
        iRTable.RowGroups(0, 1).PageHeader = True
        iRTable.Cells(0, 0).Text = "INV. DATE"
        iRTable.Cells(0, 1).Text = "INVOICE #"
        iRTable.Cells(0, 2).Text = "INVOICE AMT."
        ' The headings read both the From and the To spinners. The From values appear only here,
        ' while the age split further down uses only the three To values.
        iRTable.Cells(0, 3).Text = "< " & Format(C1NCol1To.Value, "##0") & " Days"
        iRTable.Cells(0, 4).Text = Format(C1NCol2From.Value, "##0") & " - " & Format(C1NCol2To.Value, "##0") & " DAYS"
        iRTable.Cells(0, 5).Text = Format(C1NCol3From.Value, "##0") & " - " & Format(C1NCol3To.Value, "##0") & " DAYS"
        iRTable.Cells(0, 6).Text = "> " & Format(C1NCol3To.Value, "##0") & " Days"
        iRTable.Cells(0, 7).Text = "OUTSTANDING"

        iRTable.Cols(0).Width = 0.9
        iRTable.Cols(1).Width = 0.85
        iRTable.Cols(2).Width = 1
        iRTable.Cols(3).Width = 1
        iRTable.Cols(4).Width = 1
        iRTable.Cols(5).Width = 1
        iRTable.Cols(6).Width = 1
        iRTable.Cols(7).Width = 1.15
        iRTable.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        iRTable.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        iRTable.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        iRTable.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        iRTable.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        iRTable.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Header Background
        iRTable.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        iRTable.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        iRTable.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        iRTable.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        Dim iInt, iColC1To, iColC2To, iColC3To As Integer

        ' iInt is the next free body row. Row 0 is the heading, so writing starts at row 1, and
        ' every block that writes a row advances iInt by one.
        iInt = 1

        Dim iFont As System.Drawing.Font
        Dim iBoldFont As System.Drawing.Font
        iFont = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
        iBoldFont = New System.Drawing.Font("TIMES NEW ROMAN", 10, FontStyle.Bold)

        ' ----------------------------  Assign Aging
        iColCount = 1

        ' ----- New Age
        iColC1To = C1NCol1To.Value
        iColC2To = C1NCol2To.Value
        iColC3To = C1NCol3To.Value

        iColC1To = iColC1To * -1
        iColC2To = iColC2To * -1
        iColC3To = iColC3To * -1

        ' -------------------------------------------------------
        Do While iColCount < 7
            ' Clears grand-total slots 1 to 6. iLine is not cleared here: it starts at zero as a
            ' new array and is zeroed after every customer break.
            iTotLine(iColCount) = 0
            iColCount = iColCount + 1
        Loop
        LblMsg.Visible = True
        LblMsg.Text = "Processing Aging List..."
        ' Refresh repaints the label straight away because the UI thread stays busy until the
        ' report method returns.
        LblMsg.Refresh()

        Dim iTransDa As VistaDBDataAdapter

        Dim iDate As Date
        iDate = C1DToDate.Value
        Dim iTransDs As DataSet
        Dim iSQLQuery As String
        ' Both query forms sum TRANS.TOTAL per customer and invoice for transactions on or before
        ' the as-of date, keep only non-zero sums, and sort by customer then invoice. With a code
        ' in the box, CUST_ID is bound through @CustId. The date text comes from
        ' RetDBDateFormatTime and is placed inside quotes in the SQL.
        If iCustCode.ToString.Trim.Length > 0 Then
            iSQLQuery = "SELECT CUST_ID, INVOICE, SUM(TOTAL) AS TOTBAL FROM TRANS WHERE CUST_ID = @CustId"
            iSQLQuery = iSQLQuery.ToString & " AND TRANSDATE <= '" & RetDBDateFormatTime(iDate.Date) & "' GROUP BY CUST_ID, INVOICE HAVING SUM(TOTAL) <> 0"
        Else
            iSQLQuery = "SELECT CUST_ID, INVOICE, SUM(TOTAL) AS TOTBAL FROM TRANS WHERE TRANSDATE <= '" & RetDBDateFormatTime(iDate.Date) & "' GROUP BY CUST_ID, INVOICE HAVING SUM(TOTAL) <> 0"
        End If
        iSQLQuery = iSQLQuery.ToString & " ORDER BY CUST_ID, INVOICE"


        Dim iDaError As Boolean = True
        iTransDs = New DataSet
        ' The loop ends when Fill succeeds or the user cancels. Each failure shows the error and,
        ' on Retry, the same query runs again.
        Do While iDaError
            Try
                iTransDa = New VistaDBDataAdapter
                iTransDa.SelectCommand = New VistaDBCommand(iSQLQuery.ToString, TConn)
                If iCustCode.ToString.Trim.Length > 0 Then
                    iTransDa.SelectCommand.Parameters.AddWithValue("@CustId", iCustCode.ToString)
                End If
                iTransDs = New DataSet
                ' Each attempt fills a fresh DataSet, so nothing from a failed attempt is carried
                ' into the retry.
                iTransDa.Fill(iTransDs, "TRANS")
                iDaError = False
                iTransDa.Dispose()
            Catch ex As Exception
                ' On Cancel, an empty TRANS table is added so that the loops below find zero rows.
                ' The report then contains only a grand-totals row of zeros.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "A/R Transactions Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    iDaError = False
                    iTransDs = New DataSet
                    iTransDs.Tables.Add("TRANS")
                End If
            End Try
        Loop
        ' dsInv is rebuilt here, so the table created by the calling handler is replaced before
        ' any rows are added.
        dsInv = New DataSet
        CreateToTTable()
        Dim iRow As DataRow

        Dim iDateOverDue As Date
        ' First pass over the query result: one iteration per customer and invoice sum. Sums with
        ' a blank CUST_ID are skipped entirely.
        For ii = 0 To iTransDs.Tables("TRANS").Rows.Count - 1
            iCustCode = iTransDs.Tables("TRANS").Rows(ii).Item("CUST_ID").ToString.Trim
            If iCustCode.ToString.Trim.Length > 0 Then
                iInvNum = CLng(iTransDs.Tables("TRANS").Rows(ii).Item("INVOICE"))

                If iCustCode.ToString.Length < 20 Then
                    iCustCode = FillInSpace(iCustCode.ToString, 20)
                End If

                Dim iRecordOk As Boolean
                iRecordOk = True
                iAmount = 0
                ' These defaults apply when the invoice record is not found: the row is still
                ' kept, with an invoice amount of 0 and today's date. That date lands in the first
                ' age column unless the as-of date lies more than the first To value after today.
                iInvDate = Now.Date
                iBalance = CDbl(iTransDs.Tables("TRANS").Rows(ii).Item("TOTBAL"))
                ' Find moves TInvoiceTable to the invoice using the INVOICE_INVOICE key. The Get
                ' and GetBooleanData calls below read fields from that current record.
                If TInvoiceTable.Find("INVOICE:" & iInvNum, "INVOICE_INVOICE", False, False) Then
                    ' Check for B.D.
                    If ChkBadDebt.Checked = False Then
                        If GetBooleanData(TInvoiceTable, "BadDebt") = True Then
                            If Not TInvoiceTable.Get("AsOfBD").IsNull Then
                                If (CDate(TInvoiceTable.Get("AsOfBd").Value)).Date <= iDate.Date Then
                                    iRecordOk = False
                                End If
                            End If
                        End If
                    End If
                    ' Void invoices are left out no matter how ChkBadDebt is set.
                    If GetBooleanData(TInvoiceTable, "Void") = True Then
                        iRecordOk = False
                    End If
                    '  
                    If iRecordOk Then
                        iAmount = GetDoubleData(TInvoiceTable, "Total")
                        If Not TInvoiceTable.Get("InvDate").IsNull Then
                            ' The invoice amount and invoice date are taken from the invoice
                            ' record only for invoices that passed both checks, and a null InvDate
                            ' keeps today's date.
                            iInvDate = TInvoiceTable.Get("InvDate").Value
                        End If
                    End If
                End If
                If iRecordOk Then
                    ' Near-zero balances are treated as paid. A positive sum under 0.1 or a
                    ' negative sum of -0.2 or more becomes zero and is dropped by the test below.
                    ' For example, 0.05 and -0.15 are dropped, while 0.10 and -0.25 are kept.
                    If iBalance > 0 And iBalance < 0.1 Then
                        iBalance = 0
                    End If
                    If iBalance < 0 And iBalance >= -0.2 Then
                        iBalance = 0
                    End If
                    If iBalance <> 0 Then
                        iCustCode = iCustCode.ToString.Trim
                        iCustCode = FillInSpace(iCustCode.ToString, 20)
                        ' The name comes from ReturnNameOrDecription reading COMPANY for the code,
                        ' upper-cased. Because CUSTNAME is the first sort key, customers print in
                        ' name order rather than code order.
                        iCustNam = ReturnNameOrDecription("CUSTOMER", "CUST_ID", iCustCode.ToString, "COMPANY", "").ToString.Trim.ToUpper

                        ' Every row added here has a non-zero balance, so the view walk below sees
                        ' only invoices that will be printed.
                        iRow = dsInv.Tables("INVAGE").NewRow
                        iRow.Item("INVOICE") = iInvNum
                        iRow.Item("INVDATE") = iInvDate
                        iRow.Item("TOTAL") = iAmount
                        iRow.Item("OUTSTAND") = iBalance
                        iRow.Item("CUSTCODE") = iCustCode.ToString.Trim
                        iRow.Item("CUSTNAME") = iCustNam.ToString.Trim

                        dsInv.Tables("INVAGE").Rows.Add(iRow)
                    End If
                End If
            End If
        Next
        Dim iFirst As Boolean               ' To Aging Line Array
        Dim iView As DataView
        iView = dsInv.Tables("INVAGE").DefaultView
        ' Sorting by name and then code keeps each customer's invoices together even when two
        ' customers share a name, and the break test below depends on that. Within a customer,
        ' invoices run oldest first.
        iView.Sort = "CUSTNAME, CUSTCODE, INVDATE"
        iFirst = False
        iCustCode = ""
        For ii = 0 To iView.Count - 1
            ' Customer break: a new code after at least one printed row closes the previous
            ' customer. It writes that customer's totals row, adds iLine into iTotLine, writes a
            ' grey spacer, and zeroes iLine. Both sides are trimmed, so padding does not matter
            ' here, and Option Compare Text makes the test ignore case.
            If iCustCode.ToString.Trim <> iView.Item(ii)("CUSTCODE").ToString.Trim And iFirst = True Then
                iRTable.Cells(iInt, 0).SpanCols = 2
                iRTable.Cells(iInt, 0).Text = iCustCode.ToString.Trim & "  TOTALS:"
                iRTable.Cells(iInt, 2).Text = Format(iLine(1), "$###,###,##0.00")
                iRTable.Cells(iInt, 3).Text = Format(iLine(2), "$###,###,##0.00")
                iRTable.Cells(iInt, 4).Text = Format(iLine(3), "$###,###,##0.00")
                iRTable.Cells(iInt, 5).Text = Format(iLine(4), "$###,###,##0.00")
                iRTable.Cells(iInt, 6).Text = Format(iLine(5), "$###,###,##0.00")
                iRTable.Cells(iInt, 7).Text = Format(iLine(6), "$###,###,##0.00")
                iRTable.Rows(iInt).Style.Font = iBoldFont
                iInt = iInt + 1
                iColCount = 1
                Do While iColCount < 7
                    iTotLine(iColCount) = iTotLine(iColCount) + iLine(iColCount)
                    iColCount = iColCount + 1
                Loop
                iRTable.Cells(iInt, 0).SpanCols = 8
                iRTable.Cells(iInt, 0).Text = " "
                iRTable.Rows(iInt).Style.BackColor = Color.FromArgb(225, 225, 225)
                iInt = iInt + 1
                iColCount = 1
                Do While iColCount < 7
                    iLine(iColCount) = 0
                    iColCount = iColCount + 1
                Loop
                iFirst = False
            End If
            ' From here iCustCode holds the current row's code. The totals row written at the next
            ' break or after the loop shows this value trimmed.
            iCustCode = iView.Item(ii)("CUSTCODE").ToString.Trim
            iInvNum = iView.Item(ii)("INVOICE")
            If iCustCode.ToString.Length < 20 Then
                iCustCode = FillInSpace(iCustCode.ToString, 20)
            End If
            iBalance = iView.Item(ii)("OUTSTAND")
            iAmount = iView.Item(ii)("TOTAL")
            If iBalance <> 0 Then
                ' On a customer's first invoice, heading rows are written only if Find locates the
                ' customer. Otherwise the invoice rows follow with no heading, and the later
                ' totals row still shows the code.
                If iFirst = False Then
                    iFirst = True
                    LblMsg.Text = "Processing Customer: " & iCustCode.ToString.Trim
                    LblMsg.Refresh()
                    iCustCode = FillInSpace(iCustCode.ToString, 20)
                    If TCustomerTable.Find("CUST_ID:" & PrepareStr(iCustCode.ToString), "CUSTOMER_CUSTID", False, False) Then
                        cCodeCust = GetStrData(TCustomerTable, "Company").ToString.Trim & "  " & iCustCode.ToString.Trim
                        iRTable.Cells(iInt, 0).SpanCols = 8
                        iRTable.Cells(iInt, 0).Text = cCodeCust.ToString
                        iRTable.Rows(iInt).Style.Font = iBoldFont
                        iRTable.Rows(iInt).Style.BackColor = Color.FromArgb(225, 225, 225)
                        iInt = iInt + 1
                        iRTable.Cells(iInt, 0).SpanCols = 8
                        cCodeCust = ""
                        If GetStrData(TCustomerTable, "Contact").ToString.Trim.Length > 0 Then
                            cCodeCust = GetStrData(TCustomerTable, "Contact").ToString.Trim
                        End If

                        ' The second heading line is the contact, when there is one, followed by
                        ' the formatted phone, fax and cell numbers. With no contact, the trimmed
                        ' line starts at "TELEPHONE:".
                        cCodeCust = cCodeCust.ToString & "   TELEPHONE: " & ReturnPhoneFormat(GetStrData(TCustomerTable, "Phone").ToString) & _
                        "   FAX: " & ReturnPhoneFormat(GetStrData(TCustomerTable, "Fax").ToString) & _
                        "   Cell: " & ReturnPhoneFormat(GetStrData(TCustomerTable, "CellNo").ToString)
                        iRTable.Cells(iInt, 0).Text = cCodeCust.ToString.Trim
                        iRTable.Rows(iInt).Style.Font = iBoldFont
                        iRTable.Rows(iInt).Style.BackColor = Color.FromArgb(225, 225, 225)
                        iInt = iInt + 1
                    End If
                End If
                iInvDate = iView.Item(ii)("INVDATE")
                iRTable.Cells(iInt, 0).Text = Format(iInvDate, "MMM dd, yyyy")
                iRTable.Cells(iInt, 1).Text = Format(iInvNum, "######0")
                iRTable.Cells(iInt, 2).Text = Format(iAmount, "$###,###,##0.00")
                ' All four age cells start as "0.00" so the three columns the balance does not
                ' fall into still show a value. The age test below overwrites exactly one of them.
                iRTable.Cells(iInt, 3).Text = "0.00"
                iRTable.Cells(iInt, 4).Text = "0.00"
                iRTable.Cells(iInt, 5).Text = "0.00"
                iRTable.Cells(iInt, 6).Text = "0.00"
                iLine(1) = iLine(1) + iAmount

                ' Age split with To values of 30, 60 and 90: an invoice dated from 0 to 30 days
                ' before the as-of date goes to column 3, from 31 to 60 days to column 4, from 61
                ' to 90 days to column 5, and anything older to column 6. An invoice dated after
                ' the as-of date also lands in column 3. For example, an invoice 45 days old fails
                ' the first test and passes the second.
                iDateOverDue = iInvDate.Date
                If iDateOverDue.Date >= DateAdd(DateInterval.Day, iColC1To, iDate.Date) Then
                    iRTable.Cells(iInt, 3).Text = Format(iBalance, "$###,###,##0.00")
                    iLine(2) = iLine(2) + iBalance
                ElseIf iDateOverDue.Date >= DateAdd(DateInterval.Day, iColC2To, iDate.Date) Then
                    iRTable.Cells(iInt, 4).Text = Format(iBalance, "$###,###,##0.00")
                    iLine(3) = iLine(3) + iBalance
                ElseIf iDateOverDue.Date >= DateAdd(DateInterval.Day, iColC3To, iDate.Date) Then
                    iRTable.Cells(iInt, 5).Text = Format(iBalance, "$###,###,##0.00")
                    iLine(4) = iLine(4) + iBalance
                Else
                    iRTable.Cells(iInt, 6).Text = Format(iBalance, "$###,###,##0.00")
                    iLine(5) = iLine(5) + iBalance
                End If
                ' Each balance goes into exactly one age slot and also into slot 6, so each
                ' customer's outstanding total equals the sum of its four age columns.
                iRTable.Cells(iInt, 7).Text = Format(iBalance, "$###,###,##0.00")
                iLine(6) = iLine(6) + iBalance
                iRTable.Rows(iInt).Style.Font = iFont
                iInt = iInt + 1
            End If
        Next
        ' The last customer has no following break, so its totals row, grand-total addition and
        ' spacer are written here. With no printed rows, iFirst stays False, this block is
        ' skipped, and the grand totals stay zero.
        If iFirst = True Then
            iRTable.Cells(iInt, 0).SpanCols = 2
            iRTable.Cells(iInt, 0).Text = iCustCode.ToString.Trim & "  TOTALS:"
            iRTable.Cells(iInt, 2).Text = Format(iLine(1), "$###,###,##0.00")
            iRTable.Cells(iInt, 3).Text = Format(iLine(2), "$###,###,##0.00")
            iRTable.Cells(iInt, 4).Text = Format(iLine(3), "$###,###,##0.00")
            iRTable.Cells(iInt, 5).Text = Format(iLine(4), "$###,###,##0.00")
            iRTable.Cells(iInt, 6).Text = Format(iLine(5), "$###,###,##0.00")
            iRTable.Cells(iInt, 7).Text = Format(iLine(6), "$###,###,##0.00")
            iRTable.Rows(iInt).Style.Font = iBoldFont
            iInt = iInt + 1
            ' -----  ADD SUBTOTAL
            iColCount = 1
            Do While iColCount < 7
                iTotLine(iColCount) = iTotLine(iColCount) + iLine(iColCount)
                iColCount = iColCount + 1
            Loop
            iRTable.Cells(iInt, 0).SpanCols = 8
            iRTable.Cells(iInt, 0).Text = " "
            iRTable.Rows(iInt).Style.BackColor = Color.FromArgb(225, 225, 225)
            iInt = iInt + 1
        End If
        ' A blank full-width row separates the last customer from the grand totals, which take the
        ' row after it.
        iRTable.Cells(iInt, 0).SpanCols = 8
        iRTable.Cells(iInt, 0).Text = " "
        iInt = iInt + 1
        ' -------- Add Grand Totals
        iRTable.Cells(iInt, 0).SpanCols = 2
        iRTable.Cells(iInt, 0).Text = " GRAND TOTALS:"
        iRTable.Cells(iInt, 2).Text = Format(iTotLine(1), "$###,###,##0.00")
        iRTable.Cells(iInt, 3).Text = Format(iTotLine(2), "$###,###,##0.00")
        iRTable.Cells(iInt, 4).Text = Format(iTotLine(3), "$###,###,##0.00")
        iRTable.Cells(iInt, 5).Text = Format(iTotLine(4), "$###,###,##0.00")
        iRTable.Cells(iInt, 6).Text = Format(iTotLine(5), "$###,###,##0.00")
        iRTable.Cells(iInt, 7).Text = Format(iTotLine(6), "$###,###,##0.00")
        ' These style settings cover the whole table and take effect when the document is
        ' generated, after the rows written above.
        iRTable.CellStyle.FontSize = 9
        iRTable.CellStyle.Padding.All = "1mm"
        iRTable.Style.Borders.All = New LineDef("1pt", Color.Black)
        iRTable.Style.GridLines.All = New LineDef("1pt", Color.Black)
        iRTable.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        iRTable.Style.GridLines.Vert = New LineDef("1pt", Color.Black)


        ' The row texts are already stored in iRTable's cells, so the query result, the working
        ' table and the view are released before the table goes into the document.
        iTransDs.Dispose()
        dsInv.Dispose()
        iView.Dispose()
        iFont.Dispose()
        iBoldFont.Dispose()
        ' Adding the table to Body.Children is what puts it into Pdoc. Because every report adds
        ' its own table, the handlers clear Pdoc after each run; otherwise tables would pile up.
        Pdoc.Body.Children.Add(iRTable)

        LblMsg.Visible = False

    End Sub

    '***************************************************************
    '*    SUB       : PrAged45
    '*    DESCRIPTION : Print A/R Aged List by Customers for Overdue 60 Days + with sub-totals by Customer
    '*    PARAMETERS : N/A
    '*    RETURNS     : N/A
    '***************************************************************
    Private Sub PrAged45()

        ' Builds the over-days report. It uses the same data pass and filters as PrAgedList, but
        ' prints only invoices older than the column 3 To value.
        Dim iCustCode, iCustNam, cCodeCust As String
        ' ----- LINESTRING ARRAY ------------------
        Dim iLine(3), iTotLine(3) As Double
        ' In this report, iLine and iTotLine slots 1 to 3 hold the invoice amount, the over-days
        ' column and the outstanding total. iColDays later holds the negated column 3 To value
        ' used as the age cut-off.
        Dim iColCount, iColDays As Integer

        iCustCode = TxtCust_Code.Text.ToString.Trim
        If iCustCode.ToString.Length > 0 Then
            If iCustCode.ToString.Length < 20 Then
                iCustCode = FillInSpace(iCustCode.ToString, 20)
            End If

        End If

        Dim ii, iInvNum As Long
        Dim iAmount, iBalance As Double
        Dim iInvDate As Date

        Dim iRcTrans As RenderTable = New RenderTable(Pdoc)
        Dim iRTable As RenderTable = New RenderTable(Pdoc)
        ' --- Setup PAGE -----------
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        '

        Pdoc.PageLayout.PageHeader = iRcTrans
        iRcTrans.Cols(0).SizingMode = TableSizingModeEnum.Auto
        iRcTrans.Cols(1).SizingMode = TableSizingModeEnum.Auto
        iRcTrans.Cols(2).SizingMode = TableSizingModeEnum.Auto

        iRcTrans.Style.Spacing.Bottom = "2mm"
        iRcTrans.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        iRcTrans.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        iRcTrans.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        ' 1st Line Page Header
        iRcTrans.Cells(0, 0).SpanCols = 3
        iRcTrans.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        iRcTrans.Cells(0, 0).Text = iClientName.ToString.Trim
        iRcTrans.Cells(0, 0).Style.FontSize = 12
        iRcTrans.Cells(0, 0).Style.FontBold = True
        iRcTrans.Cells(0, 0).Style.FontUnderline = True
        ' 2nd Line
        iRcTrans.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        iRcTrans.Cells(1, 0).Style.FontSize = 10
        iRcTrans.Cells(1, 0).Style.FontBold = True
        ' The title carries the column 3 To value, the same value that decides below which
        ' invoices are old enough to print.
        iRcTrans.Cells(1, 1).Text = "A/R AGING LIST" & "  > " & Format(C1NCol3To.Value, "##0") & " DAYS"
        iRcTrans.Cells(1, 1).Style.FontSize = 10
        iRcTrans.Cells(1, 1).Style.FontBold = True
        iRcTrans.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        iRcTrans.Cells(1, 2).Style.FontSize = 10
        iRcTrans.Cells(1, 2).Style.FontBold = True
        ' 3rd Line
        '
        iRcTrans.Cells(2, 0).SpanCols = 3
        iRcTrans.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        iRcTrans.Cells(2, 0).Text = "Aging To Invoice Date: " & Format(C1DToDate.Value, "MMMM dd, yyyy")
        iRcTrans.Cells(2, 0).Style.FontSize = 10
        iRcTrans.Cells(2, 0).Style.FontBold = True
        '

        '
        ' --- Create GROUPING  -------------------------
        iRTable.RowGroups(0, 1).PageHeader = True
        iRTable.Cells(0, 0).Text = "INVOICE DATE"
        iRTable.Cells(0, 1).Text = "INVOICE #"
        iRTable.Cells(0, 2).Text = "INVOICE AMOUNT"
        ' Only one age column appears, headed with the same To value that the filter uses.
        iRTable.Cells(0, 3).Text = "> " & Format(C1NCol3To.Value, "##0") & " Days"
        iRTable.Cells(0, 4).Text = "OUTSTANDING"

        iRTable.Cols(0).Width = 1.4
        iRTable.Cols(1).Width = 1.3
        iRTable.Cols(2).Width = 1.4
        iRTable.Cols(3).Width = 1.4
        iRTable.Cols(4).Width = 1.5
        iRTable.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        iRTable.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        iRTable.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Header Background
        iRTable.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        iRTable.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        iRTable.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        iRTable.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        Dim iInt As Integer

        iInt = 1

        Dim iFont As System.Drawing.Font
        Dim iBoldFont As System.Drawing.Font
        iFont = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
        iBoldFont = New System.Drawing.Font("TIMES NEW ROMAN", 10, FontStyle.Bold)

        ' ----------------------------  Assign Aging
        iColCount = 1
        ' Clears grand-total slots 1 to 3. As in the detailed report, iLine starts at zero and is
        ' reset at each customer break.
        Do While iColCount < 4
            iTotLine(iColCount) = 0
            iColCount = iColCount + 1
        Loop
        LblMsg.Visible = True
        LblMsg.Text = "Processing Aging List..."
        LblMsg.Refresh()

        Dim iTransDa As VistaDBDataAdapter

        Dim iDate As Date
        iDate = C1DToDate.Value
        Dim iTransDs As DataSet

        Dim iSQLQuery As String
        ' Same query as the detailed report: non-zero sums per customer and invoice up to the
        ' as-of date, limited to one customer when the box has text.
        If iCustCode.ToString.Trim.Length > 0 Then
            iSQLQuery = "SELECT CUST_ID, INVOICE, SUM(TOTAL) AS TOTBAL FROM TRANS WHERE CUST_ID = @CustId"
            iSQLQuery = iSQLQuery.ToString & " AND TRANSDATE <= '" & RetDBDateFormatTime(iDate.Date) & "' GROUP BY CUST_ID, INVOICE HAVING SUM(TOTAL) <> 0"
        Else
            iSQLQuery = "SELECT CUST_ID, INVOICE, SUM(TOTAL) AS TOTBAL FROM TRANS WHERE TRANSDATE <= '" & RetDBDateFormatTime(iDate.Date) & "' GROUP BY CUST_ID, INVOICE HAVING SUM(TOTAL) <> 0"
        End If
        iSQLQuery = iSQLQuery.ToString & " ORDER BY CUST_ID, INVOICE"


        Dim iDaError As Boolean = True
        iTransDs = New DataSet
        ' Behaves like the loop in PrAgedList: Retry runs the same query again, and Cancel leaves
        ' an empty TRANS table so that only zero grand totals print.
        Do While iDaError
            Try
                iTransDa = New VistaDBDataAdapter
                iTransDa.SelectCommand = New VistaDBCommand(iSQLQuery.ToString, TConn)
                If iCustCode.ToString.Trim.Length > 0 Then
                    iTransDa.SelectCommand.Parameters.AddWithValue("@CustId", iCustCode.ToString)
                End If
                iTransDs = New DataSet
                iTransDa.Fill(iTransDs, "TRANS")
                iDaError = False
                iTransDa.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "A/R Transactions Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    iDaError = False
                    iTransDs = New DataSet
                    iTransDs.Tables.Add("TRANS")
                End If
            End Try
        Loop
        dsInv = New DataSet
        CreateToTTable()
        Dim iRow As DataRow

        ' First pass with the same filters as the detailed report: blank codes skipped, void
        ' invoices dropped, the bad-debt rule applied, and near-zero balances discarded.
        For ii = 0 To iTransDs.Tables("TRANS").Rows.Count - 1
            iCustCode = iTransDs.Tables("TRANS").Rows(ii).Item("CUST_ID").ToString.Trim
            If iCustCode.ToString.Trim.Length > 0 Then
                iInvNum = CLng(iTransDs.Tables("TRANS").Rows(ii).Item("INVOICE"))

                If iCustCode.ToString.Length < 20 Then
                    iCustCode = FillInSpace(iCustCode.ToString, 20)
                End If

                Dim iRecordOk As Boolean
                iRecordOk = True
                iAmount = 0
                iInvDate = Now.Date
                iBalance = CDbl(iTransDs.Tables("TRANS").Rows(ii).Item("TOTBAL"))
                If TInvoiceTable.Find("INVOICE:" & iInvNum, "INVOICE_INVOICE", False, False) Then
                    ' Check for B.D.
                    If ChkBadDebt.Checked = False Then
                        If GetBooleanData(TInvoiceTable, "BadDebt") = True Then
                            If Not TInvoiceTable.Get("AsOfBD").IsNull Then
                                If (CDate(TInvoiceTable.Get("AsOfBd").Value)).Date <= iDate.Date Then
                                    iRecordOk = False
                                End If
                            End If
                        End If
                    End If
                    If GetBooleanData(TInvoiceTable, "Void") = True Then
                        iRecordOk = False
                    End If
                    '  
                    If iRecordOk Then
                        iAmount = GetDoubleData(TInvoiceTable, "Total")
                        If Not TInvoiceTable.Get("InvDate").IsNull Then
                            iInvDate = TInvoiceTable.Get("InvDate").Value
                        End If
                    End If
                End If


                If iRecordOk Then
                    If iBalance > 0 And iBalance < 0.1 Then
                        iBalance = 0
                    End If
                    If iBalance < 0 And iBalance >= -0.2 Then
                        iBalance = 0
                    End If
                    If iBalance <> 0 Then
                        ' Here the sort name comes from TCustomerTable's Company, upper-cased.
                        ' When Find fails, the trimmed code is used instead, so that customer
                        ' sorts by its code among the names.
                        iCustNam = iCustCode.ToString.Trim
                        If TCustomerTable.Find("CUST_ID:" & PrepareStr(iCustCode.ToString), "CUSTOMER_CUSTID", False, False) Then
                            iCustNam = GetStrData(TCustomerTable, "Company").ToString.Trim.ToUpper & ""
                        End If
                        iRow = dsInv.Tables("INVAGE").NewRow
                        iRow.Item("INVOICE") = iInvNum
                        iRow.Item("INVDATE") = iInvDate
                        iRow.Item("TOTAL") = iAmount
                        iRow.Item("OUTSTAND") = iBalance
                        iRow.Item("CUSTCODE") = iCustCode.ToString.Trim
                        iRow.Item("CUSTNAME") = iCustNam.ToString.Trim

                        dsInv.Tables("INVAGE").Rows.Add(iRow)

                    End If

                End If
            End If
        Next
        ' The column 3 To value is negated once before the walk. For example, 60 becomes -60 and
        ' gives a cut-off 60 days before the as-of date.
        iColDays = CInt(C1NCol3To.Value)
        iColDays = iColDays * -1
        Dim iFirst As Boolean               ' To Aging Line Array
        Dim iView As DataView
        iView = dsInv.Tables("INVAGE").DefaultView
        iView.Sort = "CUSTNAME, CUSTCODE, INVDATE"
        iCustCode = ""
        iFirst = False
        For ii = 0 To iView.Count - 1
            ' The break works as in the detailed report, but iFirst turns True only for invoices
            ' that pass the age test. A customer with nothing old enough therefore never triggers
            ' a totals row.
            If iCustCode.ToString.Trim <> iView.Item(ii)("CUSTCODE").ToString.Trim And iFirst = True Then
                iRTable.Cells(iInt, 0).SpanCols = 2
                iRTable.Cells(iInt, 0).Text = iCustCode.ToString.Trim & "  TOTALS:"
                iRTable.Cells(iInt, 2).Text = Format(iLine(1), "$###,###,##0.00")
                iRTable.Cells(iInt, 3).Text = Format(iLine(2), "$###,###,##0.00")
                iRTable.Cells(iInt, 4).Text = Format(iLine(3), "$###,###,##0.00")
                iRTable.Rows(iInt).Style.Font = iBoldFont
                iInt = iInt + 1
                iColCount = 1
                Do While iColCount < 4
                    iTotLine(iColCount) = iTotLine(iColCount) + iLine(iColCount)
                    iColCount = iColCount + 1
                Loop
                ' The spacer spans all five columns of this narrower table.
                iRTable.Cells(iInt, 0).SpanCols = 5
                iRTable.Cells(iInt, 0).Text = " "
                iRTable.Rows(iInt).Style.BackColor = Color.FromArgb(225, 225, 225)
                iInt = iInt + 1
                iColCount = 1
                Do While iColCount < 4
                    iLine(iColCount) = 0
                    iColCount = iColCount + 1
                Loop
                iFirst = False
            End If
            iCustCode = iView.Item(ii)("CUSTCODE").ToString.Trim
            iInvNum = iView.Item(ii)("INVOICE")
            If iCustCode.ToString.Length < 20 Then
                iCustCode = FillInSpace(iCustCode.ToString, 20)
            End If


            iBalance = iView.Item(ii)("OUTSTAND")
            iAmount = iView.Item(ii)("TOTAL")

            If iBalance <> 0 Then
                iInvDate = iView.Item(ii)("INVDATE")
                ' Keeps only invoices dated before the as-of date minus the column 3 To
                ' value. With 60, an invoice 61 days old is kept and one exactly 60 days old is
                ' left out. iFirst turns True only past this test, so a customer with nothing old
                ' enough gets no heading, rows or subtotal.
                If iInvDate.Date < DateAdd(DateInterval.Day, iColDays, iDate.Date) Then
                    If iFirst = False Then
                        iFirst = True
                        LblMsg.Text = "Processing Customer: " & iCustCode.ToString.Trim
                        LblMsg.Refresh()
                        ' The code is run through FillInSpace with 20 again before Find, matching
                        ' the form used for the CUSTOMER_CUSTID key elsewhere.
                        iCustCode = FillInSpace(iCustCode.ToString, 20)
                        If TCustomerTable.Find("CUST_ID:" & PrepareStr(iCustCode.ToString), "CUSTOMER_CUSTID", False, False) Then
                            iRTable.Cells(iInt, 0).SpanCols = 5
                            cCodeCust = GetStrData(TCustomerTable, "Company").ToString.Trim & "  " & iCustCode.ToString.Trim
                            iRTable.Cells(iInt, 0).Text = cCodeCust.ToString
                            iRTable.Rows(iInt).Style.Font = iBoldFont
                            iRTable.Rows(iInt).Style.BackColor = Color.FromArgb(225, 225, 225)
                            iInt = iInt + 1
                            iRTable.Cells(iInt, 0).SpanCols = 5
                            cCodeCust = ""
                            If GetStrData(TCustomerTable, "Contact").ToString.Trim.Length > 0 Then
                                cCodeCust = GetStrData(TCustomerTable, "Contact").ToString.Trim
                            End If

                            cCodeCust = cCodeCust.ToString & "   TELEPHONE: " & ReturnPhoneFormat(GetStrData(TCustomerTable, "Phone").ToString) & _
                            "   FAX: " & ReturnPhoneFormat(GetStrData(TCustomerTable, "Fax").ToString) & _
                            "   Cell: " & ReturnPhoneFormat(GetStrData(TCustomerTable, "CellNo").ToString)
                            iRTable.Cells(iInt, 0).Text = cCodeCust.ToString.Trim
                            iRTable.Rows(iInt).Style.Font = iBoldFont
                            iRTable.Rows(iInt).Style.BackColor = Color.FromArgb(225, 225, 225)
                            iInt = iInt + 1
                        End If
                    End If
                    iRTable.Cells(iInt, 0).Text = Format(iInvDate, "MMM dd, yyyy")
                    iRTable.Cells(iInt, 1).Text = Format(iInvNum, "######0")
                    iRTable.Cells(iInt, 2).Text = Format(iAmount, "$###,###,##0.00")
                    ' Both value cells are first set to "0.00" and then overwritten with the
                    ' balance. Because both hold the same balance, iLine(2) and iLine(3) always
                    ' stay equal.
                    iRTable.Cells(iInt, 3).Text = "0.00"
                    iRTable.Cells(iInt, 4).Text = "0.00"
                    iLine(1) = iLine(1) + iAmount
                    iRTable.Cells(iInt, 3).Text = Format(iBalance, "$###,###,##0.00")
                    iLine(2) = iLine(2) + iBalance
                    iRTable.Cells(iInt, 4).Text = Format(iBalance, "$###,###,##0.00")
                    iLine(3) = iLine(3) + iBalance
                    iRTable.Rows(iInt).Style.Font = iFont
                    iInt = iInt + 1
                End If
            End If
        Next
        ' Writes the last qualifying customer's totals, adds them to the grand totals and adds a
        ' spacer. This is skipped when no invoice passed the age test.
        If iFirst = True Then
            iRTable.Cells(iInt, 0).SpanCols = 2
            iRTable.Cells(iInt, 0).Text = iCustCode.ToString.Trim & "  TOTALS:"
            iRTable.Cells(iInt, 2).Text = Format(iLine(1), "$###,###,##0.00")
            iRTable.Cells(iInt, 3).Text = Format(iLine(2), "$###,###,##0.00")
            iRTable.Cells(iInt, 4).Text = Format(iLine(3), "$###,###,##0.00")
            iRTable.Rows(iInt).Style.Font = iBoldFont
            iInt = iInt + 1
            ' -----  ADD SUBTOTAL
            iColCount = 1
            Do While iColCount < 4
                iTotLine(iColCount) = iTotLine(iColCount) + iLine(iColCount)
                iColCount = iColCount + 1
            Loop
            iRTable.Cells(iInt, 0).SpanCols = 5
            iRTable.Cells(iInt, 0).Text = " "
            iRTable.Rows(iInt).Style.BackColor = Color.FromArgb(225, 225, 225)
            iInt = iInt + 1
        End If
        iRTable.Cells(iInt, 0).SpanCols = 5
        iRTable.Cells(iInt, 0).Text = " "
        iInt = iInt + 1
        ' -------- Add Grand Totals
        iRTable.Cells(iInt, 0).SpanCols = 2
        iRTable.Cells(iInt, 0).Text = " GRAND TOTALS:"
        iRTable.Cells(iInt, 2).Text = Format(iTotLine(1), "$###,###,##0.00")
        iRTable.Cells(iInt, 3).Text = Format(iTotLine(2), "$###,###,##0.00")
        iRTable.Cells(iInt, 4).Text = Format(iTotLine(3), "$###,###,##0.00")
        iRTable.CellStyle.FontSize = 9
        iRTable.CellStyle.Padding.All = "1mm"
        iRTable.Style.Borders.All = New LineDef("1pt", Color.Black)
        iRTable.Style.GridLines.All = New LineDef("1pt", Color.Black)
        iRTable.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        iRTable.Style.GridLines.Vert = New LineDef("1pt", Color.Black)


        ' The table is added to the document before the data is released; order does not matter,
        ' since the cell texts are already set.
        Pdoc.Body.Children.Add(iRTable)

        iTransDs.Dispose()
        dsInv.Dispose()
        iView.Dispose()
        iFont.Dispose()
        iBoldFont.Dispose()

        LblMsg.Visible = False

    End Sub

    '***************************************************************
    '*   EVENT       : BtnPreview_Click
    '*   DESCRIPTION : Print the Aged A/R List to Screen Preview
    '*   PARAMETERS  : N/A
    '*   RETURNS     : N/A
    '***************************************************************
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        ' The report methods read C1DToDate.Value as a Date, so an empty picker is stopped here
        ' before any work starts.
        If C1DToDate.ValueIsDbNull = True Then
            MsgBox("Error in Aging TO Invoice Date!", MsgBoxStyle.OkOnly, "Aging TO Invoice Date Validation")
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        ' ----- Initialize Data Set    -------------
        dsInv.Clear()
        dsInv.Reset()
        ' ----- RE-Create Aging Table
        CreateToTTable()

        ' The option controls are locked for the whole run so that the settings the report reads
        ' cannot change and a second run cannot start. They are unlocked after the preview closes.
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        BtnEMail.Enabled = False
        TxtCust_Code.Enabled = False
        C1NCol1To.Enabled = False
        C1NCol2To.Enabled = False
        C1NCol3To.Enabled = False
        ChkBadDebt.Enabled = False
        ChkOver45.Enabled = False
        ChkSummary.Enabled = False
        ' The summary takes precedence over the over-days list. The two checkboxes also clear each
        ' other, so with both unchecked the detailed list runs.
        If ChkSummary.Checked = True Then
            PrintSubTotals()
        Else
            If ChkOver45.Checked = True Then
                PrAged45()
            Else
                PrAgedList()
            End If
        End If
        Pdoc.Generate()
        Dim rvw As New PreviewNew(Pdoc, "A/R Aging List", False)
        rvw.ShowDialog(Me)
        rvw.Dispose()
        ' Clearing Pdoc after the preview empties the document so the next run does not add a
        ' second table to the same body.
        Pdoc.Clear()
        GC.Collect()

        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        TxtCust_Code.Enabled = True
        C1NCol1To.Enabled = True
        C1NCol2To.Enabled = True
        C1NCol3To.Enabled = True
        ChkBadDebt.Enabled = True
        ChkOver45.Enabled = True
        ChkSummary.Enabled = True
        ' The e-mail button comes back only when a customer code is entered, the same rule
        ' Validating applies.
        BtnEMail.Enabled = False
        If TxtCust_Code.Text.ToString.Trim.Length > 0 Then
            BtnEMail.Enabled = True
        End If
        Cursor.Current = Cursors.Default

    End Sub

    '***************************************************************
    '*   EVENT       : BtnPrint_Click
    '*   DESCRIPTION : Print the Aged A/R List to Printer
    '*   PARAMETERS  : N/A
    '*   RETURNS     : N/A
    '***************************************************************
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Same date check as the preview button: an empty picker stops the run before anything is
        ' disabled.
        If C1DToDate.ValueIsDbNull = True Then
            MsgBox("Error in Aging TO Invoice Date!", MsgBoxStyle.OkOnly, "Aging TO Invoice Date Validation")
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor

        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        BtnEMail.Enabled = False
        ' Unlike the preview button, this handler also locks the date picker during the run.
        C1DToDate.Enabled = False
        TxtCust_Code.Enabled = False
        C1NCol1To.Enabled = False
        C1NCol2To.Enabled = False
        C1NCol3To.Enabled = False
        ChkBadDebt.Enabled = False
        ChkOver45.Enabled = False
        ChkSummary.Enabled = False
        Cursor.Current = Cursors.WaitCursor
        ' ----- Initialize Data Set    -------------
        dsInv.Clear()
        dsInv.Reset()
        ' ----- RE-Create Aging Table
        CreateToTTable()
        If ChkSummary.Checked = True Then
            PrintSubTotals()
        Else
            If ChkOver45.Checked = True Then
                PrAged45()
            Else
                PrAgedList()
            End If
        End If
        Pdoc.Generate()
        ' This follows the same flow as BtnPreview_Click, except that PreviewNew receives True
        ' here where the preview button passes False.
        Dim rvw As New PreviewNew(Pdoc, "A/R Aging List", True)
        rvw.ShowDialog(Me)
        rvw.Dispose()
        Pdoc.Clear()
        GC.Collect()
        ' Focus returns to this form after the preview dialog and its disposal.
        Me.Focus()
        Cursor.Current = Cursors.Default

        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        C1DToDate.Enabled = True
        TxtCust_Code.Enabled = True
        C1NCol1To.Enabled = True
        C1NCol2To.Enabled = True
        C1NCol3To.Enabled = True
        ChkBadDebt.Enabled = True
        ChkOver45.Enabled = True
        ChkSummary.Enabled = True
        If TxtCust_Code.Text.ToString.Trim.Length > 0 Then
            BtnEMail.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the summary report: one row per customer with four age sums and a balance, then grand
    ''' totals. It uses the same query and filters as the other reports. The name cell is filled
    ''' from TCustomerTable with the company, the contact in brackets and the formatted phone.
    ''' </summary>
    Private Sub PrintSubTotals()
        Cursor.Current = Cursors.WaitCursor
        ' ----- LINESTRING ARRAY ------------------
        Dim iCustCode, cCodeCust, cCustAddr As String
        ' iLine(1) to iLine(4) collect the current customer's four age columns, and iLine(5)
        ' collects the balance. iTotLine holds the matching grand sums, and slot 0 of both arrays
        ' is unused.
        Dim iLine(6), iTotLine(6) As Double
        Dim iColCount As Long

        ' A code in the box limits the query to that customer, using the same FillInSpace form as
        ' the other reports.
        iCustCode = TxtCust_Code.Text.ToString.Trim
        If iCustCode.ToString.Length > 0 Then
            If iCustCode.ToString.Length < 20 Then
                iCustCode = FillInSpace(iCustCode.ToString, 20)
            End If
        End If

        Dim ii, iInvNum As Long
        Dim iAmount, iBalance As Double
        Dim iInvDate As Date
        Dim iTransDs As DataSet
        Dim iDaError, iRecordOk, iFirst As Boolean

        ' --- Setup PAGE -----------
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        Dim iRcTrans As RenderTable = New RenderTable(Pdoc)
        Dim iRTable As RenderTable = New RenderTable(Pdoc)
        ' The three-line page header is built the same way as in the detailed report and repeats
        ' on every page.
        Pdoc.PageLayout.PageHeader = iRcTrans
        iRcTrans.Cols(0).SizingMode = TableSizingModeEnum.Auto
        iRcTrans.Cols(1).SizingMode = TableSizingModeEnum.Auto
        iRcTrans.Cols(2).SizingMode = TableSizingModeEnum.Auto

        iRcTrans.Style.Spacing.Bottom = "2mm"
        iRcTrans.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        iRcTrans.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        iRcTrans.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        ' 1st Line Page Header
        iRcTrans.Cells(0, 0).SpanCols = 3
        iRcTrans.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        iRcTrans.Cells(0, 0).Text = iClientName.ToString.Trim
        iRcTrans.Cells(0, 0).Style.FontSize = 12
        iRcTrans.Cells(0, 0).Style.FontBold = True
        iRcTrans.Cells(0, 0).Style.FontUnderline = True
        ' 2nd Line
        iRcTrans.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        iRcTrans.Cells(1, 0).Style.FontSize = 10
        iRcTrans.Cells(1, 0).Style.FontBold = True
        iRcTrans.Cells(1, 1).Text = "A/R AGING LIST"
        iRcTrans.Cells(1, 1).Style.FontSize = 10
        iRcTrans.Cells(1, 1).Style.FontBold = True
        iRcTrans.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        iRcTrans.Cells(1, 2).Style.FontSize = 10
        iRcTrans.Cells(1, 2).Style.FontBold = True
        ' 3rd Line
        '
        iRcTrans.Cells(2, 0).SpanCols = 3
        iRcTrans.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        iRcTrans.Cells(2, 0).Text = "Aging To Invoice Date: " & Format(C1DToDate.Value, "MMMM dd, yyyy")
        iRcTrans.Cells(2, 0).Style.FontSize = 10
        iRcTrans.Cells(2, 0).Style.FontBold = True
        '

        Dim iInt, iColC1To, iColC2To, iColC3To As Integer
        ' --- Create GROUPING  -------------------------
        iRTable.RowGroups(0, 1).PageHeader = True
        iRTable.Cells(0, 0).Text = "CUSTOMER NAME"
        iRTable.Cells(0, 1).Text = "< " & Format(C1NCol1To.Value, "##0") & " Days"
        iRTable.Cells(0, 2).Text = Format(C1NCol2From.Value, "##0") & " - " & Format(C1NCol2To.Value, "##0") & " DAYS"
        iRTable.Cells(0, 3).Text = Format(C1NCol3From.Value, "##0") & " - " & Format(C1NCol3To.Value, "##0") & " DAYS"
        iRTable.Cells(0, 4).Text = "> " & Format(C1NCol3To.Value, "##0") & " Days"
        iRTable.Cells(0, 5).Text = "BALANCE"

        iRTable.Cols(0).Width = 3.6
        iRTable.Cols(1).Width = 0.8
        iRTable.Cols(2).Width = 0.9
        iRTable.Cols(3).Width = 0.8
        iRTable.Cols(4).Width = 0.8
        iRTable.Cols(5).Width = 0.9
        iRTable.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Right
        iRTable.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        iRTable.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        iRTable.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        iRTable.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Header Background
        iRTable.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        iRTable.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        iRTable.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        iRTable.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        iRTable.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        ' Row 0 is the heading, so customer rows start at row 1.
        iInt = 1

        Dim iFont As System.Drawing.Font
        Dim iBoldFont As System.Drawing.Font
        iFont = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
        iBoldFont = New System.Drawing.Font("TIMES NEW ROMAN", 10, FontStyle.Bold)

        iColCount = 1
        Do While iColCount < 7
            iTotLine(iColCount) = 0
            iColCount = iColCount + 1
        Loop

        ' -----   NEW AGING DAYS -----------------
        ' ----- New Age
        iColC1To = C1NCol1To.Value
        iColC2To = C1NCol2To.Value
        iColC3To = C1NCol3To.Value



        ' Negated so DateAdd steps back from the as-of date. With 30, 60 and 90, the cut-offs are
        ' those numbers of days before it.
        iColC1To = iColC1To * -1
        iColC2To = iColC2To * -1
        iColC3To = iColC3To * -1

        LblMsg.Visible = True
        LblMsg.Text = "Processing Aging List..."
        LblMsg.Refresh()

        Dim iTransDa As VistaDBDataAdapter

        Dim iDate As Date
        iDate = C1DToDate.Value
        Dim iDateOverDue As Date

        Dim iSQLQuery As String
        If iCustCode.ToString.Trim.Length > 0 Then
            iSQLQuery = "SELECT CUST_ID, INVOICE, SUM(TOTAL) AS TOTBAL FROM TRANS WHERE CUST_ID = @CustId"
            iSQLQuery = iSQLQuery.ToString & " AND TRANSDATE <= '" & RetDBDateFormatTime(iDate.Date) & "' GROUP BY CUST_ID, INVOICE HAVING SUM(TOTAL) <> 0"
        Else
            iSQLQuery = "SELECT CUST_ID, INVOICE, SUM(TOTAL) AS TOTBAL FROM TRANS WHERE TRANSDATE <= '" & RetDBDateFormatTime(iDate.Date) & "' GROUP BY CUST_ID, INVOICE HAVING SUM(TOTAL) <> 0"
        End If
        iSQLQuery = iSQLQuery.ToString & " ORDER BY CUST_ID, INVOICE"


        iDaError = True
        iTransDs = New DataSet
        ' The retry behaviour is the same as in PrAgedList, and Cancel yields an empty TRANS table
        ' and only zero totals.
        Do While iDaError
            Try
                iTransDa = New VistaDBDataAdapter
                iTransDa.SelectCommand = New VistaDBCommand(iSQLQuery.ToString, TConn)
                If iCustCode.ToString.Trim.Length > 0 Then
                    iTransDa.SelectCommand.Parameters.AddWithValue("@CustId", iCustCode.ToString)
                End If
                iTransDs = New DataSet
                iTransDa.Fill(iTransDs, "TRANS")
                iDaError = False
                iTransDa.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "A/R Transactions Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    iDaError = False
                    iTransDs = New DataSet
                    iTransDs.Tables.Add("TRANS")
                End If
            End Try
        Loop
        dsInv = New DataSet
        CreateToTTable()
        Dim iRow As DataRow
        ' First pass with the same filters as the other reports: blank codes skipped, the bad-debt
        ' and void rules applied, and near-zero balances discarded.
        For ii = 0 To iTransDs.Tables("TRANS").Rows.Count - 1
            iCustCode = iTransDs.Tables("TRANS").Rows(ii).Item("CUST_ID").ToString.Trim
            If iCustCode.ToString.Trim.Length > 0 Then
                iInvNum = CLng(iTransDs.Tables("TRANS").Rows(ii).Item("INVOICE"))
                If iCustCode.ToString.Length < 20 Then
                    iCustCode = FillInSpace(iCustCode.ToString, 20)
                End If

                iRecordOk = True
                iAmount = 0
                iInvDate = Now.Date
                iBalance = CDbl(iTransDs.Tables("TRANS").Rows(ii).Item("TOTBAL"))
                If TInvoiceTable.Find("INVOICE:" & iInvNum, "INVOICE_INVOICE", False, False) Then
                    ' Check for B.D.
                    If ChkBadDebt.Checked = False Then
                        If GetBooleanData(TInvoiceTable, "BadDebt") = True Then
                            If Not TInvoiceTable.Get("AsOfBD").IsNull Then
                                If (CDate(TInvoiceTable.Get("AsOfBd").Value)).Date <= iDate.Date Then
                                    iRecordOk = False
                                End If
                            End If
                        End If
                    End If
                    If GetBooleanData(TInvoiceTable, "Void") = True Then
                        iRecordOk = False
                    End If
                    '  
                    If iRecordOk Then
                        iAmount = GetDoubleData(TInvoiceTable, "Total")
                        If Not TInvoiceTable.Get("InvDate").IsNull Then
                            iInvDate = TInvoiceTable.Get("InvDate").Value
                        End If
                    End If
                End If
                If iRecordOk Then
                    If iBalance > 0 And iBalance < 0.1 Then
                        iBalance = 0
                    End If
                    If iBalance < 0 And iBalance >= -0.2 Then
                        iBalance = 0
                    End If
                    If iBalance <> 0 Then
                        ' cCustAddr holds the sort name for the row: the trimmed code, replaced by
                        ' the upper-cased Company when Find succeeds.
                        cCustAddr = iCustCode.ToString.Trim
                        iCustCode = FillInSpace(iCustCode.ToString, 20)
                        If TCustomerTable.Find("CUST_ID:" & PrepareStr(iCustCode.ToString), "CUSTOMER_CUSTID", False, False) Then
                            cCustAddr = GetStrData(TCustomerTable, "Company").ToString.Trim.ToUpper & ""
                        End If
                        iRow = dsInv.Tables("INVAGE").NewRow
                        iRow.Item("INVOICE") = iInvNum
                        iRow.Item("INVDATE") = iInvDate
                        iRow.Item("TOTAL") = iAmount
                        iRow.Item("OUTSTAND") = iBalance
                        iRow.Item("CUSTCODE") = iCustCode.ToString.Trim
                        iRow.Item("CUSTNAME") = cCustAddr.ToString.Trim

                        dsInv.Tables("INVAGE").Rows.Add(iRow)

                    End If

                End If
            End If
        Next
        iFirst = False
        iCustCode = ""
        Dim iView As DataView
        iView = dsInv.Tables("INVAGE").DefaultView
        iView.Sort = "CUSTNAME, CUSTCODE, INVDATE"

        For ii = 0 To iView.Count - 1
            ' On a change of customer, the finished customer's single row is written. Find is
            ' repeated for the previous code to get company, contact and phone. If it fails, the
            ' name cell stays blank but the sums are still written. The sums then go into iTotLine
            ' and iLine is zeroed.
            If iCustCode.ToString.Trim <> iView.Item(ii)("CUSTCODE").ToString.Trim And iFirst = True Then
                '
                iCustCode = FillInSpace(iCustCode.ToString, 20)
                If TCustomerTable.Find("CUST_ID:" & PrepareStr(iCustCode.ToString), "CUSTOMER_CUSTID", False, False) Then
                    cCodeCust = GetStrData(TCustomerTable, "Company").ToString.Trim & "  (" & GetStrData(TCustomerTable, "Contact").ToString.Trim & ")"
                    iRTable.Cells(iInt, 0).Text = cCodeCust.ToString & "  " & ReturnPhoneFormat(GetStrData(TCustomerTable, "Phone").ToString)
                End If
                iRTable.Cells(iInt, 1).Text = Format(iLine(1), "$###,###,##0.00")
                iRTable.Cells(iInt, 2).Text = Format(iLine(2), "$###,###,##0.00")
                iRTable.Cells(iInt, 3).Text = Format(iLine(3), "$###,###,##0.00")
                iRTable.Cells(iInt, 4).Text = Format(iLine(4), "$###,###,##0.00")
                iRTable.Cells(iInt, 5).Text = Format(iLine(5), "$###,###,##0.00")
                iRTable.Rows(iInt).Style.Font = iFont
                iInt = iInt + 1
                ' ---- Add SUB Total
                iColCount = 1
                Do While iColCount < 7
                    iTotLine(iColCount) = iTotLine(iColCount) + iLine(iColCount)
                    iColCount = iColCount + 1
                Loop

                iColCount = 1
                Do While iColCount < 7
                    iLine(iColCount) = 0
                    iColCount = iColCount + 1
                Loop

                iFirst = False
            End If
            iCustCode = iView.Item(ii)("CUSTCODE").ToString.Trim
            If iCustCode.ToString.Length < 20 Then
                iCustCode = FillInSpace(iCustCode.ToString, 20)
            End If
            iBalance = iView.Item(ii)("OUTSTAND")
            If iBalance <> 0 Then
                ' The progress label changes only on a customer's first row, once per customer.
                If iFirst = False Then
                    LblMsg.Text = "Processing Customer: " & iCustCode.ToString.Trim
                    LblMsg.Refresh()
                End If
                iFirst = True
                iInvDate = iView.Item(ii)("INVDATE")
                iDateOverDue = iInvDate.Date
                ' Same split as the detailed report. With To values of 30, 60 and 90, a balance 20
                ' days old goes to slot 1, one 45 days old to slot 2, one 75 days old to slot 3,
                ' and one 120 days old to slot 4. Every balance is also added to slot 5.
                If iDateOverDue.Date >= DateAdd(DateInterval.Day, iColC1To, iDate.Date) Then
                    iLine(1) = iLine(1) + iBalance
                ElseIf iDateOverDue.Date >= DateAdd(DateInterval.Day, iColC2To, iDate.Date) Then
                    iLine(2) = iLine(2) + iBalance
                ElseIf iDateOverDue.Date >= DateAdd(DateInterval.Day, iColC3To, iDate.Date) Then
                    iLine(3) = iLine(3) + iBalance
                Else
                    iLine(4) = iLine(4) + iBalance

                End If
                iLine(5) = iLine(5) + iBalance
            End If
        Next
        ' The last customer has no following break, so its row, grand-total addition and grey
        ' spacer are written here. When nothing qualified, only the blank row and zero grand
        ' totals follow.
        If iFirst = True Then
            iCustCode = FillInSpace(iCustCode.ToString, 20)
            If TCustomerTable.Find("CUST_ID:" & PrepareStr(iCustCode.ToString), "CUSTOMER_CUSTID", False, False) Then
                cCodeCust = GetStrData(TCustomerTable, "Company").ToString.Trim & "  (" & GetStrData(TCustomerTable, "Contact").ToString.Trim & ")"
                iRTable.Cells(iInt, 0).Text = cCodeCust.ToString & "  " & ReturnPhoneFormat(GetStrData(TCustomerTable, "Phone").ToString)
            End If
            iRTable.Cells(iInt, 1).Text = Format(iLine(1), "$###,###,##0.00")
            iRTable.Cells(iInt, 2).Text = Format(iLine(2), "$###,###,##0.00")
            iRTable.Cells(iInt, 3).Text = Format(iLine(3), "$###,###,##0.00")
            iRTable.Cells(iInt, 4).Text = Format(iLine(4), "$###,###,##0.00")
            iRTable.Cells(iInt, 5).Text = Format(iLine(5), "$###,###,##0.00")
            iRTable.Rows(iInt).Style.Font = iBoldFont
            iInt = iInt + 1
            ' ---- Add SUB Total
            iColCount = 1
            Do While iColCount < 7
                iTotLine(iColCount) = iTotLine(iColCount) + iLine(iColCount)
                iColCount = iColCount + 1
            Loop

            iRTable.Cells(iInt, 0).SpanCols = 6
            iRTable.Cells(iInt, 0).Text = " "
            iRTable.Rows(iInt).Style.BackColor = Color.FromArgb(225, 225, 225)
            iInt = iInt + 1
        End If
        iRTable.Cells(iInt, 0).SpanCols = 6
        iRTable.Cells(iInt, 0).Text = " "
        iInt = iInt + 1
        ' The grand-totals label sits in the name column without spanning, so the five sums line
        ' up under their headings.
        iRTable.Cells(iInt, 0).Text = " GRAND TOTALS:"
        iRTable.Cells(iInt, 1).Text = Format(iTotLine(1), "$###,###,##0.00")
        iRTable.Cells(iInt, 2).Text = Format(iTotLine(2), "$###,###,##0.00")
        iRTable.Cells(iInt, 3).Text = Format(iTotLine(3), "$###,###,##0.00")
        iRTable.Cells(iInt, 4).Text = Format(iTotLine(4), "$###,###,##0.00")
        iRTable.Cells(iInt, 5).Text = Format(iTotLine(5), "$###,###,##0.00")
        ' Font size 6 applies to all cells of this wide summary table.
        iRTable.CellStyle.FontSize = 6
        iRTable.CellStyle.Padding.All = "1mm"
        iRTable.Style.Borders.All = New LineDef("1pt", Color.Black)
        iRTable.Style.GridLines.All = New LineDef("1pt", Color.Black)
        iRTable.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        iRTable.Style.GridLines.Vert = New LineDef("1pt", Color.Black)

        Pdoc.Body.Children.Add(iRTable)

        '-------------- Dispose DataSets
        iTransDs.Dispose()
        dsInv.Dispose()
        iView.Dispose()
        iFont.Dispose()
        iBoldFont.Dispose()

        LblMsg.Visible = False
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ChkSummary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSummary.CheckedChanged
        ' Checking the summary clears the over-days box. That box's own handler then sees it
        ' unchecked and does nothing, so the two handlers do not loop.
        If ChkSummary.Checked = True Then
            ChkOver45.Checked = False
        End If
    End Sub

    Private Sub ChkOver45_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkOver45.CheckedChanged
        ' Checking the over-days box clears the summary box. Both boxes may be unchecked at once,
        ' which selects the detailed list.
        If ChkOver45.Checked = True Then
            ChkSummary.Checked = False
        End If
    End Sub

    Private Sub BtnEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEMail.Click

        ' After confirmation, the chosen report is built exactly as for preview, written to a PDF,
        ' and handed to the EMail dialog with the customer's addresses.
        If MsgBox("E-Mail Aging List in PDF format?", MsgBoxStyle.YesNo, "E-Mail A/R Aging List") = MsgBoxResult.Yes Then
            BtnPreview.Enabled = False
            BtnExit.Enabled = False
            BtnPrint.Enabled = False
            BtnEMail.Enabled = False
            TxtCust_Code.Enabled = False
            C1NCol1To.Enabled = False
            C1NCol2To.Enabled = False
            C1NCol3To.Enabled = False
            ChkBadDebt.Enabled = False
            ChkOver45.Enabled = False
            ChkSummary.Enabled = False

            Cursor.Current = Cursors.WaitCursor
            Dim vVStatus As FrmStatus
            vVStatus = New FrmStatus
            vVStatus.Show("Creating PDF File.... Please wait.....")
            ' ----- Initialize Data Set    -------------
            dsInv.Clear()
            dsInv.Reset()
            ' ----- RE-Create Aging Table
            CreateToTTable()
            If ChkSummary.Checked = True Then
                PrintSubTotals()
            Else
                If ChkOver45.Checked = True Then
                    PrAged45()
                Else
                    PrAgedList()
                End If
            End If

            Cursor.Current = Cursors.WaitCursor
            ' The file goes to the folder given by ReturnUserDataPath under the fixed name
            ' AGING.PDF. The same name is passed to EMail below as the attachment.
            Pdoc.Export(ReturnUserDataPath.ToString & "AGING.PDF", True)
            ' Pdoc is cleared right after the export so the next run starts with an empty
            ' document.
            Pdoc.Clear()

            Cursor.Current = Cursors.WaitCursor
            vVStatus.Dispose()

            Dim sEmailAddress1, sEmailAddress2, sEmailAddress3, sEmailSubject, sBodyBody As String
            sEmailAddress1 = ""
            sEmailAddress2 = ""
            sEmailAddress3 = ""
            Dim iCustCode As String
            iCustCode = TxtCust_Code.Text.ToString.Trim()
            ' Addresses are looked up only when a customer code is entered. Without one, all three
            ' stay empty and the EMail dialog opens with blank recipients.
            If iCustCode.ToString.Trim.Length > 0 Then
                iCustCode = FillInSpace(iCustCode.ToString, 20)
                Dim iTransDs As DataSet
                iTransDs = New DataSet
                Dim iString, iColumns As String
                Dim k As Integer

                iColumns = "CUST_ID, EMAIL, EMAIL2, EMAIL3"
                iString = "SELECT " & iColumns.ToString & " FROM CUSTOMER WHERE CUST_ID = @CustId"
                Try
                    Dim iTransAdapter As VistaDBDataAdapter
                    iTransAdapter = New VistaDBDataAdapter()
                    iTransAdapter.SelectCommand = New VistaDBCommand(iString.ToString, SysVar.TConn)
                    iTransAdapter.SelectCommand.Parameters.AddWithValue("@CustId", iCustCode.ToString)
                    iTransAdapter.Fill(iTransDs, "CUSTOMER")
                    iTransAdapter.Dispose()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                End Try
                ' If the query failed, Fill never created CUSTOMER, so the check fails and the
                ' addresses stay empty. If several rows match the code, the last row's addresses
                ' are used.
                If iTransDs.Tables.Contains("CUSTOMER") Then
                    For k = 0 To iTransDs.Tables("CUSTOMER").Rows.Count - 1
                        sEmailAddress1 = iTransDs.Tables("CUSTOMER").Rows(k)("EMAIL").ToString.Trim
                        sEmailAddress2 = iTransDs.Tables("CUSTOMER").Rows(k)("EMAIL2").ToString.Trim
                        sEmailAddress3 = iTransDs.Tables("CUSTOMER").Rows(k)("EMAIL3").ToString.Trim
                    Next
                End If
                iTransDs.Dispose()
            End If
            sBodyBody = "A/R Aging List Attached in PDF format"
            sEmailSubject = "Re: A/R Aging List"
            Dim evMail As EMail
            ' EMail receives the three addresses, the body text, the attachment name and the
            ' subject, in that order.
            evMail = New EMail(sEmailAddress1.ToString, sEmailAddress2.ToString, sEmailAddress3.ToString, sBodyBody.ToString, "AGING.PDF", sEmailSubject.ToString)
            evMail.ShowDialog(Me)
            evMail.Dispose()
            Me.Refresh()
            Cursor.Current = Cursors.Default

            BtnPreview.Enabled = True
            BtnExit.Enabled = True
            ' The controls come back once the EMail dialog closes. Here the e-mail button is
            ' enabled unconditionally, since it could only be clicked with a code entered.
            BtnEMail.Enabled = True
            BtnPrint.Enabled = True
            TxtCust_Code.Enabled = True
            C1NCol1To.Enabled = True
            C1NCol2To.Enabled = True
            C1NCol3To.Enabled = True
            ChkBadDebt.Enabled = True
            ChkOver45.Enabled = True
            ChkSummary.Enabled = True

            GC.Collect()

        End If

    End Sub

    ''' <summary>
    ''' Each of the three To spinners recalculates the column ranges when it loses focus.
    ''' </summary>
    Private Sub C1NCol1To_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NCol1To.Validating
        UpdateAgingDays()
    End Sub

    ''' <summary>
    ''' Keeps the three age ranges in ascending order and sets the From values shown in the
    ''' headings. Trace: with To values 30, 20, 90, Col2From becomes 31 and Col3From becomes 21.
    ''' Because 30 is greater than 20, Col2To becomes 31 + 15 = 46. Because 46 is greater than 21,
    ''' Col3From becomes 47. The ranges end as up to 30, 31 to 46, 47 to 90, and over 90.
    ''' </summary>
    Private Sub UpdateAgingDays()
        ' A first To value not above C1NCol1Zero is reset to 30, and column 2 then starts one day
        ' later, at 31.
        If C1NCol1To.Value <= C1NCol1Zero.Value Then
            C1NCol1To.Value = 30
            C1NCol2From.Value = C1NCol1To.Value + 1
        Else
            C1NCol2From.Value = C1NCol1To.Value + 1
        End If
        ' If Col2To is not above Col2From, only Col2From is refreshed. Otherwise column 3 starts
        ' one day after Col2To, for example at 61 when Col2To is 60.
        If C1NCol2To.Value <= C1NCol2From.Value Then
            C1NCol2From.Value = C1NCol1To.Value + 1
        Else
            C1NCol3From.Value = C1NCol2To.Value + 1
        End If
        ' Both branches set Col3From to one day after Col2To, whatever the current Col3To is.
        If C1NCol3To.Value <= C1NCol3From.Value Then
            C1NCol3From.Value = C1NCol2To.Value + 1
        Else
            C1NCol3From.Value = C1NCol2To.Value + 1
        End If
        ' A first column that now reaches past the second pushes the second column's end to 15
        ' days after its start.
        If C1NCol1To.Value > C1NCol2To.Value Then
            C1NCol2To.Value = C1NCol2From.Value + 15
        End If
        ' A second column that now reaches past the third moves the third column to start the next
        ' day and end 15 days later. For example, with Col2To at 100, column 3 becomes 101 to 116.
        If C1NCol2To.Value > C1NCol3To.Value Then
            C1NCol3From.Value = C1NCol2To.Value + 1
            C1NCol3To.Value = C1NCol3From.Value + 15
        End If
        ' These last two checks repair any overlap the earlier steps left, so each From value is
        ' at least one day after the previous column's To.
        If C1NCol1To.Value > C1NCol2From.Value Then
            C1NCol2From.Value = C1NCol1To.Value + 1
        End If
        If C1NCol2To.Value > C1NCol3From.Value Then
            C1NCol3From.Value = C1NCol2To.Value + 1
        End If
        ' The checkbox text and its tooltip follow Col3To because PrAged45 filters on that value.
        ChkOver45.Text = "Print Over " & Format(C1NCol3To.Value, "##0") & " Days Only"
        ToolTip.SetToolTip(ChkOver45, "Check - to print Aging list > " & Format(C1NCol3To.Value, "##0") & " days")
    End Sub

    Private Sub C1NCol2To_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NCol2To.Validating
        UpdateAgingDays()
    End Sub

    Private Sub C1NCol3To_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NCol3To.Validating
        ' Validating the third To spinner runs the same recalculation, which may also move
        ' Col3From and Col3To.
        UpdateAgingDays()
    End Sub

#End Region

End Class
