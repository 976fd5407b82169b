' Runs a vendor lookup dialog: OpenDatabases fills a fresh DataSet from the VENDOR table and binds
' it to DbgVend. Load queries by the code passed to the Friend constructor. The two search boxes
' re-query by code or name prefix when they are validated. Add and Edit open the Vendor dialog,
' then reload every row and move to the code it left in SysVar.iRetVal. Select, Enter on the grid
' or a double-click on data hands the highlighted VENDOR value back through SysVar.iStrData with
' DialogResult OK. Option Compare Text makes string comparisons such as cWhich = "CODE" and the
' HighlightRec match case-insensitive.
Option Compare Text

Public Class LookVend
    Dim cVendCode As String
    ''' <summary>
    ''' Set by MouseUp when the pointer is over grid data, and read then cleared by DoubleClick.
    ''' </summary>
    Private lDClick As Boolean ' added 12/16/2017
    ''' <summary>
    ''' Set when a grid column is moved or resized; FormClosing checks it to offer saving the
    ''' layout.
    ''' </summary>
    Private lColChg As Boolean ' added 04/04/2017
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Load reads cVendCode as its starting search, so this constructor supplies the initial code
    ''' prefix.
    ''' </summary>
    Friend Sub New(ByVal cCode As String)
        MyClass.New()
        cVendCode = cCode.ToString
    End Sub

    ' --------------------------------------------------
    ' 12/16/2022 - Added Filter Bar
    ' 11/25/2022 - Disable default VistaDB_Open, ..
    '   - making it more efficient opening Vendor Database file
    ' --------------------------------------------------
    Private Sub OpenDatabases(ByVal cSearch As String, ByVal cWhich As String)
        Dim lTryAgain As Boolean = True, cSqlcmd As String, cSrchExp As String, cFields As String
        ' A new DataSet on each call, so every search rebinds the grid to a fresh VENDOR table
        ' instead of adding to the old one.
        Dim dbVend As New DataSet()

        cFields = "NAME, VENDOR, ADDR1, CITY, PHONE, CONTACT, EMAIL"

        ' The term is trimmed, uppercased and given a trailing % for a prefix match, so " ab"
        ' becomes "AB%". Input that is blank after trimming, such as the " " that Browse, Add and
        ' Edit pass, selects every row ordered by VENDOR, whatever cWhich says.
        cSearch = cSearch.ToString.Trim.ToUpper
        If cSearch.ToString.Trim.Length > 0 Then
            cSearch = cSearch.ToString.Trim + "%"
            ' Any cWhich other than "CODE" searches by NAME, which is uppercased in SQL to match
            ' the uppercased term.
            If cWhich = "CODE" Then
                cSqlcmd = "SELECT " + cFields + " FROM VENDOR WHERE VENDOR LIKE @SRCH" +
                " ORDER BY VENDOR"
            Else
                cSqlcmd = "SELECT " + cFields + " FROM VENDOR WHERE UPPER(NAME) LIKE @SRCH ORDER BY NAME"
            End If
        Else
            cSqlcmd = "SELECT " + cFields + " FROM VENDOR ORDER BY VENDOR"
        End If
        ' After each error message, the query is run again until the fill and binding succeed or
        ' the user cancels.
        Do While lTryAgain
            Try
                Dim TCmd As VistaDB.Provider.VistaDBCommand
                Dim TAdp As New VistaDB.Provider.VistaDBDataAdapter
                TCmd = New VistaDB.Provider.VistaDBCommand(cSqlcmd.ToString, SysVar.TConn)
                ' @SRCH is only bound when the SQL contains it, that is, when the search term is
                ' not empty.
                If cSearch.Length > 0 Then
                    TCmd.Parameters.AddWithValue("@SRCH", cSearch.ToString)
                End If
                TAdp.SelectCommand = TCmd
                TAdp.Fill(dbVend, "VENDOR")
                DbgVend.SetDataBinding(dbVend, "VENDOR", True)
                ' The retry flag is cleared only after both the fill and the grid binding succeed.
                lTryAgain = False
                TAdp.Dispose()
            Catch myexception As Exception
                If MsgBox(myexception.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Vendor (Supplier) Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                End If
            End Try
        Loop
    End Sub
    ''' <summary>
    ''' Disables the five buttons while a Vendor dialog is open, then restores them.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = lSet
        BtnAdd.Enabled = lSet
        BtnSelect.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnExit.Enabled = lSet
    End Sub
    Private Sub LookVend_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The layout is saved only if a column was moved or resized and the user answers Yes.
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = vbYes Then
                DbgVend.SaveLayout(SysFunc.ReturnUserDataPath.ToString + "VENDLook.txt")
                SysFunc.SaveGridLayOut("VENDLOOK")
            End If
        End If
        cVendCode = Nothing
        lColChg = False
        lDClick = False ' added 12/16/2017
    End Sub
    Private Sub LookVend_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Outside the grid, Enter becomes Tab, so leaving a search box raises its Validating
        ' handler and runs the query.
        If e.KeyCode = Keys.Enter AndAlso Not DbgVend.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub LookVend_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ToolTip.SetToolTip(TxtSchId, "Enter Vendor Code you are looking for")
        ToolTip.SetToolTip(TxtSchName, "Enter Vendor Name you are looking for")
        ToolTip.SetToolTip(BtnAdd, "Add New Vendor Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Vendor Record Selected")
        ToolTip.SetToolTip(BtnSelect, "Select Vendor Highlighted and exit")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Search Vendor Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Vendor records")

        lDClick = False ' added 12/16/2017
        TxtSchId.CharacterCasing = CharacterCasing.Upper
        TxtSchName.CharacterCasing = CharacterCasing.Upper
        TxtSchName.Text = ""
        TxtSchId.Text = ""
        lColChg = False
        ' A saved layout is applied only when ExistGridLayout reports one for "VENDLOOK".
        If SysFunc.ExistGridLayout("VENDLOOK") = True Then
            DbgVend.LoadLayout(SysFunc.ReturnUserDataPath.ToString + "VendLook.txt")
        End If
        OpenDatabases(cVendCode.ToString, "CODE")
        ' ---------------------------------------------------------------------------
        ' When filter bar is Active:  Added the 2 lines of code below - 12/16/2022
        ' ---------------------------------------------------------------------------
        DbgVend.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbgVend)
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnAdd_Click(sender As Object, e As System.EventArgs) Handles BtnAdd.Click

        ' Adding requires write access to table maintenance; otherwise nothing happens.
        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = False Then
            Exit Sub
        End If
        Dim AddVendor As New Vendor(" ", True)
        BtnSet(False)
        If AddVendor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' After a successful save, the grid is reloaded with all vendors so the new record is
            ' present to highlight.
            OpenDatabases(" ", "VENDOR")
            HighlightRec(SysVar.iRetVal.ToString)
        End If
        BtnSet(True)
        AddVendor.Dispose()
    End Sub
    Private Sub BtnBrowse_Click(sender As Object, e As System.EventArgs) Handles BtnBrowse.Click

        OpenDatabases(" ", "VENDOR")
    End Sub
    Private Sub BtnEdit_Click(sender As System.Object, e As System.EventArgs) Handles BtnEdit.Click

        ' A negative Bookmark means there is no current row, so there is nothing to edit.
        If DbgVend.Bookmark < 0 Then
            Exit Sub
        End If
        Dim cSelCode As String
        ' Column 1 is VENDOR, following the order in cFields (NAME is 0).
        cSelCode = DbgVend(DbgVend.Bookmark, 1).ToString
        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = False Then
            Exit Sub
        End If
        Dim EditVendor As New Vendor(cSelCode.ToString, False)
        BtnSet(False)
        If EditVendor.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            OpenDatabases(" ", "VENDOR")
            HighlightRec(SysVar.iRetVal.ToString)
        End If
        EditVendor.Dispose()
        BtnSet(True)
    End Sub
    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        ' Cancelling leaves a single space in SysVar.iStrData and returns DialogResult No.
        SysVar.iStrData = " "
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub
    Private Sub BtnSelect_Click(sender As System.Object, e As System.EventArgs) Handles BtnSelect.Click

        ' With no current row, SysVar.iStrData is left unchanged but OK is still returned.
        If DbgVend.Bookmark >= 0 Then
            SysVar.iStrData = DbgVend(DbgVend.Bookmark, 1).ToString.ToString.Trim
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DbgVend_ColMove(sender As Object, e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbgVend.ColMove

        lColChg = True
    End Sub

    Private Sub DbgVend_ColResize(sender As Object, e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbgVend.ColResize

        lColChg = True
    End Sub

    Private Sub DbgVend_DoubleClick(sender As Object, e As System.EventArgs) Handles DbgVend.DoubleClick

        ' Selection happens only if the preceding MouseUp landed on the data area, so
        ' double-clicks on headers or the filter bar do not select.
        If lDClick = True Then
            BtnSelect_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub TxtSchId_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtSchId.Validating
        Dim cSrchExp As String
        cSrchExp = TxtSchId.Text.ToString.Trim
        ' The other search box is cleared so only one filter shows, and an empty box does not
        ' re-query.
        If cSrchExp.ToString.Length > 0 Then
            TxtSchName.Clear()

            OpenDatabases(cSrchExp.ToString, "CODE")
        End If
    End Sub
    Private Sub TxtSchName_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtSchName.Validating
        Dim cSrchExp As String
        cSrchExp = TxtSchName.Text.ToString.Trim
        If cSrchExp.ToString.Length > 0 Then
            TxtSchId.Clear()

            OpenDatabases(cSrchExp.ToString, "NAME")
        End If
    End Sub
    ''' <summary>
    ''' Searches circularly, starting one row after the current row and wrapping around. With 5 rows
    ''' and current row 3, it checks rows 4, 0, 1 and 2. If none matches, iNext ends back at 3, so
    ''' the row is unchanged. With a single row the loop never runs.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)
        Dim nRecCnt As Integer, cGrid As Integer, iFirst As Integer, iNext As Integer, iIndx As Integer = 0

        nRecCnt = DbgVend.Splits(0).Rows.Count
        ' An empty grid would make the Mod below divide by zero, so it exits first.
        If nRecCnt <= 0 Then Exit Sub
        cGrid = DbgVend.Row
        iFirst = (cGrid + 1) Mod nRecCnt
        iNext = iFirst
        While iNext <> cGrid
            ' Rows are matched on column 1 (VENDOR) after trimming, against the value returned by the
            ' Vendor form.
            If DbgVend(iNext, 1).ToString.ToString.Trim = cCode.ToString.Trim Then
                Exit While
            End If
            iNext = (iNext + 1) Mod nRecCnt
        End While
        DbgVend.Row = iNext
    End Sub
    ' --------------------------------------------------------------------------------
    ' Added this sub on 08/10/2017 in case user press Enter Key when cursor is on the
    ' grid and if user has not already press enter. Added this for uniformity when is
    ' called by form that is also using the same grid. 02/20/2017
    ' --------------------------------------------------------------------------------
    Private Sub DbgVend_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DbgVend.KeyDown

        ' Inside the grid, Enter selects directly; the form-level KeyDown skips its Tab conversion
        ' while the grid has focus.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnSelect_Click(sender, e)
        End If
    End Sub
    Private Sub DbgVend_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DbgVend.MouseUp

        ' Records whether the release happened over data cells, for DoubleClick to check.
        Select Case DbgVend.PointAt(e.X, e.Y)
            Case C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea
                lDClick = True
                Exit Sub
            Case Else
                lDClick = False
        End Select
    End Sub
    Private Sub DbgVend_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbgVend.FormatText

        ' The query supplies column indexes 0 to 6, so index 7 lies past them; it shows a 1-based
        ' row number, for example "1" for row 0.
        If e.ColIndex = 7 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
End Class
