' Shows work order requests from WREQUEST in a grid, first limited to ids starting with the code
' given to the constructor, and lets the user list all rows, pick one or leave. Load runs
' OpenDatabases with that code, and Browse runs it again with a blank search. Picking a row writes
' its second grid column to SysVar.iStrData and sets DialogResult to OK. A pick comes from Select,
' from Enter in the grid, or from a double click that follows a mouse-up in the data area. Exit
' writes a single space there and sets DialogResult to No.
Imports VistaDB.Provider
Public Class LookWOReq
    Private cWReqID As String
    ''' <summary>
    ''' Set by MouseUp only over grid data and cleared after each double click, so double clicks on
    ''' headers or the filter bar select nothing.
    ''' </summary>
    Private lDClick As Boolean
    Sub New(ByVal cCode As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cWReqID = cCode.ToString

    End Sub
    Private Sub OpenDatabases(ByVal cSearch As String)
        Dim ds1 As New DataSet
        Dim cSql As String
        Dim lPMode As Boolean = True

        ' Example: "ab " becomes "AB", then "AB%", which matches ids starting with AB. Browse
        ' passes " ", which trims to empty and takes the unfiltered branch.
        cSql = cSearch.ToString.Trim.ToUpper
        If cSql.ToString.Trim.Length > 0 Then
            cSql = cSql.ToString.Trim + "%"
            cSql = "SELECT * FROM WREQUEST WHERE WREQID LIKE " & SysFunc.PrepareStr(cSql.ToString) & " ORDER BY WREQID"
        Else
            cSql = "SELECT * FROM WREQUEST ORDER BY  WREQID"
        End If
        ' After each error message the same query is run again, until a fill succeeds or the user
        ' cancels.
        Do While lPMode = True
            ' A new adapter is made on every pass, and Finally disposes it, so retries never reuse
            ' a disposed command.
            Dim thisDataAdapter As New VistaDBDataAdapter
            Try
                thisDataAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSql.ToString, _
                SysVar.TConn)
                thisDataAdapter.Fill(ds1, "WREQUEST")
                DbGWoReq.SetDataBinding(ds1, "WREQUEST", True)
                lPMode = False
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Work Order Request List Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lPMode = False
                End If
            Finally
                thisDataAdapter.SelectCommand.Dispose() : thisDataAdapter.Dispose()
            End Try
        Loop

    End Sub
    Private Sub LookWOReq_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cWReqID = Nothing
        lDClick = Nothing
        GC.Collect()
    End Sub
    Private Sub LookWOReq_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Outside the grid Enter acts as Tab. Inside the grid, its own KeyDown turns Enter into a
        ' selection instead.
        If e.KeyCode = Keys.Enter AndAlso Not DbGWoReq.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub
    Private Sub LookWOReq_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ToolTip.SetToolTip(BtnSelect, "Select Work Order Request List Record Highlighted and Exit")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Work Order Request List Search / Browse Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Work Order Request List Records")

        lDClick = False
        OpenDatabases(cWReqID.ToString)
        DbGWoReq.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGWoReq)
        Cursor.Current = System.Windows.Forms.Cursors.Default


    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases(" ")
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        SysVar.iStrData = " "
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub
   
    Private Sub BtnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect.Click
        ' With no current row the Bookmark is negative, so iStrData keeps its old value, though
        ' the result is still OK.
        If DbGWoReq.Bookmark >= 0 Then
            SysVar.iStrData = DbGWoReq(DbGWoReq.Bookmark, 1).ToString
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub DbGWoReq_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGWoReq.DoubleClick
        If lDClick = True Then
            BtnSelect_Click(sender, e)
        End If
        lDClick = False
    End Sub
    Private Sub DbGWoReq_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGWoReq.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnSelect_Click(sender, e)
        End If
    End Sub
    Private Sub DbGWoReq_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGWoReq.MouseUp
        If DbGWoReq.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    Private Sub DbGWoReq_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGWoReq.FormatText
        ' Column 2 shows a 1-based row number, so row 0 displays "1".
        If e.ColIndex = 2 Then
            e.Value = CType(e.Row + 1, String)
        End If
    End Sub
End Class
