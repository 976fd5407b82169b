' A dialog that renames one labour code (spelled "labor" for US users) to a new code in the LABOUR
' table and in the ESTLAB, INVLAB and WOLAB rows that refer to it. The FROM code can be typed or
' picked from a lookup opened with F5 or a double click, and it is checked when the box loses
' focus. The merge button checks that the FROM code is on file and the TO code is not, then asks
' twice before ChangeLabNo runs all four UPDATEs in one transaction on the shared SysVar.TConn
' connection. Every code is trimmed and passed through FillInSpace with width 20 before any lookup
' or update. The field cLabName is set on Load and used in every caption and message, so Load must
' run before the other handlers.
Imports System.ComponentModel
Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Provider

Public Class ChgLabNo

    Dim cLabName As String

    ''' <summary>
    ''' Only an OK result copies SysVar.iStrData into the FROM box, so cancelling the lookup leaves
    ''' the typed text unchanged.
    ''' </summary>
    Private Sub LookFromLabNo()

        SysVar.iStrData = " "

        Dim alb As New LookLab(TxtFromLabNo.Text.ToString)
        If alb.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtFromLabNo.Text = SysVar.iStrData.ToString
        End If

        alb.Dispose()

    End Sub

    ''' <summary>
    ''' Clears cLabName when focus leaves the form, so the message-building handlers rely on Load
    ''' having set it again before they run.
    ''' </summary>
    Private Sub ChgLabNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave

        cLabName = Nothing
        GC.Collect()

    End Sub

    Private Sub ChgLabNo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cLabName = "Labour"
        ' RetIsItUS switches the wording to the US spelling for the title, tooltips and messages.
        If RetIsItUS() = True Then cLabName = "Labor"

        Me.Text = "Change " & cLabName.ToString & " Code"

        ToolTip.SetToolTip(BtnExit, "Close and Exit Change " & cLabName.ToString & " Code")
        ToolTip.SetToolTip(BtnMerge, "Change FROM " & cLabName.ToString & " Code to " & cLabName.ToString & " Code")
        ToolTip.SetToolTip(TxtFromLabNo, cLabName.ToString & " Code to change From. Press F5 or Double Click to Browse " & cLabName.ToString & " File")
        ToolTip.SetToolTip(TxtToLabNo, cLabName.ToString & " Code to Change TO")

        ' Upper-casing both boxes as the user types keeps entered codes in the same case as the
        ' ToUpper used in TxtFromLabNo_Validating.
        TxtFromLabNo.CharacterCasing = CharacterCasing.Upper
        TxtToLabNo.CharacterCasing = CharacterCasing.Upper

        Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub ChgLabNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Enter acts like Tab and moves to the next control, and suppressing the key stops it from
        ' also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub BtnMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMerge.Click

        Dim cFromLabNo As String = TxtFromLabNo.Text.ToString.Trim
        Dim cToLabNo As String = TxtToLabNo.Text.ToString.Trim

        ' Both codes must be non-blank to go on, and otherwise the Else branch reports the FROM
        ' code first, then the TO code.
        If cFromLabNo.ToString.Trim.Length > 0 And cToLabNo.ToString.Trim.Length > 0 Then

            ' Width 20 gives the same key form that ChangeLabNo later uses in its WHERE clauses.
            cFromLabNo = FillInSpace(cFromLabNo.ToString, 20)
            cToLabNo = FillInSpace(cToLabNo.ToString, 20)

            If CheckIfRecordExists("LABOUR", "LABNO", "", "", cFromLabNo.ToString, "", "") = False Then
                MsgBox("FROM " & cLabName.ToString & " Code NOT on File.", MsgBoxStyle.Critical, cLabName.ToString & " Code Validation")
                Exit Sub
            End If

            ' The TO code must not already exist, so the rename cannot run into an existing LABOUR
            ' row with that code.
            If CheckIfRecordExists("LABOUR", "LABNO", "", "", cToLabNo.ToString, "", "") = True Then
                MsgBox("To " & cLabName.ToString & " Code already on file. Please Enter a Unique " & cLabName.ToString & " Code that is not on file.", MsgBoxStyle.Critical, "Labour Code Validation")
                Exit Sub
            End If

            ' This is the first of two confirmations, and ChangeLabNo asks "Are You Sure?" again,
            ' so the user must answer Yes twice.
            If MsgBox("Cannot Reverse this procedure. Change " & cLabName.ToString & " Code?", MsgBoxStyle.YesNo, "Change " & cLabName.ToString & " Code") = MsgBoxResult.Yes Then

                ChangeLabNo()

            End If

        Else

            If cFromLabNo.ToString.Length = 0 Then
                MsgBox("From " & cLabName.ToString & " Code Blank!", MsgBoxStyle.Critical, "Change " & cLabName.ToString & " Code")
                Exit Sub
            End If

            If cToLabNo.ToString.Length = 0 Then
                MsgBox("To " & cLabName.ToString & " Code Blank!", MsgBoxStyle.Critical, "Change " & cLabName.ToString & " Code")
                Exit Sub
            End If

        End If

    End Sub

    Private Sub TxtFromLabNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFromLabNo.DoubleClick

        LookFromLabNo()

    End Sub

    Private Sub TxtFromLabNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFromLabNo.KeyDown

        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookFromLabNo()
        End If

    End Sub

    ''' <summary>
    ''' An empty box passes without a check. Otherwise the code is looked up by LABNO and its
    ''' DESCRIPT is shown in LblFromLabNo.
    ''' </summary>
    Private Sub TxtFromLabNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtFromLabNo.Validating

        Dim cLabNo As String = TxtFromLabNo.Text.ToString.ToUpper.Trim

        LblFromLabNo.ResetText()

        If cLabNo.ToString.Trim.Length > 0 Then

            cLabNo = FillInSpace(cLabNo.ToString, 20)

            Dim cName As String = ValidateIDReturnNameOrDecription("LABOUR", "LABNO", cLabNo.ToString, "DESCRIPT", "").ToString.Trim

            If cName.ToString.Trim.Length > 0 Then

                LblFromLabNo.Text = cName.ToString.Trim

            Else

                ' A blank description counts as not found, so even a code that exists with an
                ' empty DESCRIPT is rejected here.
                MsgBox("From " & cLabName.ToString & " Code NOT on File.", MsgBoxStyle.Critical, cLabName.ToString & " Code Validation")
                TxtFromLabNo.Clear()
                ' Cancelling keeps focus in the box until a valid code is entered or the box is
                ' left empty.
                e.Cancel = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Reads both codes again from the text boxes, so it depends on BtnMerge_Click having already
    ''' validated the same text.
    ''' </summary>
    Private Sub ChangeLabNo()

        If MsgBox("Are You Sure?", MsgBoxStyle.YesNo, "Change " & cLabName.ToString & " Code") = MsgBoxResult.No Then Exit Sub

        Dim cFromLabNo As String = TxtFromLabNo.Text.ToString.Trim
        Dim cToLabNo As String = TxtToLabNo.Text.ToString.Trim

        cFromLabNo = FillInSpace(cFromLabNo.ToString, 20)
        cToLabNo = FillInSpace(cToLabNo.ToString, 20)

        LblMsg.Visible = True
        LblMsg.Text = "Processing " & cLabName.ToString & " Code and all Linked Records...."
        ' Refresh paints the message at once, because the updates below run on the UI thread and
        ' no repaint happens until they finish.
        LblMsg.Refresh()

        Windows.Forms.Cursor.Current = Cursors.Hand
        ' The buttons and boxes are disabled so the codes cannot be edited, and the merge cannot
        ' be started again, while the updates run. They are enabled again after both success and
        ' failure.
        BtnMerge.Enabled = False
        BtnExit.Enabled = False
        TxtFromLabNo.Enabled = False
        TxtToLabNo.Enabled = False

        Dim daEstLab As VistaDBDataAdapter = Nothing
        Dim daInvLab As VistaDBDataAdapter = Nothing
        Dim daWoLab As VistaDBDataAdapter = Nothing
        Dim daLabour As VistaDBDataAdapter = Nothing
        Dim tTrn As VistaDBTransaction = Nothing
        Dim bDone As Boolean = False

        Try
            ' Each command is given this transaction through its Transaction property, so the
            ' UPDATEs do not take effect until the Commit below.
            tTrn = SysVar.TConn.BeginTransaction()
            daEstLab = New VistaDBDataAdapter
            daEstLab.UpdateCommand = New VistaDBCommand("UPDATE ESTLAB" & _
                                                   " SET LABNO = @ToLabNo" & _
                                                   " WHERE LABNO = @FromLabNo", SysVar.TConn)
            daEstLab.UpdateCommand.Parameters.AddWithValue("@ToLabNo", cToLabNo.ToString)
            daEstLab.UpdateCommand.Parameters.AddWithValue("@FromLabNo", cFromLabNo.ToString)
            daEstLab.UpdateCommand.Transaction = tTrn
            ' The adapter only holds the command, which is run directly with ExecuteNonQuery. A
            ' table with no matching rows is simply left unchanged.
            daEstLab.UpdateCommand.ExecuteNonQuery()

            daInvLab = New VistaDBDataAdapter
            daInvLab.UpdateCommand = New VistaDBCommand("UPDATE INVLAB" & _
                                                   " SET LABNO = @ToLabNo" & _
                                                   " WHERE LABNO = @FromLabNo", SysVar.TConn)
            daInvLab.UpdateCommand.Parameters.AddWithValue("@ToLabNo", cToLabNo.ToString)
            daInvLab.UpdateCommand.Parameters.AddWithValue("@FromLabNo", cFromLabNo.ToString)
            daInvLab.UpdateCommand.Transaction = tTrn
            daInvLab.UpdateCommand.ExecuteNonQuery()

            daWoLab = New VistaDBDataAdapter
            daWoLab.UpdateCommand = New VistaDBCommand("UPDATE WOLAB" & _
                                                   " SET LABNO = @ToLabNo" & _
                                                   " WHERE LABNO = @FromLabNo", SysVar.TConn)
            daWoLab.UpdateCommand.Parameters.AddWithValue("@ToLabNo", cToLabNo.ToString)
            daWoLab.UpdateCommand.Parameters.AddWithValue("@FromLabNo", cFromLabNo.ToString)
            daWoLab.UpdateCommand.Transaction = tTrn
            daWoLab.UpdateCommand.ExecuteNonQuery()

            daLabour = New VistaDBDataAdapter
            ' The linked tables are updated first and LABOUR last. All UPDATEs run in one
            ' transaction, so if one throws, none of them is kept.
            daLabour.UpdateCommand = New VistaDBCommand("UPDATE LABOUR" & _
                                                   " SET LABNO = @ToLabNo" & _
                                                   " WHERE LABNO = @FromLabNo", SysVar.TConn)
            daLabour.UpdateCommand.Parameters.AddWithValue("@ToLabNo", cToLabNo.ToString)
            daLabour.UpdateCommand.Parameters.AddWithValue("@FromLabNo", cFromLabNo.ToString)
            daLabour.UpdateCommand.Transaction = tTrn
            daLabour.UpdateCommand.ExecuteNonQuery()
            tTrn.Commit()
            ' bDone is set only after Commit, so the Catch rolls back only an uncommitted
            ' transaction. If disposing below throws after Commit, the error is shown but the
            ' completion message still appears.
            bDone = True
            daLabour.UpdateCommand.Dispose()
            daLabour.Dispose()

        Catch ex As Exception
            If Not bDone AndAlso tTrn IsNot Nothing Then
                Try
                    ' Any error from the rollback is swallowed, so the message box shows the
                    ' exception that stopped the update.
                    tTrn.Rollback()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, cLabName.ToString & " Database Connection - SQL Error")
        Finally
            ' Cleans up every adapter that was created, including those left behind when an
            ' exception stopped the Try part way through.
            DisposeAdapter(daEstLab)
            DisposeAdapter(daInvLab)
            DisposeAdapter(daWoLab)
            DisposeAdapter(daLabour)
            If tTrn IsNot Nothing Then tTrn.Dispose()
        End Try

        ' The completion message appears only when the transaction was committed.
        If bDone Then MsgBox(cLabName.ToString & " Code Change Complete", MsgBoxStyle.OkOnly, "Change " & cLabName.ToString & " Code")

        BtnMerge.Enabled = True
        BtnExit.Enabled = True
        TxtFromLabNo.Enabled = True
        TxtToLabNo.Enabled = True
        LblMsg.Visible = False

        Windows.Forms.Cursor.Current = Cursors.Default

        GC.Collect()

    End Sub

    ''' <summary>
    ''' Accepts Nothing because an adapter is never created when an earlier step throws, and it
    ''' disposes the adapter's UpdateCommand before the adapter.
    ''' </summary>
    Private Sub DisposeAdapter(ByVal oAdap As VistaDBDataAdapter)
        If oAdap Is Nothing Then Exit Sub
        If oAdap.UpdateCommand IsNot Nothing Then oAdap.UpdateCommand.Dispose()
        oAdap.Dispose()
    End Sub

End Class
