''' <summary>
''' Lets the user rename a part category code: the from-code is typed or browsed and checked against
''' PARTCAT, and a new to-code is entered. BtnMerge_Click checks that the from-code exists and the
''' to-code does not, then asks for confirmation. ChangePartCatCode asks again and rewrites CATCODE
''' in PARTS and PARTCAT inside one transaction on SysVar.TConn. The browse dialog returns its
''' chosen code through the shared SysVar.iStrData field. Before every database comparison, each
''' code is trimmed and passed through SysFunc.FillInSpace with 20, so validation and the update
''' compare the same form of the value.
''' </summary>
Public Class ChgPartCat

    ''' <summary>
    ''' Opens LookPCat seeded with the current text and, only on OK, copies SysVar.iStrData into
    ''' TxtCatCode; the field is reset to a single space first so a value left by an earlier lookup
    ''' is not copied in.
    ''' </summary>
    Private Sub LookPartCat()

        SysVar.iStrData = " "

        Dim PartForm As LookPCat = New LookPCat(TxtCatCode.Text.ToString)

        If PartForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtCatCode.Text = SysVar.iStrData.ToString
        End If

        ' Explicit disposal is needed because a form shown with ShowDialog is only hidden, not
        ' disposed, when it closes.
        PartForm.Dispose()

    End Sub

    Private Sub ChgPartCat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect()
    End Sub

    Private Sub ChgPartCat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter becomes Tab so the user can step through the fields with Enter; other keys pass
        ' through unchanged.
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True       ' No screech
            e.Handled = True
            Return
        End If
    End Sub

    Private Sub ChgPartCat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Tool Tips 
        ToolTip.SetToolTip(BtnExit, "Close and Exit Change Part Category Code")
        ToolTip.SetToolTip(BtnMerge, "Change FROM Current Parts Category Code to New Parts Category Code")
        ToolTip.SetToolTip(TxtCatCode, "Current Part Category Code to change. Press F5 or Double Click to Browse Parts Category File")
        ToolTip.SetToolTip(TxtToPartCat, "Change to Parts Category Code")

        'A allows Uppercase Only
        TxtCatCode.CharacterCasing = CharacterCasing.Upper
        TxtToPartCat.CharacterCasing = CharacterCasing.Upper
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub TxtCatCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCatCode.DoubleClick
        LookPartCat()
    End Sub

    Private Sub TxtCatCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCatCode.KeyDown
        Select Case e.KeyCode
            Case Keys.F5
                e.Handled = True
                LookPartCat()
        End Select
    End Sub


    ''' <summary>
    ''' Runs when focus leaves TxtCatCode. A blank entry is accepted without a lookup. Otherwise the
    ''' code is upper-cased, trimmed, padded via FillInSpace and looked up, and its CATDESC is shown
    ''' in LblCatCode. An unknown code is cleared, and e.Cancel keeps focus in the box.
    ''' </summary>
    Private Sub TxtCatCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCatCode.Validating

        Dim TmpCode As String

        TmpCode = TxtCatCode.Text.ToString.ToUpper.Trim

        'Blank and Validate Lable
        LblCatCode.ResetText()

        If TmpCode.ToString.Trim.Length > 0 Then
            TmpCode = SysFunc.FillInSpace(TmpCode.ToString, 20)
            Dim SearchStr As String = DBFOpen.ValidateIDReturnNameOrDecription("PARTCAT", "CATCODE", TmpCode.ToString, "CATDESC", "").ToString.Trim
            If SearchStr.ToString.Trim.Length > 0 Then
                LblCatCode.Text = SearchStr.ToString.Trim
            Else
                MsgBox("Parts Category Code NOT on File.", MsgBoxStyle.Critical, "Parts Category Code Validation")
                TxtCatCode.Clear()
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub BtnMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMerge.Click

        'Change From Parts Category Code to To Parts Category Code
        'if either blank do nothing but tell the user they are blank
        Dim TmpCode As String
        Dim TmpCode2 As String

        TmpCode = TxtCatCode.Text.ToString.Trim
        TmpCode2 = TxtToPartCat.Text.ToString.Trim

        ' Both codes must be non-blank to continue; for example, a from-code of "   " trims to
        ' length 0 and goes to the Else branch.
        If TmpCode.ToString.Trim.Length > 0 And TmpCode2.ToString.Trim.Length > 0 Then

            TmpCode = SysFunc.FillInSpace(TmpCode.ToString, 20)
            TmpCode2 = SysFunc.FillInSpace(TmpCode2.ToString, 20)

            'First need to check if output exists.
            Dim SearchStr As Boolean = False

            ' The from-code must already exist in PARTCAT and the to-code must not, so at check
            ' time the renamed row does not collide with an existing PARTCAT row.
            SearchStr = DBFOpen.CheckIfRecordExists("PARTCAT", "CATCODE", "", "", TmpCode.ToString, "", "")
            If SearchStr = False Then
                MsgBox("FROM Parts Category Code NOT on File.", MsgBoxStyle.Critical, "Part Category Code Validation")
                Exit Sub
            End If

            SearchStr = DBFOpen.CheckIfRecordExists("PARTCAT", "CATCODE", "", "", TmpCode2.ToString, "", "")
            If SearchStr = True Then
                MsgBox("To Part Category Code already on file. Please Enter a Unique Part Category Code that is not on file.", MsgBoxStyle.Critical, "Parts Category Code Validation")
                Exit Sub
            End If

            'This procedure cannot be reversed so make sure the user knows this!!!!!
            If MsgBox("Cannot Reverse this procedure. Change Part Category Code?", MsgBoxStyle.YesNo, "Change Part Category Code") = MsgBoxResult.Yes Then
                Call ChangePartCatCode()
            End If

        Else
            ' When both codes are blank, only the FROM message appears, because the ElseIf is then
            ' skipped.
            If TmpCode.ToString.Length = 0 Then
                MsgBox("From Part Category Code Blank!", MsgBoxStyle.Critical, "Change Part Category Code")
            ElseIf TmpCode2.ToString.Length = 0 Then
                MsgBox("To Part Category Code Blank!", MsgBoxStyle.Critical, "Change Part Category Code")
            End If
        End If

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes a form shown with ShowDialog and returns OK to the caller.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Asks a second confirmation, then re-reads and re-pads both boxes instead of relying on
    ''' values from BtnMerge_Click. The buttons and text boxes are disabled while the transaction
    ''' runs and are re-enabled afterwards, whether it succeeds or fails.
    ''' </summary>
    Private Sub ChangePartCatCode()

        If MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Change Part Category Code") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim TmpCode As String
        Dim TmpCode2 As String

        TmpCode = TxtCatCode.Text.ToString.Trim
        TmpCode2 = TxtToPartCat.Text.ToString.Trim

        'Just incase no Visual Validation just added the above code.
        TmpCode = SysFunc.FillInSpace(TmpCode.ToString, 20)
        TmpCode2 = SysFunc.FillInSpace(TmpCode2.ToString, 20)

        LblMsg.Visible = True
        LblMsg.Text = "Processing Parts Category and all Linked Records...."
        ' Refresh paints the message at once, because the UI thread stays busy with the updates
        ' until they finish.
        LblMsg.Refresh()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand

        BtnMerge.Enabled = False
        BtnExit.Enabled = False
        TxtCatCode.Enabled = False
        TxtToPartCat.Enabled = False

        Dim dlTmpParts As VistaDB.Provider.VistaDBDataAdapter = Nothing
        Dim dlTmpPartCat As VistaDB.Provider.VistaDBDataAdapter = Nothing
        Dim TmpTrans As VistaDB.Provider.VistaDBTransaction = Nothing
        ' Set only after Commit, so the completion message appears only when both updates were
        ' committed.
        Dim Done As Boolean = False

        Try

            ' Parts move before the category row. The two updates share one transaction, so an
            ' error in the second rolls the parts back to the old code.
            TmpTrans = SysVar.TConn.BeginTransaction()
            dlTmpParts = New VistaDB.Provider.VistaDBDataAdapter With {.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PARTS SET CATCODE = @ToCode WHERE CATCODE = @FromCode", SysVar.TConn)}
            dlTmpParts.UpdateCommand.Transaction = TmpTrans
            dlTmpParts.UpdateCommand.Parameters.AddWithValue("@ToCode", TmpCode2.ToString)
            dlTmpParts.UpdateCommand.Parameters.AddWithValue("@FromCode", TmpCode.ToString)
            ' The adapters only hold the commands; each update runs through ExecuteNonQuery
            ' directly.
            dlTmpParts.UpdateCommand.ExecuteNonQuery()

            dlTmpPartCat = New VistaDB.Provider.VistaDBDataAdapter With {.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PARTCAT SET CATCODE = @ToCode WHERE CATCODE = @FromCode", SysVar.TConn)}
            dlTmpPartCat.UpdateCommand.Transaction = TmpTrans
            dlTmpPartCat.UpdateCommand.Parameters.AddWithValue("@ToCode", TmpCode2.ToString)
            dlTmpPartCat.UpdateCommand.Parameters.AddWithValue("@FromCode", TmpCode.ToString)
            dlTmpPartCat.UpdateCommand.ExecuteNonQuery()

            TmpTrans.Commit()
            Done = True

        Catch ex As Exception
            ' The rollback has its own Try, so a failing rollback does not replace the original
            ' error shown to the user.
            If TmpTrans IsNot Nothing Then
                Try
                    TmpTrans.Rollback()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parts Category Database Connection - SQL Error")
        Finally
            ' Each adapter and its command is disposed only if it was created, since an exception
            ' can occur before either exists.
            If dlTmpParts IsNot Nothing Then
                dlTmpParts.UpdateCommand.Dispose()
                dlTmpParts.Dispose()
            End If
            If dlTmpPartCat IsNot Nothing Then
                dlTmpPartCat.UpdateCommand.Dispose()
                dlTmpPartCat.Dispose()
            End If
            If TmpTrans IsNot Nothing Then TmpTrans.Dispose()
        End Try

        If Done Then
            MsgBox("Part Category Code Change Complete", MsgBoxStyle.OkOnly, "Change Part Category Code")
        End If

        BtnMerge.Enabled = True
        BtnExit.Enabled = True
        TxtCatCode.Enabled = True
        TxtToPartCat.Enabled = True
        LblMsg.Visible = False

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        GC.Collect()


    End Sub


End Class
