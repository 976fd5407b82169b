' Shows a maintenance screen for labour rate codes: a category drop-down and a prefix search box
' filter a grid that is filled from the LABOUR table. OpenDatabases is the single place where the
' grid is queried and bound, and every button, search and category change ends by calling it.
' LoadLabCategory refills the category list and picks its entry before the reload, using the
' lFirst flag so that this selection does not trigger a second query. The add, edit and parts
' dialogs return OK to ask for a category refresh, a grid reload and a re-highlight of the
' affected code. Option Compare Text makes every string = in this class case-insensitive,
' including the licence check and the code match in HighlightRec.
Option Compare Text

Imports System.ComponentModel

Public Class FrmLabour
    ''' <summary>
    ''' Set by MouseUp only when the release lands on the grid's data area, and read and cleared by
    ''' DoubleClick, so double-clicking a header or the filter bar does not open the editor.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Set by any column move or resize; on close it decides whether to offer saving the grid
    ''' layout.
    ''' </summary>
    Dim lColChg As Boolean
    ''' <summary>
    ''' One-shot flag: while True, the next category TextChanged skips its reload and then clears
    ''' the flag.
    ''' </summary>
    Dim lFirst As Boolean
    ''' <summary>
    ''' Either "Labour" or "Labor", set on load and used in every caption, tooltip and message.
    ''' </summary>
    Dim cLabSpell As String

    ''' <summary>
    ''' Rebuilds the query from the current category and the search prefix and rebinds the grid to a
    ''' new DataSet. A blank or space-only cSearch, as the buttons pass, adds no code filter.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String)

        '-----------------------------------------------------------------------------------------------------------
        '
        Dim lLoadTable As Boolean = True
        Dim cCatLabNo As String
        Dim cSearchLab As String
        Dim cSQLStr As String
        Dim cSelFields As String = "LABNO, CATCODE, DESCRIPT, PRICE, PARTSATTACHED"
        Dim LabDs As New DataSet
        Dim lAndChars As Boolean = False

        ' The category drop-down's text is the filter; the blank first entry gives an empty string
        ' and therefore no CATCODE condition.
        cCatLabNo = C1CCatCode.Text.ToString.Trim
        cSearchLab = cSearch.ToString.Trim.ToUpper

        cSQLStr = "SELECT " + cSelFields.ToString + " FROM LABOUR"
        If cCatLabNo.ToString.Length > 0 Then
            ' CATCODE is compared after padding to 20 characters, so the filter value must be
            ' padded the same way to match.
            cCatLabNo = FillInSpace(cCatLabNo.ToString, 20)
            cSQLStr = cSQLStr.ToString + " WHERE CATCODE = " + PrepareStr(cCatLabNo.ToString)
            lAndChars = True
        End If

        If cSearchLab.ToString.Trim.Length > 0 Then
            ' Prefix match: a search of "ab" becomes "AB%" after ToUpper. With category ENG the
            ' query ends in WHERE CATCODE = <padded ENG> AND LABNO LIKE <'AB%'> ORDER BY LABNO.
            cSearchLab = cSearchLab.ToString.Trim + "%"

            ' lAndChars records whether a WHERE clause already exists, so the second condition is
            ' joined with AND rather than starting a new WHERE.
            If lAndChars Then
                cSQLStr = cSQLStr.ToString + " AND LABNO LIKE " + PrepareStr(cSearchLab.ToString)
            Else
                cSQLStr = cSQLStr.ToString + " WHERE LABNO LIKE " + PrepareStr(cSearchLab.ToString)
            End If
        End If
        cSQLStr = cSQLStr.ToString + " ORDER BY LABNO"

        ' Retries until Fill succeeds or the user cancels, showing the error text after each failed attempt.
        While lLoadTable
            Try
                Dim LabAdp As New VistaDB.Provider.VistaDBDataAdapter
                LabAdp.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLStr.ToString, TConn)
                LabAdp.Fill(LabDs, "LABOUR")
                ' The grid is rebound only after a successful Fill; if the user cancels the retry,
                ' the grid keeps its previous rows.
                DbGLab.SetDataBinding(LabDs, "LABOUR", True)
                lLoadTable = False
                LabAdp.Dispose()
            Catch exSQL As Exception
                If MsgBox(exSQL.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, cLabSpell.ToString + " Rates Database Connection - SQL Error") = MsgBoxResult.Cancel Then lLoadTable = False
            End Try
        End While
        '
        '------------------------------------------------------------------------------------------------------------
        '
    End Sub

    ''' <summary>
    ''' Fills the category drop-down from LABCAT and selects an entry. When cCatLabNo names a labour
    ''' code, the entry selected is that code's category, so after an add or edit the grid shows the
    ''' category of the changed record.
    ''' </summary>
    Private Sub LoadLabCategory(ByVal cCatLabNo As String)

        '------------------------------------------------------------------------------------------------------------
        '
        Dim iNoOfCat As Integer = 0
        Dim lCatTab As Boolean = True
        Dim CatDs As New DataSet
        Dim iCount As Integer
        Dim cCategory As String
        Dim cSQLStr As String = "SELECT * FROM LABCAT ORDER BY CATCODE"
        Dim cDefCode As String

        ' Column titles and widths for the two-column drop-down: category code and description.
        C1CCatCode.AddItemTitles("CATEGORY;DESCRIPTION")
        C1CCatCode.Splits(0).DisplayColumns(0).Width = 140
        C1CCatCode.Splits(0).DisplayColumns(1).Width = 170

        ' Index 0 is always a blank row, which means "no category filter" to OpenDatabases, so
        ' real categories start at index 1.
        C1CCatCode.ClearItems()
        C1CCatCode.AddItem(Space(20) + ";" + Space(50))

        While lCatTab
            Try
                Dim cCatAdp As New VistaDB.Provider.VistaDBDataAdapter
                cCatAdp.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLStr.ToString, TConn)
                cCatAdp.Fill(CatDs, "LABCAT")
                lCatTab = False
                cCatAdp.Dispose()
            Catch ExSql3 As Exception
                ' Cancel leaves the drop-down holding only the blank row and returns without
                ' changing the selection.
                If MsgBox(ExSql3.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Labor Category Table Connection - SQL Error") = MsgBoxResult.Cancel Then Exit Sub
            End Try
        End While

        For iCount = 0 To CatDs.Tables("LABCAT").Rows.Count - 1
            ' Each item is "CODE;DESCRIPTION", with the semicolon splitting it into the two
            ' columns set above.
            cCategory = CatDs.Tables("LABCAT").Rows(iCount).Item("CATCODE").ToString.Trim + ";" + CatDs.Tables("LABCAT").Rows(iCount).Item("CAT_DESC").ToString
            C1CCatCode.AddItem(cCategory)
            iNoOfCat = iNoOfCat + 1
        Next iCount
        CatDs.Dispose()
        cDefCode = ""
        If cCatLabNo.ToString.Trim.Length > 0 Then
            cCatLabNo = cCatLabNo.ToString.Trim
            ' Labour codes are stored padded to 20 characters, so the lookup key is padded before
            ' it is passed to ReturnNameOrDecription.
            cCatLabNo = FillInSpace(cCatLabNo.ToString, 20)
            ' Reads the CATCODE of that labour record; it stays empty when no code was passed or
            ' the lookup returns nothing.
            cDefCode = ReturnNameOrDecription("LABOUR", "LABNO", cCatLabNo.ToString, "CATCODE", "").ToString.Trim
        End If

        ' When iLicCode equals this fixed value, the blank entry is always selected, so the grid
        ' is not filtered by category. lFirst is not set in this branch.
        If iLicCode.ToString.Trim = "LICENCE-CODE-PLACEHOLDER" Then
            C1CCatCode.SelectedIndex = 0
        Else
            If cDefCode.ToString.Trim.Length > 0 Then
                cDefCode = cDefCode.ToString.Trim
                ' lFirst is raised before changing the selection so that the TextChanged it raises
                ' does not query; the callers call OpenDatabases themselves afterwards.
                lFirst = True
                C1CCatCode.SelectedIndex = C1CCatCode.FindStringExact(cDefCode.ToString)
                Exit Sub
            Else
                lFirst = True
                ' With no remembered category, the first real category (index 1) is chosen; the
                ' blank row is chosen only when LABCAT is empty.
                If iNoOfCat > 0 Then
                    C1CCatCode.SelectedIndex = 1
                Else
                    C1CCatCode.SelectedIndex = 0
                End If
            End If
        End If
        '
        '------------------------------------------------------------------------------------------------------------
        '
    End Sub

    ''' <summary>
    ''' Reloads with the current category but with no code prefix, which clears any earlier search
    ''' result.
    ''' </summary>
    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click

        '----------------------------------------
        OpenDatabases(" ")
        '----------------------------------------

    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click

        '----------------------
        Dim iResponse As Integer
        Dim LabAddScr As LabEdit

        ' Adding needs write access to table-data maintenance.
        If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = True Then

            LabAddScr = New LabEdit(" ", True)
            iResponse = LabAddScr.ShowDialog(Me)
            If iResponse = Windows.Forms.DialogResult.OK Then
                ' iRetVal is read after the dialog closes as the code just added. It is used to
                ' switch the category to that record's, reload the grid and move to its row.
                LoadLabCategory(iRetVal.ToString)
                OpenDatabases(" ")
                HighlightRec(iRetVal.ToString)
            End If
            LabAddScr.Dispose()
        End If
        '-----------------------

    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click

        '--------------------------------------------------------------------------
        '
        Dim cLabCode As String

        ' Bookmark is negative when no row is current, so delete does nothing on an empty grid.
        If DbGLab.Bookmark >= 0 Then

            ' Deleting needs invoice-supervisor write access, which is a different right from the
            ' one add, edit and parts use.
            If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = True Then

                ' Buttons stay disabled while the confirmation and the link checks run, and are
                ' re-enabled on every exit path below.
                BtnSet(False)
                If MsgBox("Delete " + cLabSpell.ToString + " Rates Code Selected?", MsgBoxStyle.YesNo, "Delete " + cLabSpell.ToString + " Rates Code") = MsgBoxResult.Yes Then

                    ' The grid value is trimmed and uppercased, then padded to the 20-character
                    ' stored form so the lookups below compare like with like.
                    cLabCode = DbGLab.Item(DbGLab.Bookmark, 0).ToString.Trim.ToUpper
                    If cLabCode.ToString.Length < 20 Then
                        cLabCode = FillInSpace(cLabCode.ToString, 20)
                    End If

                    ' Check if Labour Code is linked to an Invoice Labour File.
                    If CheckIfRecordExists("INVLAB", "LABNO", "", "", cLabCode.ToString, "", "") = True Then
                        MsgBox(cLabSpell.ToString + " Rates Code Record Linked to Invoice " + cLabSpell.ToString + " Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete " + cLabSpell.ToString + " Rates Code Record")
                        BtnSet(True)
                        Exit Sub
                    End If

                    ' Check if Labour Code is linked to an Estimate Labour File.
                    If CheckIfRecordExists("ESTLAB", "LABNO", "", "", cLabCode.ToString, "", "") = True Then
                        MsgBox(cLabSpell.ToString + " Rates Code Record Linked to Estimates " + cLabSpell.ToString + " Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete " + cLabSpell.ToString + " Rates Code Record")
                        BtnSet(True)
                        Exit Sub
                    End If

                    ' Check if Labour Code is linked to an WorkOrder Labour File.
                    If CheckIfRecordExists("WOLAB", "LABNO", "", "", cLabCode.ToString, "", "") = True Then
                        MsgBox(cLabSpell.ToString + " Rates Code Record Linked to Work Order " + cLabSpell.ToString + " Records. Cannot Delete!", MsgBoxStyle.Critical, "Delete " + cLabSpell.ToString + " Rates Code Record")
                        BtnSet(True)
                        Exit Sub
                    End If

                    ' Check if Parts are linked to the Labour Code.
                    If CheckIfRecordExists("LABPART", "LABNO", "", "", cLabCode.ToString, "", "") = True Then
                        MsgBox("Parts linked to " + cLabSpell.ToString + " Rates Code Record. Cannot Delete!", MsgBoxStyle.Critical, "Delete " + cLabSpell.ToString + " Rates Code Record")
                        BtnSet(True)
                        Exit Sub
                    End If


                    ' No Estimates / work orders / invoices label file link record
                    DeleteStringRecordFromTable("LABOUR", "LABNO", "", "", cLabCode.ToString, "", "")

                    MsgBox((cLabSpell.ToString + " Rates Code Record Deleted!"), MsgBoxStyle.Critical, "Delete " + cLabSpell.ToString + " Rates Code Record")
                    ' Reload keeps the current category and drops any search prefix.
                    OpenDatabases(" ")

                End If
                ' Runs after either answer to the confirmation, so a "No" also re-enables the
                ' buttons.
                BtnSet(True)


            End If

        End If
        '
        '--------------------------------------------------------------------------
        '
    End Sub
    ''' <summary>
    ''' Enables or disables all six action buttons together, so a handler cannot be started again
    ''' while its dialog or delete is running.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)

        '--------------------------------------------------------------------------------------
        ' Enabled Navigation Buttons
        '
        BtnEdit.Enabled = lSet
        BtnAdd.Enabled = lSet
        BtnDel.Enabled = lSet
        BtnIncParts.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnExit.Enabled = lSet
        '
        '--------------------------------------------------------------------------------------
        '
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        '-------------
        Me.Close()
        '-------------

    End Sub

    ''' <summary>
    ''' Offers to save the layout only if a column was moved or resized, then resets the form's
    ''' fields.
    ''' </summary>
    Private Sub FrmLabour_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '------------------------------------------------------------------------------------------
        '
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                ' The layout file goes to the user's data path under the same name that Load
                ' checks with ExistGridLayout("LABOUR").
                DbGLab.SaveLayout(ReturnUserDataPath.ToString + "LABOUR.TXT")
                SaveGridLayOut("LABOUR")
            End If
        End If
        '
        lDClick = False
        lColChg = False
        cLabSpell = Nothing
        lFirst = False
        GC.Collect()
        '
        '-------------------------------------------------------------------------------------------
        '
    End Sub

    ''' <summary>
    ''' Enter moves to the next control like Tab everywhere except inside the grid, where
    ''' DbGLab_KeyDown uses Enter to open the editor.
    ''' </summary>
    Private Sub FrmLabour_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        '-------------------------------------------------
        If e.KeyCode = Windows.Forms.Keys.Enter AndAlso Not DbGLab.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
        '-------------------------------------------------

    End Sub

    ''' <summary>
    ''' Order matters here: the category list is filled before the layout is loaded, the layout
    ''' before binding, and the captions after binding, so the column-0 caption is not replaced by
    ''' the bind.
    ''' </summary>
    Private Sub FrmLabour_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '------------------------------------------------------------------------------------------
        '
        cLabSpell = "Labour"
        ' Under US spelling the captions change to "Labor"; cLabSpell carries this choice into
        ' every later message.
        If RetIsItUS() Then
            cLabSpell = "Labor"
            Me.Text = "Labor Rates Maintenance"
            LblSchLabCap.Text = "Search Labor Code:"
        End If
        '
        lFirst = True
        ToolTip.SetToolTip(Me.TxtSchCode, "Enter " + cLabSpell.ToString + " Rates Code you are looking for")
        ToolTip.SetToolTip(Me.C1CCatCode, "Select " + cLabSpell.ToString + " Rates Category you are looking for")
        ToolTip.SetToolTip(Me.BtnAdd, "Add " + cLabSpell.ToString + " Rate Code Record")
        ToolTip.SetToolTip(Me.BtnEdit, "Edit " + cLabSpell.ToString + " Rate Code Record Selected")
        ToolTip.SetToolTip(Me.BtnIncParts, "Include Parts to selected " + cLabSpell.ToString + " Code Record. Parts defined will be added to Work Order or Invoice automatically. ")
        ToolTip.SetToolTip(Me.BtnDel, "Delete " + cLabSpell.ToString + " Rate Code Record Highlighted")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit " + cLabSpell.ToString + " Rate Code Maintenance Screen")
        ToolTip.SetToolTip(Me.BtnBrowse, "View All " + cLabSpell.ToString + " Rate Code Records")
        '
        LoadLabCategory("")
        '
        lDClick = False
        ' Forces upper case as the user types, matching the ToUpper applied in OpenDatabases.
        TxtSchCode.CharacterCasing = CharacterCasing.Upper
        TxtSchCode.Text = ""
        lColChg = False

        If ExistGridLayout("LABOUR") Then
            DbGLab.LoadLayout(ReturnUserDataPath.ToString + "LABOUR.txt")
        End If

        Call OpenDatabases(" ")

        ' Enables the grid's filter bar for filtering by column on the rows already loaded, on top
        ' of the SQL filter.
        DbGLab.FilterBar = True
        SetFilterEscapeChar(DbGLab)
        DbGLab.Columns(0).Caption = cLabSpell.ToString + " Code"
        DbGLab.Text = cLabSpell.ToString + " Rates List"
        DbGLab.Caption = cLabSpell.ToString + " Rates List"
        Windows.Forms.Cursor.Current = Cursors.Default
        '
        '------------------------------------------------------------------------------------------
        '
    End Sub

    ''' <summary>
    ''' Opens the parts-attachment dialog for the current code and, on OK, reloads the grid and
    ''' returns to the same code.
    ''' </summary>
    Private Sub BtnIncParts_Click(sender As Object, e As EventArgs) Handles BtnIncParts.Click

        '-------------------------------------------------------------
        Dim iResponse As Integer
        Dim LabAddScr As LabPart
        Dim cLabCode As String
        '
        If DbGLab.Bookmark >= 0 Then
            ' The code is passed as the grid shows it, without trimming or padding, unlike the
            ' delete path.
            cLabCode = DbGLab.Item(DbGLab.Bookmark, 0).ToString
            If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = True Then
                LabAddScr = New LabPart(cLabCode.ToString)
                BtnSet(False)
                iResponse = LabAddScr.ShowDialog(Me)
                If iResponse = Windows.Forms.DialogResult.OK Then
                    OpenDatabases(" ")
                    HighlightRec(cLabCode.ToString)
                End If
                LabAddScr.Dispose()
                BtnSet(True)
            End If
        End If
        '
        '-------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Edits the current row. Enter in the grid and a double-click on its data area also come here.
    ''' </summary>
    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click

        '-----------------------------------------------------------------
        '
        Dim iResponse As Integer
        Dim LabEditScr As LabEdit
        Dim cLabCode As String
        '
        If DbGLab.Bookmark >= 0 Then

            cLabCode = DbGLab.Item(DbGLab.Bookmark, 0).ToString
            If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = True Then
                LabEditScr = New LabEdit(cLabCode.ToString, False)
                BtnSet(False)
                iResponse = LabEditScr.ShowDialog(Me)
                If iResponse = Windows.Forms.DialogResult.OK Then
                    '----------------------------------------
                    LoadLabCategory(cLabCode.ToString)
                    '----------------------------------------
                    OpenDatabases(" ")
                    HighlightRec(cLabCode.ToString)
                End If
                LabEditScr.Dispose()
                BtnSet(True)
            End If
        End If
        '
        '-----------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Searches when focus leaves the search box. An empty box does not reload, so clearing the
    ''' text keeps the last result until Browse or a category change.
    ''' </summary>
    Private Sub TxtSchCode_Validating(sender As Object, e As CancelEventArgs) Handles TxtSchCode.Validating

        '--------------------------------------------------------------------------------------------
        ' Search Database for corresponding labour code.
        '
        Dim cSearchLabCode As String

        cSearchLabCode = TxtSchCode.Text.ToString.Trim

        If cSearchLabCode.ToString.Length > 0 Then
            Call OpenDatabases(cSearchLabCode.ToString)
        End If
        '
        '--------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Moves the grid's current row to the row whose first column matches cCode, after trimming and
    ''' ignoring case. If there is no match, it stays on the current row.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)

        '-------------------------------------------------------------------------------------------
        '
        Dim iTotalRows As Integer = DbGLab.Splits(0).Rows.Count
        If iTotalRows > 0 Then
            Dim iCurrentPos As Integer = DbGLab.Row
            ' The scan is circular and starts after the current row. With 5 rows and current row 3
            ' it checks 4, 0, 1, 2 and stops at 3, which is never compared, though it is where the
            ' scan ends anyway.
            Dim iNextPos As Integer = (iCurrentPos + 1) Mod iTotalRows
            ' With a single row, iNextPos equals iCurrentPos at once, so the loop is skipped and
            ' row 0 is kept.
            While iNextPos <> iCurrentPos
                If DbGLab(iNextPos, 0).ToString.ToString.Trim = cCode.ToString.Trim Then
                    Exit While
                End If
                iNextPos = (iNextPos + 1) Mod iTotalRows
            End While
            DbGLab.Row = iNextPos
        End If
        '
        '------------------------------------------------------------------------------------------
        '
    End Sub

    Private Sub DbGLab_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGLab.ColMove
        lColChg = True
    End Sub

    Private Sub DbGLab_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGLab.ColResize
        lColChg = True
    End Sub

    ''' <summary>
    ''' Works because the MouseUp of the first click runs before DoubleClick and sets lDClick. The
    ''' flag is cleared afterwards so a stale value cannot open the editor later.
    ''' </summary>
    Private Sub DbGLab_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGLab.DoubleClick

        '------------------------------------------------
        '
        If lDClick Then
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
        '
        '------------------------------------------------
        '
    End Sub

    Private Sub DbGLab_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGLab.KeyDown

        '----------------------------------------------
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
        '----------------------------------------------

    End Sub

    Private Sub DbGLab_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGLab.MouseUp

        '-----------------------------------------------------------------------------------
        If DbGLab.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
        '-----------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Any change of category text reloads the grid, unless lFirst marks the change as made by
    ''' code; the flag is cleared either way, so only one change is skipped.
    ''' </summary>
    Private Sub C1CCatCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1CCatCode.TextChanged

        '-------------------------------
        If Not lFirst Then
            OpenDatabases(" ")
        End If
        lFirst = False
        '-------------------------------

    End Sub

    ''' <summary>
    ''' Column index 5 shows the row's position instead of a stored value: e.Row is zero-based, so
    ''' the first row shows 1 and the tenth shows 10.
    ''' </summary>
    Private Sub DbGLab_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGLab.FormatText

        '-----------------------------------------------------------
        'Dynamically number the Rows of the Grid

        If e.ColIndex = 5 Then
            e.Value = CStr(e.Row + 1)
        End If

        '-----------------------------------------------------------
    End Sub

End Class
