' Shows the customers whose balance is not zero in a filterable grid and opens a DisInvoice dialog
' for the chosen customer. When that dialog returns OK, the list is reloaded and the same customer
' is selected again. Column moves or resizes set a flag, and on close the user is asked whether to
' save the grid layout, which Load restores from the same file.
Option Compare Text
Imports C1.Win.C1TrueDBGrid

Public Class CustBalList
    ''' <summary>
    ''' Set by the ColMove and ColResize handlers and read when the form closes to decide whether to
    ''' offer saving the layout.
    ''' </summary>
    Dim lColChg As Boolean
    ''' <summary>
    ''' Set only when the mouse is released over the grid's data area, so a double-click on headers
    ''' or the filter bar does not open invoices.
    ''' </summary>
    Dim lDClick As Boolean

    ''' <summary>
    ''' Rebinds the grid from a new query each time; it is called on Resize to Normal, by Refresh,
    ''' and after the invoice dialog returns OK.
    ''' </summary>
    Private Sub OpenCustOutstandList()
        Dim cColumns As String
        Dim cntRetry As Boolean = True

        cColumns = "CUST_ID, COMPANY, CONTACT, PHONE, CELLNO, EMAIL, BALANCE"

        ' Loops until the query and the binding both succeed; each failure shows the error and
        ' tries again, unless the user chooses Cancel.
        While cntRetry = True
            Try
                Using da As New VistaDB.Provider.VistaDBDataAdapter, cmd As New VistaDB.Provider.VistaDBCommand("SELECT " & cColumns.ToString & " FROM CUSTOMER " & "WHERE BALANCE <> 0 ORDER BY COMPANY", SysVar.TConn)
                da.SelectCommand = cmd
                Dim daTable As New DataSet
                da.Fill(daTable, "CUSTOMER")
                DbGCust.SetDataBinding(daTable, "CUSTOMER", True)
                cntRetry = False
                da.Dispose()
                End Using
            Catch ex As Exception
                ' Retry leaves cntRetry True so the loop queries again; Cancel ends it and leaves
                ' the grid's earlier binding as it was.
                If MsgBox(ex.Message, vbCritical + vbRetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then cntRetry = False
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Disables the buttons and grid while the modal dialog is open, and re-enables them after it
    ''' closes.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnOutstanding.Enabled = lSet
        BtnRefresh.Enabled = lSet
        BtnExit.Enabled = lSet
        DbGCust.Enabled = lSet
    End Sub

    Private Sub CustBalList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                ' Load reads this same file, so the saved layout comes back the next time the form
                ' opens.
                DbGCust.SaveLayout(ReturnUserDataPath().ToString & "Custbal.txt")
                Call SaveGridLayOut("CUSTBAL")
            End If
        End If

        DbGCust.Dispose()
        lDClick = False
        lColChg = False
        GC.Collect()
    End Sub

    Private Sub CustBalList_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Outside the grid, Enter acts as Tab; inside it, DbGCust_KeyDown opens the invoices
        ' instead.
        If e.KeyCode = Keys.Enter AndAlso Not DbGCust.ContainsFocus Then
            e.Handled = True
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub CustBalList_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.ToolTip.SetToolTip((BtnOutstanding), "Outstanding Invoices List for Customer Selected")
        Me.ToolTip.SetToolTip((BtnRefresh), "Refresh / Reload Outstanding Customer Balance list")
        Me.ToolTip.SetToolTip((BtnExit), "Close and Exit Outstanding List by Customer Screen")
        lDClick = False
        lColChg = False

        If ExistGridLayout("CUSTBAL") = True Then
            DbGCust.LoadLayout(ReturnUserDataPath().ToString & "Custbal.txt")
        End If

        DbGCust.FilterBar = True
        Call SetFilterEscapeChar(DbGCust)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub CustBalList_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Minimizing or maximizing does not reload the list; only a return to the Normal state
        ' does.
        If Me.WindowState = FormWindowState.Normal Then
            Call OpenCustOutstandList()
        End If
    End Sub

    ''' <summary>
    ''' Searches the rows in a circle, starting after the current row. With 5 rows and the current
    ''' row 3, it checks 4, 0, 1 and 2. If nothing matches, it stops back at row 3, so the selection
    ''' is unchanged.
    ''' </summary>
    Private Sub HighlightRec(ByVal cCode As String)
        Dim idy, cntRows, endrow As Integer

        cntRows = DbGCust.Splits(0).Rows.Count
        If cntRows = 0 Then Exit Sub
        endrow = DbGCust.Row

        idy = (endrow + 1) Mod cntRows
        Do While idy <> endrow
            ' Option Compare Text makes this comparison case-insensitive, and both sides are
            ' trimmed.
            If DbGCust(idy, 0).ToString.ToString.Trim = cCode.ToString.Trim Then Exit Do
            idy = (idy + 1) Mod cntRows
        Loop
        DbGCust.Row = idy

    End Sub

    Private Sub DbGCust_ColMove(sender As Object, e As ColMoveEventArgs) Handles DbGCust.ColMove
        lColChg = True
    End Sub

    Private Sub DbGCust_ColResize(sender As Object, e As ColResizeEventArgs) Handles DbGCust.ColResize
        lColChg = True
    End Sub

    Private Sub DbGCust_DoubleClick(sender As Object, e As EventArgs) Handles DbGCust.DoubleClick
        If lDClick Then
            Call BtnOutstanding_Click(sender, e)
        End If
        ' Cleared after every double-click, so the next one needs a fresh MouseUp over the data
        ' area.
        lDClick = False
    End Sub

    Private Sub DbGCust_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGCust.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Call BtnOutstanding_Click(sender, e)
        End If
    End Sub

    Private Sub DbGCust_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGCust.MouseUp
        If DbGCust.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Close()
    End Sub

    Private Sub BtnOutstanding_Click(sender As Object, e As EventArgs) Handles BtnOutstanding.Click
        Dim cCustID As String

        ' A negative Bookmark means no row is current, so there is no customer to open.
        If DbGCust.Bookmark < 0 Then Exit Sub
        Call BtnSet(False)
        ' Column 0 is CUST_ID, the first column in the query.
        cCustID = DbGCust.Item(DbGCust.Bookmark, 0)

        Cursor.Current = Cursors.WaitCursor
        Dim frm As New DisInvoice(cCustID.ToString)
        If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Call OpenCustOutstandList()
            Call HighlightRec(cCustID.ToString)
        End If
        frm.Dispose()
        Cursor.Current = Cursors.Default
        Call BtnSet(True)
    End Sub

    Private Sub BtnRefresh_Click(sender As Object, e As EventArgs) Handles BtnRefresh.Click
        Call OpenCustOutstandList()
    End Sub

    Private Sub DbGCust_FormatText(sender As Object, e As FormatTextEventArgs) Handles DbGCust.FormatText
        ' Index 7 comes after the seven queried columns (0 to 6). Here it shows the 1-based row
        ' position, so row 0 shows "1".
        If e.ColIndex = 7 Then  'Present row number
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
End Class
