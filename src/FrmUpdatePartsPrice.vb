' Edits the cost, fleet price and three price levels of active parts that belong to one vendor.
' OpenDatabases runs a parameterised SQL query into dsParts and binds it to the grid. Whenever the
' grid's current row changes, that row's part number goes into cPartNo, and LoadPartRec reads the
' full record from TINVENTORYTable. That table is opened in the Load handler and closed in
' FormClosing. Edit mode, switched by BtnSet, ends in BtnSave_Click: it locks the record, writes
' it back, reloads the grid and reselects the saved part, while a cost change proposes prices from
' per-category markup rates. Option Compare Text makes string comparisons here case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports VistaDB
Imports VistaDB.Provider
Imports VistaDB.DDA

Public Class FrmUpdatePartsPrice

#Region "Private Sub LookVendor()"
    ''' <summary>
    ''' Opens the vendor lookup dialog seeded with the current text. On OK, the chosen code comes
    ''' back through the shared SysVar.iStrData, which is reset first so a stale value cannot be
    ''' copied in.
    ''' </summary>
    Private Sub LookVendor()
        Dim FrmLook As LookVend
        SysVar.iStrData = " "
        FrmLook = New LookVend(TxtVendor.Text.ToString)
        If FrmLook.ShowDialog = DialogResult.OK Then
            TxtVendor.Text = SysVar.iStrData.ToString
        End If
        FrmLook.Dispose()
    End Sub
#End Region


#Region "Private Sub OpenDatabases()"
    ''' <summary>
    ''' Reloads the grid with the active parts whose VENDOR matches the text box, ordered by part
    ''' number, then shows the first current row's record below the grid.
    ''' </summary>
    Private Sub OpenDatabases()
        Dim lStat As Boolean = True
        Dim cSqlStrFld As String
        Dim cSqlStrIn As String
        ' The vendor is trimmed and uppercased here and later passed through FillInSpace with
        ' width 20, so it is compared in the same form as the VENDOR keys built in
        ' TxtVendor_Validating.
        Dim iVendor As String = TxtVendor.Text.ToString.Trim.ToUpper
        Cursor.Current = Cursors.WaitCursor

        cSqlStrFld = "PARTNO, DESCRIPT, FACTPARTNO, QTY, PRICE, CATCODE, MAKE, " &
                     "BARCODE, UNIT, LOCATION, VENDOR, QTYOUT, ACTIVE"
        ' Filter bar text is cleared before rebinding so the new rows are not hidden by a filter
        ' typed against the previous vendor.
        SysFunc.ClearFilterBarText(DbGPart)                     'clear filters
        cSqlStrIn = "SELECT " & cSqlStrFld.ToString & " FROM PARTS"
        cSqlStrIn = cSqlStrIn.ToString & " WHERE ACTIVE = True"

        cOldVendor = iVendor.ToString
        iVendor = SysFunc.FillInSpace(iVendor.ToString, 20)

        ' With no vendor entered, a fixed 20-character value is bound instead of a blank
        ' parameter, so the query still runs and an empty vendor does not match parts that have a
        ' blank VENDOR.
        If iVendor.ToString.Trim.Length = 0 Then
            iVendor = "ZZZZZZZZZZZZZZZZZZZZ"
        End If

        cSqlStrIn = cSqlStrIn.ToString & " AND VENDOR = @VENDOR" &
                " ORDER BY PARTNO"

        ' Each error shows a message and then runs the query again on Retry. The loop ends after the
        ' fill and the grid binding succeed, or when the user cancels.
        Do While lStat
            Try
                Dim dAdapter As New VistaDBDataAdapter With {.SelectCommand = New VistaDBCommand(cSqlStrIn.ToString, SysVar.TConn)}
                dAdapter.SelectCommand.Parameters.AddWithValue("@VENDOR", iVendor.ToString)
                dsParts = New DataSet
                dAdapter.Fill(dsParts, "PARTS")
                DbGPart.SetDataBinding(dsParts, "PARTS", True)

                ' The flag is cleared right after binding, so an exception raised later in this
                ' block still lets the user retry or cancel, but a successful load ends the loop.
                lStat = False

                dAdapter.Dispose()

                ' A negative Bookmark means the grid has no current row, for example when the
                ' vendor has no active parts. LoadPartRec then clears the edit fields instead of
                ' reading a record.
                If DbGPart.Bookmark < 0 Then
                    cPartNo = ""
                    LoadPartRec()

                Else
                    cPartNo = DbGPart.Item(DbGPart.Bookmark, 0).ToString  'PartNo
                    LoadPartRec()
                End If

            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Inventory Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lStat = False
                End If
            End Try
        Loop
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "Private Sub BtnSet(lSet As Boolean) "
    ''' <summary>
    ''' Switches between browse mode (False) and edit mode (True). In edit mode, navigation, the
    ''' vendor box and the grid are disabled so cPartNo cannot change before Save or Cancel. Part
    ''' number and category stay read-only in both modes.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)

        BtnEdit.Enabled = Not lSet
        BtnBrowse.Enabled = Not lSet
        BtnExit.Enabled = Not lSet
        TxtVendor.Enabled = Not lSet
        DbGPart.Enabled = Not lSet

        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet

        TxtPartNo.Enabled = False
        TxtCatCode.Enabled = False
        C1NCost.Enabled = lSet

        C1NFleetPrice.Enabled = lSet
        C1NPrice.Enabled = lSet
        C1NPrice2.Enabled = lSet
        C1NPrice3.Enabled = lSet
    End Sub
#End Region


#Region "Private Sub LoadPartRec()"
    ''' <summary>
    ''' Shows the record named by cPartNo in the edit controls, or zeros them when cPartNo is empty
    ''' or the part is not found. It also stores the loaded cost in nOldCost, which
    ''' C1NCost_Validating compares against to tell whether the cost was changed.
    ''' </summary>
    Private Sub LoadPartRec()

        nOldCost = 0
        cPartNo = cPartNo.ToString.Trim.ToUpper
        ' Both labels are reset on every call so text from the previous part never remains when
        ' the new part has no user id, change date or category.
        LblChg.ResetText()

        LblCatCode.ResetText()

        If cPartNo.ToString.Length > 0 Then
            ' Part numbers shorter than 20 characters go through FillInSpace with width 20 before
            ' the PARTS_PARTNO index lookup, which also positions TINVENTORYTable on that row for
            ' the reads below.
            If cPartNo.ToString.Length < 20 Then
                cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
            End If

            If TINVENTORYTable.Find("PARTNO:" & SysFunc.PrepareStr(cPartNo.ToString), "PARTS_PARTNO", False, False) = True Then

                TxtPartNo.Text = DBFOpen.GetStrData(TINVENTORYTable, "PartNo").ToString.Trim
                C1NPrice.Value = DBFOpen.GetDoubleData(TINVENTORYTable, "Price")

                C1NPrice2.Value = DBFOpen.GetDoubleData(TINVENTORYTable, "Price2")
                C1NPrice3.Value = DBFOpen.GetDoubleData(TINVENTORYTable, "Price3")
                C1NFleetPrice.Value = DBFOpen.GetDoubleData(TINVENTORYTable, "FleetPrice")

                C1NCost.Value = DBFOpen.GetDoubleData(TINVENTORYTable, "Cost")
                nOldCost = DBFOpen.GetDoubleData(TINVENTORYTable, "Cost")

                Dim iCatCode = DBFOpen.GetStrData(TINVENTORYTable, "CatCode").ToString.Trim
                TxtCatCode.Text = iCatCode.ToString.Trim

                'lblChg
                If DBFOpen.GetStrData(TINVENTORYTable, "UserId").ToString.Trim.Length > 0 Then
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " &
                    DBFOpen.GetStrData(TINVENTORYTable, "UserId").ToString.Trim
                End If

                If Not TINVENTORYTable.Get("ChgDate").IsNull Then
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " &
                    Format(TINVENTORYTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
                End If


                ' The category code is widened the same way before looking up its description in
                ' PARTCAT.
                iCatCode = SysFunc.FillInSpace(iCatCode.ToString, 20)
                LblCatCode.Text = DBFOpen.ReturnNameOrDecription("PARTCAT", "CATCODE", iCatCode.ToString,
                                                                 "CATDESC", "").ToString.Trim

                Return

            Else
                'record not on file clear components
                TxtPartNo.Text = ""
                TxtCatCode.Text = ""
                C1NPrice.Value = 0
                C1NPrice2.Value = 0
                C1NPrice3.Value = 0
                C1NFleetPrice.Value = 0

                C1NCost.Value = 0
                LblChg.ResetText()
                Return
            End If

        Else

            TxtPartNo.Text = ""
            TxtCatCode.Text = ""
            C1NPrice.Value = 0
            C1NPrice2.Value = 0
            C1NPrice3.Value = 0
            C1NFleetPrice.Value = 0

            C1NCost.Value = 0
            LblChg.ResetText()
        End If
    End Sub

#End Region


#Region "Private Sub FrmUpdatePartsPrice_Load(sender As Object, e As EventArgs) Handles MyBase.Load"
    ''' <summary>
    ''' Opens the PARTS table before OpenDatabases runs, because loading the grid calls LoadPartRec,
    ''' which reads from TINVENTORYTable.
    ''' </summary>
    Private Sub FrmUpdatePartsPrice_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        TINVENTORYTable = DBFOpen.OpenOneFile("PARTS")

        ToolTip.SetToolTip(TxtVendor, "Enter Vendor Code to Select view all parts by. Press F5 or Double Click to view or select from Vendor list")
        ToolTip.SetToolTip(BtnEdit, "Edit Parts Price for Part Record Selected")
        ToolTip.SetToolTip(BtnExit, "Close And Exit Parts Inventory Price change by Vendor (Supplier) Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Parts Code Records")

        lDClick = False
        lColChg = False

        cOldVendor = ""
        cPartNo = ""
        TxtVendor.CharacterCasing = CharacterCasing.Upper

        OpenDatabases()

        ' A saved column layout is restored after the first data binding so it applies to the
        ' bound columns. The file name matches the one written in FormClosing apart from letter
        ' case.
        If SysFunc.ExistGridLayout("PARTPRC") = True Then
            DbGPart.LoadLayout(SysFunc.ReturnUserDataPath.ToString & "PartPrc.txt")
        End If

        DbGPart.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGPart)      'set escape key to clear filterbar text

        BtnSet(False)
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "Private Sub FrmUpdatePartsPrice_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown"
    ''' <summary>
    ''' Outside the grid, Enter behaves like Tab and moves to the next control. Inside the grid,
    ''' Enter is left to DbGPart_KeyDown, which opens editing.
    ''' </summary>
    Private Sub FrmUpdatePartsPrice_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not DbGPart.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
