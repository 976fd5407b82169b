' Builds the totals block of a printed invoice as a two-column preview table, with labels in
' column 0 and amounts in column 1. FillTotals always writes the labour, parts, sub-total and
' invoice-total rows, and adds other rows only when their amounts are nonzero. A running row index
' keeps the rows contiguous. TotalFeesInv reads the invoice's A/R transactions and returns a
' balance, a processing fee and two fee-derived amounts, which FillTotals folds into the tax rows
' and the total. Both rely on shared state: SysVar.TInvoiceTable sitting on the current invoice,
' plus nInvoice, nServiceAmt and nTravelTime.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports VistaDB.Provider
Imports C1.Win.C1Preview

Partial Public Class PrInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills rTot in place and returns the same table. Each amount is read from the current invoice
    ''' record at the moment its row is written.
    ''' </summary>
    Private Function FillTotals(ByVal rTot As C1.C1Preview.RenderTable) As C1.C1Preview.RenderTable
        rTot.Style.FontBold = True
        rTot.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        rTot.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        rTot.CellStyle.Padding.All = "1mm"
        rTot.Cols(0).CellStyle.Padding.Left = "15mm"
        rTot.Cols(0).CellStyle.Padding.Right = "5mm"
        rTot.Cols(1).CellStyle.Padding.Left = "15mm"
        ' The label spelling depends on RetIsItUS, but the value always comes from the "Labour"
        ' field.
        rTot.Cells(0, 0).Text = "Total " & IIf(RetIsItUS() = True, "Labor", "Labour") & ": "
        rTot.Cells(0, 1).Text = VB.Format(GetDoubleData(SysVar.TInvoiceTable, "Labour"), "$###,###,##0.00")
        rTot.Cells(1, 0).Text = "Total Parts: "
        rTot.Cells(1, 1).Text = VB.Format(GetDoubleData(SysVar.TInvoiceTable, "Parts"), "$###,###,##0.00")
        ' Rows 0 and 1 are always labour and parts, so optional rows start at 2. Every written row
        ' advances iLine, so no gaps appear when a row is skipped.
        Dim iLine As Int32 = 2
        If nServiceAmt <> 0 Then
            rTot.Cells(iLine, 0).Text = "Service Calls: "
            rTot.Cells(iLine, 1).Text = VB.Format(nServiceAmt, "$###,###,##0.00")
            iLine = iLine + 1
        End If
        If nTravelTime <> 0 Then
            rTot.Cells(iLine, 0).Text = "Travel Time: "
            rTot.Cells(iLine, 1).Text = VB.Format(nTravelTime, "$###,###,##0.00")
            iLine = iLine + 1
        End If
        If GetDoubleData(SysVar.TInvoiceTable, "Supplies") <> 0.0 Then
            rTot.Cells(iLine, 0).Text = "Shop Supplies: "
            rTot.Cells(iLine, 1).Text = VB.Format(GetDoubleData(SysVar.TInvoiceTable, "Supplies"), "$###,###,##0.00")
            iLine = iLine + 1
        End If
        If GetDoubleData(SysVar.TInvoiceTable, "Levy") <> 0.0 Then
            rTot.Cells(iLine, 0).Text = "Environment Handling Levy: "
            rTot.Cells(iLine, 1).Text = VB.Format(GetDoubleData(SysVar.TInvoiceTable, "Levy"), "$###,###,##0.00")
            iLine = iLine + 1
        End If

        If GetDoubleData(SysVar.TInvoiceTable, "Discount") <> 0.0 Then
            rTot.Cells(iLine, 0).Text = "- Discount: "
            ' The parentheses are literal format characters, so a discount of 12.5 prints as
            ' "($12.50)" even though the stored value is positive.
            rTot.Cells(iLine, 1).Text = VB.Format(GetDoubleData(SysVar.TInvoiceTable, "Discount"), "($###,###,##0.00)")
            iLine = iLine + 1
        End If

        rTot.Cells(iLine, 0).Text = "Sub-Total: "
        rTot.Cells(iLine, 1).Text = VB.Format(GetDoubleData(SysVar.TInvoiceTable, "SubTot"), "$###,###,##0.00")
        iLine = iLine + 1


        If GetDoubleData(SysVar.TInvoiceTable, "OtherTax1") <> 0.0 Then
            ' Labels for the four extra taxes come from the SysVar text settings. Each row appears
            ' only when its stored amount is nonzero.
            rTot.Cells(iLine, 0).Text = SysVar.iOtherTax1Text.ToString.Trim & ": "
            rTot.Cells(iLine, 1).Text = VB.Format(GetDoubleData(SysVar.TInvoiceTable, "OtherTax1"), "$###,###,##0.00")
            iLine = iLine + 1
        End If
        If GetDoubleData(SysVar.TInvoiceTable, "OtherTax2") <> 0.0 Then
            rTot.Cells(iLine, 0).Text = SysVar.iOtherTax2Text.ToString.Trim & ": "
            rTot.Cells(iLine, 1).Text = VB.Format(GetDoubleData(SysVar.TInvoiceTable, "OtherTax2"), "$###,###,##0.00")
            iLine = iLine + 1
        End If
        If GetDoubleData(SysVar.TInvoiceTable, "OtherTax3") <> 0.0 Then
            rTot.Cells(iLine, 0).Text = SysVar.iOtherTax3Text.ToString.Trim & ": "
            rTot.Cells(iLine, 1).Text = VB.Format(GetDoubleData(SysVar.TInvoiceTable, "OtherTax3"), "$###,###,##0.00")
            iLine = iLine + 1
        End If
        If GetDoubleData(SysVar.TInvoiceTable, "OtherTax4") <> 0.0 Then
            rTot.Cells(iLine, 0).Text = SysVar.iOtherTax4Text.ToString.Trim & ": "
            rTot.Cells(iLine, 1).Text = VB.Format(GetDoubleData(SysVar.TInvoiceTable, "OtherTax4"), "$###,###,##0.00")
            iLine = iLine + 1
        End If

        ' Only slots 1 to 4 are used. TotalFeesInv overwrites them: 1 is the balance, 2 the
        ' processing fee, and 3 and 4 are fee amounts added to the GST and PST rows.
        Dim aTot(4) As Double
        aTot(1) = 0.0
        aTot(2) = 0.0
        aTot(3) = 0.0
        aTot(4) = 0.0
        aTot = TotalFeesInv(aTot)

        ' The GST row shows the stored Gst plus aTot(3). When the configured GST label is "HST",
        ' the label comes from GetTaxText for the invoice date, or for today if the date is null.
        If (GetDoubleData(SysVar.TInvoiceTable, "Gst") + aTot(3)) <> 0 Then
            If SysVar.iGstText.ToString.Trim.ToUpper = "HST" Then
                If SysVar.TInvoiceTable.Get("InvDate").IsNull = False Then
                    rTot.Cells(iLine, 0).Text = GetTaxText("GST", SysVar.TInvoiceTable.Get("InvDate").Value).ToString.Trim & ": "
                Else
                    rTot.Cells(iLine, 0).Text = GetTaxText("GST", Now.Date).ToString.Trim & ": "
                End If
            Else
                rTot.Cells(iLine, 0).Text = SysVar.iGstText.ToString.Trim.ToUpper & ": "
            End If
            rTot.Cells(iLine, 1).Text = VB.Format(GetDoubleData(SysVar.TInvoiceTable, "Gst") + aTot(3), "$###,###,##0.00")
            iLine = iLine + 1
        End If
        ' The PST row likewise adds aTot(4) to the stored Pst, and is hidden only when the
        ' combined figure is zero.
        If (GetDoubleData(SysVar.TInvoiceTable, "Pst") + aTot(4)) <> 0 Then
            rTot.Cells(iLine, 0).Text = SysVar.iPstText.ToString.Trim & ": "
            rTot.Cells(iLine, 1).Text = VB.Format(GetDoubleData(SysVar.TInvoiceTable, "Pst") + aTot(4), "$###,###,##0.00")
            iLine = iLine + 1
        End If

        ' nDed stays zero unless this is an insurance invoice. Otherwise it holds the deductible
        ' plus whichever of Gst and Pst the flags include, and it is subtracted from the total
        ' below.
        Dim nDed As Double = 0.0
        If GetBooleanData(SysVar.TInvoiceTable, "InsInv") = True Then
            nDed = GetDoubleData(SysVar.TInvoiceTable, "Deductible")
            If GetBooleanData(SysVar.TInvoiceTable, "IncGst") = True And GetBooleanData(SysVar.TInvoiceTable, "IncPst") = True Then
                nDed = nDed + GetDoubleData(SysVar.TInvoiceTable, "Gst") + GetDoubleData(SysVar.TInvoiceTable, "Pst")
                rTot.Cells(iLine, 0).Text = "Deductible + 100% Taxes: "
                rTot.Cells(iLine, 1).Text = VB.Format(nDed, "$###,###,##0.00")
            ElseIf GetBooleanData(SysVar.TInvoiceTable, "IncGst") = True Then
                nDed = nDed + GetDoubleData(SysVar.TInvoiceTable, "Gst")
                If SysVar.TInvoiceTable.Get("InvDate").IsNull = False Then
                    rTot.Cells(iLine, 0).Text = "Deductible + 100% " & GetTaxText("GST", SysVar.TInvoiceTable.Get("InvDate").Value).ToString.Trim & ": "
                Else
                    rTot.Cells(iLine, 0).Text = "Deductible + 100% " & GetTaxText("GST", Now.Date).ToString.Trim & ": "
                End If
                rTot.Cells(iLine, 1).Text = VB.Format(nDed, "$###,###,##0.00")
            ElseIf GetBooleanData(SysVar.TInvoiceTable, "IncPst") = True Then
                nDed = nDed + GetDoubleData(SysVar.TInvoiceTable, "Pst")
                rTot.Cells(iLine, 0).Text = "Deductible + 100% " & SysVar.iPstText.ToString.Trim & ": "
                rTot.Cells(iLine, 1).Text = VB.Format(nDed, "$###,###,##0.00")
            Else
                rTot.Cells(iLine, 0).Text = "Deductible: "
                rTot.Cells(iLine, 1).Text = VB.Format(nDed, "$###,###,##0.00")
            End If
            iLine = iLine + 1
        End If
        ' Re-seeks the invoice row by its key, so the Total, Debit and Credit reads below come
        ' from invoice nInvoice.
        SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False)

        ' Example: Total 500, deductible 100, adjustments -20, fee 3.50, aTot(3) 0.18 and aTot(4)
        ' 0.25 give 500 - 100 - 20 + 3.50 + 0.18 + 0.25 = 383.93.
        Dim nTot As Double = GetDoubleData(SysVar.TInvoiceTable, "Total") - nDed
        Dim nAdjust As Double = GetDoubleData(SysVar.TInvoiceTable, "Debit") + GetDoubleData(SysVar.TInvoiceTable, "Credit")
        If nAdjust <> 0.0 Then
            rTot.Cells(iLine, 0).Text = "Adjustments (DB/CR): "
            rTot.Cells(iLine, 1).Text = VB.Format(nAdjust, "$###,###,##0.00 ")
            nTot = nTot + nAdjust
            iLine = iLine + 1
        End If
        If aTot(2) > 0 Then
            rTot.Cells(iLine, 0).Text = "Credit Card Processing Fee: "
            rTot.Cells(iLine, 1).Text = VB.Format(aTot(2), "$###,###,##0.00 ")
            nTot = nTot + aTot(2)
            iLine = iLine + 1
        End If
        ' aTot(3) and aTot(4) are added even when their tax rows above were hidden, because those
        ' rows test the sum with Gst or Pst.
        nTot = nTot + aTot(3)
        nTot = nTot + aTot(4)
        rTot.Cells(iLine, 0).Text = "Invoice Total: "
        rTot.Cells(iLine, 1).Text = VB.Format(nTot, "$###,###,##0.00 ")
        iLine = iLine + 1

        ' The balance row appears only on non-insurance invoices. It is also the only row that
        ' leaves iLine unchanged, because it is the last row.
        If GetBooleanData(SysVar.TInvoiceTable, "InsInv") = False Then
            aTot(1) = Math.Round(aTot(1), 2)
            rTot.Cells(iLine, 0).Text = "Balance: "
            rTot.Cells(iLine, 1).Text = VB.Format(aTot(1), "$###,###,##0.00 ")
        End If

        Return rTot
    End Function

    ''' <summary>
    ''' Returns the aTot array it receives, after zeroing slots 1 to 4. The caller's incoming values
    ''' are discarded.
    ''' </summary>
    Private Function TotalFeesInv(ByVal aTot As System.Array) As System.Array
        Dim fOpen As Boolean
        Dim daTrans As VistaDBDataAdapter
        Dim objDs As DataSet
        Dim objConn As VistaDBConnection

        Dim lTransNo As Long
        Dim dTot As Double
        Dim dCashAmt As Double
        Dim dPerc As Double
        Dim dFee(3) As Double
        Dim I As Int32
        fOpen = True
        objDs = New DataSet
        objConn = SysVar.TConn

        Dim strSql As String = "SELECT TRANSNO, TRANSTYPE, INVOICE, TOTAL "
        strSql = strSql & "FROM TRANS "
        ' The invoice number is concatenated straight into the SQL text, which selects every
        ' transaction linked to the invoice.
        strSql = strSql & "WHERE INVOICE = " & nInvoice
        ' Only a successful Fill or the user's Cancel ends this loop. Each failure shows a message
        ' and, on Retry, runs the query again.
        While fOpen = True
            daTrans = New VistaDBDataAdapter
            Try
                daTrans.SelectCommand = New VistaDBCommand(strSql.ToString, objConn)
                daTrans.Fill(objDs, "TRANS")
                fOpen = False
            Catch exc As System.Exception
                If MsgBox(exc.Message, vbCritical Or vbRetryCancel, "A/R Transactions Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    fOpen = False
                    ' On Cancel, an empty TRANS table is added so the loops below find zero rows.
                    ' The result is then all zeros, and the balance is 0.
                    If Not objDs.Tables.Contains("TRANS") Then objDs.Tables.Add("TRANS")
                End If
            Finally
                ' A new adapter is created on each attempt, and both the command and the adapter
                ' are disposed whether the Fill succeeds or fails.
                daTrans.SelectCommand.Dispose() : daTrans.Dispose()
            End Try
        End While
        For I = 1 To 3
            dFee(I) = 0.0
        Next
        For I = 1 To 4
            aTot(I) = 0.0
        Next
        For I = 0 To objDs.Tables("TRANS").Rows.Count - 1
            ' Only rows of type "P" can add fees. Every row, whatever its type, adds its TOTAL to
            ' the balance at the bottom of the loop.
            If objDs.Tables("TRANS").Rows(I).Item("TRANSTYPE").ToString.Trim = "P" Then
                lTransNo = objDs.Tables("TRANS").Rows(I).Item("TRANSNO")
                ' ReturnFeeTotalByTrans fills dFee(1) to dFee(3) for this transaction. A zero in
                ' dFee(1) means the fee block is skipped.
                dFee = ReturnFeeTotalByTrans(lTransNo, "AR", dFee)
                If dFee(1) > 0 Then 'there are fees
                    dCashAmt = ReturnDoubleFromInt64Sch("CASH", "TRANSNO", lTransNo, "AMOUNT")
                    ' dPerc is the share of the cash receipt applied here. For example, TOTAL -200
                    ' against a cash AMOUNT of 400 gives 0.5, so a fee of 10 contributes 5.
                    dPerc = CDbl(objDs.Tables("TRANS").Rows(I).Item("TOTAL") * -1) / dCashAmt
                    dTot = dPerc * dFee(1)
                    aTot(2) = aTot(2) + dTot
                    ' The running sums are rounded to cents after each transaction, so rounding is
                    ' applied step by step rather than once at the end.
                    aTot(2) = Math.Round(aTot(2), 2)
                    If dFee(2) > 0 Then 'there are visa fees
                        dTot = dPerc * dFee(2)
                        aTot(3) = aTot(3) + dTot
                    End If
                    If dFee(3) > 0 Then 'there are mastercard fees
                        dTot = dPerc * dFee(3)
                        aTot(4) = aTot(4) + dTot
                    End If
                    aTot(3) = Math.Round(aTot(3), 2)
                    aTot(4) = Math.Round(aTot(4), 2)
                End If
            End If
            ' Charges and payments are summed together. For example, charges of 300 and a payment
            ' of -250 leave a balance of 50.
            aTot(1) = aTot(1) + objDs.Tables("TRANS").Rows(I).Item("TOTAL")
        Next
        aTot(1) = Math.Round(aTot(1), 2)
        ' Any balance of 0.1 or less becomes 0, including credits: 0.08 becomes 0 and -5 becomes
        ' 0.
        If aTot(1) <= 0.1 Then
            aTot(1) = 0.0
        End If

        objDs.Dispose()
        Return aTot
    End Function
End Class
