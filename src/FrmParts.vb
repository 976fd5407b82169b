' Lists parts from the PARTS table in DbGPart and, for the selected part, shows its
' cross-reference group in DBGCrossPart. The search boxes, vendor box, category combo and active
' check box all end in OpenDatabases, which builds one SELECT, refills dsPart, rebinds the grid
' and then calls OpenCrossPList for the current row. OpenCrossPList builds an in-memory CROSS
' table with CreateCrossTable and fills it through LoadSubCrossRecords, or through
' LoadCrossMainRecords when the part is only a secondary link. Buttons, menus and toolbar items
' open modal dialogs between BtnSet(False) and BtnSet(True), and after an OK they reload the list
' and reselect the row with HighlightRec. The flag lFirst lets code set the category combo without
' its TextChanged handler starting a second reload. Option Compare Text makes every = and <>
' string test here case-insensitive, including the cWhich, toolbar-name and licence-code checks.
Option Compare Text

Public Class FrmParts
    ''' <summary>
    ''' Set by DbGPart_MouseUp only when the button is released over the grid's data area.
    ''' DbGPart_DoubleClick opens the editor only while it is set and then clears it, so double
    ''' clicks on headers or other non-data parts of the grid do nothing.
    ''' </summary>
    Private lDClick As Boolean
    ''' <summary>
    ''' Set by any column move or resize in DbGPart. FrmParts_FormClosing asks whether to save the
    ''' layout only when it is True.
    ''' </summary>
    Private lColChg As Boolean
    ''' <summary>
    ''' One-shot guard for C1CPartCat_TextChanged. While True, the next text change skips the reload
    ''' and clears the flag. Code sets it just before it changes the combo selection itself, and
    ''' OpenDatabases clears it when it finishes.
    ''' </summary>
    Private lFirst As Boolean
    ''' <summary>
    ''' Read once at load from the POTOPAYABLE system value. When False, the vendor invoice menu and
    ''' toolbar item are hidden, and BtnSet leaves that menu item untouched.
    ''' </summary>
    Private lPoToPayable As Boolean
    ''' <summary>
    ''' Holds the rows bound to DbGPart. Each successful OpenDatabases call replaces it with a new
    ''' DataSet, and the form disposes it on closing.
    ''' </summary>
    Private dsPart As DataSet

    ''' <summary>
    ''' Picks at most one filter and adds the active-only condition when ChkActive is checked.
    ''' VENDOR always wins, even with blank text. Otherwise non-blank text gives a prefix LIKE on
    ''' PARTNO, FACTPARTNO or BARCODE. Otherwise the category combo's text, when not empty, gives a
    ''' CATCODE match. Search text therefore overrides the category. Callers pass " " to mean no
    ''' text, which trims to empty and falls through to the category test.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)
        Dim lTryAgain As Boolean = True
        Dim cSearchTxt As String
        Dim cSqlString As String
        Dim cWhere As String
        ' The category is read once, before any branch. A blank first combo item trims to empty,
        ' so it applies no category filter.
        Dim cCatCode As String = C1CPartCat.Text.ToString.Trim
        Dim cOrderBy As String = " ORDER BY PARTNO"
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Despite its name, cWhere holds the SELECT column list. Other code reads DbGPart by fixed
        ' column positions (0 as the part number, 5 in BtnCrossRef_Click, 12 in
        ' DbGPart_FormatText), so changing this order shifts what those positions return.
        cWhere = "PARTNO, DESCRIPT, FACTPARTNO, QTY, PRICE, CATCODE, MAKE, BARCODE, UNIT, " +
            "LOCATION, VENDOR, QTYOUT, ACTIVE"
        ' Upper-cased to match the upper-case entry that the search boxes enforce.
        cSearchTxt = cSearch.ToString.Trim.ToUpper
        ' Old filter-bar text is cleared so the grid filter does not hide rows of the new result.
        SysFunc.ClearFilterBarText(DbGPart)
        SysFunc.ClearFilterBarText(DBGCrossPart)
        cSqlString = "SELECT " & cWhere.ToString & " FROM PARTS"
        ' In this branch the chosen condition is collected in cWhereActive and then joined with
        ' AND ACTIVE = True, so the active test is applied with or without a search.
        If ChkActive.Checked Then
            'Filter For Current Parts Only
            Dim cWhereActive As String = ""
            ' The vendor code is widened with FillInSpace to 20 before the equality test, the same
            ' width used for every key lookup in this form.
            If cWhich = "VENDOR" Then
                cSearchTxt = SysFunc.FillInSpace(cSearchTxt.ToString, 20)
                cWhereActive = " WHERE VENDOR = " + SysFunc.PrepareStr(cSearchTxt.ToString)
                cOrderBy = " ORDER BY PARTNO"
            ElseIf cSearchTxt.ToString.Trim.Length > 0 Then
                If cWhich = "PARTNO" Then
                    ' A trailing % makes this a starts-with match. For example, typing ab1
                    ' searches PARTNO LIKE 'AB1%', after PrepareStr has prepared the text.
                    cSearchTxt = cSearchTxt.ToString.Trim & "%"
                    cWhereActive = " WHERE PARTNO LIKE " & SysFunc.PrepareStr(cSearchTxt.ToString)
                    cOrderBy = " ORDER BY PARTNO"
                End If
                If cWhich = "FACTPARTNO" Then
                    'Factory Part No
                    cSearchTxt = cSearchTxt.ToString.Trim & "%"
                    cWhereActive = " WHERE FACTPARTNO LIKE " & SysFunc.PrepareStr(cSearchTxt.ToString)
                    cOrderBy = " ORDER BY FACTPARTNO"
                End If
                If cWhich = "BARCODE" Then
                    cSearchTxt = cSearchTxt.ToString.Trim & "%"
                    cWhereActive = " WHERE BARCODE LIKE " & SysFunc.PrepareStr(cSearchTxt.ToString)
                    cOrderBy = " ORDER BY BARCODE"
                End If
            ElseIf cCatCode.ToString.Length > 0 Then
                cCatCode = SysFunc.FillInSpace(cCatCode.ToString, 20)
                cWhereActive = " WHERE CATCODE = " + SysFunc.PrepareStr(cCatCode.ToString)
            End If
            ' Example: cWhich PARTNO with text AB1 gives "SELECT … FROM PARTS WHERE PARTNO LIKE
            ' <AB1%> AND ACTIVE = True ORDER BY PARTNO". With no text and no category it gives "…
            ' FROM PARTS WHERE ACTIVE = True ORDER BY PARTNO".
            If cWhereActive.ToString.Trim.Length > 0 Then
                cSqlString = cSqlString.ToString & " " & cWhereActive.ToString.Trim + " AND ACTIVE = True"
            Else
                cSqlString = cSqlString.ToString & " WHERE ACTIVE = True"
            End If
        Else
            'Filter For All Parts
            Dim lWhereFilter As Boolean = False
            If cWhich = "VENDOR" Then
                cSearchTxt = SysFunc.FillInSpace(cSearchTxt.ToString, 20)
                cSqlString = cSqlString & " WHERE VENDOR = " + SysFunc.PrepareStr(cSearchTxt.ToString)
                cOrderBy = " ORDER BY PARTNO"
            ElseIf cSearchTxt.ToString.Trim.Length > 0 Then
                If cWhich = "PARTNO" Then
                    cSearchTxt = cSearchTxt.ToString.Trim & "%"
                    ' Only one of the three cWhich tests can match on a call, and lWhereFilter
                    ' starts False, so the WHERE form is the one taken.
                    If lWhereFilter Then
                        cSqlString = cSqlString & " AND PARTNO LIKE " & SysFunc.PrepareStr(cSearchTxt.ToString)
                    Else
                        cSqlString = cSqlString & " WHERE PARTNO LIKE " & SysFunc.PrepareStr(cSearchTxt.ToString)
                        lWhereFilter = True
                    End If
                    cOrderBy = " ORDER BY PARTNO"
                End If
                If cWhich = "FACTPARTNO" Then
                    cSearchTxt = cSearchTxt.ToString.Trim & "%"
                    If lWhereFilter Then
                        cSqlString = cSqlString & " AND FACTPARTNO LIKE " & SysFunc.PrepareStr(cSearchTxt.ToString)
                    Else
                        cSqlString = cSqlString & " WHERE FACTPARTNO LIKE " & SysFunc.PrepareStr(cSearchTxt.ToString)
                        lWhereFilter = True
                    End If
                    cOrderBy = " ORDER BY FACTPARTNO"
                End If
                If cWhich = "BARCODE" Then
                    cSearchTxt = cSearchTxt.ToString.Trim & "%"
                    If lWhereFilter Then
                        cSqlString = cSqlString & " AND BARCODE LIKE " & SysFunc.PrepareStr(cSearchTxt.ToString)
                    Else
                        cSqlString = cSqlString & " WHERE BARCODE LIKE " & SysFunc.PrepareStr(cSearchTxt.ToString)
                    End If
                    cOrderBy = " ORDER BY BARCODE"
                End If
            ElseIf cCatCode.ToString.Length > 0 Then
                cCatCode = SysFunc.FillInSpace(cCatCode.ToString, 20)
                cSqlString = cSqlString & " WHERE CATCODE = " + SysFunc.PrepareStr(cCatCode.ToString)
            End If
        End If
        ' ORDER BY is appended last. The vendor and category paths keep the default PARTNO order,
        ' and the factory-number and barcode searches sort by the searched column.
        cSqlString = cSqlString.ToString & cOrderBy.ToString
        ' A failed fill shows the error and runs the same query again on Retry. The loop ends after
        ' a fill succeeds or when the user cancels.
        Do While lTryAgain
            Try
                Dim dTAdapter As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSqlString.ToString, TConn)
                }
                ' A fresh DataSet is used for each attempt, so rows from an earlier, failed fill
                ' never mix into the result.
                dsPart = New DataSet
                dTAdapter.Fill(dsPart, "PARTS")
                ' The grid is rebound to the new DataSet, and the previous dsPart is no longer
                ' referenced by the grid.
                DbGPart.SetDataBinding(dsPart, "PARTS", True)
                ' With rows, the cross list follows the grid's current bookmark. With none, a
                ' blank part number is passed so the cross grid is still rebound instead of
                ' keeping the previous part's group.
                If dsPart.Tables("PARTS").Rows.Count > 0 Then
                    OpenCrossPList(DbGPart(DbGPart.Bookmark, 0).ToString)
                Else
                    OpenCrossPList(" ")
                End If
                lTryAgain = False
                dTAdapter.Dispose()
            Catch ex As Exception
                ' Retry reruns the same SQL unchanged. Cancel ends the loop; if the fill failed
                ' before SetDataBinding, the grid keeps its earlier binding.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Inventory Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                End If
            End Try
        Loop
        System.Windows.Forms.Cursor.Current = Cursors.Default
        ' Cleared here so that a later category change made by the user triggers a reload.
        lFirst = False
    End Sub

    ''' <summary>
    ''' Builds an empty DataSet with one table, CROSS, holding seven columns in this order: PARTNO
    ''' (the main part), VENDOR, DESCRIPT, PRICE, COST, QTY and CPARTNO (the linked part). The text
    ''' columns are limited to 20, 20, 200 and 20 characters, PRICE and COST are Double, and QTY is
    ''' Int64. LoadCrossMainRecords and LoadSubCrossRecords add rows to it by column name, and
    ''' DBGCrossPart shows it by position, so column 0 is PARTNO there.
    ''' </summary>
    Private Function CreateCrossTable() As DataSet
        Dim dsReturn As DataSet
        Dim dtCrossTable As New DataTable("CROSS")
        Dim dcCrossColumn As DataColumn
        'PartNo
        dcCrossColumn = New DataColumn()
        dcCrossColumn.DataType = System.Type.GetType("System.String")
        dcCrossColumn.ColumnName = "PARTNO"
        dcCrossColumn.MaxLength = 20
        dcCrossColumn.ReadOnly = False
        dcCrossColumn.Unique = False
        dtCrossTable.Columns.Add(dcCrossColumn)
        'Vendor
        dcCrossColumn = New DataColumn()
        dcCrossColumn.DataType = System.Type.GetType("System.String")
        dcCrossColumn.ColumnName = "VENDOR"
        dcCrossColumn.MaxLength = 20
        dcCrossColumn.ReadOnly = False
        dcCrossColumn.Unique = False
        dtCrossTable.Columns.Add(dcCrossColumn)
        'Description
        dcCrossColumn = New DataColumn()
        dcCrossColumn.DataType = System.Type.GetType("System.String")
        dcCrossColumn.ColumnName = "DESCRIPT"
        dcCrossColumn.MaxLength = 200
        dcCrossColumn.ReadOnly = False
        dcCrossColumn.Unique = False
        dtCrossTable.Columns.Add(dcCrossColumn)
        'Price
        dcCrossColumn = New DataColumn()
        dcCrossColumn.DataType = System.Type.GetType("System.Double")
        dcCrossColumn.ColumnName = "PRICE"
        dcCrossColumn.ReadOnly = False
        dcCrossColumn.Unique = False
        dtCrossTable.Columns.Add(dcCrossColumn)
        'Cost
        dcCrossColumn = New DataColumn
        dcCrossColumn.DataType = Type.GetType("System.Double")
        dcCrossColumn.ColumnName = "COST"
        dcCrossColumn.ReadOnly = False
        dcCrossColumn.Unique = False
        dtCrossTable.Columns.Add(dcCrossColumn)
        'QTY
        dcCrossColumn = New DataColumn
        dcCrossColumn.DataType = Type.GetType("System.Int64")
        dcCrossColumn.ColumnName = "QTY"
        dcCrossColumn.ReadOnly = False
        dcCrossColumn.Unique = False
        dtCrossTable.Columns.Add(dcCrossColumn)
        'Cross PartNo
        dcCrossColumn = New DataColumn
        dcCrossColumn.DataType = Type.GetType("System.String")
        dcCrossColumn.ColumnName = "CPARTNO"
        dcCrossColumn.MaxLength = 20
        dcCrossColumn.ReadOnly = False
        dcCrossColumn.Unique = False
        dtCrossTable.Columns.Add(dcCrossColumn)
        dsReturn = New DataSet
        dsReturn.Tables.Add(dtCrossTable)
        dcCrossColumn.Dispose()
        CreateCrossTable = dsReturn
    End Function

    ''' <summary>
    ''' Used when cCPartNo is not itself a main part. If cMainPartNo is blank, dsCross is returned
    ''' unchanged, leaving an empty cross list. Otherwise the main part's PARTS row is added with
    ''' PARTNO and CPARTNO both set to the main part, followed by the main part's other links with
    ''' cCPartNo left out. Example: B is linked under A, and A also links C. For B this gives rows
    ''' A/A and A/C.
    ''' </summary>
    Private Function LoadCrossMainRecords(ByVal cCPartNo As String, ByVal cMainPartNo As String, dsCross As DataSet) As DataSet
        If cMainPartNo.ToString.Trim.Length > 0 Then
            cMainPartNo = SysFunc.FillInSpace(cMainPartNo.ToString, 20)
            Dim dsMPPart As DataSet
            Dim lTryAgain As Boolean = True
            'Retrieve record for main part no from parts file
            dsMPPart = New DataSet
            ' Reads the main part's own stock values, so it heads the list with the same columns
            ' as its linked parts.
            Dim cSqlString As String = "SELECT PARTNO, VENDOR, DESCRIPT, PRICE, COST, QTY" +
                " FROM PARTS WHERE PARTNO = " & SysFunc.PrepareStr(cMainPartNo.ToString)
            Do While lTryAgain
                Try
                    Dim dTAdapter As New VistaDB.Provider.VistaDBDataAdapter With {
                        .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSqlString.ToString, TConn)
                    }
                    dTAdapter.Fill(dsMPPart, "PARTS")
                    lTryAgain = False
                    dTAdapter.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lTryAgain = False
                        ' On Cancel an empty PARTS table is added if the fill never created one,
                        ' so the loop below sees zero rows instead of failing on a missing table.
                        If Not dsMPPart.Tables.Contains("PARTS") Then dsMPPart.Tables.Add("PARTS")
                    End If
                End Try
            Loop
            Dim nMCnt As Integer
            Dim drCross As DataRow
            For nMCnt = 0 To dsMPPart.Tables("PARTS").Rows.Count - 1
                drCross = dsCross.Tables("CROSS").NewRow
                ' Both part columns take the trimmed main part number, which marks this row as the
                ' head of the group.
                drCross("PARTNO") = cMainPartNo.ToString.Trim
                drCross("VENDOR") = dsMPPart.Tables("PARTS").Rows(nMCnt)("VENDOR").ToString.Trim
                drCross("DESCRIPT") = dsMPPart.Tables("PARTS").Rows(nMCnt)("DESCRIPT").ToString.Trim
                drCross("PRICE") = dsMPPart.Tables("PARTS").Rows(nMCnt)("PRICE")
                drCross("COST") = dsMPPart.Tables("PARTS").Rows(nMCnt)("COST")
                drCross("QTY") = dsMPPart.Tables("PARTS").Rows(nMCnt)("QTY")
                drCross("CPARTNO") = cMainPartNo.ToString.Trim
                dsCross.Tables("CROSS").Rows.Add(drCross)
            Next
            dsMPPart.Dispose()
            ' lLoad False makes the sub-loader skip the part the user started from, because it is
            ' already the selected row in the main grid.
            dsCross = LoadSubCrossRecords(dsCross, cMainPartNo.ToString, cCPartNo.ToString, False)
        End If
        LoadCrossMainRecords = dsCross
    End Function

    ''' <summary>
    ''' Appends to dsCross's CROSS table, which must already exist, one row for each CROSSPART link
    ''' whose PARTNO equals cPartNo. The join pulls vendor, price, cost, quantity and description
    ''' from the linked part's PARTS row, so any link whose CPARTNO has no PARTS row is left out.
    ''' With lLoad True every link is added. With lLoad False, a link whose CPARTNO equals
    ''' cSecPartNo after trimming, compared case-insensitively, is skipped. The same DataSet is
    ''' returned.
    ''' </summary>
    Private Function LoadSubCrossRecords(dsCross As DataSet, ByVal cPartNo As String, cSecPartNo As String, lLoad As Boolean) As DataSet
        Dim lTryAgain As Boolean = True
        Dim dsCrossPart As DataSet
        dsCrossPart = New DataSet
        Dim cSqlString As String
        Dim nCCnt As Integer
        Dim drCross As DataRow
        ' Widened to 20 for the key match, then trimmed again whenever it is written into a row.
        cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
        cSqlString = "SELECT PARTS.PARTNO, CROSSPART.PARTNO, CPARTNO, VENDOR, PRICE, COST, QTY, DESCRIPT" +
            " FROM CROSSPART INNER JOIN PARTS ON PARTS.PARTNO = CROSSPART.CPARTNO WHERE CROSSPART.PARTNO = " & SysFunc.PrepareStr(cPartNo.ToString)
        ' Ordered by the linked part number, so the group always lists in the same sequence.
        cSqlString = cSqlString.ToString & " ORDER BY CPARTNO"
        Do While lTryAgain
            Try
                Dim dTAdapter As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSqlString.ToString, TConn)
                }
                dTAdapter.Fill(dsCrossPart, "CROSSPART")
                lTryAgain = False
                dTAdapter.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Cross Reference Part Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                    ' On Cancel an empty CROSSPART table stands in so that the loop adds nothing
                    ' instead of failing.
                    If Not dsCrossPart.Tables.Contains("CROSSPART") Then dsCrossPart.Tables.Add("CROSSPART")
                End If
            End Try
        Loop
        For nCCnt = 0 To dsCrossPart.Tables("CROSSPART").Rows.Count - 1
            If lLoad Then
                drCross = dsCross.Tables("CROSS").NewRow
                drCross("PARTNO") = cPartNo.ToString.Trim
                drCross("VENDOR") = dsCrossPart.Tables("CROSSPART").Rows(nCCnt)("VENDOR").ToString.Trim
                drCross("DESCRIPT") = dsCrossPart.Tables("CROSSPART").Rows(nCCnt)("DESCRIPT").ToString.Trim
                drCross("PRICE") = dsCrossPart.Tables("CROSSPART").Rows(nCCnt)("PRICE")
                drCross("COST") = dsCrossPart.Tables("CROSSPART").Rows(nCCnt)("COST")
                drCross("QTY") = dsCrossPart.Tables("CROSSPART").Rows(nCCnt)("QTY")
                drCross("CPARTNO") = dsCrossPart.Tables("CROSSPART").Rows(nCCnt)("CPARTNO").ToString.Trim
                dsCross.Tables("CROSS").Rows.Add(drCross)
            Else
                ' Filters out the starting part. With Option Compare Text, a difference only in
                ' letter case still counts as equal.
                If dsCrossPart.Tables("CROSSPART").Rows(nCCnt)("CPARTNO").ToString.Trim <> cSecPartNo.ToString.Trim Then
                    drCross = dsCross.Tables("CROSS").NewRow
                    drCross("PARTNO") = cPartNo.ToString.Trim
                    drCross("VENDOR") = dsCrossPart.Tables("CROSSPART").Rows(nCCnt)("VENDOR").ToString.Trim
                    drCross("DESCRIPT") = dsCrossPart.Tables("CROSSPART").Rows(nCCnt)("DESCRIPT").ToString.Trim
                    drCross("PRICE") = dsCrossPart.Tables("CROSSPART").Rows(nCCnt)("PRICE")
                    drCross("COST") = dsCrossPart.Tables("CROSSPART").Rows(nCCnt)("COST")
                    drCross("QTY") = dsCrossPart.Tables("CROSSPART").Rows(nCCnt)("QTY")
                    drCross("CPARTNO") = dsCrossPart.Tables("CROSSPART").Rows(nCCnt)("CPARTNO").ToString.Trim
                    dsCross.Tables("CROSS").Rows.Add(drCross)
                End If
            End If
        Next
        dsCrossPart.Dispose()
        LoadSubCrossRecords = dsCross
    End Function

    ''' <summary>
    ''' Rebuilds and rebinds DBGCrossPart for part cP, choosing between two shapes. If CROSSPART has
    ''' rows with PARTNO = cP, cP is a main part and all its links are listed. Otherwise the code
    ''' looks up the PARTNO of a CROSSPART row whose CPARTNO is cP, then lists that main part plus
    ''' its other links. When neither lookup finds anything, an empty CROSS table is bound.
    ''' </summary>
    Private Sub OpenCrossPList(cP As String)
        Dim dsCross As DataSet
        ' Trimmed first and then widened to 20, so a grid value and a typed value reach the
        ' lookups in the same form.
        cP = cP.ToString.Trim
        cP = SysFunc.FillInSpace(cP.ToString, 20)
        If DBFOpen.CheckIfRecordExists("CROSSPART", "PARTNO", "", "", cP.ToString, "", "") Then
            dsCross = CreateCrossTable()
            dsCross = LoadSubCrossRecords(dsCross, cP.ToString, "", True)
            DBGCrossPart.SetDataBinding(dsCross, "CROSS", True)
        Else
            'Not a main part no - part may be a secondary cross reference part
            Dim dsCreate As DataSet
            Dim cMainPartNo As String
            dsCreate = CreateCrossTable()
            ' Finds which main part, if any, lists cP as a linked part. A blank result makes
            ' LoadCrossMainRecords add nothing.
            cMainPartNo = DBFOpen.ReturnNameOrDecription("CROSSPART", "CPARTNO", cP.ToString, "PARTNO", "").ToString.Trim
            dsCreate = LoadCrossMainRecords(cP.ToString, cMainPartNo.ToString, dsCreate)
            DBGCrossPart.SetDataBinding(dsCreate, "CROSS", True)
        End If
    End Sub

    ''' <summary>
    ''' Refills C1CPartCat with a blank item at index 0, meaning no category, followed by one
    ''' "code;description" item per PARTCAT row in CATCODE order. It then chooses the selection.
    ''' When iLicCode matches one of three listed values, the blank item is selected. When
    ''' cCatPartNo is given, the part's category is selected, or the first real category if the part
    ''' has none. With no part, the first real category is selected when one exists.
    ''' </summary>
    Private Sub LoadPartCategory(ByVal cCatPartNo As String)
        Dim nCnt As Integer
        Dim nRow As Integer
        Dim lTryAgain As Boolean
        Dim dsPCat As DataSet
        Dim cSqlString As String
        Dim cCode As String
        C1CPartCat.AddItemTitles("CATEGORY;DESCRIPTION")
        C1CPartCat.Splits(0).DisplayColumns(0).Width = 140
        C1CPartCat.Splits(0).DisplayColumns(1).Width = 170
        C1CPartCat.ClearItems()
        ' The blank first item occupies index 0, so real categories start at index 1, which is why
        ' the code below selects 1 for the first category.
        C1CPartCat.AddItem(Space(20) + ";" + Space(40))
        nCnt = 0
        lTryAgain = True
        dsPCat = New DataSet
        cSqlString = "SELECT * FROM PARTCAT ORDER BY CATCODE"
        Do While lTryAgain
            Try
                Dim dTAdapter As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSqlString.ToString, TConn)
                }
                dTAdapter.Fill(dsPCat, "PARTCAT")
                lTryAgain = False
                dTAdapter.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Category Table Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                    ' On Cancel an empty PARTCAT table is added, leaving only the blank item in
                    ' the combo.
                    If Not dsPCat.Tables.Contains("PARTCAT") Then dsPCat.Tables.Add("PARTCAT")
                End If
            End Try
        Loop
        For nRow = 0 To dsPCat.Tables("PARTCAT").Rows.Count - 1
            ' Adds one item per category. nCnt counts them so the code below can tell whether any
            ' real category exists.
            C1CPartCat.AddItem(dsPCat.Tables("PARTCAT").Rows(nRow)("CATCODE").ToString.Trim + ";" + dsPCat.Tables("PARTCAT").Rows(nRow)("CATDESC").ToString)
            nCnt = nCnt + 1
        Next
        dsPCat.Dispose()
        ' For these licence codes the blank category is selected and the part-based selection
        ' below is skipped. lFirst is not set on this path.
        If (iLicCode.ToString.Trim = "LICENSE-CODE-1") Or (iLicCode.ToString.Trim = "LICENSE-CODE-2") Or
            (iLicCode.ToString.Trim = "LICENSE-CODE-3") Then
            C1CPartCat.SelectedIndex = 0
            Return
        End If
        If cCatPartNo.ToString.Trim.Length > 0 Then
            cCatPartNo = cCatPartNo.ToString.Trim
            cCatPartNo = SysFunc.FillInSpace(cCatPartNo.ToString, 20)
            ' Looks up the category that the PARTS row stores for this part, which may be blank.
            cCode = DBFOpen.ReturnNameOrDecription("PARTS", "PARTNO",
                    cCatPartNo.ToString, "CATCODE", "")
            If (iLicCode.ToString.Trim = "LICENSE-CODE-1") Or (iLicCode.ToString.Trim = "LICENSE-CODE-2") Then
                C1CPartCat.SelectedIndex = 0
                Return
            End If
            If cCode.ToString.Trim.Length > 0 Then
                'Look for Category and Set Account Code To First Category Account Code
                cCode = SysFunc.FillInSpace(cCode.ToString, 20)
                ' Set just before the selection changes, so C1CPartCat_TextChanged skips its
                ' reload and the caller controls when the list is reloaded.
                lFirst = True
                C1CPartCat.SelectedIndex = C1CPartCat.FindStringExact(cCode.ToString.Trim)
            Else
                lFirst = True
                ' The part has no category: select the first real category when one was loaded,
                ' else the blank item.
                If nCnt > 0 Then
                    C1CPartCat.SelectedIndex = 1
                Else
                    C1CPartCat.SelectedIndex = 0
                End If
            End If
        Else
            ' With no part given, lFirst is not touched here. A reload from the resulting
            ' TextChanged therefore depends on the flag the caller set; FrmParts_Load sets it True
            ' first.
            If C1CPartCat.ListCount > 1 Then
                C1CPartCat.SelectedIndex = 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Disables or enables the form's action buttons and menu items as a group. Callers pass False
    ''' before showing a modal dialog and True afterwards, so the buttons are off while the dialog
    ''' is open. MnuVendorInvoice is changed only when POTOPAYABLE is on, so when it is off the item
    ''' keeps the state it was given at load.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = lSet
        BtnAdd.Enabled = lSet
        BtnDel.Enabled = lSet
        BtnAdj.Enabled = lSet
        BtnCore.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnCrossRef.Enabled = lSet
        BtnEditCrossRef.Enabled = lSet
        MnuCoreAdjustment.Enabled = lSet
        MnuPurchaseHistory.Enabled = lSet
        MnuReceiveAdjust.Enabled = lSet
        MnuSalesHistory.Enabled = lSet
        MnuPartImage.Enabled = lSet
        If lPoToPayable Then
            MnuVendorInvoice.Enabled = lSet
        End If
        MnuExit.Enabled = lSet
    End Sub

    Private Sub FrmParts_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The layout is offered for saving only after a column move or resize. It is written to
        ' the user data path and then registered through SaveGridLayOut under the PARTS name that
        ' FrmParts_Load checks with ExistGridLayout.
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                DbGPart.SaveLayout(ReturnUserDataPath.ToString + "PARTS.TXT")
                SaveGridLayOut("PARTS")
            End If
        End If
        ' Flags are reset and the bound DataSet is disposed as the form closes.
        lDClick = False : lColChg = False : lFirst = False
        dsPart.Dispose() : System.GC.Collect()
    End Sub

    ''' <summary>
    ''' With KeyPreview on, Enter anywhere on the form but the grid moves focus on. This fires the search boxes'
    ''' Validating handlers, so Enter runs a search.
    ''' </summary>
    Private Sub FrmParts_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not DbGPart.ContainsFocus Then
            SendKeys.Send("{Tab}")
            ' SuppressKeyPress stops the focused control from also handling the Enter key after it
            ' has been turned into a Tab.
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The setup order matters. lFirst is set before LoadPartCategory, so the category it selects
    ''' does not trigger a load of its own. The saved grid layout is applied before the first bind.
    ''' OpenDatabases then loads once: with blank text, it shows the parts of the category just
    ''' selected, normally the first real one. The filter bars are switched on after the grid has
    ''' data.
    ''' </summary>
    Private Sub FrmParts_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(TxtSchFactPartNo, "Enter Manufacturer Part Number you are looking For")
        ToolTip.SetToolTip(TxtSchCode, "Enter Parts Code you are looking For")
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor Code to Select view all parts by. " +
            "Press F5 or Double Click to view or select from Vendor list")
        ToolTip.SetToolTip(TxtBarCode, "Enter Or Scan Barcode you are looking For")
        ToolTip.SetToolTip(ChkActive, "View Current Parts only. " +
            "To View All Current And Historical Item - Remove Check")
        ToolTip.SetToolTip(C1CPartCat, "Select Parts Category to Display Parts by.")
        ToolTip.SetToolTip(BtnAdd, "Add Parts Code Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Parts Code Record Selected")
        ToolTip.SetToolTip(BtnDel, "Delete Parts Code Record Highlighted")
        ToolTip.SetToolTip(BtnAdj, "Enter Parts Receipts  And Adjustments For Parts Code Record Highlighted")
        ToolTip.SetToolTip(BtnCore, "Enter Parts Core Adjustments For Parts Code Record Highlighted")
        ToolTip.SetToolTip(BtnCrossRef, "To Add Or Remove Cross Reference To Part Code highlighted In Part List")
        ToolTip.SetToolTip(BtnEdit, "Edit Part Code Selected (Highlighted) In Cross Reference List")
        ToolTip.SetToolTip(BtnExit, "Close And Exit Parts Inventory Maintenance Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Parts  Code Records")
        lDClick = False : lFirst = True
        LoadPartCategory("")
        TxtSchCode.CharacterCasing = CharacterCasing.Upper
        TxtSchFactPartNo.CharacterCasing = CharacterCasing.Upper
        TxtVendor.Text = ""
        TxtVendor.CharacterCasing = CharacterCasing.Upper
        TxtSchCode.Text = ""
        TxtSchFactPartNo.Text = ""
        ' Cached for BtnSet and for hiding the vendor invoice items below. MnuVendorInvoice_Click
        ' rereads the value itself.
        lPoToPayable = ReturnSysValueBoolean("POTOPAYABLE")
        lColChg = False
        If SysFunc.ExistGridLayout("PARTS") = True Then
            DbGPart.LoadLayout(ReturnUserDataPath.ToString + "Parts.txt")
        End If
        ' Blank text with PARTNO means the category combo, or the active filter alone, decides the
        ' first list.
        OpenDatabases("", "PARTNO")
        If lPoToPayable = False Then
            MnuVendorInvoice.Visible = False
            TBOpenInvoices.Visible = False
        End If
        DbGPart.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGPart)
        DBGCrossPart.FilterBar = True
        SysFunc.SetFilterEscapeChar(DBGCrossPart)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Needs write access to parts maintenance. PartEdit is opened in new-record mode with a blank
    ''' part number. On OK, iRetVal is used as the new part number. The category is loaded first
    ''' because OpenDatabases filters by the combo's text, so the new part's category must be
    ''' selected before the reload for HighlightRec to find the row.
    ''' </summary>
    Private Sub BtnAdd_Click(sender As System.Object, e As System.EventArgs) Handles BtnAdd.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") = False Then Return
        Dim NewPart As PartEdit
        NewPart = New PartEdit(" ", True)
        BtnSet(False)
        ' Commits pending row changes in the bound table before the dialog opens.
        dsPart.Tables("PARTS").AcceptChanges()
        If NewPart.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            lFirst = True
            LoadPartCategory(iRetVal.ToString)
            OpenDatabases(" ", "PARTNO")
            HighlightRec(iRetVal.ToString)
        End If
        BtnSet(True)
        NewPart.Dispose()
    End Sub

    ''' <summary>
    ''' With no current row, this opens FrmInAdj with no part, and only when POTOPAYABLE is on;
    ''' otherwise it does nothing. With a row, FrmInAdj opens for that part, and the list is
    ''' reloaded and the row reselected whatever the dialog returns, so the grid shows current PARTS
    ''' values.
    ''' </summary>
    Private Sub BtnAdj_Click(sender As System.Object, e As System.EventArgs) Handles BtnAdj.Click
        If DbGPart.Bookmark < 0 Then
            If lPoToPayable Then
                If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") = False Then Return
                Dim NewAdj As FrmInAdj
                NewAdj = New FrmInAdj("")
                BtnSet(False)
                NewAdj.ShowDialog(Me)
                NewAdj.Dispose()
                BtnSet(True)
            End If
            Return
        End If
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") = False Then Return
        Dim cV As String
        Dim InAdj As FrmInAdj
        cV = DbGPart(DbGPart.Bookmark, 0).ToString
        InAdj = New FrmInAdj(cV.ToString)
        BtnSet(False)
        InAdj.ShowDialog(Me)
        InAdj.Dispose()
        ' HighlightRec compares trimmed values, so widening the number here does not change which
        ' row it finds.
        cV = SysFunc.FillInSpace(cV.ToString, 20)
        OpenDatabases(" ", "PARTNO")
        HighlightRec(cV.ToString)
        BtnSet(True)
    End Sub

    ''' <summary>
    ''' Clears both grid filters and reloads with blank text. The category combo and the active
    ''' check box still apply, so this shows every part of the selected category, or every part when
    ''' the blank category is chosen.
    ''' </summary>
    Private Sub BtnBrowse_Click(sender As System.Object, e As System.EventArgs) Handles BtnBrowse.Click
        SysFunc.ClearFilterBarText(DbGPart)
        SysFunc.ClearFilterBarText(DBGCrossPart)
        OpenDatabases(" ", "PARTNO")
    End Sub

    ''' <summary>
    ''' Needs supervisor write access. After the user confirms, the part number is upper-cased and
    ''' widened to 20, then checked against ten referencing tables in a fixed order. The first table
    ''' that references the part shows its own message, re-enables the buttons and stops the delete.
    ''' Only a part referenced nowhere has its PARTS row and its PARTPIC image removed, after which
    ''' the list is reloaded.
    ''' </summary>
    Private Sub BtnDel_Click(sender As System.Object, e As System.EventArgs) Handles BtnDel.Click
        If DbGPart.Bookmark < 0 Then Return
        If ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = False Then Return
        BtnSet(False)
        If MsgBox("Delete Parts Code Record Selected?", MsgBoxStyle.YesNo, "Delete Parts Code Record") = MsgBoxResult.Yes Then
            Dim cPart As String
            cPart = DbGPart(DbGPart.Bookmark, 0).ToString.Trim.ToUpper()
            ' Only shorter values are widened; a value already 20 characters or longer is used as
            ' it is.
            If cPart.ToString.Length < 20 Then
                cPart = SysFunc.FillInSpace(cPart.ToString, 20)
            End If
            If DBFOpen.CheckIfRecordExists("CROSSPART", "PARTNO", "", "", cPart.ToString, "", "") Then
                MsgBox("Parts Code Record Linked to Cross Reference List. Cannot Delete!",
                       MsgBoxStyle.Critical, "Delete Parts Code Record")
                BtnSet(True) : Return
            End If
            If DBFOpen.CheckIfRecordExists("CROSSPART", "CPARTNO", "", "", cPart.ToString, "", "") Then
                MsgBox("Parts Code Record Linked to Cross Reference List. Cannot Delete!",
                       MsgBoxStyle.Critical, "Delete Parts Code Record")
                BtnSet(True) : Return
            End If
            If DBFOpen.CheckIfRecordExists("INADJ", "PARTNO", "", "", cPart.ToString, "", "") Then
                MsgBox("Parts Code Record Linked to Inventory Adjustment and Receipts Records. Cannot Delete!",
                       MsgBoxStyle.Critical, "Delete Parts Code Record")
                BtnSet(True) : Return
            End If
            If DBFOpen.CheckIfRecordExists("INVPART", "PARTNO", "", "", cPart.ToString, "", "") Then
                MsgBox("Parts Code Record Linked to Invoice Parts Records. Cannot Delete!",
                       MsgBoxStyle.Critical, "Delete Parts Code Record")
                BtnSet(True) : Return
            End If
            If DBFOpen.CheckIfRecordExists("ESTPART", "PARTNO", "", "", cPart.ToString, "", "") Then
                MsgBox("Parts Code Record Linked to Estimates Parts Records. Cannot Delete!",
                       MsgBoxStyle.Critical, "Delete Parts Code Record")
                BtnSet(True) : Return
            End If
            If DBFOpen.CheckIfRecordExists("PODET", "PARTNO", "", "", cPart.ToString, "", "") Then
                MsgBox("Parts Code Record Linked to Parts Purchase Order Records. Cannot Delete!",
                       MsgBoxStyle.Critical, "Delete Parts Code Record")
                BtnSet(True) : Return
            End If
            If DBFOpen.CheckIfRecordExists("COREADJ", "PARTNO", "", "", cPart.ToString, "", "") Then
                MsgBox("Parts Code Record Linked to Inventory Core Adjustment Records. Cannot Delete!",
                       MsgBoxStyle.Critical, "Delete Parts Code Record")
                BtnSet(True) : Return
            End If
            If DBFOpen.CheckIfRecordExists("PARTRDET", "PARTNO", "", "", cPart.ToString, "", "") Then
                MsgBox("Parts Code Record Linked to Inventory Parts Returns Records. Cannot Delete!",
                       MsgBoxStyle.Critical, "Delete Parts Code Record")
                BtnSet(True) : Return
            End If
            If DBFOpen.CheckIfRecordExists("WOPART", "PARTNO", "", "", cPart.ToString, "", "") Then
                MsgBox("Parts Code Record Linked to Work Order Parts Records. Cannot Delete!",
                       MsgBoxStyle.Critical, "Delete Parts Code Record")
                BtnSet(True) : Return
            End If
            If DBFOpen.CheckIfRecordExists("LABPART", "PARTNO", "", "", cPart.ToString, "", "") Then
                ' RetIsItUS only picks the spelling of the message; the delete is refused in both
                ' cases.
                If SysFunc.RetIsItUS Then
                    MsgBox("Parts Code Record Linked to Labor Rates Code Records. Cannot Delete!",
                           MsgBoxStyle.Critical, "Delete Parts Code Record")
                Else
                    MsgBox("Parts Code Record Linked to Labour Rates Code Records. Cannot Delete!",
                           MsgBoxStyle.Critical, "Delete Parts Code Record")
                End If
                BtnSet(True) : Return
            End If
            DBFOpen.DeleteStringRecordFromTable("PARTS", "PARTNO", "", "", cPart.ToString, "", "")
            DBFOpen.DeleteStringRecordFromTable("PARTPIC", "PARTNO", "", "", cPart.ToString, "", "")
            MsgBox("Parts Code Record Deleted!", MsgBoxStyle.Critical, "Delete Parts Code Record")
            OpenDatabases(" ", "PARTNO")
        End If
        BtnSet(True)
    End Sub

    ''' <summary>
    ''' Needs write access. The combo text is kept in iPartCatCode before the dialog opens. After an
    ''' OK, the old category is reselected and LoadPartCategory then selects the part's stored
    ''' category, which may have changed, before the list reloads and the row is reselected. lFirst
    ''' is set first so the reselection does not start a reload of its own.
    ''' </summary>
    Private Sub BtnEdit_Click(sender As System.Object, e As System.EventArgs) Handles BtnEdit.Click
        If DbGPart.Bookmark < 0 Then Return
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") = False Then Return
        Dim cCode As String
        Dim NewPart As PartEdit
        iPartCatCode = C1CPartCat.Text.ToString.Trim
        cCode = DbGPart(DbGPart.Bookmark, 0).ToString
        NewPart = New PartEdit(cCode.ToString, False)
        BtnSet(False)
        If NewPart.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            lFirst = True
            C1CPartCat.SelectedIndex = C1CPartCat.FindStringExact(iPartCatCode.ToString)
            LoadPartCategory(cCode.ToString)
            OpenDatabases(" ", "PARTNO")
            HighlightRec(cCode.ToString)
        End If
        NewPart.Dispose()
        BtnSet(True)
    End Sub

    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        Close()
    End Sub

    Private Sub DbGPart_DoubleClick(sender As Object, e As System.EventArgs) Handles DbGPart.DoubleClick
        ' Opens the editor only when the preceding mouse-up landed in the data area, and the flag
        ' is then cleared so the next double click needs a fresh click.
        If lDClick Then BtnEdit_Click(sender, e)
        lDClick = False
    End Sub
    ''' <summary>
    ''' Searches column 0 of DbGPart in a circle, starting just after the current row and wrapping
    ''' to 0, and makes the first row whose trimmed value equals cCode current. If nothing matches,
    ''' the loop stops back at the start row, which stays current. Example: 5 rows with row 3
    ''' current tests rows 4, 0, 1 and 2, then stops at 3. An empty grid is left alone.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)
        Dim nCount As Integer = DbGPart.Splits(0).Rows.Count
        Dim nStartPos As Integer
        Dim nNewBookMark As Integer
        If nCount > 0 Then
            nStartPos = DbGPart.Row
            nNewBookMark = (nStartPos + 1) Mod nCount
            Do Until nNewBookMark = nStartPos
                If DbGPart(nNewBookMark, 0).ToString.ToString.Trim = cCode.ToString.Trim Then
                    Exit Do
                End If
                nNewBookMark = (nNewBookMark + 1) Mod nCount
            Loop
            DbGPart.Row = nNewBookMark
        End If
    End Sub

    ''' <summary>
    ''' An empty box leaves the list as it is. Otherwise the other search boxes are cleared so that
    ''' only this search describes the list, and the part-number prefix search runs.
    ''' FrmParts_KeyDown turns Enter into Tab, which makes this run.
    ''' </summary>
    Private Sub TxtSchCode_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TxtSchCode.Validating
        Dim cSearch As String
        cSearch = TxtSchCode.Text.ToString.Trim
        If cSearch.ToString.Length = 0 Then Return
        TxtSchFactPartNo.Text = "" : TxtBarCode.Text = "" : TxtVendor.Text = ""
        OpenDatabases(cSearch.ToString, "PARTNO")
    End Sub

    Private Sub TxtSchFactPartNo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtSchFactPartNo.Validating
        Dim cSearch As String
        cSearch = TxtSchFactPartNo.Text.ToString.Trim
        If cSearch.ToString.Length = 0 Then Return
        TxtSchCode.Text = "" : TxtBarCode.Text = "" : TxtVendor.Text = ""
        OpenDatabases(cSearch.ToString, "FACTPARTNO")
    End Sub
    Private Sub TxtBarCode_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TxtBarCode.Validating
        Dim cSearch As String
        cSearch = TxtBarCode.Text.ToString.Trim
        ' Exit Sub here works like Return in the sibling handlers.
        If cSearch.ToString.Length = 0 Then Exit Sub
        TxtSchCode.Clear() : TxtSchFactPartNo.Clear() : TxtVendor.Clear()
        OpenDatabases(cSearch.ToString, "BARCODE")
    End Sub

    ''' <summary>
    ''' A filter can change the current row or leave none, so the cross list is rebuilt for the new
    ''' current row, or blanked when Bookmark is negative.
    ''' </summary>
    Private Sub DbGPart_AfterFilter(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGPart.AfterFilter
        If DbGPart.Bookmark < 0 Then
            OpenCrossPList(" ")
            Return
        End If
        OpenCrossPList(DbGPart(DbGPart.Bookmark, 0).ToString)
    End Sub

    Private Sub DbGPart_AfterSort(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGPart.AfterSort
        If DbGPart.Bookmark < 0 Then
            OpenCrossPList(" ")
            Return
        End If
        OpenCrossPList(DbGPart(DbGPart.Bookmark, 0).ToString)
    End Sub

    Private Sub DbGPart_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGPart.KeyDown
        ' Enter inside the grid opens the editor. The form-level KeyDown skips the Tab conversion
        ' while the grid has focus.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGPart_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DbGPart.MouseUp
        If DbGPart.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub DbGPart_ColMove(sender As Object, e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGPart.ColMove
        lColChg = True
    End Sub

    Private Sub DbGPart_ColResize(sender As Object, e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGPart.ColResize
        lColChg = True
    End Sub

    ''' <summary>
    ''' Rebuilds the cross list only when the row actually changes; moving between columns in the
    ''' same row reuses it. With no current row it is blanked.
    ''' </summary>
    Private Sub DbGPart_RowColChange(sender As Object, e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGPart.RowColChange
        Dim nLastRow As Integer
        Dim nCurrRow As Integer

        nLastRow = e.LastRow
        nCurrRow = DbGPart.Row

        If DbGPart.Bookmark < 0 Then
            OpenCrossPList(" ")
            Return
        End If
        If nCurrRow <> nLastRow Then
            OpenCrossPList(DbGPart(DbGPart.Bookmark, 0).ToString)
        End If
    End Sub
    ''' <summary>
    ''' Needs write access, and CheckIfPartACorePart must return True for the part widened to 20.
    ''' Otherwise an information message is shown and nothing opens. CoreAdj is opened for the part,
    ''' and on OK the list is reloaded and the part reselected.
    ''' </summary>
    Private Sub BtnCore_Click(sender As System.Object, e As System.EventArgs) Handles BtnCore.Click
        If DbGPart.Bookmark < 0 Then Return
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") = False Then Return
        Dim cV As String
        Dim CAdj As CoreAdj
        cV = DbGPart(DbGPart.Bookmark, 0).ToString.Trim
        cV = SysFunc.FillInSpace(cV.ToString, 20)
        If CheckIfPartACorePart(cV.ToString) = False Then
            MsgBox("Part Core Inventory not allowed. Edit Part and set part to allow Core Inventory",
                   MsgBoxStyle.Information, "Part Core Settings validation")
            Return
        End If
        CAdj = New CoreAdj(cV.ToString, 0, True)
        BtnSet(False)
        If CAdj.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            OpenDatabases(" ", "PARTNO")
            HighlightRec(cV.ToString)
        End If
        CAdj.Dispose()
        BtnSet(True)
    End Sub

    Private Sub MnuReceiveAdjust_Click(sender As System.Object, e As System.EventArgs) Handles MnuReceiveAdjust.Click
        BtnAdj_Click(sender, e)
    End Sub

    Private Sub MnuCoreAdjustment_Click(sender As System.Object, e As System.EventArgs) Handles MnuCoreAdjustment.Click
        BtnCore_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Uses the "WV" access level rather than the "W" that the editing actions check.
    ''' </summary>
    Private Sub MnuPurchaseHistory_Click(sender As System.Object, e As System.EventArgs) Handles MnuPurchaseHistory.Click
        If DbGPart.Bookmark < 0 Then Return
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then Return
        Dim cV As String
        Dim PartHist As PartPurchHist
        cV = DbGPart(DbGPart.Bookmark, 0).ToString
        PartHist = New PartPurchHist(cV.ToString)
        BtnSet(False)
        PartHist.ShowDialog(Me)
        PartHist.Dispose()
        BtnSet(True)
    End Sub

    Private Sub MnuSalesHistory_Click(sender As System.Object, e As System.EventArgs) Handles MnuSalesHistory.Click
        If DbGPart.Bookmark < 0 Then Return
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then Return
        Dim cV As String
        Dim SaleHist As PartSaleHist
        cV = DbGPart(DbGPart.Bookmark, 0).ToString
        SaleHist = New PartSaleHist(cV.ToString)
        BtnSet(False)
        SaleHist.ShowDialog(Me)
        SaleHist.Dispose()
        BtnSet(True)
    End Sub

    ''' <summary>
    ''' POTOPAYABLE is read again at click time, so the stored lPoToPayable is not relied on here.
    ''' On OK the list is reloaded with blank text.
    ''' </summary>
    Private Sub MnuVendorInvoice_Click(sender As System.Object, e As System.EventArgs) Handles MnuVendorInvoice.Click
        Dim lPOtoPay As Boolean
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") = False Then Return
        lPOtoPay = ReturnSysValueBoolean("POTOPAYABLE")
        If lPOtoPay = False Then Return
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim POpen As FrmPVOpen
        POpen = New FrmPVOpen
        BtnSet(False)
        If POpen.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            OpenDatabases(" ", "PARTNO")
        End If
        BtnSet(True)
        POpen.Dispose()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub MnuExit_Click(sender As System.Object, e As System.EventArgs) Handles MnuExit.Click
        BtnExit_Click(sender, e)
    End Sub

    Private Sub TBarPart_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles TBarPart.ItemClicked
        Dim cTag As String
        ' Dispatches on the clicked item's Name, trimmed and upper-cased. Names not listed here do
        ' nothing.
        cTag = e.ClickedItem.Name.ToString.TrimEnd.ToUpper
        If cTag = "TBEXIT" Then
            BtnExit_Click(sender, e)
        ElseIf cTag = "TBRECEIVEPARTS" Then
            BtnAdj_Click(sender, e)
        ElseIf cTag = "TBCOREADJUSTMENTS" Then
            BtnCore_Click(sender, e)
        ElseIf cTag = "TBPURCHASEHISTORY" Then
            MnuPurchaseHistory_Click(sender, e)
        ElseIf cTag = "TBSALESHISTORY" Then
            MnuSalesHistory_Click(sender, e)
        ElseIf cTag = "TBOPENINVOICES" Then
            MnuVendorInvoice_Click(sender, e)
        ElseIf cTag = "TBPARTIMAGE" Then
            MnuPartImage_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Same circular search as HighlightRec, applied to column 0 of DBGCrossPart.
    ''' </summary>
    Private Sub HighlightCrossRec(ByVal cCode As String)
        Dim nCount As Integer = DBGCrossPart.Splits(0).Rows.Count
        Dim nStartPos As Integer
        Dim nNewBookMark As Integer
        If nCount > 0 Then
            nStartPos = DBGCrossPart.Row
            nNewBookMark = (nStartPos + 1) Mod nCount
            Do Until nNewBookMark = nStartPos
                If DBGCrossPart(nNewBookMark, 0).ToString.ToString.Trim = cCode.ToString.Trim Then
                    Exit Do
                End If
                nNewBookMark = (nNewBookMark + 1) Mod nCount
            Loop
            DBGCrossPart.Row = nNewBookMark
        End If
    End Sub
    ''' <summary>
    ''' Needs a current part and write access. The part number comes from column 0 of the main grid,
    ''' unless the cross grid's current row has non-blank text in its column 2, which is then used
    ''' instead. Column 5 of the main grid is passed as the second argument. On OK, the cross filter
    ''' is cleared and the cross list is rebuilt for the chosen number.
    ''' </summary>
    Private Sub BtnCrossRef_Click(sender As System.Object, e As System.EventArgs) Handles BtnCrossRef.Click
        If DbGPart.Bookmark < 0 Then Return
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") = False Then Return
        Dim cCPNo As String
        Dim cCPDesC As String
        Dim CrossPart As FrmCrossPart
        cCPNo = DbGPart(DbGPart.Bookmark, 0).ToString
        If DBGCrossPart(DBGCrossPart.Bookmark, 2).ToString.Trim.Length > 0 Then
            cCPNo = DBGCrossPart(DBGCrossPart.Bookmark, 2).ToString
        End If
        cCPDesC = DbGPart(DbGPart.Bookmark, 5).ToString
        CrossPart = New FrmCrossPart(cCPNo.ToString, cCPDesC.ToString)
        BtnSet(False)
        If CrossPart.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            SysFunc.ClearFilterBarText(DBGCrossPart)
            OpenCrossPList(cCPNo.ToString)
        End If
        CrossPart.Dispose()
        BtnSet(True)
    End Sub

    ''' <summary>
    ''' Edits the part in column 0 of the current cross row. On OK, the category is loaded for the
    ''' main-grid part, the list is reloaded and that part reselected, then the cross list is
    ''' rebuilt for it and the edited cross row reselected. The main row must be current before the
    ''' cross list is rebuilt, because DbGPart_RowColChange rebuilds the cross list too.
    ''' </summary>
    Private Sub BtnEditCrossRef_Click(sender As System.Object, e As System.EventArgs) Handles BtnEditCrossRef.Click
        Dim cPRCode As String
        Dim cCPCode As String
        If DBGCrossPart.Bookmark < 0 Then Return
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") = False Then Return
        cPRCode = DBGCrossPart(DBGCrossPart.Bookmark, 0).ToString
        cCPCode = DbGPart(DbGPart.Bookmark, 0).ToString
        Dim NewPart As PartEdit
        NewPart = New PartEdit(cPRCode.ToString, False)
        BtnSet(False)
        If NewPart.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            lFirst = True
            LoadPartCategory(cCPCode.ToString)
            OpenDatabases(" ", "PARTNO")
            HighlightRec(cCPCode.ToString)
            OpenCrossPList(cCPCode.ToString)
            HighlightCrossRec(cPRCode.ToString)
        End If
        NewPart.Dispose()
        BtnSet(True)
    End Sub

    Private Sub MnuPartImage_Click(sender As Object, e As EventArgs) Handles MnuPartImage.Click
        If DbGPart.Bookmark < 0 Then Return
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") = False Then Return
        Dim cV As String
        cV = DbGPart(DbGPart.Bookmark, 0).ToString.Trim
        ' Widened to 20 for the PARTPIC lookup and passed on in that form. Without an image row
        ' the viewer is not opened.
        cV = SysFunc.FillInSpace(cV.ToString, 20)
        If DBFOpen.CheckIfRecordExists("PARTPIC", "PARTNO", "", "", cV.ToString, "", "") = False Then
            MsgBox("No Image on file for Part Number Selected",
                   MsgBoxStyle.Information, "View Part Image")
            Return
        End If
        Dim PartPic As ViewPartPic
        PartPic = New ViewPartPic(cV.ToString)
        BtnSet(False)
        PartPic.ShowDialog(Me)
        PartPic.Dispose()
        BtnSet(True)
    End Sub
    ''' <summary>
    ''' A change made by the user clears every search box and reloads by category. A change made by
    ''' code while lFirst is True is skipped. Either way lFirst ends False, so each code-set
    ''' selection suppresses one reload only.
    ''' </summary>
    Private Sub C1CPartCat_TextChanged(sender As Object, e As EventArgs) Handles C1CPartCat.TextChanged
        If Not lFirst Then
            TxtSchFactPartNo.Text = "" : TxtBarCode.Text = "" : TxtSchCode.Text = ""
            TxtVendor.Text = ""
            OpenDatabases(" ", "PARTNO")
        End If
        lFirst = False
    End Sub

    Private Sub DbGPart_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGPart.FormatText
        ' Column 12 is ACTIVE, the last column in the SELECT list. It displays the row position
        ' plus one instead of its stored value, so the third row shows 3.
        If e.ColIndex = 12 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

    ''' <summary>
    ''' iStrData is reset before the dialog opens. On OK the value the dialog left in it becomes the
    ''' vendor text. The search itself runs later from TxtVendor_LostFocus.
    ''' </summary>
    Private Sub LookVendor()
        iStrData = " "
        Dim LookVndr As LookVend
        LookVndr = New LookVend(TxtVendor.Text.ToString)
        If LookVndr.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtVendor.Text = iStrData.ToString
        End If
        LookVndr.Dispose()
    End Sub

    Private Sub TxtVendor_DoubleClick(sender As Object, e As EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub

    Private Sub TxtVendor_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub

    ''' <summary>
    ''' Blank text leaves the list as it is. The code is widened to 20 and must have a non-blank
    ''' vendor name; if it does not, the user is warned, the box is cleared and no search runs. A
    ''' valid code clears the other search boxes and lists that vendor's parts. This box searches on
    ''' losing focus, while the other search boxes search on Validating.
    ''' </summary>
    Private Sub TxtVendor_LostFocus(sender As Object, e As EventArgs) Handles TxtVendor.LostFocus
        Dim cSearch As String
        cSearch = TxtVendor.Text.ToString.Trim.ToUpper
        If cSearch.ToString.Length = 0 Then Return
        cSearch = FillInSpace(cSearch.ToString, 20)
        If DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", cSearch.ToString, "NAME", "").ToString.Trim.ToString.Trim.Length = 0 Then
            MsgBox("Vendor (Supplier) Code NOT on file!", MsgBoxStyle.Critical, "Vendor Code Validation")
            TxtVendor.Clear() : Exit Sub
        End If
        TxtSchFactPartNo.Text = "" : TxtBarCode.Text = "" : TxtSchCode.Text = ""
        OpenDatabases(cSearch.ToString, "VENDOR")
    End Sub

End Class