#End Region


#Region "Private Sub FrmUpdatePartsPrice_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing"
    ''' <summary>
    ''' Offers to save the grid layout only when ColMove or ColResize set lColChg. It then releases
    ''' the DataSet and closes the PARTS table opened in the Load handler.
    ''' </summary>
    Private Sub FrmUpdatePartsPrice_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo,
                      "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                DbGPart.SaveLayout(SysFunc.ReturnUserDataPath.ToString & "PARTPRC.TXT")
                SysFunc.SaveGridLayOut("PARTPRC")
            End If
        End If

        lDClick = False
        lColChg = False
        cPartNo = Nothing
        dsParts.Dispose()

        cOldVendor = Nothing
        nOldCost = 0

        TINVENTORYTable.Close()
        TINVENTORYTable.Dispose()

        GC.Collect()
    End Sub

#End Region

#Region "Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click"
    ''' <summary>
    ''' Reruns the vendor query after clearing any filter text, restoring the full list for the
    ''' current vendor.
    ''' </summary>
    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        SysFunc.ClearFilterBarText(DbGPart)  'clear filters
        OpenDatabases()
    End Sub
#End Region


#Region "Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click"
    ''' <summary>
    ''' Rereads the stored record, which discards any values typed into the price fields, and
    ''' returns to browse mode.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        LoadPartRec()
        BtnSet(False)
    End Sub
#End Region


#Region "Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click"
    ''' <summary>
    ''' Takes the part number from column 0 of the current row. Editing starts only when the grid
    ''' has a current row and the screen-access check for write passes, and the record is reloaded
    ''' first so the fields hold its current stored values.
    ''' </summary>
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        If DbGPart.Bookmark >= 0 Then
            cPartNo = DbGPart.Item(DbGPart.Bookmark, 0).ToString  'PartNo

            ' Edit mode opens only when SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") returns True.
            If SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") = True Then
                LoadPartRec()
                BtnSet(True)
                C1NCost.Focus()
            End If
        End If
    End Sub
