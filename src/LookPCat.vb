' A lookup dialog that lists part category codes from the PARTCAT table in a grid, narrowed on
' load to codes starting with the text given to the constructor. The caller reads the outcome from
' SysVar: OK with the chosen code in SysVar.iStrData, or No with a single space after Exit. Add
' and Edit open EditPartCat only when ScrAccess grants write rights on parts maintenance. After
' either saves, the full list is reloaded and the highlight moves to the code left in
' SysVar.iRetVal. Option Compare Text makes every string comparison here case-insensitive,
' including the match in HighlightRec.
Option Compare Text
#Region " Imports "
Imports VB = Microsoft.VisualBasic
Imports VistaDB.Provider
#End Region
Public Class LookPCat
#Region " Windows Code Setup "
    Private cCatCode As String
    ''' <summary>
    ''' Set by MouseUp and read then cleared by DoubleClick, so double-clicking a header or the
    ''' filter bar does not select a row.
    ''' </summary>
    Private lDClick As Boolean
    Public Sub New(ByVal cCode As String)
        MyBase.New()
        InitializeComponent()
        ' Kept only as the starting search prefix for Load; cleared again when the form closes.
        cCatCode = cCode.ToString
    End Sub
#End Region
#Region " Form Level Procedures "
    Private Sub OpenDatabases(ByVal cSearch As String)
        Dim lRetry As Boolean = True
        Dim dSet As New DataSet
        Dim sSQL As String
        Dim cSearchFor As String
        ' Example: " ab" becomes "AB%", so LIKE returns codes beginning with AB. A blank or
        ' all-space value, as Browse passes, trims to empty and lists every category.
        cSearchFor = cSearch.ToString.Trim.ToUpper
        If cSearchFor.ToString.Trim.Length > 0 Then
            cSearchFor = cSearchFor.ToString.Trim + "%"
            sSQL = "SELECT * FROM PARTCAT WHERE CATCODE LIKE " + PrepareStr(cSearchFor.ToString) + " ORDER BY CATCODE"
        Else
            sSQL = "SELECT * FROM PARTCAT ORDER BY CATCODE"
        End If
        ' Retry re-runs the same query. Cancel ends the loop and leaves the grid as it was before.
        Do While lRetry
            Dim myCmd As New VistaDBDataAdapter
            Try
                myCmd.SelectCommand = New VistaDBCommand(sSQL.ToString, SysVar.TConn)
                myCmd.Fill(dSet, "PARTCAT") : Me.DbGPartCat.SetDataBinding(dSet, "PARTCAT", True)
                lRetry = False
            Catch exSQL As Exception
                If MsgBox(exSQL.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Inventory Category Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lRetry = False
                End If
            Finally
                ' Runs on every attempt, success or failure, and a fresh adapter is created on
                ' each pass.
                myCmd.SelectCommand.Dispose() : myCmd.Dispose()
            End Try
        Loop
    End Sub
    ''' <summary>
    ''' Locks the main buttons while a child editor is open; BtnSelect is left as it is.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnAdd.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnEdit.Enabled = lSet
        BtnExit.Enabled = lSet
    End Sub
#End Region
#Region " Form Related Procedures "
    Private Sub LookPCat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        cCatCode = Nothing : lDClick = False
        GC.Collect()
    End Sub
    Private Sub LookPCat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter acts like Tab everywhere except inside the grid, where the grid's own KeyDown
        ' treats Enter as a selection.
        If e.KeyCode = Keys.Enter AndAlso Not DbGPartCat.ContainsFocus Then SendKeys.Send("{Tab}") : e.SuppressKeyPress = True : e.Handled = True
    End Sub
    Private Sub LookPCat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(Me.BtnSelect, "Select Parts Category Code Record Highlighted and Exit")
        ToolTip.SetToolTip(Me.BtnAdd, "Add New Part Category Record")
        ToolTip.SetToolTip(Me.BtnEdit, "Edit Part Category description on Record Highlighted")
        ToolTip.SetToolTip(Me.BtnBrowse, "View All Parts Category Codes")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Search / Browse Parts Inventory Category Screen")
        lDClick = False
        OpenDatabases(cCatCode.ToString)
        ' The filter bar is turned on after the first binding, so it works on the rows loaded for
        ' the initial prefix.
        Me.DbGPartCat.FilterBar = True : SetFilterEscapeChar(Me.DbGPartCat)
        Cursor.Current = Cursors.Default
    End Sub
#End Region
#Region " Control Related Procedures "
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' A single space tells the caller that nothing was chosen.
        SysVar.iStrData = " "
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") = True Then
            Dim _EditPartCat As New EditPartCat(" ", True)
            BtnSet(False)
            ' The reload drops any prefix filter, so the new record is present to highlight.
            If _EditPartCat.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then OpenDatabases(" ") : HighlightRec(SysVar.iRetVal.ToString)
            _EditPartCat.Dispose() : BtnSet(True)
        End If
    End Sub
    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") = True Then
            Dim cCode As String
            If Me.DbGPartCat.Bookmark < 0 Then Exit Sub
            cCode = DbGPartCat(Me.DbGPartCat.Bookmark, 0).ToString.Trim.ToUpper
            ' Codes shorter than 20 characters go through FillInSpace with a width of 20 before
            ' being handed to the editor.
            If cCode.ToString.Length < 20 Then cCode = FillInSpace(cCode.ToString, 20)
            Dim _EditPartCat As New EditPartCat(cCode.ToString, False)
            BtnSet(False)
            If _EditPartCat.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then OpenDatabases(" ") : HighlightRec(SysVar.iRetVal.ToString)
            _EditPartCat.Dispose() : BtnSet(True)
        End If
    End Sub
    Private Sub BtnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect.Click
        ' With no current row, iStrData keeps its earlier value even though OK is still returned.
        If Me.DbGPartCat.Bookmark >= 0 Then SysVar.iStrData = DbGPartCat(Me.DbGPartCat.Bookmark, 0).ToString.ToString.Trim
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub DbGPartCat_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGPartCat.DoubleClick
        ' Only a double-click whose mouse-up landed on data cells counts as a selection.
        If lDClick = True Then BtnSelect_Click(sender, e)
        lDClick = False
    End Sub
    Private Sub DbGPartCat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGPartCat.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True : BtnSelect_Click(sender, e)
        End If
    End Sub
    Private Sub DbGPartCat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGPartCat.MouseUp
        If Me.DbGPartCat.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases(" ")
    End Sub
    ''' <summary>
    ''' Searches the grid in a circle, starting at the row after the current one. If the code is not
    ''' found, the loop ends back on the current row, so the highlight does not move.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)
        Dim nRows As Integer = Me.DbGPartCat.Splits(0).Rows.Count
        If nRows <= 0 Then Exit Sub
        Dim nCurRow As Integer = Me.DbGPartCat.Row
        ' Example: with 5 rows and the current row 4, the search checks rows 0 to 3 and, failing a
        ' match, stops on row 4 again.
        Dim nLoop As Integer = (nCurRow + 1) Mod nRows
        While nLoop <> nCurRow
            If DbGPartCat(nLoop, 0).ToString.ToString.Trim = cCode.ToString.Trim Then Exit While
            nLoop = (nLoop + 1) Mod nRows
        End While
        Me.DbGPartCat.Row = nLoop
    End Sub
    Private Sub DbGPartCat_FormatText(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGPartCat.FormatText
        ' Column 6 displays a 1-based row number; grid row 0 shows "1".
        If e.ColIndex = 6 Then e.Value = CStr(e.Row + 1)
    End Sub
#End Region
End Class
