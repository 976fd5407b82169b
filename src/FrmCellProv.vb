' Maintains the cellular provider table through a grid that lists the rows and three text boxes
' that show and edit the row under the grid cursor. Two data paths run side by side: OpenDatabases
' fills a DataSet through a SQL query for the grid, while TCELLTable is a direct table handle that
' LoadCellProvRec reads by key and BtnSave_Click writes through. Each grid movement (rebind, row
' change, filter, sort) copies the first grid column into cCellProv and calls LoadCellProvRec. Add
' and Edit put the form into edit mode with BtnSet(True), and Save or Cancel take it out again.
Option Compare Text
Imports VistaDB
Imports VistaDB.Provider
Public Class FrmCellProv
#Region "MODULE VARIABLES"
    ''' <summary>
    ''' Provider code of the row shown in the text boxes, as read from the first grid column; it is
    ''' normalised before each table lookup.
    ''' </summary>
    Private cCellProv As String
    ''' <summary>
    ''' True while an Add is in progress; it makes LoadCellProvRec blank the fields and makes
    ''' BtnSave_Click insert instead of update.
    ''' </summary>
    Private lNewRec As Boolean
    ''' <summary>
    ''' Set by the provider-code validator when the code is blank or already on file; BtnSave_Click
    ''' refuses to save while it is True.
    ''' </summary>
    Private lAddErr As Boolean
    Private dsCellProv As DataSet
    ''' <summary>
    ''' Records whether the last mouse-up on the grid fell in its data area, so a double-click
    ''' closes the form only from a data cell.
    ''' </summary>
    Private lDClick As Boolean
    ''' <summary>
    ''' Table handle opened on load and closed on form closing; all key lookups, inserts, posts and
    ''' unlocks go through it rather than through the grid's DataSet.
    ''' </summary>
    Private TCELLTable As VistaDB.DDA.IVistaDBTable
#End Region

