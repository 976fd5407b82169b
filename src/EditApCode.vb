' Adds a new payable type to the APTYPE table, or changes the description of an existing one. The
' caller passes the code and a new-record flag to the constructor. Load opens the table, and
' LoadApTypeRec fills the form for an existing code. TxtApCode_Validating sets lAddErr when the
' code is blank or already on file, and BtnSave_Click refuses to save while that flag is set. Save
' inserts a row, or finds and locks the existing one, then writes the fields, posts, unlocks and
' passes the code back through iRetVal; closing the form closes the table.
Imports VistaDB.DDA
Imports VistaDB

Public Class EditApCode
    ''' <summary>
    ''' Holds the code given by the caller; LoadApTypeRec and BtnSave_Click pad it in place to the
    ''' key width.
    ''' </summary>
    Dim cApCode As String
    Dim lNewApCode As Boolean
    ''' <summary>
    ''' Set by TxtApCode_Validating when the entered code is blank or already on file, and checked
    ''' before saving.
    ''' </summary>
    Dim lAddErr As Boolean
    Dim TAPTTable As IVistaDBTable

    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Friend Sub New(ByVal cCode As String, ByVal lNew As Boolean)
        Me.New()
        cApCode = cCode.ToString
        lNewApCode = lNew
    End Sub

    Private Sub LoadApTypeRec()
        lAddErr = False
        If lNewApCode = True Then
            TxtApCode.Clear()
            TxtDescript.Clear()
            TxtApCode.Focus()
        Else
            cApCode = cApCode.ToString.Trim.ToUpper
            ' Keys are matched at 20 characters, so "ab" becomes "AB" followed by 18 spaces; a
            ' code already 20 or more characters long is left unchanged.
            If cApCode.ToString.Length < 20 Then cApCode = cApCode.ToString & Space(20 - cApCode.ToString.Length)

            If TAPTTable.Find("APCODE:" & PrepareStr(cApCode.ToString), "APTYPE_APCODE", False, False) = True Then
                TxtApCode.Text = GetStrData(TAPTTable, "ApCode").ToString.Trim
                TxtDescript.Text = GetStrData(TAPTTable, "Descript").ToString.Trim
                ' The code is the lookup key, so it cannot be changed on an existing record.
                TxtApCode.Enabled = False
                TxtDescript.Focus()
            End If
        End If
    End Sub

    Private Sub EditApCode_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cApCode = Nothing
        lNewApCode = False
        lAddErr = False
        ' The table was opened in EditApCode_Load, and the form holds it until this point.
        TAPTTable.Close()
        TAPTTable.Dispose()
        GC.Collect()
    End Sub

    Private Sub EditApCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control as Tab would, and suppressing the key stops
            ' the control from also handling it.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub

    Private Sub EditApCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Must be opened before LoadApTypeRec runs, because that method searches this table.
        TAPTTable = OpenOneFile("APTYPE")

        ToolTip.SetToolTip(TxtApCode, "Enter a Unique Payable Type for type of Payables")
        ToolTip.SetToolTip(TxtDescript, "Enter Payable Type description")
        ToolTip.SetToolTip(BtnSave, "Save Payable Type Record and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Payable Type Edit Screen")
        TxtApCode.CharacterCasing = CharacterCasing.Upper
        LoadApTypeRec()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' An empty return value and DialogResult No tell the caller that nothing was saved.
        iRetVal = ""
        DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        If lAddErr = True Then
            MsgBox("Error in Payable Type Code Entered.  Please Re-Enter Payable Type", MsgBoxStyle.Critical, "Add Payable Type Record")
            Exit Sub
        End If
        If lNewApCode = True Then
            ' A new record is appended here, with no separate lock step.
            TAPTTable.Insert()
        Else
            cApCode = cApCode.ToString.Trim.ToUpper
            If cApCode.ToString.Length < 20 Then cApCode = cApCode.ToString & Space(20 - cApCode.ToString.Length)

            ' The cursor must be on the row being changed before that row is locked and
            ' overwritten.
            If TAPTTable.Find("APCODE:" & PrepareStr(cApCode.ToString), "APTYPE_APCODE", False, False) = False Then
                MsgBox("Payable Type Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Payable Type Record")
                Exit Sub
            End If
            'Attempt To lock Record
            If LockRecord(TAPTTable, "Payable Type Record") = False Then
                MsgBox("Payable Type Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Payable Type Record")
                Exit Sub
            End If
        End If

        TAPTTable.PutString("ApCode", TxtApCode.Text.ToString.Trim.ToUpper)
        TAPTTable.PutString("Descript", TxtDescript.Text.ToString)
        TAPTTable.PutString("UserId", iUserId.ToString.Trim)
        TAPTTable.PutDateTime("ChgDate", Now)
        TAPTTable.Post()
        ' Releases the lock taken by LockRecord, or the lock on the newly inserted row.
        TAPTTable.Unlock(TAPTTable.CurrentRow.RowId)
        ' The caller reads the saved code from iRetVal.
        iRetVal = TxtApCode.Text.ToString
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TxtApCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtApCode.Validating
        Dim cTempCode As String = TxtApCode.Text.ToString.Trim.ToUpper

        lAddErr = False
        If cTempCode.ToString.Trim.Length > 0 Then
            cTempCode = FillInSpace(cTempCode.ToString, 20)

            ' A match means the code already exists, so the box is cleared and focus stays in it
            ' for re-entry.
            If TAPTTable.Find("APCODE:" & PrepareStr(cTempCode.ToString), "APTYPE_APCODE", False, False) = True Then
                lAddErr = True
                MsgBox("Payable Type Code Already on File. Please Enter a Unique Payable Type Code!", MsgBoxStyle.Critical, "Payable Type Validation")
                TxtApCode.Clear()
                e.Cancel = True
                Exit Sub
            End If
        Else
            ' A blank code shows an error but does not cancel validation, so focus can leave the
            ' box; lAddErr still blocks the save.
            MsgBox("Blank Payable Type Code. Please Enter a Unique Payable Type!", MsgBoxStyle.Critical, "Payable Type Code Validation")
            lAddErr = True
        End If
    End Sub

End Class
