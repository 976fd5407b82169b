' Renames an employee ID across the database from a small form. The user types or browses for a
' From ID and a To ID, and BtnMerge_Click checks that both are filled, that From is on STAFF and
' that To is not, then asks for confirmation and calls ChangeEmpId. ChangeEmpId asks again and
' runs four UPDATEs in one transaction on SysVar.TConn, rewriting the ID in EMPNOTE, EMPHOURS,
' STAFF and DECINV. The From field's Validating handler looks the ID up when focus leaves and
' shows the employee name. Every lookup and update first passes the ID through SysFunc.FillInSpace
' with width 20.
Imports C1.Win
Imports VistaDB
Imports VistaDB.Provider

Public Class ChgEmp

    ''' <summary>
    ''' Opens the employee browser seeded with the current From text. The text is replaced only on
    ''' OK, using the value then in SysVar.iStrData, which is reset to a single space first.
    ''' </summary>
    Private Sub LookFromEmpId()
        SysVar.iStrData = " "
        Dim frmLookEmp As New LookEmp(Me.TxtFromEmpId.Text.ToString)
        If frmLookEmp.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Me.TxtFromEmpId.Text = SysVar.iStrData.ToString
        End If
        frmLookEmp.Dispose()
    End Sub
    ''' <summary>
    ''' Turns Enter into Tab so it moves focus to the next control, and suppresses the key press so
    ''' the Enter itself is not passed on.
    ''' </summary>
    Private Sub ChgEmp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub ChgEmp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Change Employee ID")
        Me.ToolTip.SetToolTip(Me.BtnMerge, "Change FROM Employee ID to New Employee ID")

        Me.ToolTip.SetToolTip(Me.TxtFromEmpId, "Employee ID to change From. Press F5 or Double Click to Browse Employee File")
        Me.ToolTip.SetToolTip(Me.TxtToEmpId, "Employee ID to Change TO")

        ' Upper casing is forced on both boxes, and the Validating handler also upper-cases the
        ' From text before its lookup.
        Me.TxtFromEmpId.CharacterCasing = CharacterCasing.Upper
        Me.TxtToEmpId.CharacterCasing = CharacterCasing.Upper

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' When the form was opened with ShowDialog, setting DialogResult closes it and the caller sees
    ''' OK.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub BtnMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMerge.Click

        Dim sStrFromEmpId As String = ""
        Dim sStrToEmpId As String = ""

        sStrFromEmpId = Me.TxtFromEmpId.Text.ToString.Trim
        sStrToEmpId = Me.TxtToEmpId.Text.ToString.Trim

        ' Both fields must be non-blank after trimming. Otherwise only one message is shown, with
        ' From checked first: From blank and To "A1" reports From blank, while From "A1" and To
        ' blank reports To blank.
        If sStrFromEmpId.ToString.Trim.Length > 0 And sStrToEmpId.ToString.Trim.Length > 0 Then

            ' This is the same width-20 form that ChangeEmpId uses, so the existence checks match
            ' the rows the UPDATEs will touch.
            sStrFromEmpId = SysFunc.FillInSpace(sStrFromEmpId.ToString, 20)
            sStrToEmpId = SysFunc.FillInSpace(sStrToEmpId.ToString, 20)

            If DBFOpen.CheckIfRecordExists("STAFF", "ID", "", "", sStrFromEmpId.ToString, "", "") = False Then
                MsgBox("FROM Employee ID NOT on File.", MsgBoxStyle.Critical, "Employee ID Validation")
                Exit Sub
            End If
            ' The To ID must not already exist, since STAFF.ID is rewritten to it. This
            ' confirmation is the first of two, because ChangeEmpId asks again.
            If DBFOpen.CheckIfRecordExists("STAFF", "ID", "", "", sStrToEmpId.ToString, "", "") Then
                MsgBox("To Employee ID already on file. Please Enter a Unique Employee ID that is not on file.", MsgBoxStyle.Critical, "Employee ID Validation")
                Exit Sub
            Else
                If MsgBox("Cannot Reverse this procedure. Change Employee ID?", MsgBoxStyle.YesNo, "Change Employee ID") = MsgBoxResult.Yes Then
                    ChangeEmpId()
                End If
            End If

        Else
            If sStrFromEmpId.ToString.Length = 0 Then
                MsgBox("From Employee ID Blank!", MsgBoxStyle.Critical, "Change Employee ID")
            Else
                If sStrToEmpId.ToString.Length = 0 Then
                    MsgBox("To Employee ID Blank!", MsgBoxStyle.Critical, "Change Employee ID")
                End If
            End If
        End If
    End Sub
    Private Sub TxtFromEmpId_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFromEmpId.DoubleClick
        Me.LookFromEmpId()
    End Sub
    Private Sub TxtFromEmpId_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFromEmpId.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            Me.LookFromEmpId()
        End If
    End Sub
    ''' <summary>
    ''' Runs as focus leaves the From box. A blank entry passes, and a known ID puts the employee
    ''' name in LblFromEmpId. An unknown ID clears the box and cancels, so focus stays there.
    ''' </summary>
    Private Sub TxtFromEmpId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtFromEmpId.Validating

        Dim sStrEmpId As String = Me.TxtFromEmpId.Text.ToString.ToUpper.Trim

        ' Cleared first so that a name from an earlier ID never stays beside a different or blank
        ' ID.
        Me.LblFromEmpId.ResetText()

        If sStrEmpId.ToString.Trim.Length > 0 Then

            sStrEmpId = SysFunc.FillInSpace(sStrEmpId.ToString, 20)

            Dim sStrEmpNameonFile As String = DBFOpen.ValidateIDReturnNameOrDecription("STAFF", "ID", sStrEmpId.ToString, "LASTNAME", "FIRSTNAME").ToString.Trim

            If sStrEmpNameonFile.ToString.Trim.Length > 0 Then
                Me.LblFromEmpId.Text = sStrEmpNameonFile.ToString.Trim
            Else
                MsgBox("From Employee ID NOT on File.", MsgBoxStyle.Critical, "Employee ID Validation")
                Me.TxtFromEmpId.Clear()
                e.Cancel = True
            End If
        End If


    End Sub

    Private Sub ChangeEmpId()

        ' A No answer falls into the empty branch, and nothing is changed.
        If MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Change Employee ID") = MsgBoxResult.No Then
        Else
            ' The IDs are read again from the text boxes, so they must still hold what
            ' BtnMerge_Click checked. Disabling the boxes below keeps them fixed while the updates
            ' run.
            Dim sStrFromEmpId As String = Me.TxtFromEmpId.Text.ToString.Trim
            Dim sStrToEmpId As String = Me.TxtToEmpId.Text.ToString.Trim

            sStrFromEmpId = SysFunc.FillInSpace(sStrFromEmpId.ToString, 20)
            sStrToEmpId = SysFunc.FillInSpace(sStrToEmpId.ToString, 20)

            Me.LblMsg.Visible = True
            Me.LblMsg.Text = "Processing Employee ID and all Linked Records...."
            ' Refresh paints the label now, because the updates run on the UI thread and nothing
            ' repaints until they finish.
            Me.LblMsg.Refresh()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand

            Me.BtnMerge.Enabled = False
            Me.BtnExit.Enabled = False

            Me.TxtFromEmpId.Enabled = False
            Me.TxtToEmpId.Enabled = False

            ' Each UPDATE rewrites every row holding the From ID, and a table with no such rows is
            ' left unchanged. An exception skips the statements after the one that failed and
            ' rolls back those before it.
            Dim eTrans As VistaDBTransaction = Nothing
            Try
                ' BeginTransaction is inside the Try, so if it throws, eTrans stays Nothing and
                ' the Catch skips the rollback.
                eTrans = SysVar.TConn.BeginTransaction()

                Dim dbcmdAdapt1 As VistaDBDataAdapter = New VistaDBDataAdapter
                dbcmdAdapt1.UpdateCommand = New VistaDBCommand("UPDATE EMPNOTE SET STAFFID = @ToId WHERE STAFFID = @FromId", SysVar.TConn)
                dbcmdAdapt1.UpdateCommand.Parameters.AddWithValue("@ToId", sStrToEmpId.ToString)
                dbcmdAdapt1.UpdateCommand.Parameters.AddWithValue("@FromId", sStrFromEmpId.ToString)
                dbcmdAdapt1.UpdateCommand.Transaction = eTrans
                dbcmdAdapt1.UpdateCommand.ExecuteNonQuery()

                Dim dbcmdAdapt2 As VistaDBDataAdapter = New VistaDBDataAdapter
                dbcmdAdapt2.UpdateCommand = New VistaDBCommand("UPDATE EMPHOURS SET EMPID = @ToId WHERE EMPID = @FromId", SysVar.TConn)
                dbcmdAdapt2.UpdateCommand.Parameters.AddWithValue("@ToId", sStrToEmpId.ToString)
                dbcmdAdapt2.UpdateCommand.Parameters.AddWithValue("@FromId", sStrFromEmpId.ToString)
                dbcmdAdapt2.UpdateCommand.Transaction = eTrans
                dbcmdAdapt2.UpdateCommand.ExecuteNonQuery()

                Dim dbcmdAdapt3 As VistaDBDataAdapter = New VistaDBDataAdapter
                ' The employee's own STAFF row is renamed here, while the other three tables hold
                ' rows linked to it by the same ID.
                dbcmdAdapt3.UpdateCommand = New VistaDBCommand("UPDATE STAFF SET ID = @ToId WHERE ID = @FromId", SysVar.TConn)
                dbcmdAdapt3.UpdateCommand.Parameters.AddWithValue("@ToId", sStrToEmpId.ToString)
                dbcmdAdapt3.UpdateCommand.Parameters.AddWithValue("@FromId", sStrFromEmpId.ToString)
                dbcmdAdapt3.UpdateCommand.Transaction = eTrans
                dbcmdAdapt3.UpdateCommand.ExecuteNonQuery()

                Dim dbcmdAdapt4 As VistaDBDataAdapter = New VistaDBDataAdapter
                dbcmdAdapt4.UpdateCommand = New VistaDBCommand("UPDATE DECINV SET EMP_ID = @ToId WHERE EMP_ID = @FromId", SysVar.TConn)
                dbcmdAdapt4.UpdateCommand.Parameters.AddWithValue("@ToId", sStrToEmpId.ToString)
                dbcmdAdapt4.UpdateCommand.Parameters.AddWithValue("@FromId", sStrFromEmpId.ToString)
                dbcmdAdapt4.UpdateCommand.Transaction = eTrans
                dbcmdAdapt4.UpdateCommand.ExecuteNonQuery()
                dbcmdAdapt4.Dispose()
                eTrans.Commit()
                MsgBox("Employee ID Change Complete", MsgBoxStyle.OkOnly, "Change Employee ID")

            Catch exc As Exception
                ' Rollback undoes any UPDATE already executed. The exception text is then shown,
                ' and the form is unlocked as on success.
                If eTrans IsNot Nothing Then eTrans.Rollback()
                MsgBox(exc.Message, MsgBoxStyle.Critical, "Employee Database Connection - SQL Error")
            End Try

            ' Runs after both success and failure, restoring the controls locked above.
            Me.BtnMerge.Enabled = True
            Me.BtnExit.Enabled = True
            Me.TxtFromEmpId.Enabled = True
            Me.TxtToEmpId.Enabled = True

            Me.LblMsg.Visible = False

            GC.Collect()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        End If
    End Sub

End Class
