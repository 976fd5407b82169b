Option Compare Text

Imports VistaDB
Imports VistaDB.Engine
Imports VistaDB.DDA

''' <summary>
''' Form for adding or editing one user record in the PASSWD table: login id, password, name,
''' e-mail, a due-list display flag, and thirteen per-area rights held as one character per combo
''' box.
''' </summary>
Public Class UserEdit
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Login id of the record being edited, as passed to the constructor; it is trimmed, uppercased
    ''' and padded to 10 characters before each lookup.
    ''' </summary>
    Dim cUserId As String
    ''' <summary>
    ''' True when the form creates a record, which makes LoadUserRec clear the fields and
    ''' BtnSave_Click call Insert instead of re-finding the row.
    ''' </summary>
    Dim lNewUser As Boolean
    ''' <summary>
    ''' Set by TxtLoginId_Validating when the entered id is blank or already on file; BtnSave_Click
    ''' refuses to save while it is True.
    ''' </summary>
    Dim lAddErr As Boolean
    ''' <summary>
    ''' Opened in UserEdit_Load and closed in UserEdit_FormClosing, so it is only valid between
    ''' those two events.
    ''' </summary>
    Dim TPasswordTable As IVistaDBTable

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' cInit is ignored for a new user and is the id to look up otherwise.
    ''' </summary>
    Friend Sub New(ByVal cInit As String, ByVal lNew As Boolean)
        Me.New()
        cUserId = cInit.ToString
        lNewUser = lNew
    End Sub

    ''' <summary>
    ''' Maps a stored rights character to a combo index: "V" gives 1, "N" gives 2, anything else
    ''' (including an empty string) gives 0; under Option Compare Text "v" and "n" match too.
    ''' ReturnRights is the inverse, so "W" becomes 0 and comes back as "W".
    ''' </summary>
    Private Function RetCmbInd(ByVal cR As String) As Integer
        Dim nRet As Integer = 0

        If cR.ToString = "V" Then
            nRet = 1
        End If
        If cR.ToString = "N" Then
            nRet = 2
        End If
        RetCmbInd = nRet
    End Function

    ''' <summary>
    ''' Fills the controls from the table, or resets them for a new user; it must run after
    ''' TPasswordTable is opened in UserEdit_Load.
    ''' </summary>
    Private Sub LoadUserRec()
        Dim cRights1 As String
        lAddErr = False
        If lNewUser = True Then
            TxtLoginId.Clear()
            TxtPassword.Clear()
            TxtUserName.Clear()
            TxtEmailAddress.Clear()
            ChkDisDueList.Checked = True
            Cmb1.SelectedIndex = 0
            Cmb2.SelectedIndex = 0
            Cmb3.SelectedIndex = 0
            Cmb4.SelectedIndex = 0
            Cmb5.SelectedIndex = 0
            Cmb6.SelectedIndex = 0
            Cmb7.SelectedIndex = 0
            Cmb8.SelectedIndex = 0
            Cmb9.SelectedIndex = 0
            Cmb10.SelectedIndex = 0
            Cmb11.SelectedIndex = 0
            Cmb12.SelectedIndex = 0
            Cmb13.SelectedIndex = 0
        Else
            Cmb1.SelectedIndex = 0
            Cmb2.SelectedIndex = 0
            Cmb3.SelectedIndex = 0
            Cmb4.SelectedIndex = 0
            Cmb5.SelectedIndex = 0
            Cmb6.SelectedIndex = 0
            Cmb7.SelectedIndex = 0
            Cmb8.SelectedIndex = 0
            Cmb9.SelectedIndex = 0
            Cmb10.SelectedIndex = 0
            Cmb11.SelectedIndex = 0
            Cmb12.SelectedIndex = 0
            Cmb13.SelectedIndex = 0
            ' Ids are looked up in the same trimmed, uppercased, 10-character form used by the
            ' validator and the save.
            cUserId = cUserId.ToString.Trim.ToUpper
            If cUserId.ToString.Length < 10 Then
                cUserId = SysFunc.FillInSpace(cUserId.ToString, 10)
            End If
            ' If no row matches, the fields are left as designed and the combos stay at index 0.
            If TPasswordTable.Find("LOGINID:" & SysFunc.PrepareStr(cUserId.ToString), "LOGINID", False, False) = True Then
                TxtLoginId.Text = DBFOpen.GetStrData(TPasswordTable, "LoginId").ToString.Trim
                TxtPassword.Text = DBFOpen.GetStrData(TPasswordTable, "Password").ToString.Trim
                TxtUserName.Text = DBFOpen.GetStrData(TPasswordTable, "UserName").ToString.Trim
                TxtEmailAddress.Text = DBFOpen.GetStrData(TPasswordTable, "EMailAddress").ToString.Trim
                ChkDisDueList.Checked = DBFOpen.GetBooleanData(TPasswordTable, "DisDueList")
                cRights1 = DBFOpen.GetStrData(TPasswordTable, "UserRights").ToString.Trim
                ' Padding to 12 keeps each Mid call within the string; the 13th call reads past a
                ' 12-character string, gets an empty string and so selects index 0. Example:
                ' stored "VN" gives Cmb1 = 1, Cmb2 = 2, all others 0.
                If cRights1.ToString.Length < 12 Then
                    cRights1 = SysFunc.FillInSpace(cRights1.ToString, 12)
                End If
                Cmb1.SelectedIndex = RetCmbInd(Mid(cRights1, 1, 1))
                Cmb2.SelectedIndex = RetCmbInd(Mid(cRights1, 2, 1))
                Cmb3.SelectedIndex = RetCmbInd(Mid(cRights1, 3, 1))
                Cmb4.SelectedIndex = RetCmbInd(Mid(cRights1, 4, 1))
                Cmb5.SelectedIndex = RetCmbInd(Mid(cRights1, 5, 1))
                Cmb6.SelectedIndex = RetCmbInd(Mid(cRights1, 6, 1))
                Cmb7.SelectedIndex = RetCmbInd(Mid(cRights1, 7, 1))
                Cmb8.SelectedIndex = RetCmbInd(Mid(cRights1, 8, 1))
                Cmb9.SelectedIndex = RetCmbInd(Mid(cRights1, 9, 1))
                Cmb10.SelectedIndex = RetCmbInd(Mid(cRights1, 10, 1))
                Cmb11.SelectedIndex = RetCmbInd(Mid(cRights1, 11, 1))
                Cmb12.SelectedIndex = RetCmbInd(Mid(cRights1, 12, 1))
                Cmb13.SelectedIndex = RetCmbInd(Mid(cRights1, 13, 1))
            End If
            ' The login id is the lookup key of an existing row, so it cannot be changed here; a
            ' disabled box also never raises TxtLoginId_Validating.
            TxtLoginId.Enabled = False
            TxtUserName.Focus()
        End If
    End Sub
    Private Sub UserEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Resets the state before releasing the table handle opened in UserEdit_Load.
        cUserId = Nothing
        lAddErr = False
        lNewUser = False
        TPasswordTable.Close()
        TPasswordTable.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so focus moves to the next control, which also fires that control's
    ''' Validating handler; suppressing the key keeps Enter from reaching the focused control.
    ''' </summary>
    Private Sub UserEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub UserEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TPasswordTable = DBFOpen.OpenOneFile("PASSWD")
        ToolTip.SetToolTip(TxtLoginId, "Enter Unique User ID")
        ToolTip.SetToolTip(TxtPassword, "Enter User Password")
        ToolTip.SetToolTip(TxtUserName, "Enter User Name")
        ToolTip.SetToolTip(TxtEmailAddress, "Enter User E-Mail Address - Used for E-Mailing functions")
        ToolTip.SetToolTip(Cmb1, "Select User Rights - Supervisory access")
        ToolTip.SetToolTip(Cmb2, "Select User Rights to All Table Maintenance")
        ToolTip.SetToolTip(Cmb3, "Select User Rights to Parts Inventory")
        ToolTip.SetToolTip(Cmb4, "Select User Rights to Customer Maintenance")
        ToolTip.SetToolTip(Cmb5, "Select User Rights to A/R Adjustments and receipts")
        ToolTip.SetToolTip(Cmb6, "Select User Rights to Invoicing")
        ToolTip.SetToolTip(Cmb7, "Allow User to Re-open Closed Invoices")
        ToolTip.SetToolTip(Cmb8, "Select User Rights to Access reports")
        ToolTip.SetToolTip(Cmb9, "Select User Rights to A/P")
        ToolTip.SetToolTip(Cmb10, "Select User Rights to Work Order")
        ToolTip.SetToolTip(Cmb11, "Select User Rights to Decal Purchase and Maintenance")
        ToolTip.SetToolTip(Cmb12, "Select User Rights to Customer Collection Letters")
        ToolTip.SetToolTip(Cmb13, "Select User Rights to System Maintenance")
        ToolTip.SetToolTip(ChkDisDueList, "Check - Show Customer Outstanding list on main screen. Remove Check to Hide List")
        ToolTip.SetToolTip(BtnSave, "Save User Record and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit User Edit Screen")
        ToolTip.SetToolTip(ChkShow, "Check to view password in readable format")
        ChkShow.Checked = False
        ' Password is masked until ChkShow is checked; login id and password are typed in upper
        ' case, matching the uppercase values written on save.
        TxtPassword.PasswordChar = "*"
        TxtLoginId.CharacterCasing = CharacterCasing.Upper
        TxtPassword.CharacterCasing = CharacterCasing.Upper
        TxtEmailAddress.CharacterCasing = CharacterCasing.Lower
        ' Loading happens only after the table is open and casing is set.
        Call LoadUserRec()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' An empty iRetVal with DialogResult.No tells the caller nothing was saved; setting
        ' DialogResult closes a modally shown form.
        iRetVal = ""
        DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    ''' <summary>
    ''' Combo index to rights character: 1 gives "V", 2 gives "N", and 0, -1 (no selection) or any
    ''' other index give "W".
    ''' </summary>
    Private Function ReturnRights(ByVal nInd As Integer) As String
        Dim cR As String
        cR = "W"
        If nInd = 1 Then cR = "V"
        If nInd = 2 Then cR = "N"
        ReturnRights = cR.ToString
    End Function

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim cR As String
        cR = ""

        ' Blocks saving after a failed id check, such as a duplicate or a blank id.
        If lAddErr = True Then
            MsgBox("Error in User ID.  Please Re-Enter User ID", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Add New User Id")
            Exit Sub
        End If

        ' Builds a 13-character rights string in combo order, e.g. indexes 1, 2, then eleven 0s
        ' give "VNWWWWWWWWWWW".
        cR = cR.ToString & ReturnRights(Cmb1.SelectedIndex)
        cR = cR.ToString & ReturnRights(Cmb2.SelectedIndex)
        cR = cR.ToString & ReturnRights(Cmb3.SelectedIndex)
        cR = cR.ToString & ReturnRights(Cmb4.SelectedIndex)
        cR = cR.ToString & ReturnRights(Cmb5.SelectedIndex)
        cR = cR.ToString & ReturnRights(Cmb6.SelectedIndex)
        cR = cR.ToString & ReturnRights(Cmb7.SelectedIndex)
        cR = cR.ToString & ReturnRights(Cmb8.SelectedIndex)
        cR = cR.ToString & ReturnRights(Cmb9.SelectedIndex)
        cR = cR.ToString & ReturnRights(Cmb10.SelectedIndex)
        cR = cR.ToString & ReturnRights(Cmb11.SelectedIndex)
        cR = cR.ToString & ReturnRights(Cmb12.SelectedIndex)
        cR = cR.ToString & ReturnRights(Cmb13.SelectedIndex)

        If lNewUser = True Then    ' New Record
            ' Insert starts a new row that the PutString calls below fill and Post commits.
            TPasswordTable.Insert()
        Else
            cUserId = cUserId.ToString.Trim.ToUpper
            If cUserId.ToString.Length < 10 Then
                cUserId = SysFunc.FillInSpace(cUserId.ToString, 10)
            End If
            ' The row is found again, not reused from LoadUserRec, because the table cursor may
            ' have moved, for example during validation lookups.
            If TPasswordTable.Find("LOGINID:" & SysFunc.PrepareStr(cUserId.ToString), "LOGINID", False, False) = True Then
                ' On a failed lock the save stops with nothing written.
                If DBFOpen.LockRecord(TPasswordTable, "User Login record") = False Then
                    MsgBox("User Record Locked by another.  Cannot Save record.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Save Changes to User Record")
                    Exit Sub
                End If
            Else
                MsgBox("User Record not found.  Cannot Save record.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Save Changes to User Record")
                Exit Sub
            End If
        End If

        ' The password is stored trimmed and uppercased, so a mixed-case entry shown with ChkShow
        ' is saved in upper case.
        TPasswordTable.PutString("LoginId", TxtLoginId.Text.ToString.Trim.ToUpper)
        TPasswordTable.PutString("UserName", TxtUserName.Text.ToString)
        TPasswordTable.PutString("Password", TxtPassword.Text.ToString.Trim.ToUpper)
        TPasswordTable.PutString("UserRights", cR.ToString.ToUpper)
        TPasswordTable.PutString("EMailAddress", TxtEmailAddress.Text.ToString.Trim)
        TPasswordTable.PutBoolean("DisDueList", ChkDisDueList.Checked)
        TPasswordTable.Post()
        ' Releases the row for both inserted and edited records once the post is done.
        TPasswordTable.Unlock(TPasswordTable.CurrentRow.RowId)
        ' If the edited user is the one currently logged in (iUserId), the session globals are
        ' refreshed so the new rights and settings take effect without logging in again;
        ' DisDueList is read back from the posted row.
        If iUserId.ToString.Trim = TxtLoginId.Text.ToString.Trim Then
            iUserName = TxtUserName.Text.ToString.Trim
            iPassword = TxtPassword.Text.ToString.Trim
            iUserEmail = TxtEmailAddress.Text.ToString.Trim
            iUserRight = cR.ToString.ToUpper
            iDispCustBalance = DBFOpen.GetBooleanData(TPasswordTable, "DisDueList")
        End If
        ' The saved login id is passed back to the caller through iRetVal alongside
        ' DialogResult.OK.
        iRetVal = TxtLoginId.Text.ToString.Trim
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Rejects an empty id or one already on file. A duplicate clears the box and cancels, keeping
    ''' focus here; a blank id only shows a message and sets lAddErr, so focus may leave but saving
    ''' stays blocked.
    ''' </summary>
    Private Sub TxtLoginId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtLoginId.Validating
        Dim cPassword As String
        cPassword = TxtLoginId.Text.ToString.Trim.ToUpper
        lAddErr = False
        If cPassword.ToString.Length > 0 Then
            If cPassword.ToString.Length < 10 Then
                cPassword = SysFunc.FillInSpace(cPassword.ToString, 10)
            End If
            If TPasswordTable.Find("LOGINID:" & SysFunc.PrepareStr(cPassword.ToString), "LOGINID", False, False) = True Then
                lAddErr = True
                MsgBox("User Id Already on File. Please Enter a Unique User ID!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "User Id Validation")
                TxtLoginId.Clear()
                e.Cancel = True
            End If
        Else
            MsgBox("Blank User Id. Please Enter a Unique User ID!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "User Id Validation")
            lAddErr = True
        End If
    End Sub

    ''' <summary>
    ''' When the first combo is left at index 0, every other rights combo is forced to index 0 as
    ''' well, so the saved string becomes thirteen "W" characters.
    ''' </summary>
    Private Sub Cmb1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Cmb1.Validating
        If Cmb1.SelectedIndex = 0 Then
            Cmb2.SelectedIndex = 0
            Cmb3.SelectedIndex = 0
            Cmb4.SelectedIndex = 0
            Cmb5.SelectedIndex = 0
            Cmb6.SelectedIndex = 0
            Cmb7.SelectedIndex = 0
            Cmb8.SelectedIndex = 0
            Cmb9.SelectedIndex = 0
            Cmb10.SelectedIndex = 0
            Cmb11.SelectedIndex = 0
            Cmb12.SelectedIndex = 0
            Cmb13.SelectedIndex = 0
        End If
    End Sub

    Private Sub ChkShow_CheckedChanged(sender As Object, e As EventArgs) Handles ChkShow.CheckedChanged
        If ChkShow.Checked = True Then
            ' Nothing as a Char is the null character, which shows the password as plain text.
            TxtPassword.PasswordChar = Nothing
        Else
            TxtPassword.PasswordChar = "*"
        End If
    End Sub

    Private Sub UserEdit_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.Show()
    End Sub
End Class
