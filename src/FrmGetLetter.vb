' Shows letter records (id, name, change date, user), sorted by name, in a grid and returns the
' chosen record's id through SysVar.iStrData. The user can select with the select button, with
' Enter in the grid, or by double-clicking a data row. Exit stores a single space and returns No.
' lDClick is set by MouseUp and read by DoubleClick, so a double-click selects only when the
' preceding mouse release was on the data area.
Imports System.Windows.Forms
Public Class FrmGetLetter
    Private lDClick As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub OpenLetterDatabases()
        Dim lOK As Boolean = True
        Dim sSQLSelect As String = "LETTERID, LETTERNAME, CHGDATE, USERID"
        Dim iDataSet As New DataSet
        Dim sSQLSort As String = "SELECT " & sSQLSelect.ToString & " FROM LETTERS ORDER BY LETTERNAME"
        ' After each error message the query is retried, until a fill succeeds or the user cancels.
        While (lOK)
            Try
                Using iCommand As New VistaDB.Provider.VistaDBCommand(sSQLSort.ToString, SysVar.TConn)
                    Using iDataAdapter As New VistaDB.Provider.VistaDBDataAdapter With { _
                        .SelectCommand = iCommand _
                    }
                        iDataAdapter.Fill(iDataSet, "LETTERS")
                        DbGLetters.SetDataBinding(iDataSet, "LETTERS", True)
                        lOK = False
                    End Using
                End Using
            Catch ex As Exception
                If MsgBox(ex.Message, CType(MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, MsgBoxStyle), "Letters/Documents database Connection - SQL Error") = MsgBoxResult.Cancel Then lOK = False
            End Try
        End While
    End Sub


    Private Sub FrmGetLetter_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        lDClick = False
        GC.Collect()
    End Sub

    Private Sub FrmGetLetter_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Outside the grid, Enter moves focus onward like Tab. Inside the grid, Enter is left to
        ' the grid's own KeyDown handler, which selects.
        If e.KeyCode = Keys.Enter AndAlso Not DbGLetters.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub FrmGetLetter_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnSelect, "Select Letter/Document Record Highlighted and Exit")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Search / Browse Letter/Document Screen")
        lDClick = False
        OpenLetterDatabases()
        DbGLetters.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGLetters)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        SysVar.iStrData = " "
        DialogResult = DialogResult.No
    End Sub

    Private Sub BtnSelect_Click(sender As Object, e As EventArgs) Handles BtnSelect.Click
        ' Column 0 holds LETTERID. Val reads the leading number and CLng converts it, so "42"
        ' becomes "42". With no current row (Bookmark below zero), iStrData keeps its previous
        ' value, yet OK is still returned.
        If DbGLetters.Bookmark >= 0 Then SysVar.iStrData = CLng(Val(DbGLetters(DbGLetters.Bookmark, 0).ToString)).ToString.Trim
        DialogResult = DialogResult.OK
    End Sub

    Private Sub DbGLetters_DoubleClick(sender As Object, e As EventArgs) Handles DbGLetters.DoubleClick
        ' The flag is cleared after every double-click, so a later double-click selects only if a
        ' fresh MouseUp on the data area comes first.
        If lDClick = True Then BtnSelect_Click(sender, e)
        lDClick = False
    End Sub

    Private Sub DbGLetters_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGLetters.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnSelect_Click(sender, e)
        End If
    End Sub

    Private Sub DbGLetters_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGLetters.MouseUp
        ' Releases on headers, the filter bar or empty space clear the flag, so double-clicking
        ' them does nothing.
        If DbGLetters.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then lDClick = True : Exit Sub
        lDClick = False
    End Sub

    Private Sub DbGLetters_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGLetters.FormatText
        ' Column 4 shows the 1-based row number: row 0 displays "1".
        If e.ColIndex = 4 Then e.Value = CStr(e.Row + 1) : Exit Sub
    End Sub

End Class
