' Lists the INADJ rows whose PAYABLEPOSTED and PAYINVBLANK flags are both False in a filterable
' grid, sorted by vendor and invoice. The Detail button, Enter in the grid, or a double-click on a
' data cell opens InPartPay for the current row's vendor and invoice, and the grid is reloaded
' when that dialog returns OK. MouseUp and DoubleClick share lDClick, so a double-click only acts
' when the last mouse release landed in the data area.
Imports VistaDB.DDA
Imports VistaDB
Imports VistaDB.Engine
Imports VistaDB.Provider
Imports C1.Win.C1TrueDBGrid

Public Class FrmPVOpen
    ''' <summary>
    ''' True only after a mouse release on a data cell; it is cleared after every double-click and
    ''' on load and close.
    ''' </summary>
    Dim lDClick As Boolean
    Private Sub OpenDatabases()
        Dim myconnected As Boolean
        Dim GSqlString As String
        Dim cSqlStr As System.String
        Dim dsSelItem As New DataSet
        Dim TmpSelItem As VistaDBDataAdapter
        myconnected = True
        ' The order of this list fixes the column positions that BtnDetail_Click and
        ' DbGOV_FormatText read by index.
        GSqlString = "PARTNO, VENDOR, PAYABLEINVOICE, DATEREC, PARTNO, TYPE, QTY, PRICE, COST, NOTES, ADJID, PAYABLEPOSTED, PAYINVBLANK"
        cSqlStr = "SELECT " & GSqlString.ToString & " FROM INADJ WHERE PAYABLEPOSTED = False AND PAYINVBLANK = False ORDER BY VENDOR, PAYABLEINVOICE"
        ' Loops until the fill succeeds or the user picks Cancel in the error box; Retry runs the
        ' query again.
        While myconnected
            Try
                TmpSelItem = New VistaDBDataAdapter
                TmpSelItem.SelectCommand = New VistaDBCommand(cSqlStr, SysVar.TConn)
                TmpSelItem.Fill(dsSelItem, "INADJ")
                ' Rebinding to the freshly filled dataset replaces the grid contents, which is how
                ' a reload after the detail dialog shows current data.
                DbGOV.SetDataBinding(dsSelItem, "INADJ", True)
                myconnected = False
                TmpSelItem.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Receive / Adjust Parts Inventory Database Connection - SQL Error") = MsgBoxResult.Cancel Then myconnected = False
            End Try
        End While
    End Sub
    Private Sub BtnSet(ByVal lSet As Boolean)

        BtnDetail.Enabled = lSet
        BtnExit.Enabled = lSet
    End Sub
    Private Sub FrmPVOpen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        lDClick = False
        GC.Collect()
    End Sub
    Private Sub FrmPVOpen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Outside the grid, Enter acts like Tab; inside it, DbGOV_KeyDown turns Enter into opening
        ' the detail.
        If e.KeyCode = Keys.Enter AndAlso Not DbGOV.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub FrmPVOpen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        ToolTip.SetToolTip(BtnDetail, "To Vendor Parts Receive and Invoice Detail")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Receive / Adjust Parts Inventory Screen")
        lDClick = False
        OpenDatabases()
        DbGOV.FilterBar = True
        SetFilterEscapeChar(DbGOV)
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDetail.Click
        ' Without write access to PARTS_MAINTENANCE the request does nothing.
        If ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then
            Dim FrmOpen As InPartPay
            Dim lRecNo As String
            Dim lVendInv As String
            lRecNo = ""
            lVendInv = ""
            ' With no current row the bookmark is negative, and InPartPay receives two empty
            ' strings.
            If DbGOV.Bookmark >= 0 Then
                ' Columns 1 (VENDOR) and 2 (PAYABLEINVOICE) are picked by position, so reordering
                ' the select list or the grid layout changes what is passed.
                lVendInv = DbGOV(DbGOV.Bookmark, 2).ToString()
                lRecNo = DbGOV(DbGOV.Bookmark, 1).ToString()
            End If
            FrmOpen = New InPartPay(lRecNo.ToString, lVendInv.ToString)
            ' Both buttons stay disabled while the modal dialog is open and are re-enabled
            ' whatever it returns.
            BtnSet(False)
            If FrmOpen.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                OpenDatabases()
            End If
            BtnSet(True)
            FrmOpen.Dispose()
        End If
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes this form when it is shown as a dialog.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub DbGOV_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGOV.DoubleClick
        If lDClick = True Then
            BtnDetail_Click(sender, e)
        End If
        lDClick = False
    End Sub
    Private Sub DbGOV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGOV.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = (True)
            BtnDetail_Click(sender, e)
        End If
    End Sub
    Private Sub DbGOV_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGOV.MouseUp
        ' Clicks on headers, the filter bar or empty space clear the flag, so double-clicking
        ' there opens nothing.
        If DbGOV.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    Private Sub DbGOV_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGOV.FormatText
        ' Column 10 shows a running row number instead of its value, e.g. row 0 displays "1"; the
        ' underlying data is unchanged.
        If e.ColIndex = 10 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
End Class
