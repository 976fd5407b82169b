' Shows a lookup dialog that lists SMS message records from the TXTMSG table in a grid and passes
' the chosen code back to the caller through SysVar.iStrData. The code given to the constructor is
' kept and used at Load as a prefix filter, and the Browse button reloads the grid with no filter.
' A record is picked with the Select button, with Enter in the grid, or with a double-click that
' follows a mouse release on the data area; all three run the same selection routine. Exit sets
' iStrData to a single space and closes with DialogResult.No, while selection closes with OK.
Imports VistaDB

Public Class LookMsg
    '===============================================================================================================
    Private cTxtMsgCode As String
    ''' <summary>
    ''' Set by MouseUp when the release lands on a grid data cell and cleared after every
    ''' double-click, so double-clicks on headers or the filter bar do not select a record.
    ''' </summary>
    Private lDClick As Boolean
    '===============================================================================================================
    Public Sub New(ByVal cCode As String)
        MyBase.New()
        InitializeComponent()
        ' Kept for Load, which passes it to OpenDatabases as the starting search prefix.
        Me.cTxtMsgCode = cCode.ToString()
    End Sub
    '===============================================================================================================
    Private Sub OpenDatabases(ByVal cSearch As String)
        Dim lRetry As Boolean = True
        Dim cSearchStr As String
        Dim [cStr] As String
        Dim ds As New DataSet()
        '
        cSearchStr = cSearch.ToString.Trim.ToUpper
        '
        If cSearchStr.ToString.Trim.Length > 0 Then
            cSearchStr = cSearchStr.ToString.Trim + "%"
            [cStr] = "SELECT * FROM TXTMSG WHERE TXTMSGCODE LIKE @TXTMSGCODE " + _
                   "ORDER BY TXTMSGCODE"
        Else
            [cStr] = "SELECT * FROM TXTMSG ORDER BY TXTMSGCODE"
        End If
        '
        Do While lRetry
            Try
                Dim da As New VistaDB.Provider.VistaDBDataAdapter
                da.SelectCommand = New VistaDB.Provider.VistaDBCommand([cStr].ToString, SysVar.TConn)
                ' The parameter is added only when the query text contains @TXTMSGCODE, which
                ' keeps the two query forms matched with their parameters.
                If cSearchStr.Length > 0 Then
                    da.SelectCommand.Parameters.AddWithValue("@TXTMSGCODE", cSearchStr.ToString)
                End If
                ' Each call fills a new DataSet and rebinds the grid to it, so the results replace
                ' the earlier rows instead of adding to them.
                da.Fill(ds, "TXTMSG")
                DbGTxtMsg.SetDataBinding(ds, "TXTMSG", True)
                lRetry = False
                da.Dispose()
            Catch SQLException As Exception
                MsgBox(SQLException.Message, MsgBoxStyle.Critical, _
                      "SMS Message Database Connection - SQL Error")
                Exit Sub
            End Try
        Loop
    End Sub
    '===============================================================================================================
    Private Sub LookMsg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        cTxtMsgCode = Nothing
        lDClick = False
        GC.Collect()
    End Sub
    '===============================================================================================================
    Private Sub LookMsg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Outside the grid, Enter acts like Tab. Inside the grid it is left to DbGTxtMsg_KeyDown,
        ' which treats it as a selection.
        If e.KeyCode = Keys.Enter AndAlso Not DbGTxtMsg.ContainsFocus Then
            Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    '===============================================================================================================
    Private Sub LookMsg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnSelect, "Select SMS Message Record Highlighted and Exit")
        ToolTip.SetToolTip(BtnExit, "Close and Exit SMS Message Search / Browse Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All SMS Message Records")
        lDClick = False
        OpenDatabases(cTxtMsgCode.ToString)
        DbGTxtMsg.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGTxtMsg)
        Cursor.Current = Cursors.Default
    End Sub
    '===============================================================================================================
    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases(" ")
    End Sub
    '===============================================================================================================
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Replaces any earlier result with a single space before closing with No.
        SysVar.iStrData = " "
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub
    '===============================================================================================================
    Private Sub BtnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect.Click
        ' A Bookmark below zero means there is no current row. In that case iStrData keeps its old
        ' value, but the dialog still closes with OK. Otherwise the value in column 0 of the
        ' current row is returned.
        If DbGTxtMsg.Bookmark >= 0 Then
            SysVar.iStrData = DbGTxtMsg.Item(DbGTxtMsg.Bookmark, 0).ToString.ToString.Trim
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    '===============================================================================================================
    Private Sub DbGTxtMsg_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DbGTxtMsg.DoubleClick
        If lDClick Then
            BtnSelect_Click(sender, e)
        End If
        lDClick = False
    End Sub
    '===============================================================================================================
    Private Sub DbGTxtMsg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGTxtMsg.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnSelect_Click(sender, e)
        End If
    End Sub
    '===============================================================================================================
    Private Sub DbGTxtMsg_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGTxtMsg.MouseUp
        ' Only a release over a data cell arms the next double-click.
        If DbGTxtMsg.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    '================================================================================================================
    Private Sub DbGTxtMsg_FormatText(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGTxtMsg.FormatText
        ' Column 2 shows the row's 1-based position instead of its stored value, so row index 0
        ' displays "1".
        If e.ColIndex = 2 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
    '================================================================================================================
End Class
