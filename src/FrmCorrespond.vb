' Records one piece of customer correspondence: an SMS text sent as e-mail through the carrier's
' gateway, an e-mail to the customer's addresses, or a note that is only saved. Load opens the
' CUSTMSG table, then LoadMsgDisplayData reads the customer record and shows the existing message
' when an id above zero was passed. VIEW mode makes the form read-only. The Send button checks
' contact data for the chosen type, sends, and only on success inserts a new CUSTMSG row and
' closes with OK and the new id in SysVar.iRetNum. Option Compare Text makes the string
' comparisons here, such as cMode = "VIEW" and the Select Case on message type, ignore case.
Option Compare Text

Imports System.ComponentModel
Imports System.Net.Mail


Public Class FrmCorrespond

    ''' <summary>
    ''' Trimmed, upper-cased customer key used for the customer lookup and written to Cust_Id of
    ''' each saved row.
    ''' </summary>
    Private cCustId As String
    ''' <summary>
    ''' Id of an existing CUSTMSG row to display; zero or less means nothing is loaded.
    ''' </summary>
    Private nCustMsgId As Long
    ''' <summary>
    ''' "VIEW" makes the form read-only; any other value allows sending or saving.
    ''' </summary>
    Private cMode As String
    ''' <summary>
    ''' Gateway suffix from the provider lookup, kept only when it begins with "@", otherwise empty;
    ''' appended to cCellNum to form the SMS address.
    ''' </summary>
    Private cCellServer As String
    Private cCellNum As String
    ''' <summary>
    ''' Opened in Load before LoadMsgDisplayData reads it, and closed and disposed in FormClosing.
    ''' </summary>
    Private TMSGTable As VistaDB.DDA.IVistaDBTable
    ''' <summary>
    ''' Cleared by SetupSMSText before the pieces go out and set by SendSMSText on any failed piece,
    ''' so one failure makes the whole SMS report failure.
    ''' </summary>
    Private lSMSFailed As Boolean

    ''' <summary>
    ''' Calling ToString on a Nothing customer or mode argument throws, so callers must pass both
    ''' strings.
    ''' </summary>
    Public Sub New(ByVal cCust As String, ByVal nId As Long, ByVal cM As String)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        cCustId = cCust.ToString.Trim.ToUpper
        cMode = cM.ToString.Trim.ToUpper
        nCustMsgId = nId

        'Add any initialization after the InitializeComponent() call
    End Sub


    ''' <summary>
    ''' Blanks SysVar.iStrData first so only a value the lookup writes is copied back. Only the code
    ''' box is filled here; the message text is filled when the code box's Validating handler runs.
    ''' </summary>
    Private Sub LookSMS()
        Dim fLookup As LookMsg
        SysVar.iStrData = " "
        fLookup = New LookMsg(TxtTxtMsgCode.Text.ToString)
        If fLookup.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtTxtMsgCode.Text = SysVar.iStrData.ToString
        End If
        fLookup.Dispose()
    End Sub


    Private Sub LoadMsgDisplayData()
        Dim k1 As String

        cCellServer = ""
        cCellNum = ""

        ' If the customer is not found, the labels keep their designer text and both cell fields
        ' stay empty, so SMS sending is refused later.
        If SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(cCustId.ToString), "CUSTOMER_CUSTID", False, False) = True Then
            LblCustName.Text = cCustId.ToString.Trim & "   " & DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString.Trim
            LblCell.Text = SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TCustomerTable, "CellNo").ToString)
            LblCellProvider.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "CellProvider").ToString.Trim
            LblContact.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Contact").ToString.Trim
            LblEmail.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "EMail").ToString.Trim
            LblEMail2.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Email2").ToString.Trim
            LblEMail3.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "EMail3").ToString.Trim
            LblPhone.Text = SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TCustomerTable, "Phone").ToString)
            k1 = DBFOpen.GetStrData(SysVar.TCustomerTable, "CellProvider").ToString.Trim
            If k1.ToString.Trim.Length > 0 Then
                ' The provider name is padded to 20 characters before the CELLPROV lookup of its
                ' ATSMTP value; the padded form is what the lookup is given.
                k1 = SysFunc.FillInSpace(k1.ToString, 20)
                cCellServer = DBFOpen.ReturnNameOrDecription("CELLPROV", "CELLPROVIDER", k1.ToString, "ATSMTP", "").ToString.Trim
                If cCellServer.ToString.Trim.Length > 0 Then
                    ' A gateway value without a leading "@" is cleared, which later blocks SMS
                    ' sending.
                    If Mid(cCellServer.ToString, 1, 1) <> "@" Then
                        cCellServer = ""
                    End If
                End If
            End If
            cCellNum = DBFOpen.GetStrData(SysVar.TCustomerTable, "CellNo").ToString.Trim
            ' A cell number of four characters or fewer, such as "555", clears both the number and
            ' the gateway, so SMS cannot be sent.
            If cCellNum.ToString.Trim.Length <= 4 Then
                cCellNum = ""
                cCellServer = ""
            End If
        End If

        TxtMessage.Text = ""
        TxtTxtMsgCode.Text = ""

        If nCustMsgId > 0 Then
            If TMSGTable.Find("CUSTMSGID:" & nCustMsgId, "CUSTMSG_CUSTMSGID", False, False) = True Then
                TxtMessage.Text = DBFOpen.GetStrData(TMSGTable, "MsgText").ToString.Trim
                ' FindStringExact returns -1 when the stored type is not in the list, which leaves
                ' no type selected.
                CmbMsgType.SelectedIndex = CmbMsgType.FindStringExact(DBFOpen.GetStrData(TMSGTable, "MsgType").ToString.Trim)
                LblChars.Text = "Number Used: " & TxtMessage.Text.ToString.Trim.Length
            End If
        End If

        ' In VIEW mode the loaded message can only be read. Exit is centred by hand: a form 400
        ' pixels wide puts its left edge at 200 - 47 = 153.
        If cMode = "VIEW" Then
            CmbMsgType.Enabled = False
            TxtMessage.Enabled = False
            TxtTxtMsgCode.Enabled = False
            BtnSend.Visible = False
            BtnExit.Text = "E&xit"
            BtnExit.Left = CInt((Me.Width / 2) - (47))
            ToolTip.SetToolTip(BtnExit, "Close and Exit Customer Correspondence Screen")
            Me.Text = "View Customer Correspondence"
        Else
            ' Outside VIEW mode the first type is always selected, replacing any type read from a
            ' loaded message, and this fires SelectedValueChanged to set the Send button text.
            CmbMsgType.SelectedIndex = 0
            CmbMsgType.Focus()
        End If
    End Sub

    Private Sub FrmCorrespond_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        cCustId = Nothing
        nCustMsgId = Nothing
        cMode = Nothing
        cCellServer = Nothing
        cCellNum = Nothing

        ' Releases the CUSTMSG table that Load opened; the form owns it for its whole life.
        TMSGTable.Close()
        TMSGTable.Dispose()

        GC.Collect()
    End Sub

    Private Sub FrmCorrespond_KeyDown(ByVal sender As Object,
                               ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter moves to the next control like Tab everywhere except the message box, where Enter
        ' must still start a new line.
        If Me.ActiveControl.Name.ToString.ToUpper <> "TXTMESSAGE" Then
            If e.KeyCode = Keys.Enter Then
                SendKeys.Send("{Tab}")
                e.SuppressKeyPress = True
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub FrmCorrespond_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The table must be open before LoadMsgDisplayData, which searches it for the existing
        ' message.
        TMSGTable = DBFOpen.OpenOneFile("CUSTMSG")
        ToolTip.SetToolTip(TxtTxtMsgCode, "Select Message to send. Enter SMS Message ID or Press F5 or Double Click to Search / Select from SMS message list")
        ToolTip.SetToolTip(TxtMessage, "Text Message or Notes - SMS Limit to 160 characters")
        ToolTip.SetToolTip(BtnSend, "Send and Save Correspondence Text")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Customer Correspondence Text Screen")

        TxtTxtMsgCode.Text = ""
        LblChars.Text = "Number Used: " & TxtMessage.Text.ToString.Trim.Length

        ' Presets the return id to the original message id, so a caller reading SysVar.iRetNum
        ' after Exit sees the id it passed in.
        SysVar.iRetNum = nCustMsgId

        LoadMsgDisplayData()


        C1SpellCheck.SetActiveSpellChecking(TxtMessage, True)


        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' No tells the caller that nothing was saved.
        Me.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    ''' <summary>
    ''' Works in two passes. The first refuses SMS without a cell number and gateway, and e-mail
    ''' without any of the three addresses. The second asks for confirmation and sends, while NOTES
    ''' saves without sending. A type matching none of the cases leaves lSent False, so no row is
    ''' written.
    ''' </summary>
    Private Sub BtnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSend.Click

        Dim k2 As String
        Dim lSent As Boolean
        Dim nNewId As Long


        k2 = (CmbMsgType.Text.ToString.Trim)

        lSent = True

        Select Case k2.ToString
            Case "SMS TEXT"
                If cCellNum.ToString.Trim.Length = 0 Or cCellServer.ToString.Trim.Length = 0 Then
                    MsgBox("NO Cellular Number and or Cellular Server on file for Customer! Cannot Send SMS Text.", MsgBoxStyle.Critical, "Send SMS Text")
                    lSent = False
                End If
            Case "E-MAIL"
                If (LblEmail.Text.ToString.Trim.Length = 0 And LblEMail2.Text.ToString.Trim.Length = 0 And LblEMail3.Text.ToString.Trim.Length = 0) Then
                    MsgBox("NO E-Mail address on file for Customer! Cannot Send E-Mail.", MsgBoxStyle.Critical, "Send E-Mail")
                    lSent = False
                End If
        End Select

        If lSent Then
            ' lSent is reused: from here on it is True only when the send succeeded or the type is
            ' NOTES.
            lSent = False
            Select Case k2.ToString
                Case "SMS TEXT"
                    If MsgBox("Send SMS Text message?", MsgBoxStyle.YesNo, "Send SMS Text Message to Customer") = MsgBoxResult.Yes Then
                        lSent = SetupSMSText()
                    End If
                Case "E-MAIL"
                    If MsgBox("Send E-Mail?", MsgBoxStyle.YesNo, "Send E-Mail to Customer") = MsgBoxResult.Yes Then
                        lSent = SendEmailNowToCust()
                    End If
                Case "NOTES"
                    lSent = True
            End Select


            ' Reset before the insert, so on failure the caller still gets the original id rather
            ' than a new one.
            SysVar.iRetNum = nCustMsgId
            If lSent Then
                ' The new row takes the next id from ReturnNextInt64Id and is stamped with the
                ' current time in both MsgDate and ChgDate and with the logged-in user; the posted
                ' row is then unlocked by its RowId.
                nNewId = SysFunc.ReturnNextInt64Id("CUSTMSG", "CUSTMSGID")
                TMSGTable.Insert()
                TMSGTable.PutInt64("CustMsgId", nNewId)
                TMSGTable.PutString("Cust_Id", cCustId.ToString.Trim)
                TMSGTable.PutDateTime("MsgDate", Now())
                TMSGTable.PutString("MsgType", k2.ToString.Trim)
                TMSGTable.PutString("MsgText", TxtMessage.Text.ToString.Trim)
                TMSGTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
                TMSGTable.PutDateTime("ChgDate", Now())
                TMSGTable.Post()
                TMSGTable.Unlock(TMSGTable.CurrentRow.RowId)
                SysVar.iRetNum = nNewId
            End If
            If lSent Then
                ' Setting DialogResult closes the modal form with OK. On any failure the form
                ' stays open so the user can correct the input or exit.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        End If

    End Sub

    Private Sub TxtMessage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMessage.TextChanged
        ' Counts the trimmed text, so leading and trailing spaces are not included in the number
        ' shown.
        LblChars.Text = "Number Used: " & TxtMessage.Text.ToString.Trim.Length
    End Sub

    Private Sub TxtTxtMsgCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTxtMsgCode.DoubleClick
        LookSMS()
    End Sub

    Private Sub TxtTxtMsgCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTxtMsgCode.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookSMS()
        End If
    End Sub

    ''' <summary>
    ''' The typed code is upper-cased and padded to 20 characters before the TXTMSG lookup. A found
    ''' text replaces the message body. An unknown code shows an error and blanks the code box, but
    ''' e.Cancel is not set, so focus still moves on.
    ''' </summary>
    Private Sub TxtTxtMsgCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtTxtMsgCode.Validating
        Dim k As String

        k = TxtTxtMsgCode.Text.ToString.Trim.ToUpper

        If k.ToString.Trim.Length > 0 Then
            k = SysFunc.FillInSpace(k.ToString, 20)
            k = DBFOpen.ValidateIDReturnNameOrDecription("TXTMSG", "TXTMSGCODE", k.ToString, "TEXTMESSAGE", "").ToString.Trim
            If k.ToString.Trim.Length > 0 Then
                TxtMessage.Text = k.ToString.Trim
            Else
                MsgBox("SMS Message ID Not on File!", MsgBoxStyle.Critical, "SMS Message ID Validation")
                TxtTxtMsgCode.Text = ""
            End If
        End If

    End Sub

    Private Sub CmbMsgType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbMsgType.SelectedValueChanged
        ' NOTES has no stored SMS text to pick, so the code box is disabled and the button becomes
        ' Save.
        If CmbMsgType.Text.ToString.Trim.ToUpper = "NOTES" Then
            TxtTxtMsgCode.Enabled = False
            BtnSend.Text = "&Save"
            ToolTip.SetToolTip(BtnSend, "Save Correspondence Text")
        Else
            TxtTxtMsgCode.Enabled = True
            BtnSend.Text = "&Send"
            ToolTip.SetToolTip(BtnSend, "Send and Save Correspondence Text")
        End If
    End Sub

    ''' <summary>
    ''' Each guard shows its own message and returns False before anything is sent. The gateway is
    ''' checked again for an "@", and the sender address and server from the system values table
    ''' must be present.
    ''' </summary>
    Private Function SetupSMSText() As Boolean

        Dim cMsg As String

        If cCellServer.ToString.Trim.Length <= 0 Then
            MsgBox("No Cellular Server on File", MsgBoxStyle.Critical, "Cellular Server Information")
            SetupSMSText = False
            Exit Function
        End If

        If InStr(cCellServer.ToString, "@") <= 0 Then
            MsgBox("Error in Cellular Server Name", MsgBoxStyle.Critical, "Cellular Server Information")
            SetupSMSText = False
            Exit Function
        End If

        If cCellNum.ToString.Trim.Length = 0 Then
            MsgBox("Customer Cellular Number and Cell Server not Set", MsgBoxStyle.Critical, "Cell Server and Number Validation")
            SetupSMSText = False
            Exit Function
        End If

        If TxtMessage.Text.ToString.Trim.Length = 0 Then
            MsgBox("No Message to transmit", MsgBoxStyle.Critical, "No Message")
            SetupSMSText = False
            Exit Function
        End If

        If DBFOpen.GetStrData(SysVar.TSysValueTable, "TxtEmailAddress").ToString.Trim.Length = 0 Then
            MsgBox("No SMS return E-Mail address", MsgBoxStyle.Critical, "Return E-Mail Address Required")
            SetupSMSText = False
            Exit Function
        End If

        If DBFOpen.GetStrData(SysVar.TSysValueTable, "EMailServer").ToString.Trim.Length = 0 Then
            MsgBox("E-Mail server address required", MsgBoxStyle.Critical, "E-Mail Server address Required")
            SetupSMSText = False
            Exit Function
        End If

        cMsg = TxtMessage.Text.ToString.Trim
        lSMSFailed = False

        If cCellNum.ToString.Length > 0 Then

            Dim lSend As Boolean = True

            ' Splits the trimmed message into pieces of at most 140 characters. For 300
            ' characters: piece one is characters 1 to 140. The remaining 160 get 18 spaces in
            ' front (178), so piece two is those spaces plus characters 141 to 262. The last 38
            ' characters get two more prefixes (74) and go out last. SendSMSText trims each body,
            ' so the spaces are removed and only shift the split points.
            While lSend

                If cMsg.ToString.Length > 140 Then

                    SendSMSText(Mid(cMsg.ToString, 1, 140))
                    cMsg = Mid(cMsg.ToString, 141)
                    cMsg = "                  " & cMsg.ToString

                Else

                    If cMsg.ToString.Length > 0 Then
                        cMsg = "                  " & cMsg.ToString
                        SendSMSText(cMsg.ToString)
                    End If

                    lSend = False

                End If

            End While

        End If

        ' A failed piece does not stop later pieces; the result is False if any piece failed.
        SetupSMSText = Not lSMSFailed

    End Function

    ''' <summary>
    ''' Sends one piece by SMTP to the cell number followed by the gateway suffix. The sender is the
    ''' system SMS return address. A port of 0 means 25. Errors are shown here and flagged in
    ''' lSMSFailed for the caller.
    ''' </summary>
    Private Sub SendSMSText(ByVal cMsg As String)

        Dim lcServer As String = ""
        Dim lcFromAddress As String = ""
        Dim lcToAddress As String = cCellNum.ToString
        Dim lcUserName As String = ""
        Dim lcPassword As String = ""
        Dim lnPort As Integer = 0

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Moves to the first row of the system values table so every setting below is read from
        ' that row.
        SysVar.TSysValueTable.First()

        lcFromAddress = DBFOpen.GetStrData(SysVar.TSysValueTable, "TxtEmailAddress").ToString.Trim
        lcServer = DBFOpen.GetStrData(SysVar.TSysValueTable, "EMailServer").ToString.Trim
        lcUserName = DBFOpen.GetStrData(SysVar.TSysValueTable, "SMTPUser").ToString.Trim
        lcPassword = DBFOpen.GetStrData(SysVar.TSysValueTable, "SMTPPass").ToString.Trim
        lnPort = DBFOpen.GetInt32Data(SysVar.TSysValueTable, "SmTpPort")

        ' The recipient is the trimmed cell number followed directly by the gateway suffix, such
        ' as "5551234567" plus "@gateway".
        lcToAddress = lcToAddress.ToString.Trim & cCellServer.ToString.Trim

        If lnPort = 0 Then
            lnPort = 25
        End If

        Dim Message As New MailMessage()
        Dim smtp As New SmtpClient(lcServer.ToString, lnPort)
        Dim ToAddress As New MailAddress(lcFromAddress.ToString)


        With Message
            .To.Add(lcToAddress.ToString)
            .From = ToAddress
            .Subject = "Status"
            .IsBodyHtml = False
            .Body = cMsg.ToString.Trim
        End With
        ' Credentials, SSL and the port reassignment are applied only when both user name and
        ' password are set. Otherwise the client uses only the server and the port given to its
        ' constructor.
        If lcPassword.ToString.Trim.Length > 0 And lcUserName.ToString.Trim.Length > 0 Then
            If DBFOpen.GetInt32Data(SysVar.TSysValueTable, "SmtpPort") > 0 Then
                smtp.Port = lnPort
            End If
            If DBFOpen.GetBooleanData(SysVar.TSysValueTable, "SmtpSSL") Then
                smtp.EnableSsl = True
            End If
            smtp.Credentials = New System.Net.NetworkCredential(lcUserName.ToString.Trim, lcPassword.ToString.Trim)
        End If
        Try
            smtp.Send(Message)

        Catch ex As Exception
            MsgBox("There was an error sending the message: " & ex.Message)
            lSMSFailed = True
        End Try

        Message.Dispose()
        lcServer = Nothing
        lcFromAddress = Nothing
        smtp.Dispose()
        smtp = Nothing
        ToAddress = Nothing
        lcPassword = Nothing
        lcUserName = Nothing
        lcToAddress = Nothing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Sends the message body to the customer with the logged-in user's address as sender and
    ''' returns True only after Send returns without an exception. Every early exit, and the
    ''' exception path, leaves the default False.
    ''' </summary>
    Private Function SendEmailNowToCust() As Boolean
        Dim cServer As String = ""

        Dim lcFromAddress As String = ""
        Dim lcToAddress As String = ""
        Dim lcPassword As String = ""
        Dim lcUserName As String = ""
        Dim lnPort As Integer = 0
        Dim Message As New MailMessage()
        Dim smtp As SmtpClient
        Dim ToAddress As MailAddress
        Dim cToSendAddress As String = ""
        Dim cCCSendAddress As String = ""
        Dim cCCRSendAddress As String = ""

        ' Moves to the first row of the system values table so the server and SMTP settings are
        ' read from it.
        SysVar.TSysValueTable.First()
        cServer = DBFOpen.GetStrData(SysVar.TSysValueTable, "EMailServer").ToString.Trim

        If cServer.ToString.Trim.Length = 0 Then
            MsgBox("No outgoing server name - Please enter your outgoing server name in System Defaults Screen", MsgBoxStyle.Critical, "Missing Outgoing Server Name")
            SendEmailNowToCust = False
            cServer = Nothing
            Exit Function
        End If

        ' The sender is the current user's own e-mail address, not the system SMS return address
        ' that SetupSMSText requires.
        lcFromAddress = SysVar.iUserEmail.ToString.Trim

        If lcFromAddress.ToString.Trim.Length = 0 Then
            MsgBox("Please Enter a Valid From (Return) E-Mail Address!", MsgBoxStyle.Critical, "Missing From E-mail Address")
            SendEmailNowToCust = False
            cServer = Nothing
            Exit Function
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        lcPassword = DBFOpen.GetStrData(SysVar.TSysValueTable, "SMTPPass").ToString.Trim
        lcUserName = DBFOpen.GetStrData(SysVar.TSysValueTable, "SMTPUser").ToString.Trim
        lnPort = DBFOpen.GetInt32Data(SysVar.TSysValueTable, "SmTpPort")

        If lnPort = 0 Then
            lnPort = 25
        End If

        ' The client is built on port 25. The configured port is applied only in the credentials
        ' branch below, so without a user name and password port 25 is used whatever port is
        ' configured.
        smtp = New SmtpClient(cServer.ToString, 25)

        ToAddress = New MailAddress(lcFromAddress.ToString)

        ' The first non-empty address label goes to To, the next to CC and the third to a second
        ' CC. With only EMail2 and EMail3 filled, EMail2 is To and EMail3 is CC.
        If LblEmail.Text.ToString.Trim.Length > 0 Then
            cToSendAddress = LblEmail.Text.ToString.Trim
        End If
        If LblEMail2.Text.ToString.Trim.Length > 0 Then
            If cToSendAddress.ToString.Trim.Length = 0 Then
                cToSendAddress = LblEMail2.Text.ToString.Trim
            Else
                cCCSendAddress = LblEMail2.Text.ToString.Trim
            End If
        End If
        If LblEMail3.Text.ToString.Trim.Length > 0 Then
            If cToSendAddress.ToString.Trim.Length = 0 Then
                cToSendAddress = LblEMail3.Text.ToString.Trim
            Else
                If cCCSendAddress.ToString.Trim.Length = 0 Then
                    cCCSendAddress = LblEMail3.Text.ToString.Trim
                Else
                    cCCRSendAddress = LblEMail3.Text.ToString.Trim
                End If
            End If
        End If
        Try

            With Message
                .To.Add(cToSendAddress.ToString.Trim)
                If lcFromAddress.ToString.Trim.Length > 0 Then
                    .From = ToAddress
                End If
                If cCCSendAddress.ToString.Trim.Length > 0 Then
                    .CC.Add(cCCSendAddress.ToString.Trim)
                End If
                If cCCRSendAddress.ToString.Trim.Length > 0 Then
                    .CC.Add(cCCRSendAddress.ToString.Trim)
                End If
                ' The sender is also copied on the message.
                If lcFromAddress.ToString.Trim.Length > 0 Then
                    .CC.Add(lcFromAddress.ToString.Trim)
                End If
                .Subject = SysVar.iClientName.ToString.Trim
                .Body = TxtMessage.Text.ToString.Trim
            End With
            If lcPassword.ToString.Trim.Length > 0 And lcUserName.ToString.Trim.Length > 0 Then
                If DBFOpen.GetInt32Data(SysVar.TSysValueTable, "SMtpPort") > 0 Then
                    smtp.Port = lnPort
                End If
                If DBFOpen.GetBooleanData(SysVar.TSysValueTable, "SmtpSSL") Then
                    smtp.EnableSsl = True
                End If
                smtp.Credentials = New System.Net.NetworkCredential(lcUserName.ToString.Trim, lcPassword.ToString.Trim)
            End If

            smtp.Send(Message)
            SendEmailNowToCust = True

            MsgBox("E-Mail Sent", MsgBoxStyle.Information, "E-Mail Queued")

        Catch ex As Exception

            ' The full exception text, including its stack trace, is shown, and the function
            ' returns False.
            MsgBox("There was an error sending the message: " & ex.ToString)

        End Try
        Message.Dispose()
        cServer = Nothing
        lcFromAddress = Nothing

        smtp.Dispose()
        ToAddress = Nothing

        GC.Collect()

    End Function

End Class
