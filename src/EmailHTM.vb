' Shows a mail form prefilled from constructor arguments and sends one HTML message whose body is
' read from a file. The constructor stores the recipient, two copy addresses, the subject and a
' file name, and Load copies them into the text boxes. The send button disables both buttons and
' runs SendEMailNow. That method reads the server settings from the SYSVALUE table, builds the
' message from the text boxes, sends it and sets the dialog result. Closing the form clears the
' stored strings.
Option Compare Text
Imports System.Data

Public Class EmailHTM
    Private cToEmail As String
    Private cCEmail1 As String
    Private cCEmail2 As String
    Private cSubject As String
    ''' <summary>
    ''' Holds a file name only; SendEMailNow puts ReturnUserDataPath in front of it to find the HTML
    ''' body.
    ''' </summary>
    Private cAttachFile As String

    ''' <summary>
    ''' Each argument is converted with ToString, so a Nothing argument throws here; an empty string
    ''' is accepted and leaves the matching box blank.
    ''' </summary>
    Public Sub New(ByVal cTo As String, ByVal cC1 As String, ByVal cC2 As String, ByVal cSub As String, ByVal cAtt As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cToEmail = cTo.ToString
        cCEmail1 = cC1.ToString
        cCEmail2 = cC2.ToString
        cSubject = cSub.ToString
        cAttachFile = cAtt.ToString
    End Sub

    ''' <summary>
    ''' The text boxes already hold trimmed copies made in Load, so clearing these fields does not
    ''' change what the user sees.
    ''' </summary>
    Private Sub EmailHTM_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cToEmail = Nothing
        cCEmail1 = Nothing
        cCEmail2 = Nothing
        cSubject = Nothing
        cAttachFile = Nothing
        GC.Collect()
    End Sub

    Private Sub EmailHTM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Suppressing the key stops Enter from reaching the focused control after SendKeys has
        ' moved focus on.
        If e.KeyCode = Keys.Enter Then  ' Convert Enter Key to Tab Keys
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True : e.Handled = True
        End If
    End Sub

    Private Sub EmailHTM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(TxtEMailTo, "Send E-Mail TO. Recipients E-Mail Address")
        ToolTip.SetToolTip(TxtCc1, "Copy to E-Mail Addresses: Please enter ; between e-mail addresses.")
        ToolTip.SetToolTip(TxtFrom, "E-Mail Sent By - E-Mail address of Sender.")
        ToolTip.SetToolTip(TxtSubject, "E-Mail Subject")
        ToolTip.SetToolTip(BtnEmail, "Send E-Mail")
        ToolTip.SetToolTip(BtnExit, "Close and Exit E-Mail Screen")

        ' Trim also runs on the saved values, so spaces around the caller's arguments never reach
        ' the boxes.
        TxtEMailTo.Text = cToEmail.ToString.Trim
        TxtSubject.Text = cSubject.ToString.Trim
        TxtFrom.Text = iUserEmail.ToString.Trim

        ' With cC1 = " a@x " and cC2 = "b@y" the box shows "a@x;b@y". If only one is non-blank,
        ' that one is shown alone. If both are blank, the box is left untouched.
        If cCEmail1.ToString.Trim.Length > 0 And cCEmail2.ToString.Trim.Length > 0 Then
            TxtCc1.Text = cCEmail1.ToString.Trim & ";" & cCEmail2.ToString.Trim
        Else
            If cCEmail1.ToString.Trim.Length > 0 Then
                TxtCc1.Text = cCEmail1.ToString.Trim
            End If
            If cCEmail2.ToString.Trim.Length > 0 Then
                TxtCc1.Text = cCEmail2.ToString.Trim
            End If
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub SendEMailNow()
        ' The recipient is checked before any database work, so an empty To box fails without
        ' running a query.
        If TxtEMailTo.Text.ToString.Trim.Length = 0 Then
            MsgBox("Please Enter a Valid Recipient E-Mail Address!",
                   MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Missing TO Email Address")
            Return
        End If

        Cursor.Current = Cursors.WaitCursor
        '***********************************************************************
        Dim cOUserName As String = ""
        Dim cOPassword As String = ""
        Dim cOOutServer As String = ""
        Dim nOSMTPPort As Int32 = 0
        Dim lOSMTP_SSL As Boolean = False
        Dim lOCCReqEmail As Boolean = False
        Dim lTryAgain As Boolean = True
        Dim nCtr As Int32

        Dim oDsSysValue As New DataSet
        Dim SqlCmd As String = "SELECT EMAILSERVER, SMTPUSER, " + "SMTPPASS, SMTPPORT, SMTPSSL, " + "CC_REQEMAIL FROM SYSVALUE"
        ' Repeats the query until Fill succeeds or the user cancels, showing the error after each failed try.
        While lTryAgain
            Try
                ' The adapter is built inside the loop, so each retry gets a fresh command on
                ' TConn, while every try fills the same DataSet.
                Dim oDaSysValue As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(SqlCmd.ToString, TConn)}
                oDaSysValue.Fill(oDsSysValue, "SYSVALUE")
                lTryAgain = False
                oDaSysValue.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    oDsSysValue.Dispose()
                    Cursor.Current = Cursors.Default
                    Return
                End If
            End Try
        End While

        ' Each row overwrites the values from the row before, so the last row's settings win. With
        ' no rows, every setting keeps its default and the empty-server check below stops the
        ' send.
        For nCtr = 0 To oDsSysValue.Tables("SYSVALUE").Rows.Count - 1
            cOOutServer = oDsSysValue.Tables("SYSVALUE").Rows(nCtr)("EMAILSERVER").ToString.Trim
            cOUserName = oDsSysValue.Tables("SYSVALUE").Rows(nCtr)("SMTPUSER").ToString.Trim
            cOPassword = oDsSysValue.Tables("SYSVALUE").Rows(nCtr)("SMTPPASS").ToString.Trim
            nOSMTPPort = CInt(oDsSysValue.Tables("SYSVALUE").Rows(nCtr)("SMTPPORT"))
            lOSMTP_SSL = CBool(oDsSysValue.Tables("SYSVALUE").Rows(nCtr)("SMTPSSL"))
            lOCCReqEmail = CBool(oDsSysValue.Tables("SYSVALUE").Rows(nCtr)("CC_REQEMAIL"))
        Next
        oDsSysValue.Dispose()

        If cOOutServer.ToString.Trim.Length = 0 Then
            MsgBox("No outgoing server name - " + "Please enter your outgoing server name in System Defaults Screen",
                   MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Missing Outgoing Server Name")
            Return
        End If

        If TxtFrom.Text.ToString.Trim.Length = 0 Then
            MsgBox("Please Enter a Valid From E-Mail Address!",
                   MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Missing From Email Address")
            Return
        End If
        Cursor.Current = Cursors.WaitCursor
        ' A stored port of 0 falls back to 25, the standard SMTP port.
        If nOSMTPPort = 0 Then
            nOSMTPPort = 25
        End If

        ' create mail objects
        Dim fromMailAddress = TxtFrom.Text.ToString.Trim
        Dim mail = New Net.Mail.MailMessage()
        Dim smtpClient As Net.Mail.SmtpClient = New Net.Mail.SmtpClient()
        ' Parsing the From address here throws FormatException on a malformed value;
        ' BtnEmail_Click catches it and reports it as an invalid address.
        Dim mailAddress As New Net.Mail.MailAddress(fromMailAddress.ToString)

        Dim nAAtChar As Integer = 0
        Dim lLoopAgain As Boolean = True
        ' The ten padding spaces are removed again by the Trim calls in the split loop, so they
        ' never become part of an address.
        Dim cEMailAddress_1 As String = TxtCc1.Text.ToString.Trim & Space(10)
        Dim cAddThisEMailAddress1 As String = ""
        ' The two parts are joined as plain text, with no separator added between the data path
        ' and the file name.
        Dim cContFileSource As String = ReturnUserDataPath.ToString + cAttachFile.ToString

        ' configure mail server
        smtpClient.Host = cOOutServer.ToString.Trim
        smtpClient.Port = nOSMTPPort

        ' create message
        With mail
            ' configure recipient & sender
            .To.Add(TxtEMailTo.Text.ToString.Trim)
            If TxtFrom.Text.ToString.Trim.Length > 0 Then
                .From = mailAddress
            End If

            If cEMailAddress_1.ToString.Trim.Length > 0 Then
                lLoopAgain = True
                ' This splits on semicolons. For "a@x; ;b@y" it adds a@x, skips the blank middle
                ' piece, then adds b@y once no semicolon is left. A trailing semicolon leaves only
                ' padding, which trims to empty and is skipped.
                Do While lLoopAgain
                    nAAtChar = InStr(cEMailAddress_1.ToString, ";")
                    If nAAtChar > 0 Then
                        cAddThisEMailAddress1 = Mid((cEMailAddress_1.ToString), 1, (nAAtChar - 1))
                        If cAddThisEMailAddress1.ToString.Trim.Length > 0 Then
                            .CC.Add(cAddThisEMailAddress1.ToString.Trim)
                        End If
                        cEMailAddress_1 = Mid((cEMailAddress_1.ToString), (nAAtChar + 1))
                    Else
                        If cEMailAddress_1.ToString.Trim.Length > 0 Then
                            .CC.Add(cEMailAddress_1.ToString.Trim)
                        End If
                        lLoopAgain = False
                        Exit Do
                    End If
                Loop
            End If
            If TxtFrom.Text.ToString.Trim.Length > 0 Then
                ' When CC_REQEMAIL is set, the sender is also copied on the message.
                If lOCCReqEmail = True Then
                    .CC.Add(TxtFrom.Text.ToString.Trim)
                End If
            End If
            .Subject = TxtSubject.Text.ToString.Trim
            Try
                ' The body is read before connecting, so a missing or unreadable file stops the
                ' send and frees both mail objects.
                .Body = System.IO.File.ReadAllText(cContFileSource)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "E-Mail Content File")
                mail.Dispose()
                smtpClient.Dispose()
                Cursor.Current = Cursors.Default
                Return
            End Try
            .IsBodyHtml = True  ' Mark the email as an html email
        End With

        ' SSL and credentials are applied only when both a user name and a password are stored.
        ' Otherwise the message goes to the host and port set above without either.
        If cOPassword.ToString.Trim.Length > 0 And cOUserName.ToString.Trim.Length > 0 Then
            If nOSMTPPort > 0 Then smtpClient.Port = nOSMTPPort
            If lOSMTP_SSL = True Then smtpClient.EnableSsl = True
            smtpClient.Credentials = New System.Net.NetworkCredential(cOUserName.ToString.Trim, cOPassword.ToString.Trim)
        End If
        Try
            ' Execution continues below after both success and failure, so DialogResult is set to
            ' OK after a failed send as well.
            smtpClient.Send(mail)
            MsgBox("E-Mail Sent", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "E-Mail Queued")
        Catch ex As Exception
            MsgBox("There was an error sending the message: " & ex.ToString)
        End Try
        mail = Nothing
        smtpClient.Dispose()
        GC.Collect()
        Cursor.Current = Cursors.Default
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnEmail_Click(sender As Object, e As System.EventArgs) Handles BtnEmail.Click
        ' Both buttons stay disabled while the blocking send runs, which prevents a second click.
        ' Finally turns them back on whatever the outcome. Only FormatException is caught here;
        ' any other exception passes to the caller.
        Me.BtnEmail.Enabled = False
        Me.BtnExit.Enabled = False
        Try
            SendEMailNow()
        Catch ex As FormatException
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Invalid E-Mail Address")
        Finally
            Me.BtnEmail.Enabled = True
            Me.BtnExit.Enabled = True
        End Try
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Exit returns the same OK result as a completed send, so a caller cannot tell the two
        ' apart by DialogResult alone.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
