' Maintains the list of parts linked to one labour rate code: a grid shows that code's LABPART
' rows, and a side panel edits one row at a time. OpenDatabases fills a DataSet by SQL and binds
' it to the grid. Each change of the current row reads the id from grid column 4 into nLabPartId,
' and LoadLabPartRec then fetches that record through the direct table TLPTable. Save and delete
' write to the table, recompute the PARTSATTACHED flag on LABOUR, and reload the grid. Load must
' open TLPTable and pad cLabNo before calling OpenDatabases, because OpenDatabases ends by calling
' LoadLabPartRec.
Imports System.ComponentModel
Imports System.Data.Common
Imports VistaDB.Provider
Imports VistaDB.DDA
Imports VistaDB.Diagnostic
Imports C1.Win.C1Input
Imports C1.Win.C1TrueDBGrid
Public Class LabPart
    ''' <summary>
    ''' Grid data source, replaced by a new DataSet on every OpenDatabases call.
    ''' </summary>
    Dim dsLabPart As DataSet
    ''' <summary>
    ''' Id of the record shown in the panel, read from grid column 4; set to 0 when the grid has no
    ''' current row.
    ''' </summary>
    Dim nLabPartId As Long
    Dim cLabNo, cLabSpell As String
    ''' <summary>
    ''' lNewLabPart is true from Add until Save or Cancel. lDClick is set by MouseUp over the grid's
    ''' data area. lAddErr is set by part-code validation and blocks Save.
    ''' </summary>
    Dim lNewLabPart, lDClick, lAddErr As Boolean
    ''' <summary>
    ''' Direct table handle, opened in Load and closed in FormClosing, used for Find, Insert, Post
    ''' and Unlock.
    ''' </summary>
    Dim TLPTable As IVistaDBTable

    ''' <summary>
    ''' Stores the code trimmed and uppercased; Load later pads it to 20 characters for queries.
    ''' </summary>
    Public Sub New(cLab As String)
        InitializeComponent()
        cLabNo = cLab.ToString.Trim.ToUpper
    End Sub
    ''' <summary>
    ''' Shows the part lookup seeded with the current text and passes the choice back through the
    ''' shared iStrData. On anything other than OK the box keeps its text.
    ''' </summary>
    Private Sub LookPartNo()
        iStrData = " "
        Dim LookParts As New LookParts(TxtPartNo.Text.ToString)
        If LookParts.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtPartNo.Text = iStrData.ToString
        End If
        LookParts.Dispose()
    End Sub
    Private Sub OpenDatabases()
        Dim lRetry As Boolean = True
        Dim cSQLCmd As String

        ' cLabNo is already padded to 20 characters by Load when this runs, so the WHERE matches
        ' the stored padded key.
        cSQLCmd = "SELECT * FROM LABPART " & _
                  "WHERE LABNO = " & PrepareStr(cLabNo.ToString)
        cSQLCmd = cSQLCmd.ToString & _
                  " ORDER BY PARTNO"
        ' Retries until the fill succeeds. Each failure shows the SQL error and then runs the same
        ' query again on Retry; Cancel leaves the loop without the list.
        While lRetry
            Try
                Dim LabPartCMD As New VistaDBDataAdapter()
                LabPartCMD.SelectCommand = New VistaDBCommand(cSQLCmd.ToString, TConn)
                dsLabPart = New DataSet

                LabPartCMD.Fill(dsLabPart, "LABPART")
                ' Rebinding drops the previous list, and the grid's current row then decides which
                ' record the panel shows.
                DbGLabPart.SetDataBinding(dsLabPart, "LABPART", True)
                lRetry = False
                LabPartCMD.Dispose()

                ' A negative bookmark means no rows. LoadLabPartRec then looks up id 0 and clears
                ' the panel when that finds nothing.
                If DbGLabPart.Bookmark < 0 Then
                    nLabPartId = 0
                    LoadLabPartRec()
                Else
                    ' Val turns the cell text into a number, e.g. "17" gives 17, which
                    ' LoadLabPartRec uses as the LABPARTID key.
                    nLabPartId = Val(DbGLabPart(DbGLabPart.Bookmark, 4))
                    LoadLabPartRec()
                End If
            Catch ex As Exception
                ' cLabSpell is set in Load before the first OpenDatabases call, so the caption can
                ' use it here.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, cLabSpell.ToString.Trim & _
                       " - Parts Included Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lRetry = False
                End If
            End Try
        End While
    End Sub
    ''' <summary>
    ''' True puts the form in edit mode: the grid and list buttons are locked, Save and Cancel
    ''' appear, and the input fields open. False reverses this. ChkPriceIncluded is not touched
    ''' here.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnAdd.Enabled = Not lSet
        BtnEdit.Enabled = Not lSet
        BtnDelete.Enabled = Not lSet
        BtnExit.Enabled = Not lSet
        DbGLabPart.Enabled = Not lSet
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet

        TxtPartNo.Enabled = lSet
        TxtNotes.Enabled = lSet
        C1NQty.Enabled = lSet
    End Sub
    ''' <summary>
    ''' In add mode it blanks the panel with defaults of quantity 0 and price included. Otherwise it
    ''' finds nLabPartId on the LABPART_LABPARTID index and copies the fields, and a miss blanks the
    ''' panel the same way.
    ''' </summary>
    Private Sub LoadLabPartRec()
        Dim cPartNo As String
        LblPart.ResetText()
        If lNewLabPart Then
            TxtNotes.Clear()
            TxtPartNo.Text = ""
            C1NQty.Value = 0
            ChkPriceIncluded.Checked = True
            TxtPartNo.Focus()
        Else
            If TLPTable.Find("LABPARTID:" & nLabPartId, "LABPART_LABPARTID", False, False) Then
                cPartNo = GetStrData(TLPTable, "PartNo").ToString.Trim
                TxtPartNo.Text = cPartNo.ToString.Trim
                TxtNotes.Text = GetStrData(TLPTable, "Notes").ToString.Trim
                C1NQty.Value = GetInt64Data(TLPTable, "Qty")
                ChkPriceIncluded.Checked = GetBooleanData(TLPTable, "PriceIncluded")
                ' The part code is padded to 20 characters before the description lookup, the same
                ' width used for the PARTNO keys in validation.
                cPartNo = FillInSpace(cPartNo.ToString, 20)
                LblPart.Text = ReturnNameOrDecription("PARTS", "PARTNO", cPartNo.ToString, "DESCRIPT", "").ToString.Trim
            Else
                TxtNotes.Clear()
                TxtPartNo.Text = ""
                C1NQty.Value = 0
                ChkPriceIncluded.Checked = True
                TxtPartNo.Focus()
            End If
        End If
    End Sub
    Private Sub LabPart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Releases the grid data and the direct table handle opened in Load.
        dsLabPart.Dispose()
        nLabPartId = Nothing
        cLabNo = Nothing
        lNewLabPart = Nothing
        lDClick = Nothing
        lAddErr = Nothing

        TLPTable.Close()
        TLPTable.Dispose()
        GC.Collect()
    End Sub
    Private Sub LabPart_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter acts as Tab, and suppressing the key stops the focused control from also handling
        ' it.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub LabPart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The table must be open before OpenDatabases, since its LoadLabPartRec call uses
        ' TLPTable.Find.
        TLPTable = OpenOneFile("LABPART")

        ToolTip.SetToolTip(TxtPartNo, "Enter Part Code to add to Labour Rate Code. Press F5 or Double Click to Browse.")
        ToolTip.SetToolTip(C1NQty, "Enter Quantity to add to Invoice or Work Order")
        ToolTip.SetToolTip(TxtNotes, "Enter Notes or comments for this line")
        ToolTip.SetToolTip(ChkPriceIncluded, "CHECK - Parts Price will not be charged on Part when added to Invoice or Work Order. Check means price is already included in Labour Rate Code")
        ToolTip.SetToolTip(BtnAdd, "Add Part item to list")
        ToolTip.SetToolTip(BtnEdit, "Edit (Modify) Line highlighted")
        ToolTip.SetToolTip(BtnDelete, "Delete (Remove) Line highlighted")
        ToolTip.SetToolTip(BtnSave, "Save record added or modified")
        ToolTip.SetToolTip(BtnCancel, "Cancel changes or addition")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Parts to Include in Labor Rates Code Screen")

        cLabSpell = "Labour"
        ' US settings switch the wording to "Labor" in the title, captions and tooltips.
        If RetIsItUS() Then
            cLabSpell = "Labor"
            Me.Text = "Parts to Include in Labor Rates Code"
            ChkPriceIncluded.Text = "Sale Price is Included in Labor Rate"
            DbGLabPart.Caption = "Parts Included in Labor Rate Code"
            ToolTip.SetToolTip(BtnExit, "Close and Exit Parts to Include in Labor Rates Code Screen")
            ToolTip.SetToolTip(TxtPartNo, "Enter Part Code to add to Labor Rate Code. Press F5 or Double Click to Browse.")
            ToolTip.SetToolTip(ChkPriceIncluded, "CHECK - Parts Price will not be charged on Part when added to Invoice or Work Order. Check means price is already included in Labor Rate Code")
        End If
        ' The label shows the unpadded code, while cLabNo is padded to 20 characters for every
        ' later query.
        LblLabNo.Text = cLabNo.ToString.Trim
        cLabNo = cLabNo.ToString.Trim
        cLabNo = FillInSpace(cLabNo.ToString, 20)
        TxtPartNo.CharacterCasing = CharacterCasing.Upper

        lDClick = False
        lAddErr = False
        BtnSet(False)
        OpenDatabases()
        DbGLabPart.FilterBar = True
        SetFilterEscapeChar(DbGLabPart)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        ' After the write-access check it enters edit mode with a blank panel; the part code is
        ' then checked by TxtPartNo_Validating.
        If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
            BtnSet(True)
            lNewLabPart = True
            lAddErr = False
            LoadLabPartRec()
            TxtPartNo.Focus()
        End If
    End Sub
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Leaves add mode and reloads nLabPartId from the table, which discards any unsaved panel
        ' edits.
        lNewLabPart = False
        LoadLabPartRec()
        BtnSet(False)
    End Sub
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        Dim cCode As String
        Dim nCode As Long

        lNewLabPart = False
        If DbGLabPart.Bookmark >= 0 Then
            If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
                ' Add, edit and delete all pass the same ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") check first.
                If MsgBox("Delete Part linked to " & cLabSpell.ToString & _
                          " Rates Code list Record Selected?", _
                          MsgBoxStyle.YesNo, "Delete Part Code linked to " & _
                          cLabSpell.ToString & " Rate Code List") = MsgBoxResult.Yes Then

                    ' The id comes from column 4 of the highlighted row, the same column the other
                    ' handlers read.
                    cCode = DbGLabPart(DbGLabPart.Bookmark, 4).ToString
                    nCode = Val(cCode.ToString)
                    DeleteInt64RecordFromTable("LABPART", "LABPARTID", nCode)
                    ' Runs after the delete so the LABOUR flag reflects whether any parts are left
                    ' for this code.
                    UpdateLabourPriceInc()
                    OpenDatabases()
                    ' After reloading, the panel follows whichever row the new grid makes current,
                    ' or clears when the list is empty.
                    If DbGLabPart.Bookmark < 0 Then
                        nLabPartId = 0
                        LoadLabPartRec()
                    Else
                        nLabPartId = Val(DbGLabPart(DbGLabPart.Bookmark, 4))
                        LoadLabPartRec()
                    End If
                    MsgBox("Part Code linked to " & cLabSpell.ToString & _
                           " Rates Code List Record Deleted!", MsgBoxStyle.Critical, _
                           "Delete Part Code linked to " & cLabSpell.ToString & _
                           " Rate Code List")
                End If
                ' Runs whether or not the user confirmed, so the form always returns to browse
                ' mode here.
                BtnSet(False)
            End If
        End If
    End Sub
    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        lNewLabPart = False
        If DbGLabPart.Bookmark >= 0 Then
            ' The id is taken before the access check, so a denied check still changes nLabPartId
            ' but leaves the panel as it was.
            nLabPartId = Val(DbGLabPart(DbGLabPart.Bookmark, 4))
            If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
                LoadLabPartRec()
                BtnSet(True)
                TxtPartNo.Focus()
            End If
        End If
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown as a dialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim nLbrPartId As Long

        ' Checks run in order: first the part-code error flag from validation, then a quantity
        ' above zero. Either failure keeps edit mode open.
        If lAddErr Then
            MsgBox("Error in Part Code Entered.  Please Re-Enter Part Code", MsgBoxStyle.Critical, _
                   "Add Part Code to " & cLabSpell.ToString & " Rate Code Record")
        Else
            If C1NQty.Value <= 0 Then
                MsgBox("Quantity required.  Please Re-Enter Quantity", MsgBoxStyle.Critical, _
                       "Quantity Validation")
            Else
                nLbrPartId = nLabPartId

                If lNewLabPart Then
                    ' A new row gets the next id, the label code and all four tax flags False.
                    ' nLabPartId takes the new id so later reloads show this row.
                    nLbrPartId = ReturnNextInt64Id("LABPART", "LABPARTID")
                    TLPTable.Insert()
                    TLPTable.PutInt64("LabPartId", nLbrPartId)
                    TLPTable.PutString("LabNo", cLabNo.ToString.Trim)
                    TLPTable.PutBoolean("ChgPst", False)
                    TLPTable.PutBoolean("ChgGst", False)
                    TLPTable.PutBoolean("ChgOtherTax1", False)
                    TLPTable.PutBoolean("ChgOtherTax2", False)
                    nLabPartId = nLbrPartId
                Else
                    ' An existing row must be found and then locked. Either failure exits before
                    ' any field is written.
                    If TLPTable.Find("LABPARTID:" & nLabPartId, "LABPART_LABPARTID", False, False) Then
                        If LockRecord(TLPTable, "Parts List by " & cLabSpell.ToString & " Rate Code") Then
                        Else
                            MsgBox("Part List by " & cLabSpell.ToString & " Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Part list by " & cLabSpell.ToString & " Rates Code Record")
                            Exit Sub
                        End If
                    Else
                        MsgBox(cLabSpell.ToString & " - Part record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Part List Record")
                        Exit Sub
                    End If
                End If
                ' Fields shared by add and edit are written here, then Post stores the row and
                ' Unlock releases it by its row id.
                TLPTable.PutString("PartNo", TxtPartNo.Text.ToString.Trim.ToUpper)
                TLPTable.PutString("Notes", TxtNotes.Text.ToString)
                TLPTable.PutInt64("Qty", C1NQty.Value)
                TLPTable.PutBoolean("PriceIncluded", ChkPriceIncluded.Checked)
                TLPTable.PutString("UserId", iUserId.ToString.Trim)
                TLPTable.PutDateTime("ChgDate", Now())
                TLPTable.Post()
                TLPTable.Unlock(TLPTable.CurrentRow.RowId)

                BtnSet(False)
                lNewLabPart = False
                ' The flag is recomputed before the grid is reloaded, and HighlightRec then moves
                ' the grid to the saved id.
                UpdateLabourPriceInc()
                OpenDatabases()
                HighlightRec(nLbrPartId)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets LABOUR.PARTSATTACHED for this code to whether any LABPART row with the same code
    ''' exists, and only when the LABOUR record exists. Re-padding cLabNo gives the same value each
    ''' time. Joining the Boolean into the SQL writes it as True or False. An error is shown once
    ''' and not retried.
    ''' </summary>
    Private Sub UpdateLabourPriceInc()
        Dim cSQLCmd As String
        Dim lPartsAttached As Boolean

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Hand
        cLabNo = cLabNo.ToString.Trim.ToUpper
        cLabNo = FillInSpace(cLabNo.ToString, 20)
        If CheckIfRecordExists("LABOUR", "LABNO", "", "", cLabNo.ToString, "", "") Then
            lPartsAttached = False
            If CheckIfRecordExists("LABPART", "LABNO", "", "", cLabNo.ToString, "", "") Then
                lPartsAttached = True
            End If
            Try
                Dim UpdateCMD As New VistaDBDataAdapter()
                cSQLCmd = "UPDATE LABOUR SET" & _
                          " PARTSATTACHED = " & lPartsAttached & _
                          " WHERE LABNO = " & PrepareStr(cLabNo.ToString)
                UpdateCMD.UpdateCommand = New VistaDBCommand(cSQLCmd.ToString, TConn)
                UpdateCMD.UpdateCommand.ExecuteNonQuery()
                UpdateCMD.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Labour Database Connection - SQL Error")
            End Try
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Filtering can change the current row, so the panel is reloaded from the new row, or cleared
    ''' when none remain.
    ''' </summary>
    Private Sub DbGLabPart_AfterFilter(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGLabPart.AfterFilter
        If DbGLabPart.Bookmark < 0 Then
            nLabPartId = 0
            LoadLabPartRec()
        Else
            nLabPartId = Val(DbGLabPart(DbGLabPart.Bookmark, 4))
            LoadLabPartRec()
        End If
    End Sub
    ''' <summary>
    ''' Same reload as after a filter, since sorting moves which record is current.
    ''' </summary>
    Private Sub DbGLabPart_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGLabPart.AfterSort
        If DbGLabPart.Bookmark < 0 Then
            nLabPartId = 0
            LoadLabPartRec()
        Else
            nLabPartId = Val(DbGLabPart(DbGLabPart.Bookmark, 4))
            LoadLabPartRec()
        End If
    End Sub
    Private Sub DbGLabPart_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DbGLabPart.DoubleClick
        ' A double click closes the form only when the preceding MouseUp was over data cells, not
        ' headers or the filter bar. The flag is reset after each double click.
        If lDClick = True Then
            Call BtnExit_Click(sender, e)
        End If
        lDClick = False
    End Sub
    Private Sub DbGLabPart_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGLabPart.MouseUp
        Dim pnt As C1.Win.C1TrueDBGrid.PointAtEnum

        pnt = DbGLabPart.PointAt(e.X, e.Y)
        ' Records where the button was released, for the DoubleClick handler that follows.
        If pnt = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    Private Sub DbGLabPart_RowColChange(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGLabPart.RowColChange
        Dim nOldRowNumber, nNewRowNumber As Integer

        nOldRowNumber = e.LastRow
        nNewRowNumber = DbGLabPart.Row
        If DbGLabPart.Bookmark < 0 Then
            nLabPartId = 0
            LoadLabPartRec()
        Else
            ' Only a change of row reloads the panel; moving between columns of the same row does
            ' not.
            If nNewRowNumber <> nOldRowNumber Then
                nLabPartId = Val(DbGLabPart(DbGLabPart.Bookmark, 4))
                LoadLabPartRec()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Searches rows in a circle starting after the current row, wrapping with Mod, until column 4
    ''' equals nCode or the search returns to the start. For example, with 5 rows and row 3 current
    ''' it checks 4, 0, 1 and 2, then stops on 3. When nothing matches, the start row stays
    ''' selected.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim nLastRow, nStartRow, nCurrentRow As Integer

        nLastRow = DbGLabPart.Splits(0).Rows.Count
        If nLastRow <= 0 Then Exit Sub
        nStartRow = DbGLabPart.Row
        nCurrentRow = (nStartRow + 1) Mod nLastRow
        While (nCurrentRow <> nStartRow)
            If CLng(Val(DbGLabPart(nCurrentRow, 4))) = nCode Then
                Exit While
            End If
            nCurrentRow = (nCurrentRow + 1) Mod nLastRow
        End While
        DbGLabPart.Row = nCurrentRow
    End Sub
    Private Sub TxtPartNo_DoubleClick(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles TxtPartNo.DoubleClick
        Call LookPartNo()
    End Sub
    Private Sub TxtPartNo_KeyDown(ByVal sender As System.Object, _
                                  ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPartNo.KeyDown
        ' F5 opens the same part lookup as a double click, and Handled stops the key going
        ' further.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            Call LookPartNo()
        End If
    End Sub
    ''' <summary>
    ''' A blank code shows a message and sets lAddErr but lets focus leave. An unknown code is
    ''' cleared and cancels, which keeps focus in the box. A known code that is already in this list
    ''' shows a message, is cleared and sets lAddErr, but focus may leave.
    ''' </summary>
    Private Sub TxtPartNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPartNo.Validating
        Dim cPartNo, cPartDesc As String

        cPartNo = TxtPartNo.Text.ToString.Trim.ToUpper
        LblPart.ResetText()
        lAddErr = False
        If cPartNo.ToString.Trim.Length > 0 Then
            cPartNo = FillInSpace(cPartNo.ToString, 20)
            cPartDesc = ValidateIDReturnNameOrDecription("PARTS", "PARTNO", _
                                                         cPartNo.ToString, _
                                                         "DESCRIPT", "").ToString.Trim
            If cPartDesc.ToString.Trim.Length > 0 Then
                LblPart.Text = cPartDesc.ToString.Trim
                ' The duplicate check uses the padded part code, so it matches the stored PARTNO
                ' keys.
                If CheckIfLabPartExists(cLabNo.ToString, cPartNo.ToString) Then
                    MsgBox("Part Code already in " & cLabSpell.ToString & " list", _
                           MsgBoxStyle.Critical, _
                           "Part Code duplication in " & cLabSpell.ToString & " List")
                    lAddErr = True
                    LblPart.ResetText()
                    TxtPartNo.Clear()
                End If
            Else
                lAddErr = True
                MsgBox("Part Code NOT on file. Please Enter a Part Code in Inventory!", _
                       MsgBoxStyle.Critical, _
                       "Part Code Validation")
                TxtPartNo.Clear()
                e.Cancel = True
            End If
        Else
            MsgBox("Blank Part Code. Please Enter a Part Code. Required!", MsgBoxStyle.Critical, "Part Code Validation")
            lAddErr = True
        End If
    End Sub
    Private Sub DbGLabPart_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGLabPart.FormatText
        ' Column 5 shows a 1-based line number, so grid row 0 displays 1.
        If e.ColIndex = 5 Then
            e.Value = e.Row + 1
        End If
    End Sub
    ''' <summary>
    ''' Returns True when another LABPART row has the same padded labour and part codes. When
    ''' editing an existing record, with nLabPartId above 0 and not in add mode, a row with the
    ''' record's own id does not count. In add mode any match counts.
    ''' </summary>
    Private Function CheckIfLabPartExists(ByVal cLab As String, ByVal cPartNo As String) As Boolean
        Dim lRetry, lRecordFound As Boolean
        Dim ds As New DataSet
        Dim cSQLCmd As String
        Dim rec As Integer

        lRetry = True
        lRecordFound = False

        cLab = cLab.ToString.Trim
        cLab = FillInSpace(cLab.ToString, 20)
        cPartNo = cPartNo.ToString.Trim.ToUpper
        cPartNo = FillInSpace(cPartNo.ToString, 20)

        cSQLCmd = "SELECT LABNO, PARTNO, LABPARTID" & _
                  " FROM LABPART" & _
                  " WHERE LABNO = " & PrepareStr(cLab.ToString) & _
                  " AND PARTNO = " & PrepareStr(cPartNo.ToString)
        While lRetry
            Try
                Dim LabPartCMD As New VistaDBDataAdapter()
                LabPartCMD.SelectCommand = New VistaDBCommand(cSQLCmd.ToString, TConn)
                LabPartCMD.Fill(ds, "LABPART")
                lRetry = False
                LabPartCMD.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Labour Parts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lRetry = False
                    ' On Cancel an empty LABPART table is added, so the loop below sees no rows
                    ' and the function returns False.
                    If Not ds.Tables.Contains("LABPART") Then ds.Tables.Add("LABPART")
                End If
            End Try
        End While

        For rec = 0 To ds.Tables("LABPART").Rows.Count - 1
            If nLabPartId > 0 And Not lNewLabPart Then
                ' For example, editing id 17: a match with id 17 is the record itself and is
                ' ignored, while a match with id 23 counts as a duplicate.
                If Not nLabPartId = ds.Tables("LABPART").Rows(rec).Item("LABPARTID") Then
                    lRecordFound = True
                End If
            Else
                lRecordFound = True
            End If
        Next
        CheckIfLabPartExists = lRecordFound
        ds.Dispose()
    End Function
End Class
