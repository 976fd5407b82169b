' Maintains SMS text message records in the TXTMSG table. A grid is bound to a DataSet that a SQL
' query fills, while the detail fields are read and written through a separate IVistaDBTable
' handle that looks up a code on the TXTMSG_TXTMSGCODE index. cTxtMsgCode names the record shown,
' lNewRec switches between add and edit, and lAddErr, set when the code is validated, blocks
' saving. Add or Edit enters edit mode through BtnSet(True), and Save or Cancel leaves it. Option
' Compare Text makes the string comparisons here, including the code match in HighlightRec,
' case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports C1.Win.C1TrueDBGrid
Imports VistaDB.Provider
Imports VistaDB.DDA

Public Class FrmTxtMsg
    ''' <summary>
    ''' Code of the record shown in the detail fields; LoadTxtMsgRec uppercases and pads it in
    ''' place, and BtnSave's edit path finds the row again with that padded value.
    ''' </summary>
    Dim cTxtMsgCode As String
    ''' <summary>
    ''' True from Add until Save or Cancel; makes LoadTxtMsgRec blank the fields and makes Save
    ''' insert rather than update.
    ''' </summary>
    Private lNewRec As Boolean
    ''' <summary>
    ''' Set by the code box's validation when the code is blank or already on file; Save refuses
    ''' while it is set.
    ''' </summary>
    Private lAddErr As Boolean
    Private dsTxtMsg As DataSet
    ''' <summary>
    ''' Set by a mouse-up over the grid's data area, so a double click closes the form only when it
    ''' lands on a row.
    ''' </summary>
    Private lDClick As Boolean

    ''' <summary>
    ''' Direct table handle opened in Load and closed in FormClosing, used for find, insert, lock
    ''' and post apart from the grid's DataSet.
    ''' </summary>
    Private TTXTTable As IVistaDBTable

    ''' <summary>
    ''' A search of " " trims to empty and lists every record; otherwise it is a prefix match, e.g.
    ''' "ab" becomes "AB%" and matches codes starting with AB.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String)
        Dim lRetry As Boolean = True
        Dim cSearchStr As String = cSearch.ToString.Trim.ToUpper
        While lRetry = True
            Try
                Dim dadTxtMsg As New VistaDBDataAdapter
                If cSearchStr.ToString.Trim.Length > 0 Then
                    cSearchStr = cSearchStr.ToString.Trim & "%"
                    dadTxtMsg.SelectCommand = New VistaDBCommand("SELECT * FROM TXTMSG WHERE TXTMSGCODE LIKE @cSearch ORDER BY TXTMSGCODE", SysVar.TConn)
                    dadTxtMsg.SelectCommand.Parameters.AddWithValue("@cSearch", cSearchStr.ToString)
                Else
                    dadTxtMsg.SelectCommand = New VistaDBCommand("SELECT * FROM TXTMSG ORDER BY TXTMSGCODE", SysVar.TConn)
                End If
                dsTxtMsg = New DataSet
                dadTxtMsg.Fill(dsTxtMsg, "TXTMSG")
                DbGTxtMsg.SetDataBinding(dsTxtMsg, "TXTMSG", True)
                ' lRetry is cleared only after the fill and the binding succeed; an exception
                ' leaves it set and the query runs again unless the user chooses Cancel.
                lRetry = False
                dadTxtMsg.Dispose()
                dadTxtMsg = Nothing

                ' A negative Bookmark means the grid has no rows, so the details are loaded for an
                ' empty code; otherwise column 0 of the current row supplies the code.
                If DbGTxtMsg.Bookmark < 0 Then
                    cTxtMsgCode = ""
                    LoadTxtMsgRec()
                Else
                    cTxtMsgCode = DbGTxtMsg(DbGTxtMsg.Bookmark, 0).ToString
                    LoadTxtMsgRec()
                End If
            Catch ex As Exception
                ' Retry leaves lRetry set so the loop runs the query again; Cancel ends the loop
                ' and leaves the grid bound as it was before.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "SMS (text) Messages Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lRetry = False
                End If
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Codes are looked up as 20-character keys, so the code is uppercased and space-padded first,
    ''' e.g. "abc" becomes "ABC" followed by 17 spaces; a code of 20 or more characters is used
    ''' unchanged. A successful Find leaves TTXTTable on that row.
    ''' </summary>
    Private Sub LoadTxtMsgRec()
        If lNewRec = True Then
            TxtTxtMsgCode.Text = ""
            TxtTextMessage.Text = ""
        Else
            cTxtMsgCode = cTxtMsgCode.ToString.Trim.ToUpper
            If cTxtMsgCode.ToString.Length < 20 Then
                cTxtMsgCode = SysFunc.FillInSpace(cTxtMsgCode.ToString, 20)
            End If

            If TTXTTable.Find("TXTMSGCODE:" + SysFunc.PrepareStr(cTxtMsgCode.ToString), "TXTMSG_TXTMSGCODE", False, False) Then
                TxtTxtMsgCode.Text = DBFOpen.GetStrData(TTXTTable, "TxtMsgCode").ToString.Trim
                TxtTextMessage.Text = DBFOpen.GetStrData(TTXTTable, "TextMessage").ToString.Trim
            Else
                TxtTxtMsgCode.Text = ""
                TxtTextMessage.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' True enters edit mode: the grid, navigation and browse controls are disabled, Save and
    ''' Cancel are shown and both text boxes are enabled. False reverses all of these.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = Not (lSet)
        BtnAdd.Enabled = Not (lSet)
        BtnDel.Enabled = Not (lSet)
        DbGTxtMsg.Enabled = Not (lSet)
        BtnSave.Visible = lSet
        btnCancel.Visible = lSet
        BtnBrowse.Enabled = Not (lSet)
        TxtTxtMsgCode.Enabled = lSet
        TxtTextMessage.Enabled = lSet
    End Sub

    ''' <summary>
    ''' Releases the DataSet and closes the table handle opened in Load.
    ''' </summary>
    Private Sub FrmTxtMsg_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        cTxtMsgCode = Nothing
        lNewRec = Nothing
        lAddErr = Nothing
        dsTxtMsg.Dispose()
        lDClick = Nothing

        TTXTTable.Close()
        TTXTTable.Dispose()

        GC.Collect()
    End Sub

    Private Sub FrmTxtMsg_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter acts as Tab everywhere except the grid and the multiline message box, where it must insert a
        ' line break. KeyPreview lets the form see the key first.
        If Not (Me.ActiveControl.Name.ToString.ToUpper = "TXTTEXTMESSAGE") Then
            If e.KeyCode = Keys.Enter AndAlso Not DbGTxtMsg.ContainsFocus Then
                SendKeys.Send("{Tab}")
                e.SuppressKeyPress = True
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The table must be opened before OpenDatabases, because OpenDatabases calls LoadTxtMsgRec,
    ''' which searches TTXTTable.
    ''' </summary>
    Private Sub FrmTxtMsg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TTXTTable = DBFOpen.OpenOneFile("TXTMSG")
        ToolTip.SetToolTip(TxtTxtMsgCode, "Enter Unique Message ID")
        ToolTip.SetToolTip(BtnAdd, "Add New SMS Message Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected SMS Message Record")
        ToolTip.SetToolTip(BtnDel, "Delete Selected SMS Message Record")
        ToolTip.SetToolTip(BtnExit, "Close and Exit SMS Message Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All SMS Message Records")
        ToolTip.SetToolTip(TxtTextMessage, "Enter SMS (Text) Message")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to SMS Message Record")
        ToolTip.SetToolTip(btnCancel, "Cancel Addition / Changes")

        cTxtMsgCode = ""
        lDClick = False
        lNewRec = False
        BtnSet(False)
        OpenDatabases(" ")
        DbGTxtMsg.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGTxtMsg)
        C1SpellCheck.SetActiveSpellChecking(TxtTextMessage, True)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        ' Without write access to table data maintenance the form stays in browse mode.
        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = False Then Exit Sub

        BtnSet(True)
        lNewRec = True
        lAddErr = False
        ' With lNewRec already set, this clears both fields for a fresh entry.
        LoadTxtMsgRec()

        TxtTxtMsgCode.Focus()
    End Sub

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        OpenDatabases(" ")
    End Sub

    ''' <summary>
    ''' Reloads the record named by cTxtMsgCode, discarding unsaved typing; after an Add this is the
    ''' record shown before Add.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        lNewRec = False
        LoadTxtMsgRec()
        BtnSet(False)
    End Sub

    ''' <summary>
    ''' Deletes the grid's current row after a write-access check and confirmation, padding the code
    ''' to the 20-character key, then requeries and shows the new current row.
    ''' </summary>
    Private Sub BtnDel_Click(sender As Object, e As EventArgs) Handles BtnDel.Click
        lNewRec = False
        If DbGTxtMsg.Bookmark < 0 Then Exit Sub

        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = True Then
            If MsgBox("Delete SMS Message Record Selected?", MsgBoxStyle.YesNo, "Delete SMS Message Record") = MsgBoxResult.Yes Then
                Dim cDelCode As String
                cDelCode = DbGTxtMsg(DbGTxtMsg.Bookmark, 0).ToString.Trim

                cDelCode = SysFunc.FillInSpace(cDelCode.ToString, 20)
                DBFOpen.DeleteStringRecordFromTable("TXTMSG", "TXTMSGCODE", "", "", cDelCode.ToString, "", "")

                OpenDatabases(" ")

                If DbGTxtMsg.Bookmark < 0 Then
                    cTxtMsgCode = ""
                    LoadTxtMsgRec()
                Else
                    cTxtMsgCode = DbGTxtMsg(DbGTxtMsg.Bookmark, 0).ToString
                    LoadTxtMsgRec()
                End If
                MsgBox("SMS Message Record Deleted!", MsgBoxStyle.Critical, "Delete SMS Message Record")
            End If
        End If

        BtnSet(False)
    End Sub

    ''' <summary>
    ''' The code box is disabled after BtnSet because the key of an existing record is not edited;
    ''' lAddErr is cleared so an earlier failed add cannot block this save.
    ''' </summary>
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        If DbGTxtMsg.Bookmark < 0 Then Exit Sub

        cTxtMsgCode = DbGTxtMsg(DbGTxtMsg.Bookmark, 0).ToString
        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = False Then Exit Sub
        lNewRec = False
        lAddErr = False

        LoadTxtMsgRec()
        BtnSet(True)
        TxtTxtMsgCode.Enabled = False
        TxtTextMessage.Focus()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A new record is inserted; an existing one is found again by cTxtMsgCode and locked before
    ''' the fields are written. cCode keeps the typed code so the saved row can be selected after
    ''' the requery.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If lAddErr = True Then
            MsgBox("Error in SMS Message ID.  Please Re-Enter SMS Message ID", MsgBoxStyle.Critical, "Add SMS Message Record")
            Exit Sub
        End If

        If lNewRec = True Then
            TTXTTable.Insert()
        Else
            ' cTxtMsgCode was padded by LoadTxtMsgRec during Edit, so this key matches the index
            ' format.
            If Not (TTXTTable.Find("TXTMSGCODE:" + SysFunc.PrepareStr(cTxtMsgCode.ToString), "TXTMSG_TXTMSGCODE", False, False)) Then
                MsgBox("SMS Message Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to SMS Message Record")
                Return
            End If

            If DBFOpen.LockRecord(TTXTTable, "SMS Message Record") = False Then
                MsgBox("SMS Message record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to SMS Message Record")
                Exit Sub
            End If
        End If

        Dim cCode As String
        cCode = TxtTxtMsgCode.Text.ToString

        ' The code is stored uppercased and trimmed; lookups uppercase and pad it before
        ' searching.
        TTXTTable.PutString("TxtMsgCode", TxtTxtMsgCode.Text.ToString.Trim.ToUpper)
        TTXTTable.PutString("TextMessage", TxtTextMessage.Text.ToString.Trim)

        TTXTTable.Post()
        ' Releases the row lock, using the row id of the record just posted.
        TTXTTable.Unlock(TTXTTable.CurrentRow.RowId)

        cTxtMsgCode = TxtTxtMsgCode.Text.ToString
        BtnSet(False)
        lNewRec = False
        ' Requerying moves the grid to its first row, so HighlightRec then moves it to the saved
        ' code.
        OpenDatabases(" ")
        HighlightRec(cCode.ToString)
    End Sub

    ''' <summary>
    ''' Filtering can change the current row, so the detail fields are reloaded from whichever row
    ''' is current.
    ''' </summary>
    Private Sub DbGTxtMsg_AfterFilter(sender As Object, e As FilterEventArgs) Handles DbGTxtMsg.AfterFilter
        If DbGTxtMsg.Bookmark < 0 Then
            cTxtMsgCode = ""
            LoadTxtMsgRec()
        Else
            cTxtMsgCode = DbGTxtMsg(DbGTxtMsg.Bookmark, 0).ToString
            LoadTxtMsgRec()
        End If
    End Sub

    ''' <summary>
    ''' Sorting can also change which row is current, so the details are reloaded the same way.
    ''' </summary>
    Private Sub DbGTxtMsg_AfterSort(sender As Object, e As FilterEventArgs) Handles DbGTxtMsg.AfterSort
        If DbGTxtMsg.Bookmark < 0 Then
            cTxtMsgCode = ""
            LoadTxtMsgRec()
        Else
            cTxtMsgCode = DbGTxtMsg(DbGTxtMsg.Bookmark, 0).ToString
            LoadTxtMsgRec()
        End If
    End Sub

    ''' <summary>
    ''' The flag is cleared whether or not the form closes, so the next double click needs a new
    ''' mouse-up over the data area.
    ''' </summary>
    Private Sub DbGTxtMsg_DoubleClick(sender As Object, e As EventArgs) Handles DbGTxtMsg.DoubleClick
        If lDClick = True Then BtnExit_Click(sender, e)
        lDClick = False
    End Sub

    ''' <summary>
    ''' Enter on the grid starts editing the current row instead of moving down.
    ''' </summary>
    Private Sub DbGTxtMsg_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGTxtMsg.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGTxtMsg_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGTxtMsg.MouseUp
        If DbGTxtMsg.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    ''' <summary>
    ''' Details are reloaded only when the row changes, so moving between columns of the same row
    ''' does not search the table again.
    ''' </summary>
    Private Sub DbGTxtMsg_RowColChange(sender As Object, e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGTxtMsg.RowColChange
        Dim nLastRow As Integer, nCurrentRow As Integer

        nLastRow = e.LastRow
        nCurrentRow = DbGTxtMsg.Row

        If DbGTxtMsg.Bookmark < 0 Then
            cTxtMsgCode = ""
            LoadTxtMsgRec()
        Else
            If nCurrentRow <> nLastRow Then
                cTxtMsgCode = DbGTxtMsg(DbGTxtMsg.Bookmark, 0).ToString
                LoadTxtMsgRec()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Searches the grid in a circle, starting at the row after the current one and wrapping
    ''' around. E.g. with 5 rows and current row 3, it checks 4, 0, 1 and 2, then stops at 3. The
    ''' starting row is never compared, and if nothing matches the grid stays on it.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)
        Dim i As Integer, nRows As Integer, nStartRow As Integer

        nRows = DbGTxtMsg.Splits(0).Rows.Count
        If nRows <= 0 Then Exit Sub
        nStartRow = DbGTxtMsg.Row
        i = (nStartRow + 1) Mod nRows

        Do Until i = nStartRow
            ' Under Option Compare Text this equality ignores case, so the typed code matches the
            ' uppercased stored code.
            If DbGTxtMsg(i, 0).ToString.ToString.Trim = cCode.ToString.Trim Then Exit Do
            i = (i + 1) Mod nRows
        Loop
        DbGTxtMsg.Row = i
    End Sub

    ''' <summary>
    ''' Clears the search box on entry so each search starts fresh.
    ''' </summary>
    Private Sub TxtSchCode_GotFocus(sender As Object, e As EventArgs) Handles TxtSchCode.GotFocus
        TxtSchCode.Text = ""
    End Sub

    ''' <summary>
    ''' The search runs when focus leaves the box; empty text leaves the grid as it is.
    ''' </summary>
    Private Sub TxtSchCode_Validating(sender As Object, e As CancelEventArgs) Handles TxtSchCode.Validating
        Dim cSearch As String

        cSearch = TxtSchCode.Text.ToString.Trim

        If cSearch.ToString.Length > 0 Then
            OpenDatabases(cSearch.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Validates the code of a new record: a blank code or one already on file sets lAddErr, and a
    ''' duplicate also clears the box. The padding matches what LoadTxtMsgRec uses.
    ''' </summary>
    Private Sub TxtTxtMsgCodeType_Validating(sender As Object, e As CancelEventArgs) Handles TxtTxtMsgCode.Validating
        Dim cCode As String

        cCode = TxtTxtMsgCode.Text.ToString.Trim.ToUpper
        lAddErr = False

        If cCode.ToString.Length > 0 Then
            If cCode.ToString.Length < 20 Then
                cCode = SysFunc.FillInSpace(cCode.ToString, 20)
            End If

            If TTXTTable.Find("TXTMSGCODE:" + SysFunc.PrepareStr(cCode.ToString), "TXTMSG_TXTMSGCODE", False, False) Then
                MsgBox("SMS Message ID already on file!", MsgBoxStyle.Critical, "SMS Message ID Validation")
                TxtTxtMsgCode.Text = ""
                lAddErr = True
            Else
                lAddErr = False
            End If
        Else
            MsgBox("Blank SMS Message ID. Please Enter a Unique SMS Message ID", MsgBoxStyle.Critical, "SMS Message ID Validation")
            lAddErr = True
        End If
    End Sub

    Private Sub DbGTxtMsg_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGTxtMsg.FormatText
        ' Column 2 shows a 1-based row number, e.g. grid row 0 displays as "1".
        If e.ColIndex = 2 Then e.Value = CStr(e.Row + 1)
    End Sub
End Class
