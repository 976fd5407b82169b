' Handles the work order form's view, print, navigation and toolbar commands. Most handlers check
' screen access with ScrAccess, read the current order number from nOrderNum and stop when it is
' zero or less. They then open a modal dialog for that order and dispose of it once it closes.
' Navigation moves SysVar.TWOrderTable and reloads the form through LoadWORec. The toolbar handler
' sends each button to the matching menu handler. Option Compare Text makes every string
' comparison here case-insensitive.
Option Compare Text

Partial Public Class FrmWO
    Inherits System.Windows.Forms.Form

    Private Sub MnuWOPrevious_Click(sender As Object, e As EventArgs) Handles MnuWOPrevious.Click
        ' The table cursor is first put back on the index held in cIndex, so the step back starts
        ' from the record shown on the form.
        SysVar.TWOrderTable.ActiveIndex = cIndex.ToString
        SysVar.TWOrderTable.MoveBy(-1)
        ' Stepping back past the first record: when AssignedWOUser returns False, the cursor goes
        ' to a record whose ASSIGNEDUSER key matches the current user ID, upper-cased and padded
        ' to 10 characters. It falls back to First() if no such record is found.
        If SysVar.TWOrderTable.StartOfTable Then
            If Not AssignedWOUser() Then
                Dim cTechFld As String = SysVar.iUserId.ToString.Trim.ToUpper
                cTechFld = FillInSpace(cTechFld.ToString, 10)
                If Not SysVar.TWOrderTable.Find("ASSIGNEDUSER:" & PrepareStr(cTechFld.ToString), "WORDER_ASSIGNEDUSER",
                                           True, False) Then
                    SysVar.TWOrderTable.First()
                End If
            Else
                SysVar.TWOrderTable.First()
            End If
        Else
            ' After a normal step back, when AssignedWOUser returns False and the record belongs
            ' to another user, MoveBy(1) undoes the step. The form then reloads the record it
            ' started from.
            If Not AssignedWOUser() Then
                Dim cWOTech As String
                ' The stored value is trimmed before the comparison, but the key search above uses
                ' the padded form.
                cWOTech = DBFOpen.GetStrData(SysVar.TWOrderTable, "Assigneduser").ToString.Trim

                If cWOTech <> SysVar.iUserId.ToString.Trim Then
                    SysVar.TWOrderTable.MoveBy(1)
                End If
            End If
        End If
        ' Runs on every branch, so the form always shows whatever record the cursor ended on.
        LoadWORec()
    End Sub

    Private Sub MnuWOViewWOHeader_Click(sender As Object, e As EventArgs) Handles MnuWOViewWOHeader.Click
        If Not ScrAccess(SysVar.WORKORDER_MAINTENANCE, "WV") Then
            Exit Sub
        End If
        ' The order number is copied once, so the dialog works on the order that was shown when
        ' the menu was clicked.
        Dim nOrdNo As Int64 = nOrderNum
        If nOrdNo <= 0 Then
            Exit Sub
        End If
        Dim cPreFix As String = "VIEW"
        Dim EdtWo As New EditWD(nOrdNo, cPreFix)
        EdtWo.ShowDialog(Me)
        EdtWo.Dispose()
        Exit Sub
    End Sub

    Private Sub MnuWOViewPartsDetail_Click(sender As Object, e As EventArgs) Handles MnuWOViewPartsDetail.Click
        If Not ScrAccess(SysVar.WORKORDER_MAINTENANCE, "WV") Then
            Exit Sub
        End If
        Dim nOrdNo As Int64 = nOrderNum
        If nOrdNo <= 0 Then
            Exit Sub
        End If
        Dim cPreFix As String = "VIEW"
        ' The parts and labour dialogs take turns until SysVar.iRetWOOpen becomes False. Nothing
        ' in this loop clears it, so one of the dialogs must. While it stays True, closing the
        ' parts dialog opens the labour dialog, and closing that opens the parts dialog again.
        SysVar.iRetWOOpen = True
        Do While SysVar.iRetWOOpen
            Dim EdtLab As New WOPart(nOrdNo, cPreFix)
            EdtLab.ShowDialog(Me)
            EdtLab.Dispose()
            If SysVar.iRetWOOpen Then
                Dim EdtLab2 As New WOLab(nOrdNo, cPreFix)
                EdtLab2.ShowDialog(Me)
                EdtLab2.Dispose()
            End If
        Loop
        Exit Sub
    End Sub

    Private Sub MnuWOViewLabourDetail_Click(sender As Object, e As EventArgs) Handles MnuWOViewLabourDetail.Click
        If Not ScrAccess(SysVar.WORKORDER_MAINTENANCE, "WV") Then
            Exit Sub
        End If
        Dim nOrdNo As Int64 = nOrderNum
        If nOrdNo <= 0 Then
            Exit Sub
        End If
        Dim cPreFix As String = "VIEW"
        ' Same alternation as the parts view, but it starts with the labour dialog.
        SysVar.iRetWOOpen = True
        Do While SysVar.iRetWOOpen
            Dim EdtLab As New WOLab(nOrdNo, cPreFix)
            EdtLab.ShowDialog(Me)
            EdtLab.Dispose()
            If SysVar.iRetWOOpen Then
                Dim EdtLab2 As New WOPart(nOrdNo, cPreFix)
                EdtLab2.ShowDialog(Me)
                EdtLab2.Dispose()
            End If
        Loop
        Exit Sub
    End Sub

    Private Sub MnuWOViewWOSRequest_Click(sender As Object, e As EventArgs) Handles MnuWOViewWOSRequest.Click
        If Not ScrAccess(SysVar.WORKORDER_MAINTENANCE, "WV") Then
            Exit Sub
        End If
        Dim nOrdNo As Int64 = nOrderNum
        If nOrdNo <= 0 Then
            Exit Sub
        End If
        Dim cPreFix As String = "VIEW"
        Dim EdtNotes As New WODet(nOrdNo, cPreFix)
        EdtNotes.ShowDialog(Me)
        EdtNotes.Dispose()
        Exit Sub
    End Sub

    Private Sub MnuWOViewCustomerInformation_Click(sender As Object, e As EventArgs) Handles MnuWOViewCustomerInformation.Click
        ' This checks for an empty customer ID before screen access, so no access check runs when
        ' no customer is loaded.
        Dim cCustId As String = Me.LblCust_Id.Text.ToString.Trim
        If cCustId.ToString.Length <= 0 Then
            Exit Sub
        End If
        If Not ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "WV") Then
            Exit Sub
        End If

        Dim cPrefix As String = "VIEW"
        Dim EdtCust As New CustEdit(cCustId.ToString, False, cPrefix)
        EdtCust.ShowDialog(Me)
        EdtCust.Dispose()

    End Sub

    Private Sub MnuWOPrintWORequest_Click(sender As Object, e As EventArgs) Handles MnuWOPrintWORequest.Click
        If Not ScrAccess(SysVar.WORKORDER_MAINTENANCE, "WV") Then
            Exit Sub
        End If
        Dim nOrdNo As Int64 = nOrderNum
        If nOrdNo <= 0 Then
            Exit Sub
        End If
        Dim PrRequest As New PrWO(nOrdNo, True)
        PrRequest.ShowDialog(Me)
        PrRequest.Dispose()
    End Sub

    Private Sub MnuWOPrintWorkOrder_Click(sender As Object, e As EventArgs) Handles MnuWOPrintWorkOrder.Click
        If Not ScrAccess(SysVar.WORKORDER_MAINTENANCE, "WV") Then
            Exit Sub
        End If
        Dim nOrdNo As Int64 = nOrderNum
        If nOrdNo <= 0 Then
            Exit Sub
        End If
        Dim PrWOrder As New PrWorkOrder(nOrdNo)
        PrWOrder.ShowDialog(Me)
        PrWOrder.Dispose()
    End Sub

    Private Sub MnuWODeductibleInsured_Click(sender As Object, e As EventArgs) Handles MnuWODeductibleInsured.Click
        ' This is checked against invoice maintenance with right "W", not the work order "WV"
        ' right the other view items use. There is no order-number guard here; a lookup that finds
        ' nothing simply does nothing.
        If Not ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") Then
            Exit Sub
        End If
        Dim nOrdNo As Int64 = nOrderNum
        ' The dialog mode comes from the order's status, not a fixed "VIEW".
        Dim cPreFix As String = GetWorkOrderStatus(nOrdNo)

        If SysVar.TWOrderTable.Find("ORDERNUM:" & nOrdNo, "WORDER_ORDERNUM", False, False) Then
            ' The InsInv flag of the found record decides whether the deductible dialog opens or
            ' an error message is shown.
            Dim bInsured As Boolean = DBFOpen.GetBooleanData(SysVar.TWOrderTable, "InsInv")
            If bInsured Then
                Dim EdtNotes As New WODed(nOrdNo, cPreFix.ToString)
                EdtNotes.ShowDialog(Me)
                EdtNotes.Dispose()
            Else
                MsgBox("NOT a Insurance Claim Work Order", MsgBoxStyle.Critical, "Insurance Claim Information")
            End If
        End If
        Exit Sub
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    Private Sub MnuWOAppointment_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuWOAppointment.Click
#Enable Warning IDE1006 ' Naming Styles
        Dim cCustId As String = Me.LblCust_Id.Text.ToString
        Dim cUnitNo As String = Me.LblUnitNo.Text.ToString
        ' The wait cursor is set before the Schedule form is built and is reset only after the
        ' dialog is disposed.
        Cursor.Current = Cursors.WaitCursor
        Dim frmAppointment As New Schedule(cCustId.ToString, cUnitNo.ToString)
        frmAppointment.ShowDialog(Me)
        frmAppointment.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub MnuWOExit_Click(sender As Object, e As EventArgs) Handles MnuWOExit.Click
        Me.Close()
    End Sub

    Private Sub MlEMail_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LlEMail.LinkClicked
        Dim cEmailAddress As String = Me.LlEMail.Text.ToString.Trim
        ' Hands a mailto: link with the label text to the shell, which opens the system's default
        ' mail handler.
        System.Diagnostics.Process.Start("mailto:" & cEmailAddress.ToString)
    End Sub

    Private Sub MnuWOService_Click(sender As Object, e As EventArgs) Handles MnuWOService.Click

        If Not ScrAccess(SysVar.WORKORDER_MAINTENANCE, "WV") Then
            Exit Sub
        End If
        Dim nOrdNo As Int64 = nOrderNum
        If nOrdNo <= 0 Then
            Exit Sub
        End If
        ' Starts from the status-based mode. A "VIEW" order becomes "EDIT" only when
        ' WorkOrderRequestEdit returns True; "view" in any case counts, because of the trim,
        ' ToUpper and Option Compare Text.
        Dim cPreFix As String = GetWorkOrderStatus(nOrdNo)
        If cPreFix.ToString.Trim.ToUpper = "VIEW" Then
            If WorkOrderRequestEdit() Then
                cPreFix = "EDIT"
            End If
        End If
        Dim EdtNotes As New WODet(nOrdNo, cPreFix.ToString)
        EdtNotes.ShowDialog(Me)
        EdtNotes.Dispose()
        Exit Sub
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    Private Sub ToolStrip_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles ToolStrip.ItemClicked
#Enable Warning IDE1006 ' Naming Styles
        ' Buttons are told apart by their control Name, not their text, so renaming a toolbar item
        ' breaks its routing. The click arguments are passed on to handlers that expect plain
        ' EventArgs.
        Dim cItem As String = e.ClickedItem.Name.ToString.Trim.ToUpper
        If cItem = "TSEXIT" Then
            MnuWOExit_Click(sender, e)
        ElseIf cItem = "TSPRINT" Then
            MnuWOPrintWorkOrder_Click(sender, e)
        ElseIf cItem = "TSFIND" Then
            MnuWOFindWOSch_Click(sender, e)
        ElseIf cItem = "TSNEW" Then
            MnuWONew_Click(sender, e)
        ElseIf cItem = "TSREQUEST" Then
            MnuWOService_Click(sender, e)
        ElseIf cItem = "TSPARTS" Then
            ' The parts and labour buttons open the edit handlers, not the view-only loops in this
            ' file.
            MnuWOEditWOPartsDetail_Click(sender, e)
        ElseIf cItem = "TSLABOUR" Then
            MnuWOEditWOLabourDetail_Click(sender, e)
        ElseIf cItem = "TSNEXT" Then
            MnuWONext_Click(sender, e)
        ElseIf cItem = "TSPREVIOUS" Then
            MnuWOPrevious_Click(sender, e)
        ElseIf cItem = "TSPARTSPO" Then
        ElseIf cItem = "TSFINDQS" Then
            MnuWOFindQuickSearch_Click(sender, e)
        ElseIf cItem = "TSINVOICE" Then
            MnuWOToInvoice_Click(sender, e)
        ElseIf cItem = "TSREMINDER" Then
            MnuWOReminder_Click(sender, e)
        ElseIf cItem = "TSSMSTEXT" Then
            MnuWOSMSText_Click(sender, e)
        End If
    End Sub

End Class
