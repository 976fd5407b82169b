' Merges one inventory part code into another on a form. BtnMerge_Click checks that both codes are
' filled, exist in PARTS and differ, then asks for confirmation before calling MergePartCode,
' which asks again. MergePartCode rewrites the FROM code to the TO code across the linked tables
' with parameterized updates, then adds the FROM part's stock quantities onto the TO record and
' deletes the FROM record. Every lookup and update pads codes to 20 characters with
' SysFunc.FillInSpace first. The browse helpers get the picked code back from the LookParts dialog
' through the shared SysVar.iStrData.
Option Compare Text
Imports System
Imports System.IO
Imports System.ComponentModel
Imports System.Windows.Forms
Imports VistaDB
Imports VistaDB.Provider
Imports VistaDB.DDA
Public Class MergePart
    '****************Subroutine to fetch LookUp Form for Parts Inventory **************************
    Private Sub LookFromPartNo()
        'Browse when F5 hit
        SysVar.iStrData = " "
        Dim BrowseScreen As New LookParts(TxtFromPartNo.Text.ToString)
        If BrowseScreen.ShowDialog = DialogResult.OK Then
            TxtFromPartNo.Text = SysVar.iStrData.ToString
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        BrowseScreen.Dispose()
    End Sub

    ''' <summary>
    ''' Same browse flow as LookFromPartNo, but it fills the TO code box.
    ''' </summary>
    Private Sub LookToPartNo()
        'Browse when F5 hit
        SysVar.iStrData = " "
        Dim BrowseScreen As New LookParts(TxtToPartNo.Text.ToString)
        If BrowseScreen.ShowDialog = DialogResult.OK Then
            TxtToPartNo.Text = SysVar.iStrData.ToString
        End If
        BrowseScreen.Dispose()
    End Sub

    '***************** Standard Form Loading Controls (Enter keypress, set tooltips)*******************
    Private Sub MergePart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect()
    End Sub
    Private Sub MergePart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Turns Enter into Tab so that Enter moves focus to the next control. Suppressing the key
        ' stops the Enter from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}") : e.SuppressKeyPress = True : e.Handled = True
        End If
    End Sub
    Private Sub MergePart_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Merge Inventory Part Code")
        ToolTip.SetToolTip(Me.BtnMerge, "Merge Inventory Part Code To TO Merge Part Code")
        ToolTip.SetToolTip(Me.TxtFromPartNo, "Part Code to Merge From. Press F5 or Double Click to Browse Parts Inventory File")
        ToolTip.SetToolTip(Me.TxtToPartNo, "Part Code to Merge TO. Press F5 or Double Click to Browse Parts Inventory File")

        '***************** Standard Form Loading Controls (Enter keypress, set tooltips)*******************

        TxtFromPartNo.CharacterCasing = CharacterCasing.Upper
        TxtToPartNo.CharacterCasing = CharacterCasing.Upper

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult on a modal form closes it.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnMerge_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnMerge.Click
        Dim iStr1 As String = ""
        Dim iStr2 As String = ""
        iStr1 = TxtFromPartNo.Text.ToString.Trim.ToUpper
        iStr2 = TxtToPartNo.Text.ToString.Trim.ToUpper

        ' Uses And, not AndAlso, so both lengths are always checked. Both values were already
        ' trimmed, so whitespace-only input counts as blank.
        If iStr1.ToString.Trim.Length > 0 And iStr2.ToString.Trim.Length > 0 Then

            ' Pads both codes to 20 characters so the existence checks search with the same padded
            ' form that MergePartCode uses later.
            iStr1 = SysFunc.FillInSpace(iStr1.ToString, 20)
            iStr2 = SysFunc.FillInSpace(iStr2.ToString, 20)

            If Not DBFOpen.CheckIfRecordExists("PARTS", "PARTNO", "", "", iStr1.ToString, "", "") = True Then
                MsgBox("FROM Merge Part Code NOT on File.", MsgBoxStyle.Critical, "Part Code Validation") : Exit Sub
            End If

            If Not DBFOpen.CheckIfRecordExists("PARTS", "PARTNO", "", "", iStr2.ToString, "", "") = True Then
                MsgBox("To Merge Part Code NOT on File. Both Merge FROM and TO codes must be on file.", MsgBoxStyle.Critical, "Parts Code Validation") : Exit Sub
            End If

            ' The comparison is case-insensitive under Option Compare Text. For example, "ab1" and
            ' "AB1" would be rejected as the same code.
            If iStr1.ToString.Trim = iStr2.ToString.Trim Then
                MsgBox("Merge FROM and TO Part Codes CANNOT be same", MsgBoxStyle.Critical, "Parts Merge Codes Validation") : Exit Sub
            End If

            If MsgBox("Cannot Reverse this procedure. Merge Part Code?", MsgBoxStyle.YesNo, "Merge Part Code") = MsgBoxResult.Yes Then
                MergePartCode()
            End If
        Else
            If iStr1.ToString.Length = 0 Then
                MsgBox("From Part Code Blank!", MsgBoxStyle.Critical, "Merge Part Code") : Exit Sub
            Else
                If iStr2.ToString.Length = 0 Then
                    MsgBox("To Merge Part Code Blank!", MsgBoxStyle.Critical, "Merge Part Code") : Exit Sub
                End If
            End If
        End If
    End Sub

    '***************************************** Level 0 Part Code Validation**********************************
    Private Sub TxtFromPartNo_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtFromPartNo.DoubleClick
        LookFromPartNo()
    End Sub
    Private Sub TxtFromPartNo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtFromPartNo.KeyDown
        'Browse when F5 hit
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookFromPartNo()
        End If
    End Sub

    ''' <summary>
    ''' An empty box passes validation with no message. A non-empty code must have a DESCRIPT in
    ''' PARTS, or the box is cleared and focus stays put.
    ''' </summary>
    Private Sub TxtFromPartNo_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TxtFromPartNo.Validating
        Dim iStr1 As String = ""
        Dim iStr2 As String = ""
        iStr1 = TxtFromPartNo.Text.ToString.ToUpper.Trim
        ' Clears the old description first so a stale name is never shown next to a new or failed
        ' code.
        LblFromPartNo.ResetText()

        If iStr1.ToString.Trim.Length > 0 Then
            iStr1 = SysFunc.FillInSpace(iStr1.ToString, 20)
            iStr2 = DBFOpen.ValidateIDReturnNameOrDecription("PARTS", "PARTNO", iStr1.ToString, "DESCRIPT", "").ToString.Trim
            If iStr2.ToString.Trim.Length > 0 Then
                LblFromPartNo.Text = iStr2.ToString.Trim : Exit Sub
            Else
                MsgBox("From Part Code NOT on File.", MsgBoxStyle.Critical, "Part Code Validation")
                TxtFromPartNo.Clear()
                ' Cancelling Validating keeps focus in the box until a valid code or an empty
                ' value is entered.
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    '***************************************** Level 0 Part Code Validation**********************************
    Private Sub TxtToPartNo_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtToPartNo.DoubleClick
        LookToPartNo()
    End Sub
    Private Sub TxtToPartNo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtToPartNo.KeyDown
        'Browse when F5 hit
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookToPartNo()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors TxtFromPartNo_Validating for the TO code and shows the description in LblToPartCode.
    ''' </summary>
    Private Sub TxtToPartNo_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TxtToPartNo.Validating
        Dim iStr1 As String = ""
        Dim iStr2 As String = ""
        iStr1 = TxtToPartNo.Text.ToString.ToUpper.Trim
        LblToPartCode.ResetText()

        If iStr1.ToString.Trim.Length > 0 Then
            iStr1 = SysFunc.FillInSpace(iStr1.ToString, 20)
            iStr2 = DBFOpen.ValidateIDReturnNameOrDecription("PARTS", "PARTNO", iStr1.ToString, "DESCRIPT", "").ToString.Trim
            If iStr2.ToString.Trim.Length > 0 Then
                LblToPartCode.Text = iStr2.ToString.Trim : Exit Sub
            Else
                MsgBox("Merger to Part Code NOT on File.", MsgBoxStyle.Critical, "Part Code Validation")
                TxtToPartNo.Clear()
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    'Builds an update command with the new and old part codes passed as parameters
    Private Function NewPartNoUpdateCommand(ByVal iSql As String, ByVal iNewPartNo As String, ByVal iOldPartNo As String) As VistaDBCommand
        Dim iCmd As New VistaDBCommand(iSql, SysVar.TConn)
        iCmd.Parameters.AddWithValue("@NewPartNo", iNewPartNo)
        iCmd.Parameters.AddWithValue("@OldPartNo", iOldPartNo)
        Return iCmd
    End Function

    '************************ Master Merge File Processing ***************
    Private Sub MergePartCode()
        ' This is a second confirmation after the one in BtnMerge_Click. Answering No leaves every
        ' table untouched.
        If MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Merge Part Code") = MsgBoxResult.No Then
            Exit Sub
        Else
            Dim iStr1 As String = ""
            Dim iStr2 As String = ""
            Dim iStr3 As String = ""
            ' Rereads the codes from the text boxes. They are the same values BtnMerge_Click
            ' validated, because the boxes are disabled below while the merge runs.
            iStr1 = TxtFromPartNo.Text.ToString.Trim
            iStr2 = TxtToPartNo.Text.ToString.Trim

            iStr1 = SysFunc.FillInSpace(iStr1.ToString, 20)
            iStr2 = SysFunc.FillInSpace(iStr2.ToString, 20)

            'Delete From PARTPIC file, no need to merge links
            iStr3 = DBFOpen.DeleteStringRecordFromTable("PARTPIC", "PARTNO", "", "", iStr1.ToString, "", "")

            LblMsg.Visible = True
            LblMsg.Text = "Processing Parts Inventory and all Linked Records...."
            LblMsg.Refresh()
            Cursor.Current = Cursors.Hand
            ' Disables the inputs and buttons so the codes cannot be edited, and the merge cannot
            ' be restarted or the form exited, while the updates run.
            Me.BtnMerge.Enabled = False
            Me.BtnExit.Enabled = False
            Me.TxtFromPartNo.Enabled = False
            Me.TxtToPartNo.Enabled = False

            'SQL Processing of Partcodes
            Try
                Dim iCmd As VistaDBCommand
                ' The adapter only holds each command. Every ExecuteNonQuery runs at once, and no
                ' DataSet is involved.
                Dim iAdapter As New VistaDBDataAdapter()

                ' Each statement moves every row that carries the FROM code to the TO code. A
                ' table with no matching rows is simply unchanged.
                iCmd = NewPartNoUpdateCommand("UPDATE ESTPART SET PARTNO = @NewPartNo WHERE PARTNO = @OldPartNo", iStr2.ToString, iStr1.ToString)
                iAdapter.UpdateCommand = iCmd
                iAdapter.UpdateCommand.ExecuteNonQuery()

                iCmd = NewPartNoUpdateCommand("UPDATE INADJ SET PARTNO = @NewPartNo WHERE PARTNO = @OldPartNo", iStr2.ToString, iStr1.ToString)
                iAdapter.UpdateCommand = iCmd
                iAdapter.UpdateCommand.ExecuteNonQuery()

                iCmd = NewPartNoUpdateCommand("UPDATE PODET SET PARTNO = @NewPartNo WHERE PARTNO = @OldPartNo", iStr2.ToString, iStr1.ToString)
                iAdapter.UpdateCommand = iCmd
                iAdapter.UpdateCommand.ExecuteNonQuery()

                iCmd = NewPartNoUpdateCommand("UPDATE PARTRDET SET PARTNO = @NewPartNo WHERE PARTNO = @OldPartNo", iStr2.ToString, iStr1.ToString)
                iAdapter.UpdateCommand = iCmd
                iAdapter.UpdateCommand.ExecuteNonQuery()

                iCmd = NewPartNoUpdateCommand("UPDATE COREADJ SET PARTNO = @NewPartNo WHERE PARTNO = @OldPartNo", iStr2.ToString, iStr1.ToString)
                iAdapter.UpdateCommand = iCmd
                iAdapter.UpdateCommand.ExecuteNonQuery()

                iCmd = NewPartNoUpdateCommand("UPDATE INVPART SET PARTNO = @NewPartNo WHERE PARTNO = @OldPartNo", iStr2.ToString, iStr1.ToString)
                iAdapter.UpdateCommand = iCmd
                iAdapter.UpdateCommand.ExecuteNonQuery()

                iCmd = NewPartNoUpdateCommand("UPDATE PARTPIC SET PARTNO = @NewPartNo WHERE PARTNO = @OldPartNo", iStr2.ToString, iStr1.ToString)
                iAdapter.UpdateCommand = iCmd
                iAdapter.UpdateCommand.ExecuteNonQuery()

                ' CROSSPART holds part codes in two columns, PARTNO and CPARTNO, so both are
                ' re-keyed with separate updates.
                iCmd = NewPartNoUpdateCommand("UPDATE CROSSPART SET PARTNO = @NewPartNo WHERE PARTNO = @OldPartNo", iStr2.ToString, iStr1.ToString)
                iAdapter.UpdateCommand = iCmd
                iAdapter.UpdateCommand.ExecuteNonQuery()

                iCmd = NewPartNoUpdateCommand("UPDATE CROSSPART SET CPARTNO = @NewPartNo WHERE CPARTNO = @OldPartNo", iStr2.ToString, iStr1.ToString)
                iAdapter.UpdateCommand = iCmd
                iAdapter.UpdateCommand.ExecuteNonQuery()

                iCmd = NewPartNoUpdateCommand("UPDATE WOPART SET PARTNO = @NewPartNo WHERE PARTNO = @OldPartNo", iStr2.ToString, iStr1.ToString)
                iAdapter.UpdateCommand = iCmd
                iAdapter.UpdateCommand.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Inventory Database Connection - SQL Error")
                Me.BtnMerge.Enabled = True
                Me.BtnExit.Enabled = True
                Me.TxtFromPartNo.Enabled = True
                Me.TxtToPartNo.Enabled = True
                LblMsg.Visible = False
                Cursor.Current = Cursors.Default
                Exit Sub
            End Try

            Dim iTable As IVistaDBTable = DBFOpen.OpenOneFile("PARTS")
            Dim iQty As Int64 = 0
            Dim iInitQty As Int64 = 0
            Dim iQtyIn As Int64 = 0
            Dim iQtyOut As Int64 = 0
            Dim iMerged As Boolean = False
            'Add up Parts Inventory Quantity between two merged parts
            If iTable.Find("PARTNO:" & SysFunc.PrepareStr(iStr1.ToString), "PARTS_PARTNO", False, False) = True Then
                iQty = DBFOpen.GetInt64Data(iTable, "Qty")
                iInitQty = DBFOpen.GetInt64Data(iTable, "InitQty")
                iQtyIn = DBFOpen.GetInt64Data(iTable, "QtyIn")
                iQtyOut = DBFOpen.GetInt64Data(iTable, "QtyOut")

                If iTable.Find("PARTNO:" & SysFunc.PrepareStr(iStr2.ToString), "PARTS_PARTNO", False, False) = True Then
                    ' Only the locked TO record is written. If the lock fails, iMerged stays False
                    ' and the FROM record is not deleted, so its stock is kept rather than lost.
                    If DBFOpen.LockRecord(iTable, "Parts Inventory Record") = True Then
                        iQty = iQty + DBFOpen.GetInt64Data(iTable, "Qty")
                        iInitQty = iInitQty + DBFOpen.GetInt64Data(iTable, "InitQty")
                        iQtyIn = iQtyIn + DBFOpen.GetInt64Data(iTable, "QtyIn")
                        iQtyOut = iQtyOut + DBFOpen.GetInt64Data(iTable, "QtyOut")

                        iTable.PutInt64("Qty", iQty)
                        iTable.PutInt64("InitQty", iInitQty)
                        iTable.PutInt64("QtyIn", iQtyIn)
                        iTable.PutInt64("QtyOut", iQtyOut)
                        iTable.Post()
                        ' Releases the lock on the row just posted, using its row id.
                        iTable.Unlock(iTable.CurrentRow.RowId)
                        iMerged = True
                    End If
                End If

                ' Searches for FROM again because the earlier Find moved the table's current row
                ' to the TO record.
                If iMerged AndAlso iTable.Find("PARTNO:" & SysFunc.PrepareStr(iStr1.ToString), "PARTS_PARTNO", False, False) = True Then
                    If DBFOpen.LockRecord(iTable, "Inventory Parts Record") = True Then
                        iTable.Delete()
                        iTable.Post()
                        iTable.Unlock(iTable.CurrentRow.RowId)
                    End If
                End If
            End If
            ' Reached on every path once the updates have succeeded, so the PARTS table is always
            ' closed and disposed, even when a Find fails.
            iTable.Close()
            iTable.Dispose()

            MsgBox("Part Code Merge Complete. Please Check selling prices and cost on the merged Part Item", MsgBoxStyle.OkOnly, "Merge Part Code")

            ' Re-enables the controls for another merge. The text boxes keep the codes, but the
            ' FROM code no longer exists in PARTS if its record was deleted.
            Me.BtnMerge.Enabled = True
            Me.BtnExit.Enabled = True
            Me.TxtFromPartNo.Enabled = True
            Me.TxtToPartNo.Enabled = True

            LblMsg.Visible = False
            Cursor.Current = Cursors.Default
        End If
    End Sub

End Class