#End Region


#Region "Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click"
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = DialogResult.OK
    End Sub
#End Region


#Region "Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click"
    ''' <summary>
    ''' Writes the edited cost and prices back to the PARTS record along with the current user id
    ''' and time. It then reloads the grid and reselects the same part.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click

        cPartNo = cPartNo.ToString.Trim.ToUpper

        If cPartNo.ToString.Length > 0 Then
            If cPartNo.ToString.Length < 20 Then
                cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)
            End If

            ' Find both checks that the part still exists and positions the table on it.
            ' LockRecord must succeed before any Put call, so a failed lock leaves the record
            ' untouched and the form stays in edit mode.
            If TINVENTORYTable.Find("PARTNO:" & SysFunc.PrepareStr(cPartNo.ToString),
                                    "PARTS_PARTNO", False, False) = False Then
                MsgBox("Parts Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical,
                       "Save Changes to Parts Inventory Record")
                Return
            End If

            If DBFOpen.LockRecord(TINVENTORYTable, "Parts Inventory Record") = False Then
                MsgBox("Parts Inventory Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical,
                       "Save Changes to Parts Inventory Record")
                Return
            End If


            'updated price
            TINVENTORYTable.PutDouble("Price", C1NPrice.Value)
            TINVENTORYTable.PutDouble("FleetPrice", C1NFleetPrice.Value)
            TINVENTORYTable.PutDouble("Cost", C1NCost.Value)

            TINVENTORYTable.PutDouble("Price2", C1NPrice2.Value)
            TINVENTORYTable.PutDouble("Price3", C1NPrice3.Value)

            TINVENTORYTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
            TINVENTORYTable.PutDateTime("ChgDate", Now)

            TINVENTORYTable.Post()

            ' The lock taken above is released by the row id of the record just posted.
            TINVENTORYTable.Unlock(TINVENTORYTable.CurrentRow.RowId)
        End If
        ' The part number is copied before OpenDatabases, because reloading the grid changes
        ' cPartNo to the first row's part.
        Dim cCode = cPartNo.ToString

        BtnSet(False)
        OpenDatabases()
        HighlightRec(cCode.ToString)
    End Sub
#End Region

#Region "Private Sub HighlightRec(cCode As String) "
    ''' <summary>
    ''' Selects the grid row whose column 0 matches cCode, ignoring surrounding spaces and letter
    ''' case. The search starts one row after the current row and wraps around. With 5 rows and
    ''' current row 3, rows 4, 0, 1 and 2 are checked, and if none matches, j comes back to 3 and
    ''' the current row stays selected.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)

        Dim i = DbGPart.Splits(0).Rows.Count
        If i > 0 Then
            Dim nBmRow = DbGPart.Row
            Dim j = (nBmRow + 1) Mod i
            While j <> nBmRow
                If DbGPart.Item(j, 0).ToString.ToString.Trim = cCode.ToString.Trim Then
                    Exit While
                End If

                j = (j + 1) Mod i
            End While
            DbGPart.Row = j
        End If
    End Sub
