' A dialog that adds or edits one record of the LABCAT table through VistaDB's direct data access.
' The constructor stores the code and the add flag. Load opens the table and then fills the boxes.
' Validating on the code box sets lAddErr, which Save checks before it writes. Save either inserts
' a row or finds and locks the existing one, and it hands the code back through SysVar.iRetVal.
' FormClosing closes the table. Every key is trimmed, uppercased and padded to 20 characters
' before Find.
Imports VistaDB.DDA

Public Class EditLabCat
    Dim cCatCode As String
    ''' <summary>
    ''' lAddErr is cleared on load and by each validation, and Save refuses to write while it is
    ''' True.
    ''' </summary>
    Dim lNewCatCode, lAddErr As Boolean
    Dim TLCATTable As IVistaDBTable

    ''' <summary>
    ''' cCode is the key of the record to edit, and it is not used when lNew is True.
    ''' </summary>
    Public Sub New(ByVal cCode As String, ByVal lNew As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cCatCode = cCode.ToString()
        lNewCatCode = lNew

    End Sub

    Private Sub LoadLabCatRec()

        lAddErr = False
        ' For a new code the boxes start empty and lAddErr stays False until the code box is
        ' validated.
        If lNewCatCode Then
            TxtCatCode.Clear()
            TxtCatDesc.Clear()
            TxtCatCode.Focus()
        Else
            ' Goto Labour Category code key, padded to 20 as the Parts Category screen does.
            cCatCode = cCatCode.ToString.Trim.ToUpper
            If cCatCode.ToString.Length < 20 Then
                cCatCode = SysFunc.FillInSpace(cCatCode.ToString, 20)
            End If
            ' When no record matches, the boxes stay empty and no message is shown.
            If TLCATTable.Find("CATCODE:" & SysFunc.PrepareStr(cCatCode.ToString), "LABCAT_CATCODE", False, False) Then
                TxtCatCode.Text = DBFOpen.GetStrData(TLCATTable, "CatCode").ToString.Trim
                TxtCatDesc.Text = DBFOpen.GetStrData(TLCATTable, "Cat_Desc").ToString.Trim
                ' The key cannot change on an edit.
                TxtCatCode.Enabled = False
                TxtCatDesc.Focus()
            End If

        End If

    End Sub

    Private Sub EditLabCat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cCatCode = Nothing
        lNewCatCode = False
        lAddErr = False
        TLCATTable.Close()
        TLCATTable.Dispose()
        GC.Collect()
    End Sub

    Private Sub EditLabCat_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus like Tab, and suppressing the key keeps it from reaching the focused
        ' box.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub EditLabCat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The table must be open before LoadLabCatRec, and it is closed in FormClosing.
        TLCATTable = DBFOpen.OpenOneFile("LABCAT")
        ToolTip.SetToolTip(TxtCatCode, "Enter a Unique Labour Category Code")
        ToolTip.SetToolTip(TxtCatDesc, "Enter Labour Category Code description")
        ToolTip.SetToolTip(BtnSave, "Save Labour Category Code Record and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Labour Category Code Edit Screen")

        LoadLabCatRec()
    End Sub

    Private Sub BtnCancel_Click(sender As System.Object, e As System.EventArgs) Handles BtnCancel.Click
        ' The caller reads an empty iRetVal as nothing saved.
        SysVar.iRetVal = ""
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSave_Click(sender As System.Object, e As System.EventArgs) Handles BtnSave.Click
        If lAddErr Then
            MsgBox("Error in Labour Category Code Entered.  Please Re-Enter Labour Category Code", _
                MsgBoxStyle.Critical, _
                "Add Labour Category Code Record")
            Exit Sub
        End If
        If lNewCatCode Then
            ' Insert starts a new row that the PutString calls fill and Post writes.
            TLCATTable.Insert()
        Else
            cCatCode = cCatCode.ToString.Trim.ToUpper
            If cCatCode.ToString.Length < 20 Then
                cCatCode = SysFunc.FillInSpace(cCatCode.ToString, 20)
            End If
            ' Find positions the table on the record so that LockRecord locks that row. If Find
            ' fails, OrElse skips the lock and the same locked message is shown.
            If Not TLCATTable.Find("CATCODE:" & SysFunc.PrepareStr(cCatCode.ToString), "LABCAT_CATCODE", False, False) _
                OrElse Not DBFOpen.LockRecord(TLCATTable, "Labour Category Code Record") Then
                MsgBox("Labour Category Code Record Locked by another.  Cannot Save record.", _
                       MsgBoxStyle.Critical, _
                       "Save Changes to Labour Category Code Record")
                Exit Sub
            End If

        End If
        TLCATTable.PutString("CatCode", TxtCatCode.Text.ToString.Trim.ToUpper)
        TLCATTable.PutString("Cat_Desc", TxtCatDesc.Text.ToString)
        TLCATTable.Post()
        ' The row is unlocked by its id after Post, for both a new and an edited record.
        TLCATTable.Unlock(TLCATTable.CurrentRow.RowId)

        ' The code returned is the box text as typed, not the uppercased value that was stored.
        SysVar.iRetVal = TxtCatCode.Text.ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TxtCatCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtCatCode.Validating
        Dim cLCCode As String
        cLCCode = TxtCatCode.Text.ToString.Trim.ToUpper
        lAddErr = False
        ' For example, "ab" becomes "AB" padded with spaces to 20 characters, and a Find hit means
        ' the code is a duplicate.
        If cLCCode.ToString.Length > 0 Then
            If cLCCode.ToString.Length < 20 Then
                cLCCode = SysFunc.FillInSpace(cLCCode.ToString, 20)
            End If
            If TLCATTable.Find("CATCODE:" & SysFunc.PrepareStr(cLCCode.ToString), "LABCAT_CATCODE", False, False) Then
                lAddErr = True
                MsgBox("Labour Category Code Already on File. Please Enter a Unique Labour Category Code!", _
                       MsgBoxStyle.Critical, _
                       "Labour Category Code Validation")
                TxtCatCode.Clear()
                ' A duplicate keeps focus in the box; a blank code only blocks Save.
                e.Cancel = True
                Exit Sub
            End If
        Else
            MsgBox("Blank Labour Category Code. Please Enter a Unique Labour Category Code!", _
                       MsgBoxStyle.Critical, _
                       "Labour Category Code Validation")
            lAddErr = True
        End If
    End Sub
End Class
