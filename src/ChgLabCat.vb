' Renames a labour category code across the LABCAT table and the LABOUR rows that reference it.
' Load chooses the spelling, "Labor" or "Labour", from RetIsItUS and stores it in cLabSpell, which
' every later caption and message uses. The current code can be filled in through the LookPCat
' browser or typed and checked on Validating. BtnMerge_Click requires that the FROM code exists
' and the TO code does not, then asks for confirmation. ChangeLabCatCode asks again and then runs
' both updates in one transaction.
Imports VistaDB
Imports VistaDB.Provider
Imports System.ComponentModel
Public Class ChgLabCat
    Private cLabSpell As String
    Private Sub LookLabourCat()
        ' SysVar.iStrData is how LookPCat hands back the picked code. It is reset first and read
        ' only when the dialog returns OK, so a cancelled browse leaves TxtCatCode unchanged.
        SysVar.iStrData = " "
        Dim oLookLabourCat As New LookPCat(TxtCatCode.Text.ToString)
        If oLookLabourCat.ShowDialog() = DialogResult.OK Then
            TxtCatCode.Text = SysVar.iStrData.ToString
        End If
        oLookLabourCat.Dispose()
    End Sub

    Private Sub ChgLabCat_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        cLabSpell = Nothing
        GC.Collect()
    End Sub

    Private Sub ChgLabCat_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into Tab so the user moves from field to field. Suppressing the key
        ' stops the Enter from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub ChgLabCat_Load(sender As Object, e As EventArgs) Handles Me.Load
        cLabSpell = "Labour"
        ' The US spelling replaces the captions set in the designer. The tooltips below are built
        ' from cLabSpell in both cases.
        If RetIsItUS() Then
            cLabSpell = "Labor"
            Me.Text = "Change Labor Category Code"
            Me.lblFrom.Text = "Current Labor Category Code:"
            Me.lblTo.Text = "To Labor Category Code:"
            BtnMerge.Text = "&Change Labor Category Code"
        End If
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Change " & cLabSpell.ToString & " Category Code")
        ToolTip.SetToolTip(Me.BtnMerge, "Change FROM Current " & cLabSpell.ToString & " Category Code to New " & cLabSpell.ToString & " Category Code")
        ToolTip.SetToolTip(TxtCatCode, "Current " & cLabSpell.ToString & " Category Code to change. Press F5 or Double Click to Browse " & cLabSpell.ToString & " Category File")
        ToolTip.SetToolTip(TxtToLabCat, "Change to " & cLabSpell.ToString & " Category Code")
        TxtCatCode.CharacterCasing = CharacterCasing.Upper
        TxtToLabCat.CharacterCasing = CharacterCasing.Upper
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub TxtCatCode_DoubleClick(sender As Object, e As EventArgs) Handles TxtCatCode.DoubleClick
        LookLabourCat()
    End Sub

    Private Sub TxtCatCode_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCatCode.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookLabourCat()
        End If
    End Sub

    ''' <summary>
    ''' A blank entry skips the lookup, so the field can be left empty. The blank case is reported
    ''' later by BtnMerge_Click.
    ''' </summary>
    Private Sub TxtCatCode_Validating(sender As Object, e As CancelEventArgs) Handles TxtCatCode.Validating
        Dim xCode As String = TxtCatCode.Text.ToString.ToUpper.Trim
        LblCatCode.ResetText()
        If xCode.ToString.Trim.Length > 0 Then
            ' The code goes through FillInSpace with width 20 before the lookup. BtnMerge_Click
            ' and ChangeLabCatCode do the same, so all three compare the same form of the code.
            xCode = FillInSpace(xCode.ToString, 20)
            Dim xDesc As String = ValidateIDReturnNameOrDecription("LABCAT", "CATCODE", xCode.ToString, "CAT_DESC", "").ToString.Trim
            If xDesc.ToString.Trim.Length > 0 Then
                LblCatCode.Text = xDesc.ToString.Trim
            Else
                MsgBox(cLabSpell.ToString & " Category Code NOT on File.", MsgBoxStyle.Critical, cLabSpell.ToString & " Category Code Validation")
                TxtCatCode.Clear()
                ' Cancelling the event keeps focus in TxtCatCode after the unknown code has been
                ' cleared.
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub BtnMerge_Click(sender As Object, e As EventArgs) Handles BtnMerge.Click

        Dim xFromLabCat As String = TxtCatCode.Text.ToString.Trim
        Dim xToLabCat As String = TxtToLabCat.Text.ToString.Trim
        ' Both fields are trimmed and must be non-empty. If both are blank, only the From message
        ' is shown, because the ElseIf below is skipped.
        If xFromLabCat.ToString.Trim.Length > 0 And xToLabCat.ToString.Trim.Length > 0 Then
            xFromLabCat = FillInSpace(xFromLabCat.ToString, 20)
            xToLabCat = FillInSpace(xToLabCat.ToString, 20)
            If CheckIfRecordExists("LABCAT", "CATCODE", "", "", xFromLabCat.ToString, "", "") = False Then
                MsgBox("FROM " & cLabSpell.ToString & " Category Code NOT on File.", MsgBoxStyle.Critical, cLabSpell.ToString & "Category Code Validation")
            Else
                ' The TO code must not exist already. Renaming onto an existing code would leave
                ' two LABCAT rows with the same CATCODE.
                If CheckIfRecordExists("LABCAT", "CATCODE", "", "", xToLabCat.ToString, "", "") = True Then
                    MsgBox("To " & cLabSpell.ToString & " Category Code already on file. Please Enter a Unique " & cLabSpell.ToString & " Category Code that is not on file.", MsgBoxStyle.Critical, cLabSpell.ToString & " Category Code Validation")
                Else
                    ' This is the first of two confirmations. ChangeLabCatCode asks again before
                    ' writing.
                    Dim tans As Integer = MsgBox("Cannot Reverse this procedure. Change " & cLabSpell.ToString & " Category Code?", MsgBoxStyle.YesNo, "Change " & cLabSpell.ToString & " Category Code")
                    If tans = vbYes Then
                        ChangeLabCatCode()
                    End If
                End If
            End If
        Else
            If xFromLabCat.ToString.Length = 0 Then
                MsgBox("From " & cLabSpell.ToString & " Category Code Blank!", MsgBoxStyle.Critical, "Change " & cLabSpell.ToString & " Category Code")
            ElseIf xToLabCat.ToString.Length = 0 Then
                MsgBox("To " & cLabSpell.ToString & " Category Code Blank!", MsgBoxStyle.Critical, "Change " & cLabSpell.ToString & " Category Code")
            End If
        End If
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult on a form shown as a dialog closes it.
        DialogResult = DialogResult.OK
    End Sub
    Private Sub ChangeLabCatCode()
        Dim tans As Integer = MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Change " & cLabSpell.ToString & " Category Code")
        If tans = vbNo Then Exit Sub
        Dim FromLabCat As String = TxtCatCode.Text.ToString.Trim
        Dim ToLabCat As String = TxtToLabCat.Text.ToString.Trim
        ' Only codes shorter than 20 are passed to FillInSpace. A code of 20 or more characters is
        ' used exactly as typed.
        If FromLabCat.ToString.Length < 20 Then
            FromLabCat = FillInSpace(FromLabCat.ToString, 20)
        End If
        If ToLabCat.ToString.Length < 20 Then
            ToLabCat = FillInSpace(ToLabCat.ToString, 20)
        End If
        LblMsg.Visible = True
        LblMsg.Text = "Processing " & cLabSpell.ToString & " Category and all Linked Records...."
        LblMsg.Refresh()
        Cursor.Current = Cursors.Hand
        ' The buttons and text boxes are disabled while the updates run. This stops a second click
        ' or an edit from starting another change. They are re-enabled after the Try block,
        ' whether it succeeded or failed.
        BtnMerge.Enabled = False
        BtnExit.Enabled = False
        TxtCatCode.Enabled = False
        TxtToLabCat.Enabled = False
        Dim oTrans As VistaDBTransaction = Nothing
        Dim oAdap As VistaDBDataAdapter = Nothing
        Dim oAdap2 As VistaDBDataAdapter = Nothing
        Try
            oTrans = TConn.BeginTransaction()
            oAdap = New VistaDBDataAdapter
            'UPDATE TO LABOUR FILE
            oAdap.UpdateCommand = New VistaDBCommand("UPDATE LABOUR SET CATCODE = @ToCat WHERE CATCODE = @FromCat", TConn)
            oAdap.UpdateCommand.Parameters.AddWithValue("@ToCat", ToLabCat.ToString)
            oAdap.UpdateCommand.Parameters.AddWithValue("@FromCat", FromLabCat.ToString)
            oAdap.UpdateCommand.Transaction = oTrans
            oAdap.UpdateCommand.ExecuteNonQuery()
            oAdap2 = New VistaDBDataAdapter
            'UPDATE TO LABCAT FILE
            oAdap2.UpdateCommand = New VistaDBCommand("UPDATE LABCAT SET CATCODE = @ToCat WHERE CATCODE = @FromCat", TConn)
            oAdap2.UpdateCommand.Parameters.AddWithValue("@ToCat", ToLabCat.ToString)
            oAdap2.UpdateCommand.Parameters.AddWithValue("@FromCat", FromLabCat.ToString)
            oAdap2.UpdateCommand.Transaction = oTrans
            oAdap2.UpdateCommand.ExecuteNonQuery()
            ' Commit runs only after both ExecuteNonQuery calls have returned without an
            ' exception.
            oTrans.Commit()
            MsgBox(cLabSpell.ToString & " Category Code Change Complete", MsgBoxStyle.OkOnly, "Change " & cLabSpell.ToString & " Category Code")
        Catch ex As Exception
            If oTrans IsNot Nothing Then
                ' A failure in Rollback is swallowed. The message box then reports the original
                ' exception rather than the rollback error.
                Try
                    oTrans.Rollback()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, cLabSpell.ToString & " Category Database Connection - SQL Error")
        Finally
            ' Both commands and both adapters are disposed here. Either adapter may still be
            ' Nothing if the failure came before it was created.
            If oAdap IsNot Nothing Then
                If oAdap.UpdateCommand IsNot Nothing Then oAdap.UpdateCommand.Dispose()
                oAdap.Dispose()
            End If
            If oAdap2 IsNot Nothing Then
                If oAdap2.UpdateCommand IsNot Nothing Then oAdap2.UpdateCommand.Dispose()
                oAdap2.Dispose()
            End If
            If oTrans IsNot Nothing Then oTrans.Dispose()
        End Try
        BtnMerge.Enabled = True
        BtnExit.Enabled = True
        TxtCatCode.Enabled = True
        TxtToLabCat.Enabled = True
        LblMsg.Visible = False
        Cursor.Current = Cursors.Default
        GC.Collect()
    End Sub

End Class
