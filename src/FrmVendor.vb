' Maintains the vendor (supplier) table through a searchable grid: OpenDatabases builds a SELECT
' over eight VENDOR columns, optionally filtered by a code or upper-cased name prefix, and binds
' the result to DbGVendor. The add, edit and envelope buttons open modal dialogs after an access
' check, and BtnSet disables the form's buttons while each dialog is open. After a successful add
' or edit the grid is reloaded and HighlightRec moves to the row whose first column matches
' iRetVal. Delete refuses a vendor referenced by any of several linked tables before removing it,
' and column moves or resizes set lColChg so that closing the form offers to save the layout that
' Load restores. Option Compare Text makes string comparisons here, such as cWhich = "VENDOR",
' case-insensitive.
Option Compare Text
Imports VB = Microsoft.VisualBasic

Public Class FrmVendor

    ''' <summary>
    ''' Set by MouseUp only when PointAt returns 9, read and then cleared by the following
    ''' DoubleClick, so a double-click edits only when its first click landed on that grid area.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Becomes True on any column move or resize and stays True until the form closes, where it
    ''' decides whether to ask about saving the layout.
    ''' </summary>
    Dim lColChg As Boolean
    ''' <summary>
    ''' Reloads the grid: an empty or blank cSearch lists every vendor by code, otherwise cSearch
    ''' becomes a prefix pattern matched against the code when cWhich is "VENDOR", or against the
    ''' upper-cased name for any other value.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)
        Dim bContinue As Boolean = True
        Dim cStr1, cSrchStr, cSelect As String
        Dim cSrchParam As String = ""
        Dim cSQLField As String
        Dim DAdapter As VistaDB.Provider.VistaDBDataAdapter
        Dim DCommand As VistaDB.Provider.VistaDBCommand
        Dim DataSet As New DataSet

        cSQLField = "VENDOR, NAME, ADDR1, CITY, CONTACT, PHONE, CELLNO, EMAIL"
        ' A blank argument such as " " trims to an empty string, which is how callers request the
        ' unfiltered list.
        cSrchStr = cSearch.ToString.Trim.ToUpper
        If cSrchStr.ToString.Trim.Length > 0 Then
            ' The trailing % turns the text into a prefix match, so "ab" becomes "AB%" and finds
            ' codes or names starting with AB.
            cSrchStr = cSrchStr.ToString.Trim & "%"
            If cWhich = "VENDOR" Then
                cSrchParam = cSrchStr.ToString
                cSelect = "SELECT " & _
                    cSQLField.ToString & _
                    " FROM VENDOR" & _
                    " Where VENDOR Like @SRCH" & _
                    " ORDER BY VENDOR"
            Else
                ' Both sides are upper-cased for name searches, while code searches compare VENDOR
                ' exactly as stored against the upper-cased pattern.
                cSrchParam = cSrchStr.ToString.ToUpper
                cSelect = "SELECT " & _
                    cSQLField.ToString & _
                    " FROM VENDOR" & _
                    " Where upper(NAME) Like @SRCH" & _
                    " ORDER BY NAME"
            End If
        Else
            ' cSrchParam stays empty on this path, so no @SRCH parameter is added below.
            cSelect = "SELECT " & _
                cSQLField.ToString & _
                " FROM VENDOR" & _
                " ORDER BY VENDOR"
        End If

        ' Repeats until the fill succeeds or the user cancels. Each failure shows its message and
        ' offers another try with the same query.
        While bContinue
            Try
                cStr1 = cSelect.ToString
                DAdapter = New VistaDB.Provider.VistaDBDataAdapter
                DCommand = New VistaDB.Provider.VistaDBCommand(cStr1.ToString(), SysVar.TConn)
                ' The parameter is added only when a search pattern exists, matching the queries
                ' that contain @SRCH.
                If cSrchParam.Length > 0 Then
                    DCommand.Parameters.AddWithValue("@SRCH", cSrchParam)
                End If
                DAdapter.SelectCommand = DCommand
                DAdapter.Fill(DataSet, "VENDOR")
                DbGVendor.SetDataBinding(DataSet, "VENDOR", True)
                bContinue = False
            Catch oExcept As Exception
                ' Cancel ends the loop without rebinding, so the grid keeps whatever it showed
                ' before; Retry runs the same query again.
                If VB.MsgBox(oExcept.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Vendor (Supplier) Database Connection - SQL Error") = MsgBoxResult.Cancel Then bContinue = False
            Finally
                ' Runs after every attempt, successful or not, so each retry builds a fresh
                ' command and adapter.
                If DCommand IsNot Nothing Then DCommand.Dispose()
                If DAdapter IsNot Nothing Then DAdapter.Dispose()
            End Try
        End While
    End Sub
    ''' <summary>
    ''' Turns all six action buttons off or on together; callers disable them before a modal dialog
    ''' or prompt and re-enable them on every way out.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = lSet
        BtnAdd.Enabled = lSet
        BtnDel.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnEnv.Enabled = lSet
    End Sub
    Private Sub FrmVendor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only column moves or resizes set this flag, so the prompt appears only after the user
        ' changed the grid layout.
        If lColChg Then
            If VB.MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                ' The layout is written to the user data path; Load reads it back when
                ' ExistGridLayout("VENDOR") is true.
                DbGVendor.SaveLayout(SysFunc.ReturnUserDataPath.ToString & "VENDOR.TXT")
                SaveGridLayOut("VENDOR")
            End If
        End If
        ' Clears both flags so a reused form instance starts clean.
        lDClick = False
        lColChg = False
        GC.Collect()
    End Sub
    ''' <summary>
    ''' KeyPreview is on, so Enter anywhere on the form but the grid moves to the next control as Tab would.
    ''' </summary>
    Private Sub FrmVendor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The grid is excluded so that Enter inside it reaches DbGVendor_KeyDown and opens the
        ' editor instead of tabbing.
        If e.KeyCode = Keys.Enter AndAlso Not DbGVendor.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub FrmVendor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(Me.TxtSchName, "Enter Vendor Name you are looking for")
        ToolTip.SetToolTip(Me.TxtSchCode, "Enter Vendor Code you are looking for")
        ToolTip.SetToolTip(Me.BtnAdd, "Add New Vendor Record")
        ToolTip.SetToolTip(Me.BtnEdit, "Edit Vendor Code Record Selected")
        ToolTip.SetToolTip(Me.BtnEnv, "Print Vendor Address on Envelope")
        ToolTip.SetToolTip(Me.BtnDel, "Delete Vendor Code Record Highlighted")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Vendor (Supplier) Maintenance Screen")
        ToolTip.SetToolTip(Me.BtnBrowse, "View All Vendor Records")

        lDClick = False

        ' Typed vendor codes appear in capitals, in line with the upper-cased search pattern.
        Me.TxtSchCode.CharacterCasing = CharacterCasing.Upper

        Me.TxtSchCode.Clear()
        Me.TxtSchName.Clear()
        lColChg = False
        ' The saved layout is loaded before data is bound so the columns open in the user's
        ' arrangement.
        If ExistGridLayout("VENDOR") Then
            Me.DbGVendor.LoadLayout(ReturnUserDataPath.ToString & "Vendor.txt")
        End If
        ' The blank argument trims to empty, so the form opens showing every vendor.
        OpenDatabases(" ", "VENDOR")
        Me.DbGVendor.FilterBar = True
        SetFilterEscapeChar(Me.DbGVendor)
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        ' Add and edit use the same access check; delete uses ScrAccess(SysVar.INVOICE_SUPERVISOR, "W").
        If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
            ' Add opens the Vendor dialog with a blank code and True; edit passes the selected
            ' code and False.
            Dim AddVendor As New Vendor(" ", True)
            Call BtnSet(False)
            If AddVendor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                OpenDatabases(" ", "VENDOR")
                ' On OK the list is reloaded and HighlightRec moves to the row whose first column
                ' matches iRetVal.
                Call HighlightRec(iRetVal.ToString)
            End If
            Call BtnSet(True)
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            AddVendor.Dispose()
        End If
    End Sub
    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases(" ", "VENDOR")
    End Sub
    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDel.Click

        ' Does nothing unless the grid has a current row, meaning Bookmark is zero or more.
        If Me.DbGVendor.Bookmark >= 0 Then
            If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") Then
                Call BtnSet(False)
                If VB.MsgBox("Delete Vendor Record Selected?", MsgBoxStyle.YesNo, "Delete Vendor Record") = MsgBoxResult.Yes Then
                    Dim cVendor As String

                    ' Column 0 holds the vendor code; it is trimmed and upper-cased before use.
                    cVendor = Me.DbGVendor(Me.DbGVendor.Bookmark, 0).ToString.Trim.ToUpper
                    ' Codes shorter than 20 characters go through FillInSpace with width 20, and
                    ' that value is the key for every linked-table check and the delete.
                    If cVendor.ToString.Length < 20 Then
                        cVendor = FillInSpace(cVendor.ToString, 20)
                    End If

                    ' Checks run in order and the first linked table found stops the delete with
                    ' its own message.
                    If CheckIfRecordExists("INADJ", "VENDOR", "", "", cVendor.ToString, "", "") Then
                        VB.MsgBox("Vendor (Supplier) Code Record Linked to Inventory Adjustment and Receipts Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete Vendor Record")
                        ' Each early exit re-enables the buttons itself, since the BtnSet(True) at
                        ' the end of the block would be skipped.
                        Call BtnSet(True)
                        Exit Sub
                    End If

                    If CheckIfRecordExists("PAYABLE", "VENDOR", "", "", cVendor.ToString, "", "") Then
                        VB.MsgBox("Vendor Code Record Linked to Payable Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete Vendor Record")
                        Call BtnSet(True)
                        Exit Sub
                    End If

                    If CheckIfRecordExists("PARTRET", "VENDOR", "", "", cVendor.ToString, "", "") Then
                        VB.MsgBox("Vendor Code Record Linked to Parts Returns Request Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete Vendor Record")
                        Call BtnSet(True)
                        Exit Sub
                    End If

                    If CheckIfRecordExists("COREADJ", "VENDOR", "", "", cVendor.ToString, "", "") Then
                        VB.MsgBox("Vendor Code Record Linked to Parts Returns Request Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete Vendor Record")
                        Call BtnSet(True)
                        Exit Sub
                    End If

                    If CheckIfRecordExists("SUBLET", "VENDOR", "", "", cVendor.ToString, "", "") Then
                        VB.MsgBox("Vendor Code Record Linked to Invoice Sublet Request Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete Vendor Record")
                        Call BtnSet(True)
                        Exit Sub
                    End If

                    If CheckIfRecordExists("PO", "VENDOR", "", "", cVendor.ToString, "", "") Then
                        VB.MsgBox("Vendor Code Record Linked to Parts Purchase Order Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete Vendor Record")
                        Call BtnSet(True)
                        Exit Sub
                    End If

                    If CheckIfRecordExists("FEES", "VENDOR", "", "", cVendor.ToString, "", "") Then
                        VB.MsgBox("A/P Credit Card Processing Fees on File for Vendor. Cannot Delete!", MsgBoxStyle.Critical, "Delete Vendor Record")
                        Call BtnSet(True)
                        Exit Sub
                    End If

                    If CheckIfRecordExists("FEES", "VENDOR", "", "", cVendor.ToString, "", "") Then
                        VB.MsgBox("Vendor Code Record Linked to Credit Card Processing Fees Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete Vendor Record")
                        Call BtnSet(True)
                        Exit Sub
                    End If

                    If CheckIfRecordExists("PARTS", "VENDOR", "", "", cVendor.ToString, "", "") Then
                        VB.MsgBox("Vendor Code Record Linked to Parts Inventory Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete Vendor Inventory Record")
                        Call BtnSet(True)
                        Exit Sub
                    End If

                    ' Reached only when none of the linked-table checks found the vendor.
                    Call DeleteStringRecordFromTable("VENDOR", "VENDOR", "", "", cVendor.ToString, "", "")
                    ' The grid is reloaded before the confirmation so the deleted row has already
                    ' vanished.
                    OpenDatabases(" ", "VENDOR")
                    VB.MsgBox("Vendor (Supplier) Record Deleted!", MsgBoxStyle.Critical, "Delete Vendor Record")
                End If
                Call BtnSet(True)
            End If
        End If

    End Sub

    Private Sub BtnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEdit.Click

        If Me.DbGVendor.Bookmark >= 0 Then
            Dim cCode As String

            ' Unlike delete, the code is passed to the dialog untrimmed and in its original case.
            cCode = Me.DbGVendor(Me.DbGVendor.Bookmark, 0).ToString()
            If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
                Dim EditVendor As New Vendor(cCode.ToString, False)
                Call BtnSet(False)
                If EditVendor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    OpenDatabases(" ", "VENDOR")
                    Call HighlightRec(iRetVal.ToString)
                End If
                EditVendor.Dispose()
                Call BtnSet(True)
            End If
        End If

    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub DbGVendor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGVendor.DoubleClick
        ' Opens the editor only if the preceding MouseUp set the flag, then clears it so a later
        ' double-click elsewhere does nothing.
        If lDClick Then
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub TxtSchCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchCode.Validating
        Dim [cStr] As String

        [cStr] = Me.TxtSchCode.Text.ToString.Trim
        ' Empty text leaves the grid as it is, so tabbing through a blank box keeps the current
        ' list.
        If [cStr].ToString.Length > 0 Then
            ' Clearing the other box keeps only one search criterion showing at a time.
            TxtSchName.Clear()
            OpenDatabases([cStr].ToString, "VENDOR")
        End If
    End Sub

    Private Sub TxtSchName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchName.Validating
        Dim [cStr] As String

        [cStr] = Me.TxtSchName.Text.ToString.Trim
        If [cStr].ToString.Length > 0 Then
            Me.TxtSchCode.Clear()
            OpenDatabases([cStr].ToString, "NAME")
        End If
    End Sub

    ''' <summary>
    ''' Searches forward from the row after the current one, wrapping to row 0, and stops before
    ''' reaching the current row again; with 5 rows and current row 3 it checks 4, 0, 1, 2.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)
        Dim nDataLen, nRec, nRecSave As Integer

        nDataLen = Me.DbGVendor.Splits(0).Rows.Count
        ' An empty grid would make the Mod below divide by zero, so it returns first.
        If nDataLen <= 0 Then Exit Sub
        nRecSave = Me.DbGVendor.Row
        nRec = (nRecSave + 1) Mod nDataLen

        Do Until (nRec = nRecSave)
            If Me.DbGVendor.Item(nRec, 0).ToString.ToString.Trim = cCode.ToString.Trim Then
                Exit Do
            End If
            nRec = (nRec + 1) Mod nDataLen
        Loop
        ' When nothing matches, nRec has come back to nRecSave, so the current row stays selected.
        Me.DbGVendor.Row = nRec
    End Sub

    Private Sub DbGVendor_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DbGVendor.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marked handled so the grid does not also process Enter itself.
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGVendor_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DbGVendor.MouseUp
        Dim nPoint As Integer = Me.DbGVendor.PointAt(e.X, e.Y)

        ' Any other PointAt result clears the flag, so the next DoubleClick will not open the
        ' editor.
        If nPoint = 9 Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    Private Sub BtnEnv_Click(sender As Object, e As EventArgs) Handles BtnEnv.Click
        If DbGVendor.Bookmark >= 0 Then
            Dim cCode As String

            cCode = DbGVendor(DbGVendor.Bookmark, 0).ToString()
            ' The envelope needs the "WV" access level, unlike the "W" used for add and edit.
            If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "WV") Then
                ' FrmEnv gets the selected code, 0 and the "VENDOR" table name.
                Dim Env As New FrmEnv(cCode.ToString, 0, "VENDOR")
                Call BtnSet(False)
                Env.ShowDialog(Me)
                Env.Dispose()
                Call BtnSet(True)
            End If
        End If
    End Sub
    Private Sub DbGVendor_ColMove(sender As Object, e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGVendor.ColMove
        ' Moving or resizing a column marks the layout as changed for the prompt at closing.
        Me.lColChg = True
    End Sub
    Private Sub DbGVendor_ColResize(sender As Object, e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGVendor.ColResize
        lColChg = True
    End Sub
    Private Sub DbGVendor_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGVendor.FormatText
        ' Column 8 shows a one-based row number in place of its own value, so row 0 displays 1.
        If e.ColIndex = 8 Then
            e.Value = e.Row + 1
        End If
    End Sub
End Class
