' Lists purchase orders in a grid and keeps two dependent grids, the order's part lines and its
' linked invoice/work-order rows, in step with the selected order. OpenDatabases builds the header
' query from whichever search control was last validated. After binding, it calls LoadPoDetail and
' LoadPoInvWo with the current row's PO number from column 0, or with 0 when no row is current.
' Button handlers check write access, disable the screen through BtnSet while a child dialog is
' open, then requery and move the highlight back to the affected rows. The lFirst flag holds back
' reloads while the form loads, and Option Compare Text makes string comparisons here ignore case.
Option Compare Text

Public Class POHeader
    ''' <summary>
    ''' Values given to the constructor. When one is positive, Load opens the list on the PO linked
    ''' to that invoice or work order, and both are passed on to the header editor.
    ''' </summary>
    Dim nInvoice, nWoNum As Long
    ''' <summary>
    ''' Set by MouseUp when the pointer is over grid data cells; DoubleClick closes the form only
    ''' while it is True, so double-clicking headers or other grid areas does nothing.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' When True, closing the form offers to save the PO grid layout.
    ''' </summary>
    Dim lColChg As Boolean
    ''' <summary>
    ''' True only during Load, so the ChkAll and from-date handlers do not requery while Load sets
    ''' up the controls.
    ''' </summary>
    Dim lFirst As Boolean

    ''' <summary>
    ''' Only stores the two keys; the first query runs in Load, which reads them.
    ''' </summary>
    Public Sub New(ByVal nInv As Long, ByVal nWo As Long)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        nInvoice = nInv
        nWoNum = nWo

    End Sub
    Private Sub LookVendor()
        ' SysVar.iStrData carries the picked code back from the lookup dialog. It is reset before
        ' the dialog opens and copied into the field only when the dialog returns OK.
        SysVar.iStrData = " "
        Dim Lookv As New LookVend(TxtSchVendor.Text.ToString)
        If Lookv.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtSchVendor.Text = SysVar.iStrData.ToString
        End If
        Lookv.Dispose()
    End Sub
    ''' <summary>
    ''' cSearch only decides whether a filtered search runs: any text that trims to empty gives the
    ''' plain date-window list ordered by PONUM, whatever cWhich says. For PONUM and INVOICE the
    ''' value is read from the matching numeric control rather than from cSearch, so callers just
    ''' pass any non-blank text there.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)
        Dim cSrch, cQString As String
        Dim nPoNum As Long
        Dim sqlAdapter As VistaDB.Provider.VistaDBDataAdapter
        Dim dSet As System.Data.DataSet
        Dim lDBerror As Boolean

        lDBerror = True
        ' The default window is the last 90 days, and a non-null value in C1DFromDate replaces it.
        ' Example: with the picker empty, a PO dated 100 days ago is left out.
        Dim dFrom As Date = DateAdd(DateInterval.Day, -90, Now)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If Not C1DFromDate.ValueIsDbNull Then dFrom = C1DFromDate.Value

        cSrch = cSearch.ToString.Trim.ToUpper

        ' The .Date call drops the time part, so the comparison starts at midnight and the whole
        ' first day is included.
        cQString = "SELECT * FROM PO WHERE PODATE >= '" & SysFunc.RetDBFromDateFormatTime(dFrom.Date) & "'"
        ' ChkAll limits the list to orders not yet completed.
        If ChkAll.Checked Then cQString = cQString & " AND COMPLETE = False"

        If cSrch.ToString.Trim.Length > 0 Then
            Select Case cWhich.ToString.Trim.ToUpper
                Case "VENDOR"
                    ' The vendor code is padded to 20 characters with FillInSpace before the
                    ' equality test, the same padding TxtSchVendor_Validating applies.
                    cSrch = SysFunc.FillInSpace(cSrch.ToString, 20)
                    cQString = cQString & " AND VENDOR = " & SysFunc.PrepareStr(cSrch.ToString) & " ORDER BY VENDOR"
                Case "PONUM"
                    nPoNum = C1NSchPO.Value
                    ' This replaces the whole query: a PO number search ignores the date window
                    ' and ChkAll, and takes the number from C1NSchPO.
                    cQString = "SELECT * FROM PO WHERE PONUM = " & nPoNum & " ORDER BY PONUM"
                Case "USERPONUM"
                    ' The trailing % makes this a prefix match. Example: AB finds both AB100 and
                    ' ABX.
                    cSrch = cSrch.ToString.Trim & "%"
                    cQString = cQString & " AND USERPONUM LIKE " & SysFunc.PrepareStr(cSrch.ToString) & " ORDER BY VENDOR"
                Case "INVOICE"
                    ' This is also a full replacement that joins POINVWO, so only POs linked to
                    ' C1NSchInvoice's invoice are listed. The date window is dropped, but ChkAll
                    ' is applied again.
                    cQString = "SELECT * FROM PO INNER JOIN POINVWO ON PO.PONUM = POINVWO.PONUM WHERE POINVWO.INVOICE = " & C1NSchInvoice.Value
                    If ChkAll.Checked Then cQString = cQString & " AND COMPLETE = False"
            End Select
        Else
            cQString = cQString & " ORDER BY PONUM"
        End If

        ' The loop ends after the fill and binding succeed or on Cancel. Each failure shows the
        ' message and on Retry runs the same query again.
        While lDBerror
            Try
                sqlAdapter = New VistaDB.Provider.VistaDBDataAdapter()
                sqlAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(cQString.ToString, SysVar.TConn)
                dSet = New System.Data.DataSet
                sqlAdapter.Fill(dSet, "PO")
                DbGPO.SetDataBinding(dSet, "PO", True)
                sqlAdapter.Dispose()
                lDBerror = False
                ' A Bookmark below 0 means there is no current row, as with an empty result. The
                ' dependent grids are then requeried with PO number 0, so they do not keep showing
                ' the previous order's rows.
                If DbGPO.Bookmark < 0 Then
                    LoadPoDetail(0)
                    LoadPoInvWo(0)
                Else
                    ' Column 0 holds the PO number. The two loaders have their own retry prompts,
                    ' so their query failures do not reach this Catch.
                    LoadPoDetail(Val(DbGPO(DbGPO.Bookmark, 0).ToString))
                    LoadPoInvWo(Val(DbGPO(DbGPO.Bookmark, 0).ToString))
                End If
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Purchase Order Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lDBerror = False
                End If
            End Try
        End While
        ' The cursor is restored only after the loop, so the wait cursor stays through every
        ' retry.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' Rebinds DbGPoDet to a fresh DataSet holding one PO's lines, sorted by part number. On
    ''' failure the user can retry the same query, and Cancel leaves the grid bound to what it
    ''' showed before.
    ''' </summary>
    Private Sub LoadPoDetail(ByVal nPoNum As Long)
        Dim cQString As String
        Dim sqlAdapter As VistaDB.Provider.VistaDBDataAdapter
        Dim dSet As New System.Data.DataSet
        Dim lDBerror As Boolean = True

        cQString = "SELECT * FROM PODET WHERE PONUM = " & nPoNum & " ORDER BY PARTNO"
        While lDBerror
            Try
                sqlAdapter = New VistaDB.Provider.VistaDBDataAdapter()
                sqlAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(cQString.ToString, SysVar.TConn)
                sqlAdapter.Fill(dSet, "PODET")
                DbGPoDet.SetDataBinding(dSet, "PODET", True)
                sqlAdapter.Dispose()
                lDBerror = False
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Purchase Order Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lDBerror = False
                End If
            End Try
        End While

    End Sub
    ''' <summary>
    ''' Uses the same retry pattern as LoadPoDetail for the invoice/work-order links of one PO, with
    ''' no ordering.
    ''' </summary>
    Private Sub LoadPoInvWo(ByVal nPoNum As Long)
        Dim cQString As String
        Dim sqlAdapter As VistaDB.Provider.VistaDBDataAdapter
        Dim dSet As New System.Data.DataSet
        Dim lDBerror As Boolean = True

        cQString = "SELECT * FROM POINVWO WHERE PONUM = " & nPoNum
        While lDBerror
            Try
                sqlAdapter = New VistaDB.Provider.VistaDBDataAdapter()
                sqlAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(cQString.ToString, SysVar.TConn)
                sqlAdapter.Fill(dSet, "POINVWO")
                DbGInvWo.SetDataBinding(dSet, "POINVWO", True)
                sqlAdapter.Dispose()
                lDBerror = False
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Purchase Order Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lDBerror = False
                End If
            End Try
        End While

    End Sub
    ''' <summary>
    ''' Each button handler calls this with False before opening a child dialog and with True after
    ''' it closes. This keeps the grids and search fields from starting another query or dialog
    ''' while one is open.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)

        BtnEditPO.Enabled = lSet
        BtnAddPO.Enabled = lSet
        BtnBrowsePO.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrintPO.Enabled = lSet

        BtnAddPODET.Enabled = lSet
        BtnBrowsePODET.Enabled = lSet
        BtnDeletePODET.Enabled = lSet
        BtnEditPODET.Enabled = lSet
        BtnReceive.Enabled = lSet
        BtnClose.Enabled = lSet
        BtnInvoice.Enabled = lSet

        C1NSchPO.Enabled = lSet
        TxtSchUserPoNum.Enabled = lSet
        TxtSchVendor.Enabled = lSet
        C1DFromDate.Enabled = lSet
        DbGPO.Enabled = lSet
        DbGInvWo.Enabled = lSet
        DbGPoDet.Enabled = lSet

    End Sub

    ''' <summary>
    ''' The layout is written under POHEAD.TXT in the per-user data path, then recorded through
    ''' SaveGridLayOut under the name Load checks with ExistGridLayout.
    ''' </summary>
    Private Sub POHeader_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                DbGPO.SaveLayout(SysFunc.ReturnUserDataPath.ToString & "POHEAD.TXT")
                SysFunc.SaveGridLayOut("POHEAD")
            End If
        End If
        ' Clears the state fields, so this instance, if shown again, has no linked invoice or work
        ' order left in them.
        lDClick = False : lColChg = False : nWoNum = 0 : nInvoice = 0 : lFirst = False
        GC.Collect()
    End Sub
    Private Sub POHeader_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter acts as Tab between the search fields. Inside DbGPO it is left alone, so
        ' DbGPO_KeyDown can open the editor.
        If e.KeyCode = Keys.Enter AndAlso Not DbGPO.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True : e.Handled = True
        End If
    End Sub

    Private Sub POHeader_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(Me.C1DFromDate, "Enter From Purchase Order (PO) Date to select or view Purchase Orders.")
        ToolTip.SetToolTip(Me.TxtSchVendor, "Enter Vendor Code you are looking for.  Press F5 or Double Click to Browse vendor List.")
        ToolTip.SetToolTip(Me.C1NSchPO, "Enter System generated PO Number you are looking for")
        ToolTip.SetToolTip(Me.C1NSchInvoice, "Enter A/R Invoice Number you attached to P/O Number you are looking for")
        ToolTip.SetToolTip(Me.TxtSchUserPoNum, "Enter In-House PO Number you are looking for")
        ToolTip.SetToolTip(Me.BtnAddPO, "Create New Purchase Order Number by Vendor. P.O #")
        ToolTip.SetToolTip(Me.BtnEditPO, "Edit Purchase Order Number Highlighted (Selected)")
        ToolTip.SetToolTip(Me.ChkAll, "Check To view Open (Outstanding) P.O's only - NOT Completed Purchase Orders")
        ToolTip.SetToolTip(Me.BtnPrintPO, "Print Highlighted Purchase Order")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Purchase Order Screen")
        ToolTip.SetToolTip(Me.BtnBrowsePO, "View All Purchase Order records")
        ToolTip.SetToolTip(Me.BtnClose, "Close Selected Purchase Order")
        ToolTip.SetToolTip(Me.BtnBrowsePODET, "View All Purchase Order Detail records")
        ToolTip.SetToolTip(Me.BtnAddPODET, "Add Parts To Purchase Order")
        ToolTip.SetToolTip(Me.BtnEditPODET, "Edit Highlighted (Selected) Purchase Order Detail Record")
        ToolTip.SetToolTip(Me.BtnDeletePODET, "Delete (Remove) Selected Purchase Order Detail Record")
        ToolTip.SetToolTip(Me.BtnReceive, "Receive Selected Part on Purchase Order Detail")
        ToolTip.SetToolTip(Me.BtnInvoice, "Link A/R Invoice, A/P Invoice and Work Order Numbers to Purchase Order Highlighted")
        ' lFirst stays True until the first query and the filter bar are set up, so control
        ' changes made below do not start extra requeries.
        lFirst = True : lDClick = False : lColChg = False
        ' This mirrors the 90-day default in OpenDatabases, so the picker shows the window
        ' actually used.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -90, Now)
        If SysFunc.ExistGridLayout("POHEAD") Then
            DbGPO.LoadLayout(SysFunc.ReturnUserDataPath.ToString & "POHEAD.txt")
        End If
        TxtSchVendor.CharacterCasing = CharacterCasing.Upper
        TxtSchUserPoNum.CharacterCasing = CharacterCasing.Upper
        C1NSchPO.Value = 0 : C1NSchInvoice.Value = 0
        ' The looked-up PO number goes into C1NSchPO, and the PONUM mode then queries by that
        ' control. If both an invoice and a work order were given, the work-order lookup runs
        ' second, and its PO is the one listed.
        If nInvoice > 0 Then
            C1NSchPO.Value = DBFOpen.ReturnInt64ID("POINVWO", "INVOICE", nInvoice, "PONUM")
            OpenDatabases("PONUM", "PONUM")
        End If
        If nWoNum > 0 Then
            C1NSchPO.Value = DBFOpen.ReturnInt64ID("POINVWO", "WONUM", nWoNum, "PONUM")
            OpenDatabases("PONUM", "PONUM")
        End If
        ' The default date-window list loads only when neither key was given.
        If nInvoice = 0 And nWoNum = 0 Then
            OpenDatabases(" ", "PONUM")
        End If

        ' The filter bar is turned on only after the first bind.
        DbGPO.FilterBar = True : SysFunc.SetFilterEscapeChar(DbGPO)
        lFirst = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' Searches column 0 circularly, starting one row after the current row and wrapping, and stops
    ''' on the first match or on reaching the start row again. With no match, the row ends where it
    ''' began. Example: with 5 rows and current row 3, rows 4, 0, 1 and 2 are tried, then the loop
    ''' stops at 3, which also covers a match on row 3 itself.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim nPoNum As Long


        Dim nAll As Integer = DbGPO.Splits(0).Rows.Count
        ' An empty grid has nothing to search, and exiting here also avoids Mod by zero below.
        If nAll <= 0 Then Exit Sub
        Dim nRowOriginal As Integer = DbGPO.Row
        Dim i As Integer = (nRowOriginal + 1) Mod nAll
        While i <> nRowOriginal
            nPoNum = Val(DbGPO(i, 0).ToString)
            If nPoNum = nCode Then Exit While
            i = (i + 1) Mod nAll
        End While
        DbGPO.Row = i

    End Sub
    ''' <summary>
    ''' Runs the same circular search over DbGPoDet, matching the detail id in column 6.
    ''' </summary>
    Private Sub HighlightDetRec(ByVal nCode As Long)
        Dim nPoDetId As Long

        Dim nAll As Integer = DbGPoDet.Splits(0).Rows.Count
        If nAll <= 0 Then Exit Sub
        Dim nRowOriginal As Integer = DbGPoDet.Row
        Dim i As Integer = (nRowOriginal + 1) Mod nAll
        While i <> nRowOriginal
            nPoDetId = Val(DbGPoDet(i, 6).ToString)
            If nPoDetId = nCode Then Exit While
            i = (i + 1) Mod nAll
        End While
        DbGPoDet.Row = i

    End Sub
    Private Sub BtnAddPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddPO.Click
        ' Write access to PARTS_MAINTENANCE is needed; without it, the click does nothing.
        If Not SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then Exit Sub
        ' SysVar.iPONum is read after OK to highlight the saved order, so it is cleared first.
        BtnSet(False) : SysVar.iPONum = 0
        Dim Addp As New EditPoHeader(0, "ADD", nInvoice, nWoNum, False)
        If Addp.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Clearing C1NSchPO makes the search field match the unfiltered list reloaded next.
            C1NSchPO.Value = 0
            OpenDatabases(" ", "PONUM") : HighlightRec(SysVar.iPONum)
        End If
        Addp.Dispose()
        BtnSet(True)
    End Sub

    Private Sub BtnAddPODET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddPODET.Click
        If Not SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then Exit Sub
        ' A PO must be selected; the new line is tied to its number from column 0.
        If DbGPO.Bookmark >= 0 Then
            Dim nPONum As Long = Val(DbGPO(DbGPO.Bookmark, 0).ToString)
            SysVar.iPODetId = 0
            BtnSet(False)
            Dim Addd As New PODetail(nPONum, 0, "ADD")
            If Addd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                LoadPoDetail(Val(DbGPO(DbGPO.Bookmark, 0).ToString))
                ' The header list is requeried too. HighlightRec may then move the header row,
                ' which can rebind the detail grid through RowColChange, so the detail highlight
                ' runs last.
                OpenDatabases(" ", "PONUM") : HighlightRec(nPONum)
                If SysVar.iPODetId > 0 Then HighlightDetRec(SysVar.iPODetId)
            End If
            Addd.Dispose()
            BtnSet(True)
        End If

    End Sub

    Private Sub BtnBrowsePO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowsePO.Click
        OpenDatabases(" ", "VENDOR")
    End Sub

    Private Sub BtnBrowsePODET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowsePODET.Click
        If DbGPO.Bookmark >= 0 Then
            LoadPoDetail(Val(DbGPO(DbGPO.Bookmark, 0).ToString))
        End If
    End Sub

    Private Sub BtnDeletePODET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDeletePODET.Click
        Dim nPODetid, nPONum As Long
        ' Both ids are read from the grids, but IsItOkayToDeletePODET decides from the stored row,
        ' not from the grid values.
        If DbGPoDet.Bookmark >= 0 Then
            nPODetid = Val(DbGPoDet(DbGPoDet.Bookmark, 6).ToString)
            nPONum = Val(DbGPO(DbGPO.Bookmark, 0).ToString)
            If Not SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then Exit Sub
            If IsItOkayToDeletePODET(nPODetid) Then
                If MsgBox("Delete Highlighted PO Parts Detail record?", MsgBoxStyle.YesNo, "Delete PO Parts Detail Record from PO") = MsgBoxResult.Yes Then
                    DBFOpen.DeleteInt64RecordFromTable("PODET", "PODETID", nPODetid)
                    ' The PO total is recomputed after the line is removed; only the detail grid
                    ' is reloaded.
                    DBFOpen.UpdatePOTotalAmount(nPONum)
                    LoadPoDetail(Val(DbGPO(DbGPO.Bookmark, 0).ToString))

                    MsgBox("PO Detail record Deleted.", MsgBoxStyle.Information, "Delete PO Detail Record")
                End If
            Else
                MsgBox("Cannot delete Part Purchase Order Detail Line. Parts Received on this Detail", MsgBoxStyle.Critical, "Delete Parts Purchase order Detail Line")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns True only when the PODET row exists, is not complete and has nothing received
    ''' (QTYREC &lt;= 0). Example: an open line with QTYREC 0 gives True, while QTYREC 3 gives
    ''' False. A missing row or a query error gives False.
    ''' </summary>
    Private Function IsItOkayToDeletePODET(ByVal nPoDet As Long) As Boolean
        Dim lRetFlag As Boolean = False

        Dim dSet As New System.Data.DataSet
        Dim cFile As String = "PODETID, COMPLETE, QTYREC"
        Dim cQString As String = "SELECT " & cFile.ToString & " FROM PODET" & " WHERE PODETID = " & nPoDet

        Try
            Dim sqlAdapter As New VistaDB.Provider.VistaDBDataAdapter()
            sqlAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(cQString.ToString, SysVar.TConn)
            sqlAdapter.Fill(dSet, "PODET")
            sqlAdapter.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "PO Detail Database Connection - SQL Error")
            Return False
        End Try

        Dim i As Integer
        For i = 0 To dSet.Tables("PODET").Rows.Count - 1
            If dSet.Tables("PODET").Rows(i).Item("COMPLETE") = False AndAlso dSet.Tables("PODET").Rows(i).Item("QTYREC") <= 0 Then
                lRetFlag = True : Exit For
            End If
        Next
        dSet.Dispose() : Return lRetFlag
    End Function

    Private Sub BtnEditPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEditPO.Click
        If DbGPO.Bookmark >= 0 Then
            Dim nPONum As Long = Val(DbGPO(DbGPO.Bookmark, 0).ToString)
            ' Column 8 holds the PO's COMPLETE flag. A closed PO opens the header editor with its
            ' last argument True, and an open one with False.
            Dim lComplete As Boolean = DbGPO(DbGPO.Bookmark, 8)
            Dim cEditMode As String = "EDIT"
            If lComplete Then
                MsgBox("PO Closed - Cannot Edit - Notes is the only item you can change", MsgBoxStyle.Information, "Edit P.O")
                cEditMode = "VIEW"
            End If
            ' The closed-PO message appears before the access check, so it shows even when the
            ' edit is then refused.
            If Not SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then Exit Sub
            BtnSet(False)
            If lComplete Then
                Dim Editp1 As New EditPoHeader(nPONum, "EDIT", nInvoice, nWoNum, True)
                If Editp1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    C1NSchPO.Value = 0
                    OpenDatabases(" ", "PONUM") : HighlightRec(nPONum)
                End If
                Editp1.Dispose()
            Else
                Dim Editp As New EditPoHeader(nPONum, cEditMode.ToString, nInvoice, nWoNum, False)
                If Editp.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    C1NSchPO.Value = 0
                    OpenDatabases(" ", "PONUM") : HighlightRec(nPONum)
                End If
                Editp.Dispose()
            End If


            BtnSet(True)


        End If
    End Sub

    Private Sub BtnEditPODET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEditPODET.Click
        Dim nPODetId, nPONum As Long
        If DbGPoDet.Bookmark >= 0 Then
            nPODetId = Val(DbGPoDet(DbGPoDet.Bookmark, 6).ToString)
            nPONum = Val(DbGPO(DbGPO.Bookmark, 0).ToString)
            ' A closed PO opens the line in VIEW mode instead of EDIT.
            Dim lComplete As Boolean = DbGPO(DbGPO.Bookmark, 8)
            Dim cEditMode As String = "EDIT"
            If lComplete Then
                MsgBox("PO Closed - Cannot Edit", MsgBoxStyle.Information, "Edit P.O")
                cEditMode = "VIEW"
            End If
            If Not SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then Exit Sub
            BtnSet(False)
            Dim editd As New PODetail(nPONum, nPODetId, cEditMode.ToString)
            If editd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                LoadPoDetail(nPONum)
                ' The detail row in SysVar.iPODetId is highlighted only when that value is
                ' positive.
                If SysVar.iPODetId > 0 Then HighlightDetRec(SysVar.iPODetId)
            End If
            editd.Dispose()
            BtnSet(True)

        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes a form shown with ShowDialog and returns OK to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPrintPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintPO.Click
        Dim nPoNum As Long
        If DbGPO.Bookmark >= 0 Then
            ' Column 0 is converted directly here rather than through Val.
            nPoNum = DbGPO(DbGPO.Bookmark, 0)
            BtnSet(False)
            Dim PrintP As New PrPo(nPoNum)
            PrintP.ShowDialog(Me)
            PrintP.Dispose()
            BtnSet(True)
        End If

    End Sub

    Private Sub BtnReceive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReceive.Click
        Dim nPODetId, nPONum As Long
        If DbGPoDet.Bookmark >= 0 Then
            nPODetId = Val(DbGPoDet(DbGPoDet.Bookmark, 6).ToString)
            nPONum = Val(DbGPO(DbGPO.Bookmark, 0).ToString)
            If Not SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then
                MsgBox("Cannot Receive Part Purchase Order Detail Line. Already received", MsgBoxStyle.Critical, "Receive Parts Purchase order Detail Line")
                Exit Sub
            End If

            ' The screen is disabled before the receive check and re-enabled whether or not the
            ' receive dialog opens.
            BtnSet(False)
            If IsItOkayToReceivePODET(nPODetId) Then
                Dim recd As New PoInAdj(nPONum, nPODetId)
                If recd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' After a receipt, the header list, the current row's detail and both
                    ' highlights are refreshed.
                    OpenDatabases(" ", "PONUM")
                    HighlightRec(nPONum) : HighlightDetRec(nPODetId)
                End If

                recd.Dispose()
            End If

            BtnSet(True)

        End If
    End Sub
    ''' <summary>
    ''' Unlike the delete check, QTYREC is ignored here, so any open line can take further receipts.
    ''' A missing row or a query error returns False, so no dialog opens.
    ''' </summary>
    Private Function IsItOkayToReceivePODET(ByVal nPoDet As Long) As Boolean
        Dim lRetFlag As Boolean = False

        Dim dSet As New System.Data.DataSet
        Dim cFile As String = "PODETID, COMPLETE, QTYREC"
        Dim cQString As String = "SELECT " & cFile.ToString & " FROM PODET" & " WHERE PODETID = " & nPoDet

        Try
            Dim sqlAdapter As New VistaDB.Provider.VistaDBDataAdapter()
            sqlAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(cQString.ToString, SysVar.TConn)
            sqlAdapter.Fill(dSet, "PODET")
            sqlAdapter.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "PO Detail Database Connection - SQL Error")
            Return False
        End Try

        Dim i As Integer
        For i = 0 To dSet.Tables("PODET").Rows.Count - 1
            If dSet.Tables("PODET").Rows(i).Item("COMPLETE") = False Then
                lRetFlag = True : Exit For
            End If
        Next
        dSet.Dispose() : Return lRetFlag
    End Function

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        If DbGPO.Bookmark >= 0 Then
            Dim nPONum As Long = Val(DbGPO(DbGPO.Bookmark, 0).ToString)
            If Not SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then Exit Sub
            BtnSet(False)
            ' True from CheckifOutstandingPO means no open line is short, so the PO closes without
            ' asking; otherwise the user must confirm.
            If CheckifOutstandingPO(nPONum) Then
                CompletepoStatus(nPONum)
            Else
                If MsgBox("Outstanding Parts - Parts yet to receive on P/O. Do you want to close it anyways?", MsgBoxStyle.YesNo, "Close (Complete) P/O Selected") = MsgBoxResult.Yes Then
                    CompletepoStatus(nPONum)
                End If
            End If
            ' A blank search with VENDOR lists the default date window, the same as a PONUM
            ' reload.
            OpenDatabases(" ", "VENDOR")
            HighlightRec(nPONum)
            BtnSet(True)

        End If
    End Sub

    Private Sub BtnInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInvoice.Click
        If DbGPO.Bookmark >= 0 Then
            Dim nPONum As Long = Val(DbGPO(DbGPO.Bookmark, 0).ToString)
            ' The text in column 1 is passed to the link dialog along with the numeric PO number.
            Dim cPoNum As String = DbGPO(DbGPO.Bookmark, 1).ToString.Trim
            If Not SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then Exit Sub
            BtnSet(False)
            Dim invw As New POInvWo(nPONum, cPoNum.ToString)
            If invw.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                C1NSchPO.Value = 0
                OpenDatabases(" ", "PONUM") : HighlightRec(nPONum)
            End If

            invw.Dispose()
            BtnSet(True)

        End If

    End Sub

    Private Sub C1NSchPO_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NSchPO.Validating
        ' A positive PO number overrides the other criteria; they are cleared so the fields match
        ' the list.
        If CLng(C1NSchPO.Value) > 0 Then
            TxtSchVendor.Text = "" : TxtSchUserPoNum.Text = ""
            C1NSchInvoice.Value = 0
            OpenDatabases("PONUM", "PONUM")
        End If
    End Sub
    Private Sub C1NSchInvoice_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NSchInvoice.Validating
        ' An invoice search clears the other criteria, then lists POs linked to that invoice.
        If CLng(C1NSchInvoice.Value) > 0 Then
            TxtSchVendor.Text = "" : C1NSchPO.Value = 0 : TxtSchUserPoNum.Text = ""
            OpenDatabases("INVOICE", "INVOICE")
        End If
    End Sub
    Private Sub TxtSchUserPoNum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchUserPoNum.Validating
        ' Blank text leaves the list unchanged.
        If TxtSchUserPoNum.Text.ToString.Trim.Length > 0 Then
            TxtSchVendor.Text = "" : C1NSchPO.Value = 0 : C1NSchInvoice.Value = 0
            OpenDatabases(TxtSchUserPoNum.Text.ToString.Trim, "USERPONUM")
        End If
    End Sub
    Private Sub TxtSchVendor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSchVendor.DoubleClick
        Call LookVendor()
    End Sub

    Private Sub TxtSchVendor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSchVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            Call LookVendor()
        End If
    End Sub

    ''' <summary>
    ''' Empty text only clears the vendor name label. A known code shows its name and lists that
    ''' vendor's POs, without clearing C1NSchInvoice. An unknown code is cleared after the message;
    ''' e.Cancel is not set, so focus can still leave.
    ''' </summary>
    Private Sub TxtSchVendor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchVendor.Validating
        Dim cCode, cDesc As String
        cCode = TxtSchVendor.Text.ToString.Trim.ToUpper : LblVendor.ResetText()

        If cCode.ToString.Length = 0 Then Exit Sub
        cCode = SysFunc.FillInSpace(cCode.ToString, 20)
        cDesc = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", cCode.ToString, "NAME", "").ToString.Trim
        If cDesc.ToString.Trim.Length > 0 Then
            LblVendor.Text = cDesc.ToString.Trim
            C1NSchPO.Value = 0 : TxtSchUserPoNum.Text = ""
            OpenDatabases(cCode.ToString, "VENDOR")
        Else
            MsgBox("Vendor (Supplier) Code NOT on file!", MsgBoxStyle.Critical, "Vendor Code Validation")
            TxtSchVendor.Clear()
        End If

    End Sub

    ''' <summary>
    ''' After filtering, the current row may be a different PO, so the dependent grids are reloaded
    ''' for it, or with 0 when no row remains.
    ''' </summary>
    Private Sub DbGPO_AfterFilter(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGPO.AfterFilter
        If DbGPO.Bookmark < 0 Then
            LoadPoDetail(0) : LoadPoInvWo(0)
        Else
            LoadPoDetail(Val(DbGPO(DbGPO.Bookmark, 0).ToString)) : LoadPoInvWo(Val(DbGPO(DbGPO.Bookmark, 0).ToString))

        End If

    End Sub

    ''' <summary>
    ''' Sorting can also change which PO is current, so the dependent grids are reloaded the same
    ''' way.
    ''' </summary>
    Private Sub DbGPO_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGPO.AfterSort
        If DbGPO.Bookmark < 0 Then
            LoadPoDetail(0) : LoadPoInvWo(0)
        Else
            LoadPoDetail(Val(DbGPO(DbGPO.Bookmark, 0).ToString)) : LoadPoInvWo(Val(DbGPO(DbGPO.Bookmark, 0).ToString))
        End If
    End Sub

    Private Sub DbGPO_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGPO.DoubleClick
        ' Closes only when the last MouseUp was over data cells; the flag is then cleared.
        If lDClick Then BtnExit_Click(sender, e)
        lDClick = False
    End Sub

    Private Sub DbGPO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGPO.KeyDown
        ' Enter on the grid opens the selected PO in the editor, the same as BtnEditPO.
        If e.KeyCode = Keys.Enter Then e.Handled = True : BtnEditPO_Click(sender, e)
    End Sub

    Private Sub DbGPO_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGPO.MouseUp
        Select Case DbGPO.PointAt(e.X, e.Y)
            Case C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea
                lDClick = True
            Case Else
                lDClick = False
        End Select

    End Sub

    Private Sub DbGPO_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGPO.RowColChange
        Dim nLastRow As Integer = e.LastRow
        Dim nNewRow As Integer = DbGPO.Row
        If DbGPO.Bookmark < 0 Then
            LoadPoDetail(0) : LoadPoInvWo(0)
        Else
            ' The dependent grids are requeried only when the row changes, not on moves between
            ' columns of the same row.
            If nNewRow <> nLastRow Then LoadPoDetail(Val(DbGPO(DbGPO.Bookmark, 0).ToString)) : LoadPoInvWo(Val(DbGPO(DbGPO.Bookmark, 0).ToString))
        End If

    End Sub

    Private Sub DbGPO_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGPO.FormatText
        ' Column 7 shows a 1-based row position instead of a bound value; the first row shows 1.
        If e.ColIndex = 7 Then e.Value = e.Row + 1
    End Sub


    Private Sub DbGPoDet_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGPoDet.FormatText
        ' Column 8 of the detail grid shows the same 1-based row position.
        If e.ColIndex = 8 Then e.Value = e.Row + 1

    End Sub
    ''' <summary>
    ''' Returns True when no open line is short. It starts True and turns False at the first line
    ''' with COMPLETE False and QTY not equal to QTYREC. Example: QTY 10 with QTYREC 6 gives False,
    ''' and a PO with no lines gives True. A query error returns False, so BtnClose then asks before
    ''' closing.
    ''' </summary>
    Private Function CheckifOutstandingPO(ByVal nPo As Long) As Boolean
        Dim lRetFlag As Boolean = True
        Dim dSet As New System.Data.DataSet
        Dim cFile As String = "PONUM, COMPLETE, QTY, QTYREC"
        Dim cQString As String = "SELECT " & cFile.ToString & " FROM PODET" & " WHERE PONUM = " & nPo

        Try
            Dim sqlAdapter As New VistaDB.Provider.VistaDBDataAdapter()
            sqlAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(cQString.ToString, SysVar.TConn)
            sqlAdapter.Fill(dSet, "PODET")
            sqlAdapter.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "PO Detail Database Connection - SQL Error")
            Return False
        End Try

        Dim i As Integer
        For i = 0 To dSet.Tables("PODET").Rows.Count - 1
            If dSet.Tables("PODET").Rows(i).Item("COMPLETE") = False Then
                If Not (dSet.Tables("PODET").Rows(i).Item("QTY") = (dSet.Tables("PODET").Rows(i).Item("QTYREC"))) Then
                    lRetFlag = False : Exit For
                End If
            End If
        Next
        dSet.Dispose() : Return lRetFlag

    End Function
    ''' <summary>
    ''' Marks the PO and then all its lines complete. Both updates share one Try, so a failure in
    ''' the first skips the second, while a failure in the second leaves the PO already marked.
    ''' </summary>
    Private Sub CompletepoStatus(ByVal nPoNum As Long)
        Cursor.Current = Cursors.Hand
        Try
            Dim sqlAdapter As New VistaDB.Provider.VistaDBDataAdapter()
            sqlAdapter.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PO SET COMPLETE = True " & " WHERE PONUM = " & nPoNum, SysVar.TConn)
            sqlAdapter.UpdateCommand.ExecuteNonQuery()

            Dim sqlAdapter1 As New VistaDB.Provider.VistaDBDataAdapter()
            sqlAdapter1.UpdateCommand = New VistaDB.Provider.VistaDBCommand("UPDATE PODET SET COMPLETE = True " & " WHERE PONUM = " & nPoNum, SysVar.TConn)
            sqlAdapter1.UpdateCommand.ExecuteNonQuery()
            sqlAdapter1.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "P/O Database Connection - SQL Error")
        End Try
        Cursor.Current = Cursors.Default

    End Sub
    Private Sub ChkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAll.CheckedChanged
        ' Requeries the default list whenever the box changes, except while Load runs.
        If Not lFirst Then OpenDatabases(" ", "PONUM")

    End Sub
    Private Sub C1DFromDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1DFromDate.Validating
        ' Uses the same guard as ChkAll; OpenDatabases reads the new date itself.
        If Not lFirst Then OpenDatabases(" ", "PONUM")

    End Sub


End Class
