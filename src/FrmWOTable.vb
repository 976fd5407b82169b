' Maintains the WREQUEST work order request table through two views of the same data: a grid
' filled by a SQL query over SysVar.TConn, and a table handle, TREQTable, that finds, inserts,
' locks and updates single rows through the WREQUEST_WREQID index. Moving in the grid puts the
' selected ID into cWReqId, and LoadWReqRec copies that row into the two text boxes. Add and Edit
' switch the form into entry mode through BtnSet. Save writes through TREQTable, requeries the
' grid and reselects the saved row. The flags lNewRec and lAddErr carry the add/edit mode and the
' ID check result from the button and Validating handlers to LoadWReqRec and BtnSave. Option
' Compare Text makes every = and <> between strings here ignore case.
Option Compare Text

Imports VistaDB.Provider
Imports VistaDB

Public Class FrmWOTable

    ''' <summary>
    ''' ID of the record whose fields are shown; set from column 0 of the grid's current row and
    ''' read by LoadWReqRec and by the edit branch of BtnSave.
    ''' </summary>
    Dim cWReqId As String
    ''' <summary>
    ''' True between Add and Save or Cancel; makes LoadWReqRec blank the fields and BtnSave insert
    ''' rather than update.
    ''' </summary>
    Dim lNewRec As Boolean
    ''' <summary>
    ''' Set by TxtWReqId_Validating when the typed ID is blank or already on file; BtnSave refuses
    ''' to write while it is True.
    ''' </summary>
    Dim lAddErr As Boolean
    Dim dsWOReq As DataSet
    ''' <summary>
    ''' Set by MouseUp only when the button is released over grid data, so a double click on headers
    ''' or other grid parts does not open Edit.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Opened in Load and closed in FormClosing; Find leaves it on the matched row, which the reads
    ''' and writes that follow each Find depend on.
    ''' </summary>
    Dim TREQTable As VistaDB.DDA.IVistaDBTable

    Private Sub OpenDatabases(ByVal cSearch As String)

        Dim lHaveAccess As Boolean
        Dim daWOReq As VistaDBDataAdapter
        Dim cSearchStr As String
        'Displays Work Order Requests List On the Datagrid Screen

        lHaveAccess = True
        cSearchStr = cSearch.ToString.Trim.ToUpper

        ' On any exception the message is shown and the query runs again on Retry; Cancel leaves
        ' the grid as it was. Otherwise the loop ends once Fill and SetDataBinding have both succeeded.
        While lHaveAccess = True
            Try
                daWOReq = New VistaDBDataAdapter
                ' A non-empty search becomes a prefix match: " ab" is trimmed and upper-cased to
                ' "AB", then "AB%" matches every ID starting with AB. The " " that the other
                ' callers pass trims to empty and takes the unfiltered query.
                If cSearchStr.ToString.Trim.Length > 0 Then
                    cSearchStr = cSearchStr.ToString.Trim + "%"
                    daWOReq.SelectCommand = New VistaDBCommand("SELECT * FROM WREQUEST WHERE " &
                                                                "WREQID LIKE @WREQID" &
                                                                " ORDER BY WREQID", SysVar.TConn)
                    daWOReq.SelectCommand.Parameters.AddWithValue("@WREQID", cSearchStr.ToString)

                Else
                    daWOReq.SelectCommand = New VistaDBCommand("SELECT * FROM WREQUEST " &
                                                                "ORDER BY WREQID", SysVar.TConn)
                End If
                dsWOReq = New DataSet
                daWOReq.Fill(dsWOReq, "WREQUEST")
                Me.DbGWoReq.SetDataBinding(dsWOReq, "WREQUEST", True)
                lHaveAccess = False
                ' After rebinding, the detail fields follow the grid's current row; a negative
                ' Bookmark means no row is current, so the fields are cleared.
                If Me.DbGWoReq.Bookmark < 0 Then
                    cWReqId = ""
                    LoadWReqRec()
                Else
                    cWReqId = Me.DbGWoReq.Item(Me.DbGWoReq.Bookmark, 0).ToString
                    LoadWReqRec()
                End If
            Catch myerror As Exception
                If MsgBox(myerror.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Work Order Request List Database Connection - SQL Error") = MsgBoxResult.Cancel Then Exit Sub
            Finally
                If daWOReq.SelectCommand IsNot Nothing Then daWOReq.SelectCommand.Dispose()
                daWOReq.Dispose()
            End Try
        End While
        Me.DbGWoReq.Splits(0).DisplayColumns(1).Style.Wrap = C1.Win.C1TrueDBGrid.TextWrapping.Wrap
    End Sub
    Private Sub LoadWReqRec()
        'Fills Work Order Request List Fields with Selected Screen Values
        If lNewRec = True Then
            ' In add mode the fields are emptied for the new entry instead of being looked up.
            Me.TxtWReqId.Text = ""
            Me.TxtJobDet.Text = ""
            Exit Sub
        End If

        cWReqId = cWReqId.ToString.Trim.ToUpper
        ' IDs shorter than 20 characters go through SysFunc.FillInSpace with width 20 before the
        ' index lookup; every Find and the delete build their key this same way.
        If cWReqId.ToString.Length < 20 Then
            cWReqId = SysFunc.FillInSpace(cWReqId.ToString, 20)
        End If
        ' On a match Find positions TREQTable on that row, which GetStrData then reads; with no
        ' match both boxes are cleared.
        If TREQTable.Find("WREQID:" & SysFunc.PrepareStr(cWReqId.ToString),
                        "WREQUEST_WREQID", False, False) = True Then
            Me.TxtWReqId.Text = DBFOpen.GetStrData(TREQTable, "WreqId").ToString.Trim
            Me.TxtJobDet.Text = DBFOpen.GetStrData(TREQTable, "JobDet").ToString.Trim
        Else
            Me.TxtWReqId.Text = ""
            Me.TxtJobDet.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' True enters entry mode: the grid and navigation buttons are disabled so the selection cannot
    ''' move under an unsaved entry, Save and Cancel appear, and both text boxes become editable;
    ''' False reverses each of these.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        Me.BtnEdit.Enabled = Not lSet
        Me.BtnAdd.Enabled = Not lSet
        Me.BtnDel.Enabled = Not lSet
        Me.DbGWoReq.Enabled = Not lSet
        Me.BtnSave.Visible = lSet
        Me.BtnCancel.Visible = lSet
        Me.BtnBrowse.Enabled = Not lSet
        Me.TxtWReqId.Enabled = lSet
        Me.TxtJobDet.Enabled = lSet
    End Sub


    Private Sub FrmWOTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The table must be open before OpenDatabases runs, because the row load it triggers calls
        ' TREQTable.Find.
        TREQTable = DBFOpen.OpenOneFile("WREQUEST")
        ' Load the ToolTip.
        ToolTip.SetToolTip(Me.TxtWReqId, "Enter Work Order Request ID")
        ToolTip.SetToolTip(Me.BtnAdd, "Add New Work Order Request List Record")
        ToolTip.SetToolTip(Me.BtnEdit, "Edit Selected Work Order Request List Record")
        ToolTip.SetToolTip(Me.BtnDel, "Delete Selected Work Order Request List Record")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Work Order Request List Screen")
        ToolTip.SetToolTip(Me.BtnBrowse, "View All Work Order Request List Records")

        ToolTip.SetToolTip(Me.TxtJobDet, "Enter Work Order Job Detail")
        ToolTip.SetToolTip(Me.BtnSave, "Save Changes / Addition to Work Order Request List Record")
        ToolTip.SetToolTip(Me.BtnCancel, "Cancel Addition / Changes")

        cWReqId = ""
        lDClick = False
        lNewRec = False

        BtnSet(False)
        Call OpenDatabases(" ")

        Me.DbGWoReq.FilterBar = True

        ' Set the apostrophe (') as filter escape character
        SysFunc.SetFilterEscapeChar(DbGWoReq)

        Me.C1SpellCheck.SetActiveSpellChecking(TxtJobDet, True)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub FrmWOTable_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter moves to the next control except inside the grid, whose own KeyDown handler turns
        ' Enter into Edit.
        If e.KeyCode = Keys.Enter AndAlso Not DbGWoReq.ContainsFocus Then
            ' Enter acts as Tab
            SendKeys.Send("{Tab}") ' Allows for tab to next box
            e.SuppressKeyPress = True 'Mark Event as Handled (suppress default sound)
            e.Handled = True
        End If
    End Sub

    Private Sub FrmWOTable_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        cWReqId = Nothing
        lNewRec = False
        lAddErr = False
        dsWOReq.Dispose()
        lDClick = False
        TREQTable.Close()
        TREQTable.Dispose()
        GC.Collect()
    End Sub


    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click

        'New button will magically appear

        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
            ' lNewRec must be set before LoadWReqRec so it blanks the fields rather than reloading
            ' cWReqId.
            BtnSet(True)
            lNewRec = True
            lAddErr = False

            LoadWReqRec()
            TxtWReqId.Focus()
        End If

    End Sub
    Private Sub BtnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases(" ")
    End Sub
    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Leaving add mode first makes LoadWReqRec reload the still-selected cWReqId, discarding
        ' whatever was typed in either mode.
        lNewRec = False
        LoadWReqRec()
        BtnSet(False)
    End Sub
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Dim cDelId As String
        lNewRec = False
        If Me.DbGWoReq.Bookmark < 0 Then
            Exit Sub
        End If
        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
            If MsgBox("Delete Work Order Request List Record Selected?", MsgBoxStyle.YesNo, "Delete Work Order Request List Record") = MsgBoxResult.Yes Then
                'Delete Work Order Request List Record
                cDelId = Me.DbGWoReq.Item(Me.DbGWoReq.Bookmark, 0).ToString.Trim
                ' The grid value is trimmed, then given the same 20-character treatment as
                ' lookups, before it is used as the delete key.
                If cDelId.ToString.Length < 20 Then
                    cDelId = SysFunc.FillInSpace(cDelId.ToString, 20)
                End If
                DBFOpen.DeleteStringRecordFromTable("WREQUEST", "WREQID", "", "", cDelId.ToString, "", "")
                ' Requerying drops the deleted row; the fields are then reloaded for whichever row
                ' the grid lands on, or cleared if none remain.
                Call OpenDatabases(" ")
                If Me.DbGWoReq.Bookmark < 0 Then
                    cWReqId = ""
                    LoadWReqRec()
                Else
                    cWReqId = Me.DbGWoReq.Item(Me.DbGWoReq.Bookmark, 0).ToString
                    LoadWReqRec()
                End If
                MsgBox("Work Order Request List Record Deleted!", MsgBoxStyle.Critical, "Delete Work Order Request List Record")
            End If
        End If
    End Sub
    Private Sub BtnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        If Me.DbGWoReq.Bookmark < 0 Then
            Exit Sub
        End If
        cWReqId = Me.DbGWoReq.Item(Me.DbGWoReq.Bookmark, 0).ToString 'Pointer to Record Selected
        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
            lNewRec = False
            lAddErr = False
            LoadWReqRec()
            BtnSet(True)
            ' Keeping the ID box disabled in edit mode stops its Validating handler, which rejects
            ' any ID already on file, from running against the record's own ID.
            TxtWReqId.Enabled = False
            TxtJobDet.Focus()
        End If
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close() 'Quit and Close Screen
    End Sub
    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        Dim cSaveId As String

        ' A blank or duplicate ID found by TxtWReqId_Validating stops the save before anything is
        ' written.
        If lAddErr = True Then
            'Error
            MsgBox("Error in Work Order Request List Code.  Please Re-Enter Work Order Request List ID", MsgBoxStyle.Critical, "Add Work Order Request List Record")
            Exit Sub
        End If
        'Save Work Order Request List MaintenanceTable
        If lNewRec = True Then
            ' Insert starts a new row on TREQTable; the PutString calls below fill it and Post
            ' writes it.
            TREQTable.Insert()
        Else     'EDIT Mode
            cWReqId = cWReqId.ToString.Trim.ToUpper
            If cWReqId.ToString.Length < 20 Then
                cWReqId = SysFunc.FillInSpace(cWReqId.ToString, 20)
            End If
            ' The row is found again by cWReqId so the writes below land on it, then locked;
            ' either failure ends the save with nothing written.
            If TREQTable.Find("WREQID:" & SysFunc.PrepareStr(cWReqId.ToString), "WREQUEST_WREQID", False, False) = False Then
                MsgBox("Work Order Request List Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Work Order Request List Record")
                Exit Sub
            Else
                If DBFOpen.LockRecord(TREQTable, "Work Order Request List Record") = False Then
                    MsgBox("Work Order Request List record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Work Order Request List Record")
                    Exit Sub
                End If
            End If
        End If
        ' The ID is kept as typed for HighlightRec; its case may differ from the upper-cased
        ' stored value, which still matches because Option Compare Text ignores case.
        cSaveId = Me.TxtWReqId.Text.ToString

        TREQTable.PutString("WreqId", Me.TxtWReqId.Text.ToString.Trim.ToUpper)
        TREQTable.PutString("JobDet", Me.TxtJobDet.Text.ToString.Trim)
        ' Post writes the row and its lock is released by RowId; the grid is then requeried so it
        ' shows the change, and the saved ID is selected again.
        TREQTable.Post()
        TREQTable.Unlock(TREQTable.CurrentRow.RowId)
        cWReqId = Me.TxtWReqId.Text.ToString
        BtnSet(False)
        lNewRec = False
        Call OpenDatabases(" ")
        HighlightRec(cSaveId.ToString)
    End Sub
    ''' <summary>
    ''' Filtering can change which row is current, so the fields are reloaded from it, or cleared
    ''' when the filter leaves no rows.
    ''' </summary>
    Private Sub DbGWoReq_AfterFilter(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGWoReq.AfterFilter
        ' resets the position of the record pointer after the recordset is filtered
        If Me.DbGWoReq.Bookmark < 0 Then
            cWReqId = ""
            LoadWReqRec()
        Else
            cWReqId = Me.DbGWoReq.Item(Me.DbGWoReq.Bookmark, 0).ToString
            LoadWReqRec()
        End If
    End Sub

    Private Sub DbGWoReq_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGWoReq.AfterSort
        ' resets the position of the record pointer after the order of the recordset is changed
        If Me.DbGWoReq.Bookmark < 0 Then
            cWReqId = ""
            LoadWReqRec()
        Else
            cWReqId = Me.DbGWoReq.Item(Me.DbGWoReq.Bookmark, 0).ToString
            LoadWReqRec()
        End If
    End Sub
    Private Sub DbGWoReq_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGWoReq.DoubleClick
        ' Only a double click whose preceding mouse-up landed in the data area opens Edit; the
        ' flag is cleared after every double click.
        If lDClick = True Then
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGWoReq_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGWoReq.KeyDown

        ' Enter key is pressed
        If e.KeyCode = Keys.Return Then
            e.Handled = True : BtnEdit_Click(sender, e) ' Send a Click Event
        End If

    End Sub
    Private Sub DbGWoReq_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGWoReq.MouseUp
        Dim MouseLo As C1.Win.C1TrueDBGrid.PointAtEnum = DbGWoReq.PointAt(e.X, e.Y)
        If MouseLo = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If

    End Sub
    Private Sub DbGWoReq_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGWoReq.RowColChange
        Dim cRowId As Integer
        Dim nCurrow As Integer

        cRowId = e.LastRow  'Get the last row 
        nCurrow = Me.DbGWoReq.Row  'Get the current row
        ' An empty grid clears the fields; otherwise only a change of row reloads them, so moving
        ' between columns of the same row keeps what is shown.
        If Me.DbGWoReq.Bookmark < 0 Then
            cWReqId = ""
            LoadWReqRec()
        Else
            If nCurrow <> cRowId Then 'Only reload record on Row Change
                cWReqId = Me.DbGWoReq.Item(Me.DbGWoReq.Bookmark, 0).ToString
                LoadWReqRec()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Searches the grid circularly for cCode, starting at the row after the current one and
    ''' wrapping with Mod. With 5 rows and row 3 current, rows 4, 0, 1 and 2 are checked; with no
    ''' match the loop ends back at 3 and the selection stays there, as it also does when row 3
    ''' itself holds the code. With one row, (0 + 1) Mod 1 is 0, so nothing is checked and row 0 is
    ''' kept.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)
        Dim nNumFiles As Integer
        Dim nStartRec As Integer
        Dim nLoopCnt As Integer

        'Highlights Code for User
        nNumFiles = Me.DbGWoReq.Splits(0).Rows.Count ' number of rows
        If nNumFiles <= 0 Then Exit Sub
        nStartRec = Me.DbGWoReq.Row  'Starting row?
        nLoopCnt = CInt(((nStartRec + 1) Mod nNumFiles))

        While nLoopCnt <> nStartRec
            ' The comparison is trimmed and, under Option Compare Text, case-insensitive, so
            ' padding spaces and case do not block a match.
            If Me.DbGWoReq.Item(nLoopCnt, 0).ToString.ToString.Trim = cCode.ToString.Trim Then
                Exit While
            End If
            nLoopCnt = CInt(((nLoopCnt + 1) Mod nNumFiles))
        End While
        Me.DbGWoReq.Row = nLoopCnt
    End Sub
    Private Sub TxtSchCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSchCode.GotFocus
        ' Each visit to the search box starts it empty.
        TxtSchCode.Text = ""
    End Sub
    Private Sub TxtSchCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchCode.Validating

        Dim cSearch As String

        cSearch = TxtSchCode.Text.ToString.Trim
        ' A blank search leaves the grid unchanged; the full list comes back through Browse.
        If cSearch.ToString.Length > 0 Then 'Not a blank code
            OpenDatabases(cSearch.ToString)
        End If
    End Sub
    ''' <summary>
    ''' TxtWReqId is enabled only in add mode, so this check runs only for new IDs; its result in
    ''' lAddErr is what BtnSave tests.
    ''' </summary>
    Private Sub TxtWReqId_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtWReqId.Validating
        Dim cSearch As String

        cSearch = Me.TxtWReqId.Text.ToString.Trim.ToUpper
        lAddErr = False
        If cSearch.ToString.Length > 0 Then 'Not a blank code
            If cSearch.ToString.Length < 20 Then
                cSearch = SysFunc.FillInSpace(cSearch.ToString, 20)
            End If

            ' Any existing match makes the ID a duplicate, so the box is emptied and lAddErr is
            ' set.
            If TREQTable.Find("WREQID:" & SysFunc.PrepareStr(cSearch.ToString), "WREQUEST_WREQID", False, False) = True Then
                MsgBox("Work Order Request List ID already on file!", MsgBoxStyle.Critical, "Work Order Request List ID Validation")
                TxtWReqId.Text = ""
                lAddErr = True
            Else
                lAddErr = False
            End If
        Else
            MsgBox("Blank Work Order Request List ID. Please Enter a Unique Work Order Request List ID", MsgBoxStyle.Critical, "Work Order Request List ID Validation")
            lAddErr = True
        End If
    End Sub

    Private Sub DbGWoReq_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGWoReq.FormatText
        ' Column 2 shows a running row number rather than stored data: grid row 0 displays 1 and
        ' row 4 displays 5.
        If e.ColIndex = 2 Then
            e.Value = e.Row + 1
        End If
    End Sub
End Class
