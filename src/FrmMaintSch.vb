''' <summary>
''' Shows one customer truck's maintenance schedule in a grid and lets the user add, edit or delete
''' entries through the EditMaint dialog. The constructor stores the customer and truck ids. Load
''' builds the header label and fills the grid through OpenDatabases. Each add, edit or delete
''' reloads the whole grid, and add and edit then reselect the affected row with HighlightRec.
''' Column 4 of the grid holds the maintenance id that edit, delete and HighlightRec read, and a
''' double-click only opens the editor when MouseUp has just set lDClick.
''' </summary>
Public Class FrmMaintSch
    Dim cCustId As String
    ''' <summary>
    ''' Kept as text because it is spliced straight into the SELECT statement, and converted back
    ''' with CLng wherever a Long is needed.
    ''' </summary>
    Dim nTruckId As String
    ''' <summary>
    ''' Set by MouseUp only when the button is released over the grid's data area; DoubleClick reads
    ''' it and then clears it, so double-clicks on headers or the filter bar open nothing.
    ''' </summary>
    Dim lDClick As Boolean
    Public Sub New(ByVal cCust As String, ByVal nTId As Long)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        nTruckId = CStr(nTId)
        cCustId = (cCust.ToString).Trim
    End Sub

    ''' <summary>
    ''' Builds a fresh DataSet on each call and rebinds the grid to it, newest schedule date first.
    ''' Rebinding moves the grid's current position, so callers that need a particular row selected
    ''' call HighlightRec afterwards.
    ''' </summary>
    Private Sub OpenDatabases()
        Dim lTryAgain As Boolean = True
        Dim dsR As New DataSet
        ' Retries until Fill succeeds or the user cancels. Each failure shows its message and
        ' asks whether to try again.
        While lTryAgain = True
            Try
                Dim adp As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand("SELECT * FROM MAINTSCH WHERE TRUCKID = " & nTruckId & " ORDER BY SCHDATE DESC", SysVar.TConn)
                }
                adp.Fill(dsR, "MAINTSCH")
                DbGTruckMaint.SetDataBinding(dsR, "MAINTSCH", True)
                ' Cleared only after Fill and the rebinding both succeed, so any exception before
                ' this point leaves the loop running.
                lTryAgain = False
                adp.Dispose()
            Catch EXCEP As Exception
                If MsgBox(EXCEP.Message, MsgBoxStyle.RetryCancel Or MsgBoxStyle.Critical, "Customer Vehicle Maintenance Schedule Database Connection - SQL Error") = MsgBoxResult.Cancel Then lTryAgain = False
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Enables or disables all five buttons together, so no second action can start while a dialog
    ''' or confirmation is open.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = lSet
        BtnAdd.Enabled = lSet
        BtnDel.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnExit.Enabled = lSet
    End Sub

    Private Sub FrmMaintSch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        lDClick = False
        nTruckId = Nothing
        cCustId = Nothing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Makes Return on the form act like Tab; SuppressKeyPress stops the Return key itself from
    ''' reaching the focused control.
    ''' </summary>
    Private Sub FrmMaintSch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Return Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub FrmMaintSch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnAdd, "Add New Vehicle Maintenance Schedule Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Customer Vehicle Maintenance Schedule Record Selected")
        ToolTip.SetToolTip(BtnDel, "Delete Customer Vehicle Maintenance Schedule Record Highlighted")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Customer Vehicle Maintenance Schedule Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Customer Vehicle Maintenance Schedule Records")

        lDClick = False
        cCustId = cCustId.ToString.Trim.ToUpper
        ' The upper-cased id, padded to 20 characters, is the form passed to the CUSTOMER lookup
        ' on the next line.
        cCustId = SysFunc.FillInSpace(cCustId.ToString, 20)
        Dim cStr64 As String = cCustId.ToString.Trim & "   -  " & DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustId.ToString, "COMPANY", "").ToString.Trim
        cStr64 &= "   UNIT # and PLATE #: " & DBFOpen.ReturnNameOrDecription64("TRUCK", "TRUCKID", CLng(nTruckId), "UNITNO", "PLATENO").ToString.Trim
        LblCustomer.Text = cStr64.ToString.Trim
        OpenDatabases()
        ' The filter bar is switched on after the first bind.
        DbGTruckMaint.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGTruckMaint)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") = True Then
            ' ADD passes 0 as the maintenance id. After OK, the new record's id is read from
            ' SysVar.iRetVal (Val, then CLng) so the new row can be reselected.
            Dim FrmAdd As New EditMaint(CLng(nTruckId), 0, True, "ADD", Now.Date)
            BtnSet(False)
            If FrmAdd.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                OpenDatabases()
                HighlightRec(CLng(Val(SysVar.iRetVal)))
            End If
            BtnSet(True)
            FrmAdd.Dispose()
        End If
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases()
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        ' Bookmark >= 0 means a row is selected; write access to customer maintenance is also
        ' required.
        If DbGTruckMaint.Bookmark >= 0 AndAlso SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") = True Then
            BtnSet(False)
            If MsgBox("Delete Customer Vehicle Maintenance Schedule Record Selected?", MsgBoxStyle.YesNo, "Delete Customer Vehicle Maintenance Schedule Record") = MsgBoxResult.Yes Then
                ' Column 4 holds MAINTID, the key used for the delete.
                Dim nMaintId As Long = CLng(DbGTruckMaint.Item(DbGTruckMaint.Bookmark, 4))
                DBFOpen.DeleteInt64RecordFromTable("MAINTSCH", "MAINTID", nMaintId)

                OpenDatabases()
                MsgBox("Customer Vehicle Maintenance Schedule Record Deleted!", MsgBoxStyle.Critical, "Delete Customer Vehicle Maintenance Schedule Record")
            End If
            BtnSet(True)
        End If
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") = True AndAlso DbGTruckMaint.Bookmark >= 0 Then
            Dim nMaintId As Long = CLng(DbGTruckMaint.Item(DbGTruckMaint.Bookmark, 4))
            Dim FrmEdit As New EditMaint(CLng(nTruckId), nMaintId, False, "EDIT", Now.Date)
            BtnSet(False)
            If FrmEdit.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                OpenDatabases()
                HighlightRec(nMaintId)
            End If
            BtnSet(True)
            FrmEdit.Dispose()
        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult on a modal form closes it, and the caller receives No.
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    Private Sub DbgtruckmaintMaint_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If lDClick = True Then BtnEdit_Click(sender, e)
        lDClick = False
    End Sub

    Private Sub DbgtruckmaintMaint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Return inside the grid opens the selected record for editing instead of moving to the
        ' next cell.
        If e.KeyCode = Keys.Return Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbgtruckmaintMaint_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If DbGTruckMaint.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
            Exit Sub
        End If
        lDClick = False
    End Sub

    ''' <summary>
    ''' Selects the row whose column 4 equals nCode; used after the grid is reloaded.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim nTot As Integer = DbGTruckMaint.Splits(0).Rows.Count
        ' An empty grid leaves nothing to select, and this exit also keeps the Mod below from
        ' dividing by zero.
        If nTot = 0 Then Exit Sub
        Dim nSNo As Integer = DbGTruckMaint.Row
        ' Circular scan that starts at the row after the current one. With 5 rows and current row
        ' 3 it checks 4, 0, 1, 2 and stops at 3, so the current row stays selected when no row
        ' matches.
        Dim nInc As Integer = (nSNo + 1) Mod nTot
        While nInc <> nSNo
            If CLng(DbGTruckMaint.Item(nInc, 4)) = nCode Then Exit While
            nInc = (nInc + 1) Mod nTot
        End While
        ' If nothing matched, nInc has wrapped back to nSNo, so the selection is unchanged.
        DbGTruckMaint.Row = nInc
    End Sub

    Private Sub DbGTruckMaint_FormatText(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGTruckMaint.FormatText
        ' Column 5 shows a 1-based row number in place of its bound value; grid row 0 is shown as
        ' "1".
        If e.ColIndex = 5 Then ' Condition is used to enter for only Row Heading
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
End Class
