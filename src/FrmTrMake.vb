' Maintains the vehicle make table. A grid bound to a dataset filled with SELECT * FROM TRMAKE
' lists every make, while TMAKETable, opened on load, is used to find, insert, lock and post
' single records. Picking a row copies its first column into cMake, and LoadMakeRec looks that key
' up through TMAKETable to fill TxtMake. Add switches the form to edit mode, TxtMake_Validating
' rejects blank or duplicate makes through lAddErr, and Save posts the record, refills the grid
' and moves back to the saved row. Opened with a non-empty lookup string, the form acts as a fixed
' dialog and returns an added make through SysVar.iStrData. Option Compare Text makes every =
' string comparison here case-insensitive.
Option Compare Text

Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Provider

Public Class FrmTrMake

#Region "Variable Declarations"

    ''' <summary>
    ''' Key of the current make. Grid events set it from the first grid column, and after an add it
    ''' is returned to the caller on exit.
    ''' </summary>
    Dim cMake As String
    ''' <summary>
    ''' A non-empty value puts the form in lookup mode: fixed dialog border on load, and Exit
    ''' returns through DialogResult instead of Close.
    ''' </summary>
    Dim cLookUp As String
    ''' <summary>
    ''' True while a new record is being entered. LoadMakeRec then clears TxtMake instead of looking
    ''' anything up, and Save inserts instead of updating.
    ''' </summary>
    Dim lNewRec As Boolean
    ''' <summary>
    ''' Set by TxtMake_Validating when the entered make is blank or already on file. Save refuses to
    ''' run while it is True.
    ''' </summary>
    Dim lAddErr As Boolean
    ''' <summary>
    ''' Becomes True once an insert is posted. Only then do Exit and FormClosing copy cMake into
    ''' SysVar.iStrData.
    ''' </summary>
    Dim lAdded As Boolean
    ''' <summary>
    ''' Set by MouseUp only when the click lands on the grid's data area. DoubleClick therefore acts
    ''' only on rows, not headers or the filter bar.
    ''' </summary>
    Dim lDClick As Boolean
    Dim dsMake As DataSet
    ''' <summary>
    ''' Direct table handle used for Find, Insert, lock and Post. It is separate from dsMake, which
    ''' only feeds the grid.
    ''' </summary>
    Dim TMAKETable As IVistaDBTable

#End Region