#Region "DATABASE ROUTINES"
    ''' <summary>
    ''' Rebinds the grid to the provider rows whose code starts with cSearch, or to every row when
    ''' cSearch is blank, then loads the grid's current row into the text boxes.
    ''' </summary>
    Private Sub OpenDatabases(cSearch As String)
        Dim cSQL As String
        Dim DaVDB As VistaDBDataAdapter
        Dim lMoreRecs As Boolean

        lMoreRecs = True
        ' Callers pass " " to list everything, since trimming it leaves an empty string and the
        ' unfiltered query is used.
        cSQL = cSearch.ToString.Trim.ToUpper
        ' lMoreRecs is cleared after the fill and bind succeed, or after a failure has shown the
        ' message, so the query runs once.
        While lMoreRecs
            Try
                DaVDB = New VistaDBDataAdapter
                If cSQL.ToString.Trim.Length > 0 Then
                    ' A trailing % makes this a prefix match: a search of "ver" becomes "VER%".
                    cSQL = cSQL.ToString.Trim + "%"
                    DaVDB.SelectCommand =
                        New VistaDBCommand("SELECT * FROM CELLPROV WHERE CELLPROVIDER LIKE @CellProvider ORDER BY CELLPROVIDER",
                                           SysVar.TConn)
                    DaVDB.SelectCommand.Parameters.AddWithValue("@CellProvider", cSQL.ToString)
                Else
                    DaVDB.SelectCommand = New VistaDBCommand("SELECT * FROM CELLPROV ORDER BY CELLPROVIDER",
                                                             SysVar.TConn)
                End If
                dsCellProv = New DataSet
                DaVDB.Fill(dsCellProv, "CELLPROV")
                ' Binding replaces the grid contents, so the previous DataSet is no longer shown
                ' once this succeeds.
                DBGCellProv.SetDataBinding(dsCellProv, "CELLPROV", True)
                lMoreRecs = False
                DaVDB.Dispose()

                ' ---- IF NO RECORD THEN DISPLAY BLANK RECORD ELSE DISPLAY SELECTED RECORD ----
                If DBGCellProv.Bookmark < 0 Then
                    cCellProv = ""
                    LoadCellProvRec()
                Else
                    ' The first grid column holds the provider code used as the lookup key.
                    cCellProv = DBGCellProv(DBGCellProv.Bookmark, 0).ToString
                    LoadCellProvRec()
                End If

            Catch Ex As System.Exception
                MsgBox(Ex.Message, MsgBoxStyle.Critical, "Cellular Provider Database Connection - SQL Error")
                If DaVDB IsNot Nothing Then DaVDB.Dispose()
                lMoreRecs = False
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Shows either blank fields for a new record, or the fields of the table row whose key matches
    ''' cCellProv, or blank fields when no row matches.
    ''' </summary>
    Private Sub LoadCellProvRec()
        If lNewRec = True Then
            TxtCellProvider.Text = ""
            TxtCompany.Text = ""
            ' The server name field starts with "@" because the tooltip asks for a value that
            ' begins with it.
            TxtAtSmtp.Text = "@"
            Exit Sub
        End If

        ' The key is upper-cased and passed through FillInSpace with width 20 in the same way
        ' here, in the save routine and in the code validator, so all three build matching lookup
        ' keys.
        cCellProv = cCellProv.ToString.Trim.ToUpper
        If cCellProv.ToString.Length < 20 Then
            cCellProv = FillInSpace(cCellProv.ToString, 20)
        End If
        If TCELLTable.Find("CELLPROVIDER:" & PrepareStr(cCellProv.ToString), "CELLPROV_CELLPROVIDER", False, False) Then
            TxtCellProvider.Text = GetStrData(TCELLTable, "CellProvider").ToString.Trim
            TxtCompany.Text = GetStrData(TCELLTable, "Company").ToString.Trim
            TxtAtSmtp.Text = GetStrData(TCELLTable, "ATSmtp").ToString.Trim
        Else
            ' An empty grid gives an empty cCellProv, which lands here and clears the fields.
            TxtCellProvider.Text = ""
            TxtCompany.Text = ""
            TxtAtSmtp.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' True enters edit mode: navigation, grid and browse are disabled, Save and Cancel appear and
    ''' the text boxes open for input; False reverses every one of these.
    ''' </summary>
    Private Sub BtnSet(lSet As Boolean)
        BtnEdit.Enabled = Not lSet
        BtnAdd.Enabled = Not lSet
        BtnDel.Enabled = Not lSet
        DBGCellProv.Enabled = Not lSet

        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet
        BtnBrowse.Enabled = Not lSet

        TxtCellProvider.Enabled = lSet
        TxtCompany.Enabled = lSet
        TxtAtSmtp.Enabled = lSet

    End Sub

#End Region

