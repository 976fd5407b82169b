' Windows Forms dialog that composes and sends one e-mail over SMTP. The caller passes the
' recipient, two copy addresses, subject, attachment file name and message through the Friend
' constructor, and Load copies them into the controls. The user can add attachments to a list box
' through a file dialog, remove them with Delete, or open them with a double-click. Sending reads
' server settings from the SYSVALUE table, then builds and sends a MailMessage and sets
' DialogResult to OK. FormClosing clears the stored values.
Option Compare Text

Imports System.Net.WebRequestMethods
Imports Microsoft.Win32
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.Net.Mail
Imports VistaDB.Provider
Imports System.IO

Public Class EMail
    ''' <summary>
    ''' Set only by the Friend constructor; Load calls ToString on each, so they must hold a value
    ''' before the form loads.
    ''' </summary>
    Dim cToEmail As String
    Dim cCEmail1 As String
    Dim cCEmail2 As String
    Dim cSubject As String
    Dim cAttachFile As String
    Dim cMessage As String

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Me.New runs InitializeComponent first so the controls exist; every argument must be
    ''' non-Nothing because ToString is called on it, while empty strings are accepted and skipped
    ''' later.
    ''' </summary>
    Friend Sub New(ByVal cTo As String, ByVal cC1 As String, ByVal cC2 As String, ByVal cSub As String, ByVal cAtt As String, ByVal cMess As String)
        Me.New()
        cToEmail = cTo.ToString
        cCEmail1 = cC1.ToString
        cCEmail2 = cC2.ToString
        cSubject = cSub.ToString
        cAttachFile = cAtt.ToString
        cMessage = cMess.ToString

    End Sub
    ''' <summary>
    ''' Adds each path picked in the multi-select dialog to LstAtt unless an equal trimmed path is
    ''' already listed; under Option Compare Text the match ignores case, so "C:\a.txt" already
    ''' listed makes a pick of "c:\A.TXT" be skipped.
    ''' </summary>
    Private Sub ShowFiles()
        Try
            With OfDialog
                ' The dialog component is reused, so Reset drops settings and file names left from
                ' an earlier call before they are set again.
                .Reset()
                .AddExtension = True
                .CheckFileExists = True
                .CheckPathExists = True
                .DereferenceLinks = True
                .Multiselect = True
                .RestoreDirectory = True
                .ShowHelp = True
                .ShowReadOnly = False
                .Title = "Select Additional File to Attach"
                .ValidateNames = True
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim nCount As Integer = 0
                    Dim lFound As Boolean = False
                    For Each opFile In .FileNames
                        lFound = False
                        For nCount = 0 To LstAtt.Items.Count - 1
                            ' The scan does not stop at the first match; lFound only needs to be
                            ' True once for the file to be skipped.
                            If LstAtt.Items(nCount).ToString.Trim = opFile.ToString.Trim Then lFound = True
                        Next
                        If Not lFound Then
                            LstAtt.Items.Add(opFile.ToString)
                        End If
                    Next opFile
                    nCount = 0
                    lFound = False
                End If
            End With
        Catch ex As Exception
            ' Failures are shown under the form's caption and leave the list as it was after the
            ' last successful add.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK)
        End Try
    End Sub
    ''' <summary>
    ''' Releases the caller's values when the form closes and then forces a garbage collection.
    ''' </summary>
    Private Sub EMail_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cToEmail = Nothing
        cCEmail1 = Nothing
        cCEmail2 = Nothing
        cSubject = Nothing
        cAttachFile = Nothing
        cMessage = Nothing
        GC.Collect()
    End Sub
    Private Sub EMail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus to the next control like Tab everywhere except the message box, where
        ' it must still start a new line; the name is upper-cased before comparing.
        If Me.ActiveControl.Name.ToString.ToUpper <> "TXTMESSAGE" Then
            If e.KeyCode = Keys.Return Then
                SendKeys.Send("{Tab}")
                ' Suppressing the key press keeps the focused control from also acting on the
                ' Enter.
                e.SuppressKeyPress = True
                e.Handled = True
            End If
        End If

    End Sub
    Private Sub EMail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(Me.TxtEMailTo, "Send E-Mail TO. Recipients E-Mail Address")
        ToolTip.SetToolTip(Me.TxtCc1, "Copy to E-Mail Addresses: Please enter ; between e-mail addresses.")
        ToolTip.SetToolTip(Me.TxtFrom, "E-Mail Sent By - E-Mail address of Sender.")
        ToolTip.SetToolTip(Me.ChkReceipt, "Send Receipt Request.")
        ToolTip.SetToolTip(Me.TxtSubject, "E-Mail Subject")
        ToolTip.SetToolTip(Me.TxtMessage, "E-Mail Text Message")
        ToolTip.SetToolTip(Me.LstAtt, "List of Additional files to attach to e-mail. To remove attachment - Click on File Name and Press DELETE Key.")
        ToolTip.SetToolTip(Me.BtnAtt, "Search/Browse hard drives and folders for file to attach")
        ToolTip.SetToolTip(Me.BtnEmail, "Send E-Mail")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit E-Mail Screen")

        Me.TxtEMailTo.Text = cToEmail.ToString.Trim()
        Me.TxtSubject.Text = cSubject.ToString.Trim
        ' The user data path and the passed file name are joined as they are, with no separator
        ' inserted here.
        Me.TxtAttach.Text = (SysFunc.ReturnUserDataPath).ToString + cAttachFile.ToString
        ' The message is replaced by what the signature routine returns for it, and that result is
        ' also kept in cMessage.
        cMessage = SysFunc.ReturnEmailSignature(cMessage.ToString).ToString
        Me.TxtMessage.Text = cMessage.ToString.Trim

        Me.TxtFrom.Text = SysVar.iUserEmail.ToString.Trim
        ' Builds one semicolon-separated copy list: "a@x" and "b@y" give "a@x;b@y", a single
        ' non-blank value is used alone, and two blank values leave the box as the designer set
        ' it.
        If cCEmail1.ToString.Trim.Length > 0 And cCEmail2.ToString.Trim.Length > 0 Then
            Me.TxtCc1.Text = cCEmail1.ToString.Trim() + ";" + cCEmail2.ToString.Trim
        Else
            If cCEmail1.ToString.Trim.Length > 0 Then Me.TxtCc1.Text = cCEmail1.ToString.Trim()
            If cCEmail2.ToString.Trim.Length > 0 Then Me.TxtCc1.Text = cCEmail2.ToString.Trim
        End If

        ' Turns on spell checking while the user types in the message box.
        C1SpellCheck.SetActiveSpellChecking(TxtMessage, True)

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Validates the To and From boxes, loads server settings, builds the message from the controls
    ''' and sends it; each early exit shows a message and returns before anything is sent.
    ''' </summary>
    Private Sub SendEMailNow()
        If Me.TxtEMailTo.Text.ToString.Trim.Length = 0 Then
            MsgBox("Please Enter a Valid Recipient E-Mail Address!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Missing TO Email Address")
            Exit Sub
        End If

        If Me.TxtFrom.Text.ToString.Trim.Length = 0 Then
            MsgBox("Please Enter a Valid From E-Mail Address!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Missing From Email Address")
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        Dim cServerName As String = ""
        Dim cUserName As String = ""
        Dim cPWD As String = ""
        Dim nSMTPPort As Integer = 0
        Dim lUseSSL As Boolean = False
        Dim lCOMTOFields As Boolean = False
        Dim lContinue As Boolean = True
        Dim oDsE As New DataSet
        Dim cSql As String = "SELECT EMAILSERVER, SMTPUSER, SMTPPASS, SMTPPORT, SMTPSSL, CC_REQEMAIL FROM SYSVALUE"
        ' This runs the query once. A failure shows the error and stops the send.
        While lContinue
            Try
                ' Runs on the shared connection SysVar.TConn.
                Dim oAdapter As New VistaDBDataAdapter With {.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)}
                oAdapter.Fill(oDsE, "SYSVALUE")
                lContinue = False
                oAdapter.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "System Defaults Database Connection - SQL Error")
                oDsE.Dispose()
                Cursor.Current = Cursors.Default
                Exit Sub
            End Try
        End While
        ' Every row overwrites the settings, so with several rows the last one wins; with none the
        ' server name stays empty and the check below stops the send.
        For nCnt As Integer = 0 To (oDsE.Tables("SYSVALUE").Rows.Count - 1)
            cServerName = oDsE.Tables("SYSVALUE").Rows(nCnt).Item("EMAILSERVER").ToString.Trim
            cUserName = oDsE.Tables("SYSVALUE").Rows(nCnt).Item("SMTPUSER").ToString.Trim
            cPWD = oDsE.Tables("SYSVALUE").Rows(nCnt).Item("SMTPPASS").ToString.Trim
            nSMTPPort = CType(oDsE.Tables("SYSVALUE").Rows(nCnt).Item("SMTPPORT"), Integer)
            lUseSSL = CType(oDsE.Tables("SYSVALUE").Rows(nCnt).Item("SMTPSSL"), Boolean)
            lCOMTOFields = CType(oDsE.Tables("SYSVALUE").Rows(nCnt).Item("CC_REQEMAIL"), Boolean)
        Next
        oDsE.Dispose()
        If cServerName.ToString.Trim.Length = 0 Then
            Cursor.Current = Cursors.Default
            MsgBox("No outgoing server name - Please enter your outgoing server name in System Defaults Screen", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Missing Outgoing Server Name")
            Exit Sub
        End If
        'SEND EMAIL
        If nSMTPPort = 0 Then nSMTPPort = 25

        Dim cFrom As String = Me.TxtFrom.Text.ToString.Trim
        Dim theMessage As New MailMessage()
        ' The main attachment is added only when a file name was passed in.
        Dim theAttachment As Attachment = Nothing
        Dim theMailClient As New SmtpClient()

        Dim emailAddress As New System.Net.Mail.MailAddress(cFrom.ToString)
        Dim nPos As Integer = 0
        Dim lNoData As Boolean = True
        ' The copy list is split on semicolons below: "a@x;b@y" plus ten spaces yields "a@x"
        ' first, then the remainder "b@y" and spaces has no semicolon and is added trimmed as the
        ' last copy address.
        Dim cString As String = Me.TxtCc1.Text.ToString.Trim + Space(10)
        Dim cCCEmailAddress As String = ""


        Try
        theMailClient.Host = cServerName.ToString.Trim
        theMailClient.Port = nSMTPPort

        With theMessage
            .To.Add(Me.TxtEMailTo.Text.ToString.Trim)
            If Me.TxtFrom.Text.ToString.Trim.Length > 0 Then
                .From = emailAddress
            End If
            ' Trimming removes the added spaces, so a blank copy box skips the split entirely.
            If cString.ToString.Trim.Length > 0 Then
                lNoData = True

                While lNoData
                    ' InStr is 1-based and returns 0 when no semicolon remains, which ends the
                    ' loop.
                    nPos = InStr(cString.ToString, ";", CompareMethod.Text)
                    If nPos > 0 Then
                        cCCEmailAddress = Mid(cString.ToString, 1, nPos - 1)
                        ' Blank pieces from ";;" or a trailing ";" are dropped rather than added.
                        If cCCEmailAddress.ToString.Trim.Length > 0 Then
                            .CC.Add(cCCEmailAddress.ToString.Trim)
                        End If
                        cString = Mid(cString.ToString, nPos + 1)
                    Else
                        If cString.ToString.Trim.Length > 0 Then
                            .CC.Add(cString.ToString.Trim)
                        End If
                        lNoData = False
                        Exit While
                    End If
                End While
            End If
            If Me.TxtFrom.Text.ToString.Trim.Length > 0 Then
                ' When CC_REQEMAIL is set, the sender also receives a copy.
                If lCOMTOFields Then
                    .CC.Add(Me.TxtFrom.Text.ToString.Trim)
                End If
            End If

            .Subject = Me.TxtSubject.Text.ToString.Trim
            .Body = Me.TxtMessage.Text.ToString.Trim

            If Me.ChkReceipt.Checked Then
                ' Asks the recipient's mail client to return a read receipt to the sender address.
                .Headers.Add("Disposition-Notification-To", "<" + cFrom.ToString.Trim + ">")
            End If

            ' The main attachment is taken from the full path shown in TxtAttach, not from the
            ' bare file name.
            If cAttachFile.ToString.Trim.Length > 0 Then .Attachments.Add(New Attachment(Me.TxtAttach.Text.ToString.Trim))

            nPos = 0
            'File Attachments Used
            For nPos = 0 To LstAtt.Items.Count - 1
                ' theAttachment keeps only the last list entry after the loop; every entry is
                ' still added to the message.
                theAttachment = New Attachment(LstAtt.Items(nPos).ToString.Trim)
                .Attachments.Add(theAttachment)
            Next

        End With

        'Use Authentication
        If cPWD.ToString.Trim.Length > 0 And cUserName.ToString.Trim.Length > 0 Then
            ' Credentials and SSL are applied only when both user name and password are non-blank;
            ' without them the mail goes out unauthenticated and without SSL.
            If nSMTPPort > 0 Then theMailClient.Port = nSMTPPort
            If lUseSSL Then theMailClient.EnableSsl = True
            theMailClient.Credentials = New System.Net.NetworkCredential(cUserName.ToString.Trim, cPWD.ToString.Trim)
        End If

        ' Do exception handling when sending mail
            theMailClient.Send(theMessage)
            MsgBox("E-Mail Sent", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "E-Mail Queued")
        Catch ex As Exception
            ' Execution continues after a failure, so the cleanup below still runs and
            ' DialogResult is still set to OK.
            MsgBox("There was an error sending the message: " + ex.ToString)
        End Try

        theMessage.Dispose()
        If theAttachment IsNot Nothing Then theAttachment.Dispose()
        theMailClient.Dispose()
        GC.Collect()
        Cursor.Current = Cursors.Default
        ' Setting DialogResult ends a modal showing of the form.
        Me.DialogResult = Windows.Forms.DialogResult.OK


    End Sub
    ''' <summary>
    ''' Both buttons stay disabled while the send runs and are re-enabled after it returns,
    ''' including after an early exit.
    ''' </summary>
    Private Sub BtnEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEmail.Click
        Me.BtnEmail.Enabled = False
        Me.BtnExit.Enabled = False
        SendEMailNow()
        Me.BtnEmail.Enabled = True
        Me.BtnExit.Enabled = True

    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub BtnAtt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAtt.Click
        ShowFiles()

    End Sub
    Private Sub LstAtt_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstAtt.DoubleClick
        If LstAtt.SelectedIndex >= 0 Then
            ' Opens the selected file with the program associated with it, then brings this form
            ' back into view.
            Process.Start(LstAtt.Items(LstAtt.SelectedIndex).ToString.Trim)
            Me.Show()
        End If
    End Sub
    Private Sub LstAtt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LstAtt.KeyDown
        ' Delete removes the selected attachment; with nothing selected the key is only marked
        ' handled.
        If e.KeyCode = Keys.Delete Then
            e.Handled = True
            If LstAtt.SelectedIndex >= 0 Then
                LstAtt.Items.RemoveAt(LstAtt.SelectedIndex)
            End If
        End If
    End Sub

End Class
