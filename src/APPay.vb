' Records a vendor payment against outstanding payables. The vendor and due date select open
' invoices, the payment amount is spread over them in a grid, and posting writes one PAYCASH row,
' one PAYDET row per applied invoice and updated PAYABLE balances. Validating the vendor only
' shows the total owed (CheckPayOut). Distribute fills the grid (LoadData) and switches the form
' into apply mode through EnableDisAble; Cancel or a finished post switches it back. nToApply and
' nApplied track remaining and applied money across every grid action. BtnPost_Click recomputes
' the applied total from the grid cells before posting. Option Compare Text makes the = and <>
' string comparisons here case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports C1.C1Preview
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.FlexReport
Imports VistaDB.DDA

Public Class APPay
    ''' <summary>
    ''' Holds the vendor code space-padded to 20 characters after validation, CheckPayOut or
    ''' LoadData. It is empty when validation fails. Posting writes it trimmed, and the cheque
    ''' printing pads it again before its lookups.
    ''' </summary>
    Private cVendCode As String ' For Selection / Retrieve
    ''' <summary>
    ''' nApplied is the money already placed on grid rows and nToApply is what is left of C1NAmount.
    ''' Every grid action moves the same amount from one to the other, so together they stay equal
    ''' to the payment amount.
    ''' </summary>
    Private nApplied As Double
    Private nToApply As Double
    ''' <summary>
    ''' Holds the single PAYBAL table built by CreateInvTable at load. LoadData, Cancel and a
    ''' finished post only clear its rows, so the grid binding keeps the same columns.
    ''' </summary>
    Private dsPay As DataSet
    ' Set when Cancel ends a PAYDET sum, whose 0 is then no paid total to show or write.
    Private lPaidCancelled As Boolean
    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub LookVendor()
        ' The lookup dialog hands its choice back through the shared SysVar.iStrData. It is reset
        ' first, and on OK whatever the dialog left there replaces the vendor text.
        SysVar.iStrData = " "
        Dim oLook As New LookVend(TxtVendor.Text.ToString)
        If oLook.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtVendor.Text = SysVar.iStrData.ToString
        End If
        oLook.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the payment type combo from PAYTYPE, sorted by PAYTYPE, and preselects the cheque
    ''' entry.
    ''' </summary>
    Private Sub LoadPayType()
        Dim j As Integer
        Dim bl As Boolean = True
        Dim dsPayType As New DataSet
        Do While bl
            Try
                Dim xCmd As New VistaDB.Provider.VistaDBCommand("SELECT * FROM PAYTYPE ORDER BY PAYTYPE", SysVar.TConn)
                Dim adp As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = xCmd}
                adp.Fill(dsPayType, "PAYTYPE")
                bl = False
                adp.Dispose()
            Catch ex As Exception
                ' On Cancel an empty PAYTYPE table is added if the fill never created one. That
                ' way the loop below runs zero times instead of failing on a missing table.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bl = False
                    If Not dsPayType.Tables.Contains("PAYTYPE") Then dsPayType.Tables.Add("PAYTYPE")
                End If
            End Try
        Loop

        For j = 0 To dsPayType.Tables("PAYTYPE").Rows.Count - 1
            CmbPayType.Items.Add(dsPayType.Tables("PAYTYPE").Rows(j).Item("PAYTYPE").ToString)
        Next
        ' The search text is CHEQUE padded with spaces to 20 characters, so it only matches an
        ' item stored in that padded form. FindStringExact ignores case, and when nothing matches
        ' SelectedIndex becomes -1, leaving no type selected.
        CmbPayType.SelectedIndex = CmbPayType.FindStringExact("CHEQUE              ")
        dsPayType.Dispose()
    End Sub

    ''' <summary>
    ''' The grid reads these columns by position: 0 is the invoice number, 3 the outstanding
    ''' balance, 4 the applied amount and 5 the PAYID. Reordering or inserting columns here changes
    ''' what every Item(j, n) call reads.
    ''' </summary>
    Private Sub CreateInvTable()
        ' Creates the Balance table design in Memory.
        Dim tInvTable As New DataTable("PAYBAL")
        Dim nColInv As DataColumn
        '-----------------------------------------------------------------------------
        nColInv = New DataColumn
        nColInv.DataType = System.Type.GetType("System.String")
        nColInv.ColumnName = "INVOICENUM"
        ' Read-only, so once a row is added its invoice number cannot be changed by an edit in the
        ' grid.
        nColInv.ReadOnly = True
        nColInv.Unique = False
        'Add the column to the table
        tInvTable.Columns.Add(nColInv)

        nColInv = New DataColumn
        nColInv.DataType = System.Type.GetType("System.DateTime")
        nColInv.ColumnName = "INVDATE"
        nColInv.ReadOnly = False
        nColInv.Unique = False
        'Add the column to the table
        tInvTable.Columns.Add(nColInv)

        nColInv = New DataColumn
        nColInv.DataType = System.Type.GetType("System.Double")
        nColInv.ColumnName = "TOTAL"
        nColInv.ReadOnly = False
        nColInv.Unique = False
        'Add the column to the table
        tInvTable.Columns.Add(nColInv)

        nColInv = New DataColumn
        nColInv.DataType = System.Type.GetType("System.Double")
        nColInv.ColumnName = "OUTSTAND"
        nColInv.ReadOnly = False
        nColInv.Unique = False
        'Add the column to the table
        tInvTable.Columns.Add(nColInv)

        nColInv = New DataColumn
        nColInv.DataType = System.Type.GetType("System.Double")
        nColInv.ColumnName = "APPLY"
        nColInv.ReadOnly = False
        nColInv.Unique = False
        'Add the column to the table
        tInvTable.Columns.Add(nColInv)

        nColInv = New DataColumn
        nColInv.DataType = System.Type.GetType("System.Int64")
        nColInv.ColumnName = "PAYID"
        nColInv.ReadOnly = False
        nColInv.Unique = False
        'Add the column to the table
        tInvTable.Columns.Add(nColInv)

        nColInv = New DataColumn
        nColInv.DataType = System.Type.GetType("System.DateTime")
        nColInv.ColumnName = "DUEDATE"
        nColInv.ReadOnly = False
        nColInv.Unique = False
        'Add the column to the table
        tInvTable.Columns.Add(nColInv)

        ' A new DataSet is created on each call. Only the load handler calls this, and the rest of
        ' the form relies on clearing rows rather than rebuilding the table.
        dsPay = New DataSet
        ' adds table to Dataset invTab
        dsPay.Tables.Add(tInvTable)
        nColInv.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the vendor's total still owed on invoices with status DUE and due on or before the due
    ''' date. It does not touch the grid. For each payable it subtracts the PAYDET total for its
    ''' PAYID from TOTAL, then rounds.
    ''' </summary>
    Private Sub CheckPayOut()
        Dim nPayAmt, nTotOwe As Double
        Dim dDueDate As Date
        Dim nPayId As Long
        Dim ctemp As String
        ctemp = "DUE "
        ' An empty due date control means today, so only invoices due up to today are counted.
        dDueDate = Now.Date()
        If Not C1DDueDate.ValueIsDbNull Then
            dDueDate = C1DDueDate.Value
        End If
        cVendCode = TxtVendor.Text.ToString.Trim.ToUpper()
        ' A code of 1 to 19 characters is padded to 20 before it goes into the WHERE clause; a
        ' code of 20 or more characters is used as typed.
        If cVendCode.ToString.Length > 0 And cVendCode.ToString.Length < 20 Then
            cVendCode = SysFunc.FillInSpace(cVendCode.ToString, 20)
        End If
        Dim bl As Boolean = True
        Dim dsPayables As New DataSet
        Dim cCmd As String
        cCmd = "SELECT VENDOR, STATUS, DUEDATE, PAYID, TOTAL FROM PAYABLE WHERE VENDOR = " & SysFunc.PrepareStr(cVendCode.ToString) &
        " AND STATUS = " & SysFunc.PrepareStr(ctemp.ToString)
        ' The date is inserted as a quoted literal from SysFunc.RetDBDateFormatTime, and the <=
        ' keeps invoices due on the chosen day itself.
        cCmd = cCmd.ToString & " AND DUEDATE <= '" & SysFunc.RetDBDateFormatTime(dDueDate.Date) & "' ORDER BY INVOICENUM"
        ' The query is retried until it succeeds or the user cancels. Each failure shows the error
        ' and on Retry runs the same command again.
        Do While bl
            Try
                Dim xCmd As New VistaDB.Provider.VistaDBCommand(cCmd.ToString, SysVar.TConn)
                Dim adp As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = xCmd}
                adp.Fill(dsPayables, "PAYABLE")
                bl = False
                adp.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    LblOwe.Text = "Total Outstanding: "
                    dsPayables.Dispose()
                    Exit Sub
                End If
            End Try
        Loop
        For j As Integer = 0 To dsPayables.Tables("PAYABLE").Rows.Count - 1
            nPayId = dsPayables.Tables("PAYABLE").Rows(j).Item("PAYID")
            nPayAmt = dsPayables.Tables("PAYABLE").Rows(j).Item("TOTAL")
            nPayAmt -= ReturnTotPayablePaid(nPayId)
            ' A cancelled PAYDET query returns 0 paid. Rather than show a total that would
            ' overstate the debt, the label is left without an amount.
            If lPaidCancelled Then
                LblOwe.Text = "Total Outstanding: "
                dsPayables.Dispose()
                Exit Sub
            End If
            ' Each invoice balance is rounded before it is added, and the running sum is rounded
            ' again. For example, balances 10.004 and 5.006 become 10.00 and 5.01, giving 15.01.
            nPayAmt = Math.Round(nPayAmt, 2)
            nTotOwe += nPayAmt
            nTotOwe = Math.Round(nTotOwe, 2)
        Next
        LblOwe.Text = "Total Outstanding: " & Format(nTotOwe, "$###,###,##0.00")
        dsPayables.Dispose()
    End Sub

    ''' <summary>
    ''' Fills PAYBAL with the vendor's DUE invoices due on or before the due date that still have a
    ''' balance. It resets the apply totals to the payment amount. It returns True only when at
    ''' least one row was added; a cancelled query or PAYDET lookup returns False with the table
    ''' cleared.
    ''' </summary>
    Private Function LoadData() As Boolean
        LoadData = False
        Dim nAmount, nTemp2, nTot As Double
        Dim dInvDate, dDueDate As Date
        Dim nPayId, nTotAmt As Long
        Dim cInvNum As String
        Dim crow As DataRow
        Dim cStatus As String
        cStatus = "DUE "
        dDueDate = Now.Date()
        If Not C1DDueDate.ValueIsDbNull Then
            dDueDate = C1DDueDate.Value
        End If
        ' State is reset before the query so that every early exit leaves no stale applied
        ' amounts.
        nApplied = 0
        nToApply = 0
        cVendCode = TxtVendor.Text.ToString.Trim.ToUpper()
        If cVendCode.ToString.Length > 0 And cVendCode.ToString.Length < 20 Then
            cVendCode = SysFunc.FillInSpace(cVendCode.ToString, 20)
        End If
        nTotAmt = 0
        dsPay.Clear()
        Dim bl As Boolean = True
        Dim dsPayables As New DataSet
        Dim cCmd As String
        cCmd = "SELECT VENDOR, STATUS, DUEDATE, PAYID, TOTAL, INVOICENUM, INVDATE FROM PAYABLE WHERE VENDOR = " & SysFunc.PrepareStr(cVendCode.ToString) &
         " AND STATUS = " & SysFunc.PrepareStr(cStatus.ToString)
        cCmd = cCmd.ToString & " AND DUEDATE <= '" & SysFunc.RetDBDateFormatTime(dDueDate.Date) & "' ORDER BY INVOICENUM"
        Do While bl
            Try
                Dim xCmd As New VistaDB.Provider.VistaDBCommand(cCmd.ToString, SysVar.TConn)
                Dim adp As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = xCmd}
                adp.Fill(dsPayables, "PAYABLE")
                bl = False
                adp.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    dsPayables.Dispose()
                    Exit Function
                End If
            End Try
        Loop
        For j As Integer = 0 To dsPayables.Tables("PAYABLE").Rows.Count - 1
            ' Rows with null dates get today for the invoice and due dates shown in the grid.
            dInvDate = Now.Date
            dDueDate = Now.Date
            If Not IsDBNull(dsPayables.Tables("PAYABLE").Rows(j).Item("DUEDATE")) Then dDueDate = dsPayables.Tables("PAYABLE").Rows(j).Item("DUEDATE")
            nPayId = dsPayables.Tables("PAYABLE").Rows(j).Item("PAYID")
            nAmount = dsPayables.Tables("PAYABLE").Rows(j).Item("TOTAL")
            cInvNum = dsPayables.Tables("PAYABLE").Rows(j).Item("INVOICENUM").ToString.Trim
            nTemp2 = nAmount
            If Not IsDBNull(dsPayables.Tables("PAYABLE").Rows(j).Item("INVDATE")) Then dInvDate = dsPayables.Tables("PAYABLE").Rows(j).Item("INVDATE")
            ' Outstanding is TOTAL minus everything already posted in PAYDET for that PAYID. For
            ' example, TOTAL 500 with PAYDET rows of 200 and 150 gives 150.
            nTemp2 -= RetrunPayDetAmount(nPayId)
            If lPaidCancelled Then
                dsPay.Clear()
                dsPayables.Dispose()
                Exit Function
            End If
            nTemp2 = Math.Round(nTemp2, 2)
            ' The total owed includes every invoice before the small-balance check below. A
            ' leftover of 0.03 still counts in the label, but gets no grid row.
            nTot += nTemp2
            nTot = Math.Round(nTot, 2)

            ' Balances within 0.05 of zero on either side are treated as settled and skipped. For
            ' example, 0.05 and -0.04 are dropped, while 0.06 and -0.06 get rows. Credit balances
            ' above that size do appear, as negative outstanding amounts.
            If nTemp2 > 0 And nTemp2 <= 0.05 Then nTemp2 = 0
            If nTemp2 < 0 And nTemp2 >= -0.05 Then nTemp2 = 0
            If nTemp2 <> 0 Then

                crow = dsPay.Tables("PAYBAL").NewRow
                crow.Item("INVOICENUM") = cInvNum.ToString
                crow.Item("INVDATE") = dInvDate
                crow.Item("TOTAL") = nAmount
                crow.Item("OUTSTAND") = nTemp2
                crow.Item("APPLY") = 0.0
                crow.Item("PAYID") = nPayId
                crow.Item("DUEDATE") = dDueDate.Date
                dsPay.Tables("PAYBAL").Rows.Add(crow)
                nTotAmt += 1
            End If
        Next
        LblOwe.Text = "Total Outstanding: " & Format(nTot, "$###,###,##0.00")
        LblApply.Text = Format(C1NAmount.Value, "$###,###,##0.00")
        ' The whole payment starts as unapplied; rows are added with APPLY 0.
        nToApply = C1NAmount.Value
        nApplied = 0
        LblApplied.Text = "$0.00"
        ' The binding is set after the rows are added, so the grid shows the freshly loaded table.
        DbGPay.SetDataBinding(dsPay, "PAYBAL", True)
        DbGPay.Refresh()
        ' With no rows the form is put back to its entry state. The False return then keeps
        ' BtnDistribute_Click from switching to apply mode.
        If nTotAmt = 0 Then
            MsgBox("No Outstanding Invoices from Vendor Selected", MsgBoxStyle.OkOnly, "Check for Outstanding Payable Invoices")
            C1NAmount.Value = 0
            dsPay.Clear()
            DbGPay.Refresh()
            LblOwe.Text = "Total Outstanding: "
            LblApply.Text = "$0.00"
            nToApply = 0
            nApplied = 0
            LblApplied.Text = "$0.00"
            LblVendor.Text = ""
            CmbPayType.Focus()
        Else
            LoadData = True
        End If
        dsPayables.Dispose()
    End Function

    ''' <summary>
    ''' Sums PAYDET AMOUNT for one PAYID, rounded to 2 decimals. lPaidCancelled is cleared at the
    ''' start, so after the call it reports only this query. When it is set the returned 0 must not
    ''' be used as a paid total.
    ''' </summary>
    Private Function RetrunPayDetAmount(ByVal nPayId As Long) As Double
        RetrunPayDetAmount = 0
        lPaidCancelled = False
        Dim nAmount As Double = 0
        Dim bl As Boolean = True
        Dim dsPayments As New DataSet
        Dim cCmd As String
        ' The numeric PAYID is joined straight into the SQL text.
        cCmd = "SELECT PAYID, AMOUNT FROM PAYDET WHERE PAYID = " & nPayId
        Do While bl
            Try
                Dim xCmd As New VistaDB.Provider.VistaDBCommand(cCmd.ToString, SysVar.TConn)
                Dim adp As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = xCmd}
                adp.Fill(dsPayments, "PAYDET")
                bl = False
                adp.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Payment Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bl = False
                    lPaidCancelled = True
                    ' An empty table is added on cancel so the summing loop finds zero rows and
                    ' the function returns 0.
                    If Not dsPayments.Tables.Contains("PAYDET") Then dsPayments.Tables.Add("PAYDET")
                End If
            End Try
        Loop
        For j As Integer = 0 To dsPayments.Tables("PAYDET").Rows.Count - 1
            nAmount += dsPayments.Tables("PAYDET").Rows(j).Item("AMOUNT")
        Next
        dsPayments.Dispose()
        RetrunPayDetAmount = Math.Round(nAmount, 2)
    End Function

    ''' <summary>
    ''' True is entry mode: vendor, due date, amount and Distribute are usable while the grid and
    ''' payment buttons are off. False is apply mode, the exact reverse, so the amount cannot change
    ''' while it is being distributed.
    ''' </summary>
    Private Sub EnableDisAble(ByVal lAble As Boolean)
        TxtVendor.Enabled = lAble
        C1DDueDate.Enabled = lAble
        C1NAmount.Enabled = lAble
        BtnPost.Enabled = Not lAble
        BtnCancel.Enabled = Not lAble
        BtnPayOne.Enabled = Not lAble
        BtnPayAll.Enabled = Not lAble
        BtnCheque.Enabled = Not lAble
        DbGPay.Enabled = Not lAble
        BtnDistribute.Enabled = lAble
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------
    Private Sub APPay_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' dsPay and the print document live for the whole form, so they are released here.
        dsPay.Dispose()
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' CreateInvTable must run here, because Cancel, Distribute and closing the form all use dsPay.
    ''' EnableDisAble(True) starts the form in entry mode.
    ''' </summary>
    Private Sub APPay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' gt payment type
        cVendCode = ""
        nApplied = 0
        nToApply = 0

        ToolTip.SetToolTip(TxtVendor, "Enter Vendor Code Payment for. Press F5 or Double Click to Search")
        ToolTip.SetToolTip(CmbPayType, "Select Type of Payment")
        ToolTip.SetToolTip(TxtNotes, "Enter comments regarding this payment")
        ToolTip.SetToolTip(C1DCheqDate, "Enter Date on the Cheque")
        ToolTip.SetToolTip(TxtCheqNo, "Enter Cheque or Payment reference #")
        ToolTip.SetToolTip(C1DPayDate, "Enter Payment Date")
        ToolTip.SetToolTip(C1DDueDate, "Enter Due Date. Outstanding Payable Invoices Due on or before this date will be selected.")
        ToolTip.SetToolTip(C1NAmount, "Enter Payment Amount")
        ToolTip.SetToolTip(BtnPayOne, "Apply Payment / Remove Payment on Selected outstanding Payable Invoice")
        ToolTip.SetToolTip(BtnPayAll, "Distribute Payment to all Payables outstanding Balances from the oldest")
        ToolTip.SetToolTip(BtnCancel, "Cancel this Vendor Payment and restart a new one")
        ToolTip.SetToolTip(BtnPost, "Save and Post Payment entered")
        ToolTip.SetToolTip(BtnDistribute, "Distribute Payment ($$) on outstanding Payable Invoices")
        ToolTip.SetToolTip(BtnExit, "Close and Exit A/P Payables Payment screen")
        ToolTip.SetToolTip(DbGPay, "Outstanding Payable Balances.  Enter Partial payment manually in Apply Column. Press Enter to Apply Payment.")
        TxtVendor.CharacterCasing = CharacterCasing.Upper
        TxtCheqNo.CharacterCasing = CharacterCasing.Upper
        C1NAmount.Value = 0
        C1DCheqDate.Value = Date.Now.Date
        C1DPayDate.Value = Date.Now.Date
        C1DDueDate.Value = Date.Now.Date
        EnableDisAble(True)
        LoadPayType()
        CreateInvTable()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub APPay_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into Tab, moving focus to the next control; the original keystroke is
        ' suppressed.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Resets the form exactly as a finished post does, but writes nothing to the database.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        EnableDisAble(True)
        C1NAmount.Value = 0
        dsPay.Clear()
        DbGPay.Refresh()
        LblOwe.Text = "Total Outstanding: "
        LblApply.Text = "$0.00"
        nToApply = 0
        nApplied = 0
        LblApplied.Text = "$0.00"
        LblVendor.ResetText()
        TxtVendor.Focus()
    End Sub

    Private Sub BtnDistribute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDistribute.Click
        ' A zero amount is refused. LoadData's result decides whether the form enters apply mode
        ' or stays in entry mode.
        If Not C1NAmount.Value = 0 Then
            LblOwe.Text = "Total Outstanding:"
            LblApplied.ResetText()
            LblApply.ResetText()
            If LoadData() Then
                EnableDisAble(False)
            Else
                EnableDisAble(True)
            End If
        Else
            MsgBox("Please Enter Amount to Apply (Distribute)", MsgBoxStyle.Critical, "Distribute Payable Payment")
        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' The form closes by setting DialogResult, which ends a modal ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Redistributes the whole payment from scratch. Every APPLY cell is zeroed, then rows are
    ''' filled in grid order until the money runs out.
    ''' </summary>
    Private Sub BtnPayAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPayAll.Click
        Dim nTotRow As Integer = DbGPay.Splits.Item(0).Rows.Count
        Dim nAmt As Double
        nTotRow -= 1
        If nTotRow >= 0 And Not C1NAmount.Value = 0 Then
            For j As Integer = 0 To nTotRow
                ' The clearing loop makes the result independent of any earlier manual
                ' applications.
                DbGPay.Item(j, 4) = 0
                DbGPay.Update()
            Next
            LblApply.Text = Format(C1NAmount.Value, "$###,###,##0.00")
            nToApply = C1NAmount.Value
            nApplied = 0
            LblApplied.Text = "$0.00"

            ' Example: payment 500 with outstanding 200 then 350. Row 1 gets 200 (500 - 200 leaves
            ' 300), and row 2 gets the remaining 300 and the loop stops. A negative credit balance
            ' is always at most nToApply, so it is applied and raises the money left.
            For j As Integer = 0 To nTotRow
                nAmt = Val(DbGPay.Item(j, 3).ToString)
                If Not nAmt = 0 Then
                    If nAmt <= nToApply Then
                        DbGPay.Item(j, 4) = nAmt
                        nToApply -= nAmt
                        nApplied += nAmt
                        DbGPay.Update()
                    Else
                        DbGPay.Item(j, 4) = nToApply
                        nApplied += nToApply
                        nToApply = 0
                        DbGPay.Update()
                        Exit For
                    End If
                End If
                ' Stops once the money is used up, so later rows keep APPLY 0.
                If nToApply = 0 Then Exit For
            Next
            ' Rounding is done once after the loop, so repeated subtraction does not leave tiny
            ' fractions in the labels.
            nToApply = Math.Round(nToApply, 2)
            nApplied = Math.Round(nApplied, 2)
            LblApply.Text = Format(nToApply, "$###,###,##0.00")
            LblApply.Refresh()
            LblApplied.Text = Format(nApplied, "$###,###,##0.00")
            LblApplied.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Toggles the selected row. An empty APPLY cell receives the smaller of its outstanding and
    ''' the money left. A filled cell is cleared and its amount returned to nToApply.
    ''' </summary>
    Private Sub BtnPayOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPayOne.Click
        Dim nAmt As Double
        If Not C1NAmount.Value = 0 Then
            If DbGPay.Bookmark >= 0 Then
                nAmt = Val(DbGPay.Item(DbGPay.Bookmark, 3).ToString)
                ' Zero APPLY means "apply"; anything else means "remove".
                If Val(DbGPay.Item(DbGPay.Bookmark, 4).ToString) = 0 Then
                    ' apply to it
                    If nAmt <= nToApply Then
                        DbGPay.Item(DbGPay.Bookmark, 4) = nAmt
                        nToApply -= nAmt
                        nApplied += nAmt
                        DbGPay.Update()
                    Else
                        DbGPay.Item(DbGPay.Bookmark, 4) = nToApply
                        nApplied += nToApply
                        nToApply = 0
                        DbGPay.Update()
                    End If
                Else
                    ' remove payment
                    nAmt = Val(DbGPay.Item(DbGPay.Bookmark, 4).ToString)
                    DbGPay.Item(DbGPay.Bookmark, 4) = 0
                    nToApply += nAmt
                    nApplied -= nAmt
                    DbGPay.Update()
                End If
            End If
            nToApply = Math.Round(nToApply, 2)
            nApplied = Math.Round(nApplied, 2)
            LblApply.Text = Format(nToApply, "$###,###,##0.00")
            LblApply.Refresh()
            LblApplied.Text = Format(nApplied, "$###,###,##0.00")
            LblApplied.Refresh()
            DbGPay.Focus()
        Else
            MsgBox("No Payment Amount entered! Please Enter amount of Payment", MsgBoxStyle.Critical, "Total Payment Amount")
        End If
    End Sub

    ''' <summary>
    ''' Posts the payment when the APPLY column adds up to the payment amount. It first locks every
    ''' affected payable, then writes one PAYCASH row, one PAYDET row per applied invoice, and each
    ''' payable's paid amount, outstanding amount and status. Afterwards it offers the receipt print
    ''' and resets the form.
    ''' </summary>
    Private Sub BtnPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPost.Click
        Dim nTotRow As Integer = DbGPay.Splits.Item(0).Rows.Count
        Dim j As Integer
        Dim nTotAmt As Double = 0
        nTotRow -= 1
        If nTotRow >= 0 And Not C1NAmount.Value = 0 Then
            ' The applied total is rebuilt from the grid cells, so the balance check does not
            ' depend on nApplied being in step.
            For j = 0 To nTotRow
                nTotAmt += Val(DbGPay.Item(j, 4).ToString)
                nTotAmt = Math.Round(nTotAmt, 2)
            Next
            nToApply = C1NAmount.Value - nTotAmt
            nApplied = nTotAmt
            LblApply.Text = Format(nToApply, "$###,###,##0.00")
            LblApply.Refresh()
            LblApplied.Text = Format(nApplied, "$###,###,##0.00")
            LblApplied.Refresh()
            Dim cAppAmt, cPayAmt As String
            ' Both amounts pass through Str and SysFunc.CheckCents and are then compared with
            ' String.Equals. That comparison is ordinal and is not affected by Option Compare
            ' Text.
            cAppAmt = Str(nTotAmt)
            cPayAmt = Str(C1NAmount.Value)
            cAppAmt = SysFunc.CheckCents(cAppAmt.ToString)
            cPayAmt = SysFunc.CheckCents(cPayAmt.ToString)
            If Not String.Equals(cAppAmt.ToString, cPayAmt.ToString) Then
                MsgBox("Can NOT Post - Payment and distribution amount do not Balance", MsgBoxStyle.Critical, "Payment and Amount distrubuted Validation")
            Else
                Dim nRes As MsgBoxResult
                Dim nTransId As Long
                Dim bAddId As Boolean
                Dim dueal As Double

                nRes = MsgBox("Post Payable Payment Entered?", MsgBoxStyle.YesNo, "Post Payable Payment")
                If Not nRes = MsgBoxResult.No Then
                    Cursor.Current = Cursors.WaitCursor
                    bAddId = True
                    ' The three tables are opened through DBFOpen and closed and disposed after
                    ' the posting block, whether or not anything was posted.
                    Dim tPay As IVistaDBTable = DBFOpen.OpenOneFile("PAYCASH")
                    Dim tPayDet As IVistaDBTable = DBFOpen.OpenOneFile("PAYDET")
                    Dim tPayable As IVistaDBTable = DBFOpen.OpenOneFile("PAYABLE")
                    ' Each payable paid here is locked before anything is posted. While another
                    ' user holds one, those already locked are released and nothing is posted.
                    Dim aLocked As New List(Of Long)
                    ' Only rows with a non-zero APPLY are locked, and their row ids are kept so
                    ' that a later failure can release them.
                    For j = 0 To nTotRow
                        If Not Val(DbGPay.Item(j, 4).ToString) = 0 AndAlso tPayable.Find("PAYID:" & Val(DbGPay.Item(j, 5)), "PAYABLE_PAYID", False, False) Then
                            bAddId = DBFOpen.LockRecord(tPayable, "Payable Invoice Record")
                            If Not bAddId Then
                                aLocked.ForEach(AddressOf tPayable.Unlock)
                                Exit For
                            End If
                            aLocked.Add(tPayable.CurrentRow.RowId)
                        End If
                    Next
                    ' This loop runs at most once, ending at Exit Do, and acts as an If on bAddId.
                    ' It is skipped entirely when a lock failed.
                    Do While bAddId
                        ' The new transaction id links the PAYCASH row to every PAYDET row written
                        ' below and to the receipt printout.
                        nTransId = SysFunc.ReturnNextInt64Id("PAYCASH", "PAYTRANS")
                        tPay.Insert()
                        tPay.PutString("Vendor", cVendCode.ToString.Trim.ToUpper)
                        If Not C1DPayDate.ValueIsDbNull Then
                            tPay.PutDateTime("PayDate", C1DPayDate.Value)
                        Else
                            tPay.PutDateTime("PayDate", Date.Now.Date)
                        End If
                        If Not C1DCheqDate.ValueIsDbNull Then
                            tPay.PutDateTime("CheqDate", C1DCheqDate.Value)
                        Else
                            tPay.PutDateTime("CheqDate", Date.Now.Date)
                        End If
                        tPay.PutString("PayType", CmbPayType.Text.ToString.ToUpper)
                        tPay.PutInt64("PayTrans", nTransId)
                        tPay.PutString("CheqNo", TxtCheqNo.Text.ToString.Trim.ToUpper)
                        tPay.PutString("Notes", TxtNotes.Text.ToString.Trim)
                        tPay.PutDouble("Amount", C1NAmount.Value)
                        tPay.PutString("UserId", SysVar.iUserId.ToString.Trim)
                        tPay.PutDateTime("ChgDate", Now)
                        tPay.Post()
                        ' Each inserted row is unlocked right after Post.
                        tPay.Unlock(tPay.CurrentRow.RowId)

                        For j = 0 To nTotRow
                            ' nTotAmt is reused here as the amount applied on this row, not the
                            ' overall total.
                            nTotAmt = Val(DbGPay.Item(j, 4).ToString)
                            If Not nTotAmt = 0 Then
                                tPayDet.Insert()
                                tPayDet.PutInt64("PayTrans", nTransId)
                                If Not C1DPayDate.ValueIsDbNull Then
                                    tPayDet.PutDateTime("PayDate", C1DPayDate.Value)
                                Else
                                    tPayDet.PutDateTime("PayDate", Date.Now.Date)
                                End If
                                ' Grid column 5 is PAYID and column 0 the invoice number, matching
                                ' the PAYBAL layout.
                                tPayDet.PutInt64("PayId", DbGPay.Item(j, 5))
                                tPayDet.PutString("InvoiceNum", DbGPay.Item(j, 0))
                                tPayDet.PutDouble("Amount", nTotAmt)
                                tPayDet.PutString("Notes", TxtNotes.Text.ToString.Trim)
                                tPayDet.Post()
                                tPayDet.Unlock(tPayDet.CurrentRow.RowId)
                                ' If the PAYID is not found or its paid total is cancelled, the
                                ' PAYDET row posted just above stays and the payable itself is
                                ' left unchanged.
                                If tPayable.Find("PAYID:" & Val(DbGPay.Item(j, 5)), "PAYABLE_PAYID", False, False) Then
                                    If (DBFOpen.LockRecord(tPayable, "Payable Invoice Record")) Then
                                        ' The PAYDET total is read after this row's detail was
                                        ' posted, so it already includes the payment being
                                        ' recorded.
                                        dueal = ReturnTotPayablePaid(Val(DbGPay.Item(j, 5)))
                                        If lPaidCancelled Then
                                            tPayable.Unlock(tPayable.CurrentRow.RowId)
                                            Continue For
                                        End If
                                        dueal = Math.Round(dueal, 2)
                                        tPayable.PutDouble("Amt_Paid", dueal)
                                        ' Example: Total 1000 with 300 paid before and 700 now
                                        ' gives 1000, so the payable becomes PAID with OutSTand 0.
                                        ' If 750 were paid now, 1050 would be capped to 1000 in
                                        ' Amt_Paid.
                                        If dueal >= DBFOpen.GetDoubleData(tPayable, "Total") Then
                                            dueal = DBFOpen.GetDoubleData(tPayable, "Total")
                                            tPayable.PutDouble("Amt_Paid", dueal)
                                            tPayable.PutDouble("OutSTand", 0)
                                            tPayable.PutString("Status", "PAID")
                                            If Not C1DPayDate.ValueIsDbNull Then
                                                tPayable.PutDateTime("PaidDate", C1DPayDate.Value)
                                            Else
                                                tPayable.PutDateTime("PaidDate", Date.Now.Date)
                                            End If
                                        Else
                                            ' A partial payment leaves Status unchanged and clears
                                            ' PaidDate. For example, Total 1000 with 500 paid
                                            ' gives OutStand 500.
                                            dueal = DBFOpen.GetDoubleData(tPayable, "Total") - dueal
                                            tPayable.PutDouble("OutStand", dueal)
                                            tPayable.PutNull("PaidDate")
                                        End If
                                        tPayable.Post()
                                        tPayable.Unlock(tPayable.CurrentRow.RowId)
                                    End If
                                End If
                            End If
                        Next
                        Exit Do
                    Loop
                    tPay.Close()
                    tPay.Dispose()
                    tPayDet.Close()
                    tPayDet.Dispose()
                    tPayable.Close()
                    tPayable.Dispose()
                    ' bAddId is False only when a lock failed, and then nothing was written, so
                    ' the form keeps its state for another try.
                    If Not bAddId Then
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End If
                    ' The receipt print is given the transaction id just posted.
                    nRes = MsgBox("Print Payment List?", MsgBoxStyle.YesNo, "Print Payment List")
                    If nRes = MsgBoxResult.Yes Then
                        Dim PrReceipt As New PrApRec(nTransId)
                        PrReceipt.ShowDialog(Me)
                        PrReceipt.Dispose()
                    End If
                    Cursor.Current = Cursors.Default
                    ' After a post the form returns to entry mode with all totals and labels
                    ' cleared, ready for the next vendor.
                    EnableDisAble(True)
                    C1NAmount.Value = 0
                    dsPay.Clear()
                    DbGPay.Refresh()
                    LblOwe.Text = "Total Outstanding: "
                    LblApply.Text = "$0.00"
                    nToApply = 0
                    nApplied = 0
                    LblApplied.Text = "$0.00"
                    LblVendor.ResetText()
                    TxtVendor.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same PAYDET sum as RetrunPayDetAmount, and it sets lPaidCancelled the same way, but it
    ''' returns the raw sum without rounding. Callers round the result themselves.
    ''' </summary>
    Private Function ReturnTotPayablePaid(ByVal nId As Long) As Double
        ReturnTotPayablePaid = 0
        lPaidCancelled = False
        Dim nAmount As Double = 0
        Dim bl As Boolean = True
        Dim dsPayment As New DataSet
        Do While bl
            Try
                Dim xCmd As New VistaDB.Provider.VistaDBCommand("SELECT PAYID, AMOUNT FROM PAYDET WHERE PAYID = " & nId, SysVar.TConn)
                Dim adp As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = xCmd}
                adp.Fill(dsPayment, "PAYDET")
                bl = False
                adp.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payable Payment Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bl = False
                    lPaidCancelled = True
                    If Not dsPayment.Tables.Contains("PAYDET") Then dsPayment.Tables.Add("PAYDET")
                End If
            End Try
        Loop
        For j As Integer = 0 To dsPayment.Tables("PAYDET").Rows.Count - 1
            nAmount += dsPayment.Tables("PAYDET").Rows(j).Item("AMOUNT")
        Next
        dsPayment.Dispose()
        ReturnTotPayablePaid = nAmount
    End Function

    ''' <summary>
    ''' Double-clicking a row does the same toggle as BtnPayOne, but leaves focus where it is.
    ''' </summary>
    Private Sub DbGPay_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGPay.DoubleClick
        Dim nAmt As Double
        If Not C1NAmount.Value = 0 Then
            If DbGPay.Bookmark >= 0 Then
                nAmt = Val(DbGPay.Item(DbGPay.Bookmark, 3).ToString)
                If Val(DbGPay.Item(DbGPay.Bookmark, 4).ToString) = 0 Then
                    ' apply to it if less or = to balance if over - apply the balnce
                    If nAmt <= nToApply Then
                        DbGPay.Item(DbGPay.Bookmark, 4) = nAmt
                        nToApply -= nAmt
                        nApplied += nAmt
                        DbGPay.Update()
                    Else
                        DbGPay.Item(DbGPay.Bookmark, 4) = nToApply
                        nApplied += nToApply
                        nToApply = 0
                        DbGPay.Update()
                    End If
                Else
                    ' remove payment
                    nAmt = Val(DbGPay.Item(DbGPay.Bookmark, 4).ToString)
                    DbGPay.Item(DbGPay.Bookmark, 4) = 0
                    nToApply += nAmt
                    nApplied -= nAmt
                    DbGPay.Update()
                End If
            End If
            nToApply = Math.Round(nToApply, 2)
            nApplied = Math.Round(nApplied, 2)
            LblApply.Text = Format(nToApply, "$###,###,##0.00")
            LblApply.Refresh()
            LblApplied.Text = Format(nApplied, "$###,###,##0.00")
            LblApplied.Refresh()
        Else
            MsgBox("No Payment Amount entered! Please Enter amount of Payment", MsgBoxStyle.Critical, "Total Payable Payment Amount")
        End If
    End Sub

    ''' <summary>
    ''' Validates a typed APPLY amount before the grid accepts it and moves the difference between
    ''' the two totals. Rejected edits set e.Cancel, which keeps the old value, and leave both
    ''' totals as they were.
    ''' </summary>
    Private Sub DbGPay_BeforeColUpdate(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) Handles DbGPay.BeforeColUpdate
        Dim nOldAmts, nBal, nAmts As Double
        ' The old value is needed so that replacing an amount only moves the difference, not the
        ' whole new amount.
        nOldAmts = e.OldValue
        If Not C1NAmount.Value = 0 Then
            If DbGPay.Bookmark >= 0 Then
                nBal = Val(DbGPay.Item(DbGPay.Bookmark, 3).ToString)
                nAmts = e.Column.DataColumn.Value
                ' Entering zero releases the row's old amount back to the money left to apply.
                If nAmts = 0 Then
                    nToApply += nOldAmts
                    nApplied -= nOldAmts
                ElseIf nAmts < 0 And nBal < 0 Then
                    If nAmts < nBal Then
                        MsgBox("Amount Entered greater then Amount Outstanding!", MsgBoxStyle.Critical, "Amount Entered Validation")
                        e.Cancel = True
                    ElseIf nAmts > nToApply + nOldAmts Then
                        MsgBox("Amount Entered greater then Amount left to apply!", MsgBoxStyle.Critical, "Amount Entered Validation")
                        e.Cancel = True
                    Else
                        nToApply += nOldAmts - nAmts
                        nApplied += nAmts - nOldAmts
                    End If
                ElseIf nAmts < 0 Then
                    MsgBox("Negative Amount allowed only on Credit balances!", MsgBoxStyle.Critical, "Amount Entered Validation")
                    e.Cancel = True
                ElseIf nAmts > nBal Then
                    MsgBox("Amount Entered greater then Amount Outstanding!", MsgBoxStyle.Critical, "Amount Entered Validation")
                    e.Cancel = True
                ElseIf nAmts > nToApply + nOldAmts Then
                    MsgBox("Amount Entered greater then Amount left to apply!", MsgBoxStyle.Critical, "Amount Entered Validation")
                    e.Cancel = True
                Else
                    ' Example: 100 left, old 50, new 120 on a 200 balance. 120 is within 100 + 50,
                    ' so nToApply becomes 30 and nApplied rises by 70.
                    nToApply += nOldAmts - nAmts
                    nApplied += nAmts - nOldAmts
                End If
            End If
            nToApply = Math.Round(nToApply, 2)
            nApplied = Math.Round(nApplied, 2)
            LblApply.Text = Format(nToApply, "$###,###,##0.00")
            LblApply.Refresh()
            LblApplied.Text = Format(nApplied, "$###,###,##0.00")
            LblApplied.Refresh()
        Else
            ' With no payment amount entered, every grid edit is refused.
            e.Cancel = True
        End If
    End Sub

    Private Sub TxtVendor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub

    Private Sub TxtVendor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVendor.KeyDown
        ' F5 opens the same vendor lookup as a double-click.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub

    ''' <summary>
    ''' Checks the vendor code against VENDOR and, when found, shows its name and the total owed.
    ''' e.Cancel is never set, so focus may still leave the box after an error message.
    ''' </summary>
    Private Sub TxtVendor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
        Dim cVendor, cName As String
        cVendor = TxtVendor.Text.ToString.Trim.ToUpper
        ' Cleared first so an invalid or blank code leaves no vendor from a previous entry.
        cVendCode = ""
        If cVendor.ToString.Trim.Length > 0 Then
            cVendor = SysFunc.FillInSpace(cVendor.ToString, 20)
            ' An empty name is taken to mean the code is not on file.
            cName = DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", cVendor.ToString, "NAME", "").ToString.Trim
            If cName.ToString.Trim.Length > 0 Then
                cVendCode = cVendor.ToString
                LblVendor.Text = cName.ToString.Trim
                ' Only the owed total is shown here; invoices are loaded by Distribute.
                CheckPayOut()
            Else
                MsgBox("Vendor Code NOT on file!", MsgBoxStyle.Critical, "Vendor Code Validation")
                ' Clearing the text makes the next Distribute query use an empty vendor code.
                TxtVendor.Clear()
            End If
        Else
            MsgBox("Blank Vendor Code. Enter valid Vendor Code", MsgBoxStyle.Critical, "Vendor Code Validation")
        End If
    End Sub

    ''' <summary>
    ''' Builds two identical tables of the invoices being paid, one for each stub, and draws them at
    ''' fixed positions on the print document. Each table's row 1 holds the vendor name, cheque
    ''' amount and cheque date; the invoices follow two per row.
    ''' </summary>
    Private Sub PrintCheqDetail()
        Dim tPayable As IVistaDBTable = DBFOpen.OpenOneFile("PAYABLE")
        ' Creates a new RenderTable object
        Dim TableDet As RenderTable = New RenderTable(Pdoc)
        ' Sets some style to the whole table
        TableDet.CellStyle.Padding.All = "1mm"
        TableDet.Style.FontSize = 9
        ' sets it so the header is repeated automatically
        TableDet.RowGroups(0, 6).Header = TableHeaderEnum.Page
        ' setting a darker background and different foreground color for the header
        TableDet.Rows(0).Style.TextColor = System.Drawing.Color.Black
        TableDet.Rows(0).Style.BackColor = System.Drawing.Color.LightGray
        ' sets borders for the table
        TableDet.Style.GridLines.All = LineDef.Default
        TableDet.Style.GridLines.Horz = LineDef.Default
        TableDet.Style.GridLines.Vert = LineDef.Default
        TableDet.Cells(0, 0).Text = "REFERENCE #"
        TableDet.Cells(0, 1).Text = "INVOICE DATE"
        TableDet.Cells(0, 2).Text = "AMOUNT PAID"
        TableDet.Cells(0, 3).Text = "REFERENCE #"
        TableDet.Cells(0, 4).Text = "INVOICE DATE"
        TableDet.Cells(0, 5).Text = "AMOUNT PAID"
        ' sets the amount column to adjust to its content
        TableDet.Cols(2).SizingMode = TableSizingModeEnum.Auto
        ' sets a right alignment for the amount column (currency values)
        TableDet.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        ' sets the amount column to adjust to its content
        TableDet.Cols(5).SizingMode = TableSizingModeEnum.Auto
        ' sets a right alignment for the amount column (currency values)
        TableDet.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        ' makes the header row bold
        TableDet.Rows(0).Style.FontBold = True
        ' now add data for next rows
        Dim nTotRow, j, k As Integer
        Dim nAmount As Double
        k = 1
        Dim lComp2 As Boolean = False
        Dim cDateStr As String = ""
        nTotRow = DbGPay.Splits.Item(0).Rows.Count
        nTotRow -= 1
        If Not C1DCheqDate.ValueIsDbNull Then
            cDateStr = "Cheque Date: " & Format(C1DCheqDate.Value, "MMM dd, yyyy")
        End If

        ' Row 1 spans all six columns for the vendor name, cheque amount and cheque date line.
        TableDet.Cells(k, 0).SpanCols = 6
        cVendCode = SysFunc.FillInSpace(cVendCode.ToString, 20)
        TableDet.Cells(k, 0).Text = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", cVendCode.ToString, "NAME", "").ToString().Trim() &
        "      Cheque Amount: " & Format(C1NAmount.Value, "$###,###,##0.00") & "      " & cDateStr.ToString.Trim
        k += 1
        For j = 0 To nTotRow
            nAmount = Val(DbGPay.Item(j, 4).ToString)
            If Not nAmount = 0 Then
                ' Rows whose PAYID is not found in PAYABLE are left off the stub, and the
                ' alternation does not advance.
                If tPayable.Find("PAYID:" & Val(DbGPay.Item(j, 5)), "PAYABLE_PAYID", False, False) Then
                    ' lComp2 alternates between the left three columns and the right three, moving
                    ' to a new row only after the right half is filled. Example: three paid
                    ' invoices fill row 2 with invoices 1 and 2, and the left half of row 3 with
                    ' invoice 3.
                    If Not lComp2 Then
                        TableDet.Cells(k, 0).Text = DBFOpen.GetStrData(tPayable, "InvoiceNum").ToString.Trim
                        If Not tPayable.Get("InvDate").IsNull Then
                            TableDet.Cells(k, 1).Text = Format(tPayable.Get("InvDate").Value, "MMM dd, yyyy")
                        End If
                        TableDet.Cells(k, 2).Text = Format(nAmount, "$###,###,##0.00")
                        lComp2 = True
                    Else
                        TableDet.Cells(k, 3).Text = DBFOpen.GetStrData(tPayable, "InvoiceNum").ToString.Trim
                        If Not tPayable.Get("InvDate").IsNull Then
                            TableDet.Cells(k, 4).Text = Format(tPayable.Get("InvDate").Value, "MMM dd, yyyy")
                        End If
                        TableDet.Cells(k, 5).Text = Format(nAmount, "$###,###,##0.00")
                        k += 1
                        lComp2 = False
                    End If
                End If
            End If
        Next
        ' -------------------------------------------------------------------------------
        ' Now create a 2nd table for the second stub.
        Dim TableDet1 As RenderTable = New RenderTable(Pdoc)
        ' Sets some style to the whole table
        TableDet1.CellStyle.Padding.All = "1mm"
        TableDet1.Style.FontSize = 9
        ' sets it so the header is repeated automatically
        TableDet1.RowGroups(0, 6).Header = TableHeaderEnum.Page
        ' setting a darker background and different foreground color for the header
        TableDet1.Rows(0).Style.TextColor = System.Drawing.Color.Black
        TableDet1.Rows(0).Style.BackColor = System.Drawing.Color.LightGray
        ' sets borders for the table
        TableDet1.Style.GridLines.All = LineDef.Default
        TableDet1.Style.GridLines.Horz = LineDef.Default
        TableDet1.Style.GridLines.Vert = LineDef.Default
        TableDet1.Cells(0, 0).Text = "REFERENCE #"
        TableDet1.Cells(0, 1).Text = "INVOICE DATE"
        TableDet1.Cells(0, 2).Text = "AMOUNT PAID"
        TableDet1.Cells(0, 3).Text = "REFERENCE #"
        TableDet1.Cells(0, 4).Text = "INVOICE DATE"
        TableDet1.Cells(0, 5).Text = "AMOUNT PAID"
        ' sets the amount column to adjust to its content
        TableDet1.Cols(2).SizingMode = TableSizingModeEnum.Auto
        ' sets a right alignment for the amount column (currency values)
        TableDet1.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        ' sets the amount column to adjust to its content
        TableDet1.Cols(5).SizingMode = TableSizingModeEnum.Auto
        ' sets a right alignment for the amount column (currency values)
        TableDet1.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        ' makes the header row bold
        TableDet1.Rows(0).Style.FontBold = True
        ' now add data for next rows
        lComp2 = False
        ' The second table repeats the same layout and data for the second stub.
        k = 1
        If Not C1DCheqDate.ValueIsDbNull Then
            cDateStr = "Cheque Date: " & Format(C1DCheqDate.Value, "MMM dd, yyyy")
        End If

        TableDet1.Cells(k, 0).SpanCols = 6
        cVendCode = SysFunc.FillInSpace(cVendCode.ToString, 20)
        TableDet1.Cells(k, 0).Text = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", cVendCode.ToString, "NAME", "").ToString().Trim() &
        "      Cheque Amount: " & Format(C1NAmount.Value, "$###,###,##0.00") & "      " & cDateStr.ToString.Trim
        k += 1
        For j = 0 To nTotRow
            nAmount = Val(DbGPay.Item(j, 4).ToString)
            If Not nAmount = 0 Then
                If tPayable.Find("PAYID:" & Val(DbGPay.Item(j, 5)), "PAYABLE_PAYID", False, False) Then
                    If Not lComp2 Then
                        TableDet1.Cells(k, 0).Text = DBFOpen.GetStrData(tPayable, "InvoiceNum").ToString.Trim
                        If Not tPayable.Get("InvDate").IsNull Then
                            TableDet1.Cells(k, 1).Text = Format(tPayable.Get("InvDate").Value, "MMM dd, yyyy")
                        End If
                        TableDet1.Cells(k, 2).Text = Format(nAmount, "$###,###,##0.00")
                        lComp2 = True
                    Else
                        TableDet1.Cells(k, 3).Text = DBFOpen.GetStrData(tPayable, "InvoiceNum").ToString.Trim
                        If Not tPayable.Get("InvDate").IsNull Then
                            TableDet1.Cells(k, 4).Text = Format(tPayable.Get("InvDate").Value, "MMM dd, yyyy")
                        End If
                        TableDet1.Cells(k, 5).Text = Format(nAmount, "$###,###,##0.00")
                        k += 1
                        lComp2 = False
                    End If
                End If
            End If
        Next
        ' One specific license code gets slightly higher positions for both tables; every other
        ' code uses the second pair of offsets.
        If SysVar.iLicCode.ToString.Trim.ToUpper = "G432CG65HA761265" Then
            Pdoc.RenderDirect(0.28, 3.84, TableDet)
            Pdoc.RenderDirect(0.28, 7.31, TableDet1)
        Else
            Pdoc.RenderDirect(0.28, 3.9, TableDet)
            Pdoc.RenderDirect(0.28, 7.38, TableDet1)
        End If
        tPayable.Close()
        tPayable.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the cheque on the shared print document: the header text first, then the stub tables,
    ''' all inside one StartDoc/EndDoc. The result is shown in a preview dialog and the document is
    ''' cleared afterwards.
    ''' </summary>
    Private Sub PrintCheque()
        Pdoc.Clear()
        Pdoc.AllowNonReflowableDocs = True
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.StartDoc()
        PrintChequeHeader()
        PrintCheqDetail()
        Pdoc.EndDoc()
        Dim PrePayCheq As New PreviewNew(Pdoc, "Print Cheque", True)
        PrePayCheq.ShowDialog(Me)
        PrePayCheq.Dispose()
        Pdoc.Clear()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Prints only when the payment type reads CHEQUE and something has been applied. After the
    ''' preview closes it runs the normal posting, with its own balance check and confirmation.
    ''' </summary>
    Private Sub BtnCheque_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCheque.Click
        If CmbPayType.Text.ToString.Trim.ToUpper = "CHEQUE" Then
            If nApplied > 0 Then
                ' The cheque layout file is copied from the program folder into the data folder
                ' when missing, because PrintChequeHeader loads it from the data folder.
                If Not System.IO.File.Exists(SysVar.iDataFilePath & "CHEQ_JALDANIX.FLXR") Then
                    System.IO.File.Copy(Application.StartupPath & "\CHEQ_JALDANIX.FLXR", SysVar.iDataFilePath & "CHEQ_JALDANIX.FLXR")
                End If
                PrintCheque()
                ' Posting runs after the cheque preview, with the same sender and event arguments
                ' as the button.
                BtnPost_Click(sender, e)
            Else
                MsgBox("Apply payment to outstanding Invoices! Zero amount applied", MsgBoxStyle.Information, "Print Cheque")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads field positions from the cheque layout file and draws the date, written amount,
    ''' numeric amount and payee address directly onto the print document at those spots. The report
    ''' itself is never rendered; only its field positions are used.
    ''' </summary>
    Private Sub PrintChequeHeader()
        Dim cWTD As String
        Dim nTotal, nTop, nLeft As Double
        Dim dCheqDate As Date
        Dim aFont As New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        Dim bFont As New Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        C1RepCheq = New C1.Win.FlexReport.C1FlexReport
        C1RepCheq.Load(SysVar.iDataFilePath & "CHEQ_JALDANIX.FLXR", "CHEQUE_DATE")
        ' The layout's own field texts are blanked.
        CType(C1RepCheq.Fields("CHEQUEDATE"), TextField).Text = ""
        CType(C1RepCheq.Fields("WRITE_DOLL"), TextField).Text = ""
        CType(C1RepCheq.Fields("AMOUNT_NUM"), TextField).Text = ""
        CType(C1RepCheq.Fields("PAYEE"), TextField).Text = ""
        CType(C1RepCheq.Fields("ADDRESS1"), TextField).Text = ""
        CType(C1RepCheq.Fields("ADDRESS2"), TextField).Text = ""
        CType(C1RepCheq.Fields("CITYPROV"), TextField).Text = ""

        nTotal = C1NAmount.Value
        nTotal = Math.Round(nTotal, 2)

        If Not C1DCheqDate.ValueIsDbNull Then
            dCheqDate = C1DCheqDate.Value
        Else
            dCheqDate = Now.Date
        End If
        ' time - date
        With CType(C1RepCheq.Fields("CHEQUEDATE"), TextField)
            ' Field positions are in twips. The code adds 575 and divides by 1440 to get inches.
            ' Example: Top 2305 gives (2305 + 575) / 1440 = 2.0.
            nTop = .Top + 575
            nTop /= 1440
            nLeft = .Left + 575
            nLeft /= 1440
        End With
        Pdoc.Style.Font = bFont
        Pdoc.RenderDirectText(nLeft, nTop, Format(dCheqDate.Date, "MMM dd, yyyy"), 2, 0.2, Pdoc.Style)

        Pdoc.Style.Font = aFont
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
        ' Write Out amount
        cWTD = DollText.Write_Num(nTotal).ToString.Trim
        With CType(C1RepCheq.Fields("WRITE_DOLL"), TextField)
            nTop = .Top + 575
            nTop /= 1440
            nLeft = .Left + 575
            nLeft /= 1440
        End With
        ' The amount in words comes from DollText.Write_Num on the amount rounded to cents.
        Pdoc.RenderDirectText(nLeft, nTop, cWTD.ToString.Trim, 6.81, 0.2, Pdoc.Style)

        Pdoc.Style.Font = bFont
        ' amount plus cents
        With CType(C1RepCheq.Fields("AMOUNT_NUM"), TextField)
            nTop = .Top + 575
            nTop /= 1440
            nLeft = .Left + 575
            nLeft /= 1440
        End With
        ' Only one specific license code gets a dollar sign on the numeric amount; the others
        ' print the bare number.
        If SysVar.iLicCode.ToString.Trim.ToUpper = "W438FT65HK761252" Then
            Pdoc.RenderDirectText(nLeft, nTop, Format(nTotal, "$###,###,##0.00"), 0.75, 0.2, Pdoc.Style)
        Else
            Pdoc.RenderDirectText(nLeft, nTop, Format(nTotal, "###,###,##0.00"), 0.75, 0.2, Pdoc.Style)
        End If
        Dim nRecCount As Integer
        Dim bl As Boolean = True
        Dim dsVendor As New DataSet
        cVendCode = cVendCode.ToString.Trim.ToUpper
        cVendCode = SysFunc.FillInSpace(cVendCode.ToString, 20)
        Dim cCmd As String
        cCmd = "SELECT VENDOR, NAME, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE FROM VENDOR WHERE VENDOR = " &
                SysFunc.PrepareStr(cVendCode.ToString)
        ' Retries until the vendor query succeeds or the user cancels. On cancel an empty table is
        ' added, so no payee or address is printed.
        Do While bl
            Try
                Dim xCmd As New VistaDB.Provider.VistaDBCommand(cCmd.ToString, SysVar.TConn)
                Dim adp As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = xCmd}
                adp.Fill(dsVendor, "VENDOR")
                bl = False
                adp.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Employee Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bl = False
                    If Not dsVendor.Tables.Contains("VENDOR") Then dsVendor.Tables.Add("VENDOR")
                End If
            End Try
        Loop

        ' The vendor code is a single value, so at most one vendor is expected here.
        For nRecCount = 0 To dsVendor.Tables("VENDOR").Rows.Count - 1
            With CType(C1RepCheq.Fields("PAYEE"), TextField)
                nTop = .Top + 575
                nTop /= 1440
                nLeft = .Left + 575
                nLeft /= 1440
            End With
            Pdoc.RenderDirectText(nLeft, nTop, dsVendor.Tables("VENDOR").Rows(nRecCount).Item("NAME").ToString.Trim(),
                                          2.78, 0.2, Pdoc.Style)
            With CType(C1RepCheq.Fields("ADDRESS1"), TextField)
                nTop = .Top + 575
                nTop /= 1440
                nLeft = .Left + 575
                nLeft /= 1440
            End With
            Pdoc.RenderDirectText(nLeft, nTop, dsVendor.Tables("VENDOR").Rows(nRecCount).Item("ADDR1").ToString.Trim(),
                                          2.78, 0.2, Pdoc.Style)
            ' The city line is built from city, province and postal code by SysFunc.CityProv
            ' before the layout is chosen below.
            cWTD = SysFunc.CityProv(dsVendor.Tables("VENDOR").Rows(nRecCount).Item("CITY").ToString,
                             dsVendor.Tables("VENDOR").Rows(nRecCount).Item("PROVINCE").ToString,
                             dsVendor.Tables("VENDOR").Rows(nRecCount).Item("POSTALCODE").ToString)
            ' With a second address line, ADDR2 goes in the ADDRESS2 slot and the city line in
            ' CITYPROV.
            If dsVendor.Tables("VENDOR").Rows(nRecCount).Item("ADDR2").ToString.Trim.Length > 0 Then
                With CType(C1RepCheq.Fields("ADDRESS2"), TextField)
                    nTop = .Top + 575
                    nTop /= 1440
                    nLeft = .Left + 575
                    nLeft /= 1440
                End With
                Pdoc.RenderDirectText(nLeft, nTop, dsVendor.Tables("VENDOR").Rows(nRecCount).Item("ADDR2").ToString.Trim(),
                                              2.78, 0.2, Pdoc.Style)
                With CType(C1RepCheq.Fields("CITYPROV"), TextField)
                    nTop = .Top + 575
                    nTop /= 1440
                    nLeft = .Left + 575
                    nLeft /= 1440
                End With
                Pdoc.RenderDirectText(nLeft, nTop, cWTD.ToString.Trim(),
                                              2.78, 0.2, Pdoc.Style)
            Else
                ' Without a second address line, the city line moves up into the ADDRESS2 slot so
                ' no blank line is left.
                With CType(C1RepCheq.Fields("ADDRESS2"), TextField)
                    nTop = .Top + 575
                    nTop /= 1440
                    nLeft = .Left + 575
                    nLeft /= 1440
                End With
                Pdoc.RenderDirectText(nLeft, nTop, cWTD.ToString.Trim(),
                                              2.78, 0.2, Pdoc.Style)
            End If
        Next

        dsVendor.Dispose()
        aFont.Dispose()
        bFont.Dispose()
        ' The report object is only needed for its positions; it is disposed with the fonts once
        ' all text is drawn.
        C1RepCheq.Dispose()
    End Sub
End Class