#Region "FORM POSITION AND ACTIVATION "

    ''' <summary>
    ''' Resets the form state and releases the DataSet and the table handle that the load handler
    ''' opened.
    ''' </summary>
    Private Sub FrmCellProv_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' ------------ SYSTEM DEFAULT RECORD POINTER VALUE -------------------
        cCellProv = Nothing
        lNewRec = False
        lAddErr = False
        dsCellProv.Dispose()
        lDClick = False

        ' ------------- DATABASE CLOSURE ---------------------------------
        TCELLTable.Close()
        TCELLTable.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter acts like Tab to move between fields, except inside the grid, where its own handler
    ''' turns Enter into Edit.
    ''' </summary>
    Private Sub FrmCellProv_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Enter) AndAlso Not DbGCellProv.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub FrmCellProv_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '----------- DATABASE FILE OPEN ------------------------------------------
        TCELLTable = OpenOneFile("CELLPROV")

        '------------- FORM TOOLTIPS -----------------------------------
        ToolTip.SetToolTip(TxtCellProvider, "Enter Cellular Provider Code")
        ToolTip.SetToolTip(BtnAdd, "Add New Cellular Provider Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected Cellular Provider Record")
        ToolTip.SetToolTip(BtnDel, "Delete Selected Cellular Provider Record")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Cellular Provider Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Cellular Provider Records")
        ToolTip.SetToolTip(TxtCompany, "Enter Cellular Provider Company Name")
        ToolTip.SetToolTip(TxtAtSmtp, "Enter Cellular Provider Server Name - Start with @")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Cellular Provider Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")

        '------------- SYSTEM DEFAULT RECORD POINTER VALUE -------------------
        cCellProv = ""
        lDClick = False
        lNewRec = False

        '----------------- SET MAIN BUTTONS -------------------------------------------
        ' ---- SET GRID TO FILTER ROWS ----
        BtnSet(False)
        ' TCELLTable must already be open here, because binding the grid ends in LoadCellProvRec,
        ' which calls TCELLTable.Find.
        OpenDatabases(" ")
        ' The filter bar is switched on after the first bind; filtering then raises AfterFilter,
        ' which reloads the text boxes.
        DBGCellProv.FilterBar = True
        SetFilterEscapeChar(DBGCellProv)
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "ACTIVE MENU BUTTONS"

    ''' <summary>
    ''' Requires write access to table maintenance; the provider code box stays enabled so a new
    ''' code can be typed and checked by its Validating handler.
    ''' </summary>
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
            BtnSet(True)
            lNewRec = True
            lAddErr = False
            LoadCellProvRec()
            TxtCellProvider.Focus()
        End If
    End Sub

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        OpenDatabases(" ")
    End Sub

    ''' <summary>
    ''' Leaving lNewRec False before reloading makes the fields show the stored record again instead
    ''' of the blank add form.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        lNewRec = False
        LoadCellProvRec()
        BtnSet(False)
    End Sub

    ''' <summary>
    ''' Deletes the selected provider only after write access, a confirmation and a check that no
    ''' CUSTOMER row refers to its code.
    ''' </summary>
    Private Sub BtnDel_Click(sender As Object, e As EventArgs) Handles BtnDel.Click
        lNewRec = False
        If DBGCellProv.Bookmark >= 0 Then
            If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
                If MsgBox("Delete Cellular Provider Record Selected?", MsgBoxStyle.YesNo,
                          "Delete Cellular Provider Record") = MsgBoxResult.Yes Then
                    Dim cCode As String = DBGCellProv(DBGCellProv.Bookmark, 0).ToString.Trim
                    cCode = FillInSpace(cCode.ToString, 20)
                    ' A provider still referenced from CUSTOMER is kept, and nothing else runs.
                    If CheckIfRecordExists("CUSTOMER", "CELLPROVIDER", "", "", cCode.ToString, "", "") Then
                        MsgBox("Cellular Provider Linked to Customer Records. Cannot Delete!", MsgBoxStyle.Critical,
                               "Delete Cellular Provider Record")
                        Exit Sub
                    End If
                    DeleteStringRecordFromTable("CELLPROV", "CELLPROVIDER", "", "", cCode.ToString, "", "")
                    ' The grid is rebound so the deleted row disappears and the text boxes show
                    ' whichever row is now current.
                    OpenDatabases(" ")

                    If DBGCellProv.Bookmark < 0 Then
                        cCellProv = ""
                        LoadCellProvRec()
                    Else
                        cCellProv = DBGCellProv(DBGCellProv.Bookmark, 0).ToString
                        LoadCellProvRec()
                    End If
                    MsgBox("Cellular Provider Record Deleted!", MsgBoxStyle.Critical, "Delete Cellular Provider Record")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Editing needs a selected row and write access; the record is loaded before the form enters
    ''' edit mode.
    ''' </summary>
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        If DBGCellProv.Bookmark >= 0 Then
            cCellProv = DBGCellProv(DBGCellProv.Bookmark, 0).ToString
            If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
                lNewRec = False
                lAddErr = False
                LoadCellProvRec()
                BtnSet(True)
                ' The code is the lookup key, so it is locked during an edit and only the company
                ' and server name can change.
                TxtCellProvider.Enabled = False
                TxtCompany.Focus()
            End If
        End If
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the text boxes to the table, inserting for an Add or updating the row found by
    ''' cCellProv after locking it, then rebinds the grid and moves to the saved row.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' lAddErr is only set by the code validator, which runs for Adds; Edit clears it first.
        If lAddErr = True Then
            MsgBox("Error in Cellular Provider Code.  Please Re-Enter Cellular Provider", MsgBoxStyle.Critical,
                   "Add Cellular Provider Record")
            Exit Sub
        End If

        If lNewRec = True Then
            TCELLTable.Insert()
        Else
            cCellProv = cCellProv.ToString.Trim.ToUpper
            If cCellProv.ToString.Length < 20 Then
                cCellProv = FillInSpace(cCellProv.ToString, 20)
            End If
            ' The update path must reposition TCELLTable on the edited row before writing, because
            ' the handle may have moved since the record was loaded.
            If Not TCELLTable.Find("CELLPROVIDER:" & PrepareStr(cCellProv.ToString), "CELLPROV_CELLPROVIDER", False,
                                   False) Then
                MsgBox("Cellular Provider Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical,
                       "Save Changes to Cellular Provider Record")
                Exit Sub
            End If
            If Not LockRecord(TCELLTable, "Cellular Provider Record") Then
                MsgBox("Cellular Provider record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical,
                       "Save Changes to Cellular Provider Record")
                Exit Sub
            End If
        End If

        ' The typed code is kept here because OpenDatabases below reloads the text boxes from the
        ' grid's first row and overwrites TxtCellProvider.
        Dim cCode As String = TxtCellProvider.Text.ToString
        ' The code is stored trimmed and upper-case, matching how lookups normalise it.
        TCELLTable.PutString("CellProvider", TxtCellProvider.Text.ToString.Trim.ToUpper)
        TCELLTable.PutString("Company", TxtCompany.Text.ToString.Trim)
        TCELLTable.PutString("AtSmtp", TxtAtSmtp.Text.ToString.Trim)

        TCELLTable.Post()
        ' Releases the lock taken by LockRecord on the row just posted.
        TCELLTable.Unlock(TCELLTable.CurrentRow.RowId)
        cCellProv = TxtCellProvider.Text.ToString
        BtnSet(False)
        lNewRec = False
        ' The grid is rebuilt from the full table so the new or changed row appears before
        ' HighlightRec looks for it.
        OpenDatabases(" ")
        HighlightRec(cCode.ToString)
    End Sub
