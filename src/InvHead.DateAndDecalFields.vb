' Validating and key handlers for the invoice header form. The invoice and due dates are defaulted
' and range-checked from the shared customer due-day setting nCustDueDays, with ReturnDueDays used
' when that value is 0. The vehicle short id is derived from the vehicle id and make. Decal,
' service, warranty and insurance dates are checked, and a decal record is written to the DECINV
' table. UpdateDecalNum opens that table, positions it with Find, hands the open table to
' UpdateDecalRecord, then closes it. Option Compare Text makes string comparisons here
' case-insensitive, including the owner check in UpdateDecalNum.
Option Compare Text

Imports System.ComponentModel

Partial Public Class InvHead
    Inherits System.Windows.Forms.Form

    Private Sub C1DInvDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1DInvDate.Validating
        Dim dDefaultDue As Date
        ' A blank invoice date becomes the current moment and the due date is derived from it.
        ' Exit Sub then skips the age prompts and the due-date logic below. Example: with
        ' nCustDueDays = 30, the due date is set to Now + 30 days.
        If C1DInvDate.ValueIsDbNull Then
            C1DInvDate.Value = Now
            ' nCustDueDays selects the rule: 0 uses ReturnDueDays, 1 makes the due date the
            ' invoice date, and any other value adds that many days.
            If nCustDueDays = 0 Then
                C1DDueDate.Value = DateAdd(DateInterval.Day, ReturnDueDays, Now)
            Else
                If nCustDueDays = 1 Then
                    C1DDueDate.Value = Now
                Else
                    C1DDueDate.Value = DateAdd(DateInterval.Day, nCustDueDays, Now)
                End If
            End If
            Exit Sub
        End If
        ' dDefaultDue holds the invoice date as entered, captured before either prompt below can
        ' reset the control to Now.
        dDefaultDue = Me.C1DInvDate.Value
        ' Example: an invoice date 91 days before now prompts, and answering No replaces it with
        ' the current moment.
        If dDefaultDue < (DateAdd(DateInterval.Day, -90, Now)) Then
            If MsgBox("Invoice Date more then 90 days old. Proceed?", MsgBoxStyle.YesNo, "Invoice Date Validation") = MsgBoxResult.No Then
                C1DInvDate.Value = Now
            End If
        End If
        ' The upper limit is 15 days ahead of now. A date 16 days out prompts, while a date
        ' exactly 15 days out does not.
        If dDefaultDue > (DateAdd(DateInterval.Day, 15, Now)) Then
            If MsgBox("Invoice Date more then 15 days from current date. Proceed?", MsgBoxStyle.YesNo, "Invoice Date Validation") = MsgBoxResult.No Then
                C1DInvDate.Value = Now
            End If
        End If
        ' The due date is defaulted here only when it is blank. Case 1 copies the invoice date as
        ' it stands after the prompts, while the other cases count from the current moment.
        If C1DDueDate.ValueIsDbNull Then
            If nCustDueDays = 0 Then
                C1DDueDate.Value = DateAdd(DateInterval.Day, ReturnDueDays, Now)
            Else
                If nCustDueDays = 1 Then
                    C1DDueDate.Value = C1DInvDate.Value
                Else
                    C1DDueDate.Value = DateAdd(DateInterval.Day, nCustDueDays, Now)
                End If
            End If
        Else
            ' A due date equal to today's date (midnight) is treated as not yet chosen and
            ' recomputed with the same rules. Any other existing due date is left alone.
            If C1DDueDate.Value = Now.Date Then
                If nCustDueDays = 0 Then
                    C1DDueDate.Value = DateAdd(DateInterval.Day, ReturnDueDays, Now)
                Else
                    If nCustDueDays = 1 Then
                        C1DDueDate.Value = C1DInvDate.Value
                    Else
                        C1DDueDate.Value = DateAdd(DateInterval.Day, nCustDueDays, Now)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This handler is the due-date counterpart of the invoice-date handler. Here, defaults count
    ''' from the invoice date rather than from now, and a user-chosen due date is checked against
    ''' the allowed term.
    ''' </summary>
    Private Sub C1DDueDate_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1DDueDate.Validating
        Dim dDefaultDue As Date
        Dim dCurrent As Date
        Dim dDefaultDue_Max As Double
        If C1DDueDate.ValueIsDbNull Then
            ' A blank invoice date is filled first so the CDate calls below have a date to
            ' convert.
            If C1DInvDate.ValueIsDbNull Then
                C1DInvDate.Value = Now
            End If
            If nCustDueDays = 0 Then
                C1DDueDate.Value = DateAdd(DateInterval.Day, ReturnDueDays, CDate(C1DInvDate.Value))
            Else
                If nCustDueDays = 1 Then
                    C1DDueDate.Value = C1DInvDate.Value
                Else
                    C1DDueDate.Value = DateAdd(DateInterval.Day, nCustDueDays, CDate(C1DInvDate.Value))
                End If
            End If
        Else
            If nCustDueDays = 0 Then
                ' dDefaultDue_Max is the allowed term in days. It is the customer's own value, or
                ' ReturnDueDays when that value is 0. With nCustDueDays = 1 the limit is one day.
                dDefaultDue_Max = ReturnDueDays()
            Else
                dDefaultDue_Max = nCustDueDays
            End If
            dCurrent = CDate(C1DInvDate.Value)
            dDefaultDue = CDate(C1DDueDate.Value)
            ' Only the calendar dates are compared, so a due date on the same day as the invoice
            ' passes.
            If dCurrent.Date > dDefaultDue.Date Then
                Dim strMsg As String
                strMsg = "Invoice Date greater than Due Date!"
                MsgBox(strMsg, MsgBoxStyle.Critical, "Invoice Due Date Validation")
                If nCustDueDays = 0 Then
                    ' After the error message, the replacement due date counts from the current
                    ' moment in the 0 and other-value cases, not from the invoice date.
                    C1DDueDate.Value = DateAdd(DateInterval.Day, ReturnDueDays, Now)
                Else
                    If nCustDueDays = 1 Then
                        C1DDueDate.Value = C1DInvDate.Value
                    Else
                        C1DDueDate.Value = DateAdd(DateInterval.Day, nCustDueDays, Now)
                    End If
                End If
            Else
                ' Example: with the invoice on day D, a due date of D + 45 and a limit of 30,
                ' DateDiff returns 45, which exceeds 30, so the user is asked. Answering No resets
                ' the due date to invoice date + term.
                If DateDiff(DateInterval.Day, dCurrent.Date, dDefaultDue.Date) > dDefaultDue_Max Then
                    If MsgBox("Due Date more then Number of default due days + Invoice Date. Proceed?", MsgBoxStyle.YesNo, "Due Date Validation") = MsgBoxResult.No Then
                        If nCustDueDays = 0 Then
                            C1DDueDate.Value = DateAdd(DateInterval.Day, ReturnDueDays, dCurrent.Date)
                        Else
                            If nCustDueDays = 1 Then
                                C1DDueDate.Value = C1DInvDate.Value
                            Else
                                C1DDueDate.Value = DateAdd(DateInterval.Day, nCustDueDays, dCurrent.Date)
                            End If
                        End If
                    End If
                Else
                    If C1DDueDate.ValueIsDbNull Then
                        If nCustDueDays = 0 Then
                            C1DDueDate.Value = DateAdd(DateInterval.Day, ReturnDueDays, CDate(C1DInvDate.Value))
                        Else
                            If nCustDueDays = 1 Then
                                C1DDueDate.Value = C1DInvDate.Value
                            Else
                                C1DDueDate.Value = DateAdd(DateInterval.Day, nCustDueDays, CDate(C1DInvDate.Value))
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds TxtSixId from the vehicle id. Ids of 8 characters or fewer are copied whole. Longer
    ''' ids keep their last 8 characters when the make contains FORD or STERLING, and their last 6
    ''' characters otherwise. Example: a 17-character id with make "Sterling Acterra" yields
    ''' characters 10 through 17.
    ''' </summary>
    Private Sub C1CMake_Validating(sender As Object, e As CancelEventArgs) Handles C1CMake.Validating
        Dim strvehID As String
        Dim strMake As String
        Dim iPos As Integer
        strvehID = TxtVeh_Id.Text.ToString.Trim()
        strMake = C1CMake.Text.ToString.ToUpper
        If strvehID.ToString.Length > 8 Then
            iPos = InStr(strMake, "FORD", CompareMethod.Text)
            If iPos > 0 Or InStr(strMake, "STERLING", CompareMethod.Text) > 0 Then
                TxtSixId.Text = strvehID.ToString.Substring(strvehID.ToString.Length - 8)
            Else
                TxtSixId.Text = strvehID.ToString.Substring(strvehID.ToString.Length - 6)
            End If
        Else
            TxtSixId.Text = strvehID.ToString
        End If
    End Sub

    Private Sub C1DMVDate_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1DMVDate.Validating
        If C1DMVDate.ValueIsDbNull = False Then
            ' A date that CheckDateIsvalid rejects is cleared after the message. e.Cancel is never
            ' set, so focus still moves on. The next two handlers follow the same pattern.
            If Not CheckDateIsvalid(CDate(Me.C1DMVDate.Value)) Then
                MsgBox("Error in Decal Expiry Date", MsgBoxStyle.Critical, "Decal Expiry Date Validation")
                Me.C1DMVDate.Value = Nothing
            End If
        End If
    End Sub

    Private Sub C1DServiceDue_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1DServiceDue.Validating
        If C1DServiceDue.ValueIsDbNull = False Then
            If Not CheckDateIsvalid(CDate(Me.C1DServiceDue.Value)) Then
                MsgBox("Error in Next Service Due Date", MsgBoxStyle.Critical, "Next Service Due Date Validation")
                Me.C1DServiceDue.Value = Nothing
            End If
        End If
    End Sub

    Private Sub C1DWarrantyDate_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1DWarrantyDate.Validating
        If Me.C1DWarrantyDate.ValueIsDbNull = False Then
            If Not CheckDateIsvalid(CDate(Me.C1DWarrantyDate.Value)) Then
                MsgBox("Error in Warranty Date", MsgBoxStyle.Critical, "Warranty Date Validation")
                Me.C1DWarrantyDate.Value = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Syncs the decal entered on the form with DECINV. The decal number comes from RemoveSpaces
    ''' and is padded to 15 characters to form the index key on DECINV_DECAL. With a customer id, an
    ''' existing decal without an owner is updated silently, a different owner needs confirmation, a
    ''' matching owner is left as is, and a missing decal needs confirmation to be created. Without
    ''' a customer id, the record is updated or created without asking.
    ''' </summary>
    Private Sub UpdateDecalNum()
        Dim strCustID As String
        Dim strDecalNum As String
        Dim TDECINVTable As VistaDB.DDA.IVistaDBTable
        strCustID = TxtCust_Id.Text.ToString.Trim
        TDECINVTable = OpenOneFile("DECINV")
        If strCustID.ToString.Length > 0 Then
            strDecalNum = RemoveSpaces.ToString.Trim
            If strDecalNum.ToString.Length > 0 Then
                ' The padded customer id is trimmed again for the owner comparison, so only the
                ' decal padding affects the Find key.
                strCustID = FillInSpace(strCustID.ToString, 20)
                strDecalNum = FillInSpace(strDecalNum.ToString, 15)
                If TDECINVTable.Find("DECAL:" & PrepareStr(strDecalNum.ToString), "DECINV_DECAL", False, False) Then
                    If GetStrData(TDECINVTable, "Cust_Id").ToString().Trim.Length = 0 Then
                        UpdateDecalRecord(False, TDECINVTable)
                    ElseIf GetStrData(TDECINVTable, "Cust_Id").ToString().Trim <> strCustID.ToString.Trim Then
                        If MsgBox("Decal Number registered under different owner. Change Owner and Truck Information on Decal Record?", MsgBoxStyle.YesNo, "Decal Number Validation") = MsgBoxResult.Yes Then
                            UpdateDecalRecord(False, TDECINVTable)
                        End If
                    End If
                Else
                    If MsgBox("Decal Not on File. Create Decal Record?", MsgBoxStyle.YesNo, "Decal Number Validation") = MsgBoxResult.Yes Then
                        UpdateDecalRecord(True, TDECINVTable)
                    End If
                End If
            End If
        Else
            strDecalNum = RemoveSpaces.ToString.Trim
            If strDecalNum.ToString.Length > 0 Then
                strDecalNum = FillInSpace(strDecalNum.ToString, 15)
                If TDECINVTable.Find("DECAL:" & PrepareStr(strDecalNum.ToString), "DECINV_DECAL", False, False) Then
                    UpdateDecalRecord(False, TDECINVTable)
                Else
                    UpdateDecalRecord(True, TDECINVTable)
                End If
            End If
        End If
        ' The table is closed here on every path, so UpdateDecalRecord must finish its work on the
        ' row before returning.
        TDECINVTable.Close()
        TDECINVTable.Dispose()
    End Sub

    ''' <summary>
    ''' lAdd True appends a row, and OrderNum is set only for new rows. lAdd False edits the row
    ''' Find positioned on, after locking it. A failed lock abandons the update with nothing
    ''' written. On either path every listed field is overwritten from the form, so PayId, Notes,
    ''' Confirmation and Emp_Id are reset even on an existing record.
    ''' </summary>
    Private Sub UpdateDecalRecord(ByVal lAdd As Boolean, ByVal TDINVTable As VistaDB.DDA.IVistaDBTable)
        If lAdd Then
            TDINVTable.Insert()
            TDINVTable.PutString("OrderNum", " ")
        Else
            If LockRecord(TDINVTable, "Decal Record") = False Then
                Exit Sub
            End If
        End If
        TDINVTable.PutInt64("Invoice", Me.nInvNo)
        TDINVTable.PutInt64("PayId", 0)
        TDINVTable.PutString("Cust_Id", Me.TxtCust_Id.Text.ToString.Trim.ToUpper)
        TDINVTable.PutString("Company", iClientName.ToString)
        TDINVTable.PutString("PlateNo", Me.TxtPlateNo.Text.ToString.Trim)
        TDINVTable.PutString("UnitNo", Me.TxtUnitNo.Text.ToString.Trim)
        TDINVTable.PutString("Decal", RemoveSpaces)
        TDINVTable.PutString("Notes", " ")
        TDINVTable.PutString("Confirmation", " ")
        TDINVTable.PutInt32("ModelYear", Me.C1NYear.Value)
        TDINVTable.PutString("Emp_Id", " ")
        TDINVTable.PutString("Make", Me.C1CMake.Text.ToString.Trim)
        TDINVTable.PutString("Model", Me.TxtModel.Text.ToString.Trim)
        TDINVTable.PutString("Veh_Id", Me.TxtVeh_Id.Text.ToString.Trim)
        TDINVTable.PutString("RegNo", Me.TxtRegNo.Text.ToString.Trim)
        TDINVTable.PutString("SixId", Me.TxtSixId.Text.ToString.Trim)
        TDINVTable.PutString("KmMp", CmbKmMp.Text.ToString.Trim)
        TDINVTable.PutDouble("Mileage", Me.C1NMileage.Value)
        TDINVTable.PutInt64("TruckId", nTruckId)
        ' InsDate is stamped with the moment of each write, whether the row is new or updated.
        TDINVTable.PutDateTime("InsDate", Now())
        ' A blank decal expiry date is stored as null rather than as a default date.
        If Not Me.C1DMVDate.ValueIsDbNull Then
            TDINVTable.PutDateTime("MvDate", CDate(Me.C1DMVDate.Value))
        Else
            TDINVTable.PutNull("MvDate")
        End If
        TDINVTable.Post()
        ' The row is unlocked by its id after Post, for both inserted and updated rows.
        TDINVTable.Unlock(TDINVTable.CurrentRow.RowId)
        ' Users with write access to decal maintenance get the EditDecal dialog opened modally on
        ' the same decal in EDIT mode. The dialog is disposed once closed.
        If ScrAccess(SysVar.DECAL_MAINTENANCE, "W") Then
            Dim TmpDecal As EditDecal
            TmpDecal = New EditDecal(RemoveSpaces.ToString, "EDIT")
            TmpDecal.ShowDialog(Me)
            TmpDecal.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' When no customer is selected and RetIsItUS returns False, ChkChgPst is checked so that the
    ''' PST number handler treats the next PST entry as a change.
    ''' </summary>
    Private Sub TxtCompany_Validating(sender As Object, e As CancelEventArgs) Handles TxtCompany.Validating
        If TxtCust_Id.Text.ToString.Trim.Length = 0 Then
            If RetIsItUS() = False Then
                ChkChgPst.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Requires write access to table data. The selected make, if any, is passed to FrmTrMake.
    ''' After OK, the list is reloaded, because the dialog may have changed it, and the selection is
    ''' restored.
    ''' </summary>
    Private Sub BtnMake_Click(sender As Object, e As EventArgs) Handles BtnMake.Click
        If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
            Dim strPassCode As String
            Dim frmMake As FrmTrMake
            strPassCode = ""
            If Me.C1CMake.SelectedIndex >= 0 Then
                strPassCode = C1CMake.Text.ToString.Trim
            End If
            frmMake = New FrmTrMake(strPassCode.ToString)
            If frmMake.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                LoadMakeList()
                ' The list holds trimmed names, so FindStringExact is given the trimmed make. A
                ' make returned in iStrData takes priority over the one
                ' passed in.
                If iStrData.ToString.Trim.Length > 0 Then
                    iStrData = FillInSpace(iStrData.ToString, 20)
                    Me.C1CMake.SelectedIndex = Me.C1CMake.FindStringExact(iStrData.ToString.Trim)
                Else
                    If strPassCode.ToString.Trim.Length > 0 Then
                        strPassCode = FillInSpace(strPassCode.ToString, 20)
                        Me.C1CMake.SelectedIndex = Me.C1CMake.FindStringExact(strPassCode.ToString.Trim)
                    End If
                End If
            End If
            frmMake.Dispose()
            ' Focus returns to the make box, so its Validating handler runs again when the user
            ' leaves it and recomputes TxtSixId from the possibly changed make.
            C1CMake.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter is swallowed and replaced by a Tab keystroke so that it moves to the next control. The
    ''' same pattern repeats for each date control below.
    ''' </summary>
    Private Sub C1DDueDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DDueDate.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub C1DIns_From_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DIns_From.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub C1DInspection_Date_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DInspection_Date.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub C1DInsTo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DInsTo.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Because the Tab moves focus, pressing Enter here also raises C1DInvDate_Validating and
    ''' applies the date defaults.
    ''' </summary>
    Private Sub C1DInvDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DInvDate.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub C1DMVDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DMVDate.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub C1DServiceDue_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DServiceDue.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub C1DWarrantyDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DWarrantyDate.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' The range is checked only from the To control and only when both dates are set. A From date
    ''' later than the To date clears both fields, while equal dates pass because only calendar
    ''' dates are compared.
    ''' </summary>
    Private Sub C1DInsTo_Validating(sender As Object, e As CancelEventArgs) Handles C1DInsTo.Validating
        Dim ofinsDateFrom As Date
        Dim ofinsDateTo As Date
        Dim oMsg As String
        If C1DInsTo.ValueIsDbNull = False Then
            If C1DIns_From.ValueIsDbNull = False Then
                ofinsDateFrom = CDate(C1DIns_From.Value)
                ofinsDateTo = CDate(C1DInsTo.Value)
                If ofinsDateFrom.Date > ofinsDateTo.Date Then
                    oMsg = "Error in Insurance From and To Date"
                    MsgBox(oMsg, MsgBoxStyle.Critical, "Insurance From and To Date Validation")
                    C1DIns_From.Clear()
                    C1DInsTo.Clear()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only while ChkChgPst is checked and a PST number is entered. The upper-cased number is
    ''' saved to the customer when a customer id exists. The box is then unchecked in either case,
    ''' so later edits do not update the customer again.
    ''' </summary>
    Private Sub TxtPstNo_Validating(sender As Object, e As CancelEventArgs) Handles TxtPstNo.Validating
        Dim strPstNo As String
        If ChkChgPst.Checked Then
            strPstNo = TxtPstNo.Text.ToString.Trim.ToUpper
            If strPstNo.ToString.Trim.Length > 0 Then
                If TxtCust_Id.Text.ToString.Trim.Length > 0 Then
                    Call UpdateCustPSTNo(TxtCust_Id.Text.ToString, strPstNo.ToString)
                End If
                ChkChgPst.Checked = False
            End If
        End If
    End Sub

    Private Sub TxtUserWO_Validating(sender As Object, e As CancelEventArgs) Handles TxtUserWO.Validating
        Dim strData As String
        strData = TxtUserWO.Text.ToString.Trim
        If strData.ToString.Trim.Length > 0 Then
            ' CheckIfUserWOExistsInWO receives the current invoice number along with the entered
            ' number. A duplicate clears the text, but focus is still allowed to leave.
            If CheckIfUserWOExistsInWO(strData.ToString, nInvNo) Then
                MsgBox("Duplicate Manual Work Order Number", MsgBoxStyle.Critical, "Manual Work Order Validation")
                TxtUserWO.Text = ""
            End If
        End If
    End Sub
End Class
