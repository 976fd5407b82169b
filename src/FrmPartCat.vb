' Lists the PARTCAT table in a grid and lets the user add, edit, browse and delete part
' categories. OpenDatabases reloads the whole table, ordered by CATCODE, and rebinds the grid.
' Every change path calls it again. After an add or edit dialog returns OK, HighlightRec moves the
' grid to the row whose first column matches iRetVal. BtnSet disables the buttons while a dialog
' or prompt is open. Option Compare Text makes the string comparisons here ignore case.
Option Compare Text

Public Class FrmPartCat
    ''' <summary>
    ''' True only when the last mouse-up on the grid landed in its data area. The double-click
    ''' handler reads this flag and then clears it.
    ''' </summary>
    Private lDClick As Boolean

#Region "Open or Close Vistadb Database File"
    Private Sub OpenDatabases()
        Dim lFOpened As Boolean = True
        ' A new DataSet per call means each reload binds a fresh copy of the table rather than
        ' adding rows to the one already shown.
        Dim DCustom As DataSet = New DataSet()

        ' Repeats until the query and the binding succeed or the user cancels. Each failure shows
        ' its message and offers to try again.
        While (lFOpened)

            Dim SCmd As VistaDB.Provider.VistaDBCommand = Nothing
            Dim SDA As VistaDB.Provider.VistaDBDataAdapter = Nothing
            Try
                SCmd = New VistaDB.Provider.
                                   VistaDBCommand("SELECT * FROM PARTCAT ORDER BY CATCODE", TConn)
                SDA = New VistaDB.Provider.
                                VistaDBDataAdapter With {
                                  .SelectCommand = SCmd}
                SDA.Fill(DCustom, "PARTCAT")

                DbGPartCat.SetDataBinding(DCustom, "PARTCAT", True)

                ' The loop ends only after both the fill and the binding succeed.
                lFOpened = False
                SDA.Dispose()

            Catch excpt As Exception
                If MsgBox(excpt.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel,
                          "Part Category Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    ' On Retry the flag stays True and the query runs again. On Cancel the loop
                    ' ends and the grid keeps whatever binding it had before.
                    lFOpened = False
                End If
            Finally
                If SDA IsNot Nothing Then SDA.Dispose()
                If SCmd IsNot Nothing Then SCmd.Dispose()
            End Try

        End While
    End Sub
#End Region

#Region "Enable/Disable Buttons"
    ''' <summary>
    ''' All five buttons change together. Callers pass False before a modal step and True after it,
    ''' so every exit path must restore them, as the early exit in BtnDel_Click does.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)

        BtnAdd.Enabled = lSet
        BtnDel.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnEdit.Enabled = lSet
        BtnExit.Enabled = lSet

    End Sub
#End Region

#Region "Form Closing"
    Private Sub FrmPartCat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        lDClick = False

        GC.Collect() 'force final cleanup for all dead objects

    End Sub
#End Region

#Region "Enter Key Press = TAB Key Press"
    Private Sub FrmPartCat_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Enter acts like Tab everywhere except inside the grid, where DbGPartCat_KeyDown opens
        ' the editor instead. SuppressKeyPress keeps the Enter from also reaching the focused
        ' control.
        If e.KeyCode = Keys.Enter AndAlso Not DbGPartCat.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub
#End Region

#Region "Form Load Screen Settings"
    Private Sub FrmPartCat_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(BtnAdd, "Add New Part Category Record")
        ToolTip.SetToolTip(BtnDel, "Delete Part Category Record Highlighted")
        ToolTip.SetToolTip(BtnEdit, "Edit Part Category description on Record Highlighted")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Part Category Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Part Category Records")

        lDClick = False

        OpenDatabases()

        DbGPartCat.FilterBar = True
        SetFilterEscapeChar(DbGPartCat)

        Cursor.Current = Cursors.Default

    End Sub
#End Region

#Region "Add Button"
    Private Sub BtnAdd_Click(sender As System.Object, e As System.EventArgs) Handles BtnAdd.Click

        ' Add, edit and delete all require ScrAccess(SysVar.PARTS_MAINTENANCE, "W").
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") = False Then Exit Sub

        ' The add path passes a single space and True. The edit path passes the padded code and
        ' False.
        Dim LFrmEditPartCat As EditPartCat = New EditPartCat(" ", True)

        BtnSet(False)

        If LFrmEditPartCat.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            OpenDatabases()
            ' iRetVal is read only after an OK result, and its text is matched against column 0 of
            ' the reloaded grid.
            HighlightRec(iRetVal.ToString)

        End If
        LFrmEditPartCat.Dispose()

        BtnSet(True)

    End Sub
#End Region

#Region "View All Button"
    Private Sub BtnBrowse_Click(sender As System.Object, e As System.EventArgs) Handles BtnBrowse.Click

        OpenDatabases()

    End Sub
#End Region

#Region "Delete Button"
    Private Sub BtnDel_Click(sender As System.Object, e As System.EventArgs) Handles BtnDel.Click

        Dim cCatCode As String

        ' A Bookmark below zero means no row is selected. OrElse then skips the access check
        ' entirely.
        If DbGPartCat.Bookmark < 0 OrElse ScrAccess(SysVar.PARTS_MAINTENANCE, "W") = False Then Exit Sub

        BtnSet(False)

        If MsgBox("Delete Part Category Record Selected?", MsgBoxStyle.YesNo,
                    "Delete Part Category Record") = MsgBoxResult.Yes Then

            ' The code is trimmed, upper-cased and padded to 20 characters. For example, "BRK"
            ' becomes "BRK" plus 17 spaces. Codes of 20 or more characters pass through unchanged.
            cCatCode = DbGPartCat(DbGPartCat.Bookmark, 0).ToString.Trim.ToUpper
            If cCatCode.ToString.Length < 20 Then
                cCatCode = FillInSpace(cCatCode.ToString, 20)
            End If

            'Is Part Category Record Linked to Parts Record
            If CheckIfRecordExists("PARTS", "CATCODE", "", "", cCatCode.ToString, "", "") = True Then

                MsgBox("Parts Category Record Linked to Parts Records. Cannot Delete!", MsgBoxStyle.Critical,
                                                                    "Delete Part Category Record")
                BtnSet(True)
                Exit Sub
            End If

            ' Runs only when the link check found no PARTS rows using this code.
            DeleteStringRecordFromTable("PARTCAT", "CATCODE", "", "", cCatCode.ToString, "", "")

            MsgBox("Part Category Record Deleted!", MsgBoxStyle.Critical, "Delete Part Category Record")
            OpenDatabases()

        End If

        BtnSet(True)

    End Sub
#End Region

#Region "Edit Button"
    Private Sub BtnEdit_Click(sender As System.Object, e As System.EventArgs) Handles BtnEdit.Click

        If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") = False Then Exit Sub
        If DbGPartCat.Bookmark < 0 Then Exit Sub

        Dim cCatCode As String
        ' Uses the same trim, upper-case and pad to 20 as the delete path, so the dialog receives
        ' the code in that form.
        cCatCode = DbGPartCat(DbGPartCat.Bookmark, 0).ToString.Trim.ToUpper
        If cCatCode.ToString.Length < 20 Then
            cCatCode = FillInSpace(cCatCode.ToString, 20)
        End If

        Dim LFrmEditPartCat As EditPartCat = New EditPartCat(cCatCode.ToString, False)
        BtnSet(False)

        If LFrmEditPartCat.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            OpenDatabases()
            HighlightRec(iRetVal.ToString)

        End If
        LFrmEditPartCat.Dispose()

        BtnSet(True)

    End Sub
#End Region

#Region "Exit Button"
    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click

        Me.Close()

    End Sub
#End Region

#Region "Grid Double Click Events"
    Private Sub DbGPartCat_DoubleClick(sender As Object, e As System.EventArgs) Handles DbGPartCat.DoubleClick
        ' A double-click on a header or the filter bar follows a mouse-up outside the data area,
        ' so the editor does not open. Clearing the flag afterward means the next double-click
        ' needs a fresh mouse-up over data.
        If lDClick Then
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGPartCat_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DbGPartCat.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' BtnEdit_Click still checks access and that a row is selected.
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGPartCat_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DbGPartCat.MouseUp
        If DbGPartCat.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
#End Region

#Region "Shift Focus to Newly Added / Edited Record"
    Private Sub HighlightRec(ByVal cCode As String)

        Dim iRowCnt As Integer
        Dim iCurrRow As Integer
        Dim iStart As Integer

        ' The count comes from the first split. With no rows the current selection is left as it
        ' is.
        iRowCnt = DbGPartCat.Splits(0).Rows.Count
        If iRowCnt <= 0 Then Exit Sub
        iCurrRow = DbGPartCat.Row
        ' Searches circularly from the row after the current one, e.g. with 5 rows and current row
        ' 3 it checks rows 4, 0, 1, 2. When nothing matches, the loop ends back on the current
        ' row, so the selection stays put.
        iStart = (iCurrRow + 1) Mod iRowCnt
        Do Until iStart = iCurrRow
            ' Both sides are trimmed, and under Option Compare Text "brk" matches "BRK".
            If DbGPartCat(iStart, 0).ToString.ToString.Trim = cCode.ToString.Trim Then Exit Do
            iStart = (iStart + 1) Mod iRowCnt
        Loop

        DbGPartCat.Row = iStart

    End Sub
#End Region

#Region "Update Counter"
    Private Sub DbGPartCat_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGPartCat.FormatText
        ' Column 6 shows a 1-based row number instead of its bound value, so grid row 0 displays
        ' "1".
        If e.ColIndex = 6 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
#End Region

End Class
