' Lets the user look up parts and pick one. Each search builds a SELECT over PARTS from one search
' box, or from the category combo when the box is blank, plus an optional active-only filter, then
' binds the result to the main grid. For the current main-grid row, a second grid is filled with
' cross-reference parts from CROSSPART joined to PARTS, and sorting, filtering or moving to
' another row reloads it. Selecting a part writes its number to SysVar.iStrData and sets
' DialogResult. Option Compare Text makes each string "=" below case-insensitive.
Option Compare Text
Imports VistaDB.Provider

Public Class LookParts
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Starting part number, set by the Friend constructor; Load runs it as the first PARTNO prefix
    ''' search.
    ''' </summary>
    Dim cPartNo As String
    ''' <summary>
    ''' Replaced on each successful OpenDatabases attempt and bound to DbGPart; disposed when the
    ''' form closes.
    ''' </summary>
    Dim dsPart As DataSet
    ''' <summary>
    ''' Set by MouseUp only when the pointer is over data cells; DoubleClick selects a part only
    ''' while it is True, so double-clicks on headers or the filter bar select nothing.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Set when a column of DbGPart is moved or resized; FormClosing reads it to decide whether to
    ''' offer saving the layout.
    ''' </summary>
    Dim lColChg As Boolean
    ''' <summary>
    ''' While True, the next C1CPartCat TextChanged is ignored and the flag is cleared. It is set
    ''' before selection changes made in code so they do not start an extra search.
    ''' </summary>
    Dim lFirst As Boolean
    ''' <summary>
    ''' Stays False until Load has finished, so category changes made during setup never run a
    ''' query.
    ''' </summary>
    Dim lOpened As Boolean
    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Keeps the given part number for Load's first search.
    ''' </summary>
    Friend Sub New(ByVal cCode As String)
        Me.New()
        cPartNo = cCode.ToString
    End Sub

    ''' <summary>
    ''' cWhich picks the column. PARTNO, FACTPARTNO and BARCODE get a prefix LIKE with a trailing %,
    ''' and VENDOR gets an exact match in the active-only branch. With blank search text, the
    ''' category combo decides the filter. Example: cSearch "ab1", cWhich "PARTNO", ChkActive
    ''' checked gives SELECT ... FROM PARTS WHERE PARTNO LIKE (PrepareStr of "AB1%") AND ACTIVE =
    ''' True ORDER BY PARTNO.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)
        Dim lTryAgain As Boolean = True
        Dim cSelStr, cOrder, cSelFields, cCode As String
        ' The category is read from the combo text now, but it is used only when the search text
        ' is blank.
        Dim cCatCode As String = C1CPartCat.Text.ToString.Trim
        cOrder = " ORDER BY PARTNO"
        Cursor.Current = Cursors.WaitCursor
        cSelFields = "PARTNO, DESCRIPT, FACTPARTNO, " &
            "QTY, PRICE, UNIT, MAKE, BARCODE, CATCODE, VENDOR"
        ' Trimming turns the " " passed by Browse, Add and Edit into an empty string, which sends
        ' those callers down the category path.
        cCode = cSearch.ToString.Trim.ToUpper
        ' Filter-bar text is cleared so an old filter is not applied to the newly loaded rows.
        ClearFilterBarText(DbGPart)
        ClearFilterBarText(DBGCrossPart)
        cSelStr = "SELECT " & cSelFields.ToString & " FROM PARTS"
        If ChkActive.Checked Then
            Dim cCSelStr As String = ""
            ' A VENDOR search is always an exact match on the whole code, even when that code is
            ' blank.
            If cWhich = "VENDOR" Then
                cCode = FillinSpace(cCode.ToString, 20)
                cCSelStr = " WHERE VENDOR = " & PrepareStr(cCode.ToString)
                cOrder = " ORDER BY PARTNO"
            Else
                ' A non-empty search with a cWhich not listed here adds no condition, so only the
                ' ACTIVE filter remains.
                If cCode.ToString.Trim.Length > 0 Then
                    If cWhich = "PARTNO" Then
                        cCode = cCode.ToString.Trim & "%"
                        cCSelStr = " WHERE PARTNO LIKE " & PrepareStr(cCode.ToString)
                        cOrder = " ORDER BY PARTNO"
                    End If
                    If cWhich = "FACTPARTNO" Then
                        cCode = cCode.ToString.Trim & "%"
                        cCSelStr = " WHERE FACTPARTNO LIKE " & PrepareStr(cCode.ToString)
                        cOrder = " ORDER BY FACTPARTNO"
                    End If
                    If cWhich = "BARCODE" Then
                        cCode = cCode.ToString.Trim & "%"
                        cCSelStr = " WHERE BARCODE LIKE " & PrepareStr(cCode.ToString)
                        cOrder = " ORDER BY BARCODE"
                    End If
                Else
                    ' The first combo entry is blank, so choosing it leaves cCatCode empty and
                    ' lists every category.
                    If cCatCode.ToString.Length > 0 Then
                        cCatCode = FillinSpace(cCatCode.ToString, 20)
                        cCSelStr = " WHERE CATCODE = " & PrepareStr(cCatCode.ToString)
                    End If
                End If
            End If
            ' ACTIVE = True is joined with AND after an existing condition, or opens its own WHERE
            ' when there is none.
            If cCSelStr.ToString.Trim.Length > 0 Then
                cSelStr = cSelStr.ToString & " " & cCSelStr.ToString.Trim & " AND ACTIVE = True"
            Else
                cSelStr = cSelStr.ToString & " WHERE ACTIVE = True"
            End If
        Else
            ' Starts False on each call, so the first matching branch writes WHERE and any later
            ' one would write AND.
            Dim lAddWhere As Boolean = False
            If cCode.ToString.Trim.Length > 0 Then
                If cWhich = "PARTNO" Then
                    cCode = cCode.ToString.Trim & "%"
                    If lAddWhere Then
                        cSelStr = cSelStr.ToString & " AND PARTNO LIKE " & PrepareStr(cCode.ToString)
                    Else
                        cSelStr = cSelStr.ToString & " WHERE" &
                                  " PARTNO LIKE " & PrepareStr(cCode.ToString)
                        lAddWhere = True
                    End If
                    cOrder = " ORDER BY PARTNO"
                End If
                If cWhich = "FACTPARTNO" Then
                    cCode = cCode.ToString.Trim & "%"
                    If lAddWhere Then
                        cSelStr = cSelStr.ToString & " AND FACTPARTNO LIKE " & PrepareStr(cCode.ToString)
                    Else
                        cSelStr = cSelStr.ToString & " WHERE" &
                                  " FACTPARTNO LIKE " & PrepareStr(cCode.ToString)
                        lAddWhere = True
                    End If
                    cOrder = " ORDER BY FACTPARTNO"
                End If
                If cWhich = "BARCODE" Then
                    cCode = cCode.ToString.Trim & "%"
                    If lAddWhere Then
                        cSelStr = cSelStr.ToString & " AND BARCODE LIKE " & PrepareStr(cCode.ToString)
                    Else
                        cSelStr = cSelStr.ToString & " WHERE" &
                                  " BARCODE LIKE " & PrepareStr(cCode.ToString)
                    End If
                    cOrder = " ORDER BY BARCODE"
                End If
            Else
                ' The same category filter as above, without the ACTIVE condition.
                If cCatCode.ToString.Length > 0 Then
                    cCatCode = FillinSpace(cCatCode.ToString, 20)
                    cSelStr = cSelStr.ToString & " WHERE CATCODE = " & PrepareStr(cCatCode.ToString)
                End If
            End If
        End If
        ' ORDER BY is appended last. It is PARTNO unless a FACTPARTNO or BARCODE search changed
        ' it.
        cSelStr = cSelStr.ToString & cOrder.ToString
        ' On failure the message is shown and the same query runs again on Retry; the loop ends
        ' after a Fill succeeds or on Cancel.
        While lTryAgain
            ' A new adapter and command are built on each attempt and disposed in Finally, whether
            ' Fill succeeds or fails.
            Dim mDataAdapter As New VistaDBDataAdapter With {
                .SelectCommand = New VistaDBCommand(cSelStr.ToString, TConn)
            }
            Try
                ' Each attempt fills a new DataSet, so a Retry never appends to rows from an
                ' earlier try.
                dsPart = New DataSet
                mDataAdapter.Fill(dsPart, "PARTS")
                DbGPart.SetDataBinding(dsPart, "PARTS", True)
                ' The first column shows an ascending sort marker to match ORDER BY.
                DbGPart.Columns(0).SortDirection = C1.Win.C1TrueDBGrid.SortDirEnum.Ascending
                ' The cross list follows the grid's current row. With no rows, " " is passed,
                ' which OpenCrossPList trims to empty.
                If dsPart.Tables("PARTS").Rows.Count > 0 Then
                    OpenCrossPList(DbGPart(DbGPart.Bookmark, 0).ToString)
                Else
                    OpenCrossPList(" ")
                End If
                lTryAgain = False
            Catch ex As Exception
                ' Cancel ends the loop without rebinding either grid, so they keep what they
                ' showed before.
                If MsgBox(ex.Message, vbCritical Or MsgBoxStyle.RetryCancel, "Parts Inventory Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                End If
            Finally
                mDataAdapter.SelectCommand.Dispose() : mDataAdapter.Dispose()
            End Try
        End While
        ' Restores the cursor set to busy at the start, after a success or a Cancel.
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the empty CROSS table that DBGCrossPart binds to. It has seven columns: PARTNO,
    ''' VENDOR, DESCRIPT, PRICE, COST, QTY and CPARTNO. LoadCrossMainRecords and LoadSubCrossRecords
    ''' then add rows by these column names, so renaming a column here means changing those methods
    ''' too.
    ''' </summary>
    Private Function CreateCrossTable() As DataSet
        Dim mDataTable As New DataTable("CROSS")
        Dim mDataColumn As DataColumn
        'Create PARTNO column.
        mDataColumn = New DataColumn With {
            .DataType = Type.GetType("System.String"),
            .ColumnName = "PARTNO",
            .MaxLength = 20,
            .ReadOnly = False,
            .Unique = False
        }
        ' String columns limit length: 20 for part numbers and vendor, 200 for description.
        mDataTable.Columns.Add(mDataColumn)
        'Create VENDOR column.
        mDataColumn = New DataColumn With {
            .DataType = Type.GetType("System.String"),
            .ColumnName = "VENDOR",
            .MaxLength = 20,
            .ReadOnly = False,
            .Unique = False
        }
        mDataTable.Columns.Add(mDataColumn)
        'Create DESCRIPTION column.
        mDataColumn = New DataColumn With {
            .DataType = Type.GetType("System.String"),
            .ColumnName = "DESCRIPT",
            .MaxLength = 200,
            .ReadOnly = False,
            .Unique = False
        }
        mDataTable.Columns.Add(mDataColumn)
        'Create PRICE column.
        mDataColumn = New DataColumn With {
            .DataType = Type.GetType("System.Double"),
            .ColumnName = "PRICE",
            .ReadOnly = False,
            .Unique = False
        }
        mDataTable.Columns.Add(mDataColumn)
        'Create COST column.
        mDataColumn = New DataColumn With {
            .DataType = Type.GetType("System.Double"),
            .ColumnName = "COST",
            .ReadOnly = False,
            .Unique = False
        }
        mDataTable.Columns.Add(mDataColumn)
        'Create QTY column.
        mDataColumn = New DataColumn With {
            .DataType = Type.GetType("System.Int64"),
            .ColumnName = "QTY",
            .ReadOnly = False,
            .Unique = False
        }
        mDataTable.Columns.Add(mDataColumn)
        'Create CPARTNO column.
        mDataColumn = New DataColumn With {
            .DataType = Type.GetType("System.String"),
            .ColumnName = "CPARTNO",
            .MaxLength = 20,
            .ReadOnly = False,
            .Unique = False
        }
        mDataTable.Columns.Add(mDataColumn)
        ' The table is wrapped in a DataSet because SetDataBinding is called with a DataSet and
        ' the table name "CROSS".
        Dim mDataset As New DataSet
        mDataset.Tables.Add(mDataTable)
        mDataColumn.Dispose()
        CreateCrossTable = mDataset
    End Function

    ''' <summary>
    ''' Used when the shown part is not a main part. It adds the main part's own PARTS row, then the
    ''' main part's other cross parts, leaving out cCPartNo. Example: main A has cross parts B and
    ''' C, and B is shown, so the rows are A, then C. A blank cMainPartNo returns dsCross unchanged.
    ''' </summary>
    Private Function LoadCrossMainRecords(ByVal cCPartNo As String, ByVal cMainPartNo As String, ByVal dsCross As DataSet) As DataSet
        Dim y As Integer, mDataRow As DataRow
        If cMainPartNo.ToString.Trim.Length > 0 Then
            ' The main part number goes through FillinSpace at width 20, the same form used for
            ' every PARTNO comparison in this file.
            cMainPartNo = FillinSpace(cMainPartNo.ToString, 20)
            Dim lTryAgain As Boolean = True
            Dim cSelStr As String
            Dim dsMain As New DataSet
            cSelStr = "SELECT PARTNO, VENDOR, DESCRIPT, PRICE, COST, QTY FROM PARTS " &
                "WHERE PARTNO = " & PrepareStr(cMainPartNo.ToString)
            While lTryAgain
                Dim mDataAdapter As New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDBCommand(cSelStr.ToString, TConn)
                }
                Try
                    mDataAdapter.Fill(dsMain, "PARTS")
                    lTryAgain = False
                Catch ex As Exception
                    If MsgBox(ex.Message, vbCritical Or MsgBoxStyle.RetryCancel, "Parts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lTryAgain = False
                        ' On Cancel an empty PARTS table is added, so the loop below sees zero
                        ' rows instead of a missing table.
                        If Not dsMain.Tables.Contains("PARTS") Then dsMain.Tables.Add("PARTS")
                    End If
                Finally
                    mDataAdapter.SelectCommand.Dispose() : mDataAdapter.Dispose()
                End Try
            End While
            For y = 0 To dsMain.Tables("PARTS").Rows.Count - 1
                mDataRow = dsCross.Tables("CROSS").NewRow()
                'LOAD MAIN PART INFO
                mDataRow("PARTNO") = cMainPartNo.ToString.Trim
                mDataRow("VENDOR") = dsMain.Tables("PARTS").Rows(y)("VENDOR").ToString.Trim
                mDataRow("DESCRIPT") = dsMain.Tables("PARTS").Rows(y)("DESCRIPT").ToString.Trim
                ' PRICE, COST and QTY are copied as raw values, so a database null stays null in
                ' the grid.
                mDataRow("PRICE") = dsMain.Tables("PARTS").Rows(y)("PRICE")
                mDataRow("COST") = dsMain.Tables("PARTS").Rows(y)("COST")
                mDataRow("QTY") = dsMain.Tables("PARTS").Rows(y)("QTY")
                mDataRow("CPARTNO") = cMainPartNo.ToString.Trim
                dsCross.Tables("CROSS").Rows.Add(mDataRow)
            Next y
            dsMain.Dispose()
            'LOAD CROSS-PART-REF MAIN
            dsCross = LoadSubCrossRecords(dsCross, cMainPartNo.ToString, cCPartNo.ToString, False)
        End If
        LoadCrossMainRecords = dsCross
    End Function
    ''' <summary>
    ''' Reads the CROSSPART rows whose PARTNO is cPartNo, joined to PARTS through CPARTNO for
    ''' vendor, price, cost, quantity and description, ordered by CPARTNO. With lLoad True every row
    ''' is added. With lLoad False, the row whose trimmed CPARTNO equals trimmed cSecPartNo is
    ''' skipped, comparing without case. Each added row gets the trimmed cPartNo as PARTNO and the
    ''' cross part as CPARTNO.
    ''' </summary>
    Private Function LoadSubCrossRecords(ByVal dsCross As DataSet, ByVal cPartNo As String,
                                         ByVal cSecPartNo As String, ByVal lLoad As Boolean) As DataSet
        Dim lTryAgain As Boolean = True
        Dim x As Integer, cSelStr As String
        Dim mDataRow As DataRow
        Dim dsSub As New DataSet
        cPartNo = FillinSpace(cPartNo.ToString, 20)
        ' The two PARTNO columns in the select are never read below; the loop reads only VENDOR,
        ' DESCRIPT, PRICE, COST, QTY and CPARTNO by name.
        cSelStr = "SELECT PARTS.PARTNO, CROSSPART.PARTNO, CPARTNO, VENDOR, PRICE, COST, QTY, DESCRIPT " &
            "FROM CROSSPART " &
            "INNER JOIN PARTS ON PARTS.PARTNO = CROSSPART.CPARTNO " &
            "WHERE CROSSPART.PARTNO = " & PrepareStr(cPartNo.ToString)
        cSelStr = cSelStr.ToString & " ORDER BY CPARTNO"
        While lTryAgain
            Dim mDataAdapter As New VistaDBDataAdapter With {
                .SelectCommand = New VistaDBCommand(cSelStr.ToString, TConn)
            }
            Try
                mDataAdapter.Fill(dsSub, "CROSSPART")
                lTryAgain = False
            Catch ex As Exception
                If MsgBox(ex.Message, vbCritical Or MsgBoxStyle.RetryCancel, "Cross Reference Part Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                    ' On Cancel an empty CROSSPART table is added so the loop adds nothing and
                    ' does not fail.
                    If Not dsSub.Tables.Contains("CROSSPART") Then dsSub.Tables.Add("CROSSPART")
                End If
            Finally
                mDataAdapter.SelectCommand.Dispose() : mDataAdapter.Dispose()
            End Try
        End While
        For x = 0 To dsSub.Tables("CROSSPART").Rows.Count - 1
            If lLoad Then
                mDataRow = dsCross.Tables("CROSS").NewRow
                'LOAD MAIN PART INFO
                mDataRow("PARTNO") = cPartNo.ToString.Trim
                mDataRow("VENDOR") = dsSub.Tables("CROSSPART").Rows(x)("VENDOR").ToString.Trim
                mDataRow("DESCRIPT") = dsSub.Tables("CROSSPART").Rows(x)("DESCRIPT").ToString.Trim
                mDataRow("PRICE") = dsSub.Tables("CROSSPART").Rows(x)("PRICE")
                mDataRow("COST") = dsSub.Tables("CROSSPART").Rows(x)("COST")
                mDataRow("QTY") = dsSub.Tables("CROSSPART").Rows(x)("QTY")
                mDataRow("CPARTNO") = dsSub.Tables("CROSSPART").Rows(x)("CPARTNO").ToString.Trim
                dsCross.Tables("CROSS").Rows.Add(mDataRow)
            Else
                ' Both sides are trimmed, so the padded form of the part number that
                ' LoadCrossMainRecords passes still matches.
                If Not dsSub.Tables("CROSSPART").Rows(x)("CPARTNO").ToString.Trim = cSecPartNo.ToString.Trim Then
                    mDataRow = dsCross.Tables("CROSS").NewRow
                    'LOAD MAIN PART INFO
                    mDataRow("PARTNO") = cPartNo.ToString.Trim
                    mDataRow("VENDOR") = dsSub.Tables("CROSSPART").Rows(x)("VENDOR").ToString.Trim
                    mDataRow("DESCRIPT") = dsSub.Tables("CROSSPART").Rows(x)("DESCRIPT").ToString.Trim
                    mDataRow("PRICE") = dsSub.Tables("CROSSPART").Rows(x)("PRICE")
                    mDataRow("COST") = dsSub.Tables("CROSSPART").Rows(x)("COST")
                    mDataRow("QTY") = dsSub.Tables("CROSSPART").Rows(x)("QTY")
                    mDataRow("CPARTNO") = dsSub.Tables("CROSSPART").Rows(x)("CPARTNO").ToString.Trim
                    dsCross.Tables("CROSS").Rows.Add(mDataRow)
                End If
            End If
        Next x
        dsSub.Dispose()
        LoadSubCrossRecords = dsCross
    End Function

    ''' <summary>
    ''' Chooses between two cases for the given part, after padding it. If CROSSPART has rows with
    ''' this part as PARTNO, the part is a main part and all its cross parts are listed. Otherwise
    ''' its main part is looked up and listed together with that main part's other cross parts.
    ''' Either way, a newly built table is bound to DBGCrossPart, replacing the old list.
    ''' </summary>
    Private Sub OpenCrossPList(ByVal cP As String)
        cP = cP.ToString.Trim
        cP = FillinSpace(cP.ToString, 20)
        ' The check matches the padded cP against CROSSPART.PARTNO.
        If CheckIfRecordExists("CROSSPART", "PARTNO", "", "", cP.ToString, "", "") Then 'Main Part with other Cross Parts.
            Dim dsCross As DataSet = CreateCrossTable()
            dsCross = LoadSubCrossRecords(dsCross, cP.ToString, "", True)
            'LOAD SAVED OR PREVIOUS LOADED CROSS PART FROM OTHER MAIN PART
            DBGCrossPart.SetDataBinding(dsCross, "CROSS", True)
            Exit Sub
        Else 'Main Part with one Main CrossPart
            Dim dsCross As DataSet = CreateCrossTable()
            ' The value returned for cP, matched against CPARTNO, is treated as the main part
            ' number. An empty result leaves the new table empty.
            Dim cMPartNo As String = ReturnNameOrDecription("CROSSPART", "CPARTNO", cP.ToString, "PARTNO", "").ToString.Trim
            dsCross = LoadCrossMainRecords(cP.ToString, cMPartNo.ToString, dsCross)
            'LOAD SAVED OR PREVIOUS LOADED CROSS PART FROM OTHER MAIN PART
            DBGCrossPart.SetDataBinding(dsCross, "CROSS", True)
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Refills the combo with a blank "all" entry, then one "CATCODE;CATDESC" entry per PARTCAT
    ''' row, then picks a selection. For any of the three listed license codes, "all" (index 0) is
    ''' selected. Otherwise a given part number selects that part's own category, or the first real
    ''' category (index 1) when the part has none. Without a part number, index 1 is chosen when any
    ''' category exists.
    ''' </summary>
    Private Sub LoadPartCategory(ByVal cCatPartNo As String)
        Dim cCatCode, cCphar As String
        Dim lTryAgain As Boolean = True, x As Integer
        Dim dsCat As New DataSet, cSelStr As String
        Dim iCount As Integer = 0
        ' Titles and widths are set before ClearItems and AddItem refill the list.
        C1CPartCat.AddItemTitles("CATEGORY;DESCRIPTION")
        C1CPartCat.Splits(0).DisplayColumns(0).Width = 140
        C1CPartCat.Splits(0).DisplayColumns(1).Width = 170
        C1CPartCat.ClearItems()
        'AllItems
        C1CPartCat.AddItem(Space(20) & ";" & Space(40))
        cSelStr = "SELECT * FROM PARTCAT ORDER BY CATCODE"
        While lTryAgain
            Dim mDataAdapter As New VistaDBDataAdapter With {
                .SelectCommand = New VistaDBCommand(cSelStr.ToString, TConn)
            }
            Try
                mDataAdapter.Fill(dsCat, "PARTCAT")
                lTryAgain = False
            Catch ex As Exception
                If MsgBox(ex.Message, vbCritical Or MsgBoxStyle.RetryCancel, "Parts Category Table Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                    ' On Cancel an empty PARTCAT table lets the loop add no categories instead of
                    ' failing.
                    If Not dsCat.Tables.Contains("PARTCAT") Then dsCat.Tables.Add("PARTCAT")
                End If
            Finally
                mDataAdapter.SelectCommand.Dispose() : mDataAdapter.Dispose()
            End Try
        End While
        For x = 0 To dsCat.Tables("PARTCAT").Rows.Count - 1
            ' Each entry uses ";" to split CATCODE and CATDESC into the combo's two columns.
            cCphar = dsCat.Tables("PARTCAT").Rows(x)("CATCODE").ToString & ";" & dsCat.Tables("PARTCAT").Rows(x)("CATDESC").ToString
            C1CPartCat.AddItem(cCphar)
            iCount += 1
        Next x
        dsCat.Dispose()
        ' Whichever way the selection is chosen below, it is set after the list is filled, so
        ' SelectedIndex points into the new items.
        If SysVar.iLicCode.ToString.Trim = "LICENSE_CODE_1" Or SysVar.iLicCode.ToString.Trim = "LICENSE_CODE_2" Or SysVar.iLicCode.ToString.Trim = "LICENSE_CODE_3" Then
            C1CPartCat.SelectedIndex = 0
        Else
            If cCatPartNo.ToString.Trim.Length > 0 Then
                cCatPartNo = cCatPartNo.ToString.Trim
                cCatPartNo = FillinSpace(cCatPartNo.ToString, 20)
                cCatCode = ReturnNameOrDecription("PARTS", "PARTNO", cCatPartNo.ToString, "CATCODE", "")
                If SysVar.iLicCode.ToString.Trim = "LICENSE_CODE_1" Or SysVar.iLicCode.ToString.Trim = "LICENSE_CODE_2" Then
                    C1CPartCat.SelectedIndex = 0
                Else
                    If cCatCode.ToString.Trim.Length > 0 Then
                        cCatCode = FillinSpace(cCatCode.ToString, 20)
                        ' Set just before SelectedIndex changes, so the TextChanged it raises is
                        ' ignored.
                        lFirst = True
                        C1CPartCat.SelectedIndex = C1CPartCat.FindStringExact(cCatCode.ToString.Trim)
                    Else
                        lFirst = True
                        If iCount > 0 Then
                            ' Index 1 is the first real category, just after the blank "all"
                            ' entry.
                            C1CPartCat.SelectedIndex = 1
                        Else
                            C1CPartCat.SelectedIndex = 0
                        End If
                    End If
                End If
            Else
                ' No lFirst here. During Load, lOpened is still False, which already stops a
                ' query.
                If C1CPartCat.ListCount > 1 Then C1CPartCat.SelectedIndex = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns the action buttons off while PartEdit is open as a dialog, and back on once it closes.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = lSet
        BtnAdd.Enabled = lSet
        BtnSelect.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnCrossRefSelect.Enabled = lSet
    End Sub

    ''' <summary>
    ''' If the layout changed, this offers to save it to PartLook.txt in the user data path and
    ''' records it with SaveGridLayOut("PARTLOOK"). Load checks ExistGridLayout("PARTLOOK") before
    ''' reading the same file. The flags are then reset and dsPart is disposed.
    ''' </summary>
    Private Sub LookParts_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", vbYesNo,
                      "Save Changes To Grid Layout") = vbYes Then
                DbGPart.SaveLayout(ReturnUserDataPath.ToString & "PartLook.txt")
                SaveGridLayOut("PARTLOOK")
            End If
        End If
        cPartNo = Nothing
        lDClick = False
        lColChg = False
        lFirst = False
        lOpened = False
        dsPart.Dispose()
    End Sub

    ''' <summary>
    ''' Outside the parts grid, Enter moves focus like Tab. Inside it, DbGPart_KeyDown turns Enter
    ''' into a selection.
    ''' </summary>
    Private Sub LookParts_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not DbGPart.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The order matters. The saved layout loads before data is bound, and the categories load
    ''' while lOpened is False, so changing them runs no query. There is then one explicit search,
    ''' and filter bars are switched on after the data. lOpened becomes True last, so only later
    ''' category changes made by the user start a search.
    ''' </summary>
    Private Sub LookParts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(TxtSchFactPartNo, "Enter Manufacturer Part Number you are looking for")
        ToolTip.SetToolTip(TxtSchCode, "Enter Parts Code you are looking for")
        ToolTip.SetToolTip(TxtBarCode, "Enter Bar Code Number you are looking for")
        ToolTip.SetToolTip(C1CPartCat, "Select Parts Category Code to search Parts list by.")
        ToolTip.SetToolTip(BtnAdd, "Add Parts Code Record")
        ToolTip.SetToolTip(ChkActive, "View Current Parts only. To View All Current and Historical Item - Remove Check")
        ToolTip.SetToolTip(BtnEdit, "Edit Parts Code Record Selected")
        ToolTip.SetToolTip(BtnCrossRefSelect, "Select Highlighted Part Code from Cross Reference List and Exit")
        ToolTip.SetToolTip(BtnSelect, "Select Parts Code Record Highlighted and Exit")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Search / Browse Parts Inventory Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Parts  Code Records")
        lOpened = False
        lDClick = False
        lColChg = False
        If ExistGridLayout("PARTLOOK") Then
            DbGPart.LoadLayout(ReturnUserDataPath.ToString & "PartLook.txt")
        End If
        lFirst = True
        lDClick = False
        lColChg = False
        LoadPartCategory(" ")
        TxtSchCode.Clear()
        TxtSchCode.CharacterCasing = CharacterCasing.Upper
        ' With a starting part number, the blank "all" category is selected so the combo shows no
        ' category filter.
        If cPartNo.ToString.Trim.Length > 0 Then C1CPartCat.SelectedIndex = 0
        ' A blank cPartNo becomes an empty search, which lists by the selected category.
        OpenDatabases(cPartNo.ToString, "PARTNO")
        DbGPart.FilterBar = True
        SetFilterEscapeChar(DbGPart)
        DBGCrossPart.FilterBar = True
        SetFilterEscapeChar(DBGCrossPart)
        lOpened = True
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Needs write access to PARTS_MAINTENANCE. After OK, SysVar.iRetVal is taken as the new part
    ''' number. Categories are reloaded to show that part's category before OpenDatabases reads the
    ''' combo text, and then the row is highlighted. Setting lFirst first stops the category change
    ''' from starting a second search.
    ''' </summary>
    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then
            Dim oPartEdit As New PartEdit(" ", True)
            BtnSet(False)
            If oPartEdit.ShowDialog(Me) = DialogResult.OK Then
                lFirst = True
                LoadPartCategory(SysVar.iRetVal.ToString)
                OpenDatabases(" ", "PARTNO")
                HighlightRec(SysVar.iRetVal.ToString)
            End If
            BtnSet(True)
            oPartEdit.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' A blank search still honors the selected category and the active-only check box.
    ''' </summary>
    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        ClearFilterBarText(DbGPart)
        ClearFilterBarText(DBGCrossPart)
        OpenDatabases(" ", "PARTNO")
    End Sub

    ''' <summary>
    ''' Needs a current row, and the part number is taken from its first column. After OK, the same
    ''' category-reload, search and highlight sequence as Add runs, keyed on the edited part.
    ''' </summary>
    Private Sub BtnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        If DbGPart.Bookmark < 0 Then Exit Sub
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then
            Dim cTPartNo As String = DbGPart(DbGPart.Bookmark, 0).ToString
            Dim oPartEdit As New PartEdit(cTPartNo.ToString, False)
            BtnSet(False)
            If oPartEdit.ShowDialog(Me) = DialogResult.OK Then
                lFirst = True
                LoadPartCategory(cTPartNo.ToString)
                OpenDatabases(" ", "PARTNO")
                HighlightRec(cTPartNo.ToString)
            End If
            oPartEdit.Dispose()
            BtnSet(True)
        End If
    End Sub

    ''' <summary>
    ''' Clears the returned part to " ". Setting DialogResult closes the form when it is shown as a
    ''' dialog.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        SysVar.iStrData = " "
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    ''' <summary>
    ''' With no current row, SysVar.iStrData keeps whatever value it had, but the result is still
    ''' OK.
    ''' </summary>
    Private Sub BtnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSelect.Click
        If DbGPart.Bookmark >= 0 Then
            SysVar.iStrData = DbGPart(DbGPart.Bookmark, 0).ToString.Trim 'Full PartNo string.
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Filtering can change or remove the current row. A Bookmark below 0 means no row, so the
    ''' cross list is cleared.
    ''' </summary>
    Private Sub DbGPart_AfterFilter(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) _
        Handles DbGPart.AfterFilter
        If DbGPart.Bookmark < 0 Then
            OpenCrossPList(" ")
        Else
            OpenCrossPList(DbGPart(DbGPart.Bookmark, 0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Sorting can change which part is current, so the cross list is reloaded.
    ''' </summary>
    Private Sub DbGPart_AfterSort(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) _
        Handles DbGPart.AfterSort
        If DbGPart.Bookmark < 0 Then
            OpenCrossPList(" ")
        Else
            OpenCrossPList(DbGPart(DbGPart.Bookmark, 0).ToString)
        End If
    End Sub

    Private Sub DbGPart_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) _
        Handles DbGPart.ColMove
        lColChg = True
    End Sub

    Private Sub DbGPart_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) _
        Handles DbGPart.ColResize
        lColChg = True
    End Sub

    ''' <summary>
    ''' Selects only when the last mouse-up was over data cells. The flag is always cleared, so one
    ''' double-click counts once.
    ''' </summary>
    Private Sub DbGPart_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGPart.DoubleClick
        If lDClick Then
            BtnSelect_Click(sender, e)
        End If
        lDClick = False
    End Sub

    ''' <summary>
    ''' A column-only move keeps the same row, so the cross list is not reloaded and no query runs.
    ''' </summary>
    Private Sub DbGPart_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) _
        Handles DbGPart.RowColChange
        Dim iLastRow As Integer = e.LastRow
        Dim iCurRow As Integer = DbGPart.Row
        If DbGPart.Bookmark < 0 Then
            OpenCrossPList(" ")
        Else
            If iCurRow <> iLastRow Then
                OpenCrossPList(DbGPart(DbGPart.Bookmark, 0).ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blank text does nothing. Otherwise the other two search boxes are cleared so the box that
    ''' was searched is the only one left with text.
    ''' </summary>
    Private Sub TxtSchCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchCode.Validating
        Dim cDesc As String = TxtSchCode.Text.ToString.Trim
        If cDesc.ToString.Length > 0 Then
            TxtSchFactPartNo.Clear()
            TxtBarCode.Clear()
            OpenDatabases(cDesc.ToString, "PARTNO")
        End If
    End Sub

    Private Sub TxtSchFactPartNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles TxtSchFactPartNo.Validating
        Dim cDesc As String = TxtSchFactPartNo.Text.ToString.Trim
        If cDesc.ToString.Length > 0 Then
            TxtSchCode.Clear()
            TxtBarCode.Clear()
            OpenDatabases(cDesc.ToString, "FACTPARTNO")
        End If
    End Sub
    Private Sub TxtBarCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtBarCode.Validating
        Dim cDesc As String = TxtBarCode.Text.ToString.Trim
        If cDesc.ToString.Length > 0 Then
            TxtSchCode.Clear()
            TxtSchFactPartNo.Clear()
            OpenDatabases(cDesc.ToString, "BARCODE")
        End If
    End Sub

    ''' <summary>
    ''' Searches in a circle, starting one row past the current row, and stops at the first row
    ''' whose first column matches cCode, or back at the current row. Example: with 5 rows and
    ''' current row 3, rows 4, 0, 1 and 2 are checked. With no match, i returns to 3 and the
    ''' position stays the same.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)
        Dim iRow, iCur As Integer
        iRow = DbGPart.Splits(0).Rows.Count
        If iRow > 0 Then
            iCur = DbGPart.Row
            ' Mod wraps the search past the last row back to row 0.
            Dim i As Integer = (iCur + 1) Mod iRow
            While i <> iCur
                If DbGPart(i, 0).ToString.ToString.Trim = cCode.ToString.Trim Then Exit While
                i = (i + 1) Mod iRow
            End While
            DbGPart.Row = i
        End If
    End Sub

    Private Sub DbGPart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles DbGPart.KeyDown
        ' Handled stops the grid from also treating Enter as row navigation before the selection.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnSelect_Click(sender, e)
        End If
    End Sub

    Private Sub DbGPart_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGPart.MouseUp
        ' Only clicks in the data area arm lDClick for the DoubleClick that follows.
        Select Case DbGPart.PointAt(e.X, e.Y)
            Case C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea
                lDClick = True
            Case Else
                lDClick = False
        End Select
    End Sub

    ''' <summary>
    ''' Returns the first column of the cross grid's current row. With no row, iStrData keeps its
    ''' earlier value.
    ''' </summary>
    Private Sub BtnCrossRefSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCrossRefSelect.Click
        If DBGCrossPart.Bookmark >= 0 Then
            SysVar.iStrData = DBGCrossPart(DBGCrossPart.Bookmark, 0).ToString.Trim 'Full PartNo string.
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Only changes made after Load, while lFirst is False, clear all three search boxes and list
    ''' the new category. lFirst suppresses exactly one event and is then cleared.
    ''' </summary>
    Private Sub C1CPartCat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1CPartCat.TextChanged
        If lFirst = False And lOpened Then
            TxtSchFactPartNo.Text = ""
            TxtBarCode.Text = ""
            TxtSchCode.Text = ""
            OpenDatabases(" ", "PARTNO")
        End If
        lFirst = False
    End Sub

    Private Sub DbGPart_FormatText(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) _
    Handles DbGPart.FormatText
        ' Column index 10 comes after the ten selected fields (0–9). It shows a 1-based row
        ' number, so row 0 shows 1.
        If e.ColIndex = 10 Then
            e.Value = e.Row + 1
        End If
    End Sub
End Class
