' Lists incomplete purchase orders sorted by vendor so the user can pick one. The chosen number is
' handed back through the shared iPONum with DialogResult OK, or zero with No. On load, a saved
' column layout is restored when ExistGridLayout reports one, then the grid is filled and its
' filter bar turned on. Moving or resizing columns marks the layout as changed, and closing then
' offers to save it.
Imports VistaDB
Imports VistaDB.Provider
Imports C1.Win.C1TrueDBGrid
Public Class ViewPO
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set by MouseUp only when the pointer is over data rows, so the next DoubleClick knows
    ''' whether it hit a record; DoubleClick always clears it.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Raised by column move or resize; FormClosing reads it to decide whether to ask about saving
    ''' the layout.
    ''' </summary>
    Dim lColChg As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Builds a new DataSet on every call and rebinds the grid, so Browse reloads current data. An
    ''' error raised before binding is shown and leaves the grid's earlier data in place.
    ''' </summary>
    Private Sub OpenDatabases()
        Dim sSQLStr As String
        Dim PODS As New DataSet

        Cursor.Current = Cursors.WaitCursor

        sSQLStr = "SELECT * FROM PO WHERE COMPLETE = False ORDER BY VENDOR"

        Try
            Dim PODA As New VistaDBDataAdapter
            PODA.SelectCommand = New VistaDBCommand(sSQLStr.ToString, TConn)
            PODA.Fill(PODS, "PO")
            Me.DbGVPO.SetDataBinding(PODS, "PO", True)
            PODA.Dispose()
        Catch myException As Exception
            MsgBox(myException.Message, MsgBoxStyle.Critical, "Purchase Order Database Connection - SQL Error")
        End Try
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub ViewPO_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                ' Saved under the same "POVIEW" key that ExistGridLayout checks at load.
                DbGVPO.SaveLayout(ReturnUserDataPath.ToString & "POVIEW.TXT")
                SaveGridLayOut("POVIEW")
            End If
        End If
        lDClick = False
        lColChg = False
        GC.Collect()
    End Sub

    Private Sub ViewPO_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts like Tab on the form, and SuppressKeyPress keeps the key from reaching
            ' the focused control.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub ViewPO_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(Me.BtnSelect, "Select Highlighted Open P.O and Return to PO Detail Screen")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit View Purchase Order Screen")
        ToolTip.SetToolTip(Me.BtnBrowse, "View All Open Purchase Order records")

        lDClick = False
        lColChg = False
        If ExistGridLayout("POVIEW") Then
            DbGVPO.LoadLayout(ReturnUserDataPath.ToString & "POVIEW.txt")
        End If
        OpenDatabases()

        DbGVPO.FilterBar = True

        SetFilterEscapeChar(DbGVPO)
        Cursor.Current = Cursors.Default

    End Sub


    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        OpenDatabases()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Zero tells the caller that no purchase order was chosen.
        iPONum = 0
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub BtnSelect_Click(sender As Object, e As EventArgs) Handles BtnSelect.Click
        ' A negative Bookmark means there is no current row; otherwise column 0 of that row is
        ' taken as the PO number.
        If DbGVPO.Bookmark >= 0 Then
            iPONum = CLng(DbGVPO.Item(DbGVPO.Bookmark, 0))
            Me.DialogResult = DialogResult.OK
        Else
            iPONum = 0
            Me.DialogResult = DialogResult.No
        End If

    End Sub

    Private Sub DbGVPO_ColMove(sender As Object, e As ColMoveEventArgs) Handles DbGVPO.ColMove
        lColChg = True
    End Sub

    Private Sub DbGVPO_ColResize(sender As Object, e As ColResizeEventArgs) Handles DbGVPO.ColResize
        lColChg = True
    End Sub

    Private Sub DbGVPO_DoubleClick(sender As Object, e As EventArgs) Handles DbGVPO.DoubleClick
        If lDClick = True Then
            Me.BtnSelect.Focus()
        End If
        lDClick = False
    End Sub

    Private Sub DbGVPO_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGVPO.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True            'Don't let the return key sound
            Call BtnSelect_Click(sender, e) 'Simulate Select Button being clicked
        End If
    End Sub

    Private Sub DbGVPO_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGVPO.MouseUp
        ' Clicks on headers, the filter bar or empty space clear the flag, so double-clicking
        ' there does nothing.
        If DbGVPO.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub


    Private Sub DbGVPO_FormatText(sender As Object, e As FormatTextEventArgs) Handles DbGVPO.FormatText
        ' Column 5 shows a 1-based row counter instead of its bound value: row index 0 displays
        ' "1", row 4 displays "5".
        If e.ColIndex = 5 Then
            e.Value = CStr(e.Row + 1)
        End If

    End Sub

End Class