#End Region

#Region "DBTrueGrid Event Handler"

    ''' <summary>
    ''' A filter can change or empty the grid's current row, so the text boxes are reloaded from
    ''' whatever row is current after it.
    ''' </summary>
    Private Sub DbgCellProv_AfterFilter(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) _
    Handles DbGCellProv.AfterFilter
        If DBGCellProv.Bookmark < 0 Then
            cCellProv = ""
            LoadCellProvRec()
        Else
            cCellProv = DBGCellProv(DBGCellProv.Bookmark, 0).ToString
            LoadCellProvRec()
        End If
    End Sub

    ''' <summary>
    ''' Sorting moves rows, so the text boxes are reloaded from the row the grid now points at.
    ''' </summary>
    Private Sub DbgCellProv_AfterSort(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) _
    Handles DbGCellProv.AfterSort
        If DBGCellProv.Bookmark < 0 Then
            cCellProv = ""
            LoadCellProvRec()
        Else
            cCellProv = DBGCellProv(DBGCellProv.Bookmark, 0).ToString
            LoadCellProvRec()
        End If
    End Sub

    ''' <summary>
    ''' Closes the form on a double-click only when the preceding mouse-up was in the data area; the
    ''' flag is cleared either way.
    ''' </summary>
    Private Sub DbgCellProv_DoubleClick(sender As Object, e As EventArgs) Handles DbGCellProv.DoubleClick
        If lDClick = True Then
            BtnExit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbgCellProv_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGCellProv.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' PointAt tells whether the click hit data cells as opposed to headers, the filter bar or
    ''' scroll bars.
    ''' </summary>
    Private Sub DbgCellProv_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGCellProv.MouseUp
        If Me.DbGCellProv.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub DbgCellProv_RowColChange(sender As Object, e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) _
    Handles DbGCellProv.RowColChange

        'Test if the row has changed and change the record pointer
        Dim lastID As Integer = e.LastRow
        Dim currentRow As Integer = DbGCellProv.Row
        If DBGCellProv.Bookmark < 0 Then
            cCellProv = ""
            LoadCellProvRec()
        Else
            ' Reloads only when the row itself changed; moving between columns of the same row
            ' keeps the current fields.
            If currentRow <> lastID Then
                cCellProv = DBGCellProv(DBGCellProv.Bookmark, 0).ToString
                LoadCellProvRec()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the grid cursor to the row whose first column equals cCode, searching forward from the
    ''' row after the current one and wrapping round.
    ''' </summary>
    Private Sub HighlightRec(cCode As String)
        Dim i As Integer
        Dim n As Integer
        Dim m As Integer

        n = DBGCellProv.Splits(0).Rows.Count
        If n <= 0 Then Exit Sub
        m = DBGCellProv.Row
        ' With 5 rows and the cursor on row 3, the search visits rows 4, 0, 1 and 2 and stops when
        ' it comes back to 3.
        i = (m + 1) Mod n              ' the row to start searching with
        Do Until i = m                              ' we will look at each row once
            If DBGCellProv(i, 0).ToString.ToString.Trim = cCode.ToString.Trim Then Exit Do
            i = (i + 1) Mod n            ' Wrap at end of grid
        Loop
        ' When no row matches, i has come back to m, so the cursor stays where it was.
        DBGCellProv.Row = i
    End Sub
#End Region

#Region "TEXTBOX LOSE FOCUS EVENTS"

    ''' <summary>
    ''' The search box is cleared on entry so each search starts from an empty entry.
    ''' </summary>
    Private Sub TxtSchCode_GotFocus(sender As Object, e As EventArgs) Handles TxtSchCode.GotFocus
        TxtSchCode.Text = ""
    End Sub

    ' ------------------------ SEARCH CODE -----------------------
    Private Sub TxtSchCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) _
    Handles TxtSchCode.Validating
        ' A non-empty entry rebinds the grid to codes starting with it; an empty entry leaves the
        ' grid as it is.
        Dim cCode As String = TxtSchCode.Text.ToString.Trim
        If cCode.ToString.Length > 0 Then
            OpenDatabases(cCode.ToString)
        End If
    End Sub

    ' ---------------------- CELLULAR PROVIDER CODE --------------------
    Private Sub TxtCellProviderType_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) _
                                               Handles TxtCellProvider.Validating
        ' Checks a newly typed code: a blank code or one already in the table sets lAddErr so that
        ' Save is refused.
        Dim cCode As String = TxtCellProvider.Text.ToString.Trim.ToUpper
        lAddErr = False
        If cCode.ToString.Length > 0 Then
            If cCode.ToString.Length < 20 Then
                cCode = FillInSpace(cCode.ToString, 20)
            End If
            If TCELLTable.Find("CELLPROVIDER:" & PrepareStr(cCode.ToString), "CELLPROV_CELLPROVIDER",
                               False,
                               False) Then
                ' A duplicate clears the box so a different code has to be typed.
                MsgBox("Cellular Provider already on file!", MsgBoxStyle.Critical,
                       "Cellular Provider Code Validation")
                TxtCellProvider.Text = ""
                lAddErr = True
                Exit Sub
            End If
            lAddErr = False
        Else
            MsgBox("Blank Cellular Provider Code. Please Enter a Unique Cellular Provider Code",
                   MsgBoxStyle.Critical,
                   "Cellular Provider Code Validation")
            lAddErr = True
        End If
    End Sub
#End Region

#Region "TrueDBGRID ENHANCEMENTS"

    Private Sub DbGCellProv_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) _
    Handles DbGCellProv.FormatText
        ' Column 3 shows a running row number, one more than the zero-based row index, so row 0
        ' reads "1".
        If e.ColIndex = 3 Then
            e.Value = CStr(e.Row + 1)
        End If

    End Sub

#End Region
End Class
