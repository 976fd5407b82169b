' Records a credit or debit adjustment against one invoice for a customer, then rebuilds the
' invoice's balance from its transactions. BtnSave_Click inserts one TRANS row typed "Y" for a
' credit or "X" otherwise, and calls PostOffset for each non-zero component. It then calls
' PutInvoiceBalance, which re-sums every TRANS row of the invoice into the invoice record, and
' UpdateCreditLimit. CalcOnTotal runs when the total field is validated and splits the entered
' total across the component and tax fields in proportion to the invoice. The methods share
' nInvNum, cCust, cWhich, TInvoiceTable and the adjustment controls. Option Compare Text makes
' every string comparison here case-insensitive, so "credit" matches "CREDIT" and a lower-case "y"
' type counts as "Y".
Option Compare Text
Imports VistaDB.DDA
Imports VistaDB.Provider
Partial Public Class DCInvDet
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Saves the adjustment only after the user confirms, and sets DialogResult to OK at the end.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        Dim nGstAdj, nPstAdj, nOtax1Adj, nOtax2Adj, nOtax3Adj, nOtax4Adj As Double
        Dim nLabourAdj, nPartsAdj, nServiceCallAdj, nSuppliesAdj, nTotAdj As Double

        ' Answering No leaves the form open with its fields unchanged and writes nothing.
        If MsgBox("Save Adjustment Entered?", MsgBoxStyle.YesNo, "Save Adjustment") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' For a credit, each control is negated in place, so the screen shows the opposite sign.
        ' The locals are then flipped back, so they still hold the values as entered. Example:
        ' Parts entered as 25 shows -25 afterwards, while nPartsAdj stays 25.
        If cWhich = "CREDIT" Then

            nPartsAdj = CType(C1NPartsAdj.Value * -1, Double)
            nGstAdj = CType(C1NGstAdj.Value * -1, Double)
            nPstAdj = CType(C1NPstAdj.Value * -1, Double)
            nOtax1Adj = CType(C1NOTax1Adj.Value * -1, Double)
            nOtax2Adj = CType(C1NOTax2Adj.Value * -1, Double)
            nOtax3Adj = CType(C1NOTax3Adj.Value * -1, Double)
            nOtax4Adj = CType(C1NOTax4Adj.Value * -1, Double)
            nLabourAdj = CType(C1NLabourAdj.Value * -1, Double)
            nServiceCallAdj = CType(C1NServiceCallAdj.Value * -1, Double)
            nSuppliesAdj = CType(C1NSuppliesAdj.Value * -1, Double)
            nTotAdj = CType(C1NTotAdj.Value * -1, Double)

            C1NPartsAdj.Value = nPartsAdj
            C1NServiceCallAdj.Value = nServiceCallAdj
            C1NGstAdj.Value = nGstAdj
            C1NPstAdj.Value = nPstAdj
            C1NOTax1Adj.Value = nOtax1Adj
            C1NTotAdj.Value = nTotAdj
            C1NOTax2Adj.Value = nOtax2Adj
            C1NOTax3Adj.Value = nOtax3Adj
            C1NOTax4Adj.Value = nOtax4Adj
            C1NLabourAdj.Value = nLabourAdj
            C1NSuppliesAdj.Value = nSuppliesAdj

            ' Undoes the negation above so the TRANS insert and the offset postings below work
            ' from the values the user typed.
            nPartsAdj *= -1
            nLabourAdj *= -1
            nServiceCallAdj *= -1
            nSuppliesAdj *= -1
            nGstAdj *= -1
            nPstAdj *= -1
            nOtax1Adj *= -1
            nOtax2Adj *= -1
            nOtax3Adj *= -1
            nOtax4Adj *= -1
            nTotAdj *= -1

        Else

            ' A debit keeps the control values as they are and does not change the screen.
            nPartsAdj = CType(C1NPartsAdj.Value, Double)
            nGstAdj = CType(C1NGstAdj.Value, Double)
            nPstAdj = CType(C1NPstAdj.Value, Double)
            nOtax1Adj = CType(C1NOTax1Adj.Value, Double)
            nOtax2Adj = CType(C1NOTax2Adj.Value, Double)
            nOtax3Adj = CType(C1NOTax3Adj.Value, Double)
            nOtax4Adj = CType(C1NOTax4Adj.Value, Double)
            nLabourAdj = CType(C1NLabourAdj.Value, Double)
            nServiceCallAdj = CType(C1NServiceCallAdj.Value, Double)
            nSuppliesAdj = CType(C1NSuppliesAdj.Value, Double)
            nTotAdj = CType(C1NTotAdj.Value, Double)

        End If

        ' The loop body runs once, because bSaved is cleared at its end. No step inside sets it
        ' back to True.
        Dim bSaved As Boolean = True

        ' The new transaction number is taken once, before the insert, and is reused in every
        ' PostOffset call so the offsets share this number.
        Dim nTransNewNum As Int64 = ReturnNextInt64Id("TRANS", "TRANSNO")

        While bSaved
            Dim TransTbl As IVistaDBTable = OpenOneFile("TRANS")
            TransTbl.Insert()
            ' The customer id is trimmed and upper-cased before it is stored.
            TransTbl.PutString("Cust_Id", cCust.ToString.Trim.ToUpper)
            TransTbl.PutInt64("TransNo", nTransNewNum)
            ' Only the tax fields and the total are written to the TRANS row; the parts, labour,
            ' service-call and supplies amounts go only to PostOffset. A credit stores the negated
            ' entered values, for example an entered total of 50 stores Total = -50.
            ' PutInvoiceBalance sums "Y" totals into Credit and "X" totals into Debit.
            If cWhich = "CREDIT" Then
                TransTbl.PutString("TransType", "Y")
                TransTbl.PutDouble("Gst", nGstAdj * -1)
                TransTbl.PutDouble("Pst", nPstAdj * -1)
                TransTbl.PutDouble("OtherTax1", nOtax1Adj * -1)
                TransTbl.PutDouble("OtherTax2", nOtax2Adj * -1)
                TransTbl.PutDouble("OtherTax3", nOtax3Adj * -1)
                TransTbl.PutDouble("OtherTax4", nOtax4Adj * -1)
                TransTbl.PutDouble("Total", nTotAdj * -1)
            Else
                TransTbl.PutString("TransType", "X")
                TransTbl.PutDouble("Gst", nGstAdj)
                TransTbl.PutDouble("Pst", nPstAdj)
                TransTbl.PutDouble("OtherTax1", nOtax1Adj)
                TransTbl.PutDouble("OtherTax2", nOtax2Adj)
                TransTbl.PutDouble("OtherTax3", nOtax3Adj)
                TransTbl.PutDouble("OtherTax4", nOtax4Adj)
                TransTbl.PutDouble("Total", nTotAdj)
            End If
            ' An empty transaction date falls back to today's date, with no time part.
            If Not C1DTransDate.ValueIsDbNull Then
                TransTbl.PutDateTime("TransDate", CType(C1DTransDate.Value, Date))
            Else
                TransTbl.PutDateTime("TransDate", Date.Now.Date)
            End If
            ' The invoice number links this row to the invoice; PutInvoiceBalance selects TRANS
            ' rows by this column.
            TransTbl.PutInt64("Invoice", nInvNum)
            ' Deductible, discount, cheque number and the posting flags always get fixed defaults
            ' for an adjustment row.
            TransTbl.PutDouble("Deductible", 0.0)
            TransTbl.PutDouble("DisCount", 0.0)
            TransTbl.PutString("CheqNo", " ")
            TransTbl.PutBoolean("Dedpay", False)
            ' CheqDate takes the same date as TransDate, with the same fallback to today.
            If Not C1DTransDate.ValueIsDbNull Then         '/ 25/09/2019
                TransTbl.PutDateTime("CheqDate", CType(C1DTransDate.Value, Date))
            Else
                TransTbl.PutDateTime("CheqDate", Date.Now.Date)
            End If
            TransTbl.PutString("Notes", TxtNotes.Text.ToString.Trim)
            TransTbl.PutBoolean("Posted", False)
            TransTbl.PutBoolean("ReOpen", False)
            TransTbl.PutString("UserId", iUserId.ToString.Trim)
            ' ChgDate records the full current date and time, unlike the date-only TransDate.
            TransTbl.PutDateTime("ChgDate", Now())
            ' Post writes the row; the current row is then unlocked before the table is closed and
            ' disposed.
            TransTbl.Post()
            TransTbl.Unlock(TransTbl.CurrentRow.RowId)
            TransTbl.Close()
            TransTbl.Dispose()

            ' Each non-zero component is posted with its category name. A credit passes the
            ' entered value and type "Y", and a debit passes the negated value and type "X".
            ' Example: debit labour 40 posts -40. Components that are exactly zero are skipped,
            ' and the total itself is never passed.
            If nPartsAdj <> 0 Then      ' THIS PROCEDURE WILL CHECK FOR OFFSET ACCOUNTING AND POST IT IF IT EXISTS
                If cWhich = "CREDIT" Then 'MODULE 1

                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nPartsAdj, "Y", "PARTS")
                Else
                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nPartsAdj * -1, "X", "PARTS")
                End If
            End If

            If nLabourAdj <> 0 Then      ' THIS PROCEDURE WILL CHECK FOR OFFSET ACCOUNTING AND POST IT IF IT EXISTS
                If cWhich = "CREDIT" Then 'MODULE 2

                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nLabourAdj, "Y", "LABOUR")
                Else
                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nLabourAdj * -1, "X", "LABOUR")
                End If
            End If

            If nServiceCallAdj <> 0 Then      ' THIS PROCEDURE WILL CHECK FOR OFFSET ACCOUNTING AND POST IT IF IT EXISTS
                If cWhich = "CREDIT" Then 'MODULE 3

                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nServiceCallAdj, "Y", "SERVICE")
                Else
                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nServiceCallAdj * -1, "X", "SERVICE")
                End If
            End If

            If nSuppliesAdj <> 0 Then      ' THIS PROCEDURE WILL CHECK FOR OFFSET ACCOUNTING AND POST IT IF IT EXISTS
                If cWhich = "CREDIT" Then ' MODULE 4

                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nSuppliesAdj, "Y", "SUPPLIES")
                Else
                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nSuppliesAdj * -1, "X", "SUPPLIES")
                End If
            End If

            If nGstAdj <> 0 Then        ' THIS PROCEDURE WILL CHECK FOR OFFSET ACCOUNTING AND POST IT IF IT EXISTS
                If cWhich = "CREDIT" Then 'MODULE 5

                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nGstAdj, "Y", "GST")
                Else
                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nGstAdj * -1, "X", "GST")
                End If
            End If

            If nPstAdj <> 0 Then        ' THIS PROCEDURE WILL CHECK FOR OFFSET ACCOUNTING AND POST IT IF IT EXISTS
                If cWhich = "CREDIT" Then 'MODULE 6

                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nPstAdj, "Y", "PST")
                Else
                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nPstAdj * -1, "X", "PST")
                End If
            End If

            If nOtax1Adj <> 0 Then        ' THIS PROCEDURE WILL CHECK FOR OFFSET ACCOUNTING AND POST IT IF IT EXISTS
                If cWhich = "CREDIT" Then 'MODULE 7

                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nOtax1Adj, "Y", "OTAX1")
                Else
                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nOtax1Adj * -1, "X", "OTAX1")
                End If
            End If

            If nOtax2Adj <> 0 Then        ' THIS PROCEDURE WILL CHECK FOR OFFSET ACCOUNTING AND POST IT IF IT EXISTS
                If cWhich = "CREDIT" Then 'MODULE 8

                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nOtax2Adj, "Y", "OTAX2")
                Else
                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nOtax2Adj * -1, "X", "OTAX2")
                End If
            End If

            If nOtax3Adj <> 0 Then        ' THIS PROCEDURE WILL CHECK FOR OFFSET ACCOUNTING AND POST IT IF IT EXISTS
                If cWhich = "CREDIT" Then 'MODULE 9

                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nOtax3Adj, "Y", "OTAX3")
                Else
                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nOtax3Adj * -1, "X", "OTAX3")
                End If
            End If

            If nOtax4Adj <> 0 Then        ' THIS PROCEDURE WILL CHECK FOR OFFSET ACCOUNTING AND POST IT IF IT EXISTS
                If cWhich = "CREDIT" Then 'MODULE 10

                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nOtax4Adj, "Y", "OTAX4")
                Else
                    PostOffset(cCust.ToString, nTransNewNum, nInvNum, nOtax4Adj * -1, "X", "OTAX4")
                End If
            End If

            ' Runs after the insert and the offsets, so the recalculated balance includes the new
            ' TRANS row.
            PutInvoiceBalance()     '06/09/2016
            bSaved = False

        End While
        ' The customer's credit limit is updated after the invoice balance, using the untrimmed
        ' customer id string.
        UpdateCreditLimit(cCust.ToString)

        Windows.Forms.Cursor.Current = Cursors.Default
        ' Setting DialogResult closes the form when it was shown with ShowDialog and reports OK to
        ' the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub


    ''' <summary>
    ''' Rebuilds Amt_Paid, Debit, Credit, Total, OutStand and Status of the current invoice from all
    ''' of its TRANS rows instead of adjusting the stored figures. Nothing is written when the
    ''' invoice is not found, cannot be locked or its transactions cannot be read, and the result
    ''' is always True.
    ''' </summary>
    Private Function PutInvoiceBalance() As Boolean

        ' added 06/09/2016 to fix balance when adjustments are entered
        Dim nInvAmt, nInvDebit, nInvCredit, nInvTotal As Double
        nInvAmt = 0.0
        nInvDebit = 0.0
        nInvCredit = 0.0
        nInvTotal = 0.0

        ' AndAlso means the lock is tried only when the invoice is found, and the unlock calls
        ' below run only on the locked path.
        If TInvoiceTable.Find("INVOICE:" & nInvNum, "INVOICE_INVOICE", False, False) AndAlso LockRecord(TInvoiceTable, "Invoice Record") Then

            ' NEED TO READ TRANSACTIONS TO SUM THEM UP FOR MAX ACCURACY
            Dim bFinished As Boolean = True
            Dim TransDataSet As New DataSet
            ' The invoice number is a number joined into the SQL text, so the query returns this
            ' invoice's rows of every type.
            Dim TransCmd As String = "SELECT INVOICE, TRANSTYPE, TOTAL FROM TRANS WHERE INVOICE = " & nInvNum
            ' On an error the message is shown, the invoice is unlocked and nothing is written, so
            ' the totals are never computed without the transaction rows.
            While bFinished
                Dim TransAdapter As New VistaDBDataAdapter
                Try
                    TransAdapter.SelectCommand = New VistaDBCommand(TransCmd.ToString, TConn)
                    TransAdapter.Fill(TransDataSet, "TRANS")
                    bFinished = False
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "A/R Transactions Database Connection - SQL Error")
                    TransDataSet.Dispose()
                    TInvoiceTable.Unlock(TInvoiceTable.CurrentRow.RowId)
                    Return True
                Finally
                    TransAdapter.Dispose()
                End Try
            End While

            ' Totals are grouped by type: "P" into payments, "Y" into credits, "X" into debits,
            ' and "I" and "N" into the invoice total. Rows of any other type are ignored.
            For x As Integer = 0 To TransDataSet.Tables("TRANS").Rows.Count - 1
                Dim cTransIsWhat As String = TransDataSet.Tables("TRANS").Rows(x)("TRANSTYPE").ToString.Trim
                If cTransIsWhat = "P" Then
                    nInvAmt += TransDataSet.Tables("TRANS").Rows(x)("TOTAL")
                ElseIf cTransIsWhat = "Y" Then ' credits meaning that they decrease the amount owing.
                    nInvCredit += TransDataSet.Tables("TRANS").Rows(x)("TOTAL")
                ElseIf cTransIsWhat = "X" Then  ' dedits meaning that they increase the amount owing.
                    nInvDebit += TransDataSet.Tables("TRANS").Rows(x)("TOTAL")
                ElseIf cTransIsWhat = "I" Then
                    nInvTotal += TransDataSet.Tables("TRANS").Rows(x)("TOTAL")
                ElseIf cTransIsWhat = "N" Then
                    nInvTotal += TransDataSet.Tables("TRANS").Rows(x)("TOTAL")
                End If
            Next
            TransDataSet.Dispose()

            ' Payments are rounded to cents, and a payment sum within five cents of zero is
            ' treated as zero before debits and credits are added.
            nInvAmt = Math.Round(nInvAmt, 2)
            If nInvAmt <= 0.05 And nInvAmt >= -0.05 Then nInvAmt = 0
            nInvDebit = Math.Round(nInvDebit, 2)
            nInvCredit = Math.Round(nInvCredit, 2)
            ' Amt_Paid combines payments, debits and credits. Example: P = -40, X = 5, Y = -10
            ' gives Amt_Paid = -45.
            nInvAmt += nInvDebit
            nInvAmt += nInvCredit
            nInvAmt = Math.Round(nInvAmt, 2)

            TInvoiceTable.PutDouble("Amt_Paid", nInvAmt)
            TInvoiceTable.PutDouble("Debit", nInvDebit)
            TInvoiceTable.PutDouble("Credit", nInvCredit)
            ' Total is rebuilt from the "I" and "N" rows only, so adjustments never change the
            ' invoice Total column.
            nInvTotal = Math.Round(nInvTotal, 2)
            TInvoiceTable.PutDouble("Total", nInvTotal)
            ' The outstanding amount is Total plus Amt_Paid, snapped to zero within five cents.
            ' Example: Total 100 and Amt_Paid -45 give OutStand 55.
            nInvAmt = nInvTotal + nInvAmt
            nInvAmt = Math.Round(nInvAmt, 2)
            If nInvAmt >= -0.05 And nInvAmt <= 0.05 Then nInvAmt = 0

            TInvoiceTable.PutDouble("OutStand", nInvAmt)
            ' A zero balance marks the invoice PAID. Any other value, including a negative one,
            ' marks it DUE.
            If nInvAmt = 0 Then
                TInvoiceTable.PutString("Status", "PAID")  'Invoice is closed out
                ' we need to check and see if this was a bad debt.  If it was and it is paid
                ' then we need to set the flag so it comes off the bad debt report

                If GetBooleanData(TInvoiceTable, "BadDebt") Then
                    ' For a bad-debt invoice that becomes paid, BDPaid takes the transaction date,
                    ' or today when the date is empty.
                    If Not C1DTransDate.ValueIsDbNull Then         '/ 25/09/2019
                        TInvoiceTable.PutDateTime("BDPaid", CType(C1DTransDate.Value, Date))
                    Else
                        TInvoiceTable.PutDateTime("BDPaid", Date.Now.Date)
                    End If
                End If

            Else
                TInvoiceTable.PutString("Status", "DUE")                    ' Invoice is still due
            End If
            ' The invoice row is posted before it is unlocked, so the lock is held for the whole
            ' write.
            TInvoiceTable.Post()
            TInvoiceTable.Unlock(TInvoiceTable.CurrentRow.RowId)
        End If
        ' The result carries no success information; callers cannot tell whether the invoice was
        ' updated.
        Return True

    End Function

    ''' <summary>
    ''' Splits the entered total adjustment across the tax and component fields in the invoice's own
    ''' proportions, then writes the parts back to the controls with the sign of the total. It runs
    ''' on every validation of the total field and replaces any values typed into the component
    ''' fields.
    ''' </summary>
    Private Sub CalcOnTotal()
        ' will calculate all taxes and adjustments on the total Input
        Dim nTotal As Double = CType(C1NTotAdj.Value, Double)
        ' A zero total leaves every component field exactly as the user typed it.
        If nTotal = 0.0 Then Exit Sub


        ' The result of Find is not checked, so the reads below come from whatever row
        ' TInvoiceTable is positioned on.
        TInvoiceTable.Find("INVOICE:" & nInvNum, "INVOICE_INVOICE", False, False)
        ' The three branches compare magnitudes: the adjustment may not exceed the invoice total
        ' in absolute value, whatever the signs. Example: -120 against a total of 100 is refused.
        ' Refusal shows a message and leaves the fields unchanged.
        If nTotal < 0 And GetDoubleData(TInvoiceTable, "Total") > 0 Then
            If nTotal * -1 > GetDoubleData(TInvoiceTable, "Total") Then
                MsgBox("Please Check Adjustments - Adjustments total more then Total Invoice Amount", MsgBoxStyle.Critical, "Invoice Adjusment")
                Exit Sub
            End If
        ElseIf nTotal > 0 And GetDoubleData(TInvoiceTable, "Total") < 0 Then
            If nTotal > GetDoubleData(TInvoiceTable, "Total") * -1 Then
                MsgBox("Please Check Adjustments - Adjustments total more then Total Invoice Amount", MsgBoxStyle.Critical, "Invoice Adjusment")
                Exit Sub
            End If
        Else
            If Math.Abs(nTotal) > Math.Abs(GetDoubleData(TInvoiceTable, "Total")) Then
                MsgBox("Please Check Adjustments - Adjustments total more then Total Invoice Amount", MsgBoxStyle.Critical, "Invoice Adjusment")
                Exit Sub
            End If
        End If

        ' now get the data from the invoice to do the comparison to see where the split is at.

        Dim nInvParts As Double = GetDoubleData(TInvoiceTable, "Parts")
        Dim nInvLabour As Double = GetDoubleData(TInvoiceTable, "Labour")
        Dim nInvService As Double = GetDoubleData(TInvoiceTable, "ServiceCall")
        Dim nInvSupplies As Double = GetDoubleData(TInvoiceTable, "Supplies")

        ' The share is |adjustment| / |invoice total|. Example: 56.50 against 113 gives 0.5. It
        ' stays 0 for a zero invoice total, but that case has already been refused above.
        Dim nPercentAllocate As Double = 0
        Dim nTotalInvAmt As Double = GetDoubleData(TInvoiceTable, "Total")
        Dim nTotalAllocate As Double
        ' All work below is done on absolute values, and the sign of the entered total is applied
        ' again at the end.
        If nTotal < 0 Then
            nTotalAllocate = nTotal * -1
        Else
            nTotalAllocate = nTotal
        End If

        If nTotalInvAmt < 0 Then
            nTotalInvAmt = nTotalInvAmt * -1
        End If
        If nTotalInvAmt > 0 Then
            nPercentAllocate = nTotalAllocate / nTotalInvAmt
        End If
        ' Component amounts are made positive so that a negative invoice is split the same way as
        ' a positive one.
        If nInvParts < 0 Then
            nInvParts = nInvParts * -1
        End If
        If nInvService < 0 Then
            nInvService = nInvService * -1
        End If
        If nInvSupplies < 0 Then
            nInvSupplies = nInvSupplies * -1
        End If


        If nInvLabour < 0 Then
            nInvLabour = nInvLabour * -1
        End If

        ' now allocate according to the percentage
        If nInvParts > 0 Then
            ' Each positive component is scaled by the share. Example: parts 60 and labour 40 at
            ' 0.5 become 30 and 20.
            nInvParts = nInvParts * nPercentAllocate
        End If
        If nInvLabour > 0 Then
            nInvLabour = nInvLabour * nPercentAllocate
        End If
        If nInvSupplies > 0 Then
            nInvSupplies = nInvSupplies * nPercentAllocate
        End If
        If nInvService > 0 Then
            nInvService = nInvService * nPercentAllocate
        End If


        ' Taxes are read from the invoice and scaled the same way as the components.
        Dim nTaxGst As Double = GetDoubleData(TInvoiceTable, "Gst")
        Dim nTaxPst As Double = GetDoubleData(TInvoiceTable, "Pst")
        Dim nTaxOnTax1 As Double = GetDoubleData(TInvoiceTable, "OtherTax1")
        Dim nTaxOnTax2 As Double = GetDoubleData(TInvoiceTable, "OtherTax2")
        Dim nTaxOnTax3 As Double = GetDoubleData(TInvoiceTable, "OtherTax3")
        Dim nTaxOnTax4 As Double = GetDoubleData(TInvoiceTable, "OtherTax4")

        If nTaxGst < 0 Then
            nTaxGst = nTaxGst * -1
        End If

        If nTaxPst < 0 Then
            nTaxPst = nTaxPst * -1
        End If
        If nTaxOnTax1 < 0 Then
            nTaxOnTax1 = nTaxOnTax1 * -1
        End If
        If nTaxOnTax2 < 0 Then
            nTaxOnTax2 = nTaxOnTax2 * -1
        End If
        If nTaxOnTax3 < 0 Then
            nTaxOnTax3 = nTaxOnTax3 * -1
        End If

        If nTaxOnTax4 < 0 Then
            nTaxOnTax4 = nTaxOnTax4 * -1
        End If

        ' now allocate according to the percentage
        If nTaxGst > 0 Then
            nTaxGst = nTaxGst * nPercentAllocate
        End If
        If nTaxPst > 0 Then
            nTaxPst = nTaxPst * nPercentAllocate
        End If
        If nTaxOnTax1 > 0 Then
            nTaxOnTax1 = nTaxOnTax1 * nPercentAllocate
        End If
        If nTaxOnTax2 > 0 Then
            nTaxOnTax2 = nTaxOnTax2 * nPercentAllocate
        End If
        If nTaxOnTax3 > 0 Then
            nTaxOnTax3 = nTaxOnTax3 * nPercentAllocate
        End If
        If nTaxOnTax4 > 0 Then
            nTaxOnTax4 = nTaxOnTax4 * nPercentAllocate
        End If

        ' Each part is rounded to cents separately, so their sum can differ from the entered total
        ' by a few cents.
        nTaxGst = Math.Round(nTaxGst, 2)
        nTaxPst = Math.Round(nTaxPst, 2)
        nTaxOnTax1 = Math.Round(nTaxOnTax1, 2)
        nTaxOnTax2 = Math.Round(nTaxOnTax2, 2)
        nTaxOnTax3 = Math.Round(nTaxOnTax3, 2)
        nTaxOnTax4 = Math.Round(nTaxOnTax4, 2)
        nInvSupplies = Math.Round(nInvSupplies, 2)
        nInvParts = Math.Round(nInvParts, 2)
        nInvLabour = Math.Round(nInvLabour, 2)
        nInvService = Math.Round(nInvService, 2)

        ' Example: an invoice of 3 with parts, labour and supplies of 1 each and an adjustment of
        ' 1 gives 0.33 each, so the parts sum to 0.99.
        Dim nTotalItems As Double = nTaxGst + nTaxPst + nTaxOnTax1 + nTaxOnTax2 + nTaxOnTax3 + nTaxOnTax4 + nInvLabour + nInvParts + nInvSupplies + nInvService
        nTotalItems = Math.Round(nTotalItems, 2)
        ' now if the total items do not add up then adjust is equally till it is adjusted
        If nTotalItems <> nTotalAllocate Then
            ' A shortfall goes to the first positive field in the order labour, parts, service
            ' call, supplies; clearing nTotalItems stops later fields from also taking it. In the
            ' example, labour becomes 0.34. Taxes are never adjusted here.
            If nTotalAllocate > nTotalItems Then
                nTotalItems = nTotalAllocate - nTotalItems
                If nInvLabour > 0 Then
                    nInvLabour = nInvLabour + nTotalItems
                    nInvLabour = Math.Round(nInvLabour, 2)
                    nTotalItems = 0
                End If
                If nInvParts > 0 Then
                    nInvParts = nInvParts + nTotalItems
                    nInvParts = Math.Round(nInvParts, 2)
                    nTotalItems = 0
                End If
                If nInvService > 0 Then
                    nInvService = nInvService + nTotalItems
                    nInvService = Math.Round(nInvService, 2)
                    nTotalItems = 0
                End If
                If nInvSupplies > 0 Then
                    nInvSupplies = nInvSupplies + nTotalItems
                    nInvSupplies = Math.Round(nInvSupplies, 2)
                End If
            Else
                ' An excess is taken off the first positive field in the same order, so the parts
                ' again sum to the entered total.
                nTotalItems -= nTotalAllocate
                If nInvLabour > 0 Then
                    nInvLabour = nInvLabour - nTotalItems
                    nInvLabour = Math.Round(nInvLabour, 2)
                    nTotalItems = 0
                End If
                If nInvParts > 0 Then
                    nInvParts = nInvParts - nTotalItems
                    nInvParts = Math.Round(nInvParts, 2)
                    nTotalItems = 0
                End If
                If nInvService > 0 Then
                    nInvService = nInvService - nTotalItems
                    nInvService = Math.Round(nInvService, 2)
                    nTotalItems = 0
                End If
                If nInvSupplies > 0 Then
                    nInvSupplies = nInvSupplies - nTotalItems
                    nInvSupplies = Math.Round(nInvSupplies, 2)
                End If
            End If
        End If
        ' A negative total writes every part as negative, so all fields show the same sign as the
        ' total.
        If nTotal < 0 Then
            C1NGstAdj.Value = nTaxGst * -1
            C1NPstAdj.Value = nTaxPst * -1
            C1NOTax1Adj.Value = nTaxOnTax1 * -1
            C1NOTax2Adj.Value = nTaxOnTax2 * -1
            C1NOTax3Adj.Value = nTaxOnTax3 * -1
            C1NOTax4Adj.Value = nTaxOnTax4 * -1
            C1NLabourAdj.Value = nInvLabour * -1
            C1NPartsAdj.Value = nInvParts * -1
            C1NServiceCallAdj.Value = nInvService * -1
            C1NSuppliesAdj.Value = nInvSupplies * -1
        Else
            C1NGstAdj.Value = nTaxGst
            C1NPstAdj.Value = nTaxPst
            C1NOTax1Adj.Value = nTaxOnTax1
            C1NOTax2Adj.Value = nTaxOnTax2
            C1NOTax3Adj.Value = nTaxOnTax3
            C1NOTax4Adj.Value = nTaxOnTax4
            C1NLabourAdj.Value = nInvLabour
            C1NPartsAdj.Value = nInvParts
            C1NServiceCallAdj.Value = nInvService
            C1NSuppliesAdj.Value = nInvSupplies
        End If

    End Sub

    ''' <summary>
    ''' Leaving the total field re-splits it into the component and tax fields every time, without
    ''' cancelling the focus change.
    ''' </summary>
    Private Sub C1NTotAdj_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NTotAdj.Validating
        CalcOnTotal()

    End Sub

    ''' <summary>
    ''' An empty date is refused: a message is shown, the date is set from today through
    ''' AllInCurrentPeriod, and e.Cancel keeps the focus on the field.
    ''' </summary>
    Private Sub C1DTransDate_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1DTransDate.Validating
        ' added 9/25/2019
        If C1DTransDate.ValueIsDbNull Then
            MsgBox("Transaction Date Required", MsgBoxStyle.Critical, "Transaction date validation")
            C1DTransDate.Value = AllInCurrentPeriod(Date.Now.Date)
            e.Cancel = True
            Exit Sub
        End If

        ' Any entered date is replaced by the result of AllInCurrentPeriod, which is the value
        ' BtnSave_Click then stores.
        C1DTransDate.Value = AllInCurrentPeriod(CType(C1DTransDate.Value, Date))


    End Sub
End Class
