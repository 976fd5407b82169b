Option Compare Text
Option Explicit On

Imports VistaDB.Provider
Imports C1.Win.C1Input
Imports System.ComponentModel

''' <summary>
''' Form that records a payment against the deductible still owing on one invoice. Load works out
''' what is outstanding from INVOICE and TRANS, and Save writes a CASH row and a matching TRANS
''' payment row that share one transaction number.
''' </summary>
Public Class DedPay

    ''' <summary>
    ''' Invoice number set by the Friend constructor. Every query here filters on it, and both
    ''' posted rows store it.
    ''' </summary>
    Private nInvoice As Long
    ''' <summary>
    ''' Customer id copied from the invoice row in ReturnInvoiceDeductible. Before it is used in
    ''' CCNUM and CUSTOMER lookups it is trimmed and passed through FillInSpace with width 20.
    ''' </summary>
    Private cCustCode As String
    ''' <summary>
    ''' Deductible still owing, set by LoadData. It is the ceiling for the amount field in
    ''' C1NAmount_Validating and PostTots.
    ''' </summary>
    Private nOutStand As Double

    Public Sub New()
        MyBase.New()

        InitializeComponent() 'required by VB
    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor first, so InitializeComponent has built the controls
    ''' before the invoice number is stored.
    ''' </summary>
    Friend Sub New(ByVal nInv As Long)
        Me.New()

        Me.nInvoice = nInv
    End Sub

    ''' <summary>
    ''' Returns the invoice deductible plus any tax the invoice marks as included: DEDUCTIBLE, plus
    ''' GST when INCGST is true, plus PST when INCPST is true. For example, deductible 500, GST 25,
    ''' PST 35, INCGST true and INCPST false give 525. As side effects it sets cCustCode and may set
    ''' TxtPaidBy.
    ''' </summary>
    Private Function ReturnInvoiceDeductible() As Double

        ReturnInvoiceDeductible = Nothing

        Dim nInvDeduct As Double = 0

        Dim bOpenFile As Boolean = True
        Dim DaTaCnt As VistaDBDataAdapter, ds As DataSet, cSQLStr As String, CC As Integer

        ds = New DataSet

        cSQLStr = "SELECT INVOICE, CUST_ID, INCGST, INCPST, DEDUCTIBLE, PST, GST, INSURED FROM INVOICE " & _
                  "WHERE INVOICE = " & nInvoice

        ' Retry loop. On an error the user can retry the query. Cancel ends the loop and adds an
        ' empty INVOICE table, so the row loop below runs zero times and 0 is returned.
        Do While bOpenFile
            Try
                DaTaCnt = New VistaDBDataAdapter
                DaTaCnt.SelectCommand = New VistaDBCommand(cSQLStr.ToString, SysVar.TConn)

                DaTaCnt.Fill(ds, "INVOICE")

                bOpenFile = False
                DaTaCnt.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bOpenFile = False
                    If Not ds.Tables.Contains("INVOICE") Then ds.Tables.Add("INVOICE")
                End If
            End Try
        Loop

        ' If several rows matched, each pass overwrites nInvDeduct and cCustCode, so the last
        ' row's values are the ones kept.
        For CC = 0 To ds.Tables("INVOICE").Rows.Count - 1

            ' Only a non-blank insured name replaces the paid-by text. DedPay_Load assigns the
            ' company name to TxtPaidBy after LoadData returns, so this value does not stay.
            If ds.Tables("INVOICE").Rows(CC).Item("INSURED").ToString.Trim.Length > 0 Then
                TxtPaidBy.Text = ds.Tables("INVOICE").Rows(CC).Item("INSURED").ToString.Trim
            End If

            cCustCode = ds.Tables("INVOICE").Rows(CC).Item("CUST_ID").ToString.Trim

            ' The Object column value is compared with True through late binding, because Option
            ' Strict is not turned on here.
            If ds.Tables("INVOICE").Rows(CC).Item("INCGST") = True Then  'IF INVOICE IS INCLUSIVE

                nInvDeduct = ds.Tables("INVOICE").Rows(CC).Item("DEDUCTIBLE") + ds.Tables("INVOICE").Rows(CC).Item("GST")

                If ds.Tables("INVOICE").Rows(CC).Item("INCPST") = True Then
                    nInvDeduct += ds.Tables("INVOICE").Rows(CC).Item("PST")
                End If
            Else
                nInvDeduct = ds.Tables("INVOICE").Rows(CC).Item("DEDUCTIBLE")

                If ds.Tables("INVOICE").Rows(CC).Item("INCPST") = True Then
                    nInvDeduct += ds.Tables("INVOICE").Rows(CC).Item("PST")
                End If
            End If

        Next CC

        ds.Dispose()

        Return nInvDeduct
    End Function

    ''' <summary>
    ''' Computes the outstanding deductible and prepares the controls. It returns False when the
    ''' user cancels the TRANS query or nothing is found owing, and DedPay_Load then calls
    ''' BtnCancel_Click.
    ''' </summary>
    Private Function LoadData() As Boolean

        LoadData = False

        Dim nTransBalance As Double = 0
        Dim nTransDeduct As Double = 0
        Dim nInvDeduct As Double = 0
        nInvDeduct = ReturnInvoiceDeductible()
        ' Rounded to cents so it compares at the same precision as the rounded transaction sums
        ' below.
        nInvDeduct = Math.Round(nInvDeduct, 2)

        Dim nCnt As Long, CC As Integer

        nTransBalance = 0
        nCnt = 0

        Dim bOpenFile As Boolean = True

        Dim DaTaCnt As VistaDBDataAdapter, ds As DataSet, cSQLStr As String

        ds = New DataSet

        ' Every TRANS row for the invoice is summed whatever its TRANSTYPE. TOTAL gives the
        ' running invoice balance, and DEDUCTIBLE gives the deductible already paid.
        cSQLStr = "SELECT INVOICE, DEDUCTIBLE, DEDPAY, TRANSTYPE, TOTAL FROM TRANS " & _
                  "WHERE INVOICE = " & nInvoice

        Do While bOpenFile
            Try
                DaTaCnt = New VistaDBDataAdapter
                DaTaCnt.SelectCommand = New VistaDBCommand(cSQLStr.ToString, SysVar.TConn)

                DaTaCnt.Fill(ds, "TRANS")

                bOpenFile = False
                DaTaCnt.Dispose()
            Catch ex As Exception
                ' Unlike the other loaders, Cancel here leaves the function at once with False.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "A/R Transactions Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Return False
                End If
            End Try
        Loop

        For CC = 0 To ds.Tables("TRANS").Rows.Count - 1

            nTransBalance += ds.Tables("TRANS").Rows(CC).Item("TOTAL")

            nTransDeduct += ds.Tables("TRANS").Rows(CC).Item("DEDUCTIBLE")

        Next CC

        ds.Dispose()

        nTransBalance = Math.Round(nTransBalance, 2)
        nTransDeduct = Math.Round(nTransDeduct, 2)

        nOutStand = 0

        ' A balance from -0.05 (exclusive) up to 0.05 counts as settled, so nothing is
        ' outstanding. Otherwise an amount is owed only when the balance covers the invoice
        ' deductible and the deductible already paid does not exceed it. For example, deductible
        ' 525, balance 1200 and paid 200 give 325; with a balance of 400, the outstanding amount
        ' stays 0.
        If Not (nTransBalance > -0.05 And nTransBalance <= 0.05) Then
            If nInvDeduct <= nTransBalance Then

                If nTransDeduct <= nInvDeduct Then
                    nOutStand = nInvDeduct - nTransDeduct

                    ' nCnt records that the outstanding branch was reached. When the paid amount
                    ' equals the deductible, nCnt still becomes 1 while nOutStand is 0.
                    nCnt += 1
                    C1NAmount.Value = nOutStand
                End If
            End If
        End If

        C1NAmount.Value = nOutStand

        ' The card controls stay disabled until CmbPayType_Validating finds a pay type whose
        ' REQNUMBER is set.
        C1CCardList.Enabled = False
        CmbMonth.Enabled = False
        CmbYear.Enabled = False
        BtnCard.Enabled = False

        LblOwe.Text = "Total Deductible Outstanding: " & Format(nOutStand, "$###,###,##0.00")

        ' Nothing owing: the user is told and the amount and label are blanked. LoadData keeps its
        ' initial False, so the form is cancelled.
        If nCnt = 0 Then
            MsgBox("Invoice Deductible Paid for", MsgBoxStyle.OkOnly, "Check for Outstanding Balance")
            C1NAmount.Value = 0
            LblOwe.Text = "Total Deductible Outstanding: "
            CmbPayType.Focus()
            Exit Function
        End If

        ' Cheque date defaults to today, and the transaction date defaults to the posting date
        ' held in SysVar.
        C1DChequeDate.Value = Date.Now.Date
        C1DTransDate.Value = SysVar.dPostDate.Date

        ' Pay types are loaded only on the owing path, so the combo stays empty when the invoice
        ' is already paid.
        LoadPayType()

        LoadData = True

    End Function

    ''' <summary>
    ''' Fills the card list with the current customer's stored cards for the given pay type. Both
    ''' keys are trimmed and then passed through FillInSpace with width 20 before the query. Each
    ''' row becomes "number;expiry;cvv", which splits across the three columns titled by
    ''' AddItemTitles.
    ''' </summary>
    Private Sub LoadCardNumber(ByVal cPayType As String)

        Dim bOpenFile As Boolean = True
        Dim DaTaCnt As VistaDBDataAdapter, ds As DataSet, cSQLStr As String, CC As Integer

        cCustCode = cCustCode.ToString.Trim
        cPayType = cPayType.ToString.Trim

        cCustCode = FillInSpace(cCustCode.ToString, 20)
        cPayType = FillInSpace(cPayType.ToString, 20)

        C1CCardList.ClearItems()

        C1CCardList.AddItemTitles("CARD NUMBER;EXPIRY;CVV")

        C1CCardList.ColumnWidth = 220

        ds = New DataSet

        cSQLStr = "SELECT * FROM CCNUM WHERE CUST_ID = " & PrepareStr(cCustCode.ToString) & _
                  " AND PAYTYPE = " & PrepareStr(cPayType.ToString) & " ORDER BY PAYTYPE"

        Do While bOpenFile
            Try
                DaTaCnt = New VistaDBDataAdapter
                DaTaCnt.SelectCommand = New VistaDBCommand(cSQLStr.ToString, SysVar.TConn)

                DaTaCnt.Fill(ds, "CCNUM")

                bOpenFile = False
                DaTaCnt.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Credit Card Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bOpenFile = False
                    ' On Cancel an empty table is added, so the list ends up holding only its
                    ' column titles.
                    If Not ds.Tables.Contains("CCNUM") Then ds.Tables.Add("CCNUM")
                End If
            End Try
        Loop

        For CC = 0 To ds.Tables("CCNUM").Rows.Count - 1

            C1CCardList.AddItem(ds.Tables("CCNUM").Rows(CC).Item("CCNUMBER").ToString & ";" & ds.Tables("CCNUM").Rows(CC).Item("EXPIRYDATE").ToString & ";" & ds.Tables("CCNUM").Rows(CC).Item("CVV").ToString)
        Next CC

        ds.Dispose()

    End Sub

    ''' <summary>
    ''' Loads every pay type into CmbPayType and preselects CHEQUE.
    ''' </summary>
    Private Sub LoadPayType()

        Dim bOpenFile As Boolean = True

        Dim DaTaCnt As VistaDBDataAdapter, ds As DataSet, cSQLStr As String, CC As Integer

        ds = New DataSet

        cSQLStr = "SELECT * FROM PAYTYPE ORDER BY PAYTYPE"

        Do While bOpenFile
            Try
                DaTaCnt = New VistaDBDataAdapter
                DaTaCnt.SelectCommand = New VistaDBCommand(cSQLStr.ToString, SysVar.TConn)

                DaTaCnt.Fill(ds, "PAYTYPE")

                bOpenFile = False
                DaTaCnt.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bOpenFile = False
                    If Not ds.Tables.Contains("PAYTYPE") Then ds.Tables.Add("PAYTYPE")
                End If
            End Try
        Loop
        For CC = 0 To ds.Tables("PAYTYPE").Rows.Count - 1

            CmbPayType.Items.Add(ds.Tables("PAYTYPE").Rows(CC).Item("PAYTYPE").ToString)
        Next CC

        ' The literal is padded with spaces to 20 characters, the width FillInSpace is given
        ' elsewhere. If no item matches exactly, FindStringExact returns -1 and nothing is
        ' selected.
        CmbPayType.SelectedIndex = CmbPayType.FindStringExact("CHEQUE              ")

        ds.Dispose()

    End Sub

    ''' <summary>
    ''' Validates and posts the payment. It returns False when the amount exceeds the outstanding
    ''' deductible or the user declines. An amount of zero or less skips posting but still returns
    ''' True, so BtnSave_Click closes the form with OK. The steps run in this order: CASH row, TRANS
    ''' row, offset, invoice balance, credit limit, then an optional receipt.
    ''' </summary>
    Private Function PostTots() As Boolean
        Dim nTranBalance As Double

        PostTots = False

        nTranBalance = 0

        If C1NAmount.Value > 0 Then

            nTranBalance = C1NAmount.Value

            ' Both the entered amount and the outstanding amount pass through MyRounding before
            ' they are compared.
            If MyRounding(nTranBalance) > MyRounding(nOutStand) Then  'getting payment amount bigger than owing

                MsgBox("Can NOT Post - Amount Entered more than Deductible Outstanding on Invoice", MsgBoxStyle.Critical, "Payment and Amount Received Validation")
                Return False
            End If

            If MsgBox("Post Payment Entered?", MsgBoxStyle.YesNo, "Post Payment") = MsgBoxResult.No Then
                Return False
            End If

            Cursor.Current = Cursors.WaitCursor

            Dim bOpenFile As Boolean = True
            Dim TransFile As VistaDB.DDA.IVistaDBTable
            Dim CashFile As VistaDB.DDA.IVistaDBTable
            Dim nTransNo As Long

            ' One id is taken before anything is written. The CASH row, the TRANS row, PostOffset
            ' and the receipt form all use it, which ties them together.
            nTransNo = ReturnNextInt64Id("TRANS", "TRANSNO")

            ' The body runs once: Exit Do at its end leaves the loop after a single pass.
            Do While bOpenFile
                TransFile = OpenOneFile("TRANS")
                CashFile = OpenOneFile("CASH")
                ' Each table write follows Insert, Put calls, Post, then Unlock of the posted row.
                ' A null date picker falls back to today's date.
                CashFile.Insert()
                CashFile.PutString("Cust_Id", cCustCode.ToString.Trim.ToUpper)
                If C1DTransDate.ValueIsDbNull = False Then
                    CashFile.PutDateTime("TransDate", C1DTransDate.Value)
                Else
                    CashFile.PutDateTime("TransDate", Date.Now.Date)
                End If
                If C1DChequeDate.ValueIsDbNull = False Then
                    CashFile.PutDateTime("CheqDate", C1DChequeDate.Value)
                Else
                    CashFile.PutDateTime("CheqDate", Date.Now.Date)
                End If
                CashFile.PutString("PayType", CmbPayType.Text.ToString.ToUpper)
                CashFile.PutInt64("TransNo", nTransNo)
                CashFile.PutString("CheqNo", TxtCheqNo.Text.ToString.Trim.ToUpper)
                CashFile.PutString("Notes", TxtNotes.Text.ToString.Trim)
                CashFile.PutString("PaidBy", TxtPaidBy.Text.ToString.Trim)
                CashFile.PutDouble("Amount", C1NAmount.Value)
                CashFile.PutDouble("DepInc", 0)
                CashFile.PutBoolean("DedPay", True)
                CashFile.PutString("CCNumber", TxtCCNumber.Text.ToString.Trim)
                Dim ExpiryDate As String
                ' Stored as the month text, a slash and the year text. With both combos empty this
                ' is just "/".
                ExpiryDate = CmbMonth.Text.ToString.Trim & "/" & CmbYear.Text.ToString.Trim
                CashFile.PutString("ExpiryDate", ExpiryDate.ToString.Trim)
                CashFile.Post()
                CashFile.Unlock(CashFile.CurrentRow.RowId)
                ' The amount was checked to be above zero, so this branch runs on every post. The
                ' TRANS row stores the payment as a negative TOTAL with a positive DEDUCTIBLE, and
                ' those are the columns LoadData sums next time. Paying 325, for example, lowers
                ' the balance by 325 and raises the deductible paid by 325.
                If nTranBalance <> 0 Then
                    nTranBalance *= -1
                    TransFile.Insert()
                    TransFile.PutString("Cust_Id", cCustCode.ToString.Trim.ToUpper)
                    TransFile.PutInt64("TransNo", nTransNo)
                    TransFile.PutString("TransType", "P")
                    If Not C1DTransDate.ValueIsDbNull Then
                        TransFile.PutDateTime("TransDate", C1DTransDate.Value)
                    Else
                        TransFile.PutDateTime("TransDate", Date.Now.Date)
                    End If
                    TransFile.PutInt64("Invoice", nInvoice)
                    TransFile.PutDouble("Gst", 0)
                    TransFile.PutDouble("Pst", 0)
                    TransFile.PutDouble("Deductible", C1NAmount.Value)
                    TransFile.PutDouble("Total", nTranBalance)
                    TransFile.PutBoolean("DedPay", True)
                    TransFile.PutString("PayType", CmbPayType.Text.ToString.ToUpper)
                    TransFile.PutString("CheqNo", TxtCheqNo.Text.ToString.Trim.ToUpper)
                    TransFile.PutBoolean("ReOpen", False)
                    If Not C1DChequeDate.ValueIsDbNull Then
                        TransFile.PutDateTime("CheqDate", C1DChequeDate.Value)
                    Else
                        TransFile.PutDateTime("CheqDate", Date.Now.Date)
                    End If
                    TransFile.PutString("Notes", TxtNotes.Text.ToString.Trim)
                    TransFile.PutBoolean("DedPay", True)
                    TransFile.PutString("UserId", SysVar.iUserId.ToString.Trim)
                    TransFile.PutDateTime("ChgDate", Now)
                    TransFile.Post()
                    TransFile.Unlock(TransFile.CurrentRow.RowId)
                    ' The sign is flipped back, so PostOffset receives the positive amount.
                    PostOffset(cCustCode.ToString, nTransNo, nInvoice, (nTranBalance * -1), "P", "PAYMENT")
                End If
                TransFile.Close()
                CashFile.Close()
                CashFile.Dispose()
                TransFile.Dispose()
                ' These recalculations run after both tables are closed and disposed.
                PostInvoiceBalanceAmt(nInvoice, Now.Date, False)
                UpdateCreditLimit(cCustCode.ToString)
                If MsgBox("Print Deductible Payment Receipt?", MsgBoxStyle.YesNo, "Print Receipt") = MsgBoxResult.Yes Then

                    Dim NForm As New PrPayRec(nTransNo)
                    NForm.ShowDialog(Me)
                    NForm.Dispose()
                End If
                Exit Do
            Loop
            Cursor.Current = Cursors.Default
        End If

        Return True

    End Function

    ''' <summary>
    ''' Clears the fields when the form closes and asks the garbage collector to run.
    ''' </summary>
    Private Sub DedPay_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        nInvoice = Nothing
        cCustCode = Nothing
        nOutStand = Nothing

        GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter moves focus like Tab. The key press is suppressed so the focused control never sees
    ''' Enter.
    ''' </summary>
    Private Sub DedPay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub DedPay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        cCustCode = ""

        SysVar.iDispArList = True

        ToolTip.SetToolTip(CmbPayType, "Select Type of Payment received")
        ToolTip.SetToolTip(TxtNotes, "Enter comments regarding this payment")
        ToolTip.SetToolTip(C1DChequeDate, "Enter Date on the Cheque")
        ToolTip.SetToolTip(TxtCheqNo, "Enter Cheque or Payment reference #")
        ToolTip.SetToolTip(TxtPaidBy, "Enter Name payment received from")
        ToolTip.SetToolTip(C1DTransDate, "Enter Date of Transaction / Payment Date")
        ToolTip.SetToolTip(C1NAmount, "Enter Payment Amount")
        ToolTip.SetToolTip(BtnCancel, "Cancel this Customer Payment and exit Deductible payment screen")
        ToolTip.SetToolTip(BtnSave, "Save and Post Payment entered")

        ToolTip.SetToolTip(C1CCardList, "Select Card Number from List")
        ToolTip.SetToolTip(TxtCCNumber, "Enter Credit Card Number")
        ToolTip.SetToolTip(CmbMonth, "Select Card Expiry Month")
        ToolTip.SetToolTip(CmbYear, "Select Card Expiry Year")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Invoice Deductible Payment Screen")

        Dim c As Integer
        Dim cTempVar As String
        ' Fills the year list with 2000 through 2049. Str puts a leading space before positive
        ' numbers, and Trim removes it.
        c = 2000
        For n As Integer = 1 To 50
            cTempVar = Str(c).ToString.Trim
            CmbYear.Items.Add(cTempVar)
            c += 1
        Next n

        ' A failed load sets DialogResult to No through BtnCancel_Click. The lines below still run
        ' before the handler returns.
        If LoadData() = False Then
            BtnCancel_Click(sender, e)
        End If

        cCustCode = cCustCode.ToString.Trim
        ' Padded the same way as in LoadCardNumber before the CUSTOMER lookup of the company name.
        cCustCode = FillInSpace(cCustCode.ToString, 20)
        LblCompany.Text = ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustCode.ToString, "COMPANY", "")

        TxtPaidBy.Text = LblCompany.Text.ToString.Trim
        TxtNotes.Text = "Deductible Payment"
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Clears the shared return value on cancel, so the caller finds no result in
        ' SysVar.iRetVal.
        SysVar.iRetVal = ""
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' DialogResult is set only when PostTots succeeds. A failed or declined post leaves the
        ' form open.
        If PostTots() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub C1NAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NAmount.Validating
        ' Clamps an amount that is too large down to the outstanding figure. e.Cancel is not set,
        ' so focus still moves on; PostTots repeats the check.
        If C1NAmount.Value > nOutStand Then
            MsgBox("Payment Amount entered more then Deductible Outstanding on Invoice.", MsgBoxStyle.Critical, "Payment Amount Validation")
            C1NAmount.Value = nOutStand
        End If
    End Sub

    ''' <summary>
    ''' When the typed pay type has REQNUMBER set, this enables the card controls and loads the
    ''' customer's cards for that type; otherwise it clears and disables them. A blank pay type
    ''' leaves the controls as they are.
    ''' </summary>
    Private Sub CmbPayType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmbPayType.Validating

        Dim cFld As String = CmbPayType.Text.ToString.Trim

        If cFld.ToString.Length > 0 Then
            cFld = FillInSpace(cFld.ToString, 20)

            Dim bOpenFile As Boolean = True
            Dim DaTaCnt As VistaDBDataAdapter, ds As DataSet, cSQLStr As String, CC As Integer, bRec As Boolean

            ds = New DataSet

            cSQLStr = "SELECT PAYTYPE, REQNUMBER FROM PAYTYPE WHERE PAYTYPE = " & PrepareStr(cFld.ToString)

            Do While bOpenFile
                Try
                    DaTaCnt = New VistaDBDataAdapter
                    DaTaCnt.SelectCommand = New VistaDBCommand(cSQLStr.ToString, SysVar.TConn)

                    DaTaCnt.Fill(ds, "PAYTYPE")

                    bOpenFile = False
                    DaTaCnt.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        bOpenFile = False
                        If Not ds.Tables.Contains("PAYTYPE") Then ds.Tables.Add("PAYTYPE")
                    End If
                End Try
            Loop

            bRec = False

            ' The last matching row decides. If no row matches, bRec stays False.
            For CC = 0 To ds.Tables("PAYTYPE").Rows.Count - 1

                bRec = ds.Tables("PAYTYPE").Rows(CC).Item("REQNUMBER")

            Next CC

            ds.Dispose()

            If bRec = True Then

                C1CCardList.Enabled = True
                CmbMonth.Enabled = True
                CmbYear.Enabled = True
                BtnCard.Enabled = True

                LoadCardNumber(cFld.ToString)

                Exit Sub
            Else

                C1CCardList.ClearItems()

                C1CCardList.Enabled = False
                CmbMonth.Enabled = False
                CmbYear.Enabled = False
                BtnCard.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected card number into TxtCCNumber and splits the expiry column. For text
    ''' shaped MM/YYYY, characters 1-2 give the month and characters 4-7 give the year. Expiry text
    ''' shorter than 7 characters leaves the month and year combos unchanged.
    ''' </summary>
    Private Sub C1CCardList_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1CCardList.Validating
        If C1CCardList.ListCount <= 0 OrElse C1CCardList.SelectedIndex < 0 Then Exit Sub

        Dim cCardNumber As String = C1CCardList.Columns(0).CellText(C1CCardList.SelectedIndex).ToString
        TxtCCNumber.Text = cCardNumber.ToString

        Dim cExpiryMonth As String = C1CCardList.Columns(1).CellText(C1CCardList.SelectedIndex).ToString
        Dim cExpiryYear As String = cExpiryMonth.ToString

        If cExpiryMonth.ToString.Length < 7 Then Exit Sub

        cExpiryMonth = Mid(cExpiryMonth.ToString, 1, 2)
        cExpiryYear = Mid(cExpiryYear.ToString, 4, 4)

        'Populate Combo Box
        CmbMonth.SelectedIndex = CmbMonth.FindStringExact(cExpiryMonth.ToString)
        CmbYear.SelectedIndex = CmbYear.FindStringExact(cExpiryYear.ToString)
    End Sub

    ''' <summary>
    ''' Needs write access to customer maintenance. Save and Cancel are disabled while the card form
    ''' is open. On OK, SysVar.iRetVal holds a CCID whose PAYTYPE is looked up, so nCCID holds a pay
    ''' type, and that value reloads the list.
    ''' </summary>
    Private Sub BtnCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCard.Click
        If ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") = False Then Exit Sub

        Dim NewForm As New FrmCCard(0, cCustCode.ToString, True)

        BtnSave.Enabled = False
        BtnCancel.Enabled = False

        If NewForm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

            Dim nCCID As String = ReturnNameOrDecription64("CCNUM", "CCID", CLng(Val(SysVar.iRetVal)), "PAYTYPE", "")

            If nCCID.ToString.Trim.Length > 0 Then
                nCCID = FillInSpace(nCCID.ToString, 20)
                LoadCardNumber(nCCID.ToString)
            End If
        End If
        NewForm.Dispose()

        BtnSave.Enabled = True
        BtnCancel.Enabled = True

    End Sub

    ''' <summary>
    ''' Checks for an expired card only when a year is selected and a card number is present. A year
    ''' later than the current year exits early. Otherwise the card counts as expired when the year
    ''' is earlier or the month number is below the current month, for example month 5 while the
    ''' current month is 6. The result is only a warning: e.Cancel is left untouched.
    ''' </summary>
    Private Sub CmbYear_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmbYear.Validating

        If CmbYear.SelectedIndex < 0 Or TxtCCNumber.Text.ToString.Trim.Length = 0 Then Exit Sub

        Dim d As Date = Now 'setting obs
        d = d.Date 'converting to date with no time ie. 2/1/2008 12:51pm will be 2/1/2008 00:00:00

        If d.Year < Val(CmbYear.Text) Then Exit Sub
        If CmbMonth.SelectedIndex < 0 Then Exit Sub

        d = Now 'setting obs
        d = d.Date 'converting to date with no time ie. 2/1/2008 12:51pm will be 2/1/2008 00:00:00

        If d.Year > Val(CmbYear.Text) OrElse d.Month > Val(CmbMonth.Text) Then
            MsgBox("Expired Card!", MsgBoxStyle.Critical, "Credit Card Expiry Validation")
            Exit Sub
        End If
    End Sub

End Class