#Region "Constructor"

    Public Sub New(ByVal cLk As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cLookUp = cLk.ToString.Trim

    End Sub

#End Region

#Region "Open Database"

    Private Sub OpenDatabases()

        Dim lOpened As Boolean

        lOpened = True
        ' Retries until the fill succeeds or the user cancels. An error shows its message with
        ' Retry and Cancel; Cancel leaves the grid without new data.
        While lOpened
            ' A new adapter on each pass, disposed in both branches, so a retry never reuses a
            ' failed adapter.
            Dim TrMakeAdapter As New VistaDBDataAdapter
            Try
                TrMakeAdapter.SelectCommand = New VistaDBCommand("SELECT * FROM TRMAKE ORDER BY MAKE", SysVar.TConn)
                dsMake = New DataSet
                TrMakeAdapter.Fill(dsMake, "TRMAKE")
                DbGTrMake.SetDataBinding(dsMake, "TRMAKE", True)
                ' A negative Bookmark means no current row, for example an empty table. The detail
                ' box is then cleared instead of reading row data.
                If DbGTrMake.Bookmark < 0 Then
                    cMake = ""
                    LoadMakeRec()
                Else
                    ' Column 0 of the grid is read as the make key.
                    cMake = DbGTrMake(DbGTrMake.Bookmark, 0).ToString
                    LoadMakeRec()
                End If

                ' Clearing the flag is what ends the retry loop after a successful fill.
                lOpened = False
                TrMakeAdapter.Dispose()

            Catch myerror As Exception
                'Trap error if file is in use by another user...
                If MsgBox(myerror.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Vehicle Make Database Connection - SQL Error") = MsgBoxResult.Cancel Then lOpened = False
                TrMakeAdapter.Dispose()

            End Try
        End While
    End Sub

#End Region

#Region "Helper Functions"

    Private Sub LoadMakeRec()

        ' In add mode the text box must start empty, so no lookup is done.
        If lNewRec Then
            TxtMake.Text = ""
            Exit Sub
        End If

        ' Normalizes the key the same way Save and validation do: trimmed, uppercased and passed
        ' through FillInSpace with 20. This keeps Find matching the stored key form, e.g. "ford"
        ' is searched as the FillInSpace result of "FORD".
        cMake = cMake.ToString.Trim
        cMake = cMake.ToUpper
        If cMake.ToString.Length < 20 Then
            cMake = SysFunc.FillInSpace(cMake.ToString, 20)
        End If

        If TMAKETable.Find("MAKE:" & SysFunc.PrepareStr(cMake.ToString), "TRMAKE_MAKE", False, False) Then
            TxtMake.Text = DBFOpen.GetStrData(TMAKETable, "Make").ToString.Trim
        Else
            TxtMake.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' True enters edit mode: navigation, add, delete and browse are disabled, Save/Cancel are
    ''' shown and TxtMake becomes editable. False reverses every one of these.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnAdd.Enabled = Not lSet
        BtnDel.Enabled = Not lSet
        DbGTrMake.Enabled = Not lSet
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet
        BtnBrowse.Enabled = Not lSet
        TxtMake.Enabled = lSet

    End Sub

#End Region

#Region "Form Control Events"

    Private Sub FrmTrMake_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' If another handler already cancelled the close, the form stays open with its state and
        ' table intact.
        If e.Cancel Then Exit Sub
        If lAdded Then
            SysVar.iStrData = cMake.ToString.Trim
        End If
        cMake = Nothing
        cLookUp = Nothing
        lNewRec = False
        lAddErr = False
        lDClick = False
        lAdded = False
        ' Releases the grid dataset and the directly opened table. Nothing in the form may use
        ' them after this.
        dsMake.Dispose()
        TMAKETable.Close()
        TMAKETable.Dispose()
        DialogResult = DialogResult.OK
    End Sub

    Private Sub FrmTrMake_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter behaves like Tab outside the grid. Inside the grid Enter is left to
        ' DbGTrMake_KeyDown.
        If e.KeyCode = Keys.Enter AndAlso Not DbGTrMake.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub FrmTrMake_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must be opened before OpenDatabases, because that call runs LoadMakeRec, which calls
        ' TMAKETable.Find.
        TMAKETable = DBFOpen.OpenOneFile("TRMAKE")
        ToolTip.SetToolTip(TxtMake, "Enter Vehicle Make")
        ToolTip.SetToolTip(BtnAdd, "Add New Vehicle Make Record")
        ToolTip.SetToolTip(BtnDel, "Delete Selected Vehicle Make Record")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Vehicle Make Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Vehicle Make Records")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Vehicle Make Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")

        cMake = ""
        lAdded = False
        TxtMake.CharacterCasing = CharacterCasing.Upper
        lDClick = False
        lNewRec = False
        ' Cleared so that a caller reading iStrData gets an empty value unless a make is added
        ' during this session.
        SysVar.iStrData = ""
        BtnSet(False)
        OpenDatabases()

        DbGTrMake.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGTrMake)
        ' In lookup mode the window cannot be resized, minimized or maximized.
        If cLookUp.ToString.Trim.Length > 0 Then
            FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
        End If
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "Buttons"
    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        ' Adding and deleting both require ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W").
        If Not SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then Exit Sub
        BtnSet(True)
        lNewRec = True
        lAddErr = False
        LoadMakeRec()
        TxtMake.Focus()
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases()
    End Sub

    ''' <summary>
    ''' Leaves add mode and reloads the details for cMake, which still holds the row that was
    ''' current before Add.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        lNewRec = False
        LoadMakeRec()
        BtnSet(False)
    End Sub

    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Dim cMakeX As String
        lNewRec = False
        ' With no current row there is nothing to delete.
        If DbGTrMake.Bookmark < 0 Then Exit Sub
        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
            If MsgBox("Delete Vehicle Make Record Selected?", MsgBoxStyle.YesNo, "Delete Vehicle Make Record") = MsgBoxResult.Yes Then
                cMakeX = DbGTrMake(DbGTrMake.Bookmark, 0).ToString.Trim
                ' The key is trimmed and passed through FillInSpace with 20 before deleting.
                cMakeX = SysFunc.FillInSpace(cMakeX.ToString, 20)
                DBFOpen.DeleteStringRecordFromTable("TRMAKE", "MAKE", "", "", cMakeX.ToString, "", "")
                ' The grid is refilled so the deleted row disappears. The details are then
                ' reloaded from whatever row is current afterward.
                OpenDatabases()
                If DbGTrMake.Bookmark < 0 Then
                    cMake = ""
                    LoadMakeRec()
                Else
                    cMake = DbGTrMake(DbGTrMake.Bookmark, 0).ToString
                    LoadMakeRec()
                End If
                MsgBox("Vehicle Make Record Deleted!", MsgBoxStyle.Critical, "Delete Vehicle Make Record")
            End If
            ' Runs whether the user answered Yes or No, so the buttons always return to browse
            ' mode after a permitted delete.
            BtnSet(False)
        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        If cLookUp.ToString.Trim.Length > 0 Then
            If lAdded Then
                SysVar.iStrData = cMake.ToString.Trim
            End If
            ' Setting DialogResult on a modally shown form closes it. FormClosing still runs
            ' afterward.
            DialogResult = DialogResult.OK
        Else
            Me.Close()
        End If
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim cMakeX As String
        If lAddErr Then
            MsgBox("Error in Vehicle Make.  Please Re-Enter Vehicle Make", MsgBoxStyle.Critical, "Add Vehicle Make Record")
            Exit Sub
        End If
        If lNewRec Then
            ' A new row is inserted into TMAKETable. The shared PutString/Post below then fill and
            ' store it.
            TMAKETable.Insert()
            lAdded = True
        Else
            cMake = cMake.ToString.Trim
            cMake = cMake.ToUpper
            If cMake.ToString.Length < 20 Then
                cMake = SysFunc.FillInSpace(cMake.ToString, 20)
            End If
            ' Update path: the current key is located, then locked, before the field is written.
            ' If either step fails, nothing is changed.
            If Not TMAKETable.Find("MAKE:" & SysFunc.PrepareStr(cMake.ToString), "TRMAKE_MAKE", False, False) Then
                MsgBox("Vehicle Make Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Vehicle Make Record")
                Exit Sub
            End If

            If Not DBFOpen.LockRecord(TMAKETable, "Vehicle Make Record") Then
                MsgBox("Vehicle Make record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Vehicle Make Record")
                Exit Sub
            End If
        End If


        TMAKETable.PutString("Make", TxtMake.Text.ToString.Trim)
        TMAKETable.Post()
        ' Releases the lock on the row just posted, for both the insert and the update path.
        TMAKETable.Unlock(TMAKETable.CurrentRow.RowId)

        cMake = TxtMake.Text.ToString
        ' Kept in a separate variable because OpenDatabases reassigns cMake from the grid's
        ' current row.
        cMakeX = cMake.ToString
        BtnSet(False)
        lNewRec = False

        OpenDatabases()
        HighlightRec(cMakeX.ToString)
    End Sub

#End Region

#Region "DbGTrMake Events"

    Private Sub DbGTrMake_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGTrMake.DoubleClick
        If lDClick Then
            ' A double-click on a data row starts adding a new make rather than editing the
            ' clicked one.
            BtnAdd_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGTrMake_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGTrMake.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnAdd_Click(sender, e)
        End If
    End Sub

    Private Sub DbGTrMake_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGTrMake.MouseUp
        If DbGTrMake.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub DbGTrMake_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGTrMake.RowColChange
        Dim nLastRow As Integer
        Dim nRow As Integer

        nLastRow = e.LastRow
        nRow = DbGTrMake.Row

        If DbGTrMake.Bookmark < 0 Then
            cMake = ""
            LoadMakeRec()
            Exit Sub
        End If

        ' Only a change of row reloads the details. Moving between columns of the same row does
        ' nothing.
        If nRow <> nLastRow Then
            cMake = DbGTrMake(DbGTrMake.Bookmark, 0).ToString
            LoadMakeRec()
        End If
    End Sub

    ''' <summary>
    ''' Searches the grid cyclically from the row after the current one until it returns to the
    ''' start. The comparison is trimmed and, under Option Compare Text, case-insensitive. With 5
    ''' rows and current row 3 it checks 4, 0, 1, 2 and stops at 3. If no match is found, the row
    ''' stays where it was.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)
        Dim nStart As Integer
        Dim nEntries As Integer
        Dim nTempRow As Integer
        nEntries = DbGTrMake.Splits(0).Rows.Count
        If nEntries <= 0 Then Exit Sub
        nStart = DbGTrMake.Row
        nTempRow = (nStart + 1) Mod nEntries
        While nTempRow <> nStart
            If DbGTrMake(nTempRow, 0).ToString.ToString.Trim = cCode.ToString.Trim Then
                Exit While
            End If
            nTempRow = (nTempRow + 1) Mod nEntries
        End While
        DbGTrMake.Row = nTempRow

    End Sub

    ''' <summary>
    ''' Sorting or filtering can change the current row, so the details are reloaded from the new
    ''' bookmark, or cleared when none is left.
    ''' </summary>
    Private Sub DbGTrMake_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGTrMake.AfterSort
        If DbGTrMake.Bookmark < 0 Then
            cMake = ""
            LoadMakeRec()
        Else
            cMake = DbGTrMake(DbGTrMake.Bookmark, 0).ToString
            LoadMakeRec()
        End If
    End Sub

    Private Sub DbGTrMake_AfterFilter(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGTrMake.AfterFilter
        If DbGTrMake.Bookmark < 0 Then
            cMake = ""
            LoadMakeRec()
        Else
            cMake = DbGTrMake(DbGTrMake.Bookmark, 0).ToString
            LoadMakeRec()
        End If
    End Sub
    ''' <summary>
    ''' The text is checked as the key it would become: trimmed, uppercased and passed through
    ''' FillInSpace with 20. A duplicate clears the box and keeps focus through e.Cancel. A blank
    ''' entry only sets lAddErr, so focus may leave but Save is refused.
    ''' </summary>
    Private Sub TxtMake_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtMake.Validating

        Dim cMakeX As String

        cMakeX = TxtMake.Text.ToString.Trim
        cMakeX = cMakeX.ToUpper
        lAddErr = False
        If cMakeX.ToString.Length > 0 Then
            cMakeX = SysFunc.FillInSpace(cMakeX.ToString, 20)
            If TMAKETable.Find("MAKE:" & SysFunc.PrepareStr(cMakeX.ToString), "TRMAKE_MAKE", False, False) Then
                lAddErr = True
                MsgBox("Vehicle Make already on file. Please Enter a Unique Vehicle Make!", MsgBoxStyle.Critical, "Vehicle Make Validation")
                TxtMake.Text = ""
                e.Cancel = True
            End If
        Else
            MsgBox("Blank Vehicle Make. Please Enter a Unique Vehicle Make!", MsgBoxStyle.Critical, "Vehicle Make Validation")
            lAddErr = True
        End If

    End Sub

    Private Sub DbGTrMake_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGTrMake.FormatText
        ' Column 1 shows a 1-based row number instead of its data: grid row 0 displays "1".
        If e.ColIndex = 1 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

#End Region

End Class
