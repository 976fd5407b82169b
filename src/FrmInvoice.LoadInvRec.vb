' Option Compare Text makes every string equality test in this file case-insensitive, including
' the "CLOSED" status test and the license code check. LoadInvRec fills the invoice form's labels
' from the current row of TInvoiceTable. It first clears the customer-related labels and sets the
' tax captions. If the table is on a row, it adds contact details from TCustomerTable, or from
' CASHCUST by phone when there is no customer match, and then shows the vehicle, date, amount, fee
' and status fields. Tax captions are computed once with today's date and again with the invoice
' date once that date has been read.
Option Compare Text

Partial Public Class FrmInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects TInvoiceTable to be positioned on the invoice to show and cIndex to hold the index
    ''' to activate. Everything it does is display: it writes only to form controls and the local
    ''' tax date.
    ''' </summary>
    Private Sub LoadInvRec()
        Dim cSurvey As String = ""
        Dim cCustid As String
        Dim cPhone As String
        Dim dTaxDate As Date = Now.Date
        Dim cTaxName As String
        ' These labels are hidden or cleared on every call so that values from the previously
        ' shown invoice do not carry over when this row lacks a customer, email, balance, due
        ' date, void or bad debt flag.
        LnkCreditCard.Visible = False
        LlEMail.Visible = False
        LblBadDebt.Visible = False
        LblVoid.Visible = False
        LblContact.ResetText()
        LblPhone.ResetText()
        LblCellNo.ResetText()
        LblFax.ResetText()
        LblWarrantyDate.ResetText()
        LblReferredBy.ResetText()
        LblFleet.Visible = False
        LblDueDate.Visible = False
        LblCustBal.Visible = False
        ' The amount paid is set below from the invoice; $0.00 stands when no invoice row is
        ' current.
        LblAmt_Paid.Text = Format(0, "$###,###,##0.00")
        LblChg.Text = "Updated By:"
        ' The captions are set here, with dTaxDate still today's date, so the tax labels have text
        ' even when no row is current. They are set again after InvDate is read.
        If iGstText.ToString.Trim.Length > 0 Then
            cTaxName = GetTaxText("GST", dTaxDate.Date).ToString.Trim & ":"
            LblGstText.Text = cTaxName.ToString.Trim
            LblFeeGSTText.Text = cTaxName.ToString.Trim
        End If
        If iPstText.ToString.Trim.Length > 0 Then
            ChkChgPst.Text = "Charge " & iPstText.ToString.Trim
            LblPstNoText.Text = iPstText.ToString.Trim & " No.:"
            LblPstText.Text = iPstText.ToString.Trim & ":"
            LblFeePSTText.Text = iPstText.ToString.Trim & ":"
        End If
        If iOtherTax1Text.ToString.Trim.Length > 0 Then
            LblOtherTax1Text.Text = iOtherTax1Text.ToString.Trim & ":"
        End If
        If iOtherTax2Text.ToString.Trim.Length > 0 Then
            LblOtherTax2Text.Text = iOtherTax2Text.ToString.Trim & ":"
        End If
        If iOtherTax3Text.ToString.Trim.Length > 0 Then
            LblOtherTax3Text.Text = iOtherTax3Text.ToString.Trim & ":"
        End If
        If iOtherTax4Text.ToString.Trim.Length > 0 Then
            LblOtherTax4Text.Text = iOtherTax4Text.ToString.Trim & ":"
        End If
        ' With the cursor before the first row or after the last, nothing is read from the table.
        ' Only the posted status is blanked, and labels not reset above keep what they showed
        ' before.
        If TInvoiceTable.EndOfTable Or TInvoiceTable.StartOfTable Then
            LblPosted.Text = " "
        Else
            ' The table's active index is switched to cIndex before any field of the row is read.
            TInvoiceTable.ActiveIndex = cIndex.ToString
            ' The customer id is upper-cased here. Below it goes through FillInSpace with width 20
            ' so it matches the key used in the CUSTOMER_CUSTID lookup, and the same width is used
            ' again for the CCNUM check at the end.
            cCustid = GetStrData(TInvoiceTable, "Cust_Id").ToString.Trim.ToUpper
            If cCustid.ToString.Trim.Length > 0 Then
                cCustid = FillInSpace(cCustid.ToString, 20)
                If TCustomerTable.Find("CUST_ID:" & PrepareStr(cCustid.ToString), "CUSTOMER_CUSTID", False, False) Then
                    ' These three labels were already cleared on entry. Clearing them again keeps
                    ' them blank if the customer row holds nothing for them.
                    LblCellNo.ResetText()
                    LblContact.ResetText()
                    LblFax.ResetText()
                    LblCellNo.Text = ReturnPhoneFormat(GetStrData(TCustomerTable, "CELLNO").ToString()).ToString.Trim
                    LblContact.Text = GetStrData(TCustomerTable, "CONTACT").ToString.Trim
                    LblReferredBy.Text = GetStrData(TCustomerTable, "REFERREDBY").ToString.Trim
                    LblFax.Text = ReturnPhoneFormat(GetStrData(TCustomerTable, "FAX").ToString()).ToString.Trim
                    ' The email link is shown only when the customer has a non-blank EMAIL.
                    ' Otherwise it stays hidden from the reset above.
                    If GetStrData(TCustomerTable, "EMAIL").ToString.Trim.Length > 0 Then
                        LlEMail.Visible = True
                        LlEMail.Text = GetStrData(TCustomerTable, "EMAIL").ToString.Trim
                    End If
                    ' The balance is shown only when it is positive and iDispCustBalance is on.
                    ' For example, a balance of 1234.5 shows as "Customer Outstanding Balance:
                    ' $1,234.50".
                    If CDbl(GetStrData(TCustomerTable, "BALANCE")) > 0 And iDispCustBalance = True Then
                        LblCustBal.Visible = True
                        LblCustBal.Text = "Customer Outstanding Balance: " & Format(GetDoubleData(TCustomerTable, "BALANCE"), "$###,###,##0.00")
                    End If      '13 Sept 2017
                    ' Even when the display setting is off, one specific license code still shows
                    ' a positive balance. Refresh repaints the label at once rather than waiting
                    ' for the next paint.
                    If Not LblCustBal.Visible Then
                        If iLicCode.ToString.Trim = "LICENSE_CODE_PLACEHOLDER" And GetDoubleData(TCustomerTable, "BALANCE") > 0 Then
                            LblCustBal.Visible = True
                            LblCustBal.Text = "Customer Outstanding Balance: " & Format(GetDoubleData(TCustomerTable, "BALANCE"), "$###,###,##0.00")
                            LblCustBal.Refresh()
                        End If
                    End If
                Else
                    ' When a customer id is present but has no customer row, the contact comes
                    ' from CASHCUST, keyed by phone. Phones shorter than 14 trimmed characters go
                    ' through FillInSpace to width 14 before the lookup, and a blank phone leaves
                    ' the contact empty.
                    cPhone = GetStrData(TInvoiceTable, "Phone").ToString()
                    If cPhone.ToString.Trim.Length > 0 Then
                        If cPhone.ToString.Trim.Length < 14 Then
                            cPhone = FillInSpace(cPhone.ToString, 14)
                        End If
                        LblContact.Text = ReturnNameOrDecription("CASHCUST", "PHONE", cPhone.ToString, "CONTACT", "").ToString.Trim
                    End If
                End If
            Else
                ' Same CASHCUST contact lookup by phone, used for invoices that carry no customer
                ' id at all.
                cPhone = GetStrData(TInvoiceTable, "Phone").ToString()
                If cPhone.ToString.Trim.Length > 0 Then
                    If cPhone.ToString.Trim.Length < 14 Then
                        cPhone = FillInSpace(cPhone.ToString, 14)
                    End If
                    LblContact.Text = ReturnNameOrDecription("CASHCUST", "PHONE", cPhone.ToString, "CONTACT", "").ToString.Trim
                End If
            End If
            ' "Updated By:" is extended with the user id and then the change date, each separated
            ' by two spaces. When both are missing it stays as the bare caption set at entry.
            If GetStrData(TInvoiceTable, "UserId").ToString.Trim.Length > 0 Then
                LblChg.Text = LblChg.Text.ToString.Trim & "  " & GetStrData(TInvoiceTable, "UserId").ToString.Trim
            End If
            If Not TInvoiceTable.Get("ChgDate").IsNull Then
                LblChg.Text = LblChg.Text.ToString.Trim & "  " & Format(TInvoiceTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
            End If
            ' Shows the stored customer id trimmed, not the upper-cased and padded copy used for
            ' lookups.
            LblCust_Id.Text = GetStrData(TInvoiceTable, "Cust_Id").ToString.Trim()
            LblCompany.Text = GetStrData(TInvoiceTable, "Company").ToString.Trim()
            LblAddr1.Text = GetStrData(TInvoiceTable, "Addr1").ToString.Trim()
            LblAddr2.Text = GetStrData(TInvoiceTable, "Addr2").ToString.Trim()
            LblCity.Text = GetStrData(TInvoiceTable, "City").ToString.Trim()
            LblProvince.Text = GetStrData(TInvoiceTable, "Province").ToString.Trim()
            LblPostalCode.Text = GetStrData(TInvoiceTable, "PostalCode").ToString.Trim()
            LblPhone.Text = ReturnPhoneFormat(GetStrData(TInvoiceTable, "Phone").ToString())
            ChkAcct.Checked = GetBooleanData(TInvoiceTable, "Acct")
            ChkChgPst.Checked = GetBooleanData(TInvoiceTable, "ChgPst")
            ChkSupYn.Checked = GetBooleanData(TInvoiceTable, "SupYn")
            If GetBooleanData(TInvoiceTable, "FLEETCUST") Then
                LblFleet.Visible = True
                LblFleet.Text = "FLEET CUSTOMER"
            Else
                LblFleet.Visible = False
            End If
            ' Numeric results are assigned straight to Text, which relies on implicit
            ' number-to-string conversion.
            LblYear.Text = GetInt32Data(TInvoiceTable, "Year")
            LblOrderNum.Text = GetInt64Data(TInvoiceTable, "OrderNum")
            LblDecal.Text = GetStrData(TInvoiceTable, "Decal").ToString.Trim
            ' The confirmation label is cleared first so it stays blank when the invoice has no
            ' decal. Otherwise the decal, taken through FillInSpace to width 15, is looked up in
            ' DECINV for its CONFIRMATION value.
            LblConf.ResetText()
            cSurvey = GetStrData(TInvoiceTable, "Decal").ToString.Trim
            If cSurvey.ToString.Trim.Length > 0 Then
                cSurvey = FillInSpace(cSurvey.ToString, 15)
                LblConf.Text = ReturnNameOrDecription("DECINV", "DECAL", cSurvey.ToString, "CONFIRMATION", "").ToString.Trim
            End If
            LblModel.Text = GetStrData(TInvoiceTable, "MODEL").ToString.Trim()
            LblSixId.Text = GetStrData(TInvoiceTable, "SIXID").ToString.Trim()
            LblMake.Text = GetStrData(TInvoiceTable, "Make").ToString.Trim()
            LblUnitNo.Text = GetStrData(TInvoiceTable, "UnitNo").ToString.Trim()
            LblVeh_Id.Text = GetStrData(TInvoiceTable, "Veh_Id").ToString.Trim()
            LblMileage.Text = GetDoubleData(TInvoiceTable, "Mileage")
            LblMileageDue.Text = GetDoubleData(TInvoiceTable, "MileageDue")
            LblKmMpDue.Text = GetStrData(TInvoiceTable, "KmMpDue").ToString.Trim()
            LblKmMp.Text = GetStrData(TInvoiceTable, "KmMp").ToString.Trim()
            LblPoNum.Text = GetStrData(TInvoiceTable, "PoNum").ToString.Trim()
            LblRegNo.Text = GetStrData(TInvoiceTable, "RegNo").ToString.Trim()
            LblEngineSerial.Text = GetStrData(TInvoiceTable, "EngineSerial").ToString.Trim()
            LblRemarks.Text = GetStrData(TInvoiceTable, "Remarks").ToString.Trim()
            LblMech.Text = GetStrData(TInvoiceTable, "Mech").ToString.Trim
            LblBodyStyle.Text = GetStrData(TInvoiceTable, "BodyStyle").ToString.Trim()
            LblPlateNo.Text = GetStrData(TInvoiceTable, "PlateNo").ToString.Trim()
            LblCustRef.Text = GetStrData(TInvoiceTable, "CustRef").ToString.Trim()
            LblPstNo.Text = GetStrData(TInvoiceTable, "PstNo").ToString.Trim()
            LblGlCode.Text = GetStrData(TInvoiceTable, "GLCode").ToString.Trim()
            LblCostCenter.Text = GetStrData(TInvoiceTable, "CostCenter").ToString.Trim()
            LblClaimNo.Text = GetStrData(TInvoiceTable, "ClaimNo").ToString.Trim()
            LblUserWO.Text = GetStrData(TInvoiceTable, "UserWo").ToString.Trim()
            ' Each nullable date is reset when null so that an earlier invoice's date is not left
            ' showing. Present dates are formatted as month name, day and four-digit year.
            If TInvoiceTable.Get("MVDate").IsNull Then
                LblMVDate.ResetText()
            Else
                LblMVDate.Text = Format(TInvoiceTable.Get("MvDate").Value, "MMM dd, yyyy")
            End If
            If TInvoiceTable.Get("ServiceDue").IsNull Then
                LblServiceDue.ResetText()
            Else
                LblServiceDue.Text = Format(TInvoiceTable.Get("ServiceDue").Value, "MMM dd, yyyy")
            End If
            If TInvoiceTable.Get("WarrantyDate").IsNull Then
                LblWarrantyDate.ResetText()
            Else
                LblWarrantyDate.Text = Format(TInvoiceTable.Get("WarrantyDate").Value, "MMM dd, yyyy")
            End If      'NEW FIELDS
            If TInvoiceTable.Get("Inspection_Date").IsNull Then
                LblInspection_date.ResetText()
            Else
                LblInspection_date.Text = Format(TInvoiceTable.Get("Inspection_date").Value, "MMM dd, yyyy")
            End If       '7 March 2016 added
            LblInspection_No.Text = GetStrData(TInvoiceTable, "Inspection_No").ToString.Trim       '20 Mar 2016
            If TInvoiceTable.Get("Ins_From").IsNull Then
                LblIns_From.ResetText()
            Else
                LblIns_From.Text = Format(TInvoiceTable.Get("Ins_From").Value, "MMM dd, yyyy")
            End If        '7 March 2016
            If TInvoiceTable.Get("InsTo").IsNull Then
                LblInsTo.ResetText()
            Else
                LblInsTo.Text = Format(TInvoiceTable.Get("InsTo").Value, "MMM dd, yyyy")
            End If        '7 March 2016
            LblIns_Policy.Text = GetStrData(TInvoiceTable, "Ins_Policy").ToString.Trim      '20 Mar 2016
            LblHours.Text = GetDoubleData(TInvoiceTable, "Hours")
            LblHoursDue.Text = GetDoubleData(TInvoiceTable, "HoursDue")
            ' InvStat is shown as the posted status. The same value decides below whether fees are
            ' added to the totals.
            LblPosted.Text = GetStrData(TInvoiceTable, "InvStat").ToString.Trim
            LblInvoice.Text = GetInt64Data(TInvoiceTable, "Invoice")
            LblParts.Text = Format(GetDoubleData(TInvoiceTable, "Parts"), "$###,###,##0.00")
            LblLabour.Text = Format(GetDoubleData(TInvoiceTable, "Labour"), "$###,###,##0.00")
            LblSupplies.Text = Format(GetDoubleData(TInvoiceTable, "Supplies"), "$###,###,##0.00")
            LblLevy.Text = Format(GetDoubleData(TInvoiceTable, "Levy"), "$###,###,##0.00")
            LblServiceCall.Text = Format(GetDoubleData(TInvoiceTable, "ServiceCall"), "$###,###,##0.00")
            LblDisCount.Text = Format(GetDoubleData(TInvoiceTable, "DisCount"), "$###,###,##0.00")
            LblSubTot.Text = Format(GetDoubleData(TInvoiceTable, "SubTot"), "$###,###,##0.00")
            LblGst.Text = Format(GetDoubleData(TInvoiceTable, "Gst"), "$#,###,##0.00")
            LblPst.Text = Format(GetDoubleData(TInvoiceTable, "Pst"), "$#,###,##0.00")
            LblOtherTax1.Text = Format(GetDoubleData(TInvoiceTable, "OtherTax1"), "$#,###,##0.00")
            LblOtherTax2.Text = Format(GetDoubleData(TInvoiceTable, "OtherTax2"), "$#,###,##0.00")
            LblOtherTax3.Text = Format(GetDoubleData(TInvoiceTable, "OtherTax3"), "$#,###,##0.00")
            LblOtherTax4.Text = Format(GetDoubleData(TInvoiceTable, "OtherTax4"), "$#,###,##0.00")
            LblInterest.Text = Format(GetDoubleData(TInvoiceTable, "Interest"), "$#,###,##0.00")
            ' Only closed invoices include fees. Because of Option Compare Text, "closed" in any
            ' letter case also takes this branch.
            If GetStrData(TInvoiceTable, "InvStat").ToString.Trim = "CLOSED" Then
                ' dArray(4) has indices 0 to 4, and only 1 to 4 are used. As the labels fed from
                ' them show, 1 is the fee total, 2 the fee amount, 3 the fee GST and 4 the fee
                ' PST. Arrays are passed by reference, so TotalFeesInv can write the values into
                ' this array.
                Dim dArray(4) As Double
                For ix = 1 To 4
                    dArray(ix) = 0
                Next
                TotalFeesInv(dArray, GetInt64Data(TInvoiceTable, "Invoice"))
                LblFeeGst.Text = Format(dArray(3), "$###,##0.00")
                LblFeePst.Text = Format(dArray(4), "$###,##0.00")
                LblFeeAmount.Text = Format(dArray(2), "$###,###,##0.00 ")
                LblFeeTotal.Text = Format(dArray(1), "$###,###,##0.00 ")
                ' The fee total raises the shown total and lowers the shown amount paid. For
                ' example, a Total of 100.00 with fees of 5.00 shows $105.00, and an Amt_Paid of
                ' 100.00 shows $95.00.
                LblTotal.Text = Format(GetDoubleData(TInvoiceTable, "Total") + dArray(1), "$###,###,##0.00")
                LblOutStand.Text = Format(GetDoubleData(TInvoiceTable, "Outstand"), "$###,###,##0.00")
                LblAmt_Paid.Text = Format(GetDoubleData(TInvoiceTable, "Amt_Paid") + (dArray(1) * (-1)), "$###,###,##0.00")
            Else
                ' For invoices that are not closed, the fee labels are zeroed and the totals are
                ' shown unadjusted.
                LblFeePst.Text = "$0.00"
                LblFeeGst.Text = "$0.00"
                LblFeeAmount.Text = "$0.00"
                LblFeeTotal.Text = "$0.00"
                LblTotal.Text = Format(GetDoubleData(TInvoiceTable, "Total"), "$###,###,##0.00")
                LblOutStand.Text = Format(GetDoubleData(TInvoiceTable, "Outstand"), "$###,###,##0.00")
                LblAmt_Paid.Text = Format(GetDoubleData(TInvoiceTable, "Amt_Paid"), "$###,###,##0.00")
            End If
            ' LblInvTotal always shows the raw Total, so on a closed invoice it differs from
            ' LblTotal by the fee total.
            LblInvTotal.Text = Format(GetDoubleData(TInvoiceTable, "Total"), "$###,###,##0.00")
            LblDebit.Text = Format(GetDoubleData(TInvoiceTable, "Debit"), "$###,###,##0.00")
            LblCredit.Text = Format(GetDoubleData(TInvoiceTable, "Credit"), "$###,###,##0.00")
            If TInvoiceTable.Get("InvDate").IsNull Then
                LblInvDate.Text = "Invoice Date: "
            Else
                LblInvDate.Text = "Invoice Date: " & Format(TInvoiceTable.Get("InvDate").Value, "MMM dd, yyyy")
                ' The invoice date replaces today's date in dTaxDate, so the GST caption below is
                ' resolved for the date of the invoice. A null InvDate leaves today's date in
                ' place.
                dTaxDate = CDate(TInvoiceTable.Get("InvDate").Value)
            End If
            ' The due date label was hidden on entry and is shown only when DueDate has a value.
            If TInvoiceTable.Get("DueDate").IsNull Then
                LblDueDate.Visible = False
            Else
                LblDueDate.Visible = True
                LblDueDate.Text = "Due Date: " & Format(TInvoiceTable.Get("DueDate").Value, "MMM dd, yyyy")
            End If
            ' The void label was hidden on entry. It becomes visible with "VOID" only for void
            ' invoices, and otherwise its text is blanked.
            If GetBooleanData(TInvoiceTable, "Void") Then
                LblVoid.Visible = True
                LblVoid.Text = "VOID"
            Else
                LblVoid.Text = " "
            End If
            ' The bad debt label stays hidden from the entry reset unless the row is flagged.
            If GetBooleanData(TInvoiceTable, "BadDebt") Then
                LblBadDebt.Visible = True
            End If
            ' This is the second pass over the tax captions, now using dTaxDate from the invoice.
            ' GetTaxText is asked for the GST name in effect on that date.
            If iGstText.ToString.Trim.Length > 0 Then
                cTaxName = GetTaxText("GST", dTaxDate.Date).ToString.Trim & ":"
                LblGstText.Text = cTaxName.ToString.Trim
                LblFeeGSTText.Text = cTaxName.ToString.Trim
            End If
            If iPstText.ToString.Trim.Length > 0 Then
                ChkChgPst.Text = "Charge " & iPstText.ToString.Trim
                LblPstNoText.Text = iPstText.ToString.Trim & " No.:"
                LblFeePSTText.Text = iPstText.ToString.Trim & ":"
            End If
            If iOtherTax1Text.ToString.Trim.Length > 0 Then
                LblOtherTax1Text.Text = iOtherTax1Text.ToString.Trim & ":"
            End If
            If iOtherTax2Text.ToString.Trim.Length > 0 Then
                LblOtherTax2Text.Text = iOtherTax2Text.ToString.Trim & ":"
            End If
            If iOtherTax3Text.ToString.Trim.Length > 0 Then
                LblOtherTax3Text.Text = iOtherTax3Text.ToString.Trim & ":"
            End If
            If iOtherTax4Text.ToString.Trim.Length > 0 Then
                LblOtherTax4Text.Text = iOtherTax4Text.ToString.Trim & ":"
            End If
            ' The credit card link is shown only under IsItIxsator, and only when a CCNUM row
            ' exists for this customer id.
            If cCustid.ToString.Trim.Length > 0 Then
                If IsItIxsator() Then
                    ' cCustid still holds the upper-cased id from the customer lookup above, and
                    ' it is given width 20 again before the CCNUM existence check.
                    cCustid = FillInSpace(cCustid.ToString, 20)
                    If CheckIfRecordExists("CCNUM", "CUST_ID", "", "", cCustid.ToString, "", "") Then
                        LnkCreditCard.Visible = True
                    End If
                End If
            End If
        End If
    End Sub
End Class
