#Region "File Documentation"
'================================================================================
' Document Name: PayInv.vb
'================================================================================
#End Region

Partial Public Class PayInv
    Inherits System.Windows.Forms.Form

#Region "Members"

#End Region

#Region "OnValidating"
    ''' <summary>
    ''' Runs TotalProcessingFee first so that C1NFeeTotal is current when the label is built; for
    ''' example, amount 100, deposit 20 and fee total 2.10 show $122.10.
    ''' </summary>
    Private Sub C1NAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NAmount.Validating

        TotalProcessingFee()
        LblTot.Text = "Total Payment including Deposit and Processing Fee: " & Format(C1NAmount.Value + C1NDep.Value + C1NFeeTotal.Value, "$###,###,##0.00")

    End Sub

    ''' <summary>
    ''' A rate change refreshes only the fee fields; LblTot keeps its old text until the amount is
    ''' validated again.
    ''' </summary>
    Private Sub C1NFeePer_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NFeePer.Validating

        TotalProcessingFee()

    End Sub
#End Region


#Region "Private Subs"
    Private Sub TotalProcessingFee()
        Dim CurPer As Double = C1NFeePer.Value
        Dim CurAmt As Double = C1NAmount.Value
        Dim CurGST As Double = 0
        Dim CurPst As Double = 0
        ' Example: a rate of 0.02 on 100 gives a fee of 2.00; with GST checked and nGstPer at
        ' 0.05, GST is 0.10, so the fee total is 2.10.
        Dim CurFee As Double = CurPer * CurAmt
        CurFee = Math.Round(CurFee, 2)

        C1NFeeAmount.Value = CurFee
        'Adding GST option to the process.    6/23/2004.

        If ChkChgGst_AR.Checked Then CurGST = Math.Round(CurFee * nGstPer, 2)
        ' Each tax is rounded on its own before the sum, and an unchecked tax stays 0.
        If ChkChgPST_AR.Checked Then CurPst = Math.Round(CurFee * nPstPer, 2)        'Adding PST option to TPF.     6/23/2004.
        C1NGST.Value = CurGST
        C1NPst.Value = CurPst

        C1NFeeTotal.Value = Math.Round(CurFee + CurGST + CurPst, 2)
        ' Unlike LblTot, this total leaves out the deposit.
        C1NTotalPay.Value = Math.Round(C1NAmount.Value + C1NFeeTotal.Value, 2)

    End Sub


    Private Sub BtnRecHist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRecHist.Click

        ' A blank or whitespace-only customer code opens nothing.
        If TxtSchCustCode.Text.ToString.Trim.Length > 0 Then
            Dim oForm As New PayHist(TxtSchCustCode.Text.ToString.Trim)
            oForm.ShowDialog(Me)
            ' ShowDialog does not dispose the form when it closes, so it is released here.
            oForm.Dispose()
        End If

    End Sub

    Private Sub ChkBadDebt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkBadDebt.CheckedChanged

        ' QuickTot is skipped while lFirst is True.
        If Not lFirst Then QuickTot()

    End Sub

    ''' <summary>
    ''' Toggling either tax box reruns the whole calculation, so both tax fields and both totals
    ''' update together.
    ''' </summary>
    Private Sub ChkChgGst_AR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgGst_AR.CheckedChanged

        TotalProcessingFee()

    End Sub

    Private Sub ChkChgPST_AR_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkChgPST_AR.CheckedChanged

        TotalProcessingFee()

    End Sub

#End Region

End Class
