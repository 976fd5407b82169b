' Shows one employee's hours records in a grid, filtered by an optional invoice number and date
' range. The constructor stores the employee id. Load sets the default filters, shows the staff
' name, restores any saved grid layout and runs the first query. OpenDatabases turns the filter
' controls into SQL and binds the result to the grid, and the search button reruns it. Column
' moves and resizes set lColChg, which the closing handler checks before offering to save the
' layout, while MouseUp and DoubleClick share lDClick to move focus to the exit button.
Option Compare Text
Imports C1.Win.C1TrueDBGrid
Imports VistaDB.Engine.SQL.Parser
Imports VistaDB.Provider
Public Class VEmpHours

    'System Flags
    Private lDClick As Boolean
    Private lColChg As Boolean

    'System Variables
    Private cEmpId As String

    Private Sub OpenDatabases()
        'Open all files required for 
        Dim cSQLCmd As String
        Dim dDateFrom As Date
        Dim dDateTo As Date


        ' An inverted range stops here before any query runs, so the grid keeps whatever it showed
        ' before.
        If Not C1DFromDate.ValueIsDbNull And Not C1DToDate.ValueIsDbNull Then
            dDateFrom = CType(C1DFromDate.Value, Date)
            dDateTo = CType(C1DToDate.Value, Date)
            If (dDateFrom.Date > dDateTo.Date) Then
                MsgBox("Error in Date Range!", MsgBoxStyle.OkOnly + MsgBoxStyle.OkOnly, "Date Range Validation")
                Exit Sub
            End If
        End If


        ' The id is padded to 20 characters and written back into cEmpId before it is compared
        ' with EMPID.
        cEmpId = SysFunc.FillInSpace(cEmpId.ToString, 20)
        cSQLCmd = "SELECT * FROM EMPHOURS WHERE EMPID = " & SysFunc.PrepareStr(cEmpId.ToString)

        'Implement Invoice Number Filter
        If C1NInvoice.Value > 0 Then
            ' An invoice value of 0, which Load sets, means the invoice filter is skipped.
            cSQLCmd = cSQLCmd.ToString & " AND INVOICE = " & C1NInvoice.Value
        End If

        'Implement From and To Date
        If Not C1DFromDate.ValueIsDbNull And Not C1DToDate.ValueIsDbNull Then
            dDateFrom = CType(C1DFromDate.Value, Date)
            dDateTo = CType(C1DToDate.Value, Date)
            ' BETWEEN includes both ends, so records on the From date and on the To date both
            ' match.
            cSQLCmd = cSQLCmd.ToString & " AND (HOURDATE BETWEEN '" & SysFunc.RetDBFromDateFormatTime(dDateFrom.Date) & "' AND '" & SysFunc.RetDBDateFormatTime(dDateTo.Date) & "')"
        End If

        cSQLCmd = cSQLCmd.ToString & "  ORDER BY HOURDATE, INVOICE"
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim Da As New VistaDBDataAdapter
            Da.SelectCommand = New VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)
            Dim Ds As New DataSet
            Da.Fill(Ds, "EMPHOURS")
            ' Passing True as the last argument keeps the grid's existing columns, so a layout
            ' loaded in Load survives each rebind.
            DbGEmpHours.SetDataBinding(Ds, "EMPHOURS", True)
            Da.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Employee Hours Database Connection - SQL Error")
        End Try

        ' A negative bookmark means the grid has no current row, which happens for an empty result
        ' and also after a failed query.
        If DbGEmpHours.Bookmark < 0 Then
            MsgBox("No Hours records for Employee Selected!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Search Employee Hours")
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub VEmpHours_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo + MsgBoxStyle.OkOnly, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                ' The layout file is written under the user data path and registered, so
                ' ExistGridLayout finds it on the next Load.
                Call DbGEmpHours.SaveLayout(SysFunc.ReturnUserDataPath.ToString & "VEMPHOUR.txt")
                Call SysFunc.SaveGridLayOut("VEMPHOUR")
            End If

        End If
        'reset Flags and variable

        lDClick = False
        lColChg = False
        cEmpId = Nothing
        ' Clearing cEmpId means a reused instance would fail in Load, because cEmpId.ToString
        ' needs a value.
        GC.Collect()
    End Sub

    Private Sub VEmpHours_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Treat enter as a Tab
        If e.KeyCode = Keys.Enter AndAlso Not DbGEmpHours.ContainsFocus Then
            ' Outside the grid, Enter becomes Tab. Inside the grid, the grid's own KeyDown sends
            ' focus to the exit button instead.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub VEmpHours_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(C1DFromDate, "Enter From Date you like to view Employees Hours from")
        ToolTip.SetToolTip(C1DToDate, "Enter To Date you like to View Employee hours to")
        ToolTip.SetToolTip(C1NInvoice, "Enter Invoice Number you like to view hours on")

        ToolTip.SetToolTip(BtnSearch, "Search Employee Hours Records that Meet your search Criteria")
        ToolTip.SetToolTip(BtnExit, "Close and Exit View Employee Hours Screen")

        lDClick = False
        C1NInvoice.Value = 0
        ' The default window is the last 250 days. For example, a form opened on day D searches
        ' from D minus 250 through D.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -250, Now.Date)
        C1DToDate.Value = Now.Date
        cEmpId = SysFunc.FillInSpace(cEmpId.ToString, 20)
        LblName.Text = DBFOpen.ReturnNameOrDecription("STAFF", "ID", cEmpId.ToString, "LASTNAME", "FIRSTNAME").ToString.Trim
        lColChg = False
        If SysFunc.ExistGridLayout("VEMPHOUR") Then
            DbGEmpHours.LoadLayout(SysFunc.ReturnUserDataPath.ToString & "VEmpHour.txt")
        End If
        'Set Up Search Filter
        DbGEmpHours.FilterBar = True
        Call SysFunc.SetFilterEscapeChar(DbGEmpHours)
        ' The query runs after the layout is loaded, so the rebind keeps the restored columns.
        Call OpenDatabases()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown modally, which raises FormClosing.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
  
    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        Call OpenDatabases()
    End Sub

    Private Sub DbGEmpHours_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGEmpHours.ColMove
        'Signal that a Change Was Made to Grid Layout
        lColChg = True
    End Sub

    Private Sub DbGEmpHours_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGEmpHours.ColResize
        'Signal that a Change Was Made to Grid Layout
        lColChg = True
    End Sub

    Private Sub DbGEmpHours_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGEmpHours.DoubleClick
        ' The flag is reset after each double-click, so the next one needs a fresh MouseUp over
        ' data cells.
        If lDClick Then BtnExit.Focus()
        'Reset Double Click Flag
        lDClick = False
    End Sub

    Private Sub DbGEmpHours_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGEmpHours.KeyDown
        'Treat enter as a Tab and Move to next  Field
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnExit.Focus()
        End If
    End Sub

    Private Sub DbGEmpHours_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGEmpHours.MouseUp
        'Set Double Click Event Flag if GRid is DoubleCliked
        If DbGEmpHours.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
            Exit Sub
        End If
        lDClick = False
    End Sub

    Public Sub New(ByVal cEmp As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cEmpId = cEmp.ToString
    End Sub

    Private Sub DbGEmpHours_FormatText(sender As Object, e As FormatTextEventArgs) Handles DbGEmpHours.FormatText
        ' Column 7 shows a running row number instead of its data. e.Row counts from zero, so the
        ' first row shows 1.
        If e.ColIndex = 7 Then
            e.Value = e.Row + 1
        End If
    End Sub
End Class
