' Edits the list of cross-reference parts linked to one part code. On load it opens the PARTS and
' CROSSPART tables and builds an in-memory CRPART table from the CROSSPART records for the part
' whose linked part is still found in PARTS. It fills a second grid by SQL with the other parts of
' the same category. Add and Remove change only the in-memory list. Save then deletes the
' CROSSPART records whose CROSSID is no longer listed and inserts rows with CROSSID 0 as new
' records. Option Compare Text makes the plain string comparisons below case-insensitive.
Option Compare Text

Imports VistaDB.DDA
Imports System.Windows.Forms
Imports C1.Win.C1TrueDBGrid
Imports VistaDB.Provider
Imports VistaDB

Public Class FrmCrossPart

    ''' <summary>
    ''' Part whose cross references are edited. It is trimmed and upper-cased in the constructor,
    ''' then padded to 20 characters with FillInSpace before each indexed Find or SQL parameter, so
    ''' its padding depends on which method ran last.
    ''' </summary>
    Private cPartNo As String
    Private cCategory As String
    ''' <summary>
    ''' Holds the CRPART table that backs DBGCrossRef; created in CreateCrossRefTable and disposed
    ''' in FormClosing.
    ''' </summary>
    Private dsTSend As DataSet
    ''' <summary>
    ''' Set by MouseUp only when the pointer is over the data area; DoubleClick adds a part only
    ''' while it is True and then clears it.
    ''' </summary>
    Private lDClick As Boolean
    ''' <summary>
    ''' True only inside DbGPart_MouseDown; DbGPart_SelChange cancels any selection change raised
    ''' while it is False.
    ''' </summary>
    Private lChangingSelection As Boolean
    ''' <summary>
    ''' Same role as lChangingSelection for DBGCrossRef, set during its MouseDown and Shift+Up/Down
    ''' handling.
    ''' </summary>
    Private lChangingList As Boolean
    ''' <summary>
    ''' Both tables are opened in Load and closed in FormClosing; every lookup and save below needs
    ''' them open.
    ''' </summary>
    Private TINVENTORYTable As IVistaDBTable
    Private TCROSSTable As IVistaDBTable

    ''' <summary>
    ''' Both arguments must be non-Nothing, since ToString is called on them.
    ''' </summary>
    Public Sub New(ByVal cPNo As String, ByVal cCat As String)

        MyBase.New()
        InitializeComponent()

        cPartNo = cPNo.ToString.Trim.ToUpper
        cCategory = cCat.ToString.Trim.ToUpper

    End Sub

    ''' <summary>
    ''' CPARTNO is the unique primary key, so adding the same part twice would throw; BtnAdd checks
    ''' CheckForCrossDuplicates first. A CROSSID of 0 marks a row not yet saved. The tables must
    ''' already be open because this ends by loading the existing list.
    ''' </summary>
    Private Sub CreateCrossRefTable()

        Dim dtTSend As DataTable
        Dim dcTSend As DataColumn
        Dim apcTSend(1) As DataColumn

        dtTSend = New DataTable("CRPART")

        dcTSend = New DataColumn()
        dcTSend.DataType = System.Type.GetType("System.String")
        dcTSend.ColumnName = "CPARTNO"
        dcTSend.ReadOnly = False
        dcTSend.Unique = True
        dcTSend.MaxLength = 20
        dtTSend.Columns.Add(dcTSend)
        apcTSend(0) = dcTSend

        dcTSend = New DataColumn()
        dcTSend.DataType = System.Type.GetType("System.String")
        dcTSend.ColumnName = "DESCRIPT"
        dcTSend.ReadOnly = False
        dcTSend.Unique = False
        dcTSend.MaxLength = 200
        dtTSend.Columns.Add(dcTSend)

        dcTSend = New DataColumn()
        dcTSend.DataType = System.Type.GetType("System.String")
        dcTSend.ColumnName = "VENDOR"
        dcTSend.ReadOnly = False
        dcTSend.Unique = False
        dcTSend.MaxLength = 20
        dtTSend.Columns.Add(dcTSend)

        dcTSend = New DataColumn()
        dcTSend.DataType = System.Type.GetType("System.Int64")
        dcTSend.ColumnName = "QTY"
        dcTSend.ReadOnly = False
        dcTSend.Unique = False
        dtTSend.Columns.Add(dcTSend)

        dcTSend = New DataColumn()
        dcTSend.DataType = System.Type.GetType("System.Double")
        dcTSend.ColumnName = "PRICE"
        dcTSend.ReadOnly = False
        dcTSend.Unique = False
        dtTSend.Columns.Add(dcTSend)

        dcTSend = New DataColumn()
        dcTSend.DataType = System.Type.GetType("System.Int64")
        dcTSend.ColumnName = "CROSSID"
        dcTSend.ReadOnly = False
        dcTSend.Unique = False
        dtTSend.Columns.Add(dcTSend)

        ' The primary key is what lets RemoveRowByIndex use Rows.Contains and Rows.Find by part
        ' code.
        dtTSend.PrimaryKey = apcTSend
        dsTSend = New DataSet
        dsTSend.Tables.Add(dtTSend)
        dcTSend.Dispose()

        LoadInitialCrossList()

    End Sub

    ''' <summary>
    ''' Walks the CROSSPART_PARTNO index from the first record for the part and stops at the first
    ''' record for another part or at end of table. A record whose linked part is not found in PARTS
    ''' is left out of the list, so the next Save deletes it.
    ''' </summary>
    Private Sub LoadInitialCrossList()

        Dim cTempId As String

        cPartNo = cPartNo.ToString.Trim
        cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)

        TCROSSTable.ActiveIndex = "CROSSPART_PARTNO"
        TCROSSTable.First()
        If TCROSSTable.Find("PARTNO:" + SysFunc.PrepareStr(cPartNo.ToString), "CROSSPART_PARTNO", False, False) = True Then
            cPartNo = cPartNo.ToString.Trim
            cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
            ' Compares trimmed values because cPartNo is padded to 20 characters and the stored
            ' field may not be.
            While DBFOpen.GetStrData(TCROSSTable, "PartNo").ToString.Trim = cPartNo.ToString.Trim And TCROSSTable.EndOfTable = False

                cTempId = DBFOpen.GetStrData(TCROSSTable, "CPartNo").ToString.Trim
                cTempId = SysFunc.FillInSpace(cTempId.ToString, 20)

                ' Find positions TINVENTORYTable on the linked part; LoadCrossRefData reads its
                ' fields from that current row.
                If TINVENTORYTable.Find("PARTNO:" + SysFunc.PrepareStr(cTempId.ToString), "PARTS_PARTNO", False, False) = True Then
                    LoadCrossRefData(DBFOpen.GetInt64Data(TCROSSTable, "CrossId"))
                End If

                TCROSSTable.Next()

            End While

        End If

        ' Binding happens after all rows are added, so the grid shows the complete list.
        DBGCrossRef.SetDataBinding(dsTSend, "CRPART", True)
        DBGCrossRef.Refresh()

    End Sub

    ''' <summary>
    ''' Copies the fields of the current TINVENTORYTable row into a new CRPART row, so the caller
    ''' must position that table with Find first. nId is the stored CrossId for existing links, or 0
    ''' for a link added in this session.
    ''' </summary>
    Private Sub LoadCrossRefData(ByVal nId As Int64)

        Dim drTSend As DataRow

        drTSend = dsTSend.Tables("CRPART").NewRow()
        drTSend.Item("CROSSID") = nId
        drTSend.Item("CPARTNO") = DBFOpen.GetStrData(TINVENTORYTable, "PartNo").ToString
        drTSend.Item("DESCRIPT") = DBFOpen.GetStrData(TINVENTORYTable, "Descript").ToString.Trim
        drTSend.Item("VENDOR") = DBFOpen.GetStrData(TINVENTORYTable, "Vendor").ToString
        drTSend.Item("QTY") = DBFOpen.GetInt64Data(TINVENTORYTable, "Qty")
        drTSend.Item("PRICE") = DBFOpen.GetDoubleData(TINVENTORYTable, "PRICE")
        dsTSend.Tables("CRPART").Rows.Add(drTSend)

    End Sub

    ''' <summary>
    ''' Fills DbGPart with the parts of the same category, excluding the edited part itself, ordered
    ''' by PARTNO. PARTNO is the first selected column, which BtnAdd reads as column 0.
    ''' </summary>
    Private Sub OpenPartDatabases()

        Dim l_OK As Boolean = True
        Dim ds As New DataSet()
        Dim sql As String
        Dim da As VistaDBDataAdapter

        ' Both values are padded to 20 characters before being bound as @CATCODE and @PARTNO, the
        ' same width used for the table lookups.
        cCategory = SysFunc.FillInSpace(cCategory.ToString, 20)
        cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
        Dim sel_fields As String

        sel_fields = "PARTNO, DESCRIPT, FACTPARTNO, QTY, PRICE, PRICE3, CATCODE, MAKE, BARCODE, UNIT, LOCATION, VENDOR, QTYOUT, ACTIVE"
        sql = "SELECT " + sel_fields.ToString + " FROM PARTS WHERE CATCODE = @CATCODE AND PARTNO <> @PARTNO"

        sql = sql.ToString + " ORDER BY PARTNO"

        ' The loop ends after a successful fill or when the user cancels. Each failure shows the
        ' message and offers to try the same query again.
        Do While l_OK

            Try

                ' A new adapter and command are built on each attempt, so a retry reruns the whole
                ' query against SysVar.TConn.
                da = New VistaDBDataAdapter()
                da.SelectCommand = New VistaDBCommand(sql.ToString, SysVar.TConn)
                da.SelectCommand.Parameters.AddWithValue("@CATCODE", cCategory.ToString)
                da.SelectCommand.Parameters.AddWithValue("@PARTNO", cPartNo.ToString)
                da.Fill(ds, "PARTS")
                DbGPart.SetDataBinding(ds, "PARTS", True)
                l_OK = False
                da.Dispose()

            Catch SqlException As System.Exception

                If MsgBox(SqlException.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Inventory Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    l_OK = False
                End If

            End Try

        Loop

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Releases the in-memory list and closes both tables opened in Load.
    ''' </summary>
    Private Sub FrmCrossPart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        dsTSend.Dispose()
        cPartNo = Nothing
        lDClick = False
        lChangingSelection = False
        lChangingList = False
        TINVENTORYTable.Close()
        TINVENTORYTable.Dispose()
        TCROSSTable.Close()
        TCROSSTable.Dispose()
        GC.Collect()

    End Sub

    ''' <summary>
    ''' Enter acts as Tab everywhere except the part grid, where DbGPart_KeyDown treats Enter as
    ''' Add.
    ''' </summary>
    Private Sub FrmCrossPart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter AndAlso Not DbGPart.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' The tables must be opened before CreateCrossRefTable, because it reads CROSSPART and PARTS
    ''' to build the initial list.
    ''' </summary>
    Private Sub FrmCrossPart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TINVENTORYTable = DBFOpen.OpenOneFile("PARTS")
        TCROSSTable = DBFOpen.OpenOneFile("CROSSPART")
        ToolTip.SetToolTip(DbGPart, "Parts list to select Inventory Item to add to Cross Reference")
        ToolTip.SetToolTip(DBGCrossRef, "Cross Reference List to Part Code")
        ToolTip.SetToolTip(BtnAdd, "Add highlighted Part Code from Part Code list to Cross Reference List")
        ToolTip.SetToolTip(BtnRemove, "Remove Highlighted Part Code from Cross Reference List")
        ToolTip.SetToolTip(BtnSave, "Save Cross Reference List")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Parts Cross Reference Screen")
        lChangingSelection = False
        lChangingList = False
        CreateCrossRefTable()
        lDClick = False
        LblPart.ResetText()
        cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)

        ' The label shows the part's vendor and description only when the part is found in PARTS;
        ' otherwise it stays empty.
        If TINVENTORYTable.Find("PARTNO:" + SysFunc.PrepareStr(cPartNo.ToString), "PARTS_PARTNO", False, False) = True Then
            LblPart.Text = "Add Cross Reference to Part Code: " + cPartNo.ToString.Trim + "   VENDOR: " + DBFOpen.GetStrData(TINVENTORYTable, "Vendor").ToString.Trim + "   " + DBFOpen.GetStrData(TINVENTORYTable, "Descript").ToString.Trim

        End If
        OpenPartDatabases()
        DbGPart.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGPart)
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Adds the highlighted part-list row to the in-memory list only; nothing is written until
    ''' Save. All buttons and both grids are disabled during the work and re-enabled afterwards.
    ''' </summary>
    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.Click

        Dim cTempId As String
        Dim lOKToAdd As Boolean

        If DbGPart.Bookmark >= 0 Then

            Cursor.Current = Cursors.WaitCursor

            BtnAdd.Enabled = False
            BtnRemove.Enabled = False
            BtnExit.Enabled = False
            BtnSave.Enabled = False
            DBGCrossRef.Enabled = False
            DbGPart.Enabled = False

            ' Column 0 is PARTNO, the first column in the query's select list.
            cTempId = DbGPart(DbGPart.Bookmark, 0).ToString.Trim
            cTempId = SysFunc.FillInSpace(cTempId.ToString, 20)

            If cTempId.ToString.Trim.Length > 0 Then

                ' Rejects linking a part to itself, although the query already leaves that part
                ' out of the list.
                If cTempId.ToString.Trim.ToUpper = cPartNo.ToString.Trim.ToUpper Then

                    MsgBox("Part Code same as the Cross Reference Part Code Selected.", MsgBoxStyle.Critical, "Part Code Validation")

                Else

                    ' Find positions TINVENTORYTable on the chosen part, which LoadCrossRefData
                    ' then copies; a part not found is silently skipped.
                    If TINVENTORYTable.Find("PARTNO:" + SysFunc.PrepareStr(cTempId.ToString), "PARTS_PARTNO", False, False) = True Then

                        lOKToAdd = CheckForCrossDuplicates(cTempId.ToString)

                        If lOKToAdd Then
                            ' CROSSID 0 marks the row as new, so BtnSave inserts it as a CROSSPART
                            ' record.
                            LoadCrossRefData(0)
                            DBGCrossRef.SetDataBinding(dsTSend, "CRPART", True)
                            DBGCrossRef.Refresh()
                        End If

                    End If

                End If

            End If

            BtnAdd.Enabled = True
            BtnRemove.Enabled = True
            BtnSave.Enabled = True
            BtnExit.Enabled = True
            DbGPart.Enabled = True
            DBGCrossRef.Enabled = True

            Cursor.Current = Cursors.Default

        End If

    End Sub
    ''' <summary>
    ''' Scans column 0 (CPARTNO) of every row in the cross-reference grid and returns False at the
    ''' first trimmed match. With an empty grid nRowSize becomes -1, the loop is skipped and the
    ''' result is True; with 3 rows ctr runs 0 to 2.
    ''' </summary>
    Private Function CheckForCrossDuplicates(ByVal cId As String) As Boolean

        Dim ctr As Integer
        Dim nRowSize As Integer
        Dim lOKToAdd As Boolean

        nRowSize = DBGCrossRef.Splits(0).Rows.Count
        lOKToAdd = True
        nRowSize = nRowSize - 1

        If nRowSize >= 0 Then

            For ctr = 0 To nRowSize

                If cId.ToString.Trim = DBGCrossRef(ctr, 0).ToString.Trim Then
                    lOKToAdd = False
                    Exit For
                End If

            Next ctr
        End If

        CheckForCrossDuplicates = lOKToAdd

    End Function

    ''' <summary>
    ''' Closes the form without saving, so adds and removals in the list are discarded.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Removes the highlighted row from the in-memory list only; the stored record is deleted at
    ''' Save, when its CROSSID no longer appears in the list.
    ''' </summary>
    Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemove.Click

        Dim cTempId As String

        If DBGCrossRef.Bookmark >= 0 Then

            Cursor.Current = Cursors.WaitCursor

            BtnAdd.Enabled = False
            BtnRemove.Enabled = False
            BtnExit.Enabled = False
            BtnSave.Enabled = False
            DBGCrossRef.Enabled = False
            DbGPart.Enabled = False

            cTempId = DBGCrossRef(DBGCrossRef.Bookmark, 0).ToString.Trim

            If cTempId.ToString.Trim.Length > 0 Then
                RemoveRowByIndex(cTempId.ToString)
            End If

            BtnAdd.Enabled = True
            BtnRemove.Enabled = True
            BtnSave.Enabled = True
            BtnExit.Enabled = True
            DbGPart.Enabled = True
            DBGCrossRef.Enabled = True
            DBGCrossRef.Refresh()

            Cursor.Current = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Contains and Find search the primary key CPARTNO, so cId must be a part code. Remove takes
    ''' the row out of the collection outright, which is why Save detects removed links by a missing
    ''' CROSSID rather than by row state.
    ''' </summary>
    Private Sub RemoveRowByIndex(ByVal cId As String)

        Dim drTSend As DataRow
        Dim dRC As DataRowCollection
        dRC = dsTSend.Tables("CRPART").Rows
        ' (!Note) PK must be in a list in the order defined to match!
        If dRC.Contains(cId.ToString) = True Then
            drTSend = dRC.Find(cId.ToString.Trim)
            ' remove the row from the collection
            dRC.Remove(drTSend)
            ' commit the change
            dsTSend.Tables("CRPART").AcceptChanges()
        End If

    End Sub

    ''' <summary>
    ''' With at least one listed row it asks first, deletes the stored links that are no longer
    ''' listed, then inserts the new rows. With an empty list it deletes every stored link for the
    ''' part without asking. The form closes with OK in both cases, including when the user answers
    ''' No.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        Dim drTSend As DataRow
        Dim nCnt As Integer
        Dim nCId As Int64
        Dim lRecFound As Boolean

        nCnt = 0

        For Each drTSend In dsTSend.Tables("CRPART").Rows
            nCnt = nCnt + 1
        Next drTSend

        If nCnt >= 1 Then

            If MsgBox("Save Cross Reference List?", MsgBoxStyle.YesNo, "Save Cross Reference List") = MsgBoxResult.Yes Then

                cPartNo = cPartNo.ToString.Trim
                cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)

                TCROSSTable.ActiveIndex = "CROSSPART_PARTNO"

                If TCROSSTable.Find("PARTNO:" + SysFunc.PrepareStr(cPartNo.ToString), "CROSSPART_PARTNO", False, False) = True Then

                    ' After a successful delete the loop does not call Next, so the next test
                    ' reads whatever record the table is on after Delete and Post.
                    While DBFOpen.GetStrData(TCROSSTable, "PartNo").ToString.Trim = cPartNo.ToString.Trim And TCROSSTable.EndOfTable = False

                        nCId = DBFOpen.GetInt64Data(TCROSSTable, "CrossId")
                        lRecFound = True

                        For Each drTSend In dsTSend.Tables("CRPART").Rows

                            ' Example: stored CrossIds 5 and 7, listed rows with CROSSID 5 and 0.
                            ' Record 5 is kept, record 7 is deleted, and the row with 0 is
                            ' inserted below with a new id.
                            If drTSend("CROSSID") = nCId Then
                                lRecFound = False
                                Exit For
                            End If

                        Next drTSend

                        ' When the lock fails, the record is not deleted and the loop moves on
                        ' to the next record.
                        If lRecFound Then
                            If DBFOpen.LockRecord(TCROSSTable, "Parts Cross Reference Record") = True Then
                                TCROSSTable.Delete()
                                TCROSSTable.Post()
                                TCROSSTable.Unlock(TCROSSTable.CurrentRow.RowId)
                            Else
                                TCROSSTable.Next()
                            End If
                        Else
                            TCROSSTable.Next()
                        End If

                    End While

                End If

                For Each drTSend In dsTSend.Tables("CRPART").Rows

                    ' Only rows added in this session have CROSSID 0; loaded rows keep their
                    ' stored id and are not written again.
                    If drTSend("CROSSID") = 0 Then

                        ' Each new record gets the next CROSSID from ReturnNextInt64Id, which the
                        ' delete pass above then matches on later saves.
                        nCId = SysFunc.ReturnNextInt64Id("CROSSPART", "CROSSID")
                        TCROSSTable.Insert()
                        ' The part codes are written trimmed, while the lookups above search with
                        ' values padded to 20 characters.
                        TCROSSTable.PutString("PartNo", cPartNo.ToString.Trim)
                        TCROSSTable.PutString("CPartNo", drTSend("CPARTNO").ToString.Trim)
                        TCROSSTable.PutInt64("CrossId", nCId)
                        TCROSSTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
                        TCROSSTable.PutDateTime("ChgDate", Now())
                        TCROSSTable.Post()
                        TCROSSTable.Unlock(TCROSSTable.CurrentRow.RowId)

                    End If

                Next drTSend

            End If

        Else

            ' Empty list: every stored link for the part is removed.
            cPartNo = cPartNo.ToString.Trim
            cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)

            Dim l_OK As Boolean = True

            ' Each pass finds the first remaining record for the part and deletes it. The loop
            ' stops when Find fails or when a record cannot be locked.
            While l_OK

                ' Find restarts from the index each pass, so the first remaining record for the
                ' part is found until none is left.
                If TCROSSTable.Find("PARTNO:" + SysFunc.PrepareStr(cPartNo.ToString), "CROSSPART_PARTNO", False, False) = False Then
                    Exit While
                Else

                    If DBFOpen.LockRecord(TCROSSTable, "Parts Cross Reference Record") = True Then

                        TCROSSTable.Delete()
                        TCROSSTable.Post()
                        TCROSSTable.Unlock(TCROSSTable.CurrentRow.RowId)

                    Else
                        l_OK = False
                    End If

                End If

            End While

        End If

        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Double clicks add a part only when the preceding MouseUp was over the data area, so double
    ''' clicks on headers or the filter bar do nothing.
    ''' </summary>
    Private Sub DbGPart_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGPart.DoubleClick
        If lDClick = True Then
            BtnAdd_Click(sender, e)
        End If
        lDClick = False

    End Sub

    ''' <summary>
    ''' Enter in the part grid adds the highlighted row, matching the Add button.
    ''' </summary>
    Private Sub DbGPart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGPart.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnAdd_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Each click toggles the clicked row in or out of SelectedRows. The flag is raised only around
    ''' this change so that SelChange allows it.
    ''' </summary>
    Private Sub DbGPart_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGPart.MouseDown

        Dim nRow As Integer
        Dim nSelIndex As Integer

        'Set a flag to indicate a change in the selection.
        lChangingSelection = True
        'Get the underlying row of data.
        nRow = DbGPart.RowContaining(e.Y)

        If nRow <> -1 Then

            ' IndexOf returns the row's position in the selection, or -1 when the row is not
            ' selected.
            nSelIndex = DbGPart.SelectedRows.IndexOf(nRow)
            'If the row is already part of the selection,
            'remove it from the selection collection.
            If nSelIndex <> -1 Then
                DbGPart.SelectedRows.RemoveAt(nSelIndex)
            Else
                'Add the row to the selection collection.
                DbGPart.SelectedRows.Add(nRow)
            End If

        End If

        'Release the change flag.
        lChangingSelection = False

    End Sub

    Private Sub DbGPart_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGPart.MouseUp

        ' Records where the press ended, for the DoubleClick handler that follows.
        If DbGPart.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If

    End Sub

    ''' <summary>
    ''' Cancelling every selection change raised outside MouseDown means rows change selection only
    ''' through the toggle logic above.
    ''' </summary>
    Private Sub DbGPart_SelChange(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DbGPart.SelChange

        If lChangingSelection = False Then
            e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' Shift+Up or Shift+Down toggles the current row, read before the grid moves, in the
    ''' selection, under the lChangingList flag.
    ''' </summary>
    Private Sub DbGCrossRef_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DBGCrossRef.KeyDown

        Dim nRow As Integer
        Dim nSelIndex As Integer

        If e.Shift = True Then

            If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then

                'Set a flag to indicate a change in the selection.
                lChangingList = True
                'Get the underlying row of data.
                nRow = DBGCrossRef.Row

                If nRow <> -1 Then
                    nSelIndex = DBGCrossRef.SelectedRows.IndexOf(nRow)

                    'If the row is already part of the selection,
                    'remove it from the selection collection.
                    If nSelIndex <> -1 Then
                        DBGCrossRef.SelectedRows.RemoveAt(nSelIndex)
                    Else
                        'Add the row to the selection collection.
                        DBGCrossRef.SelectedRows.Add(nRow)
                    End If
                End If

                'Release the change flag.
                lChangingList = False

            End If

        End If

    End Sub

    ''' <summary>
    ''' Same click-to-toggle selection as DbGPart_MouseDown, applied to the cross-reference grid.
    ''' </summary>
    Private Sub DbGCrossRef_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DBGCrossRef.MouseDown
        Dim nRow As Integer
        Dim nSelIndex As Integer

        'Set a flag to indicate a change in the selection.
        lChangingList = True
        'Get the underlying row of data.
        nRow = DBGCrossRef.RowContaining(e.Y)

        If nRow <> -1 Then

            nSelIndex = DBGCrossRef.SelectedRows.IndexOf(nRow)
            'If the row is already part of the selection,
            'remove it from the selection collection.
            If nSelIndex <> -1 Then
                DBGCrossRef.SelectedRows.RemoveAt(nSelIndex)
            Else
                'Add the row to the selection collection.
                DBGCrossRef.SelectedRows.Add(nRow)
            End If
        End If

        'Release the change flag.
        lChangingList = False

    End Sub

    ''' <summary>
    ''' Allows selection changes only while lChangingList is raised by MouseDown or Shift+Up/Down.
    ''' </summary>
    Private Sub DbGCrossRef_SelChange(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DBGCrossRef.SelChange

        If lChangingList = False Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Column index 8 displays a 1-based row number instead of its value, for example row 0 shows
    ''' "1".
    ''' </summary>
    Private Sub DbGPart_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGPart.FormatText

        If e.ColIndex = 8 Then
            e.Value = CStr(e.Row + 1)
        End If

    End Sub

    ''' <summary>
    ''' Column index 6 of the cross-reference grid displays a 1-based row number in the same way.
    ''' </summary>
    Private Sub DBGCrossRef_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DBGCrossRef.FormatText

        If e.ColIndex = 6 Then
            e.Value = CStr(e.Row + 1)
        End If

    End Sub

End Class
