' Shows the open work orders (not invoiced, not cancelled) dated on or after a chosen date in a
' grid, and opens the highlighted one in the work order form. OpenWODatabases builds the query,
' fills a fresh DataSet and rebinds the grid. Load, Resize, Refresh, a changed date and a
' confirmed edit all call it. After an edit, HighlightRec moves the cursor back to the edited
' order. Column moves and resizes set a flag, and on closing the user is asked whether to save the
' grid layout, which Load restores on the next open.
Option Compare Text
Option Strict Off
Option Explicit On 

Imports VistaDB.Provider
Imports C1.Win.C1TrueDBGrid
Public Class OpenWO
    ''' <summary>
    ''' Set by MouseUp only when the mouse is released over grid data, and read once by DoubleClick.
    ''' </summary>
    Private lDClick As Boolean
    ''' <summary>
    ''' Becomes True on any column move or resize, which makes FormClosing offer to save the layout.
    ''' </summary>
    Private lColChg As Boolean
    ''' <summary>
    ''' Last date used for loading, so Validating reloads only when the picker value really changes.
    ''' </summary>
    Private dSetDate As Date
    Private Sub OpenWODatabases()
        Dim lField As String
        Dim lSqlStr As String
        Dim lUserNo As String = SysVar.iUserId.ToString.Trim.ToUpper
        Dim dOrdDate As Date
        Dim datWOSet As New DataSet
        Dim datWO As VistaDBDataAdapter

        ' An empty date picker falls back to 30 days before now, the same default Load puts in the
        ' picker.
        If Not C1DOrdDate.ValueIsDbNull Then
            dOrdDate = CDate(C1DOrdDate.Value)
        Else
            dOrdDate = DateAdd(DateInterval.Day, -30, Now)
        End If

        Cursor.Current = Cursors.WaitCursor

        lField = "CUST_ID, ORDERNUM, COMPANY, ORDDATE, PHONE, UNITNO, PLATENO, REGNO, SIXID, " & _
                 "INVOICE, VEH_ID, INSPECTION_DATE, MAKE, MODEL, REMARKS, CANCELLEDWO"

        lSqlStr = "SELECT " & lField.ToString & " " & "FROM WORDER " & _
                            "WHERE ORDDATE >= " & "'" & SysFunc.RetDBFromDateFormatTime(dOrdDate.Date) & "'"

        ' When AssignedWOUser is False, only orders whose ASSIGNEDUSER matches the current user id
        ' are listed. The id goes through FillInSpace with width 10 and then PrepareStr before it
        ' is added to the query.
        If SysFunc.AssignedWOUser() = False Then
            lUserNo = SysFunc.FillInSpace(lUserNo.ToString, 10)
            lSqlStr = lSqlStr.ToString & " " & "AND ASSIGNEDUSER = " & SysFunc.PrepareStr(lUserNo.ToString)
        End If

        lSqlStr = lSqlStr.ToString & " " & "AND INVOICE = 0 AND CANCELLEDWO = False " & _
                            "ORDER BY ORDDATE"

        ' Each call fills a new DataSet and rebinds the grid to it, so earlier rows are replaced
        ' rather than added to. If the query fails, a message box shows the error and the grid
        ' keeps its previous binding.
        Try
            datWO = New VistaDBDataAdapter
            datWO.SelectCommand = New VistaDBCommand(lSqlStr.ToString, SysVar.TConn)
            datWO.Fill(datWOSet, "WORDER")
            DbGWo.SetDataBinding(datWOSet, "WORDER", True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Work Order Database Connection - SQL Error")
        Finally
            ' The adapter and its command are disposed here whether or not Fill succeeded. The
            ' filled DataSet stays alive through the grid binding.
            If datWO IsNot Nothing Then
                If datWO.SelectCommand IsNot Nothing Then datWO.SelectCommand.Dispose()
                datWO.Dispose()
            End If
        End Try

        Cursor.Current = Cursors.Default

    End Sub
    '*********************************************************
    Private Sub BtnSet(ByVal lSet As Boolean)
        ' Disables every button while a modal dialog is open, so Select or Print cannot be started
        ' a second time.
        BtnSelect.Enabled = lSet
        BtnRefresh.Enabled = lSet
        BtnPrint.Enabled = lSet
        BtnExit.Enabled = lSet
    End Sub
    '********************************************************
    '       Name: OpenWO_FormClosing

    '       Date: 02-08-2007
    '       Short Description: Form Closing Event
    '********************************************************
    Private Sub OpenWO_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The layout is written both to OPENWO.txt in the user data path and through
        ' SaveGridLayOut. Load checks ExistGridLayout before it reads that file back.
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                DbGWo.SaveLayout(SysFunc.ReturnUserDataPath().ToString & "OPENWO.txt")
                SysFunc.SaveGridLayOut("OPENWO")
            End If
        End If

        lDClick = False
        lColChg = False
        dSetDate = Nothing
        GC.Collect()
    End Sub
    '********************************************************
    '       Name: OpenWO_KeyDown
    '       Date: 02-29-2008
    '       Short Description:  Key Down Event
    '********************************************************
    Private Sub OpenWO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into Tab to move between fields. Inside the grid, Enter is left for
        ' DbGWo_KeyDown, which opens the selected order.
        If e.KeyCode = System.Windows.Forms.Keys.Enter AndAlso Not DbGWo.ContainsFocus Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    '********************************************************
    '       Name: OpenWO_Load Event
    '       Date: 04-25-2007
    '       Short Description: Screen Load
    '********************************************************
    Private Sub OpenWO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(C1DOrdDate, "Work Order date to select Work Orders from")
        ToolTip.SetToolTip(BtnSelect, "To Work Order Screen -  Highlighted Work Order")
        ToolTip.SetToolTip(BtnPrint, "Print Open Work Order List")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Open Work Order Screen")
        ToolTip.SetToolTip(BtnRefresh, "Refresh Open Work Order List")

        lColChg = False
        lDClick = False

        dSetDate = DateAdd(DateInterval.Day, -30, Now)
        C1DOrdDate.Value = dSetDate

        ' The saved layout is applied before the data is bound. FilterBar and the filter escape
        ' character are set after the first load.
        If SysFunc.ExistGridLayout("OPENWO") = True Then DbGWo.LoadLayout(SysFunc.ReturnUserDataPath().ToString & "OPENWO.txt")

        OpenWODatabases()
        DbGWo.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGWo)

        Cursor.Current = Cursors.Default
    End Sub
    Private Sub OpenWO_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The list is reloaded from the database whenever the form is resized while in Normal
        ' state.
        If Me.WindowState = FormWindowState.Normal Then
            OpenWODatabases()
        End If
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    Private Sub BtnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect.Click
        ' Bookmark is negative when no row is selected, and then nothing happens.
        If DbGWo.Bookmark >= 0 Then
            Dim lCode As Long
            Dim frmOpen As FrmWO

            BtnSet(False)
            ' Grid column index 1 (ORDERNUM in the query's field order) is the order number. Val
            ' turns non-numeric text into 0.
            lCode = CLng(Microsoft.VisualBasic.Val(DbGWo.Item(DbGWo.Bookmark, 1).ToString))

            Cursor.Current = Cursors.WaitCursor

            frmOpen = New FrmWO(lCode)
            ' The list is reloaded and the edited order re-highlighted only when the work order
            ' form returns OK.
            If frmOpen.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                OpenWODatabases()
                HighlightRec(lCode)
            End If
            frmOpen.Dispose()
            Cursor.Current = Cursors.Default
            BtnSet(True)
        End If
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Printing is offered only when the grid has a selected row.
        If DbGWo.Bookmark >= 0 Then
            Dim frmPrWO As PrWoOpenList

            BtnSet(False)

            frmPrWO = New PrWoOpenList
            frmPrWO.ShowDialog(Me)
            frmPrWO.Dispose()
            BtnSet(True)
        End If
    End Sub
    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        OpenWODatabases()
    End Sub
    '********************************************************
    '   Name: HighlightRec
    '   Date: 01-02-2006
    '   Short Description: Highlight Record on Processing
    '********************************************************
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim i, j, k As Integer

        ' Searches in a circle, starting at the row after the current one and wrapping to 0. For
        ' example, with k = 5 and current row 3, it checks rows 4, 0, 1 and 2. If none matches,
        ' the loop ends at j = 3 and the row stays where it was.
        k = DbGWo.Splits(0).Rows.Count

        If k > 0 Then
            i = DbGWo.Row
            j = (i + 1) Mod k
            Do While j <> i
                If CLng(Microsoft.VisualBasic.Val(DbGWo.Item(j, 1))) = nCode Then Exit Do
                j = (j + 1) Mod k
            Loop
            DbGWo.Row = j
        End If
    End Sub
    Private Sub DbGWo_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGWo.ColMove
        lColChg = True
    End Sub
    Private Sub DbGWo_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DbGWo.DoubleClick
        ' Double-clicking only moves focus to the Select button, and only if the last mouse-up was
        ' in the data area. The flag is then cleared, so the next double-click needs a new
        ' mouse-up.
        If lDClick = True Then BtnSelect.Focus()
        lDClick = False
    End Sub
    Private Sub DbGWo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGWo.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' Enter in the grid acts as the Select button, and the selected order is opened
            ' directly.
            BtnSelect_Click(sender, e)
        End If
    End Sub
    Private Sub DbGWo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGWo.MouseUp
        If DbGWo.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    Private Sub DbGWo_FetchCellStyle(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FetchCellStyleEventArgs) Handles DbGWo.FetchCellStyle
        ' Column index 5 is coloured blue with red text when column index 9 of the same row is
        ' null or has a numeric value of 0 or less. With the query's field order, these are UNITNO
        ' and INVOICE.
        If e.Col = 5 Then
            If DbGWo.Columns(9).CellValue(e.Row) Is System.DBNull.Value Then
                e.CellStyle.BackColor = System.Drawing.Color.DeepSkyBlue
                e.CellStyle.ForeColor = System.Drawing.Color.Red
            Else
                If CLng(Microsoft.VisualBasic.Val((DbGWo.Columns(9).CellValue(e.Row)))) <= 0 Then
                    e.CellStyle.BackColor = System.Drawing.Color.DeepSkyBlue
                    e.CellStyle.ForeColor = System.Drawing.Color.Red
                End If
            End If
        End If
    End Sub
    Private Sub DbGWo_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGWo.ColResize
        lColChg = True
    End Sub
    Private Sub C1DOrdDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1DOrdDate.Validating
        ' No reload happens when the date is cleared or left unchanged. The new date is stored
        ' first, so a second Validating with the same value does nothing.
        If Not C1DOrdDate.ValueIsDbNull AndAlso Not Me.C1DOrdDate.Value = dSetDate Then
            dSetDate = CDate(C1DOrdDate.Value)
            OpenWODatabases()
        End If
    End Sub
    Private Sub DbGWo_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGWo.FormatText
        ' Column index 11 displays the 1-based row number instead of its data. For example, row 0
        ' shows "1".
        If e.ColIndex = 11 Then e.Value = CStr(e.Row + 1)
    End Sub
End Class
