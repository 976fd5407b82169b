Option Compare Text
Imports VistaDB.Provider
''' <summary>
''' Removes appointments (SCHED rows) whose start date falls in a date range, optionally for one
''' customer only; the clean-up counterpart of the scheduler's one-by-one delete in Schedule.
''' </summary>
Public Class RemSDetail

    Private Sub LookCustomer()
        ' SysVar.iStrData is reset before the dialog opens, and the chosen customer id is read
        ' back from it only when the dialog returns OK.
        SysVar.iStrData = " "
        Dim look As New LookCust(TxtCustId.Text.ToString, "CUSTID")
        If look.ShowDialog() = DialogResult.OK Then
            TxtCustId.Text = SysVar.iStrData.ToString.Trim
            ShowCustName()
        End If
        ' The dialog is disposed whether or not a customer was chosen.
        look.Dispose()
    End Sub

    Private Sub ShowCustName()
        ' The label is cleared first, so a blank id leaves it empty.
        LblCustName.Text = ""
        If TxtCustId.Text.Trim.Length > 0 Then
            ' The id is trimmed, upper-cased and passed through FillInSpace with width 20, the
            ' same key form BtnRemove_Click uses in its CUST_ID filter.
            LblCustName.Text = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", SysFunc.FillInSpace(TxtCustId.Text.Trim.ToUpper, 20), "COMPANY", "").ToString.Trim
        End If
    End Sub

    Private Sub RemSDetail_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ToolTip.SetToolTip(DtpFromDate, "Remove Appointments starting on or after this date")
        ToolTip.SetToolTip(DtpToDate, "Remove Appointments starting on or before this date")
        ToolTip.SetToolTip(TxtCustId, "Customer Code. Leave Blank for all Customers. Press F5 or Double Click to Browse Customer File")
        ToolTip.SetToolTip(BtnRemove, "Remove the Appointments in the Date Range")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Remove Appointments Screen")
        ' The default range runs from one year before today up to yesterday, so today's
        ' appointments fall outside it.
        DtpFromDate.Value = DateAdd(DateInterval.Year, -1, Now.Date)
        DtpToDate.Value = DateAdd(DateInterval.Day, -1, Now.Date)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub RemSDetail_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into Tab, and suppressing the key keeps the Enter itself from
            ' reaching the focused control.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub TxtCustId_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtCustId.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    Private Sub TxtCustId_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtCustId.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtCustId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCustId.Validating
        ' The name is refreshed when focus leaves the field, so an id typed by hand also shows its
        ' customer.
        ShowCustName()
    End Sub

    Private Sub BtnRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRemove.Click
        Dim dFrom As Date = DtpFromDate.Value.Date
        Dim dTo As Date = DtpToDate.Value.Date
        ' Equal dates are accepted and select a single day. Only a reversed range is rejected.
        If dFrom > dTo Then
            MsgBox("Error in Date Range!", MsgBoxStyle.Critical, "Date Range Validation")
            Exit Sub
        End If
        ' Same range test as the appointment list (PrAppointments): STARTDATE between the start of
        ' the first day and the end of the last.
        Dim cWhere As String = " WHERE (STARTDATE BETWEEN '" & SysFunc.RetDBFromDateFormatTime(dFrom) & "' AND '" & SysFunc.RetDBDateFormatTime(dTo) & "')"
        ' A blank customer id adds no CUST_ID filter, so matching appointments for every customer
        ' are removed.
        If TxtCustId.Text.Trim.Length > 0 Then
            cWhere = cWhere & " AND CUST_ID = " & SysFunc.PrepareStr(SysFunc.FillInSpace(TxtCustId.Text.Trim.ToUpper, 20))
        End If
        ' Any answer other than Yes aborts before the database is touched.
        If MsgBox("Cannot Reverse this procedure. Remove all Appointments from " & Format(dFrom, "MMM dd, yyyy") & " to " & Format(dTo, "MMM dd, yyyy") &
                  IIf(TxtCustId.Text.Trim.Length > 0, " for Customer " & TxtCustId.Text.Trim, "").ToString & "?", MsgBoxStyle.YesNo, "Remove Appointments") <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        Dim nRemoved As Integer = 0
        Try
            Dim adapter As New VistaDBDataAdapter
            ' The DELETE is placed on the adapter's UpdateCommand and executed directly.
            ' ExecuteNonQuery returns the number of rows deleted.
            adapter.UpdateCommand = New VistaDBCommand("DELETE FROM SCHED" & cWhere, SysVar.TConn)
            nRemoved = adapter.UpdateCommand.ExecuteNonQuery()
            adapter.Dispose()
        Catch ex As Exception
            ' On failure the cursor is restored and the method exits, so the removed-count message
            ' is not shown.
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Appointments Database Connection - SQL Error")
            Exit Sub
        End Try
        Cursor.Current = Cursors.Default
        MsgBox(nRemoved & " Appointment(s) Removed.", MsgBoxStyle.Information, "Remove Appointments")
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        ' Closing reports OK whether or not anything was removed.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
