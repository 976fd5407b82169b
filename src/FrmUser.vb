' Lists the PASSWD user records in a grid and lets the user search, add, edit and delete them.
' Every change to what the grid shows goes through OpenDatabases, which builds a prefix-search
' query, fills a new DataSet and rebinds the grid. After an add or edit, the grid is reloaded with
' every record and HighlightRec moves the current row to the affected login. The lDClick flag is
' set by a mouse-up inside the grid's data area and consumed by the double-click handler, so a
' double-click opens the editor only when it lands on a row.
Option Compare Text
Imports VistaDB.Provider
Public Class FrmUser

    Private lDClick As Boolean

    ''' <summary>
    ''' cWhich "CODE" searches LOGINID, and any other value searches the upper-cased USERNAME. The
    ''' search text is trimmed, upper-cased and given a trailing %, so "ab " becomes "AB%" and
    ''' matches entries starting with AB. A blank or whitespace-only cSearch, such as " ", selects
    ''' every record ordered by LOGINID.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)
        Dim lTrap As Boolean = True
        Dim tSearchStr As String
        Dim cSql As String

        tSearchStr = cSearch.ToString.Trim.ToUpper
        If tSearchStr.ToString.Trim.Length > 0 Then
            tSearchStr = tSearchStr.ToString.Trim & "%"
            If cWhich = "CODE" Then
                cSql = "SELECT * FROM PASSWD " & _
                    "WHERE LOGINID LIKE @SEARCH ORDER BY LOGINID"
            Else
                cSql = "SELECT * FROM PASSWD " & _
                    "WHERE UPPER(USERNAME) LIKE @SEARCH ORDER BY USERNAME"
            End If
        Else
            cSql = "SELECT * FROM PASSWD ORDER BY LOGINID"
        End If
        ' On failure the error is shown and the query runs again on Retry; the loop ends when the
        ' fill and binding succeed or the user cancels.
        Do While lTrap
            Try
                Dim dataAdapTer As New VistaDBDataAdapter
                dataAdapTer.SelectCommand = New VistaDBCommand(cSql.ToString, TConn)
                ' The parameter is added only when the query text contains @SEARCH, which happens
                ' exactly when the trimmed search string is non-empty.
                If tSearchStr.ToString.Trim.Length > 0 Then dataAdapTer.SelectCommand.Parameters.AddWithValue("@SEARCH", tSearchStr)
                Dim dS As New DataSet
                dataAdapTer.Fill(dS, "PASSWD")
                ' Each successful call binds a fresh DataSet, so the grid shows only the result of
                ' the latest query.
                DbGUser.SetDataBinding(dS, "PASSWD", True)
                lTrap = False
            Catch myException As Exception
                If MsgBox(myException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System User Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTrap = False
                End If
            End Try
        Loop
    End Sub

    Private Sub FrmUser_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        lDClick = False
        GC.Collect()
    End Sub

    Private Sub FrmUser_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter acts like Tab everywhere except inside the grid, where DbGUser_KeyDown turns Enter
        ' into an edit.
        If e.KeyCode = Keys.Enter AndAlso Not DbGUser.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub FrmUser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(TxtSchId, "Enter User ID you are looking for")
        ToolTip.SetToolTip(TxtSchName, "Enter User Name you are looking for")
        ToolTip.SetToolTip(BtnAdd, "Add New User ID Record")
        ToolTip.SetToolTip(BtnEdit, "Edit User Record Selected")
        ToolTip.SetToolTip(BtnDel, "Delete User Record Highlighted")
        ToolTip.SetToolTip(BtnExit, "Close and Exit User Screen")
        TxtSchId.CharacterCasing = CharacterCasing.Upper
        TxtSchName.CharacterCasing = CharacterCasing.Upper
        TxtSchId.Clear()
        TxtSchName.Clear()
        lDClick = False
        ' A single space trims to an empty search, so the form opens showing all records.
        OpenDatabases(" ", "CODE")
        DbGUser.FilterBar = True
        SetFilterEscapeChar(DbGUser)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub TxtSchId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchId.Validating
        Dim tSearchStr As String = TxtSchId.Text.ToString.Trim
        ' An empty box leaves the grid unchanged. A non-empty one clears the name box, so only one
        ' search appears active.
        If tSearchStr.ToString.Length > 0 Then
            TxtSchName.Clear()
            OpenDatabases(tSearchStr.ToString, "CODE")
        End If
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        If DbGUser.Bookmark >= 0 Then
            ' Column 0 of the bookmarked row holds the login ID. It is passed to the editor and
            ' later used to find the row again.
            Dim cLogInId As String = DbGUser(DbGUser.Bookmark, 0).ToString
            Dim mEdit As New UserEdit(cLogInId.ToString, False)
            If mEdit.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                OpenDatabases("", "CODE")
                HighlightRec(cLogInId.ToString)
            End If
            mEdit.Dispose()
        End If
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Dim mEdit As New UserEdit(" ", True)
        If mEdit.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            OpenDatabases("", "CODE")
            ' The row to highlight after adding is taken from iRetVal once the dialog closes with
            ' OK.
            HighlightRec(iRetVal.ToString)
        End If
        mEdit.Dispose()
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        If DbGUser.Bookmark >= 0 Then
            ' Deletion requires write access on the INVOICE_SUPERVISOR entry through ScrAccess.
            ' Without it, the click does nothing.
            If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") Then
                Dim tUserId As String
                If MsgBox("Delete User Record Selected?", MsgBoxStyle.YesNo, "Delete User Record") = MsgBoxResult.Yes Then
                    tUserId = DbGUser(DbGUser.Bookmark, 0).ToString.Trim.ToUpper
                    ' Only IDs shorter than 10 characters go through FillInSpace with a width of
                    ' 10 before the delete. Longer IDs are used as read.
                    If tUserId.ToString.Length < 10 Then tUserId = FillInSpace(tUserId.ToString, 10)
                    DeleteStringRecordFromTable("PASSWD", "LOGINID", "", "", tUserId.ToString, "", "")
                    MsgBox("User Record Deleted!", MsgBoxStyle.Critical, "Delete User Record")
                    OpenDatabases(" ", "CODE")
                End If
            End If
        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub TxtSchName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchName.Validating
        Dim tSearchStr As String = TxtSchName.Text.ToString.Trim
        ' An empty box leaves the grid unchanged. A non-empty one clears the ID box before
        ' searching by name.
        If tSearchStr.ToString.Length > 0 Then
            TxtSchId.Clear()
            OpenDatabases(tSearchStr.ToString, "NAME")
        End If
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases(" ", "CODE")
    End Sub

    Private Sub DbGUser_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGUser.DoubleClick
        ' The flag is reset after every double-click, so the next one needs a fresh mouse-up on
        ' the data area.
        If lDClick Then BtnEdit_Click(sender, e)
        lDClick = False
    End Sub

    Private Sub DbGUser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGUser.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGUser_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGUser.MouseUp
        If DbGUser.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    ''' <summary>
    ''' Scans the rows circularly, starting one past the current row, and stops at the first row
    ''' whose column 0, trimmed, equals cCode. With 5 rows and current row 3, it checks rows 4, 0, 1
    ''' and 2 and then stops back at 3. If nothing matches, the row stays at 3.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)
        Dim rtnRow As Integer
        Dim saveRow As Integer
        Dim iCt As Integer

        iCt = DbGUser.Splits(0).Rows.Count
        ' An empty grid has no row to move to, and a count of zero would also make the Mod below
        ' fail.
        If iCt <= 0 Then Exit Sub
        saveRow = DbGUser.Row
        rtnRow = (saveRow + 1) Mod iCt
        Do While rtnRow <> saveRow
            If DbGUser(rtnRow, 0).ToString.ToString.Trim = cCode.ToString.Trim Then Exit Do
            rtnRow = (rtnRow + 1) Mod iCt
        Loop
        DbGUser.Row = rtnRow
    End Sub

    Private Sub DbGUser_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGUser.FormatText
        ' Column 2 shows a running line number in place of its data: row 0 shows "1" and row 4
        ' shows "5".
        If e.ColIndex = 2 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
End Class
