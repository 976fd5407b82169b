' Searches the CUSTOMER table by code, company name, phone or cell number, shows the matches in a
' grid, and hands the chosen row's value back through SysVar.iStrData with DialogResult OK. The
' constructor stores a starting search text and mode; Load restores any saved grid layout and runs
' the first query through OpenDatabases, which rebuilds and rebinds the grid on every call. Typing
' in a search field and pressing Enter moves focus on, and that field's Validating handler reruns
' OpenDatabases. Add and Edit open CustEdit, then reload the full list and move to the code left
' in SysVar.iRetVal through HighlightRec. Option Compare Text makes every string equality test
' here case-insensitive.
Option Compare Text

Public Class LookCust

    ''' <summary>
    ''' Starting search text from the constructor; with the parameterless constructor it stays
    ''' Nothing, and Load only reads it when cWSch matches a mode.
    ''' </summary>
    Private cCustId As String
    ''' <summary>
    ''' Search mode, trimmed and upper-cased; Load and BtnSelect_Click recognise "CUSTID", "PHONE",
    ''' "NAME" and "CELL". Any other value skips the first query, and a selection then returns an
    ''' empty string.
    ''' </summary>
    Private cWSch As String
    ''' <summary>
    ''' Set by MouseUp only when the pointer is over the data area, so a double-click on headers or
    ''' the filter bar does not select a row.
    ''' </summary>
    Private lDClick As Boolean
    ''' <summary>
    ''' Set when a column is moved or resized; FormClosing offers to save the layout only when this
    ''' is True.
    ''' </summary>
    Private lColChg As Boolean

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Both arguments must be non-Nothing, since ToString is called on each.
    ''' </summary>
    Friend Sub New(ByVal cCode As String, ByVal cWhich As String)

        Me.New()
        cCustId = cCode.ToString()
        cWSch = cWhich.ToString().Trim().ToUpper()

    End Sub

    ''' <summary>
    ''' A non-blank search becomes a prefix pattern by appending %, e.g. "SMI" with "NAME" gives
    ''' COMPANY LIKE the prepared "SMI%" ORDER BY COMPANY. Blank text, including the " " that
    ''' callers pass, lists every row ordered by the mode's column.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)

        Dim lExit As Boolean = True
        Dim cSelect As String = ""
        Dim cAlias As String
        Dim dbCust As New DataSet
        Dim cField As String

        ' Callers read columns by position: 0 is CUST_ID, 1 is COMPANY and 4 is PHONE.
        cField = "CUST_ID, COMPANY, ADDR1, CITY, PHONE, CONTACT, EMAIL, CELLNO"
        cAlias = cSearch.ToString().Trim().ToUpper()

        If cAlias.ToString().Trim().Length > 0 Then
            cAlias = cAlias.ToString().Trim() & "%"
            If cWhich = "CODE" Then
                cSelect = "SELECT " & cField.ToString() & " FROM CUSTOMER WHERE (CUST_ID LIKE " & SysFunc.PrepareStr(cAlias.ToString()) & ") ORDER BY CUST_ID"
            End If
            If cWhich = "PHONE" Then
                cSelect = "SELECT " & cField.ToString() & " FROM CUSTOMER WHERE PHONE LIKE " & SysFunc.PrepareStr(cAlias.ToString()) & " ORDER BY PHONE"
            End If
            If cWhich = "NAME" Then
                cSelect = "SELECT " & cField.ToString() & " FROM CUSTOMER WHERE COMPANY LIKE " & SysFunc.PrepareStr(cAlias.ToString()) & " ORDER BY COMPANY"
            End If
            If cWhich = "CELL" Then
                cSelect = "SELECT " & cField.ToString() & " FROM CUSTOMER WHERE CELLNO LIKE " & SysFunc.PrepareStr(cAlias.ToString()) & " ORDER BY CELLNO"
            End If
        Else
            If cWhich = "PHONE" Then
                cSelect = "SELECT " & cField.ToString() & " FROM CUSTOMER ORDER BY PHONE"
            End If
            If cWhich = "CODE" Then
                cSelect = "SELECT " & cField.ToString() & " FROM CUSTOMER ORDER BY CUST_ID"
            End If
            If cWhich = "NAME" Then
                cSelect = "SELECT " & cField.ToString() & " FROM CUSTOMER ORDER BY COMPANY"
            End If
            If cWhich = "CELL" Then
                cSelect = "SELECT " & cField.ToString() & " FROM CUSTOMER ORDER BY CELLNO"
            End If
        End If

        ' An unknown mode leaves cSelect empty, so the full list ordered by company is used.
        If cSelect.ToString().Trim().Length = 0 Then
            cSelect = "SELECT " & cField.ToString() & " FROM CUSTOMER ORDER BY COMPANY"
        End If

        ' The loop repeats until a fill succeeds or the user cancels. Each error shows its message
        ' and on Retry runs the same query again.
        While lExit
            Dim adptr As New VistaDB.Provider.VistaDBDataAdapter()
            Try
                adptr.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSelect.ToString(), SysVar.TConn)
                adptr.Fill(dbCust, "CUSTOMER")
                ' Each call fills a new DataSet and rebinds the grid, replacing the rows shown
                ' before.
                DbgCust.SetDataBinding(dbCust, "CUSTOMER", True)
                lExit = False
            Catch exp As Exception
                If MsgBox(exp.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lExit = False
                End If
            Finally
                ' Runs on every pass, so each retry builds a fresh adapter and command.
                adptr.SelectCommand.Dispose() : adptr.Dispose()
            End Try
        End While

    End Sub

    ''' <summary>
    ''' Disables the main buttons while a child dialog is open so the grid cannot be reloaded or
    ''' reselected underneath it.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)

        BtnEdit.Enabled = lSet
        BtnAdd.Enabled = lSet
        BtnSelect.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnExit.Enabled = lSet

    End Sub

    Private Sub LookCust_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' KeyPreview is on, so Enter in any field but the grid becomes Tab. Leaving the field fires its
        ' Validating handler, which runs the search.
        If e.KeyCode = Keys.Enter AndAlso Not DbgCust.ContainsFocus Then
            SendKeys.Send("{Tab}")
            ' Stops the Enter key from reaching the focused control as well as becoming Tab.
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub

    Private Sub LookCust_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                ' Writes to the same per-user file and under the same "CUSTLOOK" name that Load
                ' checks with ExistGridLayout before reading it.
                DbgCust.SaveLayout(SysFunc.ReturnUserDataPath().ToString() & "CustLook.txt")
                SysFunc.SaveGridLayOut("CUSTLOOK")
            End If
        End If

        ' Clears all state so a reused instance starts with no mode and no pending layout change.
        lDClick = False
        lColChg = False
        cCustId = Nothing
        cWSch = Nothing

    End Sub

    Private Sub LookCust_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(TxtSchId, "Enter Code you are looking for")
        ToolTip.SetToolTip(TxtSchName, "Enter Company Name you are looking for")
        ToolTip.SetToolTip(BtnAdd, "Add New Customer Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Customer Record Selected")
        ToolTip.SetToolTip(BtnSelect, "Select Customer Highlighted and exit")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Search Customer Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Customer records")

        TxtSchId.CharacterCasing = CharacterCasing.Upper
        TxtSchName.CharacterCasing = CharacterCasing.Upper

        TxtSchId.Text = ""
        TxtSchName.Text = ""

        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        ' Value keeps only the typed characters, not the parentheses, space and dash of the mask,
        ' so the LIKE pattern is built from those characters alone.
        TdbPhone.MaskInfo.SaveLiterals = False
        ' TdbPhone_GotFocus puts the cursor after a 3-character value, and TdbPhone_Validating
        ' ignores values of 3 characters or fewer, so a default of that length never starts a
        ' search by itself.
        TdbPhone.Value = SysFunc.RetClientDefault("PHONE")

        TdbCell.MaxLength = 14
        TdbCell.EditMask = "(999) 999-9999"
        TdbCell.MaskInfo.SaveLiterals = False

        lDClick = False
        lColChg = False

        If SysFunc.ExistGridLayout("CUSTLOOK") Then
            DbgCust.LoadLayout(SysFunc.ReturnUserDataPath().ToString() & "CustLook.txt")
        End If

        ' Only "CUSTID" is renamed, to "CODE"; the other modes pass through unchanged.
        If cWSch = "CUSTID" Then
            OpenDatabases(cCustId.ToString(), "CODE")
        End If
        If cWSch = "PHONE" Then
            OpenDatabases(cCustId.ToString(), "PHONE")
        End If
        If cWSch = "NAME" Then
            OpenDatabases(cCustId.ToString(), "NAME")
        End If
        If cWSch = "CELL" Then
            OpenDatabases(cCustId.ToString(), "CELL")
        End If

        ' The filter bar is switched on after the first binding, so it filters whatever rows the
        ' last query returned.
        DbgCust.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbgCust)

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click

        ' Adding needs write access to customer maintenance; without it the click does nothing.
        If Not SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
            Exit Sub
        End If

        BtnSet(False)
        Dim FrmAddCust As New CustEdit(" ", True, "ADD")
        If FrmAddCust.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' Reloads every customer ordered by code so a new record is in the grid before
            ' HighlightRec looks for it.
            OpenDatabases(" ", "CODE")
            HighlightRec(SysVar.iRetVal.ToString())
        End If
        FrmAddCust.Dispose()
        BtnSet(True)

    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click

        ' A negative Bookmark means the grid has no current row.
        If DbgCust.Bookmark < 0 Then
            Exit Sub
        End If
        ' Column 0 is CUST_ID, which CustEdit receives as the record to edit.
        Dim cCode As String = DbgCust(DbgCust.Bookmark, 0).ToString()
        If Not SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
            Exit Sub
        End If

        BtnSet(False)
        Dim FrmEditCust As New CustEdit(cCode, False, "EDIT")
        If FrmEditCust.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            OpenDatabases(" ", "CODE")
            HighlightRec(SysVar.iRetVal.ToString())
        End If
        FrmEditCust.Dispose()
        BtnSet(True)

    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click

        OpenDatabases(" ", "CODE")

    End Sub

    Private Sub BtnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect.Click

        Dim cString As String = ""

        ' The returned value depends on the mode: "CUSTID" and "CELL" return CUST_ID, "PHONE"
        ' returns PHONE and "NAME" returns COMPANY. With no current row iStrData is left as it
        ' was, yet the dialog still closes with OK.
        If DbgCust.Bookmark >= 0 Then
            If cWSch = "CUSTID" Then
                cString = DbgCust(DbgCust.Bookmark, 0).ToString()
            End If
            If cWSch = "PHONE" Then
                cString = DbgCust(DbgCust.Bookmark, 4).ToString()
            End If
            If cWSch = "NAME" Then
                cString = DbgCust(DbgCust.Bookmark, 1).ToString()
            End If
            If cWSch = "CELL" Then
                cString = DbgCust(DbgCust.Bookmark, 0).ToString()
            End If
            SysVar.iStrData = cString.ToString().Trim()
        End If

        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        ' A single space with DialogResult No lets the caller tell a cancelled search from a
        ' selection.
        SysVar.iStrData = " "
        Me.DialogResult = System.Windows.Forms.DialogResult.No

    End Sub

    Private Sub TxtSchId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchId.Validating

        Dim cSearch As String = TxtSchId.Text.ToString().Trim()

        ' An empty box runs no search; otherwise the name box is cleared so only one criterion is
        ' shown.
        If cSearch.ToString().Length > 0 Then
            TxtSchName.Clear()
            OpenDatabases(cSearch.ToString(), "CODE")
        End If

    End Sub

    Private Sub TxtSchName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchName.Validating

        Dim cSearch As String = TxtSchName.Text.ToString().Trim().ToUpper()

        ' Mirrors the code search, clearing the code box and searching COMPANY.
        If cSearch.ToString().Length > 0 Then
            TxtSchId.Clear()
            OpenDatabases(cSearch.ToString(), "NAME")
        End If

    End Sub

    Private Sub DbgCust_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbgCust.ColMove

        lColChg = True

    End Sub

    Private Sub DbgCust_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbgCust.ColResize

        lColChg = True

    End Sub

    Private Sub DbgCust_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbgCust.DoubleClick

        ' MouseUp fires before DoubleClick, so lDClick already says where the click landed; it is
        ' cleared afterward so the next double-click must earn it again.
        If lDClick Then
            BtnSelect_Click(sender, e)
        End If
        lDClick = False

    End Sub

    ''' <summary>
    ''' Moves the grid to the first row after the current one whose CUST_ID matches cCode. Example:
    ''' 5 rows, current row 2; rows 3, 4, 0 and 1 are checked, and the loop stops back at row 2
    ''' without testing it. With one row, 1 Mod 1 is 0, so the loop never runs.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)

        Dim nStartRow As Integer
        Dim nCurrentRow As Integer
        Dim nRowCount As Integer

        nRowCount = DbgCust.Splits(0).Rows.Count
        If nRowCount <= 0 Then Exit Sub
        nStartRow = DbgCust.Row
        ' Starts one row past the current row and wraps with Mod, so the search ends back at the
        ' start row. If no first column matches, the grid stays on that row.
        nCurrentRow = (nStartRow + 1) Mod nRowCount
        While nCurrentRow <> nStartRow
            If DbgCust(nCurrentRow, 0).ToString().ToString().Trim() = cCode.ToString().Trim() Then
                Exit While
            End If
            nCurrentRow = (nCurrentRow + 1) Mod nRowCount
        End While
        DbgCust.Row = nCurrentRow

    End Sub

    Private Sub DbgCust_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbgCust.KeyDown

        ' Enter in the grid selects the current row; the form's KeyDown handler leaves Enter alone
        ' while the grid has focus.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnSelect_Click(sender, e)
        End If

    End Sub

    Private Sub DbgCust_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbgCust.MouseUp

        If DbgCust.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If

    End Sub

    Private Sub TdbCell_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TdbCell.Validating
        Dim cSearch As String = TdbCell.Value.ToString().Trim()

        ' More than 3 characters are needed, so a short value does not start a search; both text
        ' boxes are cleared before searching CELLNO.
        If cSearch.ToString().Length > 3 Then
            TxtSchName.Clear()
            TxtSchId.Clear()
            OpenDatabases(cSearch.ToString(), "CELL")
        End If

    End Sub

    Private Sub TdbPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbPhone.GotFocus
        ' With a 3-character value, the cursor is put after it so typing continues from there.
        If TdbPhone.Value.ToString().Trim().Length = 3 Then
            TdbPhone.SelectionStart = TdbPhone.Value.ToString().Trim().Length + 1
        End If
    End Sub

    Private Sub TdbPhone_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TdbPhone.Validating
        Dim cSearch As String = TdbPhone.Value.ToString().Trim()

        ' Same rule as the cell field: more than 3 characters, then both text boxes are cleared
        ' and PHONE is searched.
        If cSearch.ToString().Length > 3 Then
            TxtSchName.Clear()
            TxtSchId.Clear()
            OpenDatabases(cSearch.ToString(), "PHONE")
        End If
    End Sub

    Private Sub DbgCust_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbgCust.FormatText
        ' Column index 8, one past the eight selected fields, shows a 1-based row number, e.g. row
        ' 0 shows "1".
        If e.ColIndex = 8 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

    ''' <summary>
    ''' The highlighted customer's vehicles, documents and messages, each in its own screen.
    ''' </summary>
    Private Sub BtnTrucks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnTrucks.Click, BtnDocs.Click, BtnMessages.Click
        If DbgCust.Bookmark < 0 Then
            Exit Sub
        End If
        Dim cCode As String = DbgCust(DbgCust.Bookmark, 0).ToString()
        Dim frmShow As Form
        ' The sender picks the screen; any sender that is not BtnTrucks or BtnDocs opens
        ' FrmCustComm.
        If sender Is BtnTrucks Then
            frmShow = New CustTruck(cCode)
        ElseIf sender Is BtnDocs Then
            frmShow = New FrmCustDoc(cCode)
        Else
            frmShow = New FrmCustComm(cCode)
        End If
        BtnSet(False)
        frmShow.ShowDialog(Me)
        frmShow.Dispose()
        BtnSet(True)
    End Sub
End Class
