''' <summary>
''' Edits the single system-values record that holds estimate defaults: the next estimate number,
''' the legal text and two print flags. On load the form sets tooltips, then LoadSysRec makes sure
''' the record exists and copies its fields into the controls. While the number box is being left,
''' its validation compares the entry with the highest number in the ESTIMATE table and may reset
''' it. Save locks the record, writes all four fields back, posts, unlocks and closes; Cancel only
''' returns a Cancel result.
''' </summary>
Public Class EstDefault
    Private Sub LoadSysRec()
        ' Adding an empty row when the table has none means First() always lands on a record, so
        ' the reads below and the later save have a row to work on.
        If TSysValueTable.RowCount = 0 Then
            TSysValueTable.Insert()
            TSysValueTable.Post()
        End If
        TSysValueTable.First()
        C1NEstNum.Value = GetInt64Data(TSysValueTable, "EstNum")
        TxtLegalEst.Text = GetStrData(TSysValueTable, "LegalEst").ToString.Trim
        ChkEstHorizontal.Checked = GetBooleanData(TSysValueTable, "EstHorizontal")
        ChkPrintNameOnEstimate.Checked = GetBooleanData(TSysValueTable, "PrintNameOnEstimate")
        C1NEstNum.Focus()
    End Sub

    Private Sub EstDefault_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect() 'Cleans up any resources allocated.
    End Sub

    Private Sub EstDefault_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            ' Enter is turned into Tab to move to the next control, and suppressing the key keeps
            ' the Enter itself from also reaching the focused control.
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub EstDefault_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(C1NEstNum, "Enter Next Estimate Number")
        ToolTip.SetToolTip(TxtLegalEst, "Estimate Legal text to print at the bottom of Estimate")
        ToolTip.SetToolTip(ChkEstHorizontal, "Check To print horizontal lines on Estimate printouts")
        ToolTip.SetToolTip(ChkPrintNameOnEstimate, "Check To print your company (business) name Estimate printout")
        ToolTip.SetToolTip(BtnSave, "Save System Default and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit System Defaults Screen")
        LoadSysRec()
        ' Spell checking is switched on after LoadSysRec has filled the legal text.
        C1SpellCheck.SetActiveSpellChecking(TxtLegalEst, True)
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        iRetVal = ""
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        TSysValueTable.First()
        ' The fields are written only if the lock succeeds; if it fails, nothing is saved and the
        ' form stays open.
        If LockRecord(TSysValueTable, "Estimates Default record") Then
            TSysValueTable.PutInt64("EstNum", CLng(C1NEstNum.Value))
            TSysValueTable.PutString("LegalEst", TxtLegalEst.Text.ToString)
            TSysValueTable.PutBoolean("EstHorizontal", ChkEstHorizontal.Checked)
            TSysValueTable.PutBoolean("PrintNameOnEstimate", ChkPrintNameOnEstimate.Checked)
            TSysValueTable.Post()
            ' Unlocking comes after Post, so the new values are stored before other users can lock
            ' the record.
            TSysValueTable.Unlock(TSysValueTable.CurrentRow.RowId)
            Me.Close()
        End If
    End Sub

    Private Sub C1NEstNum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NEstNum.Validating
        Dim lRecNo As Long = CLng(C1NEstNum.Value)
        Dim EstTable As VistaDB.DDA.IVistaDBTable = OpenOneFile("ESTIMATE")
        ' A zero or negative entry skips the duplicate check and is replaced by the highest number
        ' on file plus one, e.g. 0 becomes 58 when the highest is 57.
        If lRecNo > 0 Then
            If EstTable.Find("ESTNUM:" & lRecNo, "ESTIMATE_ESTNUM", False, False) = True Then
                EstTable.ActiveIndex = "ESTIMATE_ESTNUM"
                EstTable.Last()
                ' Both branches apply the same rule: an entry below the highest number on file is
                ' reset to that number plus one. With a highest of 120, 100 becomes 121, while 120
                ' and 130 are kept.
                If lRecNo < GetInt64Data(EstTable, "EstNum") Then
                    MsgBox("Estimate Number Already on File. Resetting to Last Estimate number on File.", MsgBoxStyle.Critical, "Set Next Estimate Number")
                    EstTable.ActiveIndex = "ESTIMATE_ESTNUM"
                    EstTable.Last()
                    C1NEstNum.Value = GetInt64Data(EstTable, "EstNum") + 1L
                End If
            Else
                EstTable.ActiveIndex = "ESTIMATE_ESTNUM"
                EstTable.Last()
                If lRecNo < GetInt64Data(EstTable, "EstNum") Then
                    MsgBox("Estimate Number Already on File. Resetting to Last Estimate number on File.", MsgBoxStyle.Critical, "Set Next Estimate Number")
                    EstTable.ActiveIndex = "ESTIMATE_ESTNUM"
                    EstTable.Last()
                    C1NEstNum.Value = GetInt64Data(EstTable, "EstNum") + 1L
                End If
            End If
        Else 'Reset to last entry Plus 1
            EstTable.ActiveIndex = "ESTIMATE_ESTNUM"
            EstTable.Last()
            C1NEstNum.Value = GetInt64Data(EstTable, "EstNum") + 1L
        End If
        ' The ESTIMATE table is opened again on every validation and released here.
        EstTable.Close()
        EstTable.Dispose()
    End Sub
End Class
