Option Compare Text
Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Engine
Imports VistaDB.Provider
Imports C1.Win.C1Sizer


''' <summary>
''' Modal dialog that takes one payment against a single invoice. It loads the balance, tax rates,
''' deposits and pay types. It recalculates the card processing fee whenever an input changes. On
''' save, it writes CASH, TRANS, DEPOSIT and FEES records under one transaction number.
''' </summary>
Public Class OnePay
    ''' <summary>
    ''' Invoice number passed to the constructor. It is the key for the TRANS balance query, the
    ''' TRANS payment row and the invoice balance update.
    ''' </summary>
    Private nInvoice As Long
    ''' <summary>
    ''' Customer code read from the invoice. It is passed through SysFunc.FillInSpace with width 20
    ''' before every query and index lookup, and it is trimmed and upper-cased when written to CASH
    ''' and TRANS.
    ''' </summary>
    Private cCustCode As String
    ''' <summary>
    ''' Amount still owing. LoadData sets it from the TRANS sum, and LoadDeposit adds the current
    ''' fee total to it. The validators and PostTots use it as the ceiling for payment plus deposit.
    ''' </summary>
    Private nOutStand As Double
    Private nInvAmt As Double
    ''' <summary>
    ''' GST and PST rates chosen by LoadTaxDefaultValues. TotalProcessingFee multiplies the fee by
    ''' them directly, and PostTots stores them in the FEES row.
    ''' </summary>
    Private nGstPer As Double
    Private nPstPer As Double
    ''' <summary>
    ''' True when the customer record has a blank PSTNO (set in PSTStatus). After a pay type is
    ''' validated, it overrides the PST checkbox that the pay type would otherwise set.
    ''' </summary>
    Private lChargePST As Boolean

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Constructor used to open the dialog for one invoice. It chains to New() so the designer
    ''' controls exist before the invoice number is stored for OnePay_Load.
    ''' </summary>
    Friend Sub New(ByVal nInv As Long)
        Me.New()

        ' Add any initialization after the InitializeComponent() call.
        nInvoice = nInv
    End Sub

    ''' <summary>
    ''' Reads SYSVALUE and picks the rate in force today for each tax. Both rates start at 0 so a
    ''' missing or unreadable table leaves no tax on fees.
    ''' </summary>
    Private Sub LoadTaxDefaultValues()
        nGstPer = 0.0
        nPstPer = 0.0
        'Read the Company Default File
        Dim lReadDefaultOK As Boolean
        Dim dsDefault As New DataSet
        lReadDefaultOK = True

        Dim cComText As String

        cComText = "SELECT GSTDATE, GSTRATE, OLDGSTRATE, PSTDATE, PSTRATE, OLDPSTRATE FROM SYSVALUE"

        ' Retries the read until Fill succeeds or the user answers Cancel in the Retry/Cancel box.
        While lReadDefaultOK
            Try
                Dim dadDefault As New VistaDBDataAdapter
                dadDefault.SelectCommand = New VistaDBCommand(cComText.ToString, SysVar.TConn)
                dadDefault.Fill(dsDefault, "SYSVALUE")
                lReadDefaultOK = False
                dadDefault.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lReadDefaultOK = False
                    ' On Cancel an empty SYSVALUE table is added, so the loop below runs zero
                    ' times and both rates stay 0 instead of failing on a missing table.
                    If Not dsDefault.Tables.Contains("SYSVALUE") Then dsDefault.Tables.Add("SYSVALUE")
                End If
            End Try
        End While

        Dim nCount As Integer
        ' Every row is evaluated and each overwrites the rates, so when SYSVALUE holds several
        ' rows the last one decides.
        For nCount = 0 To dsDefault.Tables("SYSVALUE").Rows.Count - 1
            ' A null GSTDATE means GSTRATE applies. A GSTDATE later than today means the change
            ' has not taken effect yet, so OLDGSTRATE is used. On or after that date, GSTRATE is
            ' used.
            If IsDBNull(dsDefault.Tables("SYSVALUE").Rows(nCount)("GSTDATE")) = False Then
                If Now.Date >= CDate(dsDefault.Tables("SYSVALUE").Rows(nCount)("GSTDATE")).Date Then
                    nGstPer = CDbl(dsDefault.Tables("SYSVALUE").Rows(nCount)("GSTRATE"))
                Else
                    nGstPer = CDbl(dsDefault.Tables("SYSVALUE").Rows(nCount)("OLDGSTRATE"))
                End If
            Else
                nGstPer = CDbl(dsDefault.Tables("SYSVALUE").Rows(nCount)("GSTRATE"))
            End If
            ' Same effective-date rule as GST, applied to PSTDATE, PSTRATE and OLDPSTRATE.
            If IsDBNull(dsDefault.Tables("SYSVALUE").Rows(nCount)("PSTDATE")) = False Then
                If Now.Date >= CDate(dsDefault.Tables("SYSVALUE").Rows(nCount)("PSTDATE")).Date Then
                    nPstPer = CDbl(dsDefault.Tables("SYSVALUE").Rows(nCount)("PSTRATE"))
                Else
                    nPstPer = CDbl(dsDefault.Tables("SYSVALUE").Rows(nCount)("OLDPSTRATE"))
                End If
            Else
                nPstPer = CDbl(dsDefault.Tables("SYSVALUE").Rows(nCount)("PSTRATE"))
            End If
        Next nCount
        dsDefault.Dispose()
    End Sub
    ''' <summary>
    ''' Recomputes the fee block from the fee percent, the payment amount, the two tax checkboxes
    ''' and the loaded rates. For example, fee percent 0.03 on 200.00 gives a fee of 6.00. With GST
    ''' checked at 0.05, GST is 0.30, the fee total is 6.30 and the total payment is 206.30. Every
    ''' handler that changes amount, deposit, pay type, fee percent or a checkbox calls this, so the
    ''' fee fields always match the inputs.
    ''' </summary>
    Private Sub TotalProcessingFee()
        Dim nProcFeePercent As Double = CDbl(C1NFeePer.Value)
        Dim nProcFee As Double = CDbl(C1NAmount.Value)
        Dim nGST As Double = 0.0
        Dim nPST As Double = 0.0
        Dim nFeeProc As Double

        nFeeProc = nProcFeePercent * nProcFee
        ' The fee is rounded to cents before the taxes are taken from it, so the tax is computed
        ' on the rounded fee.
        nFeeProc = Math.Round(nFeeProc, 2)
        C1NFeeAmount.Value = nFeeProc
        ' An unchecked box leaves that tax at 0 rather than keeping an earlier value.
        If ChkChgGst_AR.Checked = True Then
            nGST = Math.Round(nFeeProc * nGstPer, 2)
        End If
        If ChkChgPST_AR.Checked = True Then
            nPST = Math.Round(nFeeProc * nPstPer, 2)
        End If
        C1NGST.Value = nGST
        C1NPst.Value = nPST
        C1NFeeTotal.Value = Math.Round(nFeeProc + nGST + nPST, 2)
        ' The total payment adds the fee total to the entered amount only; the deposit portion in
        ' C1NDep is not part of this figure.
        C1NTotalPay.Value = Math.Round(C1NAmount.Value + C1NFeeTotal.Value, 2)
    End Sub
    ''' <summary>
    ''' Finds the invoice's customer and sums its open TRANS totals into nOutStand and the amount
    ''' box. It leaves card controls disabled and returns True only when a non-zero balance exists.
    ''' OnePay_Load cancels the dialog when this returns False.
    ''' </summary>
    Private Function LoadData() As Boolean
        Dim lok As Boolean
        Dim nTotOut As Double
        Dim nTotBal As Double
        Dim nInvRec As Long

        cCustCode = ""
        lok = False
        ' The returned value becomes the customer code; an empty result is left empty rather than
        ' padded.
        cCustCode = DBFOpen.ReturnNameOrDecription64("INVOICE", "INVOICE", nInvoice, "CUST_ID", "")

        If cCustCode.ToString.Length > 0 Then
            cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)
        End If

        nTotOut = 0.0


        Dim lReadOk As Boolean
        Dim ds As New DataSet
        Dim nCount As Integer
        lReadOk = True

        Dim cComText As String

        ' The WHERE limits the query to one invoice, so at most one grouped row comes back. HAVING
        ' drops a zero sum, and in that case no rows are returned. Payments are written with
        ' negative totals by PostTots, so this sum is what remains owing.
        cComText = "SELECT INVOICE, SUM(TOTAL) AS TOTBAL FROM TRANS WHERE INVOICE = " & nInvoice
        cComText = cComText.ToString & " GROUP BY INVOICE HAVING SUM(TOTAL) <> 0"
        cComText = cComText.ToString & " ORDER BY INVOICE"

        While lReadOk
            Try
                Dim dad As New VistaDBDataAdapter
                dad.SelectCommand = New VistaDBCommand(cComText.ToString, SysVar.TConn)
                dad.Fill(ds, "TRANS")
                lReadOk = False
                dad.Dispose()
            Catch ex As Exception
                ' Unlike the other loaders, Cancel here abandons the whole load and returns False,
                ' so the dialog is cancelled.
                If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "A/R Transactions Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    ds.Dispose()
                    Return False
                End If
            End Try
        End While

        For nCount = 0 To ds.Tables("TRANS").Rows.Count - 1
            nTotOut = nTotOut + ds.Tables("TRANS").Rows(nCount)("TOTBAL")
        Next nCount

        ds.Dispose()

        nTotOut = Math.Round(nTotOut, 2)
        nOutStand = 0.0
        ' Balances within a nickel count as paid. For example, a sum of 0.04 or -0.03 gives
        ' nOutStand 0 and leaves nInvRec at 0, which shows "Invoice Paid for". A sum of 0.06 is
        ' kept as owing.
        If nTotOut > -0.05 And nTotOut <= 0.05 Then
            nOutStand = 0.0
        Else
            nOutStand = nTotOut
            ' nInvRec starts at 0 and is only raised here, so it acts as the flag that decides the
            ' function's result below.
            nInvRec += 1
        End If

        C1NAmount.Value = nOutStand
        nTotBal = nTotOut
        ' CVV entry is limited to four digits, without literal characters stored in the value.
        TdbCVV.MaxLength = 4
        TdbCVV.EditMask = "9999"
        TdbCVV.MaskInfo.SaveLiterals = False

        ' Card controls stay disabled until CmbPayType_Validating finds a pay type that requires a
        ' number.
        C1CCardList.Enabled = False
        CmbMonth.Enabled = False
        CmbYear.Enabled = False
        BtnCard.Enabled = False
        TdbCVV.Enabled = False

        LblOwe.Text = "Total Outstanding: " & Format(nTotBal, "$###,###,##0.00")

        ' Paid invoice: the amount is cleared and lok stays False. OnePay_Load therefore cancels
        ' the dialog.
        If nInvRec = 0 Then
            MsgBox("Invoice Paid for", MsgBoxStyle.OkOnly, Title:="Check for Outstanding Balance")
            C1NAmount.Value = 0
            LblOwe.Text = "Total Outstanding: "
            CmbPayType.Focus()
        Else
            C1DChequeDate.Value = Now.Date
            C1DTransDate.Value = SysVar.dPostDate.Date

            ' Pay types and deposits are loaded only when something is owing. LoadDeposit then
            ' reduces the amount by any open deposit.
            LoadPayType()
            LoadDeposit()
            lok = True
        End If

        ' Both dates are set again here, so they hold today and the posting date whether or not
        ' the invoice was already paid.
        C1DChequeDate.Value = Now.Date
        C1DTransDate.Value = SysVar.dPostDate.Date

        TotalProcessingFee()
        LoadData = lok
        Exit Function
    End Function

    ''' <summary>
    ''' Fills the card list with the customer's stored cards for one pay type. Both the customer
    ''' code and the pay type are re-normalised to width 20 first. On a Cancel after an SQL error,
    ''' an empty table is added so the list is left with only its titles.
    ''' </summary>
    Private Sub LoadCardNumber(ByVal cPayType As String)
        Dim lReadOk As Boolean
        Dim ds As New DataSet
        Dim nCount As Integer
        Dim cComText As String


        cCustCode = cCustCode.ToString.Trim
        cPayType = cPayType.ToString.Trim
        cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)
        cPayType = SysFunc.FillInSpace(cPayType.ToString, 20)

        C1CCardList.ClearItems()
        ' Column order defines how C1CCardList_Validating reads a selection back: column 0 is the
        ' number, 1 the expiry and 2 the CVV.
        C1CCardList.AddItemTitles("CARD NUMBER;EXPIRY;CVV")
        C1CCardList.ColumnWidth = 220

        lReadOk = True
        cComText = "SELECT * FROM CCNUM WHERE CUST_ID = " & SysFunc.PrepareStr(cCustCode.ToString) & " AND PAYTYPE = " & SysFunc.PrepareStr(cPayType.ToString) & " ORDER BY PAYTYPE"

        While lReadOk
            Try
                Dim dad As New VistaDBDataAdapter
                dad.SelectCommand = New VistaDBCommand(cComText.ToString, SysVar.TConn)
                dad.Fill(ds, "CCNUM")
                lReadOk = False
                dad.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Credit Card Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lReadOk = False
                    If Not ds.Tables.Contains("CCNUM") Then ds.Tables.Add("CCNUM")
                End If
            End Try
        End While

        For nCount = 0 To ds.Tables("CCNUM").Rows.Count - 1
            ' Each row becomes one item with the three values joined by semicolons, the separator
            ' that splits them into the three titled columns.
            C1CCardList.AddItem(ds.Tables("CCNUM").Rows(nCount)("CCNUMBER").ToString & ";" & ds.Tables("CCNUM").Rows(nCount)("EXPIRYDATE").ToString & ";" & ds.Tables("CCNUM").Rows(nCount)("CVV").ToString)
        Next

        ds.Dispose()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Fills the pay type combo in PAYTYPE order. It then preselects the CHEQUE entry.
    ''' </summary>
    Private Sub LoadPayType()
        Dim cComText As String
        Dim ds As New DataSet
        Dim nCount As Integer

        Dim lReadOk As Boolean

        lReadOk = True
        cComText = "SELECT * FROM PAYTYPE ORDER BY PAYTYPE"

        While lReadOk
            Try
                Dim dad As New VistaDBDataAdapter
                dad.SelectCommand = New VistaDBCommand(cComText.ToString, SysVar.TConn)
                dad.Fill(ds, "PAYTYPE")
                lReadOk = False
                dad.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lReadOk = False
                    If Not ds.Tables.Contains("PAYTYPE") Then ds.Tables.Add("PAYTYPE")
                End If
            End Try
        End While

        For nCount = 0 To ds.Tables("PAYTYPE").Rows.Count - 1
            ' Entries are added without trimming, so the padded width stored in PAYTYPE is kept.
            ' That is why the search below uses a 20-character literal.
            CmbPayType.Items.Add(ds.Tables("PAYTYPE").Rows(nCount)("PAYTYPE").ToString)
        Next

        ' FindStringExact returns -1 when no entry matches, and that leaves the combo with no
        ' selection.
        CmbPayType.SelectedIndex = CmbPayType.FindStringExact("CHEQUE              ")
        ds.Dispose()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Validates and confirms the payment, then writes it. The writes are a CASH receipt, a
    ''' negative TRANS row, an offset, the invoice balance update, deposit consumption, an optional
    ''' FEES row, a credit limit update and an optional receipt print. It returns False only when
    ''' the amount is too large or the user declines. A zero amount plus deposit writes nothing and
    ''' still returns True.
    ''' </summary>
    Private Function PostTots() As Boolean
        Dim lPostTot As Boolean
        Dim nTot As Double
        Dim dTDte As Date
        Dim nInvTotal As Double

        dTDte = Now.Date

        ' The transaction date, or today when it is empty, is the date passed to the invoice
        ' balance update after posting.
        If C1DTransDate.ValueIsDbNull = False Then dTDte = CDate(C1DTransDate.Value)

        If Not ((C1NAmount.Value + C1NDep.Value) = 0) Then

            nInvTotal = C1NAmount.Value + C1NDep.Value
            nTot = Math.Round(nInvTotal, 2)

            Dim nrcptcheck As Double = nTot


            'NEED TO MAKE SURE CAN NOT PAY ON ACCOUNT MORE THEN BAL OF INV OWING

            Dim nReceiptCheck As Double = SysFunc.MyRounding(nrcptcheck)
            Dim nBalOwing As Double = SysFunc.MyRounding(nOutStand)

            If nReceiptCheck > nBalOwing Then
                MsgBox("Can NOT Post - Amount Entered more than Outstanding on Invoice", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Title:="Payment and Amount Received Validation")
                PostTots = False
                Exit Function
            End If

            Dim userresponse As MsgBoxResult
            userresponse = MsgBox("Post Payment Entered?", MsgBoxStyle.YesNo, Title:="Post Payment")
            If userresponse = MsgBoxResult.No Then
                PostTots = False
                Exit Function
            End If

            ' The wait cursor is restored in the Finally block even when a write throws.
            Cursor.Current = Cursors.WaitCursor



            Dim lFile As Boolean
            Dim nTransNo As Long

            Dim tbTransT As IVistaDBTable
            Dim tbCashT As IVistaDBTable
            Dim tbDepositT As IVistaDBTable
            Dim tbFeesT As IVistaDBTable

            lFile = True

            ' The four tables are opened before the Try. The Finally block closes and disposes all
            ' of them, and any exception from the writes still propagates to BtnSave_Click.
            tbTransT = DBFOpen.OpenOneFile("TRANS")
            tbCashT = DBFOpen.OpenOneFile("CASH")
            tbDepositT = DBFOpen.OpenOneFile("DEPOSIT")
            tbFeesT = DBFOpen.OpenOneFile("FEES")

            Try
            ' One transaction number links the CASH, TRANS and FEES rows and is passed to the
            ' receipt form.
            nTransNo = SysFunc.ReturnNextInt64Id("TRANS", "TRANSNO")


            ' This loop runs exactly once; the Exit While at its end makes it a single block.
            While lFile

                ' The CASH row is written first and is always written once past the checks, even
                ' when the rounded total below turns out to be zero.
                tbCashT.Insert()
                tbCashT.PutString("Cust_Id", cCustCode.ToString.Trim.ToUpper)

                If Not C1DTransDate.ValueIsDbNull Then
                    tbCashT.PutDateTime("TransDate", CDate(C1DTransDate.Value))
                Else
                    tbCashT.PutDateTime("TransDate", Date.Now.Date)
                End If

                If Not C1DChequeDate.ValueIsDbNull Then
                    tbCashT.PutDateTime("CheqDate", CDate(C1DChequeDate.Value))
                Else
                    tbCashT.PutDateTime("CheqDate", Date.Now.Date)
                End If

                tbCashT.PutString("PayType", CmbPayType.Text.ToString().ToUpper)
                tbCashT.PutInt64("TransNo", nTransNo)
                tbCashT.PutString("CheqNo", TxtCheqNo.Text.ToString.Trim.ToUpper)
                tbCashT.PutString("Notes", TxtNotes.Text.ToString.Trim)
                tbCashT.PutString("PaidBy", TxtPaidBy.Text.ToString().Trim)

                tbCashT.PutString("CCNumber", TxtCCNumber.Text.ToString.Trim)
                ' CVV and expiry are stored only with a card number. The expiry is written as
                ' month, "/", then year, which is the layout C1CCardList_Validating splits when
                ' reading a stored card.
                If TxtCCNumber.Text.ToString.Trim.Length > 0 Then
                    tbCashT.PutString("CVV", TdbCVV.Value.ToString.Trim)
                    Dim cExpires As String = CmbMonth.Text.ToString.Trim & "/" & CmbYear.Text.ToString.Trim
                    tbCashT.PutString("ExpiryDate", cExpires.ToString.Trim)
                End If
                ' Amount is the gross receipt including the deposit used, and DepInc records the
                ' deposit part of it.
                tbCashT.PutDouble("Amount", C1NAmount.Value + C1NDep.Value)
                tbCashT.PutDouble("DepInc", C1NDep.Value)
                tbCashT.Post()
                tbCashT.Unlock(tbCashT.CurrentRow.RowId)
                ' nTot can be zero here even though the unrounded sum was not. For example, 0.004
                ' rounds to 0.00, and then no TRANS, offset, deposit or fee records are written.
                If nTot <> 0 Then
                    ' The payment is stored negative so it cancels the invoice charges in the
                    ' SUM(TOTAL) that LoadData reads. For example, a receipt of 150.00 is stored
                    ' as -150.00.
                    nTot = nTot * -1
                    tbTransT.Insert()
                    tbTransT.PutString("Cust_Id", cCustCode.ToString.Trim.ToUpper)
                    tbTransT.PutInt64("TransNo", nTransNo)
                    tbTransT.PutString("TransType", "P")
                    If Not C1DTransDate.ValueIsDbNull Then
                        tbTransT.PutDateTime("TransDate", CDate(C1DTransDate.Value))
                    Else
                        tbTransT.PutDateTime("TransDate", Date.Now.Date)
                    End If
                    tbTransT.PutInt64("Invoice", nInvoice)
                    tbTransT.PutDouble("Gst", 0.0)
                    tbTransT.PutDouble("Pst", 0.0)
                    tbTransT.PutDouble("OtherTax1", 0.0)
                    tbTransT.PutDouble("OtherTax2", 0.0)
                    tbTransT.PutDouble("OtherTax3", 0.0)
                    tbTransT.PutDouble("OtherTax4", 0.0)
                    tbTransT.PutDouble("Levy", 0.0)
                    tbTransT.PutDouble("ServiceCall", 0.0)
                    tbTransT.PutDouble("Total", nTot)

                    tbTransT.PutDouble("Deductible", 0.0)
                    tbTransT.PutBoolean("DedPay", False)
                    tbTransT.PutString("PayType", CmbPayType.Text.ToString().ToUpper)
                    tbTransT.PutString("CheqNo", TxtCheqNo.Text.ToString.Trim.ToUpper)
                    If Not C1DChequeDate.ValueIsDbNull Then
                        tbTransT.PutDateTime("CheqDate", CDate(C1DChequeDate.Value))
                    Else
                        tbTransT.PutDateTime("CheqDate", Date.Now.Date)
                    End If
                    tbTransT.PutString("Notes", TxtNotes.Text.ToString.Trim)
                    tbTransT.PutString("UserId", SysVar.iUserId.ToString.Trim)
                    tbTransT.PutDateTime("ChgDate", Now)
                    tbTransT.Post()
                    tbTransT.Unlock(tbTransT.CurrentRow.RowId)


                    ' nTot * -1 passes the positive receipt amount to the offset posting.
                    DBFOpen.PostOffset(cCustCode.ToString, nTransNo, nInvoice, nTot * -1, "P", "PAYMENT")

                    ' Recomputes the invoice balance as of the transaction date, or today when
                    ' that date is empty.
                    SysFunc.PostInvoiceBalanceAmt(nInvoice, dTDte.Date, False)
                    ' Spends the deposit amount across the customer's open deposit rows in index
                    ' order. For example, balances of 30 and 50 with a deposit of 40 work like
                    ' this. The first row is fully applied and closed, leaving 10. The second row
                    ' gets 10 more applied, is left with a balance of 40, and the walk stops.
                    If C1NDep.Value > 0 Then
                        cCustCode = cCustCode.ToString.Trim
                        cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)
                        Dim nDep As Double = CDbl(C1NDep.Value)

                        tbDepositT.ActiveIndex = "DEPOSIT_CUSTID"
                        ' The key string selects the first DEPOSIT_CUSTID entry for this padded
                        ' customer with ZEROBAL false. Nothing is consumed when no such row
                        ' exists.
                        If tbDepositT.Find("CUST_ID:" & SysFunc.PrepareStr(cCustCode.ToString) & ";" & "ZEROBAL:0", "DEPOSIT_CUSTID", False, False) Then
                            ' The walk stops at the end of the table or at the first row of
                            ' another customer or a closed row. The string test is
                            ' case-insensitive because of Option Compare Text.
                            While DBFOpen.GetStrData(tbDepositT, "Cust_Id").ToString.Trim = cCustCode.ToString.Trim And DBFOpen.GetBooleanData(tbDepositT, "ZeroBal") = 0 And Not (tbDepositT.EndOfTable)
                                If DBFOpen.GetDoubleData(tbDepositT, "Balance") > 0 Then
                                    ' A row that cannot be locked is skipped unchanged, and nDep
                                    ' is not reduced for it.
                                    If DBFOpen.LockRecord(tbDepositT, "Customer Deposits Record") Then
                                        Dim nBal As Double
                                        Dim nApp As Double
                                        If DBFOpen.GetDoubleData(tbDepositT, "Balance") > nDep Then
                                            nBal = DBFOpen.GetDoubleData(tbDepositT, "Applied") + nDep
                                            tbDepositT.PutDouble("Applied", nBal)
                                            nApp = DBFOpen.GetDoubleData(tbDepositT, "Balance") - nDep
                                            tbDepositT.PutDouble("Balance", nApp)
                                            ' A leftover of 0.10 or less is written off and the
                                            ' row closed. For example, a balance of 40.05 with 40
                                            ' applied leaves 0.05, which becomes 0 with ZeroBal
                                            ' true.
                                            If nApp <= 0.1 Then
                                                tbDepositT.PutDouble("Balance", 0.0)
                                                tbDepositT.PutBoolean("ZeroBal", True)
                                            End If
                                            tbDepositT.Post()
                                            tbDepositT.Unlock(tbDepositT.CurrentRow.RowId)
                                            ' The remaining deposit fit inside this row, so
                                            ' nothing is left to spend.
                                            Exit While
                                        Else
                                            nBal = DBFOpen.GetDoubleData(tbDepositT, "Applied") + DBFOpen.GetDoubleData(tbDepositT, "Balance")
                                            tbDepositT.PutDouble("Applied", nBal)
                                            nApp = DBFOpen.GetDoubleData(tbDepositT, "Balance")
                                            tbDepositT.PutDouble("Balance", 0.0)
                                            tbDepositT.PutBoolean("ZeroBal", True)
                                        End If
                                        ' After a row is fully consumed, its former balance is
                                        ' taken off what remains, and the walk moves to the next
                                        ' row.
                                        nDep = nDep - nApp
                                        tbDepositT.Post()
                                        tbDepositT.Unlock(tbDepositT.CurrentRow.RowId)
                                    End If
                                End If
                                tbDepositT.Next()
                            End While
                        End If
                    End If
                    ' A FEES row is written only for a positive fee total. It records the inputs,
                    ' the computed amounts and the tax rates used, under the same transaction
                    ' number.
                    If C1NFeeTotal.Value > 0 Then
                        tbFeesT.Insert()
                        tbFeesT.PutInt64("TransNo", nTransNo)
                        tbFeesT.PutString("TransType", "AR")
                        tbFeesT.PutString("Cust_Id", cCustCode.ToString.Trim)
                        tbFeesT.PutString("PayType", CmbPayType.Text.ToString.Trim.ToUpper)
                        If Not C1DTransDate.ValueIsDbNull Then
                            tbFeesT.PutDateTime("TransDate", CDate(C1DTransDate.Value))
                        Else
                            tbFeesT.PutDateTime("TransDate", Now.Date)
                        End If
                        tbFeesT.PutDouble("PayAmount", CDbl(C1NAmount.Value))
                        tbFeesT.PutDouble("FeePer", CDbl(C1NFeePer.Value))
                        tbFeesT.PutDouble("FeeAmount", CDbl(C1NFeeAmount.Value))
                        tbFeesT.PutBoolean("ChgGst", ChkChgGst_AR.Checked)
                        tbFeesT.PutBoolean("ChgPst", ChkChgPST_AR.Checked)
                        tbFeesT.PutDouble("GST", CDbl(C1NGST.Value))
                        tbFeesT.PutDouble("PST", CDbl(C1NPst.Value))
                        tbFeesT.PutDouble("FeeTotal", CDbl(C1NFeeTotal.Value))
                        tbFeesT.PutDouble("GSTper", nGstPer)
                        tbFeesT.PutDouble("PSTper", nPstPer)
                        tbFeesT.PutString("UserId", SysVar.iUserId.ToString.Trim)
                        tbFeesT.PutDateTime("ChgDate", Now)


                        tbFeesT.Post()
                        tbFeesT.Unlock(tbFeesT.CurrentRow.RowId)
                    End If
                    ' The customer's credit limit is updated after the payment and any fee are
                    ' posted.
                    SysFunc.UpdateCreditLimit(cCustCode.ToString)
                    Dim userresponse1 As MsgBoxResult
                    userresponse1 = MsgBox("Print Payment Receipt?", MsgBoxStyle.YesNo, Title:="Print Receipt")
                    If userresponse1 = MsgBoxResult.Yes Then
                        ' The receipt form is given the transaction number so it can find the rows
                        ' just written.
                        Dim prcptprint As New PrPayRec(nTransNo)
                        prcptprint.ShowDialog(Me)
                        prcptprint.Dispose()
                    End If
                End If
                Exit While
            End While
            Finally
            tbTransT.Close()
            tbCashT.Close()
            tbDepositT.Close()
            tbFeesT.Close()

            tbCashT.Dispose()
            tbTransT.Dispose()
            tbDepositT.Dispose()
            tbFeesT.Dispose()
            Cursor.Current = Cursors.Default
            End Try
        End If
        lPostTot = True
        PostTots = lPostTot
        Exit Function
    End Function
    ''' <summary>
    ''' Sums the balances of the customer's open deposits. The sum fills both the available figure
    ''' (C1NDepInc) and the amount applied (C1NDep), and the amount box is reduced by it. For
    ''' example, owing 120.00 with 30.00 on deposit sets the amount to 90.00. On a Cancel after an
    ''' SQL error, the empty table gives a deposit of 0.
    ''' </summary>
    Private Sub LoadDeposit()
        Dim nDep As Double
        Dim cComText As String

        nDep = 0.0
        cCustCode = cCustCode.ToString.Trim
        cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)

        Dim lReadOk As Boolean
        Dim ds As New DataSet
        Dim nCount As Integer
        lReadOk = True


        cComText = "SELECT CUST_ID, ZEROBAL, BALANCE FROM DEPOSIT " & "WHERE CUST_ID = " & SysFunc.PrepareStr(cCustCode.ToString) & " AND ZEROBAL = False"

        While lReadOk
            Try
                Dim dad As New VistaDBDataAdapter
                dad.SelectCommand = New VistaDBCommand(cComText.ToString, SysVar.TConn)
                dad.Fill(ds, "DEPOSIT")
                lReadOk = False
                dad.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Deposits/Pre-Payments Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lReadOk = False
                    If Not ds.Tables.Contains("DEPOSIT") Then ds.Tables.Add("DEPOSIT")
                End If
            End Try
        End While

        For nCount = 0 To ds.Tables("DEPOSIT").Rows.Count - 1
            nDep = nDep + ds.Tables("DEPOSIT").Rows(nCount)("BALANCE")
        Next nCount

        ds.Dispose()

        nDep = Math.Round(nDep, 2)
        ' C1NDepInc keeps the total available. C1NDep_Validating uses it as the ceiling when the
        ' user changes the deposit applied.
        C1NDepInc.Value = nDep
        C1NDep.Value = nDep
        ' Each call adds the current fee total to nOutStand. At load the fee fields have been
        ' zeroed first, so this adds 0 in both the LoadData call and the OnePay_Load call.
        nOutStand = nOutStand + C1NFeeTotal.Value

        C1NAmount.Value = Math.Round(nOutStand - nDep, 2)

        LblTot.Text = "Total Payment: " & Format(nOutStand, "$##,###,##0.00")
        If nDep > 0.0 Then
            LblTot.Text = LblTot.Text & "  (Payment Includes Deposit on file and Credit Card Processing Fee: " & Format(nDep, "$##,###,##0.00") & ")"
        End If

        TotalProcessingFee()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Enables or disables the fee percent and both fee tax checkboxes together, as
    ''' CmbPayType_Validating requires for pay types with and without a charge.
    ''' </summary>
    Private Sub EnableProcessingFields(ByVal lSet As Boolean)
        C1NFeePer.Enabled = lSet
        ChkChgGst_AR.Enabled = lSet
        ChkChgPST_AR.Enabled = lSet
        Exit Sub
    End Sub
    ''' <summary>
    ''' Reads the customer record to set the company label and decide lChargePST. There is no retry;
    ''' an SQL error shows a message and leaves lChargePST false and the label unchanged.
    ''' </summary>
    Private Sub PSTStatus(ByVal cCust As String)
        Dim ds As New DataSet

        Dim cComText As String
        lChargePST = False
        cCust = cCust.ToString.Trim
        cCust = SysFunc.FillInSpace(cCust.ToString, 20)
        cComText = "CUST_ID, COMPANY, PSTNO"
        cComText = "SELECT " & cComText.ToString & " FROM CUSTOMER WHERE CUST_ID = " & SysFunc.PrepareStr(cCust.ToString)
        Dim nCount As Integer

        Try
            Dim dad As New VistaDBDataAdapter
            dad.SelectCommand = New VistaDBCommand(cComText.ToString, SysVar.TConn)
            dad.Fill(ds, "CUSTOMER")
            dad.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Invoice Database Connection - SQL Error")
            Exit Sub
        End Try
        For nCount = 0 To ds.Tables("CUSTOMER").Rows.Count - 1
            LblCompany.Text = ds.Tables("CUSTOMER").Rows(nCount)("COMPANY").ToString.Trim
            ' A blank PSTNO marks the customer as PST-chargeable. With several rows, any blank one
            ' sets it.
            If ds.Tables("CUSTOMER").Rows(nCount)("PSTNO").ToString.Trim.Length = 0 Then lChargePST = True
        Next nCount
        ds.Dispose()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Clears the invoice, customer and amount fields when the form closes; assigning Nothing to
    ''' the numeric fields sets them to 0.
    ''' </summary>
    Private Sub OnePay_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        nInvoice = Nothing
        cCustCode = Nothing
        nOutStand = Nothing
        nInvAmt = Nothing

        System.GC.Collect()

    End Sub

    ''' <summary>
    ''' Enter is turned into Tab so it moves to the next control. Suppressing the key stops Enter
    ''' from also reaching the focused control.
    ''' </summary>
    Private Sub OnePay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. Tax rates are loaded before LoadData because TotalProcessingFee uses
    ''' them, and the fee fields are zeroed first so the fee total LoadDeposit adds to nOutStand is
    ''' 0.
    ''' </summary>
    Private Sub OnePay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SysVar.iDispArList = True
        lChargePST = False

        'SET ALL CONTROLS ON FORM HERE
        'GET DEFAULT GST % and PST % from SYSVALUE
        LoadTaxDefaultValues()


        ToolTip.SetToolTip(CmbPayType, "Select Type of Payment received")
        ToolTip.SetToolTip(TxtNotes, "Enter comments regarding this payment")
        ToolTip.SetToolTip(C1CCardList, "Select Card Number from List")
        ToolTip.SetToolTip(TxtCCNumber, "Enter Credit Card Number")
        ToolTip.SetToolTip(CmbMonth, "Select Card Expiry Month")
        ToolTip.SetToolTip(CmbYear, "Select Card Expiry Year")
        ToolTip.SetToolTip(BtnCard, "Add Card Number to Customer Card List")
        ToolTip.SetToolTip(C1DChequeDate, "Enter Date on the Cheque")
        ToolTip.SetToolTip(TxtCheqNo, "Enter Cheque or Payment reference #")
        ToolTip.SetToolTip(TxtPaidBy, "Enter Name payment received from")
        ToolTip.SetToolTip(C1NDep, "Amount of Pre-Payment/Deposit to Include in this receipt")
        ToolTip.SetToolTip(C1DTransDate, "Enter Date of Transaction / Payment Date")
        ToolTip.SetToolTip(C1NAmount, "Enter Payment Amount")
        ToolTip.SetToolTip(TdbCVV, "Enter Card Verification Value / Code (CVV/CVC)")
        ToolTip.SetToolTip(BtnCancel, "Cancel this Customer Payment and exit payment screen")
        ToolTip.SetToolTip(BtnSave, "Save and Post Payment entered")

        ToolTip.SetToolTip(C1NFeePer, "Credit Card Processing Fee %.  % of Amount Paid will be Processing Fee.")
        ToolTip.SetToolTip(ChkChgGst_AR, "Check To Apply " & SysVar.iGstText.ToString.Trim & " to Credit Card Processing Fee")
        ToolTip.SetToolTip(ChkChgPST_AR, "Check To Apply " & SysVar.iPstText.ToString.Trim & " to Credit Card Processing Fee")

        ChkChgGst_AR.Text = "Charge " & SysVar.iGstText.ToString.Trim & " on Processing Fee"
        ChkChgPST_AR.Text = "Charge " & SysVar.iPstText.ToString.Trim & " on Processing Fee"

        'LABEL GST / PST TEXT
        LblGst.Text = SysVar.iGstText.ToString.Trim & ":"
        LblPst.Text = SysVar.iPstText.ToString.Trim & ":"

        'SET ALL VALUES AS
        C1NFeeTotal.Value = 0
        C1NGST.Value = 0
        C1NPst.Value = 0
        C1NTotalPay.Value = 0
        C1NFeePer.Value = 0
        C1NFeeAmount.Value = 0
        ChkChgGst_AR.Checked = False
        ChkChgPST_AR.Checked = False

        ' A False result sets DialogResult to No, which ends the modal dialog. The rest of this
        ' handler still runs before it closes.
        If LoadData() = False Then
            BtnCancel_Click(sender, e)
        End If

        cCustCode = cCustCode.ToString.Trim
        cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)

        ' PSTStatus must run before a pay type is validated, since CmbPayType_Validating copies
        ' lChargePST into the PST checkbox.
        PSTStatus(cCustCode.ToString)

        ' LoadDeposit runs a second time here, so the deposit and amount are reset even if
        ' LoadData did not reach it.
        LoadDeposit()
        ' Adds 50 years, 2000 through 2049. Str puts a leading space before positive numbers, so
        ' the text is trimmed to plain four-digit strings that FindStringExact in
        ' C1CCardList_Validating can match.
        Dim nStartYear As Integer = 2000
        With CmbYear
            Dim nLoop As Integer
            For nLoop = 1 To 50
                .Items.Add(Str(nStartYear).ToString.Trim)
                nStartYear += 1
            Next nLoop
        End With

        ' Paid By defaults to the company name that PSTStatus placed in the label.
        TxtPaidBy.Text = LblCompany.Text.ToString.Trim

    End Sub 'OnePay_Load

    ''' <summary>
    ''' Clears SysVar.iRetVal and answers No, which closes the modal dialog without posting.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        SysVar.iRetVal = ""
        Me.DialogResult = DialogResult.No

    End Sub 'Btncancel_Click
    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        ' The dialog closes with OK only when PostTots reports success; a refused or declined post
        ' keeps it open.
        If PostTots() Then
            Me.DialogResult = DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' Keeps amount plus deposit at or below nOutStand, and refreshes the total label and fee. For
    ''' example, owing 100 with a deposit of 30 and an entered amount of 90 shows the warning and
    ''' resets the amount to 70. When the deposit alone exceeds the balance, the amount becomes 0.
    ''' </summary>
    Private Sub C1NAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NAmount.Validating
        'VALIDATE AMOUNT IS UNDER OUTSTANDING AMOUNT AND IF IT IS OVER PUT OUT WARNING AND ENSURE TOTS CHANGE ON SCREEN
        If C1NAmount.Value + C1NDep.Value > nOutStand Then
            MsgBox("Deposit plus Payment Amount entered more then Outstanding on Invoice.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Title:="Payment Amount Validation")
            'FORCE AMOUNT TO EQUAL OUTSTANDING AMOUNT
            If C1NDep.Value > nOutStand Then
                C1NAmount.Value = 0
            Else
                C1NAmount.Value = nOutStand - C1NDep.Value
                LblTot.Text = "Total Payment: " & Format(nOutStand, "$##,###,##0.00")
                If C1NDep.Value > 0.0 Then
                    LblTot.Text = LblTot.Text & "  (Payment Includes Deposit of: " & Format(C1NDep.Value, "$##,###,##0.00") & ")"
                End If
            End If
        Else
            LblTot.Text = "Total Payment: " & Format(C1NAmount.Value + C1NDep.Value, "$##,###,##0.00")
            If C1NDep.Value > 0.0 Then
                LblTot.Text = LblTot.Text & "  (Payment Includes Deposit of: " & Format(C1NDep.Value, "$##,###,##0.00") & ")"
            End If
        End If
        TotalProcessingFee()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Caps the deposit at the available total in C1NDepInc, then sets the amount to nOutStand
    ''' minus the deposit. For example, owing 100 with 40 available and 50 entered gives a deposit
    ''' of 40 and an amount of 60. The label here includes the fee total, unlike the amount handler.
    ''' </summary>
    Private Sub C1NDep_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NDep.Validating
        'VALIDATE AMOUNT IS UNDER OUTSTANDING AMOUNT AND IF IT IS OVER PUT OUT WARNING AND ENSURE TOTS CHANGE ON SCREEN
        If C1NDep.Value > C1NDepInc.Value Then
            C1NDep.Value = C1NDepInc.Value
        End If
        If C1NAmount.Value + C1NDep.Value > nOutStand Then

            C1NAmount.Value = Math.Round(C1NAmount.Value - C1NDep.Value, 2)
            If C1NDep.Value > nOutStand Then
                'SET INVOICE AMOUNT TO 0 AS DEPOSIT AMOUNT IS LARGER THEN OWING
                C1NAmount.Value = 0
            Else
                'REDUCE INVOICE AMOUNT TO ACCOUNT FOR DEPOSIT AMOUNT
                C1NAmount.Value = nOutStand - C1NDep.Value
            End If
        Else
            C1NAmount.Value = nOutStand - C1NDep.Value

        End If
        LblTot.Text = "Total Payment: " & Format(C1NAmount.Value + C1NDep.Value + C1NFeeTotal.Value, "$##,###,##0.00")
        If C1NDep.Value > 0.0 Then
            LblTot.Text = LblTot.Text & "  (Payment Includes Credit Card Processing Fee and Deposit of: " & Format(C1NDep.Value, "$##,###,##0.00") & ")"
        End If

        TotalProcessingFee()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Looks up the chosen pay type and resets the fee block. It then presets the fee from the pay
    ''' type's charge flags and shows or hides the card controls. An empty pay type skips all of
    ''' this and only recalculates the fee.
    ''' </summary>
    Private Sub CmbPayType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmbPayType.Validating
        Dim cPayType As String
        cPayType = CmbPayType.Text.ToString.Trim


        If cPayType.ToString.Length > 0 Then
            cPayType = SysFunc.FillInSpace(cPayType.ToString, 20)

            Dim ds As New DataSet
            Dim nCount As Integer
            Dim cComText As String
            Dim lReadOk As Boolean
            Dim lShowCC As Boolean

            lReadOk = True

            cComText = "SELECT PAYTYPE, REQNUMBER, " & "CHARGE_AR, CHGGST_AR, CHGPST_AR, FEEPER_AR FROM PAYTYPE " & "WHERE PAYTYPE = " & SysFunc.PrepareStr(cPayType.ToString)

            While lReadOk
                Try
                    Dim dad As New VistaDBDataAdapter
                    dad.SelectCommand = New VistaDBCommand(cComText.ToString, SysVar.TConn)
                    dad.Fill(ds, "PAYTYPE")
                    lReadOk = False
                    dad.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lReadOk = False
                        If Not ds.Tables.Contains("PAYTYPE") Then ds.Tables.Add("PAYTYPE")
                    End If
                End Try
            End While

            ' Fee fields are cleared first, so a pay type without CHARGE_AR, or one not found in
            ' PAYTYPE, leaves no fee.
            ChkChgPST_AR.Checked = False
            ChkChgGst_AR.Checked = False
            C1NFeePer.Value = 0
            C1NFeeTotal.Value = 0
            C1NGST.Value = 0
            C1NPst.Value = 0
            C1NFeeAmount.Value = 0

            lShowCC = False

            For nCount = 0 To ds.Tables("PAYTYPE").Rows.Count - 1
                ' REQNUMBER decides whether the card controls and stored card list are offered.
                lShowCC = CType(ds.Tables("PAYTYPE").Rows(nCount)("REQNUMBER"), Boolean)
                ' When CHARGE_AR is set, the fee percent and tax flags come from the pay type.
                ' Otherwise the fee fields are disabled.
                If ds.Tables("PAYTYPE").Rows(nCount)("CHARGE_AR") = True Then
                    EnableProcessingFields(True)
                    ChkChgPST_AR.Checked = CType(ds.Tables("PAYTYPE").Rows(nCount)("CHGPST_AR"), Boolean)
                    ChkChgGst_AR.Checked = CType(ds.Tables("PAYTYPE").Rows(nCount)("CHGGST_AR"), Boolean)
                    C1NFeePer.Value = ds.Tables("PAYTYPE").Rows(nCount)("FEEPER_AR")
                Else
                    EnableProcessingFields(False)
                End If
            Next nCount
            ' The customer's PST status overrides the pay type's CHGPST_AR flag in every case.
            ChkChgPST_AR.Checked = lChargePST
            ds.Dispose()
            If lShowCC Then
                C1CCardList.Enabled = True
                CmbMonth.Enabled = True
                CmbYear.Enabled = True
                TdbCVV.Enabled = True
                BtnCard.Enabled = True
                LoadCardNumber(cPayType.ToString)
            Else
                C1CCardList.ClearItems()
                C1CCardList.Enabled = False
                CmbMonth.Enabled = False
                CmbYear.Enabled = False
                TdbCVV.Enabled = False
                BtnCard.Enabled = False
            End If
        End If
        TotalProcessingFee()
        Exit Sub

    End Sub
    ''' <summary>
    ''' Copies the selected stored card into the number, month, year and CVV fields. The expiry is
    ''' split only when it has at least seven characters: characters 1–2 select the month and
    ''' characters 4–7 select the year by exact text match.
    ''' </summary>
    Private Sub C1CCardList_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1CCardList.Validating
        If C1CCardList.ListCount > 0 AndAlso C1CCardList.SelectedIndex >= 0 Then
            TxtCCNumber.Text = C1CCardList.Columns(0).CellText(C1CCardList.SelectedIndex).ToString
            Dim cExpiry As String = C1CCardList.Columns(1).CellText(C1CCardList.SelectedIndex).ToString
            Dim cMonth As String
            Dim cCVV As String = C1CCardList.Columns(2).CellText(C1CCardList.SelectedIndex).ToString
            cMonth = cExpiry.ToString
            If cExpiry.ToString.Length >= 7 Then
                cExpiry = Mid(cExpiry.ToString, 1, 2)
                cMonth = Mid(cMonth.ToString, 4, 4)
                CmbMonth.SelectedIndex = CmbMonth.FindStringExact(cExpiry.ToString)
                CmbYear.SelectedIndex = CmbYear.FindStringExact(cMonth.ToString)
            End If
            If cCVV.ToString.Trim.Length > 0 Then
                TdbCVV.Value = cCVV.ToString.Trim
            End If
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Requires write access to customer maintenance, then opens the card entry form for this
    ''' customer. Save and Cancel are disabled while it is open. On OK, the new card's pay type is
    ''' looked up from the id in SysVar.iRetVal, and the list is reloaded for that pay type.
    ''' </summary>
    Private Sub BtnCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCard.Click

        If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") = False Then Exit Sub

        'ADD CARD NUMBER
        Dim cRcptform As New FrmCCard(0, cCustCode.ToString, True)
        BtnSave.Enabled = False
        BtnCancel.Enabled = False
        If cRcptform.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim cPayType As String
            cPayType = DBFOpen.ReturnNameOrDecription64("CCNUM", "CCID", Val(SysVar.iRetVal), "PAYTYPE", "")
            If cPayType.ToString.Trim.Length > 0 Then
                cPayType = SysFunc.FillInSpace(cPayType.ToString, 20)
                LoadCardNumber(cPayType.ToString)
            End If
        End If
        cRcptform.Dispose()
        BtnSave.Enabled = True
        BtnCancel.Enabled = True
        Exit Sub
    End Sub
    ''' <summary>
    ''' Warns when a card number is entered and the chosen year is before the current year. It also
    ''' warns when the year is current and the chosen month has passed. A card expiring this month
    ''' is accepted. The check only warns; it never cancels validation.
    ''' </summary>
    Private Sub CmbYear_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CmbYear.Validating
        'VALIDATE EXPIRY DATE
        If CmbYear.SelectedIndex >= 0 And TxtCCNumber.Text.ToString.Trim.Length > 0 Then
            Dim dDate As Date = Now
            dDate = dDate.Date
            If dDate.Year > Val(CmbYear.Text) Then
                MsgBox("Expired Card!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Title:="Credit Card Expiry Validation")
            ElseIf dDate.Year = Val(CmbYear.Text) Then
                If CmbMonth.SelectedIndex >= 0 Then
                    dDate = Now
                    dDate = dDate.Date
                    If dDate.Month > Val(CmbMonth.Text) Then
                        MsgBox("Expired Card!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Title:="Credit Card Expiry Validation")
                    End If
                End If
            End If
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Any change to a fee tax checkbox, including ones set in code by CmbPayType_Validating,
    ''' recalculates the fee block.
    ''' </summary>
    Private Sub ChkChgGst_AR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgGst_AR.CheckedChanged
        TotalProcessingFee()
    End Sub

    Private Sub ChkChgPST_AR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgPST_AR.CheckedChanged
        TotalProcessingFee()
    End Sub

    ''' <summary>
    ''' A new fee percent takes effect when the field loses focus.
    ''' </summary>
    Private Sub C1NFeePer_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NFeePer.Validating
        TotalProcessingFee()
    End Sub
End Class