#End Region

#Region "Private Sub DbGPart_DoubleClick(sender As Object, e As EventArgs)"
    ''' <summary>
    ''' Opens editing only when the preceding MouseUp landed in the data area, so double-clicks on
    ''' headers or the filter bar do nothing. The flag is cleared every time so it applies to one
    ''' double-click only.
    ''' </summary>
    Private Sub DbGPart_DoubleClick(sender As Object, e As EventArgs) Handles DbGPart.DoubleClick

        If lDClick = True Then
            BtnEdit_Click(sender, e)
        End If

        lDClick = False
    End Sub
#End Region
#Region "Private Sub DbGPart_AfterFilter(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs)"
    ''' <summary>
    ''' Filtering can change or remove the current row, so the record below the grid is reloaded
    ''' from whatever row is now current, or cleared if none.
    ''' </summary>
    Private Sub DbGPart_AfterFilter(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGPart.AfterFilter
        If DbGPart.Bookmark < 0 Then
            cPartNo = ""
            LoadPartRec()
            Return
        End If

        cPartNo = DbGPart.Item(DbGPart.Bookmark, 0).ToString  'PartNo
        LoadPartRec()
    End Sub
#End Region

#Region "Private Sub DbGPart_AfterSort(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGPart.AfterSort"
    ''' <summary>
    ''' Sorting moves a different row under the cursor, so the displayed record is refreshed the
    ''' same way as after filtering.
    ''' </summary>
    Private Sub DbGPart_AfterSort(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGPart.AfterSort
        If DbGPart.Bookmark < 0 Then
            cPartNo = ""
            LoadPartRec()
            Return
        End If

        cPartNo = DbGPart.Item(DbGPart.Bookmark, 0).ToString  'PartNo
        LoadPartRec()
    End Sub
#End Region

#Region "Private Sub DbGPart_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGPart.KeyDown"
    Private Sub DbGPart_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGPart.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub
#End Region

#Region "Private Sub DbGPart_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGPart.MouseUp"
    ''' <summary>
    ''' Records whether the last mouse release was over data cells, for use by DbGPart_DoubleClick.
    ''' </summary>
    Private Sub DbGPart_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGPart.MouseUp
        If DbGPart.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
