''' <summary>
''' A dialog that renames a part code in the parts inventory and in every linked table. The user
''' enters or browses for an existing FROM code and types a new TO code. The merge button checks
''' that FROM exists in PARTS and TO does not, then asks for confirmation twice. ChangePartCode pads
''' both codes to 20 characters and runs one UPDATE per linked table, then PARTS itself, all in a
''' single transaction on the shared SysVar.TConn connection. Browse picks come back through the
''' shared SysVar.iStrData field, not a return value.
''' </summary>
Public Class ChgPartNo

#Region " Program Notes - ChgPartNo "

    ' *******************************************************************************
    ' *                                                                             *
    ' *  Program Name - ChgPartNo.vb                                                *
    ' *                                                                             *
    ' *  Function: Change Part Code in All Records - Parts Inventory & Records      *
    ' *                                                                             *
    ' *******************************************************************************

#End Region

    ''' <summary>
    ''' Opens the LookParts browser seeded with the current FROM text, and copies its pick from
    ''' SysVar.iStrData into the FROM box only when the browser returns OK. The shared field is
    ''' reset first so a value left by an earlier lookup elsewhere cannot be copied in.
    ''' </summary>
    Private Sub LookFromPartNo()

        ' Look up Part Code 
        SysVar.iStrData = " "

        Dim BrowseScreen As New LookParts(TxtFromPartNo.Text.ToString)

        If (BrowseScreen.ShowDialog() = DialogResult.OK) Then
            TxtFromPartNo.Text = SysVar.iStrData.ToString
        End If
        ' A form shown with ShowDialog is hidden rather than disposed when it closes, so it is
        ' released here explicitly.
        BrowseScreen.Dispose()

    End Sub

    Private Sub ChgPartNo_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect()
    End Sub

    Private Sub ChgPartNo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Makes Enter move focus like Tab. Suppressing the key press stops the Enter also reaching
        ' the focused control. This form-level handler only sees keys typed in child controls when
        ' KeyPreview is set on the form.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub ChgPartNo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Load Tool Tip
        Me.ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Change Parts Part Code")
        Me.ToolTip.SetToolTip(Me.BtnMerge, "Change FROM Parts Part Code to Part Code")
        Me.ToolTip.SetToolTip(Me.TxtFromPartNo, "Part Code to change From. Press F5 or Double Click to Browse Parts Inventory File")
        Me.ToolTip.SetToolTip(Me.TxtToPartNo, "Part Code to Change TO")

        ' Forces typed codes to upper case, so what is compared against PARTNO matches the
        ' upper-cased value that the Validating handler also produces.
        Me.TxtFromPartNo.CharacterCasing = CharacterCasing.Upper
        Me.TxtToPartNo.CharacterCasing = CharacterCasing.Upper

        Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes this modal form, and the caller gets OK whether or not a
        ' code was changed.
        Me.DialogResult = DialogResult.OK
    End Sub 'BtnExit_Click

    ''' <summary>
    ''' Entry point for the change. Both codes must be non-blank, FROM must already be in PARTS, TO
    ''' must not be, and the user must confirm before ChangePartCode runs, where a second
    ''' confirmation is asked.
    ''' </summary>
    Private Sub BtnMerge_Click(sender As System.Object, e As System.EventArgs) Handles BtnMerge.Click

        Dim fromPartNo As String = Me.TxtFromPartNo.Text.ToString.Trim
        Dim toPartNo As String = Me.TxtToPartNo.Text.ToString.Trim

        ' Validate Part Codes on Entry 
        If (fromPartNo.ToString.Trim.Length > 0 And toPartNo.ToString.Trim.Length > 0) Then

            ' Fill the Part Code w/Spaces to 20
            fromPartNo = SysFunc.FillInSpace(fromPartNo.ToString, 20)
            ' Both codes are padded the same way here and again in ChangePartCode, so the values
            ' checked here are the same values the UPDATE statements match on.
            toPartNo = SysFunc.FillInSpace(toPartNo.ToString, 20)

            ' Check that from and to part codes are on file in Inventory Parts
            If Not (DBFOpen.CheckIfRecordExists("PARTS", "PARTNO", "", "", fromPartNo.ToString, "", "")) Then
                MsgBox("FROM Parts Code NOT on File.", MsgBoxStyle.Critical, "Part Code Validation")
                Exit Sub
            End If

            ' TO must be new. If it already existed, renaming FROM in PARTS would leave two
            ' inventory rows with the same code, and linked records of both parts would merge
            ' under it.
            If DBFOpen.CheckIfRecordExists("PARTS", "PARTNO", "", "", toPartNo.ToString, "", "") Then
                MsgBox("To Part Code already on file. Please Enter a Unique Part Code that is not on file.", MsgBoxStyle.Critical, "Parts Code Validation")
                Exit Sub
            End If

            ' Cannot Reverse the Part Code Change
            If (MsgBox("Cannot Reverse this procedure. Change Part Code?", MsgBoxStyle.YesNo, "Change Part Code") = MsgBoxResult.Yes) Then
                ' Nothing has been written yet at this point. A No answer here or in
                ' ChangePartCode leaves the database untouched.
                ChangePartCode()
            End If

        Else
            ' Reached when at least one code is blank. FROM is checked first and exits, so if both
            ' are blank only the FROM message appears. The TO message shows only when FROM is
            ' filled and TO is blank.
            If fromPartNo.ToString.Length = 0 Then
                MsgBox("From Part Code Blank!", MsgBoxStyle.Critical, "Change Part Code")
                Exit Sub
            End If
            If toPartNo.ToString.Length = 0 Then
                MsgBox("To Part Code Blank!", MsgBoxStyle.Critical, "Change Part Code")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-click and F5 both open the same parts browser for the FROM code.
    ''' </summary>
    Private Sub TxtFromPartNo_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtFromPartNo.DoubleClick
        LookFromPartNo()
    End Sub

    Private Sub TxtFromPartNo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtFromPartNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookFromPartNo()
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the FROM box. It shows the part description in LblFromPartNo for a
    ''' known code. A blank box passes with the label cleared. An unknown code is cleared and focus
    ''' is kept, so the user returns to an empty field, which then passes on the next leave.
    ''' </summary>
    Private Sub TxtFromPartNo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtFromPartNo.Validating

        Dim fromPartNo As String = Me.TxtFromPartNo.Text.ToString.ToUpper.Trim

        ' Clear Labels
        Me.LblFromPartNo.ResetText()

        ' Validate Part Codes on Entry 
        If (fromPartNo.ToString.Trim.Length > 0) Then

            ' Fill the Part Code w/Spaces to 20
            fromPartNo = SysFunc.FillInSpace(fromPartNo.ToString, 20)

            ' Check that from part code is on file in Inventory Parts
            Dim fromPartsDescript As String = DBFOpen.ValidateIDReturnNameOrDecription("PARTS", "PARTNO", fromPartNo.ToString, "DESCRIPT", "").ToString.Trim

            ' A non-empty description is used as the proof that the code is on file; a part whose
            ' DESCRIPT is blank would be reported as not on file.
            If (fromPartsDescript.ToString.Trim.Length > 0) Then
                Me.LblFromPartNo.Text = fromPartsDescript.ToString.Trim
            Else
                MsgBox("From Part Code NOT on File.", MsgBoxStyle.Critical, "Part Code Validation")
                Me.TxtFromPartNo.Clear()
                e.Cancel = True
                Exit Sub
            End If

        End If

    End Sub

    ''' <summary>
    ''' Performs the rename in the database. It re-reads and pads the text boxes itself, shows a
    ''' busy state, runs every UPDATE inside one transaction, and always restores the form
    ''' afterwards, whether the change committed or rolled back.
    ''' </summary>
    Private Sub ChangePartCode()

        ' Only an explicit No stops here; with a YesNo box that means only Yes proceeds.
        If MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Change Part Code") <> MsgBoxResult.No Then

            Dim fromPartNo As String = Me.TxtFromPartNo.Text.ToString.Trim
            Dim toPartNo As String = Me.TxtToPartNo.Text.ToString.Trim

            ' Fill the Part Code w/Spaces to 20
            fromPartNo = SysFunc.FillInSpace(fromPartNo.ToString, 20)
            toPartNo = SysFunc.FillInSpace(toPartNo.ToString, 20)

            ' The UPDATEs run on the UI thread. Refresh paints the message immediately, because
            ' the form would otherwise not repaint until the work finished.
            Me.LblMsg.Visible = True
            Me.LblMsg.Text = "Processing Parts Inventory and all Linked Records...."
            Me.LblMsg.Refresh()

            Windows.Forms.Cursor.Current = Cursors.Hand
            ' Controls are disabled for the duration and re-enabled after the Try block on both
            ' success and failure.
            Me.BtnMerge.Enabled = False
            Me.BtnExit.Enabled = False
            Me.TxtFromPartNo.Enabled = False
            Me.TxtToPartNo.Enabled = False

            ' Declared outside the Try so the Catch can roll back. It stays Nothing if
            ' BeginTransaction itself throws, and the Catch checks for that.
            Dim PartCodeTrans As VistaDB.Provider.VistaDBTransaction = Nothing
            Try
                ' Every command below is bound to this transaction, so either all the tables
                ' change or none do.
                PartCodeTrans = SysVar.TConn.BeginTransaction()
                ' Update Estimates with Part Code
                Dim UpdatePartCodeADOCmd As New VistaDB.Provider.VistaDBCommand("UPDATE ESTPART SET PARTNO = @ToPartNo WHERE PARTNO = @FromPartNo", SysVar.TConn)
                UpdatePartCodeADOCmd.Transaction = PartCodeTrans
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@ToPartNo", toPartNo.ToString)
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@FromPartNo", fromPartNo.ToString)
                ' The adapter only holds the command; ExecuteNonQuery runs it directly. The
                ' affected row count is ignored, so a table with no rows for FROM simply updates
                ' nothing.
                Dim VistaDbDataAdapt1 As New VistaDB.Provider.VistaDBDataAdapter
                VistaDbDataAdapt1.UpdateCommand = UpdatePartCodeADOCmd
                VistaDbDataAdapt1.UpdateCommand.ExecuteNonQuery()

                ' Update Parts Adjustments with Part Code
                UpdatePartCodeADOCmd = New VistaDB.Provider.VistaDBCommand("UPDATE INADJ SET PARTNO = @ToPartNo WHERE PARTNO = @FromPartNo", SysVar.TConn)
                UpdatePartCodeADOCmd.Transaction = PartCodeTrans
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@ToPartNo", toPartNo.ToString)
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@FromPartNo", fromPartNo.ToString)
                VistaDbDataAdapt1 = New VistaDB.Provider.VistaDBDataAdapter
                VistaDbDataAdapt1.UpdateCommand = UpdatePartCodeADOCmd
                VistaDbDataAdapt1.UpdateCommand.ExecuteNonQuery()

                ' Update Inventory Detail with Part Code
                UpdatePartCodeADOCmd = New VistaDB.Provider.VistaDBCommand("UPDATE INVPART SET PARTNO = @ToPartNo WHERE PARTNO = @FromPartNo", SysVar.TConn)
                UpdatePartCodeADOCmd.Transaction = PartCodeTrans
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@ToPartNo", toPartNo.ToString)
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@FromPartNo", fromPartNo.ToString)
                VistaDbDataAdapt1 = New VistaDB.Provider.VistaDBDataAdapter
                VistaDbDataAdapt1.UpdateCommand = UpdatePartCodeADOCmd
                VistaDbDataAdapt1.UpdateCommand.ExecuteNonQuery()

                ' Update Repair Orders with Part Code
                UpdatePartCodeADOCmd = New VistaDB.Provider.VistaDBCommand("UPDATE WOPART SET PARTNO = @ToPartNo WHERE PARTNO = @FromPartNo", SysVar.TConn)
                UpdatePartCodeADOCmd.Transaction = PartCodeTrans
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@ToPartNo", toPartNo.ToString)
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@FromPartNo", fromPartNo.ToString)
                VistaDbDataAdapt1 = New VistaDB.Provider.VistaDBDataAdapter
                VistaDbDataAdapt1.UpdateCommand = UpdatePartCodeADOCmd
                VistaDbDataAdapt1.UpdateCommand.ExecuteNonQuery()

                ' Update Purchase Order (Line Item) with Part Code
                UpdatePartCodeADOCmd = New VistaDB.Provider.VistaDBCommand("UPDATE PODET SET PARTNO = @ToPartNo WHERE PARTNO = @FromPartNo", SysVar.TConn)
                UpdatePartCodeADOCmd.Transaction = PartCodeTrans
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@ToPartNo", toPartNo.ToString)
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@FromPartNo", fromPartNo.ToString)
                VistaDbDataAdapt1 = New VistaDB.Provider.VistaDBDataAdapter
                VistaDbDataAdapt1.UpdateCommand = UpdatePartCodeADOCmd
                VistaDbDataAdapt1.UpdateCommand.ExecuteNonQuery()

                ' Update Core Adjustments with Part Code
                UpdatePartCodeADOCmd = New VistaDB.Provider.VistaDBCommand("UPDATE COREADJ SET PARTNO = @ToPartNo WHERE PARTNO = @FromPartNo", SysVar.TConn)
                UpdatePartCodeADOCmd.Transaction = PartCodeTrans
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@ToPartNo", toPartNo.ToString)
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@FromPartNo", fromPartNo.ToString)
                VistaDbDataAdapt1 = New VistaDB.Provider.VistaDBDataAdapter
                VistaDbDataAdapt1.UpdateCommand = UpdatePartCodeADOCmd
                VistaDbDataAdapt1.UpdateCommand.ExecuteNonQuery()

                ' Same rename applied to PARTRDET, using the same padded parameters and
                ' transaction.
                UpdatePartCodeADOCmd = New VistaDB.Provider.VistaDBCommand("UPDATE PARTRDET SET PARTNO = @ToPartNo WHERE PARTNO = @FromPartNo", SysVar.TConn)
                UpdatePartCodeADOCmd.Transaction = PartCodeTrans
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@ToPartNo", toPartNo.ToString)
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@FromPartNo", fromPartNo.ToString)
                VistaDbDataAdapt1 = New VistaDB.Provider.VistaDBDataAdapter
                VistaDbDataAdapt1.UpdateCommand = UpdatePartCodeADOCmd
                VistaDbDataAdapt1.UpdateCommand.ExecuteNonQuery()

                ' Same rename applied to PARTPIC.
                UpdatePartCodeADOCmd = New VistaDB.Provider.VistaDBCommand("UPDATE PARTPIC SET PARTNO = @ToPartNo WHERE PARTNO = @FromPartNo", SysVar.TConn)
                UpdatePartCodeADOCmd.Transaction = PartCodeTrans
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@ToPartNo", toPartNo.ToString)
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@FromPartNo", fromPartNo.ToString)
                VistaDbDataAdapt1 = New VistaDB.Provider.VistaDBDataAdapter
                VistaDbDataAdapt1.UpdateCommand = UpdatePartCodeADOCmd
                VistaDbDataAdapt1.UpdateCommand.ExecuteNonQuery()

                ' Update Cross Reference by Master Part Code
                UpdatePartCodeADOCmd = New VistaDB.Provider.VistaDBCommand("UPDATE CROSSPART SET PARTNO = @ToPartNo WHERE PARTNO = @FromPartNo", SysVar.TConn)
                UpdatePartCodeADOCmd.Transaction = PartCodeTrans
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@ToPartNo", toPartNo.ToString)
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@FromPartNo", fromPartNo.ToString)
                VistaDbDataAdapt1 = New VistaDB.Provider.VistaDBDataAdapter
                VistaDbDataAdapt1.UpdateCommand = UpdatePartCodeADOCmd
                VistaDbDataAdapt1.UpdateCommand.ExecuteNonQuery()

                ' Update Cross Reference by Cross Reference Part Code
                UpdatePartCodeADOCmd = New VistaDB.Provider.VistaDBCommand("UPDATE CROSSPART SET CPARTNO = @ToPartNo WHERE CPARTNO = @FromPartNo", SysVar.TConn)
                UpdatePartCodeADOCmd.Transaction = PartCodeTrans
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@ToPartNo", toPartNo.ToString)
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@FromPartNo", fromPartNo.ToString)
                VistaDbDataAdapt1 = New VistaDB.Provider.VistaDBDataAdapter
                VistaDbDataAdapt1.UpdateCommand = UpdatePartCodeADOCmd
                VistaDbDataAdapt1.UpdateCommand.ExecuteNonQuery()

                ' Update Parts Inventory with Part Code
                UpdatePartCodeADOCmd = New VistaDB.Provider.VistaDBCommand("UPDATE PARTS SET PARTNO = @ToPartNo WHERE PARTNO = @FromPartNo", SysVar.TConn)
                UpdatePartCodeADOCmd.Transaction = PartCodeTrans
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@ToPartNo", toPartNo.ToString)
                UpdatePartCodeADOCmd.Parameters.AddWithValue("@FromPartNo", fromPartNo.ToString)
                VistaDbDataAdapt1 = New VistaDB.Provider.VistaDBDataAdapter
                VistaDbDataAdapt1.UpdateCommand = UpdatePartCodeADOCmd
                VistaDbDataAdapt1.UpdateCommand.ExecuteNonQuery()
                VistaDbDataAdapt1.Dispose()
                ' Reached only if every ExecuteNonQuery above succeeded; any exception skips the
                ' commit and goes to the rollback.
                PartCodeTrans.Commit()

                ' Message Done
                MsgBox("Part Code Change Complete", MsgBoxStyle.OkOnly, "Change Part Code")
            Catch Ex As Exception
                ' The error is shown, and then execution continues to the interface reset below.
                If PartCodeTrans IsNot Nothing Then
                    ' Rollback has its own Try so that a failing rollback cannot replace the
                    ' original error, which is shown next; the rollback's own exception is
                    ' discarded.
                    Try
                        PartCodeTrans.Rollback()
                    Catch
                    End Try
                End If
                ' Shows the first error raised. The reset code below still runs because the
                ' exception is caught.
                MsgBox(Ex.Message, MsgBoxStyle.Critical, "Parts Inventory Database Connection - SQL Error")
            End Try

            ' Reset User Iterface
            Me.BtnMerge.Enabled = True
            Me.BtnExit.Enabled = True
            Me.TxtFromPartNo.Enabled = True
            Me.TxtToPartNo.Enabled = True
            Me.LblMsg.Visible = False
            Windows.Forms.Cursor.Current = Cursors.Default

            ' Forces a garbage collection once the work is done, as the FormClosing handler also
            ' does.
            GC.Collect()

        End If

    End Sub

End Class
