Option Compare Text

Imports VistaDB
Imports VistaDB.Provider
Imports System.Data.OleDb
Imports C1.Win.C1Input
Imports C1.Win.C1Sizer
Imports C1.Win.C1List

Public Class FrmPass

    ''' <summary>
    ''' Failed-login counter: set to 1 on load and raised on each failed validation, so three
    ''' failures (1 to 2, 3, 4) push it past 3 and close the form. It is reset to 0 on closing.
    ''' </summary>
    Dim n3Times As Long

    ''' <summary>
    ''' Reads every PASSWD row and pre-fills the login ID with ADMINSYS when that is the only
    ''' account. Errors offer Retry, which repeats the query, or Cancel, which ends the loop.
    ''' </summary>
    Private Sub CheckAdminUser()
        Dim iFlag As Boolean = True
        Dim DataSet1 As New DataSet()
        Dim TSQLcmd As VistaDBCommand
        Dim TDataAdapter As VistaDBDataAdapter

        Do While iFlag
            Try
                TDataAdapter = New VistaDBDataAdapter()
                TSQLcmd = New VistaDBCommand("SELECT * FROM PASSWD", TConn)
                TDataAdapter.SelectCommand = TSQLcmd
                TDataAdapter.Fill(DataSet1, "PASSWD")
                iFlag = False
                TDataAdapter.Dispose()
            Catch er As Exception
                If MsgBox(er.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Security Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    iFlag = False
                    ' After Cancel, an empty PASSWD table is added so the row check below finds a
                    ' table with zero rows instead of a missing one.
                    If Not DataSet1.Tables.Contains("PASSWD") Then DataSet1.Tables.Add("PASSWD")
                End If
            End Try
        Loop
        ' Count - 1 = 0 means exactly one row. With two accounts, or none, the ID box stays as it
        ' is.
        If DataSet1.Tables("PASSWD").Rows.Count - 1 = 0 Then
            If DataSet1.Tables("PASSWD").Rows(0).Item("LOGINID").ToString.Trim.ToUpper = "ADMINSYS" Then
                TxtUserId.Text = "ADMINSYS"
            End If
        End If
        DataSet1.Dispose()
    End Sub
    ''' <summary>
    ''' Looks up the typed login ID and checks the typed password. On success it copies the user's
    ''' details into the shared session values and returns True. Cancel on a database error returns
    ''' False without the login message.
    ''' </summary>
    Private Function CheckUserValidation() As Boolean
        Dim iFlag As Boolean = True
        Dim DataSet1 As New DataSet()
        Dim TSQLcmd As VistaDBCommand
        Dim TDataAdapter As VistaDBDataAdapter
        Dim i As Integer
        Dim lFound As Boolean = False

        Dim strLoginId As String = TxtUserId.Text.ToString.Trim.ToUpper
        Dim strPassword As String = TxtPassword.Text.ToString.Trim.ToUpper
        ' The ID is passed through FillInSpace to width 10 before it becomes the query parameter.
        strLoginId = FillInSpace(strLoginId.ToString, 10)
        ' The shared session values are cleared first, so a failed attempt leaves none of an
        ' earlier user's values behind.
        iUserRight = ""
        iUserEmail = ""
        iUserId = ""
        iUserName = ""
        iPassword = ""

        Do While iFlag
            Try
                TDataAdapter = New VistaDBDataAdapter()
                TSQLcmd = New VistaDBCommand("SELECT * FROM PASSWD WHERE LOGINID = @LOGINID", TConn)
                TSQLcmd.Parameters.AddWithValue("@LOGINID", strLoginId.ToString)
                TDataAdapter.SelectCommand = TSQLcmd
                TDataAdapter.Fill(DataSet1, "PASSWD")
                iFlag = False
                TDataAdapter.Dispose()
            Catch er As Exception
                If MsgBox(er.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Security Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Return False
                End If
            End Try
        Loop
        For i = 0 To DataSet1.Tables("PASSWD").Rows.Count - 1
            ' Both sides are trimmed and upper-cased, so the padding and letter case do not affect
            ' the match. The password is compared the same way.
            If DataSet1.Tables("PASSWD").Rows(i).Item("LOGINID").ToString.Trim.ToUpper = strLoginId.ToString.Trim.ToUpper Then
                If DataSet1.Tables("PASSWD").Rows(i).Item("PASSWORD").ToString.Trim.ToUpper <> strPassword.ToString.Trim.ToUpper Then
                    ' A wrong password leaves the loop with lFound still False, which gives the
                    ' same result as an unknown ID.
                    Exit For
                End If
                iUserId = strLoginId.ToString
                iUserName = DataSet1.Tables("PASSWD").Rows(i).Item("USERNAME").ToString
                iUserRight = DataSet1.Tables("PASSWD").Rows(i).Item("USERRIGHTS").ToString
                iUserEmail = DataSet1.Tables("PASSWD").Rows(i).Item("EMAILADDRESS").ToString
                iPassword = strPassword.ToString
                ' CBool converts the DISDUELIST column. A value it cannot convert raises an
                ' exception here, outside the Try.
                iDispCustBalance = CBool(DataSet1.Tables("PASSWD").Rows(i).Item("DISDUELIST"))

                lFound = True
                Exit For
            End If
        Next

        ' The message is the same for an unknown ID and a wrong password.
        If lFound = False Then
            MsgBox("Error in User / Login Password", MsgBoxStyle.Critical, "User Login")
        End If
        DataSet1.Dispose()
        CheckUserValidation = lFound
    End Function

    ''' <summary>
    ''' Sets USERRIGHTS for one login ID, using the same Retry/Cancel loop as the reads. Cancel
    ''' gives up with no further notice.
    ''' </summary>
    Private Sub UpdateUserRights(ByVal cUserId As String, ByVal cRights As String)
        Dim Flag As Boolean = True
        Dim TSQLcmd As VistaDBCommand
        Dim TDataAdapter As VistaDBDataAdapter
        Dim i As Integer

        Do While Flag
            Try
                TDataAdapter = New VistaDBDataAdapter()
                TSQLcmd = New VistaDBCommand("UPDATE PASSWD SET USERRIGHTS = @USERRIGHTS WHERE LOGINID = @LOGINID", TConn)
                TSQLcmd.Parameters.AddWithValue("@USERRIGHTS", cRights.ToString)
                TSQLcmd.Parameters.AddWithValue("@LOGINID", cUserId.ToString)
                TDataAdapter.UpdateCommand = TSQLcmd
                ' The command is run directly with ExecuteNonQuery. The adapter only holds it as
                ' its UpdateCommand.
                TDataAdapter.UpdateCommand.ExecuteNonQuery()
                Flag = False
                TDataAdapter.Dispose()
            Catch er As Exception
                If MsgBox(er.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Security Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Flag = False
                End If
            End Try
        Loop
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        iLoginSuccess = False
        ' Setting DialogResult closes the form when it is shown as a dialog, and the caller
        ' receives No.
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub FrmPass_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        n3Times = 0
    End Sub

    Private Sub FrmPass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into Tab so the user moves from field to field. The key press is
            ' suppressed so Enter does nothing else.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub FrmPass_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Upper-case entry matches the upper-cased comparison in CheckUserValidation.
        TxtUserId.CharacterCasing = CharacterCasing.Upper
        n3Times = 1
        ToolTip.SetToolTip(TxtUserId, "Enter Your DRALEVO - Truck Repair Shop Invoicing System Login ID")
        ToolTip.SetToolTip(BtnLogin, "Login using User Id and Password entered")
        ToolTip.SetToolTip(C1DPostDate, "Default Transaction Posting Date")
        ToolTip.SetToolTip(BtnExit, "Exit System")
        ToolTip.SetToolTip(TxtPassword, "Enter your password")

        ' The posting date starts at the value AllInCurrentPeriod gives for today.
        C1DPostDate.Value = AllInCurrentPeriod(Now.Date)
        CheckAdminUser()
        Cursor.Current = Cursors.Default
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub BtnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogin.Click
        Dim strLoginId As String = TxtUserId.Text.ToString.Trim.ToUpper

        ' An empty ID skips validation and does not raise the counter, but the boxes are still
        ' cleared below.
        If strLoginId.ToString.Length > 0 Then
            If strLoginId.ToString.Length < 10 Then
                strLoginId = FillInSpace(strLoginId.ToString, 10)
            End If
            If CheckUserValidation() Then
                ' A valid login closes with OK only if the posting date also passes. A rejected
                ' date resets the date picker and does not count as a failed login.
                If CheckPostDate() Then
                    dPostDate = CDate(C1DPostDate.Value)
                    iLoginSuccess = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Else
                    C1DPostDate.Value = AllInCurrentPeriod(Now.Date)
                End If
            Else
                n3Times = n3Times + 1
            End If
        End If
        ' Once the counter passes 3 the form closes with No. Otherwise both boxes are cleared for
        ' the next try.
        If n3Times > 3 Then
            iLoginSuccess = False
            Me.DialogResult = Windows.Forms.DialogResult.No
        Else
            TxtUserId.Clear()
            TxtPassword.Clear()
            TxtUserId.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only if a date is entered and DBFOpen.ValidatePostDate accepts it. An empty
    ''' date gives False without calling the validator.
    ''' </summary>
    Private Function CheckPostDate() As Boolean
        Dim lValid As Boolean = False
        Dim dTempDate As Date
        If C1DPostDate.ValueIsDbNull = False Then
            dTempDate = CDate(C1DPostDate.Value)
            If DBFOpen.ValidatePostDate(dTempDate.Date) Then
                lValid = True
                AllInCurrentPeriod(dTempDate.Date)
            End If
        End If
        CheckPostDate = lValid

    End Function

End Class
