' Edits the outgoing e-mail settings kept in the first row of the system values table. On load,
' the form sets its tooltips, forces the server name to lower case and calls LoadSysRec to copy
' the stored values into the controls. Save goes back to that first row, locks it, writes every
' field, posts the row and then unlocks it. Both buttons close the dialog by setting DialogResult.
' While the form is open, pressing Enter moves focus to the next control.
Imports VB = Microsoft.VisualBasic
Public Class FrmSMTP
#Region "Load System Values Data"
    Private Sub LoadSysRec()

        ' An empty table gets one blank row, inserted and posted, so that First() and the reads
        ' below always have a record to work on.
        If SysVar.TSysValueTable.RowCount = 0 Then
            SysVar.TSysValueTable.Insert()
            SysVar.TSysValueTable.Post()
        End If

        'Load System Record data
        SysVar.TSysValueTable.First()

        ' Each string value is trimmed, which drops any padding stored with the field.
        TxtSMTPUser.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "SmtpUser").ToString.Trim
        TxtSMTPPass.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "SmtpPass").ToString.Trim
        TxtEMailServer.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "EMailServer").ToString.Trim
        ChkSmtpSSL.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "SmtpSSl")
        ' The stored port is read as an Int32 straight into the numeric control.
        C1NSmTpPort.Value = DBFOpen.GetInt32Data(SysVar.TSysValueTable, "SMTPPort")
        TxtEmailAddress.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "TxtEMailAddress").ToString.Trim

        TxtEMailServer.Focus()

    End Sub

#End Region

#Region "E-Mail SMTP Server Settings Save Button"

    Private Sub FrmSMTP_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect()
    End Sub

    'e-mail SMTP Server Settings Form - default Keyboard action Enter Key is same as Tab
    Private Sub FrmSMTP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Enter is turned into a Tab keystroke, and SuppressKeyPress stops the Enter itself from
        ' reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
            Exit Sub
        End If

    End Sub

    Private Sub FrmSMTP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(TxtSMTPUser, "Enter SMTP or E-Mail account User Name - if your e-mail server requires user name and password for outgoing e-mail")
        ToolTip.SetToolTip(TxtSMTPPass, "Enter SMTP or E-Mail account password - if your e-mail server requires user name and password for outgoing e-mail")
        ToolTip.SetToolTip(TxtEMailServer, "Enter Company E-Mail Server Name or SMTP address")
        ToolTip.SetToolTip(C1NSmTpPort, "Enter outgoing SMTP Port number")
        ToolTip.SetToolTip(ChkSmtpSSL, "Check if your e-mail server requires SSL authentication")
        ToolTip.SetToolTip(TxtEmailAddress, "Enter E-Mail address to use for Texting - SMS receiver can reply to this number")
        ToolTip.SetToolTip(BtnSave, "Save System E-Mail Server Defaults and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit System E-Mail Defaults Screen")

        'e-mail SMTP server name to lower letter
        TxtEMailServer.CharacterCasing = CharacterCasing.Lower

        'Populate e-mail server settings from the system record
        LoadSysRec()


    End Sub

    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Cancel writes nothing but returns the same OK result as Save.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        ' Save System Record
        SysVar.TSysValueTable.First()

        ' Fields are written only when the lock succeeds; if it fails, the dialog still closes
        ' below and nothing is saved.
        If DBFOpen.LockRecord(SysVar.TSysValueTable, "System Defaults Record") Then

            'Save system values
            SysVar.TSysValueTable.PutString("EmailServer", TxtEMailServer.Text.ToString.Trim)
            SysVar.TSysValueTable.PutString("SMTPUser", TxtSMTPUser.Text.ToString.Trim)
            SysVar.TSysValueTable.PutString("SMTPPass", TxtSMTPPass.Text.ToString.Trim)
            SysVar.TSysValueTable.PutBoolean("SmtpSSL", ChkSmtpSSL.Checked)
            SysVar.TSysValueTable.PutInt32("SMTPPort", CInt(C1NSmTpPort.Value))
            SysVar.TSysValueTable.PutString("TxtEMailAddress", TxtEmailAddress.Text.ToString.Trim)
            SysVar.TSysValueTable.Post()
            ' The row is posted before it is unlocked, so the changes are stored while the lock is
            ' still held.
            SysVar.TSysValueTable.Unlock(SysVar.TSysValueTable.CurrentRow.RowId)
        End If

        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

#End Region


End Class
