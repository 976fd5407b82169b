' Builds an accounts-receivable receipts detail report for a date range and an optional customer,
' then previews it, prints it, or saves it as a PDF and opens an e-mail form with that file
' attached. The Preview, Print and E-Mail handlers each validate the dates, disable the input
' controls and call PrintRecSum, which fills the form's shared Pdoc with a page-header table and
' one detail table. Each handler then calls Pdoc.Generate, hands the result on, and calls
' Pdoc.Clear so the next run starts from an empty document. The customer box is checked against
' the CUSTOMER table on Validating, and that check is the only place the E-Mail button is enabled.
' Option Compare Text makes VB string comparisons in this file case-insensitive, including the
' pay-type match in PrintRecSum.
Option Compare Text

Imports C1.C1Preview
Imports System.ComponentModel
Imports VistaDB.Provider
Imports VistaDB.DDA

Public Class PrRecDet
    'Print A/R Receipts Detail List
    Private Sub LookCustomer()
        ' The lookup dialog passes its selection back through SysVar.iStrData. Resetting it first
        ' means an OK result copies this lookup's value rather than one left over from an earlier
        ' lookup.
        SysVar.iStrData = " "
        Dim iSearch As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        If iSearch.ShowDialog = DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here by
        ' hand.
        iSearch.Dispose()
    End Sub
    Private Sub PrRecDet_FormClosing(ByVal sender As Object, ByVal  e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc belongs to this form and is released here. No report can be built after the form
        ' closes.
        Pdoc.Dispose()
        GC.Collect()
    End Sub
    Private Sub PrRecDet_KeyDown(ByVal sender As Object, ByVal  e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'ENTER KEY MOVES TO THE NEXT FIELD
        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress stops the Enter key from reaching the focused control, so the only
            ' effect is the Tab move to the next field.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub PrRecDet_Load(ByVal sender As Object, ByVal  e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print A/R Receipts Detail")
        ToolTip.SetToolTip(BtnPrint, "Print A/R Receipts Detail directly to Printer")
        ToolTip.SetToolTip(BtnEMail, "E-Mail Detail Receipts list - applies when single customer is selected")
        ToolTip.SetToolTip(BtnPreview, "Preview A/R Receipts Detail")
        ToolTip.SetToolTip(C1DFromDate, "Print From A/R Receipt Date")
        ToolTip.SetToolTip(C1DToDate, "Print To A/R Receipt Date")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")
        TxtCust_Code.Clear()
        ' E-Mail stays off until TxtCust_Code_Validating finds a customer name on file.
        BtnEMail.Enabled = False
        ' The default range runs from 30 days before today up to today.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Stops at the first failure, so the user sees only one message. The To date is checked before
    ''' the From date, and the order check compares date parts only. A From date equal to the To
    ''' date passes and gives a one-day report.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim lValidateOK As Boolean = True
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Receipt Date!", MsgBoxStyle.OkOnly, "TO Receipt Date Validation")
            lValidateOK = False
        End If
        If lValidateOK AndAlso C1DFromDate.ValueIsDbNull Then
            MsgBox("Error in From Receipt Date!", MsgBoxStyle.OkOnly, "From Receipt Date Validation")
            lValidateOK = False
        End If
        If lValidateOK Then
            Dim FromDate As Date = CDate(C1DFromDate.Value)
            Dim ToDate As Date = CDate(C1DToDate.Value)
            If FromDate.Date > ToDate.Date Then
                MsgBox("Error in Receipt Date Range!", MsgBoxStyle.OkOnly, "Receipt Date Range Validation")
                lValidateOK = False
            End If
        End If
        Return lValidateOK
    End Function
    ''' <summary>
    ''' Locks or unlocks the controls while a report is being built, so no second build can start.
    ''' BtnEMail is not in this list, so it keeps the state set by the customer validation.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal  e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        DialogResult = DialogResult.OK
    End Sub
    Private Sub BtnEMail_Click(ByVal sender As Object, ByVal  e As System.EventArgs) Handles BtnEMail.Click
        'Print Receipts List for Customer in PDF file and email to customer
        If MsgBox("E-Mail Detail Receipt to Customer Selected in PDF format?", MsgBoxStyle.YesNo, "E-Mail Customer Detail Receipts") <> MsgBoxResult.Yes Then Return
        ' Validation runs only after the user confirms, so a Yes answer can still end with a date
        ' error and no e-mail.
        If Not ValidateRepDataInput() Then Return

        BtnSet(False)
        Cursor.Current = Cursors.WaitCursor

        'Generate a print file
        Dim iWork As New FrmStatus
        ' The status window stays up while the report is generated and exported, and is disposed
        ' once the PDF exists.
        iWork.Show("Creating PDF File.... Please wait.....")

        'Print
        PrintRecSum()

        'Generate print file
        Pdoc.Generate()

        'Save the file as PDF file 
        Pdoc.Export(SysFunc.ReturnUserDataPath.ToString & "CUSTREC.PDF", True)
        ' PrintRecSum adds a new table to Pdoc.Body each time, so clearing here stops the next
        ' Preview, Print or E-Mail from stacking this report's table ahead of its own.
        Pdoc.Clear()
        iWork.Dispose()

        'Find Customer EMail
        Dim lCust_Code As String
        Dim lEMail As String = ""
        Dim lEMail2 As String = ""
        Dim lEMail3 As String = ""
        lCust_Code = TxtCust_Code.Text.ToString.Trim
        If lCust_Code.ToString.Trim.Length > 0 Then
            ' The code is padded to 20 with FillInSpace, the same form used for every CUST_ID
            ' lookup in this file, so the parameter matches the stored key.
            lCust_Code = SysFunc.FillInSpace(lCust_Code.ToString, 20)
            Dim iDs As New DataSet
            Dim SQLStr As String
            Dim lFields As String = "CUST_ID, EMAIL, EMAIL2, EMAIL3"
            SQLStr = "SELECT " & lFields.ToString & " FROM CUSTOMER WHERE CUST_ID = @CUST_ID"
            Try
                Dim da As New VistaDBDataAdapter
                da.SelectCommand = New VistaDBCommand(SQLStr.ToString, SysVar.TConn)
                da.SelectCommand.Parameters.AddWithValue("@CUST_ID", lCust_Code.ToString)
                da.Fill(iDs, "CUSTOMER")
                da.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                ' On a query error an empty CUSTOMER table is added, so the loop below runs zero
                ' times and all three addresses stay blank.
                If Not iDs.Tables.Contains("CUSTOMER") Then iDs.Tables.Add("CUSTOMER")
            End Try
            ' If several rows matched, the last row's addresses win. If none matched, the e-mail
            ' form opens with empty addresses.
            For Ictr As Integer = 0 To iDs.Tables("CUSTOMER").Rows.Count - 1
                lEMail = iDs.Tables("CUSTOMER").Rows(Ictr).Item("EMAIL").ToString.Trim
                lEMail2 = iDs.Tables("CUSTOMER").Rows(Ictr).Item("EMAIL2").ToString.Trim
                lEMail3 = iDs.Tables("CUSTOMER").Rows(Ictr).Item("EMAIL3").ToString.Trim
            Next
            iDs.Dispose()
        End If

        '#---ATTACHMENT---#
        Dim lEMailBody As String = "Payment Detail Attached in PDF format"
        Dim lEMailSubject As String = "Re: Payment Detail"
        ' The form gets only the file name CUSTREC.PDF, while the export wrote it under the user
        ' data path. Every e-mail run overwrites that same file.
        Dim iEMail As New EMail(lEMail.ToString, lEMail2.ToString, lEMail3.ToString, lEMailBody, "CUSTREC.PDF", lEMailSubject.ToString)
        iEMail.ShowDialog(Me)
        iEMail.Dispose()
        'Refresh screen
        Me.Refresh()
        ' The cursor and controls are restored only after the modal e-mail form has been closed.
        Cursor.Current = Cursors.Default
        BtnSet(True)

        'Dispose Print objects
        GC.Collect()
    End Sub
    ''' <summary>
    ''' The steps run in this order: validate, lock controls, build the tables, generate, show
    ''' modally, then clear Pdoc for the next run.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If Not ValidateRepDataInput() Then Return
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)

        'Print
        PrintRecSum()

        'Generate print file and preview
        Pdoc.Generate()
        ' The preview form gets the generated document, a title and False. BtnPrint_Click passes
        ' True instead and shows the form modelessly.
        Dim iPreview As New PreviewNew(Pdoc, "Print A/R Receipts Detail List", False)
        iPreview.ShowDialog(Me)
        iPreview.Dispose()
        Pdoc.Clear()
        GC.Collect()

        'Refresh screen
        BtnSet(True)
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If Not ValidateRepDataInput() Then Return
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)

        'Print
        PrintRecSum()

        'Generate print file and print
        Pdoc.Generate()
        Dim iPreview As New PreviewNew(Pdoc, "Print A/R Receipts Detail List", True)
        iPreview.Show(Me)
        iPreview.Dispose()
        Pdoc.Clear()
        GC.Collect()

        ' Focus is returned to this form after the print preview form has been shown.
        Me.Focus()
        Cursor.Current = Cursors.Default
        BtnSet(True)
    End Sub
    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal  e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub
    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal  e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub
    ''' <summary>
    ''' The code is upper-cased and trimmed, then any earlier customer name and E-Mail permission
    ''' are cleared before the new check. A blank code is accepted and means all customers, with
    ''' E-Mail left off.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal  e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim lCust_Code As String = TxtCust_Code.Text.ToString.ToUpper.Trim
        BtnEMail.Enabled = False
        LblCustName.ResetText()

        'VALIDATE CODE IN THE CUSTOMER FILE
        If lCust_Code.ToString.Trim.Length > 0 Then
            ' For example, "abc" becomes "ABC" padded to 20 characters and is then looked up for
            ' its COMPANY value. An empty name is treated as not on file.
            lCust_Code = SysFunc.FillInSpace(lCust_Code.ToString, 20)
            Dim lCustName As String = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", lCust_Code.ToString, "COMPANY", "").ToString.Trim
            If lCustName.ToString.Trim.Length > 0 Then
                LblCustName.Text = lCustName.ToString.Trim
                BtnEMail.Enabled = True
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                ' The box is cleared before Cancel keeps focus there, so the next validation sees
                ' a blank code and passes.
                e.Cancel = True
                Return
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills Pdoc with a repeating page header and one detail table. The table holds one block per
    ''' CASH receipt (receipt line, optional notes, optional fee line, invoice lines), then the
    ''' grand totals and a breakdown by payment type. The caller must Generate and then Clear Pdoc
    ''' afterwards.
    ''' </summary>
    Private Sub PrintRecSum()
        '#-------------------------------------------------#
        '# PRINT A/R RECEIPTS LIST  for Selected period
        '# Use Pdoc as previously initiated Print Document
        '#-------------------------------------------------#
        'Check for customer ID
        Dim lCust_Code As String = TxtCust_Code.Text.ToString.Trim
        ' Only codes of 1 to 19 characters are padded. A blank code stays blank, so the CUST_ID
        ' filter is left out and every customer is listed.
        If lCust_Code.ToString.Length > 0 AndAlso lCust_Code.ToString.Length < 20 Then
            lCust_Code = SysFunc.FillInSpace(lCust_Code.ToString, 20)
        End If

        'PAYTYPE FILE
        Dim LContinue As Boolean = True
        Dim Ds As New DataSet
        Dim LCustName As String
        Dim LCustCode As String
        Dim LTransNo As Long
        Dim SQLStr As String
        Dim LRecvTotal As Double = 0
        ' A PAYTYPE load error offers Retry, which repeats the query, or Cancel, which leaves the
        ' sub before anything is added to Pdoc. The caller still goes on to Generate and show the
        ' document.
        Do While LContinue
            Try
                Dim Da As New VistaDBDataAdapter
                Da.SelectCommand = New VistaDBCommand("SELECT * FROM PAYTYPE ORDER BY PAYTYPE", SysVar.TConn)
                Da.Fill(Ds, "PAYTYPE")
                LContinue = False
                Da.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Ds.Dispose()
                    Exit Sub
                End If
            End Try
        Loop

        'ARRAY TO HOLD PAY TYPE
        Dim lTotalOfType As Long
        ' Counts the PAYTYPE rows. The result equals Rows.Count.
        For I As Integer = 0 To Ds.Tables("PAYTYPE").Rows.Count - 1
            lTotalOfType += 1
        Next
        ' Forcing at least 1 guarantees that slot 1 exists even with no pay types.
        If lTotalOfType = 0 Then lTotalOfType = 1
        ' VB array bounds are inclusive, so 3 pay types give arrays of 4 slots with indexes 1 to 3
        ' in use. Slot 0 is never used.
        Dim lPayType(lTotalOfType) As String
        Dim lPayTotal(lTotalOfType) As Double
        ' With an empty PAYTYPE table, slot 1 holds "", so the breakdown prints one blank type.
        ' Receipts with an empty PAYTYPE are summed into it.
        lPayType(1) = ""

        ' Filling starts at 1 so that the indexes match the 1-based loops in the receipt and
        ' breakdown sections.
        Dim lIndex As Long = 1
        For I As Integer = 0 To Ds.Tables("PAYTYPE").Rows.Count - 1
            lPayType(lIndex) = Ds.Tables("PAYTYPE").Rows(I).Item("PAYTYPE").ToString     'PAYTYPE SELECTED
            lPayTotal(lIndex) = 0.0
            lIndex += 1
        Next
        Ds.Dispose()

        '#-------------------#
        '# Establish Pdoc
        '#-------------------#
        'PAGE LAYOUT AND SETTINGS
        Dim lRenderCust As New RenderTable(Pdoc)     'HEADER COMPANY NAME, ADDRESS, FROM INVOICE DATE
        Dim ldetTable As New RenderTable(Pdoc)       'DETAIL CUSTOMER NAME, TOTAL RECEIVABLE
        '#
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        '#
        Pdoc.PageLayout.PageHeader = lRenderCust
        ' The header table has three columns: left-aligned date, centered title and right-aligned
        ' page number.
        lRenderCust.Cols(0).SizingMode = TableSizingModeEnum.Auto
        lRenderCust.Cols(1).SizingMode = TableSizingModeEnum.Auto
        lRenderCust.Cols(2).SizingMode = TableSizingModeEnum.Auto
        lRenderCust.Style.Spacing.Bottom = "2mm"
        lRenderCust.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        lRenderCust.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        lRenderCust.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        ' Row 0 spans all three columns so the client name is centered across the page.
        lRenderCust.Cells(0, 0).SpanCols = 3
        lRenderCust.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        lRenderCust.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        lRenderCust.Cells(0, 0).Style.FontSize = 12
        lRenderCust.Cells(0, 0).Style.FontBold = True
        lRenderCust.Cells(0, 0).Style.FontUnderline = True
        lRenderCust.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        lRenderCust.Cells(1, 0).Style.FontSize = 10
        lRenderCust.Cells(1, 0).Style.FontBold = True
        lRenderCust.Cells(1, 1).Text = "A/R Receipts"
        lRenderCust.Cells(1, 1).Style.FontSize = 10
        lRenderCust.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are C1Preview tags that are replaced with real numbers when the
        ' document is generated.
        lRenderCust.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        lRenderCust.Cells(1, 2).Style.FontSize = 10
        lRenderCust.Cells(1, 2).Style.FontBold = True
        '#
        lRenderCust.Cells(2, 0).SpanCols = 3
        lRenderCust.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        lRenderCust.Cells(2, 0).Text = "From Receipt Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        lRenderCust.Cells(2, 0).Style.FontSize = 10
        lRenderCust.Cells(2, 0).Style.FontBold = True
        'SET HEADER FOR TABLE
        ldetTable.RowGroups(0, 1).PageHeader = True
        ldetTable.Cells(0, 0).Text = "Customer Code"
        ldetTable.Cells(0, 1).Text = "Customer Name"
        ldetTable.Cells(0, 2).Text = "Rec. Date"
        ldetTable.Cells(0, 3).Text = "Payment Type"
        ldetTable.Cells(0, 4).Text = "Cheq. Date / Invoice Date"
        ldetTable.Cells(0, 5).Text = "Cheque # / Invoice #"
        ldetTable.Cells(0, 6).Text = "Amount"
        ldetTable.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        ldetTable.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        ldetTable.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        ldetTable.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        'FOR THE INVOICE, TRANSACTIONS AND FEES FILES
        ldetTable.Cols(0).Width = 1.5
        ldetTable.Cols(1).Width = 3.1
        ldetTable.Cols(2).Width = 0.9
        ldetTable.Cols(3).Width = 1.6
        ldetTable.Cols(4).Width = 0.9
        ldetTable.Cols(5).Width = 1.5
        ldetTable.Cols(6).Width = 1.1
        ldetTable.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        ' lRow always points to the next empty table row. Row 0 holds the titles, and every write
        ' below moves it forward.
        Dim lRow As Integer = 1

        '#---------------------#
        '# Open transaction file
        '#---------------------#
        Dim TransFile As IVistaDBTable = DBFOpen.OpenOneFile("TRANS")
        Dim FeeFile As IVistaDBTable = DBFOpen.OpenOneFile("FEES")

        '#---------------------------#
        '# Read thru the Cash file 
        '#---------------------------#
        Dim lFeeTotalGlobal As Double = 0.0
        Dim lFeeTotal As Double = 0.0
        LblMsg.Visible = True
        LblMsg.Text = "Processing A/R Receipts List..."
        LblMsg.Refresh()

        'Open the Cash file and extract record based on From and To Receipt date and selected customer
        Dim ToDate As Date = CDate(C1DToDate.Value)
        Dim FromDate As Date = CDate(C1DFromDate.Value)
        Dim iDs As New DataSet
        ' The date bounds are written into the SQL text through two different SysFunc formatters,
        ' one for From and one for To, while the customer goes in as a parameter. The sort order
        ' keeps each customer's receipts together by date and pay type.
        SQLStr = "SELECT * FROM CASH WHERE (TRANSDATE >= '" & SysFunc.RetDBFromDateFormatTime(FromDate.Date) & "' AND TRANSDATE <= '" & SysFunc.RetDBDateFormatTime(ToDate.Date) & "')"
        If lCust_Code.ToString.Trim.Length > 0 Then
            SQLStr = SQLStr.ToString & " AND CUST_ID = @CUST_ID"
        End If
        SQLStr = SQLStr.ToString & " ORDER BY CUST_ID, TRANSDATE, PAYTYPE"
        Try
            Dim da As New VistaDBDataAdapter
            da.SelectCommand = New VistaDBCommand(SQLStr.ToString, SysVar.TConn)
            If lCust_Code.ToString.Trim.Length > 0 Then
                da.SelectCommand.Parameters.AddWithValue("@CUST_ID", lCust_Code.ToString)
            End If
            da.Fill(iDs, "CASH")
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Receipts Connection - SQL Error")
            ' On error an empty CASH table is added, so the report still prints, with only zero
            ' totals and a zero breakdown.
            If Not iDs.Tables.Contains("CASH") Then iDs.Tables.Add("CASH")
        End Try
        For Ictr As Integer = 0 To iDs.Tables("CASH").Rows.Count - 1
            LCustCode = iDs.Tables("CASH").Rows(Ictr).Item("CUST_ID").ToString.Trim
            LTransNo = CLng(iDs.Tables("CASH").Rows(Ictr).Item("TRANSNO"))
            ' Receipts with a customer code take the COMPANY name from CUSTOMER. Receipts without
            ' one use the CUSTNAME stored on the cash row itself.
            If LCustCode.ToString.Trim.Length > 0 Then
                LCustCode = SysFunc.FillInSpace(LCustCode.ToString, 20)
                LCustName = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", LCustCode.ToString, "COMPANY", "").ToString.Trim
            Else
                LCustName = iDs.Tables("CASH").Rows(Ictr).Item("CUSTNAME").ToString.Trim
            End If
            LblMsg.Text = "Processing A/R Receipts List for: " & LCustName.ToString.Trim
            LblMsg.Refresh()

            'PRINT THE DETAIL
            ldetTable.Cells(lRow, 0).Text = iDs.Tables("CASH").Rows(Ictr).Item("CUST_ID").ToString.Trim  'CUSTOMER CODE
            ldetTable.Cells(lRow, 1).Text = LCustName.ToString.Trim     'CUSTOMER NAME
            If Not IsDBNull(iDs.Tables("CASH").Rows(Ictr).Item("TRANSDATE")) Then
                ldetTable.Cells(lRow, 2).Text = Format(iDs.Tables("CASH").Rows(Ictr).Item("TRANSDATE"), "MMM dd, yyyy")    'RECEIPT DATE
            End If
            ldetTable.Cells(lRow, 3).Text = iDs.Tables("CASH").Rows(Ictr).Item("PAYTYPE").ToString.Trim     'PAYMENT TYPE
            If Not IsDBNull(iDs.Tables("CASH").Rows(Ictr).Item("CHEQDATE")) Then
                ldetTable.Cells(lRow, 4).Text = Format(iDs.Tables("CASH").Rows(Ictr).Item("CHEQDATE"), "MMM dd, yyyy")    'CHEQUE OR INVOICE DATE
            End If
            ldetTable.Cells(lRow, 5).Text = iDs.Tables("CASH").Rows(Ictr).Item("CHEQNO").ToString.Trim     'CHEQUE # / INVOICE #
            ldetTable.Cells(lRow, 6).Text = Format(iDs.Tables("CASH").Rows(Ictr).Item("AMOUNT"), "$###,###,##0.00")    'AMOUNT
            ' A non-empty note gets its own row under the receipt, spanning columns 2 to 6.
            If iDs.Tables("CASH").Rows(Ictr).Item("NOTES").ToString.Trim.Length > 0 Then
                lRow += 1
                ldetTable.Cells(lRow, 2).SpanCols = 5
                ldetTable.Cells(lRow, 2).Text = iDs.Tables("CASH").Rows(Ictr).Item("NOTES").ToString.Trim
                ldetTable.Rows(lRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
            End If
            LRecvTotal += iDs.Tables("CASH").Rows(Ictr).Item("AMOUNT")
            lRow += 1

            '#-----------------------#
            '# Check if any fee exist
            '#----------------------#
            lFeeTotal = 0.0
            FeeFile.ActiveIndex = "FEES_TRANSTYPE_TRANSNO"
            If FeeFile.Find("TRANSTYPE: 'AR';TRANSNO:" & LTransNo, "FEES_TRANSTYPE_TRANSNO", False, False) = True Then
                ldetTable.Cells(lRow, 1).Text = "CREDIT CARD PROCESSING FEE"
                If Not FeeFile.Get("TransDate").IsNull Then
                    ldetTable.Cells(lRow, 2).Text = Format(FeeFile.Get("TransDate").Value, "MMM dd, yyy")
                End If
                ldetTable.Cells(lRow, 3).Text = DBFOpen.GetStrData(FeeFile, "PayType").ToString.Trim
                ldetTable.Cells(lRow, 6).Text = Format(DBFOpen.GetDoubleData(FeeFile, "FeeTotal"), "$###,###,##0.00")
                ldetTable.Rows(lRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                lFeeTotal += DBFOpen.GetDoubleData(FeeFile, "FeeTotal")
                lRow += 1
            End If
            lFeeTotalGlobal += lFeeTotal
            ' The fee is added to the grand total, to the fee total and, below, to the pay-type
            ' bucket. For example, a 100.00 receipt with a 2.50 fee adds 102.50 to the grand
            ' total, 102.50 to its pay type and 2.50 to lFeeTotalGlobal.
            LRecvTotal += lFeeTotal     'UPDATE TOTAL RECEIPT
            ' Rounding to cents after each addition keeps floating-point drift out of the printed
            ' totals.
            LRecvTotal = Math.Round(LRecvTotal, 2)

            '#------------------------#
            '# Update Receipt by type
            '#------------------------#
            For I As Integer = 1 To lTotalOfType
                If lPayType(I).ToString.Trim = iDs.Tables("CASH").Rows(Ictr).Item("PAYTYPE").ToString.Trim Then
                    lPayTotal(I) += iDs.Tables("CASH").Rows(Ictr).Item("AMOUNT") + lFeeTotal
                    lPayTotal(I) = Math.Round(lPayTotal(I), 2)
                    Exit For
                End If
            Next

            '#------------------#
            '# Extract invoice 
            '#------------------#
            ldetTable.Rows(lRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            lRow += 1
            TransFile.ActiveIndex = "TRANS_TRANSNO"
            ' Find puts the cursor on the first TRANS record with this TRANSNO on the
            ' TRANS_TRANSNO index. The loop then prints each following record while TransNo still
            ' matches and the table has not ended.
            If TransFile.Find("TRANSNO:" & LTransNo, "TRANS_TRANSNO", False, False) = True Then
                Do While DBFOpen.GetInt64Data(TransFile, "TransNo") = LTransNo And Not TransFile.EndOfTable
                    ldetTable.Cells(lRow, 4).Text = DBFOpen.ReturnInvoiceDateFromInvoice(DBFOpen.GetInt64Data(TransFile, "Invoice"))  'Return Invoice Date
                    ldetTable.Cells(lRow, 5).Text = DBFOpen.GetInt64Data(TransFile, "Invoice")            'INVOICE NUMBER 
                    ldetTable.Cells(lRow, 6).Text = Format(DBFOpen.GetDoubleData(TransFile, "Total"), "$###,###,##0.00")  'TOTAL INVOICE AMOUNT
                    ldetTable.Rows(lRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                    lRow += 1
                    TransFile.Next()
                Loop
            End If
        Next

        '#------------------#
        '# End of the File
        '#------------------#
        ldetTable.Cells(lRow, 0).SpanCols = 7
        ldetTable.Cells(lRow, 0).Text = "   "
        lRow += 1
        ldetTable.Cells(lRow, 0).SpanCols = 6
        ldetTable.Cells(lRow, 0).Text = " TOTAL RECEIPT:"
        ldetTable.Cells(lRow, 0).Style.TextAlignHorz = AlignHorzEnum.Right
        ' This total includes the card fees, which are shown again on the next line.
        ldetTable.Cells(lRow, 6).Text = Format(LRecvTotal, "$###,###,##0.00")
        lRow += 1
        ldetTable.Cells(lRow, 0).SpanCols = 6
        ldetTable.Cells(lRow, 0).Text = " CREDIT CARD PROCESSING FEE INCLUDED IN TOTAL RECEIPT:"
        ldetTable.Cells(lRow, 0).Style.TextAlignHorz = AlignHorzEnum.Right
        ldetTable.Cells(lRow, 6).Text = Format(lFeeTotalGlobal, "$###,###,##0.00")
        lRow += 1
        'Print Receipt by type
        ldetTable.Rows(lRow).Style.BackColor = Color.FromArgb(225, 225, 225)
        ldetTable.Cells(lRow, 0).Text = "   "
        lRow += 1
        ldetTable.Cells(lRow, 0).SpanCols = 7
        ldetTable.Cells(lRow, 0).Text = "PAYMENT BREAKDOWN"
        ldetTable.Rows(lRow).Style.Font = New Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        ldetTable.Cells(lRow, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        lRow += 1
        ' LRecvTotal is reused to sum the pay-type buckets, so the second TOTAL RECEIPT is rebuilt
        ' from the breakdown and not copied from the first one.
        LRecvTotal = 0.0
        For I As Integer = 1 To lTotalOfType
            ldetTable.Cells(lRow, 0).SpanCols = 5
            ldetTable.Cells(lRow, 0).Text = lPayType(I).ToString.Trim
            ldetTable.Cells(lRow, 0).Style.TextAlignHorz = AlignHorzEnum.Right
            ldetTable.Cells(lRow, 5).SpanCols = 3
            ldetTable.Cells(lRow, 5).Text = "   " & Format(lPayTotal(I), "$###,###,##0.00")
            ldetTable.Rows(lRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            lRow += 1
            LRecvTotal += lPayTotal(I)
            LRecvTotal = Math.Round(LRecvTotal, 2)
        Next
        ldetTable.Cells(lRow, 0).SpanCols = 7
        lRow += 1
        ldetTable.Cells(lRow, 0).SpanCols = 5
        ldetTable.Cells(lRow, 0).Style.TextAlignHorz = AlignHorzEnum.Right
        ldetTable.Cells(lRow, 0).Text = " TOTAL RECEIPT:"
        ldetTable.Cells(lRow, 5).SpanCols = 3
        ldetTable.Cells(lRow, 5).Text = "   " & Format(LRecvTotal, "$###,###,##0.00")
        ldetTable.Rows(lRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        ' The font, padding, borders and grid lines are set after all rows are filled and apply to
        ' the whole detail table.
        ldetTable.CellStyle.FontSize = 9
        ldetTable.CellStyle.Padding.All = "1mm"
        ldetTable.Style.Borders.All = New LineDef("1pt", Color.Black)
        ldetTable.Style.GridLines.All = New LineDef("1pt", Color.Black)
        ldetTable.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        ldetTable.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' The TRANS and FEES tables opened before the loop are closed here, once the last lookup
        ' is done.
        TransFile.Close()
        TransFile.Dispose()
        FeeFile.Close()
        FeeFile.Dispose()

        'ADD THE TABLE TO THE BODY
        Pdoc.Body.Children.Add(ldetTable)
        'Dispose Print objects
        iDs.Dispose()
        LblMsg.Visible = False
        GC.Collect()
    End Sub

End Class
