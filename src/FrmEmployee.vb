' Employee maintenance screen: a grid of STAFF rows that can be searched by ID or last-name
' prefix, with actions that open modal dialogs for the selected employee. OpenDatabases is the one
' loader; the search boxes call it on Validating, and Load, Add, Edit, Delete and Browse call it
' to reload the grid. Add and Edit then call HighlightRec with iRetVal to reselect the record.
' Each dialog is wrapped in BtnSet(False)/BtnSet(True) so no other action can start while it is
' open. Two flags carry state between events: lDClick runs from MouseUp to DoubleClick, and
' lColChg runs from column move or resize to FormClosing. Option Compare Text makes every string
' "=" in this file ignore case, so "code" would match "CODE".
Option Compare Text
Partial Public Class FrmEmployee
    ''' <summary>
    ''' Set by DbGEmp_MouseUp only when the mouse is released over data cells, and cleared by each
    ''' DoubleClick. A double-click on headers or the filter bar therefore does not open the editor.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Set by any column move or resize; FormClosing checks it to offer saving the layout, and Load
    ''' and FormClosing reset it.
    ''' </summary>
    Dim lColChg As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Rebinds the grid to a new DataSet on every call. A blank or all-space cSearch lists every
    ''' row ordered by last name and ignores cWhich. Otherwise "%" is appended for a prefix match,
    ''' so "SM" becomes "SM%". After a failed query the message is shown and the user may run the
    ''' query again or cancel, which leaves the grid as it was.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)
        ' Starts True so the query runs at least once; only a success or a non-Retry answer clears
        ' it.
        Dim lTryAgain As Boolean = True
        Dim cSQLStr As String
        Dim cColNames As String
        Dim adapter As VistaDB.Provider.VistaDBDataAdapter = Nothing
        Dim tDs As New DataSet
        cColNames = "ID, LASTNAME, FIRSTNAME, ADDR1, CITY, PHONE, CELLNO, EMAIL"
        ' Trimming here turns the " " passed by Load, Add, Edit, Delete and Browse into an empty
        ' string, so those callers take the list-all branch.
        cSearch = cSearch.ToString.Trim.ToUpper
        While lTryAgain
            Try
                adapter = New VistaDB.Provider.VistaDBDataAdapter
                If cSearch.ToString.Trim.Length > 0 Then
                    cSearch = cSearch.ToString.Trim & "%"
                    If cWhich = "CODE" Then '-- Search Using Code
                        cSQLStr = "SELECT " & cColNames.ToString & " FROM STAFF" &
                        " WHERE ID LIKE @cSearch ORDER BY ID"
                        adapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLStr, tConn)
                        ' The pattern is sent as a parameter rather than spliced into the SQL, so
                        ' a quote typed in the search box is matched as text.
                        adapter.SelectCommand.Parameters.AddWithValue("@cSearch", cSearch.ToString)
                    End If
                    If cWhich = "NAME" Then '--Search Using LastName
                        cSQLStr = "SELECT " & cColNames.ToString & " FROM STAFF" &
                           " WHERE UPPER(LASTNAME) LIKE @cSearch ORDER BY LASTNAME"
                        adapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLStr, tConn)
                        adapter.SelectCommand.Parameters.AddWithValue("@cSearch", cSearch.ToString)
                    End If
                Else
                    cSQLStr = "SELECT " & cColNames.ToString & " FROM STAFF ORDER BY LASTNAME"
                    adapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLStr, tConn)
                End If

                ' Binding happens only after Fill returns, so a failed query never leaves the grid
                ' half-bound.
                adapter.Fill(tDs, "STAFF")
                DbGEmp.SetDataBinding(tDs, "STAFF", True)
                lTryAgain = False
            Catch ex As Exception
                ' Any answer other than Retry ends the loop; Retry builds a new adapter and runs
                ' the same SQL again.
                If MsgBox(ex.Message, MsgBoxStyle.RetryCancel Or MsgBoxStyle.Critical, "Employee Database Connection - SQL Error") <> MsgBoxResult.Retry Then
                    lTryAgain = False
                End If
            Finally
                ' Runs on every pass, successful or not, so each retry starts with a fresh adapter
                ' and command. tConn is shared and is not closed here.
                If adapter IsNot Nothing Then
                    If adapter.SelectCommand IsNot Nothing Then adapter.SelectCommand.Dispose()
                    adapter.Dispose()
                    adapter = Nothing
                End If
            End Try
        End While

    End Sub

    ''' <summary>
    ''' Turns every action button, most menu items and the toolbar on or off together. Callers turn
    ''' them off before showing a modal child form and back on after it closes.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = lSet
        BtnAdd.Enabled = lSet
        BtnDel.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnNotes.Enabled = lSet
        MnuEmpExit.Enabled = lSet
        MnuEmpPrintNotes.Enabled = lSet
        MnuEmpNotes.Enabled = lSet
        MnuEmpHours.Enabled = lSet
        TBarSEmp.Enabled = lSet
    End Sub

    ''' <summary>
    ''' Declining the prompt, or having an unchanged layout, still lets the form close; nothing here
    ''' cancels the close.
    ''' </summary>
    Private Sub FrmEmployee_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                ' Writes the layout file that Load reads back through ExistGridLayout and
                ' LoadLayout, then records it with SaveGridLayOut.
                DbGEmp.SaveLayout(ReturnUserDataPath.ToString & "EMPLOYEE.txt")
                SaveGridLayOut("EMPLOYEE")
            End If
        End If
        lColChg = False
        lDClick = False
        GC.Collect()
    End Sub

    Private Sub FrmEmployee_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is on, so Enter anywhere on the form except the grid moves focus as Tab does,
        ' and the key itself is suppressed.
        If e.KeyCode = Keys.Enter AndAlso Not DbGEmp.Focused Then
            ' The grid is excluded because DbGEmp_KeyDown handles Enter there by opening the
            ' editor.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub

    Private Sub FrmEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(TxtSchName, "Enter Employee Last Name you are looking for")
        ToolTip.SetToolTip(TxtSchCode, "Enter Employee ID you are looking for")
        ToolTip.SetToolTip(BtnNotes, "Enter Employee Notes for Employee Selected")
        ToolTip.SetToolTip(BtnAdd, "Add New Employee Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Employee Record Selected")
        ToolTip.SetToolTip(BtnDel, "Delete Employee Record Highlighted")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Employee Maintenance Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Employee Records")
        lDClick = False
        TxtSchCode.Clear()
        TxtSchName.Clear()
        TxtSchCode.CharacterCasing = CharacterCasing.Upper
        lColChg = False
        ' The saved layout is applied before the first binding so the columns come up already
        ' arranged.
        If ExistGridLayout("EMPLOYEE") Then
            DbGEmp.LoadLayout(ReturnUserDataPath.ToString & "Employee.txt")
        End If
        ' The blank search lists every employee ordered by last name; the "LASTNAME" argument is
        ' ignored on that path.
        Call OpenDatabases(" ", "LASTNAME")

        ' The filter bar is turned on after the first binding, and SetFilterEscapeChar is then
        ' applied to this grid.
        DbGEmp.FilterBar = True
        SetFilterEscapeChar(DbGEmp)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        ' Adding needs write access to TABLEDATA_MAINTENANCE; without it the click does nothing.
        If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
            Dim bView As New EmpEdit(" ", True)
            Call BtnSet(False)
            If bView.ShowDialog(Me) = DialogResult.OK Then
                ' Reloading with a blank search drops any active ID or name filter. Every employee
                ' is listed by last name before HighlightRec looks for the ID in iRetVal.
                Call OpenDatabases(" ", "CODE")
                Call HighlightRec(iRetVal.ToString)
            End If
            Call BtnSet(True)
            bView.Dispose()
        End If
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        Call OpenDatabases(" ", "CODE")
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        ' A negative Bookmark means no row is current, so there is nothing to delete.
        If DbGEmp.Bookmark < 0 Then Exit Sub
        ' Deleting is gated on INVOICE_SUPERVISOR write access, not the TABLEDATA_MAINTENANCE
        ' right used by the other actions.
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") Then
            Call BtnSet(False)
            '- Check if Record exists on File -
            If MsgBox("Delete Employee Record Selected?", MsgBoxStyle.YesNo, "Delete Employee Record") = MsgBoxResult.Yes Then
                Dim cCode As String
                ' Column 0 holds ID, the first field in the SELECT list.
                cCode = DbGEmp.Item(DbGEmp.Bookmark, 0).ToString.Trim.ToUpper
                ' An ID shorter than 20 characters is passed through FillInSpace with width 20.
                ' The same value is used for the three link checks and the delete.
                If cCode.ToString.Length < 20 Then cCode = FillInSpace(cCode.ToString, 20)

                ' The link checks run in order: notes, labour hours, then decals. The first table
                ' that references the ID stops the delete, re-enables the buttons and leaves the
                ' STAFF row in place.
                If CheckIfRecordExists("EMPNOTE", "STAFFID", "", "", cCode.ToString, "", "") Then
                    MsgBox("Employee Code Linked to Employee Notes Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete Employee Record")
                    Call BtnSet(True)
                    Exit Sub
                End If
                If CheckIfRecordExists("EMPHOURS", "EMPID", "", "", cCode.ToString, "", "") Then
                    MsgBox("Employee Code Linked to Invoice Labour Hours Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete Employee Record")
                    Call BtnSet(True)
                    Exit Sub
                End If
                If CheckIfRecordExists("DECINV", "EMP_ID", "", "", cCode.ToString, "", "") Then
                    MsgBox("Employee Code Linked to Decal Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete Employee Record")
                    Call BtnSet(True)
                    Exit Sub
                End If

                DeleteStringRecordFromTable("STAFF", "ID", "", "", cCode.ToString, "", "")
                MsgBox("Employee Record Deleted!", MsgBoxStyle.Critical, "Delete Employee Record")
                ' The grid is reloaded so the deleted row disappears; the selection is not
                ' restored.
                Call OpenDatabases(" ", "CODE")
            End If
            Call BtnSet(True)
        End If
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        If DbGEmp.Bookmark >= 0 Then
            Dim cCode As String
            ' Unlike Delete, Edit passes the ID to EmpEdit as the grid shows it, without padding.
            cCode = DbGEmp.Item(DbGEmp.Bookmark, 0).ToString
            If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
                Dim bEdit As New EmpEdit(cCode.ToString, False)
                BtnSet(False)
                ' The grid is reloaded and the row reselected only when the editor returns OK;
                ' Cancel leaves the grid untouched.
                If bEdit.ShowDialog(Me) = DialogResult.OK Then
                    Call OpenDatabases(" ", "CODE")
                    Call HighlightRec(iRetVal.ToString)
                End If
                bEdit.Dispose()
                BtnSet(True)
            End If
        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNotes.Click
        If DbGEmp.Bookmark >= 0 Then
            Dim cCode As String
            cCode = DbGEmp.Item(DbGEmp.Bookmark, 0).ToString
            If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
                Dim bNote As New EmpNote(cCode.ToString)
                BtnSet(False)
                ' The result of the notes dialog is ignored, so the grid is not reloaded
                ' afterwards.
                bNote.ShowDialog(Me)
                bNote.Dispose()
                BtnSet(True)
            End If
        End If
    End Sub

    Private Sub MnuEmpExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEmpExit.Click
        BtnExit_Click(sender, e)
    End Sub

    Private Sub MnuEmpPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEmpPrintNotes.Click
        If DbGEmp.Bookmark >= 0 Then
            Dim cCode As String
            cCode = DbGEmp.Item(DbGEmp.Bookmark, 0).ToString
            If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
                Dim bEmpNote As New PrEmpNotes(cCode.ToString)
                BtnSet(False)
                bEmpNote.ShowDialog(Me)
                bEmpNote.Dispose()
                BtnSet(True)
            End If
        End If
    End Sub

    Private Sub DbGEmp_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGEmp.ColMove
        lColChg = True
    End Sub

    Private Sub DbGEmp_ColResize(sender As Object, e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGEmp.ColResize
        lColChg = True
    End Sub

    Private Sub DbGEmp_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGEmp.DoubleClick
        If lDClick Then
            ' The flag from the preceding MouseUp decides whether this double-click edits. The
            ' flag is cleared either way, so a later double-click needs a fresh release over the
            ' data area.
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGEmp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGEmp.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled keeps the grid from acting on Enter itself, so Enter edits
            ' the current row instead.
            e.Handled = True   'Disable the enter key by setting e.Handled
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub TxtSchCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchCode.Validating
        Dim cCode As String
        ' An empty box skips the query, so clearing the box leaves the last results on screen.
        cCode = TxtSchCode.Text.ToString.Trim
        If cCode.ToString.Length > 0 Then
            ' The other search box is cleared so the grid reflects only one filter at a time.
            Call TxtSchName.Clear()
            Call OpenDatabases(cCode.ToString, "CODE")
        End If
    End Sub

    Private Sub TxtSchName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchName.Validating
        Dim cName As String
        cName = TxtSchName.Text.ToString.Trim
        If cName.ToString.Length > 0 Then
            Call TxtSchCode.Clear()
            Call OpenDatabases(cName.ToString, "NAME")
        End If
    End Sub

    ''' <summary>
    ''' Scans the rows circularly, starting just after the current row, for the row whose first
    ''' column equals cCode. With 5 rows and the current row 3, it checks 4, 0, 1, 2 and stops at 3.
    ''' If no row matches, the current row stays selected.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)
        ' An empty grid has nothing to select, and the Mod below would divide by zero.
        Dim nRecCount As Integer = Me.DbGEmp.Splits(0).Rows.Count
        If nRecCount <= 0 Then Exit Sub
        Dim nCurRec As Integer = Me.DbGEmp.Row
        ' With a single row this is 0, the same as the current row, so the loop body never runs
        ' and the selection stays.
        Dim nNextRec As Integer = (nCurRec + 1) Mod nRecCount

        While nNextRec <> nCurRec
            ' The current row itself is never compared. If it is the match, or no row matches, the
            ' loop ends back at nCurRec and the selection does not move.
            If Me.DbGEmp.Item(nNextRec, 0).ToString.ToString.Trim = cCode.ToString.Trim Then
                Exit While
            End If
            nNextRec = (nNextRec + 1) Mod nRecCount
        End While
        Me.DbGEmp.Row = nNextRec
    End Sub

    Private Sub DbGEmp_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGEmp.MouseUp
        ' Releasing the mouse anywhere other than the data cells clears the flag, so a following
        ' DoubleClick does nothing.
        If DbGEmp.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub TBarSEmp_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TBarSEmp.ItemClicked
        Dim cItem As String
        ' Toolbar items are told apart by name, uppercased. A name not listed below is ignored.
        cItem = e.ClickedItem.Name.ToString.Trim.ToUpper
        If cItem = "TBEXIT" Then
            BtnExit_Click(sender, e)
            Exit Sub
        End If
        If cItem = "TBPRINTNOTES" Then
            MnuEmpPrintNotes_Click(sender, e)
            Exit Sub
        End If
        If cItem = "TBNOTES" Then
            BtnNotes_Click(sender, e)
            Exit Sub
        End If
        If cItem = "TBHOURS" Then
            MnuEmpHours_Click(sender, e)
        End If
    End Sub

    Private Sub MnuEmpHours_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuEmpHours.Click
        If DbGEmp.Bookmark >= 0 Then
            Dim cCode As String
            cCode = DbGEmp.Item(DbGEmp.Bookmark, 0).ToString
            If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
                Dim bViewHours As New VEmpHours(cCode.ToString)
                BtnSet(False)
                bViewHours.ShowDialog(Me)
                bViewHours.Dispose()
                BtnSet(True)
            End If
        End If
    End Sub

    Private Sub MnuEmpTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuEmpTime.Click
        If DbGEmp.Bookmark >= 0 Then
            Dim cCode As String
            cCode = DbGEmp.Item(DbGEmp.Bookmark, 0).ToString
            If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
                ' The current row's ID goes to EmpNH. MnuEmpTime is not among the controls BtnSet
                ' switches off.
                Dim bEmpHours As New EmpNH(cCode.ToString)
                BtnSet(False)
                bEmpHours.ShowDialog(Me)
                bEmpHours.Dispose()
                BtnSet(True)
            End If
        End If
    End Sub

    Private Sub DbGEmp_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGEmp.FormatText
        ' Index 8 follows the eight selected fields (0 to 7). Its text is replaced with the
        ' 1-based row position, so the first row shows "1" and the tenth shows "10".
        If e.ColIndex = 8 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

End Class