#End Region

#Region "Private Sub DbGPart_ColMove(sender As Object, e As C1.Win.C1TrueDBGrid.ColMoveEventArgs)"
    ''' <summary>
    ''' Any column move or resize marks the layout as changed so FormClosing offers to save it.
    ''' </summary>
    Private Sub DbGPart_ColMove(sender As Object, e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGPart.ColMove
        lColChg = True
    End Sub
#End Region

#Region "Private Sub DbGPart_ColResize(sender As Object, e As C1.Win.C1TrueDBGrid.ColResizeEventArgs)"
    Private Sub DbGPart_ColResize(sender As Object, e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGPart.ColResize
        lColChg = True
    End Sub
#End Region

#Region "Private Sub DbGPart_RowColChange(sender As Object, e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs)"
    ''' <summary>
    ''' Reloads the record only when the row changes. Moving between columns of the same row leaves
    ''' the fields alone, so edits already on screen are not overwritten.
    ''' </summary>
    Private Sub DbGPart_RowColChange(sender As Object, e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGPart.RowColChange

        Dim nLastRow As Integer = e.LastRow
        Dim nBkm As Integer = DbGPart.Row

        If DbGPart.Bookmark < 0 Then
            cPartNo = ""
            LoadPartRec()
            Return
        End If

        If nBkm <> nLastRow Then
            cPartNo = DbGPart.Item(DbGPart.Bookmark, 0).ToString  'PartNo
            LoadPartRec()
        End If


    End Sub
#End Region

#Region "Private Sub DbGPart_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs)"
    ''' <summary>
    ''' Column 12 is ACTIVE, the thirteenth field in the SELECT list. Its displayed text is replaced
    ''' by a 1-based row number, so grid row 0 shows "1".
    ''' </summary>
    Private Sub DbGPart_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGPart.FormatText
        If e.ColIndex = 12 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
#End Region

#Region "Private Sub TxtVendor_DoubleClick(sender As Object, e As EventArgs) Handles TxtVendor.DoubleClick"
    Private Sub TxtVendor_DoubleClick(sender As Object, e As EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub
#End Region


#Region "Private Sub TxtVendor_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtVendor.KeyDown"
    Private Sub TxtVendor_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub
#End Region


#Region "Private Sub TxtVendor_Validating(sender As Object, e As CancelEventArgs) Handles TxtVendor.Validating"
    ''' <summary>
    ''' A blank vendor is accepted without a lookup. A code that is not in VENDOR clears the box
    ''' after the message. A known code shows the vendor's name and reloads the grid for it.
    ''' </summary>
    Private Sub TxtVendor_Validating(sender As Object, e As CancelEventArgs) Handles TxtVendor.Validating

        Dim iVend As String = TxtVendor.Text.ToString.Trim.ToUpper
        LblVendor.ResetText()

        If iVend.ToString.Length > 0 Then

            iVend = SysFunc.FillInSpace(iVend.ToString, 20)
            Dim cVendorName As String = DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", "VENDOR",
                                                                                 iVend.ToString,
                                                                                 "NAME", "").ToString.Trim
            If cVendorName.ToString.Trim.Length > 0 Then
                LblVendor.Text = cVendorName.ToString.Trim
                OpenDatabases()
            Else
                MsgBox("Vendor (Supplier) Code NOT on file!", MsgBoxStyle.Critical, "Vendor Code Validation")
                TxtVendor.Clear()
            End If

        End If

    End Sub
#End Region


#Region "Private Sub C1NCost_Validating(sender As Object, e As CancelEventArgs) Handles C1NCost.Validating"
    ''' <summary>
    ''' Proposes prices from the new cost using category markup rates for PRICE1, PRICE2, PRICE3 and
    ''' FLEET, in that order. It does nothing when the cost is zero or equals the cost loaded by
    ''' LoadPartRec.
    ''' </summary>
    Private Sub C1NCost_Validating(sender As Object, e As CancelEventArgs) Handles C1NCost.Validating

        Dim cCatCode As String = TxtCatCode.Text.ToString
        If Not (Not (C1NCost.Value = 0) And Not (nOldCost = C1NCost.Value)) Then
            Return
        End If

        Dim nMarkup As Double, nDif As Double

        ' A zero price is set to cost plus cost times rate, rounded to 2 places. With cost 8.00
        ' and rate 0.5 it becomes 12.00. A rate of zero or less leaves the price unchanged.
        If C1NPrice.Value = 0 Then
            nMarkup = SysFunc.GetMarkupRate("PRICE1", cCatCode.ToString)
            If nMarkup > 0 Then
                nMarkup = C1NCost.Value * nMarkup
                C1NPrice.Value = Math.Round(C1NCost.Value + nMarkup, 2)
            End If
        Else
            ' An existing price is only raised when its markup on cost is below the rate, the same
            ' basis a new price uses. With cost 10.00, price 12.00 and rate 0.25, the markup is
            ' 2/10 = 0.2, so the price becomes 12.50. The cost is nonzero here, so the division
            ' cannot be by zero.
            nDif = C1NPrice.Value - C1NCost.Value
            nMarkup = SysFunc.GetMarkupRate("PRICE1", cCatCode.ToString)
            If nMarkup > 0 Then
                nDif = nDif / C1NCost.Value
                If nDif < nMarkup Then
                    nMarkup = C1NCost.Value * nMarkup
                    C1NPrice.Value = Math.Round(C1NCost.Value + nMarkup, 2)
                End If
            End If
        End If

        ' Price level 2 follows the same rules as level 1, using the PRICE2 rate.
        If C1NPrice2.Value = 0 Then
            nMarkup = SysFunc.GetMarkupRate("PRICE2", cCatCode.ToString)
            If nMarkup > 0 Then
                nMarkup = C1NCost.Value * nMarkup
                C1NPrice2.Value = Math.Round(C1NCost.Value + nMarkup, 2)
            End If
        Else
            nDif = C1NPrice2.Value - C1NCost.Value
            nMarkup = SysFunc.GetMarkupRate("PRICE2", cCatCode.ToString)
            If nMarkup > 0 Then
                nDif = nDif / C1NCost.Value
                If nDif < nMarkup Then
                    nMarkup = C1NCost.Value * nMarkup
                    C1NPrice2.Value = Math.Round(C1NCost.Value + nMarkup, 2)
                End If
            End If
        End If

        ' Price level 3 follows the same rules, using the PRICE3 rate.
        If C1NPrice3.Value = 0 Then
            nMarkup = SysFunc.GetMarkupRate("PRICE3", cCatCode.ToString)
            If nMarkup > 0 Then
                nMarkup = C1NCost.Value * nMarkup
                C1NPrice3.Value = Math.Round(C1NCost.Value + nMarkup, 2)
            End If
        Else
            nDif = C1NPrice3.Value - C1NCost.Value
            nMarkup = SysFunc.GetMarkupRate("PRICE3", cCatCode.ToString)
            If nMarkup > 0 Then
                nDif = nDif / C1NCost.Value
                If nDif < nMarkup Then
                    nMarkup = C1NCost.Value * nMarkup
                    C1NPrice3.Value = Math.Round(C1NCost.Value + nMarkup, 2)
                End If
            End If
        End If

        ' The fleet price follows the same rules, using the FLEET rate.
        If C1NFleetPrice.Value = 0 Then
            nMarkup = SysFunc.GetMarkupRate("FLEET", cCatCode.ToString)
            If nMarkup > 0 Then
                nMarkup = C1NCost.Value * nMarkup
                C1NFleetPrice.Value = Math.Round(C1NCost.Value + nMarkup, 2)
            End If
        Else
            nDif = C1NFleetPrice.Value - C1NCost.Value
            nMarkup = SysFunc.GetMarkupRate("FLEET", cCatCode.ToString)
            If nMarkup > 0 Then
                nDif = nDif / C1NCost.Value
                If nDif < nMarkup Then
                    nMarkup = C1NCost.Value * nMarkup
                    C1NFleetPrice.Value = Math.Round(C1NCost.Value + nMarkup, 2)
                End If
            End If
        End If

    End Sub
