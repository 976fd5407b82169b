' Lists the APTYPE payable type records in a grid and lets the user add, edit and delete them.
' OpenDatabases reloads the whole table and rebinds the grid on load, on browse, and after each
' successful add, edit or delete. Add and edit open EditApCode as a modal dialog with the buttons
' disabled through BtnSet, then reload and call HighlightRec with iRetVal to reselect a row. A
' delete is refused while PAYABLE, PAYABLEDET or INADJ still hold the code. Option Compare Text
' makes the string comparisons below case-insensitive.
Option Compare Text
Imports VistaDB.Provider
Public Class FrmApType
    ''' <summary>
    ''' True only when the last mouse-up landed in the grid's data area; the double-click handler
    ''' reads it and clears it, so double-clicks elsewhere on the grid do not start an edit.
    ''' </summary>
    Dim lDClick As Boolean

    Private Sub OpenDatabases()
        Dim lOK As Boolean
        Dim oCmd As VistaDBCommand
        Dim objDs As DataSet
        Dim sqlAdapter As VistaDBDataAdapter
        lOK = True

        ' A new DataSet each call means the grid is rebound to freshly loaded rows rather than to
        ' rows merged with an earlier load.
        objDs = New DataSet
        ' Repeats until the fill and the binding both succeed. Each failure shows the error and
        ' tries again unless the user cancels, in which case the form goes on without its data.
        Do While lOK = True
            Try

                sqlAdapter = New VistaDBDataAdapter

                oCmd = New VistaDBCommand("SELECT * FROM APTYPE ORDER BY APCODE", SysVar.TConn)

                sqlAdapter.SelectCommand = oCmd
                sqlAdapter.Fill(objDs, "APTYPE")

                DbGPType.SetDataBinding(objDs, "APTYPE", True)

                ' Cleared only after Fill and SetDataBinding both return, so an exception in
                ' either keeps the loop going.
                lOK = False
                sqlAdapter.Dispose()
            Catch ex As Exception
                ' Retry leaves lOK true and reruns the whole body with a new adapter and command;
                ' Cancel ends the loop with the grid keeping its previous binding, or none on
                ' first load.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOK = False
                End If
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Switches all five buttons together; callers disable them while a dialog or delete prompt is
    ''' open and turn them back on at every exit.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnAdd.Enabled = lSet
        BtnDel.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnEdit.Enabled = lSet
        BtnExit.Enabled = lSet
    End Sub


    Private Sub FrmApType_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        lDClick = False
        GC.Collect()
    End Sub

    Private Sub FrmApType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not DbGPType.ContainsFocus Then
            ' KeyPreview is on, so Enter moves focus like Tab anywhere on the form but the grid and
            ' is kept from the focused control.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub FrmApType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(BtnAdd, "Add New Payable Type Record")
        ToolTip.SetToolTip(BtnDel, "Delete Payable Type Record Highlighted")
        ToolTip.SetToolTip(BtnEdit, "Edit Payable type description on Record Highlighted")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Payable Type Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Payable Type Records")

        lDClick = False
        OpenDatabases()

        DbGPType.FilterBar = True

        SetFilterEscapeChar(DbGPType)

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Dim conform As EditApCode

        ' Without write access to AP_MAINTENANCE it returns before any button is disabled.
        If ScrAccess(SysVar.AP_MAINTENANCE, "W") = False Then
            Exit Sub
        End If

        ' A blank code with True asks the dialog for a new record; the edit handler passes the
        ' selected code with False.
        conform = New EditApCode(" ", True)

        BtnSet(False)

        If conform.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            OpenDatabases()
            ' Runs after the reload so the search covers the new rows; if nothing matches, the
            ' current row stays selected.
            HighlightRec(iRetVal.ToString)
        End If

        conform.Dispose()
        BtnSet(True)
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases()
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Dim cTmp As String

        ' A negative bookmark means no row is selected, so there is nothing to delete.
        If DbGPType.Bookmark < 0 Then
            Exit Sub
        End If

        ' Deleting needs the INVOICE_SUPERVISOR write right, not the AP_MAINTENANCE right used by
        ' add and edit.
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = False Then
            Exit Sub
        End If

        BtnSet(False)

        If MsgBox("Delete Payable Type Record Selected?", MsgBoxStyle.YesNo, "Delete Payable Type Record") = MsgBoxResult.Yes Then
            ' The key is trimmed, uppercased and passed through FillInSpace with 20, the same form
            ' the edit handler gives EditApCode.
            cTmp = DbGPType(DbGPType.Bookmark, 0).ToString.Trim.ToUpper
            cTmp = FillInSpace(cTmp.ToString, 20)

            ' Each link check leaves early and so must re-enable the buttons itself, because the
            ' closing BtnSet is skipped.
            If CheckIfRecordExists("PAYABLE", "APCODE", "", "", cTmp.ToString, "", "") = True Then
                MsgBox("Payable Type Record Linked to Payable Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete Payable Type Record")
                BtnSet(True)
                Exit Sub
            End If

            If CheckIfRecordExists("PAYABLEDET", "APCODE", "", "", cTmp.ToString, "", "") = True Then
                MsgBox("Payable Type Record Linked to Payable Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete Payable Type Record")
                BtnSet(True)
                Exit Sub
            End If


            If CheckIfRecordExists("INADJ", "APCODE", "", "", cTmp.ToString, "", "") = True Then
                MsgBox("Payable Type Record Linked to Inventory Receipts Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete Payable Type Record")
                BtnSet(True)
                Exit Sub
            End If

            ' Reached only when none of the three tables holds the code.
            DeleteStringRecordFromTable("APTYPE", "APCODE", "", "", cTmp.ToString, "", "")

            MsgBox("Payable Type Record Deleted!", MsgBoxStyle.Critical, "Delete Payable Type Record")

            OpenDatabases()

        End If

        BtnSet(True)

    End Sub

    Private Sub BtnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        Dim conform As EditApCode
        Dim cTmp As String

        If ScrAccess(SysVar.AP_MAINTENANCE, "W") = False Then
            Exit Sub
        End If

        If DbGPType.Bookmark < 0 Then
            Exit Sub
        End If

        ' Built from column 0 of the selected row exactly as in the delete handler.
        cTmp = DbGPType(DbGPType.Bookmark, 0).ToString.Trim.ToUpper
        cTmp = FillInSpace(cTmp.ToString, 20)

        conform = New EditApCode(cTmp.ToString, False)

        BtnSet(False)

        If conform.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            OpenDatabases()
            HighlightRec(iRetVal.ToString)
        End If

        conform.Dispose()
        BtnSet(True)
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub DbGPType_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGPType.DoubleClick
        If lDClick = True Then
            ' Edits only when the preceding mouse-up was in the data area.
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGPType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGPType.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' Enter inside the grid opens the edit dialog; the form's KeyDown handler skips its
            ' Tab behaviour while the grid has focus.
            BtnEdit_Click(sender, e)
        End If

    End Sub


    Private Sub DbGPType_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGPType.MouseUp
        If DbGPType.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub HighlightRec(ByVal cCode As String)
        Dim iTotRec As Integer, iCurrRec As Integer, i As Integer

        iTotRec = DbGPType.Splits(0).Rows.Count
        ' With no rows there is nothing to select, and the Mod below would divide by zero.
        If iTotRec <= 0 Then Exit Sub
        iCurrRec = DbGPType.Row

        ' Searches in a circle, starting at the row after the current one and wrapping with Mod.
        ' With 5 rows and current row 3 it checks 4, 0, 1, 2 and stops back at 3, so a code with
        ' no match leaves the current row selected.
        i = (iCurrRec + 1) Mod iTotRec
        While i <> iCurrRec
            ' Under Option Compare Text this match ignores case.
            If DbGPType(i, 0).ToString.ToString.Trim = cCode.ToString.Trim Then
                Exit While
            Else
                i = (i + 1) Mod iTotRec
            End If
        End While

        ' When no match was found the loop ended with i back at iCurrRec.
        DbGPType.Row = i
    End Sub

    Private Sub DbGPType_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGPType.FormatText
        ' Column 2 shows a 1-based row number in place of its bound value, so row index 0 displays
        ' 1.
        If e.ColIndex = 2 Then
            e.Value = e.Row + 1
        End If
    End Sub
End Class
