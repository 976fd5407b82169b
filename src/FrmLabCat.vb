Option Compare Text

Public Class FrmLabCat
    ''' <summary>
    ''' Set True by DbGLabCat_MouseUp when the mouse-up lands in the grid's data area, and read and
    ''' then cleared by DbGLabCat_DoubleClick.
    ''' </summary>
    Private lDClick As Boolean

#Region "Open or Close Vistadb Database File"
    Private Sub OpenDatabases()
        Dim lFOpened As Boolean = True
        ' A new DataSet on each call means every refresh replaces the grid's data instead of
        ' adding to it.
        Dim DCustom As DataSet = New DataSet()

        ' Repeats until the query and the binding succeed or the user cancels, as the Parts
        ' Category screen does.
        While (lFOpened)

            Try
                Dim SDA As VistaDB.Provider.VistaDBDataAdapter = New VistaDB.Provider.
                                VistaDBDataAdapter With {
                                  .SelectCommand = New VistaDB.Provider.
                                   VistaDBCommand("SELECT CATCODE, CAT_DESC FROM LABCAT ORDER BY CATCODE", TConn)}
                ' The grid shows only CATCODE and CAT_DESC, in code order, so HighlightRec can
                ' look up a code in column 0.
                SDA.Fill(DCustom, "LABCAT")

                DbGLabCat.SetDataBinding(DCustom, "LABCAT", True)

                ' Only a successful fill and bind reach this line and end the loop. After Cancel
                ' the grid keeps whatever binding it already had.
                lFOpened = False
                SDA.Dispose()

            Catch excpt As Exception
                If MsgBox(excpt.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Labour Category Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lFOpened = False
                End If
            End Try

        End While
    End Sub
#End Region

#Region "Enable/Disable Buttons"
    ''' <summary>
    ''' Disables all four buttons while an edit dialog or delete prompt is open, including Exit, so
    ''' no second action starts mid-operation.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)

        BtnAdd.Enabled = lSet
        BtnDel.Enabled = lSet
        BtnEdit.Enabled = lSet
        BtnExit.Enabled = lSet

    End Sub
#End Region

#Region "Form Closing"
    Private Sub FrmLabCat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        lDClick = False

        GC.Collect() 'force final cleanup for all dead objects

    End Sub
#End Region

#Region "Enter Key Press = TAB Key Press"
    Private Sub FrmLabCat_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Enter moves focus like Tab everywhere but the grid, where DbGLabCat_KeyDown turns it
        ' into an edit.
        If e.KeyCode = Keys.Enter AndAlso Not DbGLabCat.ContainsFocus Then
            SendKeys.Send("{Tab}")
            ' Suppressing the key press stops the Enter from also reaching the focused control.
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub
#End Region

#Region "Form Load Screen Settings"
    Private Sub FrmLabCat_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(BtnAdd, "Add New Labour Category Record")
        ToolTip.SetToolTip(BtnDel, "Delete Labour Category Record Highlighted")
        ToolTip.SetToolTip(BtnEdit, "Edit Labour Category description on Record Highlighted")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Labour Category Screen")

        lDClick = False

        OpenDatabases()
        ' The binding keeps these captions on every refresh.
        DbGLabCat.Columns(0).Caption = "Category Code"
        DbGLabCat.Columns(1).Caption = "Description"

        DbGLabCat.FilterBar = True
        ' The filter bar lets the user narrow the list by typing under each column header.
        SetFilterEscapeChar(DbGLabCat)

        ' Restores the normal cursor once the grid has been loaded.
        Cursor.Current = Cursors.Default

    End Sub
#End Region

#Region "Add Button"
    Private Sub BtnAdd_Click(sender As System.Object, e As System.EventArgs) Handles BtnAdd.Click

        ' Add, edit and delete all require ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W"), the Labour screens' number.
        If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = False Then Exit Sub

        ' Add passes a blank code and True, while edit passes the selected code and False.
        Dim LFrmEditLabCat As EditLabCat = New EditLabCat(" ", True)

        BtnSet(False)

        If LFrmEditLabCat.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            OpenDatabases()
            ' Reloads first, then moves the selection to the row whose code matches iRetVal.
            HighlightRec(iRetVal.ToString)

        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        LFrmEditLabCat.Dispose()

        BtnSet(True)

    End Sub
#End Region

#Region "Delete Button"
    Private Sub BtnDel_Click(sender As System.Object, e As System.EventArgs) Handles BtnDel.Click

        Dim cCatCode As String

        ' A negative Bookmark means the grid has no current row, so there is nothing to delete.
        If DbGLabCat.Bookmark < 0 OrElse ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = False Then Exit Sub

        BtnSet(False)

        If MsgBox("Delete Labour Category Record Selected?", MsgBoxStyle.YesNo,
                    "Delete Labour Category Record") = MsgBoxResult.Yes Then

            ' Column 0 is CATCODE. It is trimmed and upper-cased before the lookups.
            cCatCode = DbGLabCat(DbGLabCat.Bookmark, 0).ToString.Trim.ToUpper
            If cCatCode.ToString.Length < 20 Then
                ' A code shorter than 20 characters goes through FillInSpace(..., 20), so the
                ' LABOUR check and the delete use the same key form.
                cCatCode = FillInSpace(cCatCode.ToString, 20)
            End If

            'Is Labour Category Record Linked to Labour Record
            If CheckIfRecordExists("LABOUR", "CATCODE", "", "", cCatCode.ToString, "", "") = True Then

                MsgBox("Labour Category Record Linked to Labour Records. Cannot Delete!", MsgBoxStyle.Critical,
                                                                    "Delete Labour Category Record")
                ' The buttons must be re-enabled before this early exit, or they would stay
                ' disabled.
                BtnSet(True)
                Exit Sub
            End If

            DeleteStringRecordFromTable("LABCAT", "CATCODE", "", "", cCatCode.ToString, "", "")

            MsgBox("Labour Category Record Deleted!", MsgBoxStyle.Critical, "Delete Labour Category Record")
            ' Reloading drops the deleted row from the grid.
            OpenDatabases()

        End If

        BtnSet(True)

    End Sub
#End Region

#Region "Edit Button"
    Private Sub BtnEdit_Click(sender As System.Object, e As System.EventArgs) Handles BtnEdit.Click

        If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = False Then Exit Sub
        ' Checked after ScrAccess, so a user without access gets no edit even when a row is
        ' selected.
        If DbGLabCat.Bookmark < 0 Then Exit Sub

        Dim cCatCode As String
        cCatCode = DbGLabCat(DbGLabCat.Bookmark, 0).ToString.Trim.ToUpper
        If cCatCode.ToString.Length < 20 Then
            cCatCode = FillInSpace(cCatCode.ToString, 20)
        End If

        Dim LFrmEditLabCat As EditLabCat = New EditLabCat(cCatCode.ToString, False)
        BtnSet(False)

        If LFrmEditLabCat.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            OpenDatabases()
            HighlightRec(iRetVal.ToString)

        End If
        LFrmEditLabCat.Dispose()

        BtnSet(True)

    End Sub
#End Region

#Region "Exit Button"
    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click

        Me.Close()

    End Sub
#End Region

#Region "Grid Double Click Events"
    Private Sub DbGLabCat_DoubleClick(sender As Object, e As System.EventArgs) Handles DbGLabCat.DoubleClick
        ' Edits only when the last mouse-up was in the data area.
        If lDClick Then
            BtnEdit_Click(sender, e)
        End If
        ' Cleared so the next double-click needs a fresh mouse-up in the data area.
        lDClick = False
    End Sub

    Private Sub DbGLabCat_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DbGLabCat.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' BtnEdit_Click does its own access and Bookmark checks, so Enter on an empty grid
            ' does nothing.
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGLabCat_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DbGLabCat.MouseUp
        ' A double-click on a header, the filter bar or a scroll bar leaves the flag False and
        ' opens no editor.
        If DbGLabCat.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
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

        iRowCnt = DbGLabCat.Splits(0).Rows.Count
        ' This exit also keeps Mod from dividing by zero when the grid is empty.
        If iRowCnt <= 0 Then Exit Sub
        iCurrRow = DbGLabCat.Row
        ' Searches circularly from the row after the current one; with no match the selection
        ' stays put.
        iStart = (iCurrRow + 1) Mod iRowCnt
        Do Until iStart = iCurrRow
            ' The current row itself is never compared. Option Compare Text makes the match ignore
            ' case, and Trim removes any padding from the search code.
            If DbGLabCat(iStart, 0).ToString.Trim = cCode.ToString.Trim Then Exit Do
            ' For example, with 4 rows and current row 1, rows 2, 3 and 0 are checked in that
            ' order.
            iStart = (iStart + 1) Mod iRowCnt
        Loop

        DbGLabCat.Row = iStart

    End Sub
#End Region

End Class
