' Checks an in-house PO number against the PO and PO detail tables for the form's vendor and part,
' and recalculates the line's amounts, taxes and totals whenever an amount, tax, levy or discount
' field or a tax checkbox changes. The recalculation handlers all call CalcTaxes. CalcTaxes reads
' quantities, costs, levy, discount and the tax rates and flags from form state. It writes back
' rounded totals, tax amounts and a taxable-amount label. The PO handler stores the matched detail
' id and outstanding quantity in form-level fields and can prefill quantity and cost, which the
' next CalcTaxes run picks up.
Option Compare Text
Imports VistaDB
Imports VistaDB.Engine
Imports VistaDB.DDA
Imports System.IO

Partial Public Class InPartPay
    Inherits System.Windows.Forms.Form

    Private Sub TxtUserPoNum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtUserPoNum.Validating
        Dim cUserPoNum As String
        Dim C1 As Int64
        Dim cVendor, cPartNo As String

        ' Blank input skips every check, so the PO number can be left empty.
        cUserPoNum = TxtUserPoNum.Text.ToString.Trim.ToUpper
        If cUserPoNum.ToString.Length > 0 Then
            cUserPoNum = SysFunc.FillInSpace(cUserPoNum.ToString, 15)
            ' Looks up PO by USERPONUM and returns its PONUM; zero is treated as not on file.
            C1 = DBFOpen.ReturnInt64IDSchString("PO", "USERPONUM", CType(cUserPoNum.ToString, Int64), "PONUM")
            If C1 = 0 Then
                MsgBox("In-House PO Number NOT on File", MsgBoxStyle.Critical, "In-House P.O Number Validation")
                TxtUserPoNum.Text = ""
            Else
                cVendor = TxtVendor.Text.ToString.Trim
                cPartNo = TxtPartNo.Text.ToString.Trim

                ' Vendor and part are padded to 20 characters before they go into the Find key, as
                ' the PO number was padded to 15 above.
                cVendor = SysFunc.FillInSpace(cVendor.ToString, 20)
                cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
                ' The PO number is set before the detail lookup, and each rejection below resets
                ' it to 0 so no rejected PO stays on the form.
                C1NPoNum.Value = C1
                If Not TPODETAILTable.Find("PONUM:" & C1 & ";VENDOR:" & SysFunc.PrepareStr(cVendor.ToString) & ";PARTNO:" & SysFunc.PrepareStr(cPartNo.ToString), "PODET_PONUM", False, False) Then
                    MsgBox("P.O. Number with Part Number and Vendor Not on File!", MsgBoxStyle.Critical, "Purchase Order Number Validation")
                    C1NPoNum.Value = 0
                    TxtUserPoNum.Text = ""
                    Return
                End If
                ' nPoDetId and nPoQty are form-level fields; QtyOut is the quantity still
                ' outstanding on this detail line, and zero or less counts as closed.
                nPoDetId = DBFOpen.GetInt64Data(TPODETAILTable, "PoDetId")
                nPoQty = DBFOpen.GetInt64Data(TPODETAILTable, "QtyOut")
                If nPoQty <= 0 Then
                    MsgBox("P.O. Number received in full. P.O Closed!", MsgBoxStyle.Critical, "Purchase Order Number Validation")
                    C1NPoNum.Value = 0
                    TxtUserPoNum.Text = ""
                End If
                ' Only when lNewInAdj is set are quantity and cost prefilled from the PO line;
                ' CalcTaxes is not called here, so totals refresh on the next validated field.
                If lNewInAdj Then
                    C1NQty.Value = nPoQty
                    C1NCost.Value = DBFOpen.GetDoubleData(TPODETAILTable, "Price")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' C1NAmount, C1NSubTot, C1NTotal, C1NTotalCore and C1NTotalPart are outputs of CalcTaxes, so
    ''' validating them recomputes and overwrites any typed value.
    ''' </summary>
    Private Sub C1NAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NAmount.Validating
        Call CalcTaxes()
    End Sub

    Private Sub C1NCoreCost_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NCoreCost.Validating
        Call CalcTaxes()
    End Sub

    Private Sub C1NCoreQty_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NCoreQty.Validating
        Call CalcTaxes()
    End Sub

    Private Sub C1NCost_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NCost.Validating
        ' The warning is informational only; e.Cancel is not set, so focus still leaves the field.
        If C1NPrice.Value < C1NCost.Value Then
            MsgBox("Selling price less than Cost!", MsgBoxStyle.Information, "Selling Price Validation")
        End If
        Call CalcTaxes()
    End Sub

    Private Sub C1NFreight_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NFreight.Validating
        Call CalcTaxes()
    End Sub

    Private Sub C1NGST_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NGST.Validating
        Call CalcTaxes()
    End Sub

    Private Sub C1NOtherAmt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NOtherAmt.Validating
        Call CalcTaxes()
    End Sub

    Private Sub C1NPrice_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPrice.Validating
        If C1NPrice.Value < C1NCost.Value Then
            MsgBox("Selling price less than Cost!", MsgBoxStyle.Information, "Selling Price Validation")
        End If
        Call CalcTaxes()
    End Sub

    Private Sub C1NPst_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NPst.Validating
        Call CalcTaxes()
    End Sub

    Private Sub C1NSubTot_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NSubTot.Validating
        Call CalcTaxes()
    End Sub

    Private Sub C1NTotal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NTotal.Validating
        Call CalcTaxes()
    End Sub

    Private Sub C1NTotalCore_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NTotalCore.Validating
        Call CalcTaxes()
    End Sub

    Private Sub C1NTotalPart_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NTotalPart.Validating
        Call CalcTaxes()
    End Sub

    Private Sub CalcTaxes()

        Dim ddTmp As Date

        If Not C1DDateRec.ValueIsDbNull Then
            ddTmp = CType(C1DDateRec.Value, Date)
        Else
            ddTmp = Now.Date
        End If

        Dim nCoreAmount, nPartsAmount, nAmount As Double
        Dim nGST, nPST, nSubTot, nLevy As Double

        ' Example: 2 cores at 15.00 give 30.00 and 3 parts at 12.50 give 37.50.
        nCoreAmount = CType(C1NCoreQty.Value * C1NCoreCost.Value, Double)
        nPartsAmount = CType(C1NQty.Value * C1NCost.Value, Double)
        C1NTotalCore.Value = Math.Round(nCoreAmount, 2)
        C1NTotalPart.Value = Math.Round(nPartsAmount, 2)

        nAmount = nCoreAmount + nPartsAmount
        nAmount = Math.Round(nAmount, 2)
        ' C1NAmount shows the pre-discount gross (67.50); the discount is taken after, so a 7.50
        ' discount leaves nAmount at 60.00 for tax.
        C1NAmount.Value = nAmount
        nAmount -= C1NDisCount.Value
        nAmount = Math.Round(nAmount, 2)

        nLevy = CType(C1NLevy.Value, Double)
        nGST = CType(C1NGST.Value, Double)
        nPST = CType(C1NPst.Value, Double)

        ' With ChkCalcTax checked, the GST already in the field is kept instead of recomputed;
        ' levy tax is still added. At a 0.05 rate, 60.00 gives 3.00, plus 0.20 on a 4.00 levy when
        ' lGstOnLevy is set.
        If ChkChgGst.Checked Then
            If Not ChkCalcTax.Checked Then
                nGST = nAmount * nGstPer
            End If
            If lGstOnLevy Then
                nGST += (nLevy * nGstPer)
            End If
        Else
            nGST = 0
        End If
        ' PST follows the same pattern with nPstPer and lPstOnLevy; unchecking forces it to zero
        ' even over a typed value.
        If ChkChgPst.Checked Then
            If Not ChkCalcTax.Checked Then
                nPST = nAmount * nPstPer
            End If
            If lPstOnLevy Then
                nPST += (nLevy * nPstPer)
            End If
        Else
            nPST = 0
        End If

        ' Taxes are rounded before summing so the totals match the displayed tax amounts.
        nGST = Math.Round(nGST, 2)
        nPST = Math.Round(nPST, 2)

        ' The subtotal excludes freight and other amounts; only the grand total below adds them.
        nSubTot = nAmount + nGST + nPST + nLevy
        C1NSubTot.Value = Math.Round(nSubTot, 2)

        C1NTotal.Value = Math.Round(nAmount + nGST + nPST + nLevy +
                              C1NFreight.Value + C1NOtherAmt.Value, 2)

        C1NPst.Value = nPST
        C1NGST.Value = nGST

        'Add taxable amount to label
        Dim nTaxable As Double
        ' The taxable amount is the discounted amount plus levy, whether or not either tax is
        ' charged.
        nTaxable = nAmount + nLevy
        LblTaxable.Text = Format(nTaxable, "$##,###,##0.00")
    End Sub

    ''' <summary>
    ''' Toggling a tax checkbox recalculates at once rather than waiting for a field to validate.
    ''' </summary>
    Private Sub ChkChgGst_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgGst.CheckedChanged
        Call CalcTaxes()
    End Sub

    Private Sub ChkChgPst_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkChgPst.CheckedChanged
        Call CalcTaxes()
    End Sub

    Private Sub ChkCalcTax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCalcTax.CheckedChanged
        Call CalcTaxes()
    End Sub

    Private Sub C1NLevy_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NLevy.Validating
        Call CalcTaxes()
    End Sub

    Private Sub C1NDisCount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NDisCount.Validating
        Call CalcTaxes()
    End Sub

End Class
