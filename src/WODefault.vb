''' <summary>
''' A work-order defaults dialog that loads its controls from the first row of TSysValueTable and
''' writes them back on save. Load sets the tooltips and then calls LoadSysRec, which creates that
''' row first if the table is empty. Save moves to the first row and takes a lock on it. Only after
''' the lock succeeds does it write every field, post, unlock and return OK. Validating the order
''' number compares it with the highest order number in TWOrderTable and may replace it.
''' </summary>
Public Class WODefault

  'Load System Record
  Private Sub LoadSysRec()
    ' An empty table gets a blank row posted, so First and the reads below always have a row to
    ' read.
    If TSysValueTable.RowCount = 0 Then
      TSysValueTable.Insert()
      TSysValueTable.Post()
    End If

    TSysValueTable.First()
    C1NOrderNum.Value = GetInt64Data(TSysValueTable, "OrderNum")
    C1TLegalWo.Value = GetStrData(TSysValueTable, "LegalWo").ToString.Trim
    C1TWOTextBold.Value = GetStrData(TSysValueTable, "WOTextBold").ToString.Trim
    ChkWoAssignedUser.Checked = GetBooleanData(TSysValueTable, "WoAssignedUser")
    C1NWOLines.Value = GetInt64Data(TSysValueTable, "WoLines")
    ChkWOHorizontal.Checked = GetBooleanData(TSysValueTable, "WoHorizontal")
    ChkWoReq_Modify.Checked = GetBooleanData(TSysValueTable, "WoReq_Modify")
    ChkPrintNameOnWorkOrder.Checked = GetBooleanData(TSysValueTable, "PrintNameOnWorkOrder")
    Dim strWoFormat As String = GetStrData(TSysValueTable, "WoFormat").ToString.Trim
    ' FindStringExact returns -1 when the stored text matches no item, which leaves the combo with
    ' no selection.
    CmbWoFormat.SelectedIndex = CmbWoFormat.FindStringExact(strWoFormat.ToString)
    C1SpellCheck.SetActiveSpellChecking(C1TLegalWo, True)
    C1SpellCheck.SetActiveSpellChecking(C1TWOTextBold, True)

    C1NOrderNum.Focus()

  End Sub

  Private Sub WODefault_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    GC.Collect()
  End Sub

  'keydown event for enter key to tab
  Private Sub WODefault_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = Keys.Enter Then
      ' Enter acts like Tab and moves focus to the next control; suppressing the key press keeps
      ' the focused control from also receiving Enter.
      SendKeys.Send("{Tab}")
      e.SuppressKeyPress = True
      e.Handled = True
    End If
  End Sub

  'Form load 
  Private Sub WODefault_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ToolTip.SetToolTip(C1NOrderNum, "Enter Next Work Order Number")
    ToolTip.SetToolTip(C1TLegalWo, "Work Order Legal text to print at the bottom of Work Order. (Fine Print)")
    ToolTip.SetToolTip(C1TWOTextBold, "Work Order Legal text to print at the bottom of Work Order. (Bold Print)")
    ToolTip.SetToolTip(ChkWoAssignedUser, "Check - Users to view/edit their own Word Orders Only")
    ToolTip.SetToolTip(ChkPrintNameOnWorkOrder, "Check - To print your company (business) name or Work Order printout")
    ToolTip.SetToolTip(C1NWoLines, "Number of Blank lines to print on Work Order Request")
    ToolTip.SetToolTip(CmbWoFormat, "Select Format 1 or 2 as your default Work Order Request print format")
    ToolTip.SetToolTip(ChkWOHorizontal, "Check To print horizontal lines on Work Order and Work Order Request printouts")
    ToolTip.SetToolTip(ChkWoReq_Modify, "Allow Changes / Modification of Work Order Request after Work Order is Invoiced")
    ToolTip.SetToolTip(BtnSave, "Save System Default and Exit")
    ToolTip.SetToolTip(BtnCancel, "Close and Exit System Defaults Screen")

    LoadSysRec()

  End Sub

  Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
    ' When the form is shown with ShowDialog, setting DialogResult closes it and hands Cancel back
    ' to the caller.
    Me.DialogResult = DialogResult.Cancel
  End Sub

  Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
    'Read lock system setup data and update record
    TSysValueTable.First()
    ' Fields are written only if the lock is taken; otherwise nothing is saved and the form stays
    ' open.
    If LockRecord(TSysValueTable, "Work Order Defaults Record") = True Then
      TSysValueTable.PutInt64("OrderNum", C1NOrderNum.Value)
      TSysValueTable.PutString("LegalWo", C1TLegalWo.Value.ToString.Trim)
      TSysValueTable.PutString("WoTextBold", C1TWOTextBold.Value.ToString.Trim)
      TSysValueTable.PutBoolean("WOAssignedUser", ChkWoAssignedUser.Checked)
      TSysValueTable.PutInt64("WoLines", C1NWOLines.Value)
      TSysValueTable.PutString("WoFormat", CmbWoFormat.Text.ToString.Trim)
      TSysValueTable.PutBoolean("WoHoriZontal", ChkWOHorizontal.Checked)
      TSysValueTable.PutBoolean("WoReq_Modify", ChkWoReq_Modify.Checked)
      TSysValueTable.PutBoolean("PrintNameOnWorkOrder", ChkPrintNameOnWorkOrder.Checked)
      TSysValueTable.Post()
      ' Post runs before Unlock, so the new values are stored before the lock taken by LockRecord
      ' on this same current row is released.
      TSysValueTable.Unlock(TSysValueTable.CurrentRow.RowId)
      Me.DialogResult = DialogResult.OK
    End If
  End Sub

  'Validate if Work Order number is greater than last number use. Reset work order number
  Private Sub C1NOrderNum_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NOrderNum.Validating
    ' Whether or not Find locates this number, the same comparison with the last order on file
    ' follows. Find's result only chooses which branch runs it.
    Dim lngOrderNumber As Long = C1NOrderNum.Value
    If lngOrderNumber > 0 Then
      If TWOrderTable.Find("ORDERNUM:" & lngOrderNumber, "WORDER_ORDERNUM", False, False) = True Then
        TWOrderTable.ActiveIndex = "WORDER_ORDERNUM"
        ' With WORDER_ORDERNUM active, Last positions on the record with the highest order number.
        TWOrderTable.Last()
        ' Example: if the last order is 500 and 300 is entered, the message shows and the value
        ' becomes 501. An entry of 500 or 600 is not less, so it is kept.
        If lngOrderNumber < GetInt64Data(TWOrderTable, "OrderNum") Then
          MsgBox("Work Order Number Already on File. Resetting to Last Work Order Number on File.", MsgBoxStyle.Critical, "Set Next Work Order Number")
          TWOrderTable.ActiveIndex = "WORDER_ORDERNUM"
          TWOrderTable.Last()
          C1NOrderNum.Value = GetInt64Data(TWOrderTable, "OrderNum") + 1
          Exit Sub
        End If
      Else
        TWOrderTable.ActiveIndex = "WORDER_ORDERNUM"
        TWOrderTable.Last()
        If lngOrderNumber < GetInt64Data(TWOrderTable, "OrderNum") Then
          MsgBox("Work Order Number Already on File. Resetting to Last Work Order Number on File.", MsgBoxStyle.Critical, "Set Next Work Order Number")
          TWOrderTable.ActiveIndex = "WORDER_ORDERNUM"
          TWOrderTable.Last()
          C1NOrderNum.Value = GetInt64Data(TWOrderTable, "OrderNum") + 1
          Exit Sub
        End If
      End If
    Else
      ' A zero or negative entry is replaced without any message; with a last order of 500, an
      ' entry of 0 becomes 501.
      TWOrderTable.ActiveIndex = "WORDER_ORDERNUM"
      TWOrderTable.Last()
      C1NOrderNum.Value = GetInt64Data(TWOrderTable, "OrderNum") + 1
    End If

  End Sub

End Class
