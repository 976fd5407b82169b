' Loads the data the payment-receipt form needs: customer lookups, current tax rates, customer
' details, payment types, open deposits, outstanding totals, and an in-memory table of outstanding
' invoices that is bound to the grid. On load, tax rates come first, then payment types, then
' CreateInvTable builds dsInv. If cCustCode was preset, PostCust, LoadDeposit and QuickTot then
' run in that order. LoadData refills dsInv and depends on CreateInvTable having run. The methods
' share form-level state (cCustCode, nApplied, nToApply, lFirst, lChargePST, nGstPer, nPstPer,
' dsInv), and every query uses a Retry/Cancel loop. Option Compare Text makes string comparisons
' with = in this file case-insensitive.
Option Compare Text

Imports C1.Win.C1List
Imports C1.Win.C1Input
Imports VistaDB.Provider

Partial Public Class PayInv
    Inherits System.Windows.Forms.Form

#Region "Datafield Lookups"

    ''' <summary>
    ''' Opens the customer lookup seeded with the typed code and the "CUSTID" mode. The chosen value
    ''' comes back through the shared SysVar.iStrData, which is reset to a single space first so an
    ''' earlier lookup's result isn't reused. After Trim, that reset value becomes an empty string.
    ''' </summary>
    Private Sub LookCustomer()
        SysVar.iStrData = " "
        Dim NewCust As New LookCust(TxtSchCustCode.Text.ToString, "CUSTID")
        If NewCust.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtSchCustCode.Text = SysVar.iStrData.ToString.Trim
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' whether or not OK was pressed.
        NewCust.Dispose()
    End Sub
    ''' <summary>
    ''' Same lookup pattern as LookCustomer, seeded from the phone box in "PHONE" mode; the result
    ''' is written back into the masked phone control.
    ''' </summary>
    Private Sub LookCustPhone()
        SysVar.iStrData = " "
        Dim NewCust As New LookCust(TdbPhone.Value.ToString, "PHONE")
        If NewCust.ShowDialog = Windows.Forms.DialogResult.OK Then
            TdbPhone.Value = SysVar.iStrData.ToString.Trim
        End If
        NewCust.Dispose()
    End Sub
    ''' <summary>
    ''' Same lookup pattern, seeded from the name box in "NAME" mode.
    ''' </summary>
    Private Sub LookCustName()
        SysVar.iStrData = " "
        Dim NewCust As New LookCust(TxtCustName.Text.ToString, "NAME")
        If NewCust.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtCustName.Text = SysVar.iStrData.ToString.Trim
        End If
        NewCust.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' Sets nGstPer and nPstPer from SYSVALUE. Each tax has an effective date: on or after that
    ''' date the new rate applies, before it the OLD rate applies, and a null date means the current
    ''' rate is used as is. For example, with GSTDATE later than today, GSTRATE 5 and OLDGSTRATE 7,
    ''' nGstPer becomes 7. Both rates start at 0, so a cancelled query or an empty table leaves them
    ''' at 0.
    ''' </summary>
    Private Sub LoadTaxDefaultValues()
        '////// ------ Get Current Tax Values
        nGstPer = 0.0
        nPstPer = 0.0
        Dim lData As Boolean = True
        Dim dsSysValue As New DataSet
        Dim adpSysValue As VistaDBDataAdapter
        Dim cSQL As String
        Dim nRecs As Integer
        cSQL = "SELECT GSTDATE, GSTRATE, OLDGSTRATE, PSTDATE, PSTRATE, OLDPSTRATE FROM SYSVALUE"
        ' The query is retried until Fill succeeds. Each failure shows the error, and Cancel is
        ' the only other way out, leaving both rates at 0.
        Do While lData
            Try
                adpSysValue = New VistaDBDataAdapter
                adpSysValue.SelectCommand = New VistaDBCommand(cSQL.ToString, SysVar.TConn)
                adpSysValue.Fill(dsSysValue, "SYSVALUE")
                lData = False
                adpSysValue.Dispose()
            Catch myError As Exception
                If MsgBox(myError.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lData = False
                    ' An empty table is added on Cancel so the loop below finds "SYSVALUE" and
                    ' runs zero times instead of failing on a missing table.
                    If Not dsSysValue.Tables.Contains("SYSVALUE") Then dsSysValue.Tables.Add("SYSVALUE")
                End If
            End Try
        Loop
        ' Each row overwrites both rates, so with more than one row the last row's values are the
        ' ones kept.
        For nRecs = 0 To dsSysValue.Tables("SYSVALUE").Rows.Count - 1
            If IsDBNull(dsSysValue.Tables("SYSVALUE").Rows(nRecs)("GSTDATE")) = False Then
                If Now.Date >= CDate(dsSysValue.Tables("SYSVALUE").Rows(nRecs)("GSTDATE")).Date Then
                    nGstPer = CDbl(dsSysValue.Tables("SYSVALUE").Rows(nRecs)("GSTRATE"))
                Else
                    nGstPer = CDbl(dsSysValue.Tables("SYSVALUE").Rows(nRecs)("OLDGSTRATE"))
                End If
            Else
                nGstPer = CDbl(dsSysValue.Tables("SYSVALUE").Rows(nRecs)("GSTRATE"))
            End If
            If IsDBNull(dsSysValue.Tables("SYSVALUE").Rows(nRecs)("PSTDATE")) = False Then
                If Now.Date >= CDate(dsSysValue.Tables("SYSVALUE").Rows(nRecs)("PSTDATE")).Date Then
                    nPstPer = CDbl(dsSysValue.Tables("SYSVALUE").Rows(nRecs)("PSTRATE"))
                Else
                    nPstPer = CDbl(dsSysValue.Tables("SYSVALUE").Rows(nRecs)("OLDPSTRATE"))
                End If
            Else
                nPstPer = CDbl(dsSysValue.Tables("SYSVALUE").Rows(nRecs)("PSTRATE"))
            End If
        Next
        dsSysValue.Dispose()
    End Sub
    ''' <summary>
    ''' Fills the customer fields from one CUSTOMER row and decides whether PST is charged. The code
    ''' is trimmed and then passed through SysFunc.FillInSpace to width 20, the same form LoadData,
    ''' QuickTot and LoadDeposit use when matching CUST_ID.
    ''' </summary>
    Private Sub PostCust(ByVal cCust As String)
        Dim cSQL As String
        Dim cFields As String
        Dim nCount As Integer
        Dim dsCust As New DataSet
        Dim adpCust As VistaDBDataAdapter
        ' Reset first so an unknown customer or a failed query leaves PST uncharged.
        lChargePST = False
        cCust = cCust.ToString.Trim
        cCust = SysFunc.FillInSpace(cCust.ToString, 20)
        cFields = "CUST_ID, COMPANY, PHONE, PSTNO"
        cSQL = "SELECT " & cFields.ToString & " FROM CUSTOMER WHERE CUST_ID = " & SysFunc.PrepareStr(cCust.ToString)
        Try
            adpCust = New VistaDBDataAdapter
            adpCust.SelectCommand = New VistaDBCommand(cSQL.ToString, SysVar.TConn)
            adpCust.Fill(dsCust, "CUSTOMER")
            adpCust.Dispose()
        Catch mySQLError As Exception
            MsgBox(mySQLError.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            ' Supplies an empty table after a failure so the loop below simply does nothing.
            If Not dsCust.Tables.Contains("CUSTOMER") Then dsCust.Tables.Add("CUSTOMER")
        End Try
        For nCount = 0 To dsCust.Tables("CUSTOMER").Rows.Count - 1
            TxtSchCustCode.Text = dsCust.Tables("CUSTOMER").Rows(nCount)("CUST_ID").ToString.Trim
            TdbPhone.Value = dsCust.Tables("CUSTOMER").Rows(nCount)("PHONE").ToString.Trim
            TxtCustName.Text = dsCust.Tables("CUSTOMER").Rows(nCount)("COMPANY").ToString.Trim
            ' The paid-by name defaults to the company name; the user can overwrite it afterwards.
            TxtPaidBy.Text = dsCust.Tables("CUSTOMER").Rows(nCount)("COMPANY").ToString.Trim
            ' A blank PST number turns lChargePST on; any customer row with a PST number leaves it
            ' off.
            If dsCust.Tables("CUSTOMER").Rows(nCount)("PSTNO").ToString.Trim.Length = 0 Then
                lChargePST = True
            End If
        Next
        dsCust.Dispose()
        ' The label sums payment, deposit and fee total; for example, 100 + 20 + 3.5 shows
        ' "$123.50", and 1234.5 would format as "$1,234.50".
        LblTot.Text = "Total Payment including Deposit and Processing Fee: " & Format(C1NAmount.Value + C1NDep.Value + C1NFeeTotal.Value, "$###,###,##0.00")
        TotalProcessingFee()
    End Sub
    ''' <summary>
    ''' Switches the fee percentage and both tax-on-fee checkboxes together. Load starts them
    ''' disabled.
    ''' </summary>
    Private Sub EnableProcessingFields(ByVal lSet As Boolean)
        C1NFeePer.Enabled = lSet
        ChkChgGst_AR.Enabled = lSet
        ChkChgPST_AR.Enabled = lSet
    End Sub

#Region "Events"

    ''' <summary>
    ''' Clears the shared per-form values and releases the invoice DataSet that the grid was bound
    ''' to.
    ''' </summary>
    Private Sub PayInv_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cCustCode = Nothing
        nApplied = 0.0
        nToApply = 0.0
        lFirst = False
        dsInv.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Turns Enter into a Tab so Enter moves focus to the next field. SuppressKeyPress stops the
    ''' Enter itself from reaching the focused control.
    ''' </summary>
    Private Sub PayInv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: tax rates are loaded before anything can compute fees, and
    ''' CreateInvTable must build dsInv before any customer data is loaded. A preset cCustCode then
    ''' drives the customer, deposit and total loads.
    ''' </summary>
    Private Sub PayInv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim nCount As Integer
        Dim nLen As Integer
        '///////// ---- Get Current Tax Values
        LoadTaxDefaultValues()
        ' lFirst stays True until QuickTot clears it.
        lFirst = True
        SysVar.iDispArList = True
        nApplied = 0.0
        nToApply = 0.0
        lChargePST = False
        '///////// --- Fill Tooltips
        ToolTip.SetToolTip(TxtSchCustCode, "Enter Customer Code Payment from. Press F5 or Double Click to Browse Customer File")
        ToolTip.SetToolTip(TxtCustName, "Enter Customer Name Payment from. Press F5 or Double Click to Browse Customer File")
        ToolTip.SetToolTip(TxtPaidBy, "Enter Name payment received from")
        ToolTip.SetToolTip(TdbPhone, "Enter Customer Telephone Number. Press F5 or Double Click to Browse Customer File")
        ToolTip.SetToolTip(CmbPayType, "Select Type of Payment received")
        ToolTip.SetToolTip(TxtNotes, "Enter comments regarding this payment")
        ToolTip.SetToolTip(C1DChequeDate, "Enter Date on the Cheque")
        ToolTip.SetToolTip(TxtCheqNo, "Enter Cheque or Payment reference #")
        ToolTip.SetToolTip(C1NDep, "Amount of Pre-Payment/Deposit to Include in this receipt")
        ToolTip.SetToolTip(C1DTransDate, "Enter Date of Transaction / Payment Date")
        ToolTip.SetToolTip(C1NAmount, "Enter Payment Amount")
        ToolTip.SetToolTip(ChkBadDebt, "Check - to include outstanding Bad Debt Invoices in the Outstanding List")
        ToolTip.SetToolTip(C1CCardList, "Select Card Number from List")
        ToolTip.SetToolTip(TxtCCNumber, "Enter Credit Card Number")
        ToolTip.SetToolTip(CmbMonth, "Select Card Expiry Month")
        ToolTip.SetToolTip(CmbYear, "Select Card Expiry Year")
        ToolTip.SetToolTip(BtnCard, "Add Card Number to Customer Card List")
        ToolTip.SetToolTip(TdbCVV, "Enter Card Verification Value / Code (CVV/CVC)")
        ToolTip.SetToolTip(BtnPayOne, "Apply Payment / Remove Payment on Selected outstanding Invoice")
        ToolTip.SetToolTip(BtnPayAll, "Distribute Payment to all outstanding Balances from the oldest")
        ToolTip.SetToolTip(BtnCancel, "Cancel this Customer Payment and restart a new one")
        ToolTip.SetToolTip(BtnPost, "Save and Post Payment entered")
        ToolTip.SetToolTip(BtnDistribute, "Distribute Receipt ($$) on outstanding Invoices")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Receipts screen")
        ToolTip.SetToolTip(DbGPay, "Outstanding Balances.  Enter Partial payment manually in Apply Column. Press Enter to Apply Payment.")
        ToolTip.SetToolTip(C1NFeePer, "Credit Card Processing Fee %.  % of Amount Paid will be Processing Fee.")
        ToolTip.SetToolTip(ChkChgGst_AR, "Check To Apply " & SysVar.iGstText.ToString.Trim & " to Credit Card Processing Fee")
        ToolTip.SetToolTip(ChkChgPST_AR, "Check To Apply " & SysVar.iPstText.ToString.Trim & " to Credit Card Processing Fee")
        ChkChgGst_AR.Text = "Charge " & SysVar.iGstText.ToString.Trim & " on Processing Fee"
        ChkChgPST_AR.Text = "Charge " & SysVar.iPstText.ToString.Trim & " on Processing Fee"
        LblGst.Text = SysVar.iGstText.ToString.Trim & ":"
        LblPst.Text = SysVar.iPstText.ToString.Trim & ":"
        EnableProcessingFields(False)
        '////////// --- Load ComboBox
        nLen = 2015
        For nCount = 1 To 50
            CmbYear.Items.Add(Str(nLen).ToString.Trim)
            nLen += 1
        Next
        '////////////  Clear Code
        TxtSchCustCode.Clear()
        TxtCheqNo.Clear()
        TxtSchCustCode.CharacterCasing = CharacterCasing.Upper
        TxtCheqNo.CharacterCasing = CharacterCasing.Upper
        C1NAmount.Value = 0
        C1NDep.Value = 0
        C1NDepInc.Value = 0
        C1DChequeDate.Value = Now.Date
        C1DTransDate.Value = SysVar.dPostDate.Date
        ' MaxLength 14 is the full length of the "(999) 999-9999" mask. SaveLiterals False keeps
        ' only the digits in the stored value.
        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        TdbPhone.MaskInfo.SaveLiterals = False
        TdbPhone.Value = SysFunc.RetClientDefault("PHONE")
        TdbCVV.MaxLength = 4
        TdbCVV.EditMask = "9999"
        TdbCVV.MaskInfo.SaveLiterals = False
        ' Card fields stay disabled here; LoadData disables them again after each invoice load.
        EnableDisAble(True)
        C1CCardList.Enabled = False
        CmbMonth.Enabled = False
        CmbYear.Enabled = False
        BtnCard.Enabled = False
        TdbCVV.Enabled = False
        '///////// --- Load Comboboxes
        LoadPayType()
        '///////////  Create Dataset for OutStanding Invoices and Configure Data grid
        CreateInvTable()
        ' A customer code passed in before the form opened is padded for queries but shown
        ' trimmed. Its deposit is then loaded into C1NDep and the total owed is shown before focus
        ' moves to the payment type.
        If cCustCode.ToString.Trim.Length > 0 Then
            cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)
            TxtSchCustCode.Text = cCustCode.ToString.Trim
            If cCustCode.ToString.Trim.Length > 0 Then
                PostCust(cCustCode.ToString)
                LoadDeposit()
                QuickTot()
                CmbPayType.Focus()
            End If
        End If
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "Create Data"

    ''' <summary>
    ''' Loads every PAYTYPE value into the combo, keeping each value exactly as stored, without
    ''' trimming.
    ''' </summary>
    Private Sub LoadPayType()
        Dim lData As Boolean = True
        Dim dsType As New DataSet
        Dim adpType As VistaDBDataAdapter
        Dim nCount As Integer
        '//////////////  Load Payment Types
        While lData
            Try
                adpType = New VistaDBDataAdapter
                adpType.SelectCommand = New VistaDBCommand("SELECT * FROM PAYTYPE ORDER BY PAYTYPE", SysVar.TConn)
                adpType.Fill(dsType, "PAYTYPE")
                lData = False
                adpType.Dispose()
            Catch myerror As Exception
                If MsgBox(myerror.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lData = False
                    ' On Cancel an empty table keeps the loop below from failing, leaving the
                    ' combo empty.
                    If Not dsType.Tables.Contains("PAYTYPE") Then dsType.Tables.Add("PAYTYPE")
                End If
            End Try
        End While
        For nCount = 0 To dsType.Tables("PAYTYPE").Rows.Count - 1
            CmbPayType.Items.Add(dsType.Tables("PAYTYPE").Rows(nCount)("PAYTYPE").ToString)
        Next
        ' The search text is padded with trailing spaces because items were added untrimmed.
        ' FindStringExact ignores case. If nothing matches it returns -1, which leaves no payment
        ' type selected.
        CmbPayType.SelectedIndex = CmbPayType.FindStringExact("CHEQUE              ")
        dsType.Dispose()
    End Sub
    ''' <summary>
    ''' Builds the in-memory INVBAL table (invoice, date, total, outstanding, amount applied) and
    ''' makes it the only table of dsInv. LoadData fills this table and binds the grid to it.
    ''' </summary>
    Private Sub CreateInvTable()
        Dim cName As String = "INVBAL"
        Dim vCust As DataTable = New DataTable(cName)
        Dim vCol As DataColumn
        '////////// --- Create Dataset and column list 
        vCol = New DataColumn
        vCol.DataType = System.Type.GetType("System.Int64")
        vCol.ColumnName = "INVOICE"
        ' INVOICE is read-only so it can't be edited in the grid. Values can still be set on a new
        ' row before Rows.Add, as LoadData does.
        vCol.ReadOnly = True
        vCol.Unique = False
        vCust.Columns.Add(vCol)
        '//////// --- INVOICE DATE
        vCol = New DataColumn
        vCol.DataType = Type.GetType("System.DateTime")
        vCol.ColumnName = "INVDATE"
        vCol.ReadOnly = False
        vCol.Unique = False
        vCust.Columns.Add(vCol)
        '//////////  TOTAL
        vCol = New DataColumn
        vCol.DataType = System.Type.GetType("System.Double")
        vCol.ColumnName = "TOTAL"
        vCol.ReadOnly = False
        vCol.Unique = False
        vCust.Columns.Add(vCol)
        '////////// OUTSTANDING
        vCol = New DataColumn
        vCol.DataType = System.Type.GetType("System.Double")
        vCol.ColumnName = "OUTSTAND"
        vCol.ReadOnly = False
        vCol.Unique = False
        vCust.Columns.Add(vCol)
        '/////////  APPLIED 
        vCol = New DataColumn
        vCol.DataType = System.Type.GetType("System.Double")
        vCol.ColumnName = "APPLY"
        vCol.ReadOnly = False
        vCol.Unique = False
        vCust.Columns.Add(vCol)
        '/////////  Create Dataset and Add Table
        dsInv = New DataSet
        dsInv.Tables.Add(vCust)
        '/////////  Clear and Dispose to memory
        vCol.Dispose()                                      '//// Dispose of column
        vCust.Dispose()                                     '//// Dispose of table
    End Sub
    ''' <summary>
    ''' Rebuilds the outstanding-invoice grid for the customer in the code box and resets the
    ''' applied totals. Returns True only when at least one invoice row was loaded; otherwise it
    ''' clears the amount, labels and grid and returns False.
    ''' </summary>
    Private Function LoadData() As Boolean
        Dim dsInvoice As DataSet
        Dim adpInv As VistaDBDataAdapter
        Dim nCount As Integer
        Dim dInvDate As Date
        Dim nTotal As Double
        Dim nOutStand As Double
        Dim nTotOwe As Double
        Dim nInv As Long
        Dim lLoad As Boolean
        Dim nBal As Double
        Dim lAdd As Boolean
        Dim nRecs As Integer
        Dim nRow As DataRow
        Dim cSQL As String
        Dim cFields As String
        Dim nResult As Boolean
        nRecs = 0
        nResult = False
        nApplied = 0.0
        nToApply = 0.0
        cCustCode = TxtSchCustCode.Text.ToString.Trim.ToUpper
        ' The code is padded only when it is 1 to 19 characters long. An empty code is left empty,
        ' so the query matches no customer.
        If cCustCode.ToString.Length > 0 AndAlso cCustCode.ToString.Length < 20 Then
            cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)
        End If
        ' Removes rows from a previous customer before new rows are added.
        dsInv.Clear()
        lLoad = True
        dsInvoice = New DataSet
        cFields = "CUST_ID, INVOICE, INVDATE, INVSTAT, STATUS, OUTSTAND, AMT_PAID, TOTAL, BADDEBT, VOID"
        ' Only closed, non-void invoices with STATUS 'DUE ' (trailing space included) are read;
        ' bad-debt filtering happens below rather than in SQL.
        cSQL = "SELECT " & cFields.ToString & " FROM INVOICE WHERE STATUS = 'DUE ' AND CUST_ID = " & SysFunc.PrepareStr(cCustCode.ToString) & " AND INVSTAT = 'CLOSED' AND VOID = False"
        While lLoad
            Try
                adpInv = New VistaDBDataAdapter
                adpInv.SelectCommand = New VistaDBCommand(cSQL.ToString, SysVar.TConn)
                adpInv.Fill(dsInvoice, "INVOICE")
                lLoad = False
                adpInv.Dispose()
            Catch mySQLError As Exception
                If MsgBox(mySQLError.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "A/R Transactions Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lLoad = False
                    If Not dsInvoice.Tables.Contains("INVOICE") Then dsInvoice.Tables.Add("INVOICE")
                End If
            End Try
        End While
        For nCount = 0 To dsInvoice.Tables("INVOICE").Rows.Count - 1
            dInvDate = Now.Date
            nBal = 0.0
            lAdd = True
            ' Without the bad-debt box ticked, a bad-debt invoice keeps nBal at 0, so the
            ' threshold below drops it from the grid.
            If ChkBadDebt.Checked Then
                nBal = CDbl(dsInvoice.Tables("INVOICE").Rows(nCount)("OUTSTAND"))
            Else
                If dsInvoice.Tables("INVOICE").Rows(nCount)("BADDEBT") = False Then
                    nBal = CDbl(dsInvoice.Tables("INVOICE").Rows(nCount)("OUTSTAND"))
                End If
            End If
            nTotal = CDbl(dsInvoice.Tables("INVOICE").Rows(nCount)("TOTAL"))
            nInv = CLng(dsInvoice.Tables("INVOICE").Rows(nCount)("INVOICE"))
            ' A null invoice date falls back to today, set at the top of the loop.
            If IsDBNull(dsInvoice.Tables("INVOICE").Rows(nCount)("INVDATE")) = False Then
                dInvDate = CDate(dsInvoice.Tables("INVOICE").Rows(nCount)("INVDATE")).Date
            End If
            '////////// ----------  Round the outstanding
            nBal = Math.Round(nBal, 2)
            '///////// ----- DO NOT Load if outstanding balance is below 0.05 cents 
            If nBal > -0.05 And nBal <= 0.05 Then
                lAdd = False
            End If
            If lAdd Then
                nRow = dsInv.Tables("INVBAL").NewRow                   ' *** First Load dataset with Outstanding Invoices.
                nRow("INVOICE") = nInv
                nRow("INVDATE") = dInvDate.Date
                nRow("TOTAL") = nTotal
                nRow("OUTSTAND") = nBal
                nRow("APPLY") = 0.0
                dsInv.Tables("INVBAL").Rows.Add(nRow)
                nTotOwe = nTotOwe + nBal
                nRecs += 1
            End If
        Next
        dsInvoice.Dispose()
        ' The deposit is capped at the total owed: owing 80 with a 100 deposit sets the deposit to
        ' 80. A deposit of 0 is left untouched.
        If C1NDep.Value > 0 Then
            If C1NDep.Value > nTotOwe Then
                C1NDep.Value = nTotOwe
            End If
        End If
        LblOwe.Text = "Total Outstanding: " & Format(nTotOwe, "$###,###,##0.00")
        LblApply.Text = Format(C1NAmount.Value + C1NDep.Value, "$###,###,##0.00")
        LblTot.Text = "Total Payment including Deposit and Processing Fee: " & Format(C1NAmount.Value + C1NDep.Value + C1NFeeTotal.Value, "$###,###,##0.00")
        TotalProcessingFee()
        ' nToApply starts as payment plus the capped deposit, and nothing is applied yet.
        nToApply = C1NAmount.Value + C1NDep.Value
        nApplied = 0.0
        LblApplied.Text = "$0.00"
        DbGPay.SetDataBinding(dsInv, "INVBAL", True)
        DbGPay.Refresh()
        ' With no rows, the payment and running totals are zeroed so nothing can be posted against
        ' an empty grid.
        If nRecs = 0 Then
            MsgBox("No Outstanding Invoices for Customer Selected", MsgBoxStyle.OkOnly, "Check for Outstanding Invoices")
            C1NAmount.Value = 0
            dsInv.Clear()
            DbGPay.Refresh()
            LblOwe.Text = "Total Outstanding: "
            LblApply.Text = "$0.00"
            LblTot.Text = "Total Payment including Deposit and Processing Fee: "
            C1NTotalPay.Value = 0
            nToApply = 0.0
            nApplied = 0.0
            LblApplied.Text = "$0.00"
            CmbPayType.Focus()
        Else
            nResult = True
        End If
        C1CCardList.Enabled = False
        CmbMonth.Enabled = False
        CmbYear.Enabled = False
        BtnCard.Enabled = False
        GC.Collect()
        Return nResult
    End Function
    ''' <summary>
    ''' Shows the customer's total outstanding in LblOwe without touching the grid. It sums raw
    ''' OUTSTAND values with no rounding and no ±0.05 cut-off, so the total can differ slightly from
    ''' the one LoadData shows. Bad-debt invoices count only when the bad-debt box is ticked.
    ''' </summary>
    Private Sub QuickTot()
        Dim nTotOwe As Double
        Dim dsInvoice As DataSet
        Dim adpInv As VistaDBDataAdapter
        Dim lLoad As Boolean
        Dim nCount As Integer
        Dim cSQL As String
        Cursor.Current = Cursors.WaitCursor
        nApplied = 0.0
        nToApply = 0.0
        ' Uses the same code normalisation as LoadData, so both queries match the same CUST_ID
        ' form.
        cCustCode = TxtSchCustCode.Text.ToString.Trim.ToUpper
        If cCustCode.ToString.Length > 0 AndAlso cCustCode.ToString.Length < 20 Then
            cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)
        End If
        lLoad = True
        dsInvoice = New DataSet
        cSQL = "SELECT CUST_ID, INVSTAT, STATUS, OUTSTAND, AMT_PAID, BADDEBT, VOID FROM INVOICE WHERE STATUS = 'DUE ' AND CUST_ID = " & SysFunc.PrepareStr(cCustCode.ToString) & " AND INVSTAT = 'CLOSED' AND VOID = False"
        While lLoad
            Try
                adpInv = New VistaDBDataAdapter
                adpInv.SelectCommand = New VistaDBCommand(cSQL.ToString, SysVar.TConn)
                adpInv.Fill(dsInvoice, "INVOICE")
                lLoad = False
                adpInv.Dispose()
            Catch mySQLError As Exception
                If MsgBox(mySQLError.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "A/R Transactions Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lLoad = False
                    If Not dsInvoice.Tables.Contains("INVOICE") Then dsInvoice.Tables.Add("INVOICE")
                End If
            End Try
        End While
        For nCount = 0 To dsInvoice.Tables("INVOICE").Rows.Count - 1
            If ChkBadDebt.Checked Then
                nTotOwe = nTotOwe + dsInvoice.Tables("INVOICE").Rows(nCount)("OUTSTAND")
            Else
                If dsInvoice.Tables("INVOICE").Rows(nCount)("BADDEBT") = False Then
                    nTotOwe = nTotOwe + dsInvoice.Tables("INVOICE").Rows(nCount)("OUTSTAND")
                End If
            End If
        Next
        ' Clears the flag that Load set, marking that a first total has been shown.
        lFirst = False
        LblOwe.Text = "Total Outstanding: " & Format(nTotOwe, "$###,###,##0.00")
        dsInvoice.Dispose()
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Sums the balances of the customer's deposits not marked zero-balance, rounds the sum to
    ''' cents, and puts it in both deposit fields; for example, 40 + 15.5 gives 55.5. LoadData may
    ''' later cap C1NDep at the total owed, while C1NDepInc keeps the full sum.
    ''' </summary>
    Private Sub LoadDeposit()
        Dim nTotOwe As Double
        Dim dsInvoice As DataSet
        Dim adpInv As VistaDBDataAdapter
        Dim lLoad As Boolean
        Dim nCount As Integer
        Dim cSQL As String
        nTotOwe = 0.0
        ' Pads cCustCode itself, so a code padded here stays padded for later queries.
        cCustCode = cCustCode.ToString.Trim
        cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)
        lLoad = True
        dsInvoice = New DataSet
        cSQL = "SELECT CUST_ID, ZEROBAL, BALANCE FROM DEPOSIT WHERE CUST_ID = " & SysFunc.PrepareStr(cCustCode.ToString) & " AND ZEROBAL = False"
        While lLoad
            Try
                adpInv = New VistaDBDataAdapter
                adpInv.SelectCommand = New VistaDBCommand(cSQL.ToString, SysVar.TConn)
                adpInv.Fill(dsInvoice, "DEPOSIT")
                lLoad = False
                adpInv.Dispose()
            Catch mySQLError As Exception
                If MsgBox(mySQLError.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "A/R Deposits Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lLoad = False
                    ' On Cancel an empty table leaves the sum at 0, so both deposit fields are set
                    ' to 0.
                    If Not dsInvoice.Tables.Contains("DEPOSIT") Then dsInvoice.Tables.Add("DEPOSIT")
                End If
            End Try
        End While
        For nCount = 0 To dsInvoice.Tables("DEPOSIT").Rows.Count - 1
            ' Each row's BALANCE is added to the total, so several open deposits are summed.
            nTotOwe = nTotOwe + CDbl(dsInvoice.Tables("DEPOSIT").Rows(nCount)("BALANCE"))
        Next
        dsInvoice.Dispose()
        nTotOwe = Math.Round(nTotOwe, 2)
        C1NDepInc.Value = nTotOwe
        C1NDep.Value = nTotOwe
        ' The total label is refreshed so it includes the deposit just loaded.
        LblTot.Text = "Total Payment including Deposit and Processing Fee: " & Format(C1NAmount.Value + C1NDep.Value + C1NFeeTotal.Value, "$###,###,##0.00")
        TotalProcessingFee()
    End Sub

#End Region

End Class
