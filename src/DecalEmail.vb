' Sends vehicle inspection-expiry notices by e-mail. The form takes a customer id and a dataset.
' On load it walks the DECTAB view and builds one plain-text message for each run of consecutive
' rows that share a CUST_ID. Each message lists unit, plate, VIN and decal expiry and goes out
' through SendEMailNow, which reads its SMTP settings from SYSVALUE. Only after a send succeeds
' does UpdateNotified stamp NOTIFYDATE on each listed TRUCK row. Option Compare Text makes the
' CUST_ID comparisons and the "@" search ignore case.
Option Compare Text

Imports VistaDB
Imports VistaDB.Provider
Imports System.Data.OleDb
Imports System.Text
Imports System.Net.Mail
Imports System.Threading
Imports System.Collections.Generic

Public Class DecalEmail

    ''' <summary>
    ''' Customer to notify; when it is blank, every customer in the view is processed.
    ''' </summary>
    Private ReadOnly cCustId As String
    ''' <summary>
    ''' View over the caller's DECTAB table; a customer's rows must sit next to each other to end up
    ''' in a single message.
    ''' </summary>
    Private ReadOnly dvDec As DataView


    Sub New(ByVal cCust As String, ByVal dsDecal As DataSet)

        InitializeComponent()

        cCustId = cCust.ToString
        dvDec = New DataView
        dvDec = dsDecal.Tables("DECTAB").DefaultView

    End Sub

    Private Sub DecalEmail_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        System.GC.Collect()

    End Sub

    Private Sub DecalEmail_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' All sending happens during Load, before the form is shown, and the dialog result is OK
        ' whether or not anything was sent.
        CreateEmailStr()
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub CreateEmailStr()

        ' Without a configured server nothing is built or sent, and no row is stamped.
        If DBFOpen.ReturnSysValueString("EMAILSERVER").ToString.Trim.Length = 0 Then
            MsgBox("No outgoing server name - Please enter your outgoing server name in System Defaults Screen", MsgBoxStyle.Critical, "Missing Outgoing Server Name")
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim cHdrStr, cEmailTo As String
        Dim sb As StringBuilder
        Dim nn As Integer
        ' nLast is -1 for an empty view, so the outer loop does not run at all.
        Dim nLast As Integer = (dvDec.Count - 1)

        ' nn starts at 0, and every branch advances it: by one for a skipped row, or past a whole
        ' customer run.
        Do While nn <= nLast

            Dim lProceed As Boolean = False

            If cCustId.ToString.Trim.Length > 0 Then
                If dvDec(nn)("CUST_ID").ToString.Trim = cCustId.ToString.Trim Then
                    lProceed = True
                End If
            Else
                lProceed = True
            End If

            If lProceed Then

                cEmailTo = dvDec(nn)("EMAIL").ToString.Trim

                If cEmailTo.ToString.Length > 0 Then
                    ' An address without "@" is blanked, so the message is still built but is not
                    ' sent, no ids are collected and no pause follows.
                    If InStr(cEmailTo, "@") <= 0 Then
                        cEmailTo = ""
                    End If
                End If

                Dim lstIds As New List(Of Long)
                sb = New StringBuilder
                sb.AppendLine(dvDec(nn)("COMPANY").ToString.Trim)
                sb.AppendLine(" ")
                sb.AppendLine(" ")
                sb.AppendLine("Following Vehicles are due for Motor Vehicle Inspections:  ")
                sb.AppendLine(" ")
                sb.AppendLine(" ")

                cHdrStr = dvDec(nn)("CUST_ID").ToString.Trim
                cHdrStr = SysFunc.FillInSpace(cHdrStr.ToString, 20)

                ' Consumes the run of consecutive rows with this CUST_ID. For example, customer
                ' ids A, A, B, A give three messages: rows 0 and 1, then row 2, then row 3.
                Do While dvDec(nn)("CUST_ID").ToString.Trim = cHdrStr.ToString.Trim

                    sb.AppendLine("UNIT #:      " & dvDec(nn)("UNITNO").ToString.Trim)
                    sb.AppendLine("PLATE #:     " & dvDec(nn)("PLATENO").ToString.Trim)
                    sb.AppendLine("VIN #:       " & dvDec(nn)("VEH_ID").ToString.Trim)

                    ' Rows without an MVDATE leave out the decal line entirely.
                    If Not IsDBNull(dvDec(nn)("MVDATE")) Then

                        sb.AppendLine("MVI DECAL #: " & dvDec(nn)("DECALNO").ToString.Trim & "   Expires ON: " & Format(dvDec(nn)("MVDATE"), "MMM dd, yyyy"))

                    End If

                    sb.AppendLine("_____________________________________________________________________________")
                    sb.AppendLine("  ")
                    sb.AppendLine("  ")

                    If cEmailTo.ToString.Trim.Length > 0 Then

                        ' Vehicles are collected here; NOTIFYDATE is written only after the
                        ' message is sent.
                        lstIds.Add(CType(dvDec(nn)("TRUCKID"), Long))

                    End If

                    nn = nn + 1

                    ' Stops at the end of the view; otherwise the loop condition would index past
                    ' the last row.
                    If nn > nLast Then

                        Exit Do

                    End If

                Loop

                ' Signature: the client name and the formatted company phone from system values.
                sb.AppendLine(SysVar.iClientName.ToString.Trim)
                sb.AppendLine(SysFunc.ReturnPhoneFormat(DBFOpen.ReturnSysValueString("PHONE").ToString))

                If cEmailTo.ToString.Trim.Length > 0 Then

                    ' When sending fails no NOTIFYDATE is written, so the same vehicles are picked
                    ' up again on the next run.
                    If SendEMailNow(cEmailTo.ToString, sb.ToString) = False Then
                        MsgBox("Error in Sending E-Mail. Please check your e-mail setup - SMTP Server and From e-mail Address", MsgBoxStyle.Critical, "E-Mail Decal Expiry List")
                    Else
                        For Each nId As Long In lstIds
                            UpdateNotified(nId)
                        Next
                    End If

                    ' Pauses one second after each attempted send, whether or not it succeeded.
                    Thread.Sleep(1000)

                End If

            Else

                nn = nn + 1

            End If

        Loop

        System.Windows.Forms.Cursor.Current = Cursors.Default

        ' Shown after the loop no matter how many messages were sent, skipped or failed.
        MsgBox("E-Mail Sent", MsgBoxStyle.Information, "E-Mail MVI Decal Expiry Notification")

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Writes today's date as text into NOTIFYDATE for one truck. The result is True in every case,
    ''' and a failure is only reported in a message box.
    ''' </summary>
    Private Function UpdateNotified(ByVal nId As Long) As Boolean

        Try

            Dim daFuel As New VistaDBDataAdapter

            ' Stored as text with the full month name, in English (invariant culture).
            daFuel.UpdateCommand = New VistaDBCommand("UPDATE TRUCK SET NOTIFYDATE = '" & Now.Date.ToString("MMMM dd, yyyy", System.Globalization.CultureInfo.InvariantCulture) & "' WHERE TRUCKID = " & nId, SysVar.TConn)
            daFuel.UpdateCommand.ExecuteNonQuery()

            daFuel.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
        End Try

        Return True

    End Function
    Private Function SendEMailNow(ByVal cTo As String, ByVal cMsg As String) As Boolean

        Dim cSmtpSvr As String = ""
        Dim cSmtpUser As String = ""
        Dim cSmtpPass As String = ""
        Dim nSmtpPort As Integer = 0
        Dim lSmtpSSL As Boolean = False

        Dim lTryAgain As Boolean = True

        Dim ds As New DataSet
        Dim cPullUpSql As String = "SELECT EMAILSERVER, SMTPUSER, SMTPPASS, SMTPPORT, SMTPSSL, CC_REQEMAIL FROM SYSVALUE"

        ' Repeats until the fill succeeds or the user cancels, showing the SQL error each time.
        Do While lTryAgain

            Try
                Dim daFuel As New VistaDBDataAdapter

                daFuel.SelectCommand = New VistaDBCommand(cPullUpSql.ToString, SysVar.TConn)
                daFuel.Fill(ds, "SYSVALUE")

                lTryAgain = False

                daFuel.Dispose()

            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    ds.Dispose()
                    Return False
                End If
            End Try

        Loop

        Dim nS As Integer

        ' If SYSVALUE holds several rows, the last row's settings win; with no rows the server
        ' stays empty and the port falls back to 25.
        For nS = 0 To (ds.Tables("SYSVALUE").Rows.Count - 1)

            cSmtpSvr = ds.Tables("SYSVALUE").Rows(nS)("EMAILSERVER").ToString.Trim

            cSmtpUser = ds.Tables("SYSVALUE").Rows(nS)("SMTPUSER").ToString.Trim
            cSmtpPass = ds.Tables("SYSVALUE").Rows(nS)("SMTPPASS").ToString.Trim
            nSmtpPort = CType(ds.Tables("SYSVALUE").Rows(nS)("SMTPPORT"), Integer)
            lSmtpSSL = CType(ds.Tables("SYSVALUE").Rows(nS)("SMTPSSL"), Boolean)

        Next

        ds.Dispose()

        ' A port of 0 means not set, so the standard SMTP port 25 is used.
        If nSmtpPort = 0 Then
            nSmtpPort = 25
        End If

        Dim cEmailFromAddress As String = ""

        cEmailFromAddress = SysVar.iUserEmail.ToString.Trim

        Dim msgMail As New MailMessage()
        ' The client starts on port 25; the configured port is applied only in the authenticated
        ' branch below.
        Dim smtpServer As New SmtpClient(cSmtpSvr.ToString, 25)

        With msgMail

            .[To].Add(cTo.ToString.Trim)

            ' With no user e-mail, the From address is left unset.
            If cEmailFromAddress.ToString.Trim.Length > 0 Then
                .From = New MailAddress(cEmailFromAddress.ToString)
            End If

            .Subject = "MVI Decal Expiry Notification"

            .Body = cMsg.ToString.Trim

        End With

        Dim lSent As Boolean = True

        Try

            ' Port, SSL and credentials are applied only when both user and password are
            ' non-empty; otherwise the send goes to port 25 without SSL or credentials.
            If cSmtpPass.ToString.Trim.Length > 0 And cSmtpUser.ToString.Trim.Length > 0 Then

                If nSmtpPort > 0 Then
                    smtpServer.Port = nSmtpPort
                End If

                If lSmtpSSL = True Then
                    smtpServer.EnableSsl = True
                End If

                smtpServer.Credentials = New System.Net.NetworkCredential(cSmtpUser.ToString.Trim, cSmtpPass.ToString.Trim)

            End If

            smtpServer.Send(msgMail)

        Catch ex As Exception
            lSent = False
        End Try

        msgMail.Dispose()
        smtpServer.Dispose()

        ' DoEvents lets the form process pending window messages between sends during the long
        ' loop.
        System.GC.Collect()
        Application.DoEvents()

        ' Returns False when Send throws, True otherwise.
        Return lSent

    End Function

End Class