#End Region


#Region "Private Sub C1NPrice_Validating(sender As Object, e As CancelEventArgs) Handles C1NPrice.Validating"
    ''' <summary>
    ''' A zero fleet price defaults to the main price when the main price field is left.
    ''' </summary>
    Private Sub C1NPrice_Validating(sender As Object, e As CancelEventArgs) Handles C1NPrice.Validating
        If C1NFleetPrice.Value = 0 Then
            C1NFleetPrice.Value = C1NPrice.Value
        End If
    End Sub


#End Region


#Region " Private Variables "
    ''' <summary>
    ''' Holds the rows bound to the grid. It is replaced on each reload and disposed in FormClosing.
    ''' </summary>
    Dim dsParts As DataSet
    ''' <summary>
    ''' Set by DbGPart_MouseUp when the pointer is over data cells, and read and cleared by
    ''' DbGPart_DoubleClick.
    ''' </summary>
    Dim lDClick As Boolean
    Dim lColChg As Boolean
    ''' <summary>
    ''' Part number of the grid row being shown or edited, shared by LoadPartRec, BtnEdit_Click and
    ''' BtnSave_Click. It is held padded after LoadPartRec runs.
    ''' </summary>
    Dim cPartNo As String

    Dim cOldVendor As String
    ''' <summary>
    ''' Cost as stored when the record was loaded. A cost change is detected by comparing against
    ''' it.
    ''' </summary>
    Dim nOldCost As Double

    ''' <summary>
    ''' The PARTS table used to read and write individual records by index, separate from the SQL
    ''' query that fills the grid.
    ''' </summary>
    Dim TINVENTORYTable As IVistaDBTable
#End Region

End Class
