' Opens other forms from the main window's menu commands. Most handlers first call ScrAccess with
' a SysVar area and a rights string, "W" or "WV", and do nothing when it returns False. The
' archive command calls SuperRight instead, and a few commands open with no check at all. Once
' approved, a handler shows a wait cursor and builds the target form. It then either shows the
' form modeless and returns at once, or shows it modally and disposes it inside the same With
' block after the user closes it. The handlers keep no fields and share no state.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FrmWO opens modeless, so the main window stays usable and every click adds another
    ''' independent instance. The cursor goes back to default as soon as Show returns, not when the
    ''' form closes.
    ''' </summary>
    Private Sub MnuWorkOrderHeader_Click(sender As Object, e As EventArgs) Handles MnuWorkOrderHeader.Click
        If ScrAccess(SysVar.WORKORDER_MAINTENANCE, "WV") Then
            Cursor.Current = Cursors.WaitCursor

            ' The constructor receives 0. No reference is kept, and closing a modeless form
            ' disposes it, so no Dispose call follows here.
            Dim f As New FrmWO(0) : f.Show()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' This uses the same area and rights string as the work order header. OpenWO is also modeless,
    ''' so repeated clicks open separate copies.
    ''' </summary>
    Private Sub MnuWorkOrderOpenWOList_Click(sender As Object, e As EventArgs) Handles MnuWorkOrderOpenWOList.Click
        If ScrAccess(SysVar.WORKORDER_MAINTENANCE, "WV") Then
            Cursor.Current = Cursors.WaitCursor
            Dim f As New OpenWO : f.Show()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' ShowDialog(Me) blocks this handler until the dialog closes, and only then does the cursor
    ''' return to default. Dispose is needed because a form closed after ShowDialog is hidden, not
    ''' disposed; without it, each click would leave a window and its handles alive until
    ''' collection.
    ''' </summary>
    Private Sub MnuPartsInActiveInventoryZero_Click(sender As Object, e As EventArgs) Handles MnuPartsInActiveInventoryZero.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") Then
            Cursor.Current = Cursors.WaitCursor
            With New PartsClearInActive : .ShowDialog(Me) : .Dispose() : End With
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' This has the same supervisor write gate as the inactive-parts command. ShowDialog is called
    ''' with no owner, so WinForms makes the currently active window the owner rather than this
    ''' form.
    ''' </summary>
    Private Sub MnuSystemAllInventoryToZero_Click(sender As Object, e As EventArgs) Handles MnuSystemAllInventoryToZero.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") Then
            Cursor.Current = Cursors.WaitCursor
            With New PartsClear : .ShowDialog() : .Dispose() : End With
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The cursor reset comes after End With on the same line, so it runs only once Dispose has
    ''' finished.
    ''' </summary>
    Private Sub MnuSystemInvoiceFormat_Click(sender As Object, e As EventArgs) Handles MnuSystemInvoiceFormat.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") Then
            Cursor.Current = Cursors.WaitCursor
            With New FrmInvFormat : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' FrmUpdatePartsPrice follows the modal show-then-dispose pattern under INVOICE_SUPERVISOR
    ''' with "W".
    ''' </summary>
    Private Sub MnuPartsPriceVendor_Click(sender As Object, e As EventArgs) Handles MnuPartsPriceVendor.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") Then
            Cursor.Current = Cursors.WaitCursor
            With New FrmUpdatePartsPrice : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' CashCust is gated by the same supervisor write check as the other global changes.
    ''' </summary>
    Private Sub MnuGlobalTransferOneTimeCustomer_Click(sender As Object, e As EventArgs) Handles MnuGlobalTransferOneTimeCustomer.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") Then
            Cursor.Current = Cursors.WaitCursor
            With New CashCust : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The report handlers that follow mostly check REPORTS_ACCESS with "WV" and open their dialog
    ''' modally, owned by this form.
    ''' </summary>
    Private Sub MnuReportsWOOpenList_Click(sender As Object, e As EventArgs) Handles MnuReportsWOOpenList.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrWoOpenList : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' PrPartsPayInv is disposed before the cursor is restored.
    ''' </summary>
    Private Sub MnuReportsPartsInvoice_Click(sender As Object, e As EventArgs) Handles MnuReportsPartsInvoice.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrPartsPayInv : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' The PrPayDetail report is gated by REPORTS_ACCESS, not by the payables area.
    ''' </summary>
    Private Sub MnuPayablesReportsDetail_Click(sender As Object, e As EventArgs) Handles MnuPayablesReportsDetail.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrPayDetail : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' There is no ScrAccess call, so FrmLetter opens for every user. It is modeless, with one new
    ''' instance per click.
    ''' </summary>
    Private Sub MnuSystemDocumentEditor_Click(sender As Object, e As EventArgs) Handles MnuSystemDocumentEditor.Click
        Cursor.Current = Cursors.WaitCursor : Dim f As New FrmLetter : f.Show() : Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' PrAppointments uses the standard report gate and the modal pattern.
    ''' </summary>
    Private Sub MnuReportsAppointments_Click(sender As Object, e As EventArgs) Handles MnuReportsAppointments.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrAppointments : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' PrPayPayType is gated by REPORTS_ACCESS like the other payables reports above.
    ''' </summary>
    Private Sub MnuPayablesReportsPaidListByPayType_Click(sender As Object, e As EventArgs) Handles MnuPayablesReportsPaidListByPayType.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrPayPayType : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' FrmWOTable is modeless, so no Dispose follows Show; disposing here would close the window
    ''' right after it appears. The cursor reset sits inside the With block but still runs after
    ''' Show returns.
    ''' </summary>
    Private Sub MnuTablesWorkOrderRequets_Click(sender As Object, e As EventArgs) Handles MnuTablesWorkOrderRequets.Click
        If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New FrmWOTable : .Show() : Cursor.Current = Cursors.Default : End With
        End If
    End Sub
    ''' <summary>
    ''' Payments by invoice date check AP_MAINTENANCE with "WV" before opening ApPayInv modally.
    ''' </summary>
    Private Sub MnuPayablesPaymentsInvDate_Click(sender As Object, e As EventArgs) Handles MnuPayablesPaymentsInvDate.Click
        If ScrAccess(SysVar.AP_MAINTENANCE, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New ApPayInv : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' These two employee hours reports are gated by INVOICE_MAINTENANCE rather than
    ''' REPORTS_ACCESS. A user's rights in that area decide whether they open.
    ''' </summary>
    Private Sub MnuReportsEmployeeHoursList_Click(sender As Object, e As EventArgs) Handles MnuReportsEmployeeHoursList.Click
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrEmpHours : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' PrEmpStat uses the same INVOICE_MAINTENANCE gate as the hours list above.
    ''' </summary>
    Private Sub MnuReportsEmployeeHoursCost_Click(sender As Object, e As EventArgs) Handles MnuReportsEmployeeHoursCost.Click
        If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrEmpStat : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' The receipts reports from here down to the credit card list share the REPORTS_ACCESS "WV"
    ''' gate.
    ''' </summary>
    Private Sub MnuReportsRecieptsDetailList_Click(sender As Object, e As EventArgs) Handles MnuReportsRecieptsDetailList.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrRecDet : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' PrRecSum is shown modally and disposed after it closes.
    ''' </summary>
    Private Sub MnuReportsReceiptsSummaryList_Click(sender As Object, e As EventArgs) Handles MnuReportsReceiptsSummaryList.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrRecSum : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' PrDeposit follows the same modal pattern.
    ''' </summary>
    Private Sub MnuReportsReceiptsDeposits_Click(sender As Object, e As EventArgs) Handles MnuReportsReceiptsDeposits.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrDeposit : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' The credit card menu entry opens PrFeesList.
    ''' </summary>
    Private Sub MnuReportsReceiptsCreditCardsList_Click(sender As Object, e As EventArgs) Handles MnuReportsReceiptsCreditCardsList.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrFeesList : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' PrLein opens only when ScrAccess grants REPORTS_ACCESS.
    ''' </summary>
    Private Sub MnuReportsLeinVehicleLeinHolders_Click(sender As Object, e As EventArgs) Handles MnuReportsLeinVehicleLeinHolders.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrLein : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' PrNoLeinInv is shown modally and disposed before the cursor resets.
    ''' </summary>
    Private Sub MnuReportsLienInvoices_Click(sender As Object, e As EventArgs) Handles MnuReportsLienInvoices.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrNoLeinInv : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' No access check runs before PrBlankInspections opens.
    ''' </summary>
    Private Sub MnuReportsMiscInspections_Click(sender As Object, e As EventArgs) Handles MnuReportsMiscInspections.Click
        Cursor.Current = Cursors.WaitCursor : With New PrBlankInspections : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Changing customer labour rates needs INVOICE_SUPERVISOR with "W", the same as the other
    ''' global changes.
    ''' </summary>
    Private Sub MnuGlobalChangeCustLabourRates_Click(sender As Object, e As EventArgs) Handles MnuGlobalChangeCustLabourRates.Click
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") Then
            Cursor.Current = Cursors.WaitCursor : With New FrmCustLabRatevb : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' SuperRight takes the place of ScrAccess, and its result alone decides whether FrmArchive
    ''' opens.
    ''' </summary>
    Private Sub MnuSystemArchive_Click(sender As Object, e As EventArgs) Handles MnuSystemArchive.Click
        If SuperRight() Then
            Cursor.Current = Cursors.WaitCursor : With New FrmArchive : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub MnuSystemResetInventory_Click(sender As Object, e As EventArgs) Handles MnuSystemResetInventory.Click
        ' Write access to area 1 is required, and no wait cursor is applied here. The window is
        ' modeless and disposes itself when closed.
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") Then
            With New ResetInventory : .Show() : End With
        End If
    End Sub

    ''' <summary>
    ''' PrEmailOutStand uses the standard report gate and the modal pattern.
    ''' </summary>
    Private Sub MnuReportsEmailOutStandingList_Click(sender As Object, e As EventArgs) Handles MnuReportsEmailOutStandingList.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrEmailOutStand : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The bad debt report by customer opens PrBadDebt.
    ''' </summary>
    Private Sub MnuReportsBadDebtListbyCust_Click(sender As Object, e As EventArgs) Handles MnuReportsBadDebtListbyCust.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrBadDebt : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The by-date variant opens PrBadDebtDate under the same REPORTS_ACCESS check.
    ''' </summary>
    Private Sub MnuReportsBadDebtListbyDate_Click_1(sender As Object, e As EventArgs) Handles MnuReportsBadDebtListbyDate.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrBadDebtDate : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' PrPaidUnPaid is shown modally and disposed after closing.
    ''' </summary>
    Private Sub MnuReportsPaidUnPaidList_Click(sender As Object, e As EventArgs) Handles MnuReportsPaidUnPaidList.Click
        If ScrAccess(SysVar.REPORTS_ACCESS, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New PrPaidUnPaid : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Cheque printing checks AP_MAINTENANCE, as the invoice-date payments command does, and opens
    ''' QuickChkvb modally.
    ''' </summary>
    Private Sub MnuPayablesPrintCheque_Click(sender As Object, e As EventArgs) Handles MnuPayablesPrintCheque.Click
        If ScrAccess(SysVar.AP_MAINTENANCE, "WV") Then
            Cursor.Current = Cursors.WaitCursor : With New QuickChkvb : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' No access check runs here. FrmDispDecal is modal and is disposed after closing, as the
    ''' report screens are.
    ''' </summary>
    Private Sub MnuDecalExpiryRange_Click(sender As Object, e As EventArgs) Handles MnuDecalExpiryRange.Click
        Cursor.Current = Cursors.WaitCursor : With New FrmDispDecal : .ShowDialog(Me) : .Dispose() : End With : Cursor.Current = Cursors.Default
    End Sub
End Class
