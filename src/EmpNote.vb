''' <summary>
''' Lets the user view, add, edit and delete the note records of one staff member. A grid bound to a
''' DataSet lists that member's EMPNOTE rows, while a separately opened EMPNOTE table (TENOTETable)
''' fills the date and text editor and receives the writes. Selection events on the grid copy the
''' record id from grid column 2 into nEmpNoteId, and LoadNotesRec looks that id up in the table.
''' Add and Edit switch the form into editing through BtnSet. Save then inserts, or finds and locks,
''' the record, posts it, reloads the grid and reselects the saved row by id. The table is opened in
''' Load and closed in FormClosing, so every handler that uses it relies on that order.
''' </summary>
Public Class EmpNote

    ''' <summary>
    ''' Passed in by the constructor. Load pads it to 20 characters for the grid query, and Save
    ''' writes it trimmed and upper-cased.
    ''' </summary>
    Dim cStaffId As String
    ''' <summary>
    ''' Id of the note shown in the editor, where 0 means none. It is set from grid column 2 when
    ''' the selection changes, or to the new id after an insert.
    ''' </summary>
    Dim nEmpNoteId As Long = 0
    ''' <summary>
    ''' True from Add until Save or Cancel. It decides whether Save inserts a new row or finds and
    ''' locks the existing one.
    ''' </summary>
    Dim lNewRec As Boolean
    Dim dsNotes As DataSet
    ''' <summary>
    ''' Set by MouseUp only when the button is released over the grid's data area, so double clicks
    ''' on headers or blank space do not start editing.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Direct table handle used for lookups and writes. dsNotes only feeds the grid.
    ''' </summary>
    Dim TENOTETable As VistaDB.DDA.IVistaDBTable

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Use this constructor: Load calls cStaffId.ToString, which throws if cStaffId was never set.
    ''' </summary>
    Friend Sub New(ByVal cCode As String)
        Me.New()
        cStaffId = cCode.ToString
    End Sub

    Private Sub OpenDatabases() ' Load Staff (Employee) Notes
        Dim lTryAgain As Boolean = True
        ' Repeats until Fill and SetDataBinding both succeed. Each failure shows its message and
        ' offers to try again.
        Do While lTryAgain = True
            Try
                Using daNotes As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand("SELECT * FROM EMPNOTE WHERE " _
                                                                       & "STAFFID = @STAFFID ORDER BY STAFFID", SysVar.TConn)
                }
                daNotes.SelectCommand.Parameters.AddWithValue("@STAFFID", cStaffId.ToString)
                dsNotes = New DataSet
                daNotes.Fill(dsNotes, "EMPNOTE")
                DbGNotes.SetDataBinding(dsNotes, "EMPNOTE", True)
                lTryAgain = False
                End Using
            Catch ex As Exception
                ' Retry runs the query again. Cancel ends the loop and leaves the grid with its
                ' previous binding, if it had one.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Employee Notes Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                End If
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' lNew takes precedence over lClear. With both false, the editor is filled from the row whose
    ''' id is nEmpNoteId, and cleared when no row matches, as for id 0.
    ''' </summary>
    Private Sub LoadNotesRec(ByVal lNew As Boolean, ByVal lClear As Boolean)
        If lNew = True Then
            TxtNotes.Text = ""
            C1DNoteDate.Value = Now.Date
        ElseIf lClear = True Then
            TxtNotes.Clear()
            C1DNoteDate.ValueIsDbNull = True
        Else
            ' The search key is the field name and the id, so id 15 gives "EMPNOTEID:15".
            If TENOTETable.Find("EMPNOTEID:" & nEmpNoteId, "EMPNOTE_EMPNOTEID", False, False) Then
                If TENOTETable.Get("NoteDate").IsNull Then
                    C1DNoteDate.Clear()
                Else
                    C1DNoteDate.Value = TENOTETable.Get("NoteDate").Value
                End If
                TxtNotes.Text = DBFOpen.GetStrData(TENOTETable, "Notes").ToString.Trim
            Else
                TxtNotes.Clear()
                C1DNoteDate.ValueIsDbNull = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' True means browsing: the buttons and grid are enabled and the editor is locked. False
    ''' reverses this, so the selection cannot change in the middle of an edit.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = lSet
        BtnAdd.Enabled = lSet
        BtnDel.Enabled = lSet
        BtnExit.Enabled = lSet
        DbGNotes.Enabled = lSet
        BtnSave.Visible = Not lSet
        BtnCancel.Visible = Not lSet
        C1DNoteDate.Enabled = Not lSet
        TxtNotes.Enabled = Not lSet
    End Sub

    Private Sub EmpNote_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter acts as Tab everywhere except in the grid, where DbGNotes_KeyDown uses Enter to
        ' start editing.
        If (e.KeyCode = Keys.Enter) AndAlso Not DbGNotes.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub EmpNote_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        dsNotes.Dispose()
        cStaffId = Nothing
        nEmpNoteId = 0
        lNewRec = False
        lDClick = False
        TENOTETable.Close()
        TENOTETable.Dispose()
        GC.Collect()
    End Sub

    Private Sub EmpNote_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Opened before OpenDatabases binds the grid, because binding can raise RowColChange,
        ' which reads this table through LoadNotesRec.
        TENOTETable = DBFOpen.OpenOneFile("EMPNOTE")
        ToolTip.SetToolTip(C1DNoteDate, "Enter Note Date.")
        ToolTip.SetToolTip(BtnAdd, "Add New Notes Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected Notes Record")
        ToolTip.SetToolTip(BtnDel, "Delete Selected Notes Record")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Employee Notes Screen")
        ToolTip.SetToolTip(TxtNotes, "Enter Notes")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Employee Notes")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")

        nEmpNoteId = 0
        cStaffId = cStaffId.ToString.Trim
        ' Ids shorter than 20 characters go through SysFunc.FillInSpace with width 20 before the
        ' name lookup and the grid query use them.
        If cStaffId.ToString.Length < 20 Then
            cStaffId = SysFunc.FillInSpace(cStaffId.ToString, 20)
        End If
        lDClick = False
        lNewRec = False
        LblEmpName.Text = DBFOpen.ReturnNameOrDecription("STAFF", "ID", cStaffId.ToString, "LASTNAME", "FIRSTNAME").ToString.Trim
        BtnSet(True)
        OpenDatabases()
        C1SpellCheck.SetActiveSpellChecking(TxtNotes, True)
        Cursor.Current = Cursors.Default    ' Set the cursor to default
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        ' Without write access the click does nothing and the form stays in browse mode.
        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
            BtnSet(False)
            lNewRec = True
            LoadNotesRec(True, False)
            C1DNoteDate.Focus()
        End If
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        ' Reloads the stored row for nEmpNoteId, which discards any typed changes. After a
        ' cancelled Add, this shows the note that was selected before.
        LoadNotesRec(False, False)
        BtnSet(True)
        lNewRec = False
    End Sub

    Private Sub BtnDel_Click(sender As Object, e As EventArgs) Handles BtnDel.Click
        If DbGNotes.Bookmark >= 0 Then
            If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
                If MsgBox("Delete Employee Notes Record Selected?", MsgBoxStyle.YesNo, "Delete Employee Notes Record") = MsgBoxResult.Yes Then
                    ' Grid column 2 holds EMPNOTEID. Val returns 0 for text that is not numeric.
                    Dim nCode As Long = Val(DbGNotes(DbGNotes.Bookmark, 2).ToString)
                    DBFOpen.DeleteInt64RecordFromTable("EMPNOTE", "EMPNOTEID", nCode)
                    MsgBox("Employee Notes Record Deleted!", MsgBoxStyle.Critical, "Delete Employee Note Record")
                    ' Requerying the grid removes the deleted row from the list.
                    OpenDatabases()
                End If
                BtnSet(True)
            End If
        End If
    End Sub

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        If DbGNotes.Bookmark >= 0 Then
            nEmpNoteId = Val(DbGNotes(DbGNotes.Bookmark, 2).ToString)
            If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
                lNewRec = False
                LoadNotesRec(False, False)
                BtnSet(False)
                C1DNoteDate.Focus()
            End If
        End If
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown as a dialog.
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim nNoteId As Long
        If lNewRec = True Then
            ' The id is reserved before Insert, but the row is only stored by Post below.
            nNoteId = SysFunc.ReturnNextInt64Id("EMPNOTE", "EMPNOTEID")
            TENOTETable.Insert()
            TENOTETable.PutInt64("EmpNoteId", nNoteId)
            nEmpNoteId = nNoteId
        Else
            ' An existing row must be both found and locked. If either step fails, the form stays
            ' in edit mode so the user can retry or cancel.
            If Not TENOTETable.Find("EMPNOTEID:" & nEmpNoteId, "EMPNOTE_EMPNOTEID", False, False) Then
                MsgBox("Employee Notes Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Employee Notes Record")
                Exit Sub
            Else
                If Not DBFOpen.LockRecord(TENOTETable, "Employee Notes Record") Then
                    MsgBox("Employee Notes Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Employee Notes Record")
                    Exit Sub
                End If
            End If
        End If

        TENOTETable.PutString("StaffId", cStaffId.ToString.Trim.ToUpper)
        TENOTETable.PutString("Notes", TxtNotes.Text.ToString)
        ' A date control with no value stores null in NoteDate.
        If Not C1DNoteDate.ValueIsDbNull Then
            TENOTETable.PutDateTime("NoteDate", C1DNoteDate.Value)
        Else
            TENOTETable.PutNull("NoteDate")
        End If
        TENOTETable.Post()
        TENOTETable.Unlock(TENOTETable.CurrentRow.RowId)
        BtnSet(True)
        OpenDatabases()
        ' The grid requery resets the selection, so the saved note is located again by its id.
        HighlightRec(nEmpNoteId)
    End Sub

    Private Sub DbGNotes_DoubleClick(sender As Object, e As EventArgs) Handles DbGNotes.DoubleClick
        ' Only double clicks whose preceding mouse release was on the data area start editing. The
        ' flag is then reset for the next click.
        If lDClick = True Then
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGNotes_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGNotes.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Searches in a circle, starting after the current row. With 5 rows and current row 3, it
    ''' checks rows 4, 0, 1 and 2. If none matches, the loop ends back at row 3 and the selection
    ''' stays where it was.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim nTotalRows As Integer = DbGNotes.Splits(0).Rows.Count
        ' Returning early on an empty grid also avoids Mod by zero below.
        If nTotalRows <= 0 Then Exit Sub
        Dim nRowLook As Integer = DbGNotes.Row
        Dim nNextRow As Integer = (nRowLook + 1) Mod nTotalRows
        Do Until nNextRow = nRowLook
            If CLng(Val(DbGNotes(nNextRow, 2))) = nCode Then Exit Do
            nNextRow = (nNextRow + 1) Mod nTotalRows
        Loop
        DbGNotes.Row = nNextRow
    End Sub

    Private Sub DbGNotes_RowColChange(sender As Object, e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGNotes.RowColChange
        Dim nLastRow As Integer = e.LastRow
        Dim nCurrentRow As Integer = DbGNotes.Row
        ' A negative Bookmark means no row is selected, so the editor is cleared.
        If DbGNotes.Bookmark < 0 Then
            nEmpNoteId = 0
            LoadNotesRec(False, True)
        Else
            ' Moving between columns of the same row does not reload the editor.
            If nCurrentRow <> nLastRow Then
                nEmpNoteId = Val(DbGNotes(DbGNotes.Bookmark, 2))
                LoadNotesRec(False, False)
            End If
        End If
    End Sub

    Private Sub DbGNotes_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGNotes.MouseUp
        If DbGNotes.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub DbGNotes_AfterSort(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGNotes.AfterSort
        ' A sort can put a different record under the current row, so the id is read again.
        If DbGNotes.Bookmark < 0 Then
            nEmpNoteId = 0
            LoadNotesRec(False, True)
        Else
            nEmpNoteId = Val(DbGNotes(DbGNotes.Bookmark, 2))
            LoadNotesRec(False, False)
        End If
    End Sub

    Private Sub DbGNotes_AfterFilter(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGNotes.AfterFilter
        ' A filter can also change which record is current, or leave none.
        If DbGNotes.Bookmark < 0 Then
            nEmpNoteId = 0
            LoadNotesRec(False, True)
        Else
            nEmpNoteId = Val(DbGNotes(DbGNotes.Bookmark, 2))
            LoadNotesRec(False, False)
        End If
    End Sub

    Private Sub DbGNotes_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGNotes.FormatText
        ' Column 3 shows the row's position, counting from 1, so grid row 0 displays "1".
        If e.ColIndex = 3 Then
            e.Value = (e.Row + 1).ToString
        End If
    End Sub

End Class
