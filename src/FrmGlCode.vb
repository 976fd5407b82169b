' Maintains the GL code records of the GCODE table through a grid for browsing and two text boxes
' for editing. The grid is filled from a SQL query into a DataSet. Lookups, inserts and updates go
' through TGLTable, a separately opened table object. Grid events copy the selected row's first
' column into cGlCode, and LoadGlCodeRec looks that code up by index to fill the boxes. Add and
' Edit switch the buttons with BtnSet, and Save writes through TGLTable, reloads the grid and
' re-selects the saved code. Option Compare Text makes string comparisons here case-insensitive.
Option Compare Text

Imports VistaDB.Provider
Imports VistaDB.DDA
Imports VistaDB.Engine

Public Class FrmGlCode
    ''' <summary>
    ''' Set by MouseUp when the button is released over the grid's data area, so DoubleClick only
    ''' opens an edit for clicks on a row.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Code of the grid's current row, kept in step by the grid events; LoadGlCodeRec loads it and
    ''' Save re-finds the record being edited by it.
    ''' </summary>
    Dim cGlCode As String
    ''' <summary>
    ''' Raised by TxtGlCode_Validating for a blank or duplicate code; Save refuses to run while it
    ''' is set.
    ''' </summary>
    Dim lAddErr As Boolean
    ''' <summary>
    ''' True between Add and Save or Cancel; makes LoadGlCodeRec clear the boxes instead of
    ''' searching, and makes Save insert instead of update.
    ''' </summary>
    Dim lNewGlCode As Boolean
    Dim dsGCode As New DataSet
    ''' <summary>
    ''' Opened in Load and closed in FormClosing; every Find moves its current row, which is the row
    ''' Save writes to.
    ''' </summary>
    Dim TGLTable As VistaDB.DDA.IVistaDBTable

    ''' <summary>
    ''' Rebuilds the grid from a fresh query and then loads the current row into the edit boxes, so
    ''' it is also used to refresh after Save and Delete.
    ''' </summary>
    Private Sub OpenDatabases()
        Dim lReOpen As Boolean = True

        ' Repeats the load after each error message while the user chooses Retry; lReOpen is
        ' cleared once Fill and SetDataBinding have both succeeded or the user cancels.
        While lReOpen = True
            Try
                Using daGCode As New VistaDBDataAdapter(), cmdGCode As New VistaDBCommand("SELECT * FROM GCODE ORDER BY GLCODE", SysVar.TConn)
                    daGCode.SelectCommand = cmdGCode
                    dsGCode = New DataSet
                    daGCode.Fill(dsGCode, "GCODE")
                    DbGLCode.SetDataBinding(dsGCode, "GCODE", True)
                    lReOpen = False
                    daGCode.Dispose()
                End Using

                ' A negative bookmark means the query returned no rows, so an empty code is passed
                ' and LoadGlCodeRec searches for a blank, padded key.
                If DbGLCode.Bookmark < 0 Then
                    cGlCode = ""
                    LoadGlCodeRec()
                Else
                    ' Column 0 is read as the GL code by every grid handler in this form.
                    cGlCode = DbGLCode(DbGLCode.Bookmark, 0).ToString
                    LoadGlCodeRec()
                End If

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "GL Code Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lReOpen = False
                End If
            End Try
        End While

    End Sub

    ''' <summary>
    ''' Clears lAddErr on every call, so any load discards an earlier validation error.
    ''' </summary>
    Private Sub LoadGlCodeRec()
        '
        ' Load GL Code Record Information
        '
        lAddErr = False

        If lNewGlCode = True Then
            TxtGlCode.Clear()
            TxtDescript.Clear()
            TxtGlCode.Focus()
            Exit Sub
        End If

        ' Normalises the code the same way as Save and Validating: trimmed, upper-cased, and
        ' padded by FillInSpace when shorter than 10 characters, so the search key matches the
        ' form used by the GCODE_GLCODE index.
        cGlCode = cGlCode.ToString.Trim().ToUpper()

        If cGlCode.ToString.Length < 10 Then
            cGlCode = SysFunc.FillInSpace(cGlCode.ToString, 10)
        End If

        Dim cSearchKey As String = "GLCODE:" + SysFunc.PrepareStr(cGlCode.ToString)

        ' On a match TGLTable is left positioned on the record; the code box is disabled because
        ' an existing record's code is not edited, only its description.
        If TGLTable.Find(cSearchKey, "GCODE_GLCODE", False, False) = True Then

            TxtGlCode.Text = DBFOpen.GetStrData(TGLTable, "GLCode").ToString.Trim()
            TxtDescript.Text = DBFOpen.GetStrData(TGLTable, "Descript").ToString.Trim()

            TxtGlCode.Enabled = False
            TxtDescript.Focus()

        Else

            ' No match, e.g. an empty grid, leaves both boxes blank.
            TxtGlCode.Clear()
            TxtDescript.Clear()
        End If

    End Sub

    ''' <summary>
    ''' True puts the form in Add/Edit mode: navigation buttons off, Save and Cancel shown, boxes
    ''' enabled; False reverses every setting.
    ''' </summary>
    Private Sub BtnSet(lSet As Boolean)
        '
        ' Disable/Enable Buttons while in Add or Edit Mode
        '
        BtnAdd.Enabled = Not lSet
        BtnDel.Enabled = Not lSet
        BtnBrowse.Enabled = Not lSet
        BtnEdit.Enabled = Not lSet
        BtnExit.Enabled = Not lSet
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet
        TxtGlCode.Enabled = lSet
        TxtDescript.Enabled = lSet

    End Sub

    Private Sub FrmGlCode_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' If another handler has already cancelled the close, the table must stay open because the
        ' form remains in use.
        If e.Cancel Then Exit Sub
        lDClick = False
        lAddErr = False

        dsGCode.Dispose()
        cGlCode = Nothing
        lNewGlCode = False
        '
        ' Close Files Opened
        '
        TGLTable.Close()
        TGLTable.Dispose()

        GC.Collect()
    End Sub

    Private Sub FrmGlCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter acts like Tab, moving focus to the next control; suppressing the key stops it
        ' reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' TGLTable must be opened before OpenDatabases, because that call runs LoadGlCodeRec, which
    ''' searches TGLTable.
    ''' </summary>
    Private Sub FrmGlCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        ' Open Files
        '
        TGLTable = DBFOpen.OpenOneFile("GCODE")

        ToolTip.SetToolTip(BtnAdd, "Add New GL Code Record")
        ToolTip.SetToolTip(BtnDel, "Delete GL Code Record Highlighted")
        ToolTip.SetToolTip(BtnEdit, "Edit GL Code description on Record Highlighted")
        ToolTip.SetToolTip(BtnExit, "Close and Exit GL Code Screen")
        ToolTip.SetToolTip(TxtGlCode, "Enter a Unique GL Code")
        ToolTip.SetToolTip(TxtDescript, "Enter GL Code description")
        ToolTip.SetToolTip(BtnSave, "Save GL Code Record and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit GL Code Edit Screen")

        ' Force Uppercase GL Code
        Me.TxtGlCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper

        ToolTip.SetToolTip(BtnBrowse, "View All GL Code Records")

        lDClick = False
        lNewGlCode = False
        cGlCode = ""

        ' Starts in browse mode with the edit boxes disabled.
        BtnSet(False)

        OpenDatabases()

        ' The filter bar is switched on after the grid has been bound by OpenDatabases.
        DbGLCode.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGLCode)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' lNewGlCode is cleared first so LoadGlCodeRec reloads the record for cGlCode, the last
    ''' selected row, instead of clearing the boxes.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click

        '
        ' Cancel out Add/Edit Mode
        '
        lNewGlCode = False
        LoadGlCodeRec()
        BtnSet(False)
        Exit Sub
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        '
        ' Save and Exit Add or Edit Mode
        '

        If lAddErr = True Then
            MsgBox("Error in GL Code Entered.  Please Re-Enter GL Code", MsgBoxStyle.Critical, "Add GL Code Record")
            Exit Sub
        End If

        ' Insert starts a new row in TGLTable, which the PutString calls below fill before Post.
        If lNewGlCode = True Then
            '
            ' Add Record
            '
            TGLTable.Insert()
        Else
            ' 
            ' Update/Change Record
            '
            cGlCode = cGlCode.ToString.Trim().ToUpper()

            If cGlCode.ToString.Length < 10 Then
                cGlCode = SysFunc.FillInSpace(cGlCode.ToString, 10)
            End If

            ' The record is found again by the code captured when editing began, because Find
            ' calls elsewhere may have moved TGLTable since then.
            Dim cSearchKey As String = "GLCODE:" + SysFunc.PrepareStr(cGlCode.ToString)

            If TGLTable.Find(cSearchKey, "GCODE_GLCODE", False, False) = False Then
                MsgBox("GL Code Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to GL Code Record")
                Exit Sub
            End If

            If DBFOpen.LockRecord(TGLTable, "GL Code Record") = False Then
                MsgBox("GL Code Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to GL Code Record")
                Exit Sub

            End If

        End If

        ' Taken before trimming; HighlightRec trims both sides when it compares.
        Dim cHighLight As String = TxtGlCode.Text.ToString

        ' The code is stored trimmed and upper-case, the description as typed, together with the
        ' current user and time as the change stamp.
        TGLTable.PutString("GLCode", TxtGlCode.Text.ToString.Trim().ToUpper())
        TGLTable.PutString("Descript", TxtDescript.Text.ToString)
        TGLTable.PutString("UserId", SysVar.iUserId.ToString.Trim())
        TGLTable.PutDateTime("ChgDate", Now())
        TGLTable.Post()
        ' Releases the row lock after posting; this runs for inserts as well as updates.
        TGLTable.Unlock(TGLTable.CurrentRow.RowId)
        cGlCode = TxtGlCode.Text.ToString
        '
        ' Turn On Buttons in Browse Mode
        '
        BtnSet(False)
        lNewGlCode = False
        ' The reload moves the grid back to its bookmarked row, so HighlightRec then moves it to
        ' the saved code, and the row change reloads the edit boxes.
        OpenDatabases()
        HighlightRec(cHighLight.ToString)
    End Sub

    Private Sub TxtGlCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtGlCode.Validating
        '
        ' Check if record exists, if yes error out.  Do not allow duplicates
        '
        Dim cGlCode As String = TxtGlCode.Text.ToString.Trim().ToUpper()

        lAddErr = False

        If cGlCode.ToString.Length > 0 Then

            If cGlCode.ToString.Length < 10 Then
                cGlCode = SysFunc.FillInSpace(cGlCode.ToString, 10)
            End If

            Dim cSearchKey As String = "GLCODE:" + SysFunc.PrepareStr(cGlCode.ToString)

            ' A duplicate clears the box and cancels validation so focus stays on the code box.
            ' This Find also moves TGLTable, which is harmless in Add mode because Save calls
            ' Insert.
            If TGLTable.Find(cSearchKey, "GCODE_GLCODE", False, False) Then
                lAddErr = True
                MsgBox("GL Code Already on File. Please Enter a Unique GL Code!", MsgBoxStyle.Critical, "GL Code Validation")
                TxtGlCode.Clear()
                e.Cancel = True
            End If
        Else
            ' A blank code only sets lAddErr without cancelling, so focus can leave but Save
            ' refuses.
            MsgBox("Blank GL Code. Please Enter a Unique GL Code!", MsgBoxStyle.Critical, "GL Code Validation")
            lAddErr = True
        End If
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        ' Adding requires write access to both the table data and the AP maintenance screens.
        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = False OrElse SysFunc.ScrAccess(SysVar.AP_MAINTENANCE, "W") = False Then
            Exit Sub
        End If
        BtnSet(True)
        lNewGlCode = True
        lAddErr = False
        ' With lNewGlCode set, this call clears both boxes rather than loading a record.
        LoadGlCodeRec()
        TxtGlCode.Focus()

    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases()

    End Sub

    ''' <summary>
    ''' Deleting needs a selected row and write access to the invoice supervisor screen.
    ''' </summary>
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click


        If DbGLCode.Bookmark < 0 Then
            Exit Sub

        End If

        If SysFunc.ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = False Then
            Exit Sub
        End If
        BtnSet(False)

        If MsgBox("Delete GL Code Record Selected?", MsgBoxStyle.YesNo, "Delete GL Code Record") = MsgBoxResult.Yes Then
            '
            ' Check if GL CODE Record is being used.
            ' Invoices and Work Orders
            '
            Dim cGlCode As String = DbGLCode(DbGLCode.Bookmark, 0).ToString.Trim().ToUpper()

            If cGlCode.ToString.Length < 10 Then
                cGlCode = SysFunc.FillInSpace(cGlCode.ToString, 10)
            End If
            ' Check Invoices
            If DBFOpen.CheckIfRecordExists("INVOICE", "GLCODE", "", "", cGlCode.ToString, "", "") Then
                MsgBox("GL Code Record Linked to Invoice Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete GL Code Record")
                BtnSet(False)
                Exit Sub
            End If

            ' Check Work Order
            If DBFOpen.CheckIfRecordExists("WORDER", "GLCODE", "", "", cGlCode.ToString, "", "") Then
                MsgBox("GL Code Record Linked to Work Order Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete GL Code Record")
                BtnSet(False)
                Exit Sub
            End If

            ' It is OK to do the Delete of GL Code
            ' Delete GL Code Record
            DBFOpen.DeleteStringRecordFromTable("GCODE", "GLCODE", "", "", cGlCode.ToString, "", "")
            MsgBox("GL Code Record Deleted!", MsgBoxStyle.Critical, "Delete GL Code Record")

            ' Reloads the grid so the deleted row disappears and the boxes show the new current
            ' row.
            OpenDatabases()
        End If
        BtnSet(False)

    End Sub

    Private Sub BtnEdit_Click(sender As System.Object, e As System.EventArgs) Handles BtnEdit.Click

        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = False Then
            Exit Sub
        End If
        If DbGLCode.Bookmark < 0 Then
            Exit Sub
        End If
        Dim cSearchKey As String = DbGLCode(DbGLCode.Bookmark, 0).ToString.Trim().ToUpper()

        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = False Then
            Exit Sub
        End If
        '
        ' Edit GL Code Record
        '
        lNewGlCode = False
        lAddErr = False


        ' Loads the record for cGlCode, which the grid's row-change handlers keep equal to the
        ' selected row.
        LoadGlCodeRec()
        BtnSet(True)
        ' BtnSet(True) enables the code box, so it is disabled again to keep the key fixed while
        ' editing.
        TxtGlCode.Enabled = False
        TxtDescript.Focus()
    End Sub

    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Searches the grid rows in a circle for cCode, starting at the row after the current one and
    ''' stopping at a match or on returning to the current row. For example, with 5 rows and current
    ''' row 3, rows 4, 0, 1 and 2 are checked before the loop ends at 3. When nothing matches, the
    ''' grid therefore stays where it was.
    ''' </summary>
    Private Sub HighlightRec(cCode As String)
        '
        ' Find Record
        '
        Dim cGlCode As String
        Dim iCount As Integer
        Dim iRowNow As Integer
        Dim iRowLook As Integer

        iCount = DbGLCode.Splits(0).Rows.Count
        If iCount <= 0 Then Exit Sub
        iRowNow = DbGLCode.Row				' left row.
        iRowLook = (iRowNow + 1) Mod iCount	' look at next row.

        While (iRowLook <> iRowNow)			' check to see all rows.
            cGlCode = DbGLCode(iRowLook, 0).ToString
            If cGlCode.ToString.Trim() = cCode.ToString.Trim() Then	' match found.
                Exit While
            End If
            iRowLook = (iRowLook + 1) Mod iCount ' look at next row.
        End While
        ' Set Grid to Row Found
        DbGLCode.Row = iRowLook
    End Sub
    Private Sub DbGLCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGLCode.DoubleClick
        ' The flag is always cleared afterwards, so each double-click needs its own MouseUp over
        ' the data area.
        If lDClick = True Then
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
    End Sub
    Private Sub DbGLCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGLCode.KeyDown
        ' Enter on the grid opens the selected row for editing and is marked handled.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub
    Private Sub DbGLCode_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGLCode.MouseUp
        Dim lPoint As C1.Win.C1TrueDBGrid.PointAtEnum
        lPoint = DbGLCode.PointAt(e.X, e.Y)

        If lPoint = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    Private Sub DbGLCode_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGLCode.FormatText
        ' Column index 2 shows a 1-based row number, e.g. row 0 displays 1.
        If e.ColIndex = 2 Then ' row number column
            e.Value = e.Row + 1 ' set the row number
        End If
    End Sub
    ''' <summary>
    ''' Filtering can change or remove the current row, so the edit boxes are reloaded, or cleared
    ''' when no row remains.
    ''' </summary>
    Private Sub DbGLCode_AfterFilter(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGLCode.AfterFilter
        If DbGLCode.Bookmark < 0 Then
            cGlCode = ""
            LoadGlCodeRec()
            Exit Sub
        End If
        cGlCode = DbGLCode(DbGLCode.Bookmark, 0).ToString
        LoadGlCodeRec()
    End Sub

    ''' <summary>
    ''' Sorting can move a different record under the cursor, so the boxes are reloaded to match it.
    ''' </summary>
    Private Sub DbGLCode_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGLCode.AfterSort
        If DbGLCode.Bookmark < 0 Then
            cGlCode = ""
            LoadGlCodeRec()
            Exit Sub
        End If
        cGlCode = DbGLCode(DbGLCode.Bookmark, 0).ToString
        LoadGlCodeRec()
    End Sub

    Private Sub DbGLCode_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGLCode.RowColChange
        Dim iLastRow As Integer = e.LastRow
        Dim iCurrentRow As Integer = DbGLCode.Row

        If DbGLCode.Bookmark < 0 Then
            cGlCode = ""
            LoadGlCodeRec()
            Exit Sub
        End If

        ' Only a change of row reloads the record; moving between columns of the same row does
        ' not.
        If iCurrentRow <> iLastRow Then
            cGlCode = DbGLCode(DbGLCode.Bookmark, 0).ToString
            LoadGlCodeRec()
        End If

    End Sub
End Class
