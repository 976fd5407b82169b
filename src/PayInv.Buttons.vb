Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports VistaDB
Imports VistaDB.Engine
Imports VistaDB.DDA
Imports VistaDB.Diagnostic
Imports VistaDB.Utility
Imports VistaDB.Provider

Partial Public Class PayInv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills C1CCardList with the number, expiry and CVV of each card stored in CCNUM for the
    ''' current customer and the given pay type. As a side effect the form-level cCustCode is
    ''' replaced by its trimmed, 20-character padded form; BtnPost_Click trims it again before
    ''' writing.
    ''' </summary>
    Private Sub LoadCardNumber(ByVal cPayType As String)

        Dim dsCardNum As New DataSet
        Dim sCCNum As String
        Dim nCnt As Integer

        cCustCode = cCustCode.ToString.Trim
        cPayType = cPayType.ToString.Trim
        'ONLY READ IN 20 CHARACTERS OF STRING VALUE - CUSTOMER CODE CANNOT BE > 20 CHARACTERS
        cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)
        ' The pay type is padded to 20 characters like the customer code before both go into the
        ' query.
        cPayType = SysFunc.FillInSpace(cPayType.ToString, 20)

        C1CCardList.ClearItems()
        C1CCardList.AddItemTitles("CARD NUMBER;EXPIRY;CVV")
        C1CCardList.ColumnWidth = 220

        Dim repeat As Boolean = True

        sCCNum = "SELECT * FROM CCNUM" _
             & " WHERE CUST_ID = " & SysFunc.PrepareStr(cCustCode.ToString) _
             & " AND PAYTYPE = " & SysFunc.PrepareStr(cPayType.ToString) _
             & " ORDER BY PAYTYPE"

        ' On a query error the user picks Retry to run the fill again or Cancel to stop. On Cancel
        ' an empty CCNUM table is added when none was created, so the loop below sees zero rows
        ' instead of a missing table.
        While repeat
            Try
                Dim VdaDebt As New VistaDBDataAdapter
                VdaDebt.SelectCommand = New VistaDBCommand(sCCNum.ToString, SysVar.TConn)
                VdaDebt.Fill(dsCardNum, "CCNUM")
                repeat = False
                VdaDebt.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, Title:="Credit Card Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    repeat = False
                    If Not dsCardNum.Tables.Contains("CCNUM") Then dsCardNum.Tables.Add("CCNUM")
                End If
            End Try
        End While

        For nCnt = 0 To dsCardNum.Tables("CCNUM").Rows.Count - 1
            ' Each row becomes one list item whose three values are joined with semicolons,
            ' matching the three column titles set above.
            C1CCardList.AddItem(dsCardNum.Tables("CCNUM").Rows(nCnt).Item("CCNUMBER").ToString & ";" & dsCardNum.Tables("CCNUM").Rows(nCnt).Item("EXPIRYDATE").ToString & ";" & dsCardNum.Tables("CCNUM").Rows(nCnt).Item("CVV").ToString)
        Next
        dsCardNum.Dispose()

    End Sub

    ''' <summary>
    ''' True puts the form in entry mode: the customer, phone, bad-debt, amount, deposit and card
    ''' controls plus BtnDistribute and BtnRecHist are on, and the grid, Post, Cancel, PayOne and
    ''' PayAll are off. False reverses every one of them.
    ''' </summary>
    Private Sub EnableDisAble(ByVal lAble As Boolean)

        ChkBadDebt.Enabled = lAble
        TxtSchCustCode.Enabled = lAble
        TxtCustName.Enabled = lAble
        TdbPhone.Enabled = lAble
        C1NAmount.Enabled = lAble
        C1NDep.Enabled = lAble

        C1CCardList.Enabled = lAble
        CmbMonth.Enabled = lAble
        CmbYear.Enabled = lAble
        BtnCard.Enabled = lAble
        TdbCVV.Enabled = lAble

        BtnPost.Enabled = Not lAble
        BtnCancel.Enabled = Not lAble
        BtnPayOne.Enabled = Not lAble
        BtnPayAll.Enabled = Not lAble
        BtnPost.Enabled = Not lAble
        DbGPay.Enabled = Not lAble
        BtnDistribute.Enabled = lAble
        BtnRecHist.Enabled = lAble

    End Sub

    ''' <summary>
    ''' Checks that the grid allocations balance the money received, then writes a CASH row, and a
    ''' TRANS row plus invoice update for each row paid. Open deposits are drawn down when a deposit
    ''' part was entered. An overpayment the user keeps becomes a new deposit, and a positive fee
    ''' goes to FEES. The credit limit is then updated, a receipt offered and the form reset.
    ''' </summary>
    Private Sub BtnPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPost.Click

        Dim nError As Integer
        Dim nCnt As Integer
        Dim nRec As Integer
        Dim nPayAmt As Double
        Dim nOwnAmt As Double
        Dim nUpdAmt As Double
        Dim lstartpost As Boolean
        Dim lDepAmt As Boolean
        Dim nUpdDepAmt As Double
        Dim DteTrans As Date

        'COUNT NUMBER OF RECORDS IN COLLECTION
        nError = DbGPay.Splits(0).Rows.Count
        ' nError holds the grid row count; after the decrement below it is the last row index, -1
        ' for an empty grid, which skips posting.
        nCnt = 0
        nPayAmt = 0
        nOwnAmt = 0
        nUpdAmt = 0
        lstartpost = False
        nUpdDepAmt = 0
        lDepAmt = False
        DteTrans = Now.Date
        ' DteTrans starts as today and takes the chosen transaction date when one is set; it is
        ' passed to PostInvoiceBalanceAmt for every invoice paid.
        If C1DTransDate.ValueIsDbNull = False Then DteTrans = C1DTransDate.Value

        BtnPost.Enabled = False
        'NO OF RECORDS
        nError = nError - 1

        ' Posting needs at least one grid row and a positive amount plus deposit; otherwise Post
        ' is re-enabled and nothing is written.
        If nError >= 0 And (C1NAmount.Value + C1NDep.Value) > 0 Then

            ' Column 4 holds the amount allocated to each row; the total is rounded to cents after
            ' each addition.
            For nCnt = 0 To nError
                nPayAmt = nPayAmt + Val(DbGPay.Item(nCnt, 4).ToString)
                nPayAmt = Math.Round(nPayAmt, 2)
            Next
            nPayAmt = Math.Round(nPayAmt, 2)

            'CHECK TO SEE IF CUSTOMER OVER PAID
            nToApply = Math.Round(C1NAmount.Value + C1NDep.Value - nPayAmt, 2)
            ' nToApply is received minus allocated: 500 plus a 100 deposit against 580.02
            ' allocated leaves 19.98. A gap above -0.03 and up to 0.03 counts as zero, so 0.03
            ' left over is dropped but -0.03 is not.
            nApplied = Math.Round(nPayAmt, 2)
            'SKIP THIS POINT IF THE CUSTOMER OVER PAID
            If nToApply > -0.03 And nToApply <= 0.03 Then nToApply = 0
            LblApply.Text = Format(nToApply, "$###,###,##0.00")
            LblApply.Refresh()
            LblApplied.Text = Format(nApplied, "$###,###,##0.00")
            LblApplied.Refresh()

            ' A positive remainder can be kept as a deposit. Yes adds it to nApplied and nPayAmt
            ' so the balance check below passes, and nUpdDepAmt with lDepAmt carry it to the
            ' deposit insert after the loop. No leaves nToApply non-zero, which blocks the post.
            If nToApply > 0.0F Then
                If MsgBox("Amount left to Apply: " & LblApply.Text.ToString.Trim & " - Save it to Customer Deposit file?", MsgBoxStyle.YesNo, Title:="Amount received greater then Amount Owed") = vbYes Then
                    nUpdDepAmt = nToApply
                    lDepAmt = True
                    nApplied = nApplied + nToApply
                    nPayAmt = nApplied
                    nToApply = 0.0F
                    LblApply.Text = Format(nToApply, "$###,###,##0.00")
                    LblApply.Refresh()
                    LblApplied.Text = Format(nApplied, "$###,###,##0.00")
                    LblApplied.Refresh()
                End If
            End If

            'MAKE SURE THAT CUSTOMER PAYMENT = TOTAL PAYMENT ENTERED
            Dim nPayAmtApp As Double
            Dim nPayAmtEnt As Double

            ' Second balance test after MyRounding: allocated (plus any amount kept as deposit)
            ' against entered, in either direction, with the same 0.03 tolerance. Allocating 605
            ' against 600 leaves nToApply at -5 and the post is refused.
            nPayAmtApp = nPayAmt
            nPayAmtEnt = (C1NAmount.Value + C1NDep.Value)

            nPayAmtApp = SysFunc.MyRounding(nPayAmtApp)
            nPayAmtEnt = SysFunc.MyRounding(nPayAmtEnt)

            If nPayAmtApp > nPayAmtEnt Then
                If nPayAmtApp - nPayAmtEnt > -0.03 And nPayAmtApp - nPayAmtEnt <= 0.03 Then nToApply = 0.0F

            Else
                If nPayAmtEnt - nPayAmtApp > -0.03 And nPayAmtEnt - nPayAmtApp <= 0.03 Then nToApply = 0.0F
            End If

            If nToApply <> 0.0F Then
                MsgBox("Can NOT Post - Not in Balance", MsgBoxStyle.Critical, Title:="Payment and Received Amount Validation")
                BtnPost.Enabled = True
                Exit Sub
            End If

            If MsgBox("Post Payment Entered?", MsgBoxStyle.YesNo, "Post Payment") = MsgBoxResult.No Then
                BtnPost.Enabled = True
                Exit Sub
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            Dim lCustDep As Boolean
            Dim dString As String
            Dim nTrans_no As Long
            Dim TransTbl As IVistaDBTable
            Dim CashTbl As IVistaDBTable
            Dim DepTbl As IVistaDBTable
            Dim FeeTbl As IVistaDBTable

            'NEED TO USE THIS PRIMARY KEY TO GET NEXT ID
            lCustDep = True
            ' One transaction number is shared by the CASH row, every TRANS row, each PostOffset
            ' call and the FEES row, and is handed to the receipt. The four tables stay open until
            ' all writes are done.
            nTrans_no = SysFunc.ReturnNextInt64Id("TRANS", "TRANSNO")
            TransTbl = DBFOpen.OpenOneFile("TRANS")
            CashTbl = DBFOpen.OpenOneFile("CASH")
            DepTbl = DBFOpen.OpenOneFile("DEPOSIT")
            FeeTbl = DBFOpen.OpenOneFile("FEES")

            ' The body runs at most once: every path out of it is an Exit Do, which lets the
            ' deposit draw-down leave early and still reach the overpayment and fee inserts below.
            Do While lCustDep = True

                ' The CASH row records the whole receipt: Amount is amount plus deposit rounded to
                ' cents, DepInc the deposit part, and blank dates fall back to today. Every insert
                ' in this method follows the order Insert, Put values, Post, then Unlock of the
                ' posted row.
                CashTbl.Insert()
                CashTbl.PutString("Cust_Id", cCustCode.ToString.Trim.ToUpper)
                If C1DTransDate.ValueIsDbNull = False Then
                    CashTbl.PutDateTime("TransDate", C1DTransDate.Value)
                Else
                    CashTbl.PutDateTime("TransDate", System.DateTime.Now.Date)
                End If

                If C1DChequeDate.ValueIsDbNull = False Then
                    CashTbl.PutDateTime("CheqDate", C1DChequeDate.Value)

                Else
                    CashTbl.PutDateTime("CheqDate", System.DateTime.Now.Date)
                End If

                CashTbl.PutString("PayType", CmbPayType.Text.ToString.ToUpper)
                CashTbl.PutInt64("TransNo", nTrans_no)
                CashTbl.PutString("CheqNo", TxtCheqNo.Text.ToString.Trim.ToUpper)
                CashTbl.PutString("Notes", TxtNotes.Text.ToString.Trim)

                CashTbl.PutString("PaidBy", TxtPaidBy.Text.ToString.Trim)
                CashTbl.PutDouble("Amount", Math.Round(C1NAmount.Value + C1NDep.Value, 2))
                CashTbl.PutDouble("DepInc", C1NDep.Value)
                CashTbl.PutString("CCNumber", TxtCCNumber.Text.ToString.Trim)
                ' CVV and expiry are written only when a card number is entered; the expiry is the
                ' month text, a slash and the year text.
                If TxtCCNumber.Text.ToString.Trim.Length > 0 Then
                    CashTbl.PutString("CVV", TdbCVV.Value.ToString.Trim)
                    dString = CmbMonth.Text.ToString.Trim & "/" & CmbYear.Text.ToString.Trim
                    CashTbl.PutString("ExpiryDate", dString.ToString.Trim)
                End If
                CashTbl.PutString("UserId", SysVar.iUserId.ToString.Trim)
                CashTbl.PutDateTime("ChgDate", Now)
                CashTbl.Post()
                CashTbl.Unlock(CashTbl.CurrentRow.RowId)

                For nCnt = 0 To nError
                    'SKIP THIS RECORD IF PAY ALL AMOUNT IS 0
                    nOwnAmt = Val(DbGPay.Item(nCnt, 2).ToString)
                    ' Column 2 is read as the amount owed and column 4 as the amount paid. When
                    ' owed minus paid is above -0.03 and at most 0.03 the owed amount is posted
                    ' instead, so 100.00 owed with 99.98 paid posts 100.00. Rows paying 0 are
                    ' skipped.
                    nOwnAmt = Math.Round(nOwnAmt, 2)
                    nPayAmt = Val(DbGPay.Item(nCnt, 4).ToString)
                    nPayAmt = Math.Round(nPayAmt, 2)

                    If nOwnAmt - nPayAmt > -0.03 And nOwnAmt - nPayAmt <= 0.03 Then nPayAmt = nOwnAmt

                    If nPayAmt <> 0 Then
                        ' TRANS stores a payment as a negative Total, so 100 paid is written as
                        ' -100, while PostOffset is given the positive 100 again.
                        nPayAmt = nPayAmt * -1

                        'POST TRANSACTION FILE
                        TransTbl.Insert()
                        TransTbl.PutString("Cust_Id", cCustCode.ToString.Trim.ToUpper)
                        TransTbl.PutInt64("TransNo", nTrans_no)
                        TransTbl.PutString("TransType", "P")
                        If C1DTransDate.ValueIsDbNull = False Then
                            TransTbl.PutDateTime("TransDate", C1DTransDate.Value)
                        Else
                            TransTbl.PutDateTime("TransDate", Now.Date)
                        End If

                        TransTbl.PutInt64("Invoice", DbGPay.Item(nCnt, 0))

                        ' A payment row carries no tax, levy, service call or deductible; only
                        ' Total holds the amount.
                        TransTbl.PutDouble("Gst", 0.0F)
                        TransTbl.PutDouble("Pst", 0.0F)
                        TransTbl.PutDouble("OtherTax1", 0.0F)
                        TransTbl.PutDouble("OtherTax2", 0.0F)
                        TransTbl.PutDouble("OtherTax3", 0.0F)
                        TransTbl.PutDouble("OtherTax4", 0.0F)
                        TransTbl.PutDouble("Levy", 0.0F)
                        TransTbl.PutDouble("ServiceCall", 0.0F)
                        TransTbl.PutDouble("Total", nPayAmt)
                        TransTbl.PutDouble("Deductible", 0.0F)

                        TransTbl.PutBoolean("DedPay", False)
                        TransTbl.PutString("PayType", CmbPayType.Text.ToString.ToUpper)
                        TransTbl.PutString("CheqNo", TxtCheqNo.Text.ToString.Trim.ToUpper)
                        If C1DChequeDate.ValueIsDbNull = False Then
                            TransTbl.PutDateTime("CheqDate", C1DChequeDate.Value)
                        Else
                            TransTbl.PutDateTime("CheqDate", System.DateTime.Now.Date)
                        End If

                        TransTbl.PutBoolean("ReOpen", False)
                        TransTbl.PutString("Notes", TxtNotes.Text.ToString.Trim)
                        TransTbl.PutString("UserId", SysVar.iUserId.ToString.Trim)
                        TransTbl.PutDateTime("ChgDate", Now)
                        TransTbl.Post()
                        TransTbl.Unlock(TransTbl.CurrentRow.RowId)

                        'UPDATE INVOICE FILE - Balance
                        DBFOpen.PostOffset(cCustCode.ToString, nTrans_no, Val(DbGPay.Item(nCnt, 0)), nPayAmt * -1, "P", "PAYMENT")

                        ' Called for each paid invoice with DteTrans, after its TRANS row and
                        ' offset are written.
                        SysFunc.PostInvoiceBalanceAmt(Val(DbGPay.Item(nCnt, 0)), DteTrans.Date, False)

                    End If

                Next

                'GETTING LOST WHEN CUSTOMER OPAYING MORE THEN OWN
                'GET THE CUSTOMER DEPOSIT AND DECREASE FROM THE VALUES THERE
                If C1NDep.Value <= 0 Then Exit Do

                Dim nAmt As Double
                Dim Repeat1 As Boolean

                Repeat1 = True
                ' nAmt is the deposit part of the payment, taken from this customer's DEPOSIT rows
                ' that the DEPOSIT_CUSTID search finds with ZEROBAL 0.
                nAmt = C1NDep.Value

                DepTbl.ActiveIndex = "DEPOSIT_CUSTID"
                While Repeat1

                    ' Stops when no open deposit is found or the one found has no positive
                    ' balance; any nAmt still left then is not drawn.
                    If DepTbl.Find("CUST_ID:" & SysFunc.PrepareStr(cCustCode.ToString) & ";ZEROBAL:0", "DEPOSIT_CUSTID", False, False) = False OrElse DBFOpen.GetDoubleData(DepTbl, "Balance") <= 0 Then
                        Exit Do
                    End If
                    'update zero bal = TRUE IF DONT NEED BELOW
                    If DBFOpen.LockRecord(DepTbl, "Customer Deposits Record") = True Then

                        'DEPOSIT AMOUNT IS LARGER THEN WHAT IS OWED

                        If DBFOpen.GetDoubleData(DepTbl, "Balance") > nAmt Then
                            ' Deposit larger than what is left: Applied grows and Balance shrinks
                            ' by nAmt, so a balance of 80 with 50 to draw leaves 30, and the
                            ' draw-down ends. A remainder of 0.1 or less is zeroed and ZeroBal
                            ' set, so the row no longer matches the ZEROBAL 0 search.
                            nPayAmt = DBFOpen.GetDoubleData(DepTbl, "Applied") + nAmt
                            nPayAmt = Math.Round(nPayAmt, 2)
                            DepTbl.PutDouble("Applied", nPayAmt)
                            nPayAmt = DBFOpen.GetDoubleData(DepTbl, "Balance") - nAmt
                            nPayAmt = Math.Round(nPayAmt, 2)
                            DepTbl.PutDouble("Balance", nPayAmt)
                            'MUST SET ZEROBAL = TRUE OTHER REPORTS DONT SHOW DEPOSIT BAL EXISTS
                            If nPayAmt <= 0.1 Then
                                DepTbl.PutDouble("Balance", 0)
                                DepTbl.PutBoolean("ZeroBal", True)
                            End If

                            DepTbl.Post()
                            DepTbl.Unlock(DepTbl.CurrentRow.RowId)
                            Exit Do
                        Else
                            'DEPOSIT AMOUNT IS LESS OR = USE WHAT IS THERE AND CHECK FOR MORE
                            nPayAmt = DBFOpen.GetDoubleData(DepTbl, "Applied") + DBFOpen.GetDoubleData(DepTbl, "Balance")
                            ' Deposit no larger than what is left: its whole balance moves to
                            ' Applied, it is marked ZeroBal, nAmt falls by that balance and the
                            ' search repeats. With 150 to draw, a 100 deposit is emptied, leaving
                            ' 50 for the next one.
                            nPayAmt = Math.Round(nPayAmt, 2)
                            DepTbl.PutDouble("Applied", nPayAmt)
                            nPayAmt = DBFOpen.GetDoubleData(DepTbl, "Balance")
                            DepTbl.PutDouble("Balance", 0.0F)
                            DepTbl.PutBoolean("ZeroBal", True)
                            nAmt = nAmt - nPayAmt
                            nAmt = Math.Round(nAmt, 2)
                            DepTbl.Post()
                            DepTbl.Unlock(DepTbl.CurrentRow.RowId)

                        End If

                    Else
                        ' A deposit row that cannot be locked ends the draw-down; the rest of nAmt
                        ' is not drawn.
                        Exit Do
                    End If

                End While
                Exit Do

            Loop


            'FOR CUSTOMER OVER PAYMENT
            'GENERATE CUSTOMER DEPOSIT INSERT FOR CUSTOMER OVER PAYMENT AMOUNT
            If lDepAmt = True Then

                ' The kept overpayment becomes a new open DEPOSIT row with the full amount as
                ' Amount and Balance and ZeroBal False, so a later draw-down can find it. It is
                ' inserted after the draw-down, so this same payment never consumes it. Blank
                ' dates are stored as null here, not as today.
                Dim nDepId As Long
                nDepId = SysFunc.ReturnNextInt64Id("DEPOSIT", "DEPID")
                DepTbl.Insert()
                DepTbl.PutInt64("DepId", nDepId)
                DepTbl.PutString("Cust_Id", cCustCode.ToString.Trim)
                DepTbl.PutBoolean("ZeroBal", False)
                DepTbl.PutDouble("Amount", nUpdDepAmt)
                DepTbl.PutString("Cheq", TxtCheqNo.Text.ToString.Trim)
                DepTbl.PutString("Notes", "Over Payment. Balance Transfer to Deposit")
                DepTbl.PutDouble("Applied", 0.0F)
                DepTbl.PutDouble("Balance", nUpdDepAmt)
                DepTbl.PutString("PayType", CmbPayType.Text.ToString.Trim)
                If C1DTransDate.ValueIsDbNull = False Then
                    DepTbl.PutDateTime("DepDate", C1DTransDate.Value)
                Else
                    DepTbl.PutNull("DepDate")
                End If
                If C1DChequeDate.ValueIsDbNull = False Then
                    DepTbl.PutDateTime("CheqDate", C1DChequeDate.Value)
                Else
                    DepTbl.PutNull("CheqDate")
                End If
                DepTbl.PutString("UserId", SysVar.iUserId.ToString.Trim)
                DepTbl.PutDateTime("ChgDate", Now)
                DepTbl.Post()
                DepTbl.Unlock(DepTbl.CurrentRow.RowId)

            End If
            'END PUT OF OVERPAYMENT TO DEPOSIT
            If C1NFeeTotal.Value > 0 Then
                'SAVE FEE code on customer AR Chart
                FeeTbl.Insert()
                ' A FEES row is written only when the fee total is positive, under the same
                ' transaction number, with the tax percentages taken from the form-level nGstPer
                ' and nPstPer.
                FeeTbl.PutInt64("TransNo", nTrans_no)
                FeeTbl.PutString("TransType", "AR")
                FeeTbl.PutString("Cust_Id", cCustCode.ToString.Trim)
                FeeTbl.PutString("PayType", CmbPayType.Text.ToString.Trim.ToUpper)
                If C1DTransDate.ValueIsDbNull = False Then
                    FeeTbl.PutDateTime("TransDate", C1DTransDate.Value)
                Else
                    FeeTbl.PutDateTime("TransDate", Now.Date)
                End If
                FeeTbl.PutDouble("PayAmount", C1NAmount.Value)
                FeeTbl.PutDouble("FeePer", C1NFeePer.Value)
                FeeTbl.PutDouble("FeeAmount", C1NFeeAmount.Value)
                FeeTbl.PutBoolean("ChgGst", ChkChgGst_AR.Checked)
                FeeTbl.PutBoolean("ChgPst", ChkChgPST_AR.Checked)
                FeeTbl.PutDouble("GST", C1NGST.Value)
                FeeTbl.PutDouble("PST", C1NPst.Value)
                FeeTbl.PutDouble("FeeTotal", C1NFeeTotal.Value)
                FeeTbl.PutDouble("GSTper", nGstPer)
                FeeTbl.PutDouble("PSTper", nPstPer)
                FeeTbl.PutString("UserId", SysVar.iUserId.ToString.Trim)
                FeeTbl.PutDateTime("ChgDate", Now)
                FeeTbl.Post()
                FeeTbl.Unlock(FeeTbl.CurrentRow.RowId)
            End If

            ' All four tables are closed and disposed before UpdateCreditLimit runs and the
            ' receipt is offered.
            TransTbl.Close()
            CashTbl.Close()
            DepTbl.Close()
            FeeTbl.Close()
            CashTbl.Dispose()
            TransTbl.Dispose()
            DepTbl.Dispose()
            FeeTbl.Dispose()

            'UPDATE TCUST FILE
            SysFunc.UpdateCreditLimit(cCustCode.ToString)

            If MsgBox("Print Payment Receipt?", MsgBoxStyle.YesNo, Title:="Print Receipt") = MsgBoxResult.Yes Then
                Dim fPrPayRec As PrPayRec
                fPrPayRec = New PrPayRec(nTrans_no)
                fPrPayRec.ShowDialog(Me)
                fPrPayRec.Dispose()
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            ' After a post the form returns to entry mode with amounts, deposit, card fields, grid
            ' data and running totals cleared, and the processing fee recomputed.
            EnableDisAble(True)
            C1NAmount.Value = 0
            C1NDep.Value = 0
            C1NDepInc.Value = 0
            TxtCCNumber.Text = ""
            C1DChequeDate.Value = Now.Date
            TdbCVV.Clear()
            dsInv.Clear()
            DbGPay.Refresh()

            LblOwe.Text = "Total Outstanding: "
            LblApply.Text = "$0.00"
            LblTot.Text = "Total Payment including Deposit and Processing Fee: "
            C1NTotalPay.Value = 0
            nToApply = 0.0F
            nApplied = 0.0F
            LblApplied.Text = "$0.00"
            TotalProcessingFee()
            TxtCustName.Focus()

        Else
            BtnPost.Enabled = True
            Exit Sub
        End If

    End Sub
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click

        ' Leaves entry mode without writing anything. Unlike the reset after a post, the deposit,
        ' card number and CVV fields keep their values.
        EnableDisAble(True)
        C1NAmount.Value = 0
        C1DChequeDate.Value = Now.Date
        dsInv.Clear()
        DbGPay.Refresh()
        LblOwe.Text = "Total Outstanding: "
        LblApply.Text = "$0.00"
        LblTot.Text = "Total Payment including Deposit and Processing Fee: "
        C1NTotalPay.Value = 0
        nToApply = 0.0F
        nApplied = 0.0F
        LblApplied.Text = "$0.00"
        TotalProcessingFee()
        TxtCustName.Focus()

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        ' Setting DialogResult closes the form when it was shown modally.
        DialogResult = DialogResult.OK

    End Sub

    Private Sub BtnPayAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPayAll.Click

        Dim nError As Integer
        Dim nCnt As Integer
        Dim nRec As Integer
        Dim nPayAmt As Double
        Dim nOwnAmt As Double
        Dim nUpdAmt As Double

        'COUNT NUMBER OF RECORDS IN COLLECTION
        nError = DbGPay.Splits(0).Rows.Count
        nCnt = 0
        nPayAmt = 0
        nUpdAmt = 0

        'NO OF RECORDS
        nError = nError - 1

        If nError >= 0 And (C1NAmount.Value + C1NDep.Value) > 0 Then

            ' PayAll first clears column 4 on every row, then spreads amount plus deposit down the
            ' rows in order, using column 3 as the amount owed. Each row gets its full amount
            ' while money remains, and the first row that cannot be covered takes the rest.
            ' Receiving 300 against 120, 150 and 90 allocates 120, 150 and 30.
            For nCnt = 0 To nError
                'RESET ALL TO 0
                DbGPay.Item(nCnt, 4) = 0

                DbGPay.Update()
            Next

            LblApply.Text = Format(C1NAmount.Value + C1NDep.Value, "$###,###,##0.00")
            LblTot.Text = "Total Payment including Deposit and Processing Fee: " & Format(C1NAmount.Value + C1NDep.Value + C1NFeeTotal.Value, "$###,###,##0.00")

            TotalProcessingFee()
            ' nToApply and nApplied are form-level running totals that PayOne, Post and Cancel
            ' also set; here they restart from the full amount received and zero.
            nToApply = Math.Round(C1NAmount.Value + C1NDep.Value, 2)
            nApplied = 0.0F
            LblApplied.Text = "$0.00"

            For nCnt = 0 To nError
                nOwnAmt = Val(DbGPay.Item(nCnt, 3).ToString)

                If nOwnAmt <= nToApply Then
                    DbGPay.Item(nCnt, 4) = nOwnAmt
                    nToApply = nToApply - nOwnAmt
                    nApplied = nApplied + nOwnAmt
                    nToApply = Math.Round(nToApply, 2)
                    nApplied = Math.Round(nApplied, 2)
                    DbGPay.Update()
                Else
                    DbGPay.Item(nCnt, 4) = nToApply
                    nApplied = nApplied + nToApply
                    nApplied = Math.Round(nApplied, 2)
                    nToApply = 0.0F
                    DbGPay.Update()
                    Exit For
                End If

                ' Stops once a row has used up the last of the money exactly.
                If nToApply = 0.0F Then Exit For
            Next

            nApplied = Math.Round(nApplied, 2)
            nToApply = Math.Round(nToApply, 2)
            LblApply.Text = Format(nToApply, "$###,###,##0.00")
            LblApply.Refresh()
            LblApplied.Text = Format(nApplied, "$###,###,##0.00")
            LblApplied.Refresh()

        Else
            Exit Sub
        End If

    End Sub

    Private Sub BtnPayOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPayOne.Click

        ' Toggles the allocation on the selected row, starting from whatever nToApply already
        ' holds. An empty row gets its column 3 amount or, when that is more, all of nToApply:
        ' with 50 left and 80 owed the row gets 50 and nothing is left. A row already holding an
        ' amount has it cleared and returned to nToApply.
        If C1NAmount.Value + C1NDep.Value > 0 Then
            ' Nothing is allocated when Bookmark is negative; the labels below are still
            ' refreshed.
            If DbGPay.Bookmark >= 0 Then
                Dim nAmt As Double
                Dim nOwnAmt As Double

                nAmt = Val(DbGPay.Item(DbGPay.Bookmark, 3).ToString)
                If Val(DbGPay.Item(DbGPay.Bookmark, 4).ToString) = 0.0F Then

                    If nAmt <= nToApply Then
                        DbGPay.Item(DbGPay.Bookmark, 4) = nAmt
                        nToApply = nToApply - nAmt
                        nApplied = nApplied + nAmt
                        nToApply = Math.Round(nToApply, 2)
                        nApplied = Math.Round(nApplied, 2)
                        DbGPay.Update()
                    Else
                        DbGPay.Item(DbGPay.Bookmark, 4) = nToApply
                        nApplied = nApplied + nToApply
                        nApplied = Math.Round(nApplied, 2)
                        nToApply = 0.0F
                        DbGPay.Update()
                    End If

                Else
                    nAmt = Val(DbGPay.Item(DbGPay.Bookmark, 4).ToString)
                    DbGPay.Item(DbGPay.Bookmark, 4) = 0
                    nToApply = nToApply + nAmt
                    nApplied = nApplied - nAmt
                    nToApply = Math.Round(nToApply, 2)
                    nApplied = Math.Round(nApplied, 2)
                    DbGPay.Update()
                End If
            End If

            nApplied = Math.Round(nApplied, 2)
            nToApply = Math.Round(nToApply, 2)
            LblApply.Text = Format(nToApply, "$###,###,##0.00")
            LblApply.Refresh()
            LblApplied.Text = Format(nApplied, "$###,###,##0.00")
            LblApplied.Refresh()
            DbGPay.Focus()

        Else
            MsgBox("No Payment Amount entered! Please Enter amount of Payment", MsgBoxStyle.Critical, Title:="Total Payment Amount")
        End If

    End Sub

    Private Sub TxtSchCustCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSchCustCode.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtSchCustCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSchCustCode.KeyDown

        ' F5 opens the customer lookup, the same as a double-click; Handled stops the key from
        ' being processed further.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub


End Class
