' A lookup form that lists labour codes from the LABOUR table in a grid. The list is filtered by
' an optional category, picked in a combo filled from LABCAT, and by an optional code prefix typed
' in a text box. Load fills the combo, restores a saved grid layout, then runs the query with the
' code given to the constructor; browsing, typing a prefix or changing the category reruns it. Add
' and Edit open LabEdit as a dialog, then reload categories and rows and move to the code in
' SysVar.iRetVal. Select returns the highlighted code through SysVar.iStrData with OK, and Exit
' blanks it and returns No.
Option Compare Text
Imports VistaDB.DDA
Imports VistaDB.Provider
Public Class LookLab
    ''' Description : Search for Code Labour Screen
    Private cLabNo As String
    ''' <summary>
    ''' Either "Labour" or "Labor", set in Load and used in captions, tooltips and the error box
    ''' title.
    ''' </summary>
    Private cLabSpell As String

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Friend Sub New(ByVal cCode As String)

        Me.New()

        ' Add any initialization after the InitializeComponent() call.
        cLabNo = cCode.ToString

    End Sub


    Private Sub OpenDatabases(ByVal cSearch As String)

        Dim lTrapError As Boolean = True
        Dim cSrchKey As String
        Dim cCatCode As String = C1CCatCode.Text.ToString.Trim
        Dim cSQLCmd As String
        Dim cSQLField As String = "LABNO, CATCODE, DESCRIPT, PRICE"
        Dim sdaDBReader As VistaDBDataAdapter
        Dim sdsDBDataSet As New DataSet
        Dim lAdd As Boolean = False
        Dim lLike As Boolean = False

        cSrchKey = cSearch.ToString.Trim.ToUpper
        cSQLCmd = "SELECT " & cSQLField.ToString & " FROM LABOUR"

        If cCatCode.ToString.Length > 0 Then
            ' The category is brought to width 20 by SysFunc.FillInSpace before the exact
            ' comparison, the same width used for the combo's blank row and selection lookup.
            cCatCode = SysFunc.FillInSpace(cCatCode.ToString, 20)
            cSQLCmd = cSQLCmd.ToString & " WHERE CATCODE = @CatCode"
            lAdd = True
        End If

        If cSrchKey.ToString.Trim.Length > 0 Then
            ' The trailing % turns the typed text into a prefix match; the upper-casing above
            ' matches the upper-case text box.
            cSrchKey = cSrchKey.ToString.Trim & "%"
            lLike = True
            If lAdd Then
                cSQLCmd = cSQLCmd.ToString & " AND LABNO LIKE @LabNo"
            Else
                cSQLCmd = cSQLCmd.ToString & " WHERE LABNO LIKE @LabNo"
            End If
        End If

        cSQLCmd = cSQLCmd.ToString & " ORDER BY LABNO"

        ' On error the user gets Retry or Cancel: Retry rebuilds the adapter and runs again, while
        ' Cancel leaves the grid bound to its earlier data. Finally disposes the command and
        ' adapter on every pass.
        Do While lTrapError
            sdaDBReader = New VistaDBDataAdapter
            Try

                sdaDBReader.SelectCommand = New VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)
                If lAdd Then sdaDBReader.SelectCommand.Parameters.AddWithValue("@CatCode", cCatCode.ToString)
                If lLike Then sdaDBReader.SelectCommand.Parameters.AddWithValue("@LabNo", cSrchKey.ToString)
                sdaDBReader.Fill(sdsDBDataSet, "LABOUR")
                ' Rebinding to the new dataset replaces whatever the grid showed before.
                DbGSchLab.SetDataBinding(sdsDBDataSet, "LABOUR", True)

                lTrapError = False

            Catch exc As Exception
                If MsgBox(exc.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, cLabSpell.ToString & " Rates Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTrapError = False
                End If
            Finally
                sdaDBReader.SelectCommand.Dispose() : sdaDBReader.Dispose()
            End Try
        Loop


    End Sub


    ''' <summary>
    ''' Fills the category combo with a blank first row and one "CATCODE;CAT_DESC" row per LABCAT
    ''' record. It then selects the category of the labour code cCatLabNo, or the blank row, which
    ''' makes OpenDatabases apply no category filter.
    ''' </summary>
    Private Sub LoadLabCategory(ByVal cCatLabNo As String)

        Dim cCode As String
        Dim iLoop As Integer
        Dim cSelCat As String

        Dim sdaCat As VistaDBDataAdapter
        Dim sdsCat As New DataSet
        Dim cSQLCmd As String
        Dim lTrapError As Boolean = True

        C1CCatCode.AddItemTitles("CATEGORY;DESCRIPTION")

        C1CCatCode.Splits(0).DisplayColumns(0).Width = 140
        C1CCatCode.Splits(0).DisplayColumns(1).Width = 170

        ' Clearing first keeps repeated calls after Add or Edit from piling up duplicate rows.
        C1CCatCode.ClearItems()
        C1CCatCode.AddItem(Space(20) & ";" & Space(50))

        cSQLCmd = "SELECT * FROM LABCAT ORDER BY CATCODE"

        Do While lTrapError
            sdaCat = New VistaDBDataAdapter
            Try
                sdaCat.SelectCommand = New VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)
                sdaCat.Fill(sdsCat, "LABCAT")

                lTrapError = False

            Catch exc As Exception
                If MsgBox(exc.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Labor Category Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTrapError = False
                    ' After Cancel an empty LABCAT table is added so the loop below finds the
                    ' table and adds no rows.
                    If Not sdsCat.Tables.Contains("LABCAT") Then sdsCat.Tables.Add("LABCAT")
                End If
            Finally
                sdaCat.SelectCommand.Dispose() : sdaCat.Dispose()
            End Try
        Loop

        ' The semicolon splits each item into the two combo columns titled above.
        For iLoop = 0 To sdsCat.Tables("LABCAT").Rows.Count - 1

            cCode = sdsCat.Tables("LABCAT").Rows(iLoop).Item("CATCODE").ToString & ";" & sdsCat.Tables("LABCAT").Rows(iLoop).Item("CAT_DESC").ToString
            C1CCatCode.AddItem(cCode.ToString)

        Next iLoop

        sdsCat.Dispose()

        cSelCat = ""
        ' cCatLabNo is a labour code, so its CATCODE is read from LABOUR. Load passes " ", which
        ' trims to empty and leads to the blank row.
        If cCatLabNo.ToString.Trim.Length > 0 Then
            cCatLabNo = cCatLabNo.ToString.Trim
            cCatLabNo = SysFunc.FillInSpace(cCatLabNo.ToString, 20)
            cSelCat = DBFOpen.ReturnNameOrDecription("LABOUR", "LABNO", cCatLabNo.ToString, "CATCODE", "").ToString.Trim
        End If

        ' With this licence code the blank row is forced and the method returns before lFirst is
        ' set.
        If SysVar.iLicCode.ToString.Trim = "LICENCE-CODE-PLACEHOLDER" Then
            C1CCatCode.SelectedIndex = 0
            Exit Sub
        End If

        ' lFirst is set before SelectedIndex so the next TextChanged of the combo skips a query;
        ' callers run OpenDatabases themselves afterwards.
        If cSelCat.ToString.Trim.Length > 0 Then
            cSelCat = SysFunc.FillInSpace(cSelCat.ToString, 20)
            lFirst = True
            C1CCatCode.SelectedIndex = C1CCatCode.FindStringExact(cSelCat.ToString)
        Else
            lFirst = True
            C1CCatCode.SelectedIndex = 0
        End If


    End Sub


    ''' <summary>
    ''' Edit turns all five buttons off while its dialog is open and back on afterwards.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)

        BtnEdit.Enabled = lSet
        BtnAdd.Enabled = lSet
        BtnSelect.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnExit.Enabled = lSet

    End Sub


    ''' <summary>
    ''' Offers to save the layout only after a column was moved or resized, then resets the form's
    ''' fields.
    ''' </summary>
    Private Sub LookLab_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                DbGSchLab.SaveLayout(SysFunc.ReturnUserDataPath().ToString & "LABLook.txt")
                SysFunc.SaveGridLayOut("LABLOOK")
            End If
        End If

        cLabNo = Nothing
        lDClick = False
        lColChg = False
        cLabSpell = Nothing
        lFirst = False

    End Sub

    ''' <summary>
    ''' lDClick is set by MouseUp when the pointer is over grid data and is read and cleared by
    ''' DoubleClick. lColChg is set by ColMove and ColResize and is read when the form closes.
    ''' </summary>
    Private lDClick As Boolean
    Private lColChg As Boolean
    Private Sub LookLab_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Outside the grid Enter acts like Tab; inside the grid it is left to the grid's KeyDown,
        ' which selects.
        If e.KeyCode = Keys.Enter AndAlso Not DbGSchLab.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub


    ''' <summary>
    ''' cLabSpell must be set before the tooltips, and the combo filled before OpenDatabases reads
    ''' its text. The saved layout is loaded before the first binding.
    ''' </summary>
    Private Sub LookLab_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cLabSpell = "Labour"
        If SysFunc.RetIsItUS = True Then
            cLabSpell = "Labor"
        End If

        lFirst = True
        ToolTip.SetToolTip(TxtSchCode, "Enter " & cLabSpell.ToString & " Code you are looking for")
        ToolTip.SetToolTip(BtnAdd, "Add New " & cLabSpell.ToString & " Code Record")
        ToolTip.SetToolTip(BtnEdit, "Edit " & cLabSpell.ToString & " Code Record Selected")
        ToolTip.SetToolTip(C1CCatCode, "Select " & cLabSpell.ToString & " Rates Category you are looking for")
        ToolTip.SetToolTip(BtnSelect, "Select " & cLabSpell.ToString & " Code Record Highlighted and Exit")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Search / Browse " & cLabSpell.ToString & " Code Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All " & cLabSpell.ToString & " Code Records")

        LoadLabCategory(" ")
        lDClick = False
        TxtSchCode.Clear()
        TxtSchCode.CharacterCasing = CharacterCasing.Upper
        lColChg = False
        If SysFunc.ExistGridLayout("LABLOOK") Then DbGSchLab.LoadLayout(SysFunc.ReturnUserDataPath().ToString & "LabLook.txt")
        OpenDatabases(cLabNo.ToString)

        DbGSchLab.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGSchLab)

        DbGSchLab.Caption = cLabSpell.ToString & " Code List"
        DbGSchLab.Text = cLabSpell.ToString & " Code List"
        DbGSchLab.Columns(0).Caption = cLabSpell.ToString & " Code"

        Me.Text = "Search / Browse " & cLabSpell.ToString & " Code"
        LblSchLabCap.Text = "Search by " & cLabSpell.ToString & " Code:"

        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click

        ' Adding needs write access to table maintenance; without it nothing happens.
        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = False Then
            Exit Sub
        End If

        Dim oNewLab As New LabEdit(" ", True)

        If oNewLab.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' SysVar.iRetVal carries the saved code, used both to pick its category and to move
            ' the grid onto it.
            LoadLabCategory(SysVar.iRetVal.ToString)
            OpenDatabases(" ")
            HighlightRec(SysVar.iRetVal.ToString)
        End If

        oNewLab.Dispose()

    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click

        OpenDatabases(" ")

    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click

        ' A negative Bookmark means no current row, so there is nothing to edit.
        If DbGSchLab.Bookmark < 0 Then Exit Sub
        Dim cSelLabCode As String

        cSelLabCode = DbGSchLab(DbGSchLab.Bookmark, 0).ToString

        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = False Then
            Exit Sub
        End If

        Dim oNewLab As New LabEdit(cSelLabCode.ToString, False)

        BtnSet(False)
        If oNewLab.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            LoadLabCategory(cSelLabCode.ToString)
            OpenDatabases(" ")
            HighlightRec(SysVar.iRetVal.ToString)
        End If

        oNewLab.Dispose()
        BtnSet(True)

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        SysVar.iStrData = " "
        Me.DialogResult = Windows.Forms.DialogResult.No

    End Sub

    Private Sub BtnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect.Click

        ' With no current row iStrData keeps whatever value it had, yet the form still closes with
        ' OK.
        If DbGSchLab.Bookmark >= 0 Then SysVar.iStrData = DbGSchLab(DbGSchLab.Bookmark, 0).ToString.ToString.Trim

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub DbGSchLab_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGSchLab.ColMove

        lColChg = True

    End Sub

    Private Sub DbGSchLab_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGSchLab.ColResize

        lColChg = True

    End Sub

    Private Sub DbGSchLab_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGSchLab.DoubleClick

        ' Only a double-click whose mouse-up landed on grid data selects; the flag is cleared
        ' either way.
        If lDClick = True Then
            BtnSelect_Click(sender, e)
        End If
        lDClick = False

    End Sub

    Private Sub DbGSchLab_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGSchLab.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnSelect_Click(sender, e)
        End If

    End Sub

    Private Sub DbGSchLab_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGSchLab.MouseUp

        If DbGSchLab.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If

    End Sub


    Private Sub DbGSchLab_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGSchLab.FormatText

        ' The fourth grid column shows the 1-based row number instead of its value, so row 0
        ' displays "1".
        If e.ColIndex = 3 Then
            e.Value = CStr(e.Row + 1)
        End If

    End Sub

    Private Sub TxtSchCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchCode.Validating

        ' An empty box runs no query, so clearing it keeps the last result list.
        Dim cSrchKey As String = TxtSchCode.Text.ToString.Trim
        If cSrchKey.ToString.Length > 0 Then
            OpenDatabases(cSrchKey.ToString)
        End If

    End Sub

    Private lFirst As Boolean
    Private Sub C1CCatCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1CCatCode.TextChanged

        ' A TextChanged that arrives while lFirst is set only clears the flag; any other change
        ' reloads the grid with no code prefix.
        If lFirst Then
            lFirst = False
        Else
            OpenDatabases(" ")
        End If

    End Sub

    ''' <summary>
    ''' Moves the grid's current row to the first row after it, wrapping around, whose first column
    ''' equals cCode after trimming. If none matches, the loop ends back on the starting row, and
    ''' with a single row it does not run at all.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)

        Dim iCount As Integer
        Dim iPrev As Integer
        Dim iForwd As Integer

        '' Highlight the record " cCode "
        ''
        iCount = DbGSchLab.Splits(0).Rows.Count
        If iCount <= 0 Then Exit Sub
        iPrev = DbGSchLab.Row
        ' With 5 rows and current row 3, rows 4, 0, 1, 2 are checked.
        iForwd = (iPrev + 1) Mod iCount

        While iForwd <> iPrev
            If DbGSchLab(iForwd, 0).ToString.ToString.Trim = cCode.ToString.Trim Then
                Exit While
            Else
                iForwd = (iForwd + 1) Mod iCount
            End If
        End While

        DbGSchLab.Row = iForwd

    End Sub

End Class
