' A lookup dialog that lists labour category records in a grid and hands the chosen code back to
' the caller through the shared iStrData. Load sets the regional spelling and tooltips, then
' queries for codes starting with the prefix given to the constructor. Browse reruns the query
' with no filter. Select, Enter in the grid, or a double-click on a data row closes the dialog
' with OK, while Exit closes it with No.
Option Explicit On

Public Class LookLabCat
    ''' <summary>
    ''' Prefix passed to the constructor, used once by Load for the first query.
    ''' </summary>
    Dim cCatCode As String
    ''' <summary>
    ''' Set by MouseUp only when the button is released over the grid's data area, so a double-click
    ''' on headers or blank space does not select a row.
    ''' </summary>
    Dim lDClick As Boolean
    Dim cLabSpell As String

    Sub New(ByVal cCode As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        cCatCode = cCode.ToString()

    End Sub
    ''' <summary>
    ''' Example: "ab " becomes "AB%", which lists codes starting with AB in code order. Blank or
    ''' whitespace-only input lists every row, which is how Browse's " " shows them all.
    ''' </summary>
    Private Sub OpenDatabases(ByVal cSearch As String)
        Dim lLoad As Boolean = True
        Dim cRateSQL As String
        Dim cTmpSearch As String
        Dim tDs As New DataSet

        cTmpSearch = cSearch.ToString.Trim.ToUpper

        If cTmpSearch.ToString.Trim.Length > 0 Then
            cTmpSearch = cTmpSearch.ToString.Trim & "%"
            cRateSQL = "SELECT * FROM LABCAT " & "WHERE CATCODE LIKE " & PrepareStr(cTmpSearch.ToString) & " " & "ORDER BY CATCODE"
        Else
            cRateSQL = "SELECT * FROM LABCAT ORDER BY CATCODE"
        End If

        ' A successful fill and bind, or Cancel, ends this loop. Each failure shows the error and
        ' on Retry runs the same query again.
        Do While lLoad
            ' A fresh adapter is made on each attempt, and Finally disposes it and its command
            ' whether or not the fill worked.
            Dim AdapCat As New VistaDB.Provider.VistaDBDataAdapter
            Try
                ''''''
                With AdapCat
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cRateSQL.ToString, TConn)
                    .Fill(tDs, "PARTCAT")
                    ' lLoad is cleared only after both Fill and binding succeed, so any failure
                    ' leaves the loop waiting on the Retry/Cancel answer.
                    DbGLabCat.SetDataBinding(tDs, "PARTCAT", True)
                    lLoad = False
                End With
            Catch exSQL As Exception
                If MsgBox(exSQL.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Inventory Category Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lLoad = False
                End If
            Finally
                AdapCat.SelectCommand.Dispose() : AdapCat.Dispose()
            End Try

        Loop

    End Sub
    Private Sub LookLabCat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cCatCode = Nothing
        lDClick = False
        cLabSpell = Nothing
        GC.Collect()
    End Sub
    Private Sub LookLabCat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Outside the grid, Enter acts like Tab to move to the next control. Inside the grid,
        ' Enter is left to the grid's KeyDown, which selects the row.
        If e.KeyCode = Keys.Return AndAlso Not DbGLabCat.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub LookLabCat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cLabSpell = "Labour"

        If RetIsItUS() Then
            cLabSpell = "Labor"
            Me.Text = "Search / Browse Labor Category"
        End If

        Me.DbGLabCat.Caption = cLabSpell.ToString & " Category Code List"
        '''''''''''''''''''''''''''''''''''''''''''''''''
        Me.ToolTip.SetToolTip(BtnSelect, "Select " & cLabSpell.ToString & " Category Code Record Highlighted and Exit")
        Me.ToolTip.SetToolTip(BtnBrowse, "View All " & cLabSpell.ToString & " Category Codes")
        Me.ToolTip.SetToolTip(BtnExit, "Close and Exit Search / Browse " & cLabSpell.ToString & " Category Screen")
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        lDClick = False
        OpenDatabases(cCatCode.ToString)
        DbGLabCat.FilterBar = True
        SetFilterEscapeChar(DbGLabCat)
        Cursor.Current = Cursors.Default

    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' A single space with No tells the caller nothing was chosen.
        iStrData = " "
        Me.DialogResult = Windows.Forms.DialogResult.No

    End Sub
    Private Sub BtnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect.Click
        '''''''''''''''''''''''''''''''''''''''''''
        If Me.DbGLabCat.Bookmark >= 0 Then
            ' The code is read from column 0 of the current row and trimmed.
            iStrData = Me.DbGLabCat(Me.DbGLabCat.Bookmark, 0).ToString.Trim
        End If
        '''''''''''''''''''''''''''''''''''''''''''
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub DbGLabCat_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGLabCat.DoubleClick
        ' The flag is reset after every double-click, so a later double-click selects only after a
        ' new MouseUp on the data area.
        If lDClick Then
            BtnSelect_Click(sender, e)
        End If
        lDClick = False

    End Sub
    Private Sub DbGLabCat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGLabCat.KeyDown
        If e.KeyCode = Keys.Return Then
            e.Handled = True
            BtnSelect_Click(sender, e)
        End If
    End Sub
    Private Sub DbGLabCat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGLabCat.MouseUp
        If Me.DbGLabCat.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases(" ")
    End Sub

    Private Sub DbGLabCat_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGLabCat.FormatText
        ' Column 2 shows a 1-based row number in place of its data, so row 0 displays "1".
        If e.ColIndex = 2 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
End Class
