' Lets the user compose a text message for one customer and sends it as plain e-mail to the
' customer's cell number at the cellular provider's mail gateway. The constructor stores the
' customer code, and Load resolves that code into a cell number and a gateway domain kept in form
' fields. The text is typed or loaded from a stored message chosen by code, by F5 or by
' double-click lookup. Send checks the fields, splits the text into chunks and mails each chunk
' through SMTP settings that are re-read from SYSVALUE for every chunk.
Option Compare Text
Imports VistaDB
Imports VistaDB.Provider
Imports VistaDB.Diagnostic
Imports System.Net.Mail


Public Class FrmText

  ''' <summary>
  ''' On OK the code box takes whatever SysVar.iStrData holds, so the shared value is reset first to
  ''' keep a choice from an earlier lookup from being reused.
  ''' </summary>
  Private Sub LookSMS()
    SysVar.iStrData = " "
    Dim lookups As New LookMsg(TxtTxtMsgCode.Text.ToString)
    If lookups.ShowDialog() = Windows.Forms.DialogResult.OK Then
      TxtTxtMsgCode.Text = SysVar.iStrData.ToString
    End If
    lookups.Dispose()
  End Sub

  ''' <summary>
  ''' Both fields are cleared first, so any path that finds no provider, no gateway or a short
  ''' number leaves them empty, and Send then refuses to send.
  ''' </summary>
  Private Sub SetSMServerandNum()
    cCellNum = ""
    cCellServer = ""
    If cCustCode.ToString.Length > 0 Then
      cCustCode = cCustCode.ToString.Trim
      ' The customer code is trimmed and padded to 20 characters before it is used as the CUST_ID
      ' key. The provider name is padded the same way below.
      cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)
      Dim cProv As String = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID",
      cCustCode.ToString, "CELLPROVIDER", "").ToString.Trim
      cCellNum = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID",
      cCustCode.ToString, "CELLNO", "").ToString.Trim
      If cProv.ToString.Trim.Length > 0 Then
        cProv = SysFunc.FillInSpace(cProv.ToString, 20)
        Dim dsCProv As New DataSet
        Dim cSelCmd As String = "SELECT * FROM CELLPROV WHERE " &
        "CELLPROVIDER = " & SysFunc.PrepareStr(cProv.ToString)
        Dim daCProv As VistaDBDataAdapter
        Try
          daCProv = New VistaDBDataAdapter
          daCProv.SelectCommand = New VistaDBCommand(cSelCmd.ToString, SysVar.TConn)
          daCProv.Fill(dsCProv, "CELLPROV")
          daCProv.Dispose()
        Catch ex As Exception
          MsgBox(ex.Message, MsgBoxStyle.Critical, "Cellular Provider Database Connection - SQL Error")
          ' Adds an empty table after a failed fill, so the loop below finds the table and runs
          ' zero times instead of failing.
          If Not dsCProv.Tables.Contains("CELLPROV") Then dsCProv.Tables.Add("CELLPROV")
        End Try
        Dim X As Integer
        ' Only the last matching row's ATSMTP survives. A value is kept only if it starts with
        ' "@", so "@gw" is kept, while "gw" becomes empty.
        For X = 0 To dsCProv.Tables("CELLPROV").Rows.Count - 1
          cCellServer = dsCProv.Tables("CELLPROV").Rows(X).Item("ATSMTP").ToString.Trim
          If cCellServer.ToString.Trim.Length > 0 Then
            If Mid(cCellServer.ToString, 1, 1) <> "@" Then
              cCellServer = ""
            End If
          End If
        Next
        dsCProv.Dispose()
      End If
      ' A number of four characters or fewer, such as "1234", clears both fields.
      If cCellNum.ToString.Trim.Length <= 4 Then
        cCellNum = ""
        cCellServer = ""
      End If
    End If
  End Sub

  ''' <summary>
  ''' Set by SetSMServerandNum: cCellServer holds the gateway domain beginning with "@", and
  ''' cCellNum holds the trimmed cell number.
  ''' </summary>
  Private cCellServer As String
  Private cCellNum As String
  Private cCustCode As String
  Private cMsgText As String
  Private lBuild As Boolean
  Private lSaved As Boolean
  Private Sub FrmText_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    cCellNum = Nothing
    cMsgText = Nothing
    cCustCode = Nothing
    cCellServer = ""
    lSaved = False
    lBuild = False
    GC.Collect()
  End Sub

  ''' <summary>
  ''' Enter moves to the next control like Tab everywhere except TxtMessage, so the message box can
  ''' still take new lines.
  ''' </summary>
  Private Sub FrmText_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    If Me.ActiveControl.Name.ToString.ToUpper <> "TXTMESSAGE" Then
      If e.KeyCode = Keys.Enter Then
        SendKeys.Send("{Tab}")
        e.SuppressKeyPress = True
        e.Handled = True
      End If
    End If
  End Sub

  Private Sub FrmText_Load(sender As Object, e As System.EventArgs) Handles Me.Load
    ToolTip.SetToolTip(TxtTxtMsgCode, "Select Message to send. Enter SMS Message ID or Press F5 or " &
    "Double Click to Search / Select from SMS message list")
    ToolTip.SetToolTip(TxtMessage, "Text Message - Limit to 160 characters")
    ToolTip.SetToolTip(BtnSend, "Send Text")
    ToolTip.SetToolTip(BtnExit, "Close and Exit Text Screen")
    TxtTxtMsgCode.Text = ""
    TxtMessage.Text = ""
    LblChars.Text = "Number Used: " & TxtMessage.Text.ToString.Trim.Length
    ' The number and gateway are resolved only once, here, so changes to the customer record show
    ' only after the form is reopened.
    SetSMServerandNum()
    C1SpellCheck.SetActiveSpellChecking(TxtMessage, True)
    System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
  End Sub

  Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
    ' Exit returns OK just as a completed send does, so the caller cannot tell the two apart by
    ' DialogResult.
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
  End Sub

  Private Sub BtnSend_Click(sender As System.Object, e As System.EventArgs) Handles BtnSend.Click
    If cCellServer.ToString.Trim.Length <= 0 Then
      MsgBox("No Cellular Server on File", MsgBoxStyle.Critical, "Cellular Server Information")
      Return
    End If
    If InStr(cCellServer.ToString, "@") <= 0 Then
      MsgBox("Error in Cellular Server Name", MsgBoxStyle.Critical, "Cellular Server Information")
      Return
    End If
    If cCellNum.ToString.Trim.Length = 0 Then
      MsgBox("Customer Cellular Number and Cell Server not Set", MsgBoxStyle.Critical, "Cell Server and Number Validation")
      Return
    End If
    If TxtMessage.Text.ToString.Trim.Length = 0 Then
      MsgBox("No Message to transmit", MsgBoxStyle.Critical, "No Message")
      Return
    End If
    lSaved = False
    Dim cMsg As String = TxtMessage.Text.ToString.Trim
    If cCellNum.ToString.Length > 0 Then
      Dim lDone As Boolean = True
      ' Sends 140 characters at a time. The remainder is prefixed with 18 spaces, which use up
      ' room in the next chunk, and the body trim in SendDrEmail strips them again. For 300
      ' characters, the first chunk is characters 1–140. The remainder, 160 plus 18 spaces, is
      ' 178, so the next chunk is 18 spaces plus characters 141–262. The final 38 characters go
      ' last. A message of exactly 140 characters is sent once.
      Do While lDone = True
        If cMsg.ToString.Length > 140 Then
          SendDrEmail(Mid(cMsg.ToString, 1, 140))
          cMsg = Mid(cMsg.ToString, 141)
          cMsg = "                  " & cMsg.ToString
        Else
          If cMsg.ToString.Length > 0 Then
            cMsg = "                  " & cMsg.ToString
            SendDrEmail(cMsg.ToString)
          End If
          Exit Do
        End If
      Loop
      ' Set once the loop ends even if a send failed, because SendDrEmail shows its own errors and
      ' does not report them back.
      lSaved = True
    End If
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
  End Sub

  ''' <summary>
  ''' Queries SYSVALUE on every call, so a message split into three chunks reads the settings three
  ''' times. A Cancel on a query error skips only this chunk.
  ''' </summary>
  Private Sub SendDrEmail(cMsg As String)
    Dim sMailServer As String = ""
    Dim iNum As String
    iNum = cCellNum.ToString
    Cursor.Current = Cursors.WaitCursor
    Dim sUserName As String = ""
    Dim sPassword As String = ""
    Dim sReturnAddress As String = ""
    Dim sSubject As String = ""
    Dim nServerPort As Integer = 0
    Dim lNoPass As Boolean = False
    Dim lSSLEnab As Boolean = False
    Dim lDone As Boolean = True
    Dim dsSys As New DataSet
    Dim cSelCmd As String = "SELECT TXTEMAILADDRESS, EMAILSERVER, SMTPUSER, " & _
    "SMTPPASS, SMTPPORT, SMTPSSL FROM SYSVALUE"
    Dim X As Integer
    Dim daSys As VistaDBDataAdapter
    ' Reruns the query after each error message and only leaves the loop once the fill succeeds
    ' or the user cancels, which ends this chunk without sending.
    Do While lDone = True
      Try
        daSys = New VistaDBDataAdapter
        daSys.SelectCommand = New VistaDBCommand(cSelCmd.ToString, SysVar.TConn)
        daSys.Fill(dsSys, "SYSVALUE")
        lDone = False
        daSys.Dispose()
      Catch ex As Exception
        If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
          Cursor.Current = Cursors.Default
          Return
        End If
      End Try
    Loop
    ' Values from the last row win. A blank return address or server in any row shows a message
    ' and returns without sending.
    For X = 0 To dsSys.Tables("SYSVALUE").Rows.Count - 1
      If dsSys.Tables("SYSVALUE").Rows(X).Item("TXTEMAILADDRESS").ToString.Trim.Length = 0 Then
        MsgBox("No SMS return E-Mail address", MsgBoxStyle.Critical, "Return E-Mail Address Required")
        lNoPass = True
        Return
      End If
      If dsSys.Tables("SYSVALUE").Rows(X).Item("EMAILSERVER").ToString.Trim.Length = 0 Then
        MsgBox("E-Mail server address required", MsgBoxStyle.Critical, "E-Mail Server address Required")
        lNoPass = True
        Return
      End If
      sReturnAddress = dsSys.Tables("SYSVALUE").Rows(X).Item("TXTEMAILADDRESS").ToString.Trim
      sMailServer = dsSys.Tables("SYSVALUE").Rows(X).Item("EMAILSERVER").ToString.Trim
      sUserName = dsSys.Tables("SYSVALUE").Rows(X).Item("SMTPUSER").ToString.Trim
      sPassword = dsSys.Tables("SYSVALUE").Rows(X).Item("SMTPPASS").ToString.Trim
      nServerPort = CInt(dsSys.Tables("SYSVALUE").Rows(X).Item("SMTPPORT"))
      lSSLEnab = CBool(dsSys.Tables("SYSVALUE").Rows(X).Item("SMTPSSL"))
    Next
    dsSys.Dispose()
    If lNoPass = True Then
      Cursor.Current = Cursors.Default
      Return
    End If
    ' The recipient is the number joined to the gateway domain, for example "12345" and "@gw" give
    ' "12345@gw".
    iNum = iNum.ToString.Trim & cCellServer.ToString.Trim
    ' Comparing with Nothing tests for zero, so a stored port of 0 falls back to 25.
    If nServerPort = Nothing Then
      nServerPort = 25
    End If
    Dim SendMsg As New MailMessage
    Dim SMTP As New SmtpClient(sMailServer.ToString, nServerPort)
    Dim From As New System.Net.Mail.MailAddress(sReturnAddress.ToString)
    With SendMsg
      .To.Add(iNum.ToString)
      .From = From
      .Subject = "Status"
      .IsBodyHtml = False
      .Body = cMsg.ToString.Trim
    End With

    ' SSL and credentials are applied only when both the user name and the password are non-blank.
    ' Otherwise the message goes unauthenticated without SSL on the port passed to the
    ' constructor.
    If sPassword.ToString.Trim.Length > 0 And sUserName.ToString.Trim.Length > 0 Then
      If nServerPort > 0 Then
        SMTP.Port = nServerPort
      End If
      If lSSLEnab = True Then
        SMTP.EnableSsl = True
      End If
      SMTP.Credentials = New System.Net.NetworkCredential(sUserName.ToString.Trim,
      sPassword.ToString.Trim) 'sets the user and password once a new credential is created
    End If

    ' A failed send shows a message and returns normally, so the caller's loop still tries the
    ' remaining chunks.
    Try
      SMTP.Send(SendMsg) 'tries send the message
    Catch ex As Exception
      MsgBox("There was an error sending the message: " & ex.Message)
    End Try
    SendMsg.Dispose()
    SMTP.Dispose()
    GC.Collect()
  End Sub

  Private Sub TxtTxtMsgCode_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtTxtMsgCode.DoubleClick
    LookSMS()
  End Sub
  Private Sub TxtTxtMsgCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtTxtMsgCode.KeyDown
    If e.KeyCode = Keys.F5 Then
      e.Handled = True
      LookSMS()
    End If
  End Sub
  ''' <summary>
  ''' The code is upper-cased and padded to 20 characters, then looked up in TXTMSG. A match
  ''' replaces the whole message text. An unknown code is cleared with a warning, but e.Cancel is
  ''' not set, so focus can still leave. A blank code leaves the message untouched.
  ''' </summary>
  Private Sub TxtTxtMsgCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtTxtMsgCode.Validating
    Dim cDescr As String
    Dim cID As String
    cID = TxtTxtMsgCode.Text.ToString.Trim.ToUpper
    If cID.ToString.Length > 0 Then
      cID = SysFunc.FillInSpace(cID.ToString, 20)
      cDescr = DBFOpen.ValidateIDReturnNameOrDecription("TXTMSG", "TXTMSGCODE", cID.ToString, "TEXTMESSAGE", "")
      If cDescr.ToString.Trim.Length > 0 Then
        TxtMessage.Text = cDescr.ToString.Trim
        Exit Sub
      Else
        MsgBox("SMS Message ID Not on File!", MsgBoxStyle.Critical, "SMS Message ID Validation")
        TxtTxtMsgCode.Text = ""
      End If
    End If
  End Sub

  ''' <summary>
  ''' The stored customer code is what Load uses to find the cell number and provider.
  ''' </summary>
  Sub New(cId As String)

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    cCustCode = cId.ToString
  End Sub
  ''' <summary>
  ''' The count is the trimmed length and only informs the user. Splitting into 140-character chunks
  ''' happens when the message is sent.
  ''' </summary>
  Private Sub TxtMessage_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtMessage.TextChanged
    LblChars.Text = "Number Used: " & TxtMessage.Text.ToString.Trim.Length
  End Sub
End Class
