' Builds a printable list of credit card processing fees charged on A/R receipts within a date
' range, either for every customer or for one. The entry code checks the customer code and the two
' dates. The Preview, Print and E-Mail buttons then all call PrintRecSum, which fills the form's
' shared Pdoc document. Each caller then generates Pdoc, shows or exports it, and clears it, so
' every run starts from an empty body. PrintRecSum loads the PAYTYPE table into 1-based arrays and
' lists each FEES row. It then adds a fee total and a per-payment-type breakdown. E-Mail also
' reads the customer's three addresses and hands them with the exported PDF to the EMail form.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports C1.Win.C1Input
Imports C1.Win.C1Sizer
Imports C1.C1Preview
Imports C1.C1Preview.Distributed
Imports VistaDB.Provider

Public Class PrFeesList
    ''' <summary>
    ''' Resets the shared SysVar.iStrData to a single space before opening LookCust with the current
    ''' text. On OK, the text box takes whatever SysVar.iStrData then holds, so the result travels
    ''' through that shared field rather than through a return value.
    ''' </summary>
    Private Sub LookCustomer()
        SysVar.iStrData = " "
        Dim CustomerBrowse As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        If CustomerBrowse.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        CustomerBrowse.Dispose()
    End Sub
    ''' <summary>
    ''' Pdoc is the one report document shared by Preview, Print and E-Mail, so it is disposed only
    ''' here, when the form closes.
    ''' </summary>
    Private Sub PrFeesList_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so that Enter moves focus to the next control. Suppressing the key
    ''' press keeps the Enter from also reaching the focused control.
    ''' </summary>
    Private Sub PrFeesList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrFeesList_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Credit Card Processing Fees List")
        ToolTip.SetToolTip(BtnPrint, "Print Credit Card Processing Fees List directly to Printer")
        ToolTip.SetToolTip(BtnEMail, "E-Mail Print Credit Card Processing Fees List - applies when single customer is selected")
        ToolTip.SetToolTip(BtnPreview, "Preview Print Credit Card Processing Fees List")
        ToolTip.SetToolTip(C1DFromDate, "Print From A/R Receipt Date")
        ToolTip.SetToolTip(C1DToDate, "Print To A/R Receipt Date")

        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")
        ' An empty code means the report covers all customers. E-Mail stays disabled until
        ' TxtCust_Code_Validating finds a customer on file.
        TxtCust_Code.Clear()
        BtnEMail.Enabled = False
        ' The default range is the 30 days before today through today. Both values use Now.Date,
        ' so there is no time part.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' Checks run in order: the To date, then the From date, then the range. Each check runs only
    ''' if the earlier ones passed, so at most one message appears. Only the date parts are
    ''' compared, so From equal to To is accepted and gives a single-day report.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim lData As Boolean = True
        If C1DToDate.ValueIsDbNull = True Then
            MsgBox("Error in To Receipt Date!", MsgBoxStyle.OkOnly, "TO Receipt Date Validation")
            lData = False
        End If
        If lData = True Then
            If C1DFromDate.ValueIsDbNull = True Then
                MsgBox("Error in From Receipt Date!", MsgBoxStyle.OkOnly, "From Receipt Date Validation")
                lData = False
            End If
        End If
        If lData = True Then
            Dim dFmStartDate As Date = CDate(C1DFromDate.Value)
            Dim dFmEndDate As Date = CDate(C1DToDate.Value)
            If dFmStartDate.Date > dFmEndDate.Date Then
                MsgBox("Error in Receipt Date Range!", MsgBoxStyle.OkOnly, "Receipt Date Range Validation")
                lData = False
            End If
        End If
        Return lData
    End Function
    ''' <summary>
    ''' Locks or unlocks the inputs and buttons while a report is being built. BtnEMail is not
    ''' touched here, because its state belongs to the customer code validation.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnEMail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEMail.Click
        If MsgBox("E-Mail Credit Card Processing Fees List to Customer Selected in PDF format?", MsgBoxStyle.YesNo, "E-Mail Credit Card Processing Fees List") = MsgBoxResult.Yes Then
            ' The PDF is built and written first. The address lookup and the EMail form follow,
            ' and they attach the file by the name FEELIST.PDF.
            If ValidateRepDataInput() Then
                BtnSet(False)
                Cursor.Current = Cursors.WaitCursor
                Dim StatusForm As New FrmStatus
                StatusForm.Show("Creating PDF File.... Please wait.....")
                PrintRecSum()
                Pdoc.Generate()
                Pdoc.Export(SysFunc.ReturnUserDataPath.ToString & "FEELIST.PDF", True)
                ' Pdoc is cleared after the export so the next Preview, Print or E-Mail does not
                ' add a second body table to this one.
                Pdoc.Clear()
                StatusForm.Dispose()
                Dim sCustID As String
                Dim cEMail As String = ""
                Dim cEMail2 As String = ""
                Dim cEMail3 As String = ""

                sCustID = TxtCust_Code.Text.ToString.Trim
                If sCustID.ToString.Trim.Length > 0 Then
                    ' Passes the code through SysFunc.FillInSpace with width 20, the same form
                    ' used for CUST_ID lookups in the Validating handler and in PrintRecSum.
                    sCustID = SysFunc.FillInSpace(sCustID.ToString, 20)
                    Dim tCustEMaildbs As DataSet = New DataSet
                    Dim SQLStr, ColStr As String
                    ColStr = "CUST_ID, EMAIL, EMAIL2, EMAIL3"
                    SQLStr = "SELECT " & ColStr.ToString & " FROM CUSTOMER" &
                        " WHERE CUST_ID = " & SysFunc.PrepareStr(sCustID.ToString)
                    Try
                        Dim tAdapt As VistaDBDataAdapter = New VistaDBDataAdapter With {
                            .SelectCommand = New VistaDBCommand(SQLStr.ToString, SysVar.TConn)
                        }
                        tAdapt.Fill(tCustEMaildbs, "CUSTOMER")
                        tAdapt.Dispose()
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                        ' After a failed query an empty CUSTOMER table is added. The loop below
                        ' then runs zero times and all three addresses stay empty strings.
                        If Not tCustEMaildbs.Tables.Contains("CUSTOMER") Then tCustEMaildbs.Tables.Add("CUSTOMER")
                    End Try
                    ' If more than one row comes back, the last row's addresses win. If none come
                    ' back, the addresses stay empty.
                    For i = 0 To tCustEMaildbs.Tables("CUSTOMER").Rows.Count - 1
                        cEMail = tCustEMaildbs.Tables("CUSTOMER").Rows(i)("EMAIL").ToString.Trim
                        cEMail2 = tCustEMaildbs.Tables("CUSTOMER").Rows(i)("EMAIL2").ToString.Trim
                        cEMail3 = tCustEMaildbs.Tables("CUSTOMER").Rows(i)("EMAIL3").ToString.Trim
                    Next
                    tCustEMaildbs.Dispose()
                End If
                Dim StMsg, StrSubj As String
                StMsg = "Credit Card Processing Fees List Attached in PDF format"
                StrSubj = "Re: Payment Detail"
                ' With no customer code, the three addresses are empty strings and only the
                ' message, the file name and the subject are filled in.
                Dim EMail As New EMail(cEMail.ToString, cEMail2.ToString, cEMail3.ToString, StMsg, "FEELIST.PDF", StrSubj.ToString)
                EMail.ShowDialog(Me)
                EMail.Dispose()
                Refresh()
                Cursor.Current = Cursors.Default
                BtnSet(True)
                GC.Collect()
            End If
        End If
    End Sub
    Private Sub BtnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPreview.Click
        ' Builds the report, shows it modally, then clears Pdoc. PrintRecSum adds a new table to
        ' Pdoc.Body on every call, so without Clear the tables would pile up.
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            PrintRecSum()
            Pdoc.Generate()
            Dim PrePrint As New PreviewNew(Pdoc, "Print Credit Card Processing Fees Listt", False)
            PrePrint.ShowDialog(Me)
            PrePrint.Dispose()
            Pdoc.Clear()
            GC.Collect()
            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            PrintRecSum()
            Pdoc.Generate()
            ' This is the same build as Preview, except PreviewNew gets True as its last argument
            ' and is opened with Show instead of ShowDialog.
            Dim PrePrint As New PreviewNew(Pdoc, "Print Credit Card Processing Fees List", True)
            PrePrint.Show(Me)
            PrePrint.Dispose()
            Pdoc.Clear()
            GC.Collect()
            Focus()
            Cursor.Current = Cursors.Default
            BtnSet(True)
        End If
    End Sub

    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtCust_Code.KeyDown
        ' F5 is marked handled so the text box does no default processing of it before the lookup
        ' opens.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub
    ''' <summary>
    ''' Upper-cases and trims the code, then clears the name label and disables E-Mail before any
    ''' lookup. A stale name or enabled button therefore never survives an edit. An empty code
    ''' passes with E-Mail off. A code that is not on file shows an error, clears the box and
    ''' cancels, which keeps focus in the field.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TxtCust_Code.Validating
        Dim sCustID As String
        sCustID = TxtCust_Code.Text.ToString.ToUpper.Trim
        BtnEMail.Enabled = False
        LblCustName.ResetText()
        If sCustID.ToString.Trim.Length > 0 Then
            sCustID = SysFunc.FillInSpace(sCustID.ToString, 20)
            Dim sCustName As String
            sCustName = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", sCustID.ToString,
                "COMPANY", "").ToString.Trim
            If sCustName.ToString.Trim.Length > 0 Then
                LblCustName.Text = sCustName.ToString.Trim
                BtnEMail.Enabled = True
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the whole report into Pdoc. It loads the payment types, sets up the page header and
    ''' column headings, and queries FEES for the range and the optional customer. It writes one row
    ''' per fee while adding to a grand total and per-type totals, then writes the fee total, a
    ''' spacer, the breakdown rows and their sum. Callers must run ValidateRepDataInput first,
    ''' because both date values are converted with CDate.
    ''' </summary>
    Private Sub PrintRecSum()
        Dim n As Integer, 'Row count ptr
        nPayTypeCount As Long, 'Paytype max Index
            lRow As Long, 'Array
            sCustKey As String,
            dGrandTotal As Double
        sCustKey = TxtCust_Code.Text.ToString.Trim
        If sCustKey.ToString.Length > 0 Then
            ' The code is passed through FillInSpace only when it is shorter than 20 characters. A
            ' code of 20 or more characters is used as entered.
            If sCustKey.ToString.Length < 20 Then
                sCustKey = SysFunc.FillInSpace(sCustKey.ToString, 20)
            End If
        End If
        Dim tPaydbs As DataSet = New DataSet
        Dim lGotPay As Boolean = True
        ' The loop ends after the PAYTYPE fill succeeds or the user cancels. Each failure shows the
        ' message and, on Retry, runs the query again.
        Do While lGotPay
            Try
                Dim tAdapt As VistaDB.Provider.VistaDBDataAdapter = New VistaDB.Provider.VistaDBDataAdapter
                tAdapt.SelectCommand = New VistaDB.Provider.VistaDBCommand("SELECT * FROM PAYTYPE ORDER BY PAYTYPE", SysVar.TConn)
                tAdapt.Fill(tPaydbs, "PAYTYPE")
                lGotPay = False
                tAdapt.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lGotPay = False
                    If Not tPaydbs.Tables.Contains("PAYTYPE") Then tPaydbs.Tables.Add("PAYTYPE")
                End If
            End Try
        Loop
        ' Only the row count is used here. It sets the upper bound of the two arrays below.
        For i = 0 To tPaydbs.Tables("PAYTYPE").Rows.Count - 1
            nPayTypeCount += 1 'This Fill up the Array
        Next
        ' With no payment types the count is forced to 1. PayType(1) is then the empty string set
        ' below, and the breakdown prints one blank-named line at $0.00.
        If nPayTypeCount = 0 Then
            nPayTypeCount = 1
        End If
        ' VB array bounds are inclusive, so 3 pay types give arrays with indexes 0 to 3. Index 0
        ' is never used, and the loops run from 1 to nPayTypeCount.
        Dim PayType(nPayTypeCount) As String  'Max Pay Type Variables
        Dim PayTypeTotal(nPayTypeCount) As Double 'Dimension Pay Total Variables
        PayType(1) = ""
        lRow = 1
        For i = 0 To tPaydbs.Tables("PAYTYPE").Rows.Count - 1
            PayType(lRow) = tPaydbs.Tables("PAYTYPE").Rows(i)("PAYTYPE").ToString
            PayTypeTotal(lRow) = 0.0 'ReDimension Array and Assign 0.0 for each Paytype total
            lRow += 1
        Next
        tPaydbs.Dispose()

        'Define RenderTable
        Dim RepTitle As New RenderTable(Pdoc)
        Dim RepBody As New RenderTable(Pdoc)
        '===============================================
        'Report Body
        '===============================================
        With Pdoc
            .PageLayout.PageSettings.Landscape = False
            .PageLayout.PageSettings.BottomMargin = ".3in"
            .PageLayout.PageSettings.TopMargin = ".3in"
            .PageLayout.PageSettings.RightMargin = ".3in"
            .PageLayout.PageSettings.LeftMargin = ".3in"
            .Style.FontName = "Times New Roman"

            ' RepTitle is the page header, so the client name, the date, the title, the page
            ' numbers and the date range repeat on every page.
            .PageLayout.PageHeader = RepTitle

            RepTitle.Cols(0).SizingMode = TableSizingModeEnum.Auto
            RepTitle.Cols(1).SizingMode = TableSizingModeEnum.Auto
            RepTitle.Cols(2).SizingMode = TableSizingModeEnum.Auto
            RepTitle.Style.Spacing.Bottom = "2mm"

            RepTitle.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
            RepTitle.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
            RepTitle.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

            RepTitle.Cells(0, 0).SpanCols = 3
            RepTitle.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
            RepTitle.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
            RepTitle.Cells(0, 0).Style.FontSize = 12
            RepTitle.Cells(0, 0).Style.FontBold = True
            RepTitle.Cells(0, 0).Style.FontUnderline = True

            RepTitle.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
            RepTitle.Cells(1, 0).Style.FontSize = 10
            RepTitle.Cells(1, 0).Style.FontBold = True

            RepTitle.Cells(1, 1).Text = "Credit Card Processing Fees List"
            RepTitle.Cells(1, 1).Style.FontSize = 10
            RepTitle.Cells(1, 1).Style.FontBold = True

            ' [PageNo] and [PageCount] are C1Preview tags that are filled in when the document is
            ' rendered.
            RepTitle.Cells(1, 2).Text = "Page: " & "[PageNo]" & " of " & " [PageCount]"
            RepTitle.Cells(1, 2).Style.FontSize = 10
            RepTitle.Cells(1, 2).Style.FontBold = True

            RepTitle.Cells(2, 0).SpanCols = 3
            RepTitle.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
            RepTitle.Cells(2, 0).Text = "From Receipt Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " &
                Format(C1DToDate.Value, "MMM dd, yyyy")
            RepTitle.Cells(2, 0).Style.FontSize = 10
            RepTitle.Cells(2, 0).Style.FontBold = True

            ' Marks row 0 of the body table as a repeating header, so the column titles reappear
            ' on each page the table spans.
            RepBody.RowGroups(0, 1).PageHeader = True
            'MAX 6 Columns
            RepBody.Cells(0, 0).Text = "Customer Code"
            RepBody.Cells(0, 1).Text = "Customer Name"
            RepBody.Cells(0, 2).Text = "Rec. Date"
            RepBody.Cells(0, 3).Text = "Payment Type"
            RepBody.Cells(0, 4).Text = "Amount"

            RepBody.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

            RepBody.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
            RepBody.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
            RepBody.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

            RepBody.Cols(0).Width = 1.8
            RepBody.Cols(1).Width = 3.2
            RepBody.Cols(2).Width = 0.9
            RepBody.Cols(3).Width = 1.6
            RepBody.Cols(4).Width = 1.0

            RepBody.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right

            'End of Column Definitions

            n = 1
            dGrandTotal = 0.0
            LblMsg.Visible = True
            LblMsg.Text = "Processing Credit Card Processing Fees List..."
            LblMsg.Refresh()
            Dim dToDate As Date = CDate(C1DToDate.Value)
            Dim dFmDate As Date = CDate(C1DFromDate.Value)
            Dim FeesDBs As New DataSet
            ' Only AR fees dated within the From and To dates are selected. The customer filter is
            ' added only when a code was entered. Sorting by CUST_ID, TRANSDATE and PAYTYPE groups
            ' each customer's fees by date.
            Dim sSql As String = "SELECT * FROM FEES" &
                " WHERE TRANSTYPE = 'AR'" &
                " AND (TRANSDATE >= " & "'" & SysFunc.RetDBFromDateFormatTime(dFmDate.Date) & "'" &
                " AND TRANSDATE <= " & "'" & SysFunc.RetDBDateFormatTime(dToDate.Date) & "')"
            If sCustKey.ToString.Trim.Length > 0 Then
                sSql = sSql.ToString & " AND CUST_ID = " & SysFunc.PrepareStr(sCustKey.ToString)
            End If
            sSql = sSql.ToString & " ORDER BY CUST_ID, TRANSDATE, PAYTYPE"
            Dim sName As String = ""
            Try
                Dim tAdapt As VistaDB.Provider.VistaDBDataAdapter = New VistaDB.Provider.VistaDBDataAdapter
                tAdapt.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSql.ToString, SysVar.TConn)
                tAdapt.Fill(FeesDBs, "FEES")
                tAdapt.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Credit Card Processing Fees Connection - SQL Error")
                ' After a failed query an empty FEES table is added. The report then prints with
                ' no fee lines and $0.00 totals.
                If Not FeesDBs.Tables.Contains("FEES") Then FeesDBs.Tables.Add("FEES")
            End Try
            For i = 0 To FeesDBs.Tables("FEES").Rows.Count - 1
                ' The name is reset on each row, so a blank CUST_ID prints an empty name instead
                ' of the previous customer's name.
                sName = ""
                'Get Customer Name
                sCustKey = FeesDBs.Tables("FEES").Rows(i)("CUST_ID").ToString.Trim
                If sCustKey.ToString.Trim.Length > 0 Then
                    sCustKey = SysFunc.FillInSpace(sCustKey.ToString, 20)
                    sName = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", sCustKey.ToString,
                        "COMPANY", "").ToString.Trim
                End If
                LblMsg.Text = "Processing Credit Card Processing Fees: " & sName.ToString.Trim
                LblMsg.Refresh()
                RepBody.Cells(n, 0).Text = FeesDBs.Tables("FEES").Rows(i)("CUST_ID").ToString.Trim
                RepBody.Cells(n, 1).Text = sName.ToString.Trim

                ' A null TRANSDATE leaves the date cell empty.
                If Not IsDBNull(FeesDBs.Tables("FEES").Rows(i)("TRANSDATE")) Then
                    RepBody.Cells(n, 2).Text = Format(FeesDBs.Tables("FEES").Rows(i)("TRANSDATE"), "MMM dd, yyyy")
                End If

                RepBody.Cells(n, 3).Text = FeesDBs.Tables("FEES").Rows(i)("PAYTYPE").ToString.Trim

                ' The format adds a dollar sign, thousands separators and two decimals. For
                ' example, 1234.5 prints as $1,234.50.
                RepBody.Cells(n, 4).Text = Format(FeesDBs.Tables("FEES").Rows(i)("FEETOTAL"), "$###,###,##0.00")
                dGrandTotal = dGrandTotal + FeesDBs.Tables("FEES").Rows(i)("FEETOTAL")
                n += 1
                ' The running total is rounded to 2 decimals after each addition, so small
                ' floating point errors do not build up over many rows.
                dGrandTotal = Math.Round(dGrandTotal, 2)
                ' Pay types match by trimmed text, and Option Compare Text makes the match
                ' case-insensitive. A fee whose type matches no PAYTYPE row adds to the grand
                ' total but to no breakdown line. For example, fees of 10.00 VISA, 5.25 AMEX and
                ' 2.00 with an unlisted type give a fee total of 17.25 but a TOTAL RECEIPT of
                ' 15.25.
                For k = 1 To nPayTypeCount
                    If PayType(k).ToString.Trim = FeesDBs.Tables("FEES").Rows(i)("PAYTYPE").ToString.Trim Then
                        PayTypeTotal(k) += FeesDBs.Tables("FEES").Rows(i)("FEETOTAL")
                        PayTypeTotal(k) = Math.Round(PayTypeTotal(k), 2)
                        Exit For
                    End If
                Next
                ' n has already moved on, so this bolds the row the next fee uses. After the last
                ' fee it bolds the fee total row.
                RepBody.Rows(n).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            Next
            ' The label spans the first four columns and the amount sits in column 4 under the
            ' Amount heading.
            RepBody.Cells(n, 0).SpanCols = 4
            RepBody.Cells(n, 0).Text = " CREDIT CARD PROCESSING FEE INCLUDED IN TOTAL RECEIPT:"
            RepBody.Cells(n, 0).Style.TextAlignHorz = AlignHorzEnum.Right

            RepBody.Cells(n, 4).Text = Format(dGrandTotal, "$###,###,##0.00")
            n = n + 1

            ' A gray spacer row separates the fee list from the payment breakdown.
            RepBody.Cells(n, 0).SpanCols = 5
            RepBody.Rows(n).Style.BackColor = Color.FromArgb(225, 225, 225)
            RepBody.Cells(n, 0).Text = "   "
            n = n + 1

            RepBody.Cells(n, 0).SpanCols = 6
            RepBody.Cells(n, 0).Text = "PAYMENT BREAKDOWN"
            RepBody.Rows(n).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
            RepBody.Cells(n, 0).Style.TextAlignHorz = AlignHorzEnum.Center
            n = n + 1
            ' The total is reset so it can sum the breakdown lines below, which are printed in
            ' PAYTYPE order.
            dGrandTotal = 0.0

            For k = 1 To nPayTypeCount
                RepBody.Cells(n, 0).SpanCols = 4
                RepBody.Cells(n, 0).Text = PayType(k).ToString.Trim
                RepBody.Cells(n, 0).Style.TextAlignHorz = AlignHorzEnum.Right

                RepBody.Cells(n, 4).Text = "   " & Format(PayTypeTotal(k), "$###,###,##0.00")

                RepBody.Rows(n).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

                n += 1
                dGrandTotal += PayTypeTotal(k)
                dGrandTotal = Math.Round(dGrandTotal, 2)
            Next

            RepBody.Cells(n, 0).SpanCols = 4
            RepBody.Cells(n, 0).Style.TextAlignHorz = AlignHorzEnum.Right
            ' This total is the sum of the per-type lines only, so it can differ from the fee
            ' total above.
            RepBody.Cells(n, 0).Text = " TOTAL RECEIPT:"
            RepBody.Cells(n, 4).Text = "   " & Format(dGrandTotal, "$###,###,##0.00")
            RepBody.Rows(n).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

            ' These styles are set after the rows are filled, but they apply to the whole table
            ' when it is rendered.
            RepBody.CellStyle.FontSize = 9
            RepBody.CellStyle.Padding.All = "1mm"
            RepBody.Style.Borders.All = New LineDef("1pt", Color.Black)
            RepBody.Style.GridLines.All = New LineDef("1pt", Color.Black)
            RepBody.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
            RepBody.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
            ' Each call adds a new table to Pdoc.Body. This is why every caller clears Pdoc after
            ' generating it.
            Pdoc.Body.Children.Add(RepBody)
            FeesDBs.Dispose()
            LblMsg.Visible = False
            GC.Collect()

        End With
    End Sub
End Class
