' Records one payment to one vendor against that vendor's open payable invoices, and can print a
' cheque for it. A vendor code and an invoice date range select PAYABLE rows with status DUE. Each
' row's outstanding balance is its TOTAL less the PAYDET amounts already recorded for its PAYID,
' and rows still open go into the in-memory PAYBAL table shown in DbGPay. The user spreads the
' entered amount over the rows by double click, Pay One, Pay All or typing in the Apply column,
' while two running totals track what is applied and what is left. Posting writes one PAYCASH row
' and one PAYDET row per applied invoice, then recalculates each invoice it touched; printing
' draws cheque text at positions read from a report template. Option Compare Text makes string
' equality in this file ignore case.
Option Compare Text

Imports VistaDB.DDA
Imports VistaDB
Imports VistaDB.Provider
Imports System.IO
Imports C1.C1Preview
Imports System.Drawing.Printing
Imports System.Math
''' <summary>
''' While the grid is in use, the sum of nApplied and nToApply stays equal to the entered payment
''' amount. Each handler that changes an Apply cell moves the changed amount from one total to the
''' other and then rounds both to cents.
''' </summary>
Public Class ApPayInv
    ''' <summary>
    ''' Vendor code of the current payment. Validation and LoadData set it through
    ''' SysFunc.FillInSpace with 20, the form the vendor queries use; PAYCASH gets it trimmed.
    ''' </summary>
    Dim cVendCode As String
    ''' <summary>
    ''' Sum of the Apply column as tracked by the grid handlers. BtnCheque refuses to print unless
    ''' it is above zero, and BtnPost resets it from the grid itself.
    ''' </summary>
    Dim nApplied As Double
    ''' <summary>
    ''' Part of the entered payment not yet applied, which every apply handler uses as the cap for a
    ''' new Apply value. LoadData and Pay All start it at the full amount.
    ''' </summary>
    Dim nToApply As Double
    ''' <summary>
    ''' Holds the PAYBAL table that CreateInvTable builds once. The grid binds to it; Cancel, Post
    ''' and a failed load clear its rows rather than rebuild it.
    ''' </summary>
    Dim dsPay As DataSet
    ' Set when Cancel ends a PAYDET sum, whose 0 is then no paid total to show or write.
    Dim lPaidCancelled As Boolean

    ''' <summary>
    ''' Opens the vendor lookup, seeded with the typed code. The dialog's choice comes back through
    ''' sysvar.iStrData, which is blanked first; on any result other than OK the textbox keeps its
    ''' text.
    ''' </summary>
    Private Sub LookVendor()
        sysvar.iStrData = " "
        Dim LookLook As LookVend = New LookVend(TxtVendor.Text.ToString())
        If LookLook.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtVendor.Text = sysvar.iStrData.ToString()
        End If
        LookLook.Dispose()
    End Sub

    ''' <summary>
    ''' Fills CmbPayType from PAYTYPE in PAYTYPE order and then tries to preselect the cheque entry.
    ''' </summary>
    Private Sub LoadPayType()
        Dim doitonemore As Boolean = True
        Dim PayTypeds As New DataSet
        Dim PayTypeda As VistaDBDataAdapter
        Dim icnt As Integer

        ' A failing query shows its message and is retried. The loop ends after Fill succeeds
        ' or when the user cancels. Every query in this form follows this pattern.
        Do While doitonemore = True
            Try
                PayTypeda = New VistaDBDataAdapter
                PayTypeda.SelectCommand = New VistaDBCommand("SELECT * FROM PAYTYPE ORDER BY PAYTYPE", sysvar.TConn)
                PayTypeda.Fill(PayTypeds, "PAYTYPE")
                doitonemore = False
                PayTypeda.Dispose()
            Catch Sqlerr As Exception
                If MsgBox(Sqlerr.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    doitonemore = False
                    ' Adding an empty PAYTYPE table lets the With block below find the table; the
                    ' loop then runs zero times and the combo gets no items.
                    If Not PayTypeds.Tables.Contains("PAYTYPE") Then PayTypeds.Tables.Add("PAYTYPE")
                End If
            End Try
        Loop

        With PayTypeds.Tables("PAYTYPE")
            For icnt = 0 To .Rows.Count - 1
                Me.CmbPayType.Items.Add(PayTypeds.Tables("PAYTYPE").Rows(icnt).Item("PAYTYPE").ToString())
            Next
        End With
        ' FindStringExact matches the whole item text, ignoring case, so an entry is preselected
        ' only if it is stored padded with trailing spaces to this width. If none matches,
        ' SelectedIndex becomes -1 and nothing is selected.
        CmbPayType.SelectedIndex = CmbPayType.FindStringExact("CHEQUE              ")
        PayTypeds.Dispose()
    End Sub


    ''' <summary>
    ''' Builds the PAYBAL schema that the grid binds to. The order of Columns.Add fixes the grid
    ''' column indices used throughout: 0 INVOICENUM, 3 OUTSTAND, 4 APPLY, 5 PAYID. Adding, removing
    ''' or reordering a column shifts those indices in every apply handler and in posting and
    ''' printing.
    ''' </summary>
    Private Sub CreateInvTable()
        Dim dtPAY As New DataTable("PAYBAL")

        Dim dcPAY As New DataColumn
        'Create new column.
        'Define the properties of the column.
        dcPAY.DataType = Type.GetType("System.String")
        dcPAY.ColumnName = "INVOICENUM"
        ' Read-only keeps the invoice number from being edited in the grid. LoadData can still
        ' fill it because it sets the value on a new row before Rows.Add.
        dcPAY.ReadOnly = True
        dcPAY.Unique = False
        'Add the column to the table.
        dtPAY.Columns.Add(dcPAY)

        dcPAY = New DataColumn
        'Create new column.
        'Define the properties of the column.
        dcPAY.DataType = Type.GetType("System.DateTime")
        dcPAY.ColumnName = "INVDATE"
        dcPAY.ReadOnly = False
        dcPAY.Unique = False
        'Add the column to the table.
        dtPAY.Columns.Add(dcPAY)

        dcPAY = New DataColumn
        dcPAY.DataType = Type.GetType("System.Double")
        dcPAY.ColumnName = "TOTAL"
        dcPAY.ReadOnly = False
        dcPAY.Unique = False
        dtPAY.Columns.Add(dcPAY)

        dcPAY = New DataColumn
        dcPAY.DataType = Type.GetType("System.Double")
        dcPAY.ColumnName = "OUTSTAND"
        dcPAY.ReadOnly = False
        dcPAY.Unique = False
        dtPAY.Columns.Add(dcPAY)

        dcPAY = New DataColumn
        dcPAY.DataType = Type.GetType("System.Double")
        dcPAY.ColumnName = "APPLY"
        dcPAY.ReadOnly = False
        dcPAY.Unique = False
        dtPAY.Columns.Add(dcPAY)

        dcPAY = New DataColumn
        ' PAYID is Int64 so posting can write it with PutInt64 and find the invoice through the
        ' PAYABLE_PAYID index.
        dcPAY.DataType = Type.GetType("System.Int64")
        dcPAY.ColumnName = "PAYID"
        dcPAY.ReadOnly = False
        dcPAY.Unique = False
        dtPAY.Columns.Add(dcPAY)

        dcPAY = New DataColumn
        dcPAY.DataType = Type.GetType("System.DateTime")
        dcPAY.ColumnName = "DUEDATE"
        dcPAY.ReadOnly = False
        dcPAY.Unique = False
        dtPAY.Columns.Add(dcPAY)

        ' dsPay is created only here. Load must run this before Distribute, Cancel, Post or
        ' FormClosing, which all use dsPay directly.
        dsPay = New DataSet
        dsPay.Tables.Add(dtPAY)
        dcPAY.Dispose()

    End Sub

    ''' <summary>
    ''' Shows the vendor's total outstanding in LblOwe once the vendor code is validated; it builds
    ''' no grid rows. It selects DUE payables in the date range, subtracts each one's PAYDET total
    ''' and keeps a running sum rounded to cents. A cancelled query leaves the label without an
    ''' amount.
    ''' </summary>
    Private Sub CheckPayOut()
        Dim nTotOut As Double
        Dim nInvAmt As Double
        Dim DateSelect1 As Date = Now.Date
        Dim DateSelect2 As Date = Now.Date
        Dim nPayId As Int64
        Dim cHoldCur As String = "DUE "

        ' An empty To or From date falls back to today. With an empty From and a past To, From is
        ' after To and BETWEEN matches nothing.
        If C1DToDate.ValueIsDbNull = False Then
            DateSelect1 = CDate(C1DToDate.Value)
        End If
        If C1DFromDate.ValueIsDbNull = False Then
            DateSelect2 = CDate(C1DFromDate.Value)
        End If
        ' The code is upper-cased and, when it is 1 to 19 characters long, passed through
        ' SysFunc.FillInSpace with 20. The @VENDOR parameter then has the same form
        ' TxtVendor_Validating checks against VENDOR.
        cVendCode = TxtVendor.Text.ToString().Trim().ToUpper()
        If Me.cVendCode.ToString().Length > 0 AndAlso Me.cVendCode.ToString().Length < 20 Then
            cVendCode = SysFunc.FillInSpace(Me.cVendCode.ToString(), 20)
        End If

        Dim doitonemore As Boolean = True
        Dim PayAds As New DataSet
        Dim PayAda As VistaDBDataAdapter
        Dim NextSqlString As String
        Dim icnt As Integer
        ' DateSelect2 is the From date and DateSelect1 the To date. The two bounds go through
        ' different SysFunc date formatters, the vendor goes in as a parameter and the DUE status
        ' goes through SysFunc.PrepareStr.
        NextSqlString = "SELECT VENDOR, STATUS, INVDATE, PAYID, TOTAL FROM PAYABLE WHERE " _
                        & "(INVDATE BETWEEN '" & SysFunc.RetDBFromDateFormatTime(DateSelect2.Date) _
                        & "' AND '" & SysFunc.RetDBDateFormatTime(DateSelect1.Date) & "')"
        NextSqlString += " AND VENDOR = @VENDOR"
        NextSqlString += " AND STATUS = " & SysFunc.PrepareStr(cHoldCur.ToString())
        Do While doitonemore = True
            Try
                PayAda = New VistaDBDataAdapter
                PayAda.SelectCommand = New VistaDBCommand(NextSqlString.ToString(), sysvar.TConn)
                PayAda.SelectCommand.Parameters.AddWithValue("@VENDOR", Me.cVendCode.ToString())
                PayAda.Fill(PayAds, "PAYABLE")
                doitonemore = False
                PayAda.Dispose()
            Catch Sqlerr As Exception
                If MsgBox(Sqlerr.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    LblOwe.Text = "Total Outstanding: "
                    PayAds.Dispose()
                    Exit Sub
                End If
            End Try
        Loop

        With PayAds.Tables("PAYABLE")
            For icnt = 0 To .Rows.Count - 1
                nPayId = CLng(PayAds.Tables("PAYABLE").Rows(icnt).Item("PAYID"))
                nInvAmt = CDbl(PayAds.Tables("PAYABLE").Rows(icnt).Item("TOTAL"))
                ' RetrunPayDetAmount sets lPaidCancelled. After a cancel it returns 0, which would
                ' make the whole invoice total look outstanding, so the label is cleared and the
                ' method stops instead.
                nInvAmt -= RetrunPayDetAmount(nPayId)
                If lPaidCancelled Then
                    LblOwe.Text = "Total Outstanding: "
                    PayAds.Dispose()
                    Exit Sub
                End If
                nTotOut += nInvAmt
                ' Rounding after each addition keeps the sum at cents. For example, 0.1 + 0.2
                ' stays 0.3 rather than 0.30000000000000004.
                nTotOut = Round(nTotOut, 2)
            Next
        End With

        ' The pattern gives a dollar sign, thousands separators and two decimals; 1234.5 shows as
        ' $1,234.50.
        LblOwe.Text = "Total Outstanding: " _
                      & Format(nTotOut, "$###,###,##0.00")

        PayAds.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the sum of PAYDET.AMOUNT for one PAYID rounded to cents, or 0 when there are no
    ''' rows. It resets lPaidCancelled on entry and sets it only when the user cancels the retry
    ''' prompt, so callers must check the flag right after each call. On cancel an empty PAYDET
    ''' table is added so the sum loop runs zero times.
    ''' </summary>
    Private Function RetrunPayDetAmount(ByVal nPayId As Int64) As Double
        Dim ntotpaid As Double = 0.0
        Dim nAmountPaid As Double
        Dim doitonemore As Boolean = True
        Dim paydetds As New DataSet
        Dim paydetda As VistaDBDataAdapter
        Dim nextsqlstring As String
        Dim icnt As Integer

        nextsqlstring = "SELECT PAYID, AMOUNT FROM PAYDET WHERE PAYID = " & nPayId
        lPaidCancelled = False
        Do While doitonemore = True
            Try
                paydetda = New VistaDBDataAdapter
                paydetda.SelectCommand = New VistaDBCommand(nextsqlstring.ToString(), sysvar.TConn)
                paydetda.Fill(paydetds, "PAYDET")
                doitonemore = False
                paydetda.Dispose()
            Catch Sqlerr As Exception
                If MsgBox(Sqlerr.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Payment Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    doitonemore = False
                    lPaidCancelled = True
                    If Not paydetds.Tables.Contains("PAYDET") Then paydetds.Tables.Add("PAYDET")
                End If
            End Try
        Loop

        With paydetds.Tables("PAYDET")
            For icnt = 0 To .Rows.Count - 1
                ' AMOUNT comes out of the row as an Object and is converted to Double at run time
                ' when it is added.
                ntotpaid += paydetds.Tables("PAYDET").Rows(icnt).Item("AMOUNT")
            Next
        End With

        paydetds.Dispose()
        nAmountPaid = Round(ntotpaid, 2)
        Return nAmountPaid
    End Function

    ''' <summary>
    ''' Fills PAYBAL with the vendor's DUE invoices in the date range and binds it to DbGPay. Each
    ''' row's outstanding is TOTAL minus its PAYDET sum. Balances within five cents of zero stay out
    ''' of the grid but still count in the total shown in LblOwe. It returns True only when at least
    ''' one row was added; both cancel paths leave through Exit Function with the default False, and
    ''' the PAYDET cancel also clears rows already added.
    ''' </summary>
    Private Function LoadData() As Boolean
        Dim nOutstand As Double
        Dim nTotOut As Double
        Dim nInvAmt As Double
        Dim DateSelect1 As Date = Now.Date
        Dim DateSelect2 As Date = Now.Date
        Dim nPayId As Int64
        Dim cInvNum As String
        Dim cHoldCur As String = "DUE "
        Dim nPayCount As Int64
        Dim nDueDate, nInvDate As Date
        Dim dr As DataRow

        If C1DToDate.ValueIsDbNull = False Then
            DateSelect1 = CDate(C1DToDate.Value)
        End If
        If C1DFromDate.ValueIsDbNull = False Then
            DateSelect2 = CDate(C1DFromDate.Value)
        End If

        ' Both totals are reset before the query so a cancelled load keeps nothing from an earlier
        ' distribution. They are set again from C1NAmount once rows are loaded.
        Me.nApplied = 0
        Me.nToApply = 0
        cVendCode = TxtVendor.Text.ToString().Trim().ToUpper()
        If Me.cVendCode.ToString().Length > 0 AndAlso Me.cVendCode.ToString().Length < 20 Then
            cVendCode = SysFunc.FillInSpace(Me.cVendCode.ToString(), 20)
        End If
        nPayCount = 0
        ' Clear removes the rows but keeps the PAYBAL columns, so the grid's column indices stay
        ' valid from one load to the next.
        dsPay.Clear()
        Dim doitonemore As Boolean = True
        Dim PayAds As New DataSet
        Dim PayAda As VistaDBDataAdapter
        Dim NextSqlString As String
        Dim icnt As Integer
        NextSqlString = "SELECT VENDOR, STATUS, INVDATE, DUEDATE, PAYID, TOTAL, INVOICENUM  FROM PAYABLE WHERE " _
                        & "(INVDATE BETWEEN '" & SysFunc.RetDBFromDateFormatTime(DateSelect2.Date) _
                        & "' AND '" & SysFunc.RetDBDateFormatTime(DateSelect1.Date) & "')"
        NextSqlString += " AND VENDOR = @VENDOR"
        NextSqlString += " AND STATUS = " & SysFunc.PrepareStr(cHoldCur.ToString())
        ' Ordering by INVOICENUM sets the row order that Pay All walks when it spreads the
        ' payment.
        NextSqlString += " ORDER BY INVOICENUM"
        Do While doitonemore = True
            Try
                PayAda = New VistaDBDataAdapter
                PayAda.SelectCommand = New VistaDBCommand(NextSqlString.ToString(), sysvar.TConn)
                PayAda.SelectCommand.Parameters.AddWithValue("@VENDOR", cVendCode.ToString())
                PayAda.Fill(PayAds, "PAYABLE")
                doitonemore = False
                PayAda.Dispose()
            Catch Sqlerr As Exception
                If MsgBox(Sqlerr.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    PayAds.Dispose()
                    Exit Function
                End If
            End Try
        Loop

        With PayAds.Tables("PAYABLE")
            For icnt = 0 To .Rows.Count - 1
                ' A null INVDATE or DUEDATE shows as today's date in the grid.
                nInvDate = Now.Date
                nDueDate = Now.Date
                If IsDBNull(PayAds.Tables("PAYABLE").Rows(icnt).Item("DUEDATE")) = False Then
                    nDueDate = CDate(PayAds.Tables("PAYABLE").Rows(icnt).Item("DUEDATE"))
                End If
                nPayId = CLng(PayAds.Tables("PAYABLE").Rows(icnt).Item("PAYID"))
                nInvAmt = CDbl(PayAds.Tables("PAYABLE").Rows(icnt).Item("TOTAL"))
                cInvNum = PayAds.Tables("PAYABLE").Rows(icnt).Item("INVOICENUM").ToString().Trim()
                nOutstand = nInvAmt
                If IsDBNull(PayAds.Tables("PAYABLE").Rows(icnt).Item("INVDATE")) = False Then
                    nInvDate = CDate(PayAds.Tables("PAYABLE").Rows(icnt).Item("INVDATE"))
                End If
                nOutstand -= RetrunPayDetAmount(nPayId)
                If lPaidCancelled Then
                    dsPay.Clear()
                    PayAds.Dispose()
                    Exit Function
                End If
                ' The total takes the balance before the small amounts are hidden. For example, a
                ' 100.00 invoice with 99.97 paid adds 0.03 to LblOwe, but its row is not shown.
                nTotOut += nOutstand
                nTotOut = Round(nTotOut, 2)
                'Do not show if the difference is less than 5 cents
                If nOutstand > 0.0 And nOutstand <= 0.05 Then
                    nOutstand = 0.0
                End If
                If nOutstand < 0.0 And nOutstand >= -0.05 Then
                    nOutstand = 0.0
                End If

                ' Credit balances below -0.05 are kept, so the grid can hold negative outstanding
                ' amounts, which BeforeColUpdate lets the user apply.
                If nOutstand <> 0.0 Then
                    dr = dsPay.Tables("PAYBAL").NewRow
                    dr("INVOICENUM") = cInvNum.ToString()
                    dr("INVDATE") = nInvDate
                    dr("TOTAL") = nInvAmt
                    dr("OUTSTAND") = nOutstand
                    dr("APPLY") = 0.0
                    dr("PAYID") = nPayId
                    dr("DUEDATE") = nDueDate.Date()
                    dsPay.Tables("PAYBAL").Rows.Add(dr)
                    nPayCount += 1
                End If
            Next
        End With

        LblOwe.Text = "Total Outstanding: " _
                      & Format(nTotOut, "$###,###,##0.00")

        LblApply.Text = Format(C1NAmount.Value, "$###,###,##0.00")
        ' This is the starting state of the totals: the whole entered amount is still to apply and
        ' nothing is applied.
        Me.nToApply = CDbl(C1NAmount.Value)
        Me.nApplied = 0.0
        LblApplied.Text = "$0.00"

        ' The grid is bound only after all rows are added.
        DbGPay.SetDataBinding(dsPay, "PAYBAL", True)
        DbGPay.Refresh()
        ' When no rows were added, the form resets as if new, clearing the amount and vendor name,
        ' and focus moves to the payment type.
        If nPayCount = 0 Then
            MsgBox("No Outstanding Invoices from Vendor Selected", MsgBoxStyle.OkOnly, "Check for Outstanding Payable Invoices")
            C1NAmount.Value = 0
            dsPay.Clear()
            DbGPay.Refresh()
            LblOwe.Text = "Total Outstanding: "
            LblApply.Text = "$0.00"
            Me.nToApply = 0.0
            Me.nApplied = 0.0
            LblApplied.Text = "$0.00"
            LblVendor.Text = ""
            CmbPayType.Focus()
            LoadData = False
        Else
            LoadData = True
        End If
        PayAds.Dispose()
    End Function

    ''' <summary>
    ''' True is selection mode: vendor, dates, amount and Distribute are enabled, and the grid and
    ''' payment buttons are disabled. False reverses this, so the selection is locked while a
    ''' payment is distributed and the grid stays tied to the vendor and amount it was loaded for.
    ''' </summary>
    Private Sub EnableDisAble(ByVal lAble As Boolean)
        TxtVendor.Enabled = lAble
        C1DFromDate.Enabled = lAble
        C1DToDate.Enabled = lAble
        C1NAmount.Enabled = lAble
        BtnPost.Enabled = Not lAble
        BtnCancel.Enabled = Not lAble
        BtnPayOne.Enabled = Not lAble
        BtnPayAll.Enabled = Not lAble
        BtnCheque.Enabled = Not lAble
        DbGPay.Enabled = Not lAble
        BtnDistribute.Enabled = lAble
    End Sub

    ''' <summary>
    ''' Sets the defaults and prepares the form. The From date starts 60 days before today, so with
    ''' today as the To date the first load covers 61 days, both ends included. LoadPayType and
    ''' CreateInvTable must run here because later handlers use the combo and dsPay directly.
    ''' </summary>
    Private Sub ApPayInv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        cVendCode = ""
        Me.nApplied = 0
        Me.nToApply = 0
        Me.ToolTip.SetToolTip(Me.TxtVendor, "Enter Vendor Code Payment for. Press F5 or Double Click to Search")
        Me.ToolTip.SetToolTip(Me.CmbPayType, "Select Type of Payment")
        Me.ToolTip.SetToolTip(Me.TxtNotes, "Enter comments regarding this payment")
        Me.ToolTip.SetToolTip(Me.C1DCheqDate, "Enter Date on the Cheque")
        Me.ToolTip.SetToolTip(Me.TxtCheqNo, "Enter Cheque or Payment reference #")
        Me.ToolTip.SetToolTip(Me.C1DPayDate, "Enter Payment Date")
        Me.ToolTip.SetToolTip(Me.C1DFromDate, "Enter From Invoice date to Select Outstanding Invoices.")
        Me.ToolTip.SetToolTip(Me.C1DToDate, "Enter To Invoice date to Select Outstanding Invoices.")
        Me.ToolTip.SetToolTip(Me.C1NAmount, "Enter Payment Amount")
        Me.ToolTip.SetToolTip(Me.BtnPayOne, "Apply Payment / Remove Payment on Selected outstanding Payable Invoice")
        Me.ToolTip.SetToolTip(Me.BtnPayAll, "Distribute Payment to all Payables outstanding Balances from the oldest")
        Me.ToolTip.SetToolTip(Me.BtnCancel, "Cancel this Vendor Payment and restart a new one")
        Me.ToolTip.SetToolTip(Me.BtnPost, "Save and Post Payment entered")
        Me.ToolTip.SetToolTip(Me.BtnDistribute, "Distribute Payment ($$) on outstanding Payable Invoices")
        Me.ToolTip.SetToolTip(Me.BtnExit, "Close and Exit A/P Payables Payment screen")
        Me.ToolTip.SetToolTip(Me.DbGPay, "Outstanding Payable Balances.  Enter Partial payment manually in Apply Column. Press Enter to Apply Payment.")
        ' Upper-casing on entry matches the ToUpper applied when the code is read back.
        TxtVendor.CharacterCasing = CharacterCasing.Upper
        TxtCheqNo.CharacterCasing = CharacterCasing.Upper
        C1NAmount.Value = 0
        C1DCheqDate.Value = DateTime.Now().Date
        C1DPayDate.Value = DateTime.Now().Date
        C1DFromDate.Value = DateAdd(DateInterval.Day, (-60), Now.Date)
        C1DToDate.Value = DateTime.Now().Date
        EnableDisAble(True)
        LoadPayType()
        CreateInvTable()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control as Tab would. Suppressing the key keeps the focused
    ''' control from also acting on Enter.
    ''' </summary>
    Private Sub ApPayInv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Disposes dsPay, which was created in Load, and the Pdoc print document as the form closes.
    ''' </summary>
    Private Sub ApPayInv_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        dsPay.Dispose()
        Pdoc.Dispose()
        GC.Collect()
    End Sub


    ''' <summary>
    ''' Returns the form to selection mode and clears the grid, amount and totals. Only Post writes
    ''' to the database, so nothing needs undoing here.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        EnableDisAble(True)
        C1NAmount.Value = 0
        dsPay.Clear()
        DbGPay.Refresh()
        LblOwe.Text = "Total Outstanding: "
        LblApply.Text = "$0.00"
        Me.nToApply = 0
        Me.nApplied = 0
        LblApplied.Text = "$0.00"
        LblVendor.ResetText()
        TxtVendor.Focus()
    End Sub

    ''' <summary>
    ''' Checks in order that both dates are set, that From is not after To and that a vendor code is
    ''' typed. It stops at the first failure, so only one message shows. It does not check that the
    ''' code exists; TxtVendor_Validating does that.
    ''' </summary>
    Private Function ValidatePayablePayDataInput() As Boolean
        'Validate the invoice date range and the vendor code
        Dim llok As Boolean = True
        If Me.C1DToDate.ValueIsDbNull = True Then
            MsgBox("Error in To Payable Invoice Date!", MsgBoxStyle.OkOnly, "TO Payable Invoice Date Validation")
            llok = False
        End If
        If llok = True Then
            If Me.C1DFromDate.ValueIsDbNull = True Then
                MsgBox("Error in From Payable Invoice Date!", MsgBoxStyle.OkOnly, "From Payable Invoice Date Validation")
                llok = False
            End If
        End If
        If llok = True Then
            Dim dfrom As Date = CDate(C1DFromDate.Value)
            Dim dto As Date = CDate(C1DToDate.Value)
            ' The dates are compared without their time. A From equal to To is allowed and selects
            ' a single day.
            If Date.Compare(dfrom.Date, dto.Date) > 0 Then
                MsgBox("Error in Payable Invoice Date Range!", MsgBoxStyle.OkOnly, "Payable Invoice Date Range Validation")
                llok = False
            End If
        End If
        If llok = True Then
            If Me.TxtVendor.Text.ToString.Trim.Length = 0 Then
                MsgBox("Vendor Code Required!", MsgBoxStyle.Critical, "Vendor Code Validation")
                llok = False
            End If
        End If
        ValidatePayablePayDataInput = llok
    End Function

    ''' <summary>
    ''' Distribute needs a nonzero amount and valid input, then loads the grid; only a successful
    ''' load switches the form to apply mode. The labels are cleared first so a cancelled load shows
    ''' no stale totals.
    ''' </summary>
    Private Sub BtnDistribute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDistribute.Click
        If Not (Me.C1NAmount.Value = 0) Then
            If ValidatePayablePayDataInput() = True Then
                LblOwe.Text = "Total Outstanding:"
                LblApplied.ResetText()
                LblApply.ResetText()
                If LoadData() = True Then
                    EnableDisAble(False)
                Else
                    EnableDisAble(True)
                End If
            End If
        Else
            MsgBox("Please Enter Amount to Apply (Distribute)", MsgBoxStyle.Critical, "Distribute Payable Payment")
        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it was shown with ShowDialog, and FormClosing then
    ''' disposes its resources.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Spreads the whole payment again from the first grid row. Every Apply cell is zeroed and the
    ''' totals restart at the full amount. Each row then takes its full outstanding until the amount
    ''' left is smaller than a row's balance; that row takes the remainder and the loop ends. For
    ''' example, 300.00 over rows outstanding 100.00 and 250.00 applies 100.00, then 200.00, leaving
    ''' 0.
    ''' </summary>
    Private Sub BtnPayAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPayAll.Click
        Dim nrem As Double
        Dim nrow As Integer

        nrow = Me.DbGPay.Splits(0).Rows.Count
        nrow -= 1
        If nrow >= 0 And Not (Me.C1NAmount.Value = 0) Then
            For x As Integer = 0 To nrow
                DbGPay(x, 4) = 0
                DbGPay.Update()
            Next
            LblApply.Text = Format(C1NAmount.Value, "$###,###,##0.00")
            Me.nToApply = CDbl(C1NAmount.Value)
            Me.nApplied = 0.0
            LblApplied.Text = "$0.00"
            ' A negative outstanding is never above what is left, so a credit row is applied in
            ' full and raises the amount to apply. For example, a -20.00 row with 300.00 left
            ' leaves 320.00.
            For x As Integer = 0 To nrow
                nrem = Val(DbGPay(x, 3).ToString()) 'Amount Outstanding
                If nrem <> 0.0 Then
                    If nrem <= Me.nToApply Then
                        DbGPay(x, 4) = nrem
                        Me.nToApply -= nrem
                        Me.nApplied += nrem
                        DbGPay.Update()
                    Else
                        DbGPay(x, 4) = Me.nToApply
                        Me.nApplied += Me.nToApply
                        Me.nToApply = 0.0
                        DbGPay.Update()
                        Exit For
                    End If
                End If
                If Me.nToApply = 0.0 Then
                    Exit For
                End If
            Next
            ' The totals are rounded once after the loop, and the labels are repainted at once.
            Me.nToApply = Round(Me.nToApply, 2)
            Me.nApplied = Round(Me.nApplied, 2)
            LblApply.Text = Format(Me.nToApply, "$###,###,##0.00")
            LblApply.Refresh()
            LblApplied.Text = Format(Me.nApplied, "$###,###,##0.00")
            LblApplied.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Toggles the selected row. An empty Apply cell gets the smaller of its outstanding and what
    ''' is left; a filled one is cleared and its amount returned. For example, outstanding 80.00
    ''' with 50.00 left applies 50.00 and leaves 0; pressing again clears the cell and restores
    ''' 50.00 to apply.
    ''' </summary>
    Private Sub BtnPayOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPayOne.Click
        Dim nrem As Double
        If Not (Me.C1NAmount.Value = 0) Then
            ' Bookmark is the grid's current row. A negative value means no row is current, and
            ' only the totals are rounded and redisplayed.
            If Me.DbGPay.Bookmark >= 0 Then
                'Check if value in Outstanding = total
                nrem = Val(Me.DbGPay(Me.DbGPay.Bookmark, 3).ToString()) 'Amount Outstanding
                If Val(Me.DbGPay(Me.DbGPay.Bookmark, 4).ToString()) = 0 Then  'Applied
                    'Check if value in 4 is empty or greater then 0
                    If nrem <= Me.nToApply Then
                        'Check if value 3 <= total
                        'if yes put amount in 4
                        Me.DbGPay(Me.DbGPay.Bookmark, 4) = nrem
                        'adjust totals
                        Me.nToApply -= nrem
                        Me.nApplied += nrem
                        DbGPay.Update()
                    Else
                        'if no - put what is left in 4 and adjust totals
                        Me.DbGPay(Me.DbGPay.Bookmark, 4) = Me.nToApply
                        Me.nApplied += Me.nToApply
                        Me.nToApply = 0.0
                        DbGPay.Update()
                    End If
                Else
                    'if value in 4 greater then 0 - set to 0
                    nrem = Val(Me.DbGPay(Me.DbGPay.Bookmark, 4).ToString()) 'Applied
                    Me.DbGPay(Me.DbGPay.Bookmark, 4) = 0
                    Me.nToApply += nrem
                    Me.nApplied -= nrem
                    DbGPay.Update()
                    'adjust totals
                End If
            End If
            Me.nToApply = Round(Me.nToApply, 2)
            Me.nApplied = Round(Me.nApplied, 2)
            LblApply.Text = Format(Me.nToApply, "$###,###,##0.00")
            LblApply.Refresh()
            LblApplied.Text = Format(Me.nApplied, "$###,###,##0.00")
            LblApplied.Refresh()
            Me.DbGPay.Focus()
        Else
            MsgBox("No Payment Amount entered! Please Enter amount of Payment", MsgBoxStyle.Critical, "Total Payment Amount")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the totals from the Apply column and posts only when the applied sum matches the
    ''' entered amount after both go through Str and SysFunc.CheckCents. The writes go in the order
    ''' PAYCASH, then PAYDET for each applied row, then the PAYABLE update that sums PAYDET. Each
    ''' detail row must therefore be posted before its invoice is recalculated.
    ''' </summary>
    Private Sub BtnPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPost.Click
        Dim nrow As Integer
        Dim ntots As Double

        nrow = Me.DbGPay.Splits(0).Rows.Count
        nrow -= 1
        ntots = 0.0
        If nrow >= 0 And Not (Me.C1NAmount.Value = 0) Then
            For x As Integer = 0 To nrow
                ntots += Val(Me.DbGPay(x, 4).ToString()) 'Apply amount paying outstanding
                ntots = Round(ntots, 2)
            Next
            ' Recomputing from the grid means Post does not depend on the running totals that the
            ' other handlers kept.
            Me.nToApply = CDbl(Me.C1NAmount.Value - ntots)
            Me.nApplied = ntots
            LblApply.Text = Format(Me.nToApply, "$###,###,##0.00")
            LblApply.Refresh()
            LblApplied.Text = Format(Me.nApplied, "$###,###,##0.00")
            LblApplied.Refresh()
            ' The two amounts are compared as text after SysFunc.CheckCents, so any pair it
            ' renders differently blocks posting. A payment with part left unapplied is refused.
            Dim cTot1 As String = Str(ntots)
            Dim cTot2 As String = Str(Me.C1NAmount.Value)
            cTot1 = SysFunc.CheckCents(cTot1.ToString())
            cTot2 = SysFunc.CheckCents(cTot2.ToString())
            If Not String.Equals(cTot1.ToString(), cTot2.ToString()) Then
                MsgBox("Can NOT Post - Payment and distribution amount do not Balance", MsgBoxStyle.Critical, "Payment and Amount distrubuted Validation")
            Else
                If Not (MsgBox("Post Payable Payment Entered?", MsgBoxStyle.YesNo, "Post Payable Payment") = MsgBoxResult.No) Then
                    Cursor.Current = Cursors.WaitCursor
                    Dim PayCashtab As IVistaDBTable = DBFOpen.OpenOneFile("PAYCASH")
                    Dim PayDettab As IVistaDBTable = DBFOpen.OpenOneFile("PAYDET")
                    Dim paytab As IVistaDBTable = DBFOpen.OpenOneFile("PAYABLE")
                    Dim dwrite As Boolean = True
                    ' A single PAYTRANS id ties the PAYCASH row to its PAYDET rows and is passed
                    ' later to the printed payment list.
                    Dim nTransid As Int64 = SysFunc.ReturnNextInt64Id("PAYCASH", "PAYTRANS")

                    ' The body runs once; the Exit While at its end leaves after all detail rows
                    ' are written.
                    While dwrite = True
                        PayCashtab.Insert()
                        'Vendor, PayDate, CheqDate, PayType, PayTrans, CheqNo, Notes
                        'Amount, UserId, ChgDate
                        PayCashtab.PutString("Vendor", cVendCode.ToString().Trim.ToUpper())
                        If Me.C1DPayDate.ValueIsDbNull = False Then
                            PayCashtab.PutDateTime("PayDate", CDate(Me.C1DPayDate.Value))
                        Else
                            PayCashtab.PutDateTime("PayDate", DateTime.Now().Date)
                        End If
                        If Me.C1DCheqDate.ValueIsDbNull = False Then
                            PayCashtab.PutDateTime("CheqDate", CDate(Me.C1DCheqDate.Value))
                        Else
                            PayCashtab.PutDateTime("CheqDate", DateTime.Now().Date)
                        End If

                        PayCashtab.PutString("PayType", Me.CmbPayType.Text.ToString().ToUpper())
                        PayCashtab.PutInt64("PayTrans", nTransid)
                        PayCashtab.PutString("CheqNo", Me.TxtCheqNo.Text.ToString().Trim().ToUpper())
                        PayCashtab.PutString("Notes", Me.TxtNotes.Text.ToString().Trim())
                        PayCashtab.PutDouble("Amount", CDbl(Me.C1NAmount.Value))
                        PayCashtab.PutString("UserId", SysVar.iUserId.ToString().Trim())
                        PayCashtab.PutDateTime("ChgDate", Now())
                        PayCashtab.Post()
                        PayCashtab.Unlock(PayCashtab.CurrentRow.RowId)
                        ' A row with a zero Apply amount writes nothing, so PAYDET gets one row
                        ' for each invoice actually paid.
                        For x As Integer = 0 To nrow
                            ntots = Val(Me.DbGPay(x, 4).ToString()) 'Apply amount paying outstanding
                            If ntots <> 0.0 Then
                                PayDettab.Insert()
                                '"PAYTRANS", "N", 10, 0, "PAYDET"
                                '"PAYDATE", "T", 8, 0, "PAYDET"
                                '"INVOICENUM", "C", 20, 0, "PAYDET"
                                '"PAYID", "N", 10, 0, "PAYDET"
                                '"AMOUNT", "N", 10, 2, "PAYDET"
                                '"NOTES", "C", 60, 0, "PAYDET"
                                PayDettab.PutInt64("PayTrans", nTransid)
                                If Me.C1DPayDate.ValueIsDbNull = False Then
                                    PayDettab.PutDateTime("PayDate", CDate(Me.C1DPayDate.Value))
                                Else
                                    PayDettab.PutDateTime("PayDate", DateTime.Now().Date)
                                End If
                                ' In the PAYBAL layout, column 5 is PAYID and column 0 the invoice
                                ' number.
                                PayDettab.PutInt64("PayId", CLng(Me.DbGPay(x, 5)))
                                PayDettab.PutString("InvoiceNum", CStr(Me.DbGPay(x, 0)))
                                PayDettab.PutDouble("Amount", ntots)
                                PayDettab.PutString("Notes", Me.TxtNotes.Text.ToString().Trim())
                                PayDettab.Post()
                                PayDettab.Unlock(PayDettab.CurrentRow.RowId)
                                ' If PAYID is not found through the PAYABLE_PAYID index,
                                ' LockRecord returns False or the paid total is cancelled, the
                                ' PAYDET row above stays posted.
                                ' This invoice's Amt_Paid, OutStand and Status are then left
                                ' unchanged.
                                If paytab.Find("PAYID:" & Val(Me.DbGPay(x, 5)), "PAYABLE_PAYID", False, False) = True Then
                                    If (DBFOpen.LockRecord(paytab, "Payable Invoice Record")) = True Then
                                        ' The sum includes the PAYDET row posted just above, so
                                        ' Amt_Paid covers all payments to date. For example, a
                                        ' Total of 500.00 with 200.00 paid earlier and 300.00 now
                                        ' sums to 500.00 and the invoice becomes PAID. With 100.00
                                        ' now, it sums to 300.00, leaving OutStand at 200.00.
                                        ntots = ReturnTotPayablePaid(CLng(Val(Me.DbGPay(x, 5))))
                                        ' On cancel the lock is released and Continue For moves on
                                        ' to the next grid row.
                                        If lPaidCancelled Then
                                            paytab.Unlock(paytab.CurrentRow.RowId)
                                            Continue For
                                        End If
                                        ntots = Round(ntots, 2)
                                        paytab.PutDouble("Amt_Paid", ntots)
                                        ' An overpayment is capped: Amt_Paid is set to Total
                                        ' rather than the larger PAYDET sum, and OutStand becomes
                                        ' 0.
                                        If ntots >= DBFOpen.GetDoubleData(paytab, "Total") Then
                                            ntots = DBFOpen.GetDoubleData(paytab, "Total")
                                            paytab.PutDouble("Amt_Paid", ntots)
                                            paytab.PutDouble("OutSTand", 0.0)
                                            paytab.PutString("Status", "PAID")
                                            If Me.C1DPayDate.ValueIsDbNull = False Then
                                                paytab.PutDateTime("PaidDate", CDate(Me.C1DPayDate.Value))
                                            Else
                                                paytab.PutDateTime("PaidDate", DateTime.Now().Date)
                                            End If
                                        Else
                                            ' A partial payment clears PaidDate, so an invoice
                                            ' that still owes shows no paid date.
                                            ntots = DBFOpen.GetDoubleData(paytab, "Total") - ntots
                                            paytab.PutDouble("OutStand", ntots)
                                            paytab.PutNull("PaidDate")
                                        End If
                                        paytab.Post()
                                        paytab.Unlock(paytab.CurrentRow.RowId)
                                    End If
                                End If
                            End If
                        Next
                        Exit While
                    End While

                    PayCashtab.Close()
                    PayCashtab.Dispose()
                    PayDettab.Close()
                    PayDettab.Dispose()
                    paytab.Close()
                    paytab.Dispose()

                    If Not (MsgBox("Print Payment List?", MsgBoxStyle.YesNo, "Print Payment List") = MsgBoxResult.No) Then
                        ' PrApRec receives the transaction id just written.
                        Dim PrRec As New DRALEVO.PrApRec(nTransid)
                        PrRec.ShowDialog(Me)
                        PrRec.Dispose()
                    End If

                    Cursor.Current = Cursors.Default
                    ' After posting, the form returns to selection mode exactly as Cancel leaves
                    ' it.
                    EnableDisAble(True)
                    C1NAmount.Value = 0
                    dsPay.Clear()
                    DbGPay.Refresh()
                    LblOwe.Text = "Total Outstanding: "
                    LblApply.Text = "$0.00"
                    Me.nToApply = 0
                    Me.nApplied = 0
                    LblApplied.Text = "$0.00"
                    LblVendor.ResetText()
                    TxtVendor.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives the same PAYDET sum as RetrunPayDetAmount but unrounded; the caller in BtnPost_Click
    ''' rounds it. It also resets lPaidCancelled on entry and sets it on cancel, which the caller
    ''' checks before writing.
    ''' </summary>
    Private Function ReturnTotPayablePaid(ByVal nId As Int64) As Double
        Dim ntotpaid As Double = 0.0
        Dim doitonemore As Boolean = True
        Dim nextsqlstring As String
        Dim icnt As Integer
        Dim paydetds As New DataSet
        Dim paydetda As VistaDBDataAdapter

        nextsqlstring = "SELECT PAYID, AMOUNT FROM PAYDET WHERE PAYID = " & nId
        lPaidCancelled = False
        Do While doitonemore = True
            Try
                paydetda = New VistaDBDataAdapter
                paydetda.SelectCommand = New VistaDBCommand(nextsqlstring.ToString(), sysvar.TConn)
                paydetda.Fill(paydetds, "PAYDET")
                doitonemore = False
                paydetda.Dispose()
            Catch Sqlerr As Exception
                If MsgBox(Sqlerr.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payable Payment Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    doitonemore = False
                    lPaidCancelled = True
                    If Not paydetds.Tables.Contains("PAYDET") Then paydetds.Tables.Add("PAYDET")
                End If
            End Try
        Loop
        With paydetds.Tables("PAYDET")
            For icnt = 0 To .Rows.Count - 1
                ntotpaid += paydetds.Tables("PAYDET").Rows(icnt).Item("AMOUNT")
            Next
        End With
        paydetds.Dispose()
        ReturnTotPayablePaid = ntotpaid
    End Function

    ''' <summary>
    ''' Applies the same toggle as BtnPayOne_Click to the row double-clicked, without moving focus
    ''' back to the grid.
    ''' </summary>
    Private Sub DbGPay_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGPay.DoubleClick
        Dim nrem As Double
        If Not (Me.C1NAmount.Value = 0) Then
            If Me.DbGPay.Bookmark >= 0 Then
                'Check if value in Outstanding = total
                nrem = Val(Me.DbGPay(Me.DbGPay.Bookmark, 3).ToString()) 'Amount Outstanding
                If Val(Me.DbGPay(Me.DbGPay.Bookmark, 4).ToString()) = 0 Then  'Applied
                    'Check if value in 5 is empty or greater then 0
                    If nrem <= Me.nToApply Then
                        'Check if value 4 <= total
                        'if yes put amount in 5
                        Me.DbGPay(Me.DbGPay.Bookmark, 4) = nrem
                        'adjust totals
                        Me.nToApply -= nrem
                        Me.nApplied += nrem
                        DbGPay.Update()
                    Else
                        'if no - put what is left in 5 and adjust totals
                        Me.DbGPay(Me.DbGPay.Bookmark, 4) = Me.nToApply
                        Me.nApplied += Me.nToApply
                        Me.nToApply = 0.0
                        DbGPay.Update()
                    End If
                Else
                    'if value in 5 greater then 0 - set to 0
                    nrem = Val(Me.DbGPay(Me.DbGPay.Bookmark, 4).ToString()) 'Applied
                    Me.DbGPay(Me.DbGPay.Bookmark, 4) = 0
                    Me.nToApply += nrem
                    Me.nApplied -= nrem
                    DbGPay.Update()
                    'adjust totals
                End If
            End If
            Me.nToApply = Round(Me.nToApply, 2)
            Me.nApplied = Round(Me.nApplied, 2)
            LblApply.Text = Format(Me.nToApply, "$###,###,##0.00")
            LblApply.Refresh()
            LblApplied.Text = Format(Me.nApplied, "$###,###,##0.00")
            LblApplied.Refresh()
        Else
            MsgBox("No Payment Amount entered! Please Enter amount of Payment", MsgBoxStyle.Critical, "Total Payable Payment Amount")
        End If

    End Sub

    ''' <summary>
    ''' Checks a typed Apply value before the grid stores it and moves the difference from the old
    ''' value between the two totals. Cancelling the event keeps the old value and leaves the totals
    ''' unchanged. With no payment amount, every edit is cancelled.
    ''' </summary>
    Private Sub DbGPay_BeforeColUpdate(ByVal sender As Object, _
            ByVal e As C1.Win.C1TrueDBGrid.BeforeColUpdateEventArgs) _
            Handles DbGPay.BeforeColUpdate
        Dim nrem As Double
        Dim nAmount As Double
        ' The old value is needed because the totals move by the difference between the old and
        ' new values, not by the new amount.
        Dim oldamt As Double = CDbl(e.OldValue)
        If Not (Me.C1NAmount.Value = 0) Then
            If Me.DbGPay.Bookmark >= 0 Then
                'Check if value in Outstanding = total
                nrem = Val(Me.DbGPay(Me.DbGPay.Bookmark, 3).ToString()) 'Amount Outstanding
                nAmount = CDbl(e.Column.DataColumn.Value)
                '1. Does Not apply payment on clicking - all - handled by double click event
                '2. If value entered = 0 deduct (minus) entry from outstanding and apply amount
                'Reduce Applied _
                'Add to Remaining
                If nAmount = 0 Then
                    'return amount to remaining and to apply
                    Me.nToApply += oldamt
                    Me.nApplied -= oldamt
                ElseIf nAmount < 0 And nrem < 0 Then
                    'minus payment and minus outstanding
                    If nAmount < nrem Then
                        MsgBox("Amount Entered greater then Amount Outstanding!", _
                            MsgBoxStyle.Critical, "Amount Entered Validation")
                        e.Cancel = True
                    ElseIf nAmount > Me.nToApply + oldamt Then
                        MsgBox("Amount Entered greater then Amount left to apply!", _
                            MsgBoxStyle.Critical, "Amount Entered Validation")
                        e.Cancel = True
                    Else
                        Me.nToApply -= nAmount - oldamt
                        Me.nApplied += nAmount - oldamt
                    End If
                Else
                    If nAmount < 0 Then
                        MsgBox("Negative Amount allowed only on Credit balances!", _
                            MsgBoxStyle.Critical, "Amount Entered Validation")
                        e.Cancel = True
                    ElseIf nAmount > nrem Then
                        MsgBox("Amount Entered greater then Amount Outstanding!", _
                            MsgBoxStyle.Critical, "Amount Entered Validation")
                        e.Cancel = True
                    ElseIf nAmount > Me.nToApply + oldamt Then
                        MsgBox("Amount Entered greater then Amount left to apply!", _
                            MsgBoxStyle.Critical, "Amount Entered Validation")
                        e.Cancel = True
                    Else
                        Me.nToApply -= nAmount - oldamt
                        Me.nApplied += nAmount - oldamt
                    End If
                End If
            End If
            Me.nToApply = Round(Me.nToApply, 2)
            Me.nApplied = Round(Me.nApplied, 2)
            LblApply.Text = Format(Me.nToApply, "$###,###,##0.00")
            LblApply.Refresh()
            LblApplied.Text = Format(Me.nApplied, "$###,###,##0.00")
            LblApplied.Refresh()
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking opens the vendor lookup; F5 in the textbox does the same.
    ''' </summary>
    Private Sub TxtVendor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub

    Private Sub TxtVendor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves TxtVendor. It clears cVendCode, then looks up the padded code's NAME
    ''' in VENDOR. On a match it stores the code, shows the name and refreshes the outstanding
    ''' total. An unknown code clears the textbox and a blank one only shows a message. e.Cancel is
    ''' never set, so focus moves on in every case.
    ''' </summary>
    Private Sub TxtVendor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
        Dim cValue, cName, cCode As String
        cValue = Me.TxtVendor.Text.ToString().Trim().ToUpper()
        cVendCode = ""
        If cValue.ToString().Trim.Length > 0 Then
            cValue = SysFunc.FillInSpace(cValue.ToString(), 20)
            cCode = "VENDOR"
            cName = DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", cCode, cValue.ToString(), "NAME", "").ToString().Trim()
            ' A blank NAME counts as not found, so a vendor with an empty name is rejected.
            If cName.ToString().Trim.Length > 0 Then
                cVendCode = cValue.ToString()
                LblVendor.Text = cName.ToString().Trim()
                CheckPayOut()
            Else
                MsgBox("Vendor Code NOT on file!", MsgBoxStyle.Critical, "Vendor Code Validation")
                TxtVendor.Clear()
            End If
        Else
            MsgBox("Blank Vendor Code. Enter valid Vendor Code", MsgBoxStyle.Critical, "Vendor Code Validation")
        End If
    End Sub
    ''' <summary>
    ''' Builds the invoice list printed on the cheque as two identical tables drawn at two heights
    ''' on the page. Each starts with the vendor name, cheque amount and cheque date, then lists the
    ''' applied invoices two to a row, reading their number and date back from PAYABLE by PAYID. For
    ''' example, with three applied invoices, row 2 holds the first two and the left half of row 3
    ''' holds the third.
    ''' </summary>
    Private Sub PrintCheqDetail()
        Dim tPayable As IVistaDBTable = DBFOpen.OpenOneFile("PAYABLE")
        Dim tc As C1.C1Preview.RenderTable = New C1.C1Preview.RenderTable(Pdoc)
        tc.CellStyle.Padding.All = "1mm"
        tc.Style.FontSize = 9
        ' The first six rows form a group that is marked as the page header.
        tc.RowGroups(0, 6).Header = C1.C1Preview.TableHeaderEnum.Page
        tc.Rows(0).Style.TextColor = Color.Black
        tc.Rows(0).Style.BackColor = Color.LightGray
        tc.Style.GridLines.All = C1.C1Preview.LineDef.Default
        tc.Style.GridLines.Horz = C1.C1Preview.LineDef.Default
        tc.Style.GridLines.Vert = C1.C1Preview.LineDef.Default

        tc.Cells(0, 0).Text = "REFERENCE #"
        tc.Cells(0, 1).Text = "INVOICE DATE"
        tc.Cells(0, 2).Text = "AMOUNT PAID"
        tc.Cells(0, 3).Text = "REFERENCE #"
        tc.Cells(0, 4).Text = "INVOICE DATE"
        tc.Cells(0, 5).Text = "AMOUNT PAID"

        tc.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        tc.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        tc.Cols(5).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        tc.Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        tc.Rows(0).Style.FontBold = True
        Dim i, r As Integer
        Dim ntot As Double
        Dim ncol As Boolean = False
        Dim cDateMsg As String = ""
        Dim nrow As Integer
        r = 1
        nrow = Me.DbGPay.Splits(0).Rows.Count
        nrow -= 1
        If Me.C1DCheqDate.ValueIsDbNull = False Then
            cDateMsg = "Cheque Date: " & Format(Me.C1DCheqDate.Value, "MMM dd, yyyy")
        End If
        tc.Cells(r, 0).SpanCols = 6
        ' The code is passed through FillInSpace again so the VENDOR name lookup gets the 20-wide
        ' form.
        cVendCode = SysFunc.FillInSpace(cVendCode.ToString, 20)
        tc.Cells(r, 0).Text = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", cVendCode.ToString(), "NAME", "").ToString.Trim() _
            & "      " & "Cheque Amount: " & Format(Me.C1NAmount.Value, "$###,###,##0.00") & "      " & cDateMsg.ToString.Trim
        r += 1
        For i = 0 To nrow
            ntot = Val(Me.DbGPay(i, 4).ToString()) 'Applied
            ' AndAlso skips the PAYABLE lookup for rows with nothing applied. A row whose PAYID is
            ' not found is left out of the list, although its amount is part of the cheque total.
            If ntot <> 0.0 AndAlso tPayable.Find("PAYID:" & Val(Me.DbGPay(i, 5)), "PAYABLE_PAYID", False, False) Then
                ' ncol records whether the left half of the current row is filled; r advances only
                ' after the right half is written.
                If ncol = False Then
                    tc.Cells(r, 0).Text = DBFOpen.GetStrData(tPayable, "InvoiceNum").ToString().Trim()
                    If Not tPayable.Get("InvDate").IsNull() Then
                        tc.Cells(r, 1).Text = Format(tPayable.Get("InvDate").Value, "MMM dd, yyyy")
                    End If
                    tc.Cells(r, 2).Text = Format(ntot, "$###,###,##0.00")
                    ncol = True
                Else
                    tc.Cells(r, 3).Text = DBFOpen.GetStrData(tPayable, "InvoiceNum").ToString().Trim()
                    If Not tPayable.Get("InvDate").IsNull() Then
                        tc.Cells(r, 4).Text = Format(tPayable.Get("InvDate").Value, "MMM dd, yyyy")
                    End If
                    tc.Cells(r, 5).Text = Format(ntot, "$###,###,##0.00")
                    r += 1
                    ncol = False
                End If
            End If
        Next
        ' The second table repeats the first one line for line.
        Dim tc1 As C1.C1Preview.RenderTable = New C1.C1Preview.RenderTable(Pdoc)
        tc1.CellStyle.Padding.All = "1mm"
        tc1.Style.FontSize = 9
        tc1.RowGroups(0, 6).Header = C1.C1Preview.TableHeaderEnum.Page
        tc1.Rows(0).Style.TextColor = Color.Black
        tc1.Rows(0).Style.BackColor = Color.LightGray
        tc1.Style.GridLines.All = C1.C1Preview.LineDef.Default
        tc1.Style.GridLines.Horz = C1.C1Preview.LineDef.Default
        tc1.Style.GridLines.Vert = C1.C1Preview.LineDef.Default

        tc1.Cells(0, 0).Text = "REFERENCE #"
        tc1.Cells(0, 1).Text = "INVOICE DATE"
        tc1.Cells(0, 2).Text = "AMOUNT PAID"
        tc1.Cells(0, 3).Text = "REFERENCE #"
        tc1.Cells(0, 4).Text = "INVOICE DATE"
        tc1.Cells(0, 5).Text = "AMOUNT PAID"

        tc1.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        tc1.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        tc1.Cols(5).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        tc1.Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        tc1.Rows(0).Style.FontBold = True
        ncol = False
        r = 1
        If Me.C1DCheqDate.ValueIsDbNull = False Then
            cDateMsg = "Cheque Date: " & Format(Me.C1DCheqDate.Value, "MMM dd, yyyy")
        End If

        tc1.Cells(r, 0).SpanCols = 6
        cVendCode = SysFunc.FillInSpace(cVendCode.ToString, 20)
        tc1.Cells(r, 0).Text = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", cVendCode.ToString(), "NAME", "").ToString.Trim() _
            & "      " & "Cheque Amount: " & Format(Me.C1NAmount.Value, "$###,###,##0.00") & "      " & cDateMsg.ToString.Trim
        r += 1
        For i = 0 To nrow
            ntot = Val(Me.DbGPay(i, 4).ToString()) 'Applied
            If ntot <> 0.0 AndAlso tPayable.Find("PAYID:" & Val(Me.DbGPay(i, 5)), "PAYABLE_PAYID", False, False) Then
                If ncol = False Then
                    tc1.Cells(r, 0).Text = DBFOpen.GetStrData(tPayable, "InvoiceNum").ToString().Trim()
                    If Not tPayable.Get("InvDate").IsNull() Then
                        tc1.Cells(r, 1).Text = Format(tPayable.Get("InvDate").Value, "MMM dd, yyyy")
                    End If
                    tc1.Cells(r, 2).Text = Format(ntot, "$###,###,##0.00")
                    ncol = True
                Else
                    tc1.Cells(r, 3).Text = DBFOpen.GetStrData(tPayable, "InvoiceNum").ToString().Trim()
                    If Not tPayable.Get("InvDate").IsNull() Then
                        tc1.Cells(r, 4).Text = Format(tPayable.Get("InvDate").Value, "MMM dd, yyyy")
                    End If
                    tc1.Cells(r, 5).Text = Format(ntot, "$###,###,##0.00")
                    r += 1
                    ncol = False
                End If
            End If
        Next

        ' Whether the licence code matches a fixed value decides the vertical positions of both
        ' tables; the two branches differ by 0.06 to 0.07 inches.
        If SysVar.iLicCode.ToString().Trim().ToUpper() = "<LICENSE_CODE_1>" Then
            Pdoc.RenderDirect(0.28, 3.84, tc)
            Pdoc.RenderDirect(0.28, 7.31, tc1)
        Else
            Pdoc.RenderDirect(0.28, 3.9, tc)
            Pdoc.RenderDirect(0.28, 7.38, tc1)
        End If

        tPayable.Close()
        tPayable.Dispose()
    End Sub
    ''' <summary>
    ''' Renders the cheque into Pdoc and shows it in a preview. Margins and font are set on a
    ''' cleared document, then the header and detail are drawn between StartDoc and EndDoc so both
    ''' land in one document. Pdoc is cleared again after the preview closes.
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

        Dim pView As PreviewNew = New PreviewNew(Pdoc, "Print Cheque", True)
        pView.ShowDialog(Me)
        pView.Dispose()
        Pdoc.Clear()
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Works only when the payment type is CHEQUE and something is applied; any other type does
    ''' nothing and shows no message. The cheque template is copied into the data folder if it is
    ''' not there yet. The cheque is previewed before posting runs, so a post that is refused for
    ''' imbalance or declined by the user still follows a cheque already shown.
    ''' </summary>
    Private Sub BtnCheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCheque.Click
        If Me.CmbPayType.Text.ToString().Trim().ToUpper() = "CHEQUE" Then
            If Me.nApplied > 0 Then
                ' iDataFilePath is joined directly to the file name, so it has to end with a path
                ' separator.
                If System.IO.File.Exists(sysvar.iDataFilePath & "CHEQ_VSI.FLXR") = False Then
                    System.IO.File.Copy(Application.StartupPath & "\CHEQ_VSI.FLXR", sysvar.iDataFilePath & "CHEQ_VSI.FLXR")
                End If
                PrintCheque()
                BtnPost_Click(sender, e)
            Else
                MsgBox("Apply payment to outstanding Invoices! Zero amount applied", MsgBoxStyle.Information, "Print Cheque")
            End If

        End If
    End Sub
    ''' <summary>
    ''' Draws the cheque date, the amount in words, the amount in figures and the vendor's name and
    ''' address. The FlexReport template is loaded only to read the Top and Left of its named text
    ''' fields. Those fields are blanked and never rendered; each value is drawn at its field's
    ''' position with RenderDirectText.
    ''' </summary>
    Private Sub PrintChequeHeader()
        Dim doitonemore As Boolean = True
        Dim NextSqlString As String
        Dim icnt As Integer

        Dim ncheck As Double
        Dim cheqdollars As String
        Dim cheqdate As Date
        Dim aFont As New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        Dim bFont As New Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        Me.C1RepCheq = New C1.Win.FlexReport.C1FlexReport
        Me.C1RepCheq.Load(SysVar.iDataFilePath & "CHEQ_VSI.FLXR", "CHEQUE_DATE")

        DirectCast(Me.C1RepCheq.Fields("CHEQUEDATE"), C1.Win.FlexReport.TextField).Text = ""
        DirectCast(Me.C1RepCheq.Fields("WRITE_DOLL"), C1.Win.FlexReport.TextField).Text = ""
        DirectCast(Me.C1RepCheq.Fields("AMOUNT_NUM"), C1.Win.FlexReport.TextField).Text = ""
        DirectCast(Me.C1RepCheq.Fields("PAYEE"), C1.Win.FlexReport.TextField).Text = ""
        DirectCast(Me.C1RepCheq.Fields("ADDRESS1"), C1.Win.FlexReport.TextField).Text = ""
        DirectCast(Me.C1RepCheq.Fields("ADDRESS2"), C1.Win.FlexReport.TextField).Text = ""
        DirectCast(Me.C1RepCheq.Fields("CITYPROV"), C1.Win.FlexReport.TextField).Text = ""
        ncheck = CDbl(Me.C1NAmount.Value)
        ncheck = Round(ncheck, 2)

        If Me.C1DCheqDate.ValueIsDbNull = False Then
            cheqdate = CDate(Me.C1DCheqDate.Value)
        Else
            cheqdate = Now.Date
        End If
        Dim Xp As Double
        Dim Ypos As Double
        With DirectCast(Me.C1RepCheq.Fields("CHEQUEDATE"), C1.Win.FlexReport.TextField)
            ' Top and Left are in twips, 1440 to the inch, and 575 twips are added before
            ' dividing. A field at Top 1440 lands at (1440 + 575) / 1440, about 1.40 inches. Xp
            ' holds the vertical value and Ypos the horizontal one, so Ypos goes first as the x
            ' argument.
            Xp = .Top + 575
            Xp = Xp / 1440 ' Converts form TWIPS to .Inches
            Ypos = .Left + 575
            Ypos = Ypos / 1440 ' Converts form TWIPS to .Inches
        End With

        ' The date and the amount in figures use the 10-point font; the words and address use the
        ' 9-point font.
        Pdoc.Style.Font = bFont
        Pdoc.RenderDirectText(Ypos, Xp, Format(cheqdate.Date, "MMM dd, yyyy"), 2, 0.2, Me.Pdoc.Style)
        Pdoc.Style.Font = aFont
        Pdoc.Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        ' DollText.Write_Num receives the amount already rounded to cents.
        cheqdollars = DollText.Write_Num(ncheck).ToString.Trim
        With DirectCast(Me.C1RepCheq.Fields("WRITE_DOLL"), C1.Win.FlexReport.TextField)
            Xp = .Top + 575
            Xp = Xp / 1440 ' Converts form TWIPS to .Inches
            Ypos = .Left + 575
            Ypos = Ypos / 1440 ' Converts form TWIPS to .Inches
        End With
        Pdoc.RenderDirectText(Ypos, Xp, cheqdollars.ToString.Trim, 6.81, 0.2, Me.Pdoc.Style)

        Pdoc.Style.Font = bFont
        With DirectCast(Me.C1RepCheq.Fields("AMOUNT_NUM"), C1.Win.FlexReport.TextField)
            Xp = .Top + 575
            Xp = Xp / 1440 ' Converts form TWIPS to .Inches
            Ypos = .Left + 575
            Ypos = Ypos / 1440 ' Converts form TWIPS to .Inches
        End With
        ' A fixed licence code decides whether the amount in figures gets a dollar sign.
        If SysVar.iLicCode.ToString().Trim().ToUpper() = "<LICENSE_CODE_2>" Then
            Pdoc.RenderDirectText(Ypos, Xp, Format(ncheck, "$###,###,##0.00"), 0.75, 0.2, Me.Pdoc.Style)
        Else
            Pdoc.RenderDirectText(Ypos, Xp, Format(ncheck, "###,###,##0.00"), 0.75, 0.2, Me.Pdoc.Style)
        End If

        Dim cCity As String
        Dim dp As New DataSet
        Dim dpa As VistaDBDataAdapter

        ' The code is trimmed and passed through FillInSpace so the @VENDOR parameter has the form
        ' used when it was validated.
        cVendCode = Me.cVendCode.ToString().Trim.ToUpper
        cVendCode = SysFunc.FillInSpace(cVendCode.ToString(), 20)
        NextSqlString = "SELECT VENDOR, NAME, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE FROM VENDOR WHERE VENDOR = @VENDOR"
        Do While doitonemore = True
            Try
                dpa = New VistaDBDataAdapter
                dpa.SelectCommand = New VistaDBCommand(NextSqlString.ToString(), sysvar.TConn)
                dpa.SelectCommand.Parameters.AddWithValue("@VENDOR", cVendCode.ToString())
                dpa.Fill(dp, "VENDOR")
                doitonemore = False
                dpa.Dispose()
            Catch Sqlerr As Exception
                If MsgBox(Sqlerr.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Employee Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    doitonemore = False
                    ' After a cancel the VENDOR table is empty, so no payee or address is drawn.
                    If Not dp.Tables.Contains("VENDOR") Then dp.Tables.Add("VENDOR")
                End If
            End Try
        Loop

        With dp.Tables("VENDOR")
            For icnt = 0 To .Rows.Count - 1
                With DirectCast(Me.C1RepCheq.Fields("PAYEE"), C1.Win.FlexReport.TextField)
                    Xp = .Top + 575
                    Xp = Xp / 1440 ' Converts form TWIPS to .Inches
                    Ypos = .Left + 575
                    Ypos = Ypos / 1440 ' Converts form TWIPS to .Inches
                End With
                Pdoc.RenderDirectText(Ypos, Xp, dp.Tables("VENDOR").Rows(icnt).Item("NAME").ToString.Trim(), 2.78, 0.2, Me.Pdoc.Style)
                With DirectCast(Me.C1RepCheq.Fields("ADDRESS1"), C1.Win.FlexReport.TextField)
                    Xp = .Top + 575
                    Xp = Xp / 1440 ' Converts form TWIPS to .Inches
                    Ypos = .Left + 575
                    Ypos = Ypos / 1440 ' Converts form TWIPS to .Inches
                End With
                Pdoc.RenderDirectText(Ypos, Xp, dp.Tables("VENDOR").Rows(icnt).Item("ADDR1").ToString.Trim(), 2.78, 0.2, Me.Pdoc.Style)
                cCity = SysFunc.CityProv(dp.Tables("VENDOR").Rows(icnt).Item("CITY").ToString(), _
                dp.Tables("VENDOR").Rows(icnt).Item("PROVINCE").ToString(), dp.Tables("VENDOR").Rows(icnt).Item("POSTALCODE").ToString())
                ' When there is a second address line, ADDR2 goes in the ADDRESS2 slot and the
                ' city line in CITYPROV. Without one, the city line moves up into the ADDRESS2
                ' slot so no gap is left.
                If dp.Tables("VENDOR").Rows(icnt).Item("ADDR2").ToString().Trim.Length > 0 Then
                    With DirectCast(Me.C1RepCheq.Fields("ADDRESS2"), C1.Win.FlexReport.TextField)
                        Xp = .Top + 575
                        Xp = Xp / 1440 ' Converts form TWIPS to .Inches
                        Ypos = .Left + 575
                        Ypos = Ypos / 1440 ' Converts form TWIPS to .Inches
                    End With
                    Pdoc.RenderDirectText(Ypos, Xp, dp.Tables("VENDOR").Rows(icnt).Item("ADDR2").ToString.Trim(), 2.78, 0.2, Me.Pdoc.Style)
                    With DirectCast(Me.C1RepCheq.Fields("CITYPROV"), C1.Win.FlexReport.TextField)
                        Xp = .Top + 575
                        Xp = Xp / 1440 ' Converts form TWIPS to .Inches
                        Ypos = .Left + 575
                        Ypos = Ypos / 1440 ' Converts form TWIPS to .Inches
                    End With
                    Pdoc.RenderDirectText(Ypos, Xp, cCity.ToString.Trim, 2.78, 0.2, Me.Pdoc.Style)
                Else
                    With DirectCast(Me.C1RepCheq.Fields("ADDRESS2"), C1.Win.FlexReport.TextField)
                        Xp = .Top + 575
                        Xp = Xp / 1440 ' Converts form TWIPS to .Inches
                        Ypos = .Left + 575
                        Ypos = Ypos / 1440 ' Converts form TWIPS to .Inches
                    End With
                    Pdoc.RenderDirectText(Ypos, Xp, cCity.ToString.Trim, 2.78, 0.2, Me.Pdoc.Style)
                End If
            Next
        End With

        dp.Dispose()
        aFont.Dispose()
        bFont.Dispose()
        ' Only the template object is disposed; everything drawn stays in Pdoc.
        Me.C1RepCheq.Dispose()
    End Sub

End Class
