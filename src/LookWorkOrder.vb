' Lists open work orders (INVOICE = 0 and not cancelled) in the DbGWo grid and lets the user
' narrow them by customer code, order number, company name or phone. Each search box's Validating
' handler clears the other boxes and calls OpenDatabases, which builds the query and rebinds the
' grid. HighlightRec then moves the grid to an order number by reading column 1. Select returns
' the highlighted number through SysVar.iStrData with an OK result, while Edit and Detail open
' other forms modally. Moving or resizing a column sets lColChg, so the user is asked on close
' whether to save the layout.
Option Compare Text
Public Class LookWorkOrder
    Public Sub New(ByVal nWo As Long)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        nOrderNum = nWo
    End Sub

    ''' <summary>
    ''' Set by the constructor. Load uses it to highlight that order, and zero means no order was
    ''' passed.
    ''' </summary>
    Dim nOrderNum As Long     'Work Order Number if passed
    ''' <summary>
    ''' True only when the last mouse-up in the grid landed on the data area, so a double click on a
    ''' header or the filter bar does nothing.
    ''' </summary>
    Dim lDClick As Boolean    'Is Form double clicked.
    Dim lColChg As Boolean    'Is Column sort order changed.

    ''' <summary>
    ''' Fills DbGWo with matching open orders. A blank or all-space search shows every open order by
    ''' date and ignores cWhich. The search text is trimmed and upper-cased first.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)
        Dim cField As String
        Dim cSqlString As String = ""
        Dim cTmpSearch As String
        Dim da As VistaDB.Provider.VistaDBDataAdapter
        Dim ds As New DataSet()
        Cursor.Current = Cursors.WaitCursor
        ' Grid code reads column 1 as the order number, so ORDERNUM must stay second in this list.
        ' Column 9 is INVOICE, which DbGWo_FormatText numbers where the layout marks it for that.
        cField = "CUST_ID, ORDERNUM, COMPANY, ORDDATE, PHONE, UNITNO, PLATENO, REGNO, SIXID, INVOICE, CANCELLEDWO"
        cTmpSearch = cSearch.ToString.Trim.ToUpper
        Try

            'Check if Search by Phone# has a value
            If cTmpSearch.ToString.Trim.Length > 0 Then
                ' Option Compare Text makes these cWhich tests case-insensitive. The CODE, NAME
                ' and PHONE searches append % so they match by prefix, e.g. "SMI" becomes "SMI%".
                If cWhich = "CODE" Then
                    cTmpSearch = cTmpSearch.ToString.Trim + "%"
                    cSqlString = "SELECT " + cField.ToString + " FROM WORDER " _
                          + "WHERE CUST_ID LIKE @SCH AND INVOICE = 0 AND CANCELLEDWO = False ORDER BY CUST_ID"
                End If

                ' Lists all open orders by number without filtering on the search text.
                ' C1NSchWO_Validating and Load rely on this, then call HighlightRec to find the
                ' order.
                If cWhich = "ORDERNUM" Then
                    cSqlString = "SELECT " + cField.ToString + " FROM WORDER " _
                          + "WHERE INVOICE = 0 AND CANCELLEDWO = False ORDER BY ORDERNUM"
                End If

                If cWhich = "NAME" Then
                    cTmpSearch = cTmpSearch.ToString.Trim + "%"
                    cSqlString = "SELECT " + cField.ToString + " FROM WORDER " _
                          + "WHERE UPPER(COMPANY) LIKE @SCH AND INVOICE = 0 AND CANCELLEDWO = False ORDER BY COMPANY"
                End If

                If cWhich = "PHONE" Then
                    cTmpSearch = cTmpSearch.ToString.Trim + "%"
                    cSqlString = "SELECT " + cField.ToString + " FROM WORDER " _
                          + "WHERE PHONE LIKE @SCH AND INVOICE = 0 AND CANCELLEDWO = False ORDER BY PHONE"
                End If

            Else
                cSqlString = "SELECT " + cField.ToString + " FROM WORDER WHERE INVOICE = 0 AND CANCELLEDWO = False ORDER BY ORDDATE"
            End If

            da = New VistaDB.Provider.VistaDBDataAdapter()
            da.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSqlString.ToString, TConn)
            ' Only the prefix searches use @SCH, so the parameter is added only when the text
            ' contains it.
            If cSqlString.Contains("@SCH") Then
                da.SelectCommand.Parameters.AddWithValue("@SCH", cTmpSearch.ToString)
            End If
            da.Fill(ds, "WORDER")
            DbGWo.SetDataBinding(ds, "WORDER", True)
            da.Dispose()

        Catch excpt As Exception
            MsgBox(excpt.Message, MsgBoxStyle.Critical, "Work Order Database Connection - SQL Error")
        End Try

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Disables the buttons while a child form is open, so no second dialog can start from this
    ''' form.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = lSet
        BtnSelect.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnDetail.Enabled = lSet
    End Sub

    Private Sub LookWorkOrder_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo,
                     "Save Changes To Grid Layout") = vbYes Then
                DbGWo.SaveLayout(ReturnUserDataPath.ToString + "WOLook.txt")
                SaveGridLayOut("WOLOOK")
            End If
        End If
        ' Resets the form state so a later load of the same instance starts with no passed order,
        ' double click or layout change.
        nOrderNum = 0                 'Passed Work Order #
        lDClick = False               'Highlighted row double clicked
        lColChg = False               'Column Layout changed
    End Sub

    Private Sub LookWorkOrder_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' Enter works like Tab outside the grid. In the grid, DbGWo_KeyDown treats Enter as Select
        ' instead.
        If e.KeyCode = Keys.Enter AndAlso Not DbGWo.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub LookWorkOrder_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(TxtSchId, "Enter Customer Code you are looking for")
        ToolTip.SetToolTip(C1NSchWO, "Enter Work Order Number you are looking for")
        ToolTip.SetToolTip(TdbPhone, "Enter Customer Telephone # you are looking for")
        ToolTip.SetToolTip(TxtSchName, "Enter Customer Name you are looking for")
        ToolTip.SetToolTip(BtnSelect, "Select Highlighted Work Order Record and Exit")
        ToolTip.SetToolTip(BtnEdit, "Edit Work Order Header Highlighted (Selected)")
        ToolTip.SetToolTip(BtnDetail, "Highlighted Work Order Detail Screen")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Work Order Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Work Order records")

        lDClick = False
        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        TdbPhone.MaskInfo.SaveLiterals = False
        TdbPhone.Value = RetClientDefault("PHONE")
        TxtSchId.CharacterCasing = CharacterCasing.Upper
        TxtSchName.CharacterCasing = CharacterCasing.Upper
        TxtSchId.Text = ""
        TxtSchName.Text = ""
        C1NSchWO.Value = 0
        lColChg = False

        ' The saved layout is applied before the data is bound, so the grid opens with the user's
        ' columns.
        If ExistGridLayout("WOLOOK") Then
            DbGWo.LoadLayout(ReturnUserDataPath.ToString + "WOLook.txt")
        End If
        ' Str(0) gives " 0", which is not blank after trimming, so even with no passed order this
        ' takes the ORDERNUM branch.
        OpenDatabases(Str(nOrderNum), "ORDERNUM")       'Open Databases

        If nOrderNum > 0 Then
            HighlightRec(nOrderNum)
        End If
        DbGWo.FilterBar = True
        SetFilterEscapeChar(DbGWo)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnBrowse.Click
        ' A single space trims to blank, so this shows every open order sorted by date. "CODE" is
        ' not used here.
        OpenDatabases(" ", "CODE")       'Re Open Databases
    End Sub

    Private Sub BtnDetail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDetail.Click
        ' This local shadows the form's nOrderNum field, so opening the detail screen leaves the
        ' passed order number unchanged.
        Dim nOrderNum As Long     'Passed Work Order #

        If DbGWo.Bookmark < 0 Then Exit Sub
        nOrderNum = CLng(Val(DbGWo(DbGWo.Bookmark, 1).ToString))

        ' The access check comes before BtnSet(False), so a refusal returns with the buttons still
        ' enabled.
        If Not ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") Then Exit Sub       'Check Security Access On Screen Number
        BtnSet(False)

        Dim FrmAdd As New WODet(nOrderNum, "EDIT")
        FrmAdd.ShowDialog(Me)
        FrmAdd.Dispose()
        BtnSet(True)
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEdit.Click
        If DbGWo.Bookmark < 0 Then Exit Sub

        Dim nOrderNum As Long     'Passed Work Order #
        nOrderNum = CLng(Val(DbGWo(DbGWo.Bookmark, 1).ToString))

        If Not ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") Then Exit Sub       'Check Security Access On Screen Number
        BtnSet(False)

        Dim FrmAdd As New EditWD(nOrderNum, "EDIT")
        If FrmAdd.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ' After a confirmed edit, all open orders are reloaded and the grid moves to the order
            ' number held in SysVar.iWorkOrderNum.
            OpenDatabases(" ", "CODE")            'ReOpen the database
            HighlightRec(SysVar.iWorkOrderNum)
        End If
        FrmAdd.Dispose()
        BtnSet(True)
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        ' A space with DialogResult.No marks a cancel. BtnSelect sets an empty string only when no
        ' row is highlighted, yet still returns OK.
        SysVar.iStrData = " "
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSelect.Click
        SysVar.iStrData = ""
        If DbGWo.Bookmark >= 0 Then
            ' Column 1 holds ORDERNUM. Str adds a leading space for positive numbers, and the trim
            ' removes it.
            SysVar.iStrData = Str(DbGWo(DbGWo.Bookmark, 1)).ToString.Trim.ToString.Trim        'Work Order Number
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub C1NSchWO_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NSchWO.Validating
        Dim nOrder As Long
        nOrder = CLng(C1NSchWO.Value)
        ' Zero or a negative value triggers no search, so clearing the box leaves the current grid
        ' as it is.
        If nOrder > 0 Then
            TxtSchId.Clear()
            TxtSchName.Clear()
            TdbPhone.Clear()
            OpenDatabases("ORDERNUM", "ORDERNUM")
            HighlightRec(nOrder)
        End If
    End Sub

    Private Sub TdbPhone_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TdbPhone.GotFocus
        ' Value holds digits only, because SaveLiterals is False. With just a three-digit area
        ' code (for example the client default), the caret goes past it so the user can type the
        ' rest.
        If TdbPhone.Value.ToString.Trim.Length = 3 Then
            TdbPhone.SelectionStart = TdbPhone.Value.ToString.Trim.Length + 1
        End If
    End Sub

    Private Sub TdbPhone_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TdbPhone.Validating
        Dim cSchValue As String = TdbPhone.Value.ToString.Trim
        ' More than three digits are needed, so the default area code alone does not start a
        ' search.
        If cSchValue.ToString.Length > 3 Then
            C1NSchWO.Value = 0
            TxtSchId.Clear()
            TxtSchName.Clear()
            OpenDatabases(cSchValue.ToString, "PHONE")
        End If
    End Sub

    Private Sub TxtSchId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchId.Validating
        Dim cSchValue As String = TxtSchId.Text.ToString.Trim
        If cSchValue.ToString.Length > 0 Then
            C1NSchWO.Value = 0
            TxtSchName.Clear()
            TdbPhone.Clear()
            OpenDatabases(cSchValue.ToString, "CODE")
        End If
    End Sub

    Private Sub TxtSchName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchName.Validating
        Dim cSchValue As String = TxtSchName.Text.ToString.Trim
        If cSchValue.ToString.Length > 0 Then
            C1NSchWO.Value = 0
            TxtSchId.Clear()
            TdbPhone.Clear()
            OpenDatabases(cSchValue.ToString, "NAME")
        End If
    End Sub

    Private Sub DbGWo_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGWo.ColMove
        lColChg = True
    End Sub

    Private Sub DbGWo_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGWo.ColResize
        lColChg = True
    End Sub

    Private Sub DbGWo_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DbGWo.DoubleClick
        ' A double click on a data row only moves focus to the Select button and does not close
        ' the form.
        If lDClick = True Then
            BtnSelect.Focus()
        End If
        lDClick = False
    End Sub

    Private Sub DbGWo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGWo.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' Enter in the grid selects the highlighted order and closes with OK.
            BtnSelect_Click(sender, e)
        End If
    End Sub

    Private Sub DbGWo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGWo.MouseUp
        If DbGWo.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
            Exit Sub
        End If
        lDClick = False
    End Sub

    ''' <summary>
    ''' Searches the grid in a circle, starting at the row after the current one, for a row whose
    ''' column 1 equals nCode. With 5 rows and the current row 3, it checks 4, 0, 1, 2 and stops at
    ''' 3. If no row matches, the current row stays selected.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim nMaxRow As Integer
        Dim nCurRow As Integer
        Dim nNewRow As Integer

        nMaxRow = DbGWo.Splits(0).Rows.Count       'Set the Maximum Rows     
        ' With no rows, Mod by zero would fail, so an empty grid is left alone.
        If nMaxRow = 0 Then Exit Sub
        nCurRow = DbGWo.Row                        'Save the Current Row
        nNewRow = (nCurRow + 1) Mod nMaxRow        'Set to next row

        'Locate the Current record in the Grid.
        While nNewRow <> nCurRow AndAlso nCode <> CLng(Val(DbGWo(nNewRow, 1).ToString))
            nNewRow = (nNewRow + 1) Mod nMaxRow
        End While
        DbGWo.Row = nNewRow
    End Sub

    Private Sub DbGWo_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGWo.FormatText
        ' e.Row is zero-based, so the first row shows 1, the second 2, and so on. This replaces
        ' the stored INVOICE value, which the query filter always keeps at 0.
        If e.ColIndex = 9 Then e.Value = CStr(e.Row + 1)
    End Sub

End Class
