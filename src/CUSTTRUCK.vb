' Lists one customer's vehicles from the TRUCK table in a filterable grid and opens the add, edit,
' history, maintenance schedule, owner and document screens for the selected row. OpenDatabases
' refills and rebinds the grid after every change. HighlightRec then moves the grid back to the
' affected vehicle. Each child screen is opened modally between BtnSet(False) and BtnSet(True), so
' the buttons and menus stay disabled while it is open. Column moves and resizes set a flag that
' the closing handler uses to offer saving the grid layout.
Option Compare Text

''' <summary>
''' Shows one customer's vehicles. The grid value at column 10 (TRUCKID) is read as the vehicle id that is
''' passed to the edit, delete and linked-record screens.
''' </summary>
Public Class CustTruck
    ''' <summary>
    ''' Customer key for the TRUCK query, the name lookup and the child screens. Load trims it,
    ''' uppercases it and pads it to 20 before any of them use it.
    ''' </summary>
    Private cCustId As String
    ''' <summary>
    ''' Set by MouseUp only when the mouse is released over the grid's data area. DoubleClick opens
    ''' the edit screen only when this flag is set.
    ''' </summary>
    Private lDClick As Boolean
    ''' <summary>
    ''' Becomes True once a column is moved or resized. FormClosing then asks whether to save the
    ''' layout.
    ''' </summary>
    Private lColChg As Boolean

#Region "During Form Loading/Unloading"

    ''' <summary>
    ''' Stores only the customer id. Normalizing it and loading the data wait for Load.
    ''' </summary>
    Public Sub New(ByVal cCust As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cCustId = cCust.ToString

    End Sub

    ''' <summary>
    ''' Builds the customer's vehicle query ordered by UNITNO, fills a fresh DataSet and binds it to
    ''' the grid, replacing any earlier binding. Add, edit, delete and browse all refresh the list
    ''' through here.
    ''' </summary>
    Private Sub OpenDatabases()
        Dim lTryAgain As Boolean = True
        Dim sFields As String
        Dim myDA As VistaDB.Provider.VistaDBDataAdapter
        Dim MyDs As New DataSet

        ' TRUCKID is the eleventh field, so it lands at grid column 10, where every handler reads
        ' the row's vehicle id.
        sFields = "CUST_ID, UNITNO, MAKE, MODEL, PLATENO, VEH_ID, REGNO, SIXID, MVDATE, INVDATE, TRUCKID"

        ' Repeats until a fill and bind succeed. Each failure shows its message and then tries
        ' again, unless Cancel is chosen.
        Do While lTryAgain = True
            Try
                myDA = New VistaDB.Provider.VistaDBDataAdapter
                myDA.SelectCommand = New VistaDB.Provider.VistaDBCommand("SELECT " & sFields.ToString & _
                                                                         " FROM TRUCK WHERE CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString) & _
                                                                         " ORDER BY UNITNO", SysVar.TConn)
                With myDA
                    .Fill(MyDs, "TRUCK")
                End With
                DbGTruck.SetDataBinding(MyDs, "TRUCK", True)
                ' The flag is cleared only after both the fill and the bind succeed. A failure in
                ' either one goes to the retry prompt.
                lTryAgain = False
                myDA.Dispose()
            Catch Excep As Exception
                If MsgBox(Excep.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Customer Vehicle Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                End If
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Enables or disables every button and the four vehicle menu items together. This blocks a
    ''' second action from starting while a modal child screen is open.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = lSet
        BtnAdd.Enabled = lSet
        BtnDel.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnHistory.Enabled = lSet
        BtnExit.Enabled = lSet

        MnuTruckInvoices.Enabled = lSet
        MnuTruckMaintenance.Enabled = lSet
        MnuTruckOwners.Enabled = lSet
        MnuTruckDocs.Enabled = lSet

    End Sub

    ''' <summary>
    ''' The layout is written to the user data path as TRUCK.txt, and SaveGridLayOut is then told
    ''' about the "TRUCK" grid. Nothing is saved unless the user answers Yes.
    ''' </summary>
    Private Sub CustTruck_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Save Grid Layout
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                DbGTruck.SaveLayout(SysFunc.ReturnUserDataPath.ToString & "TRUCK.txt")
                SysFunc.SaveGridLayOut("TRUCK")
            End If
        End If

        ' Resets the form's flags and releases the customer id before it closes.
        lDClick = False
        lColChg = False

        cCustId = Nothing

        GC.Collect()

    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so it moves between fields, except when the grid has focus. In the
    ''' grid, its own KeyDown handler treats Enter as the edit command.
    ''' </summary>
    Private Sub CustTruck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not DbGTruck.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub CustTruck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(BtnAdd, "Add New Customer Vehicle Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Customer Vehicle Record Selected")
        ToolTip.SetToolTip(BtnDel, "Delete Customer Vehicle Record Highlighted")
        ToolTip.SetToolTip(BtnHistory, "View Vehicle Selected Invoicing History")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Customer Vehicle Maintenance Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Customer Vehicle Records")

        lDClick = False

        ' Normalizes the key before the name lookup and the query so that both use the same form.
        ' For example, " ab12 " becomes "AB12" and is then passed to FillInSpace with width 20.
        cCustId = cCustId.ToString.Trim.ToUpper
        cCustId = SysFunc.FillInSpace(cCustId.ToString, 20)

        ' The label shows the trimmed id and the COMPANY value that ReturnNameOrDecription gives
        ' for the padded key.
        LblCustomer.Text = cCustId.ToString.Trim & "   -  " & DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustId.ToString, "COMPANY", "").ToString.Trim
        OpenDatabases()

        'Grid Layout
        lColChg = False

        ' A saved layout is applied only after OpenDatabases has bound the data, so that it lays
        ' out the loaded columns.
        If SysFunc.ExistGridLayout("TRUCK") Then
            DbGTruck.LoadLayout(SysFunc.ReturnUserDataPath.ToString & "Truck.txt")
        End If
        DbGTruck.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGTruck)

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
            ' Id 0 with "ADD" asks the edit screen for a new vehicle under this customer.
            Dim EditTruck As New EditTruck(0, cCustId.ToString, True, "ADD")
            BtnSet(False)
            If EditTruck.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                OpenDatabases()
                ' The new row is found by the value in SysVar.iTruckId, because this screen never
                ' holds the new vehicle's id itself.
                HighlightRec(SysVar.iTruckId)
            End If
            BtnSet(True)
            EditTruck.Dispose()
        End If
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases()
    End Sub

    ''' <summary>
    ''' Runs checks on linked tables before deleting. Links to invoices, estimates and work orders
    ''' only ask for confirmation. Scanned documents, decal inspections and maintenance schedules
    ''' block the delete. Every early exit turns the buttons back on.
    ''' </summary>
    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        If DbGTruck.Bookmark >= 0 Then
            If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
                BtnSet(False)
                If MsgBox("Delete Customer Vehicle Record Selected?", MsgBoxStyle.YesNo, "Delete Customer Vehicle Record") = MsgBoxResult.Yes Then
                    ' Val turns the column 10 text into the vehicle id. Text that is not numeric
                    ' gives 0.
                    Dim RecId As Long = Val(DbGTruck(DbGTruck.Bookmark, 10).ToString)

                    If DBFOpen.CheckIfRecordExistsInt64("INVOICE", "TRUCKID", RecId) = True Then
                        If MsgBox("Customer Vehicle Linked to Invoice Records. Delete Anyways?", MsgBoxStyle.YesNo, "Delete Customer Vehicle Record") = MsgBoxResult.No Then
                            BtnSet(True)
                            Exit Sub
                        End If
                    End If
                    If DBFOpen.CheckIfRecordExistsInt64("TRDOC", "TRUCKID", RecId) = True Then
                        MsgBox("Scanned Documents on File. CANNOT Delete. Please delete documents attached to Vehicle first", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Delete Customer Vehicle Record")
                        BtnSet(True)
                        Exit Sub
                    End If
                    If DBFOpen.CheckIfRecordExistsInt64("DECINV", "TRUCKID", RecId) = True Then
                        MsgBox("Customer Vehicle Linked to Decal Inspection Records. Cannot Delete.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Delete Customer Vehicle Record")
                        BtnSet(True)
                        Exit Sub
                    End If
                    If DBFOpen.CheckIfRecordExistsInt64("MAINTSCH", "TRUCKID", RecId) = True Then
                        MsgBox("Customer Vehicle Linked to Maintenance Schedule Records. Cannot Delete.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Delete Customer Vehicle Record")
                        BtnSet(True)
                        Exit Sub
                    End If
                    If DBFOpen.CheckIfRecordExistsInt64("ESTIMATE", "TRUCKID", RecId) = True Then
                        If MsgBox("Customer Vehicle Linked to Estimates Records. Delete Anyways?", MsgBoxStyle.YesNo, "Delete Customer Vehicle Record") = MsgBoxResult.No Then
                            BtnSet(True)
                            Exit Sub
                        End If
                    End If
                    If DBFOpen.CheckIfRecordExistsInt64("WORDER", "TRUCKID", RecId) = True Then
                        If MsgBox("Customer Vehicle Linked to Work Order Records. Delete Anyways?", MsgBoxStyle.YesNo, "Delete Customer Vehicle Record") = MsgBoxResult.No Then
                            BtnSet(True)
                            Exit Sub
                        End If
                    End If

                    ' Deletes the vehicle first and then clears its id from the three tables whose
                    ' links the user was allowed to confirm past.
                    DBFOpen.DeleteInt64RecordFromTable("TRUCK", "TRUCKID", RecId)
                    RemoveTruckId(RecId)
                    ' Rebinds the grid so that the deleted row disappears.
                    OpenDatabases()
                    MsgBox("Customer Vehicle Record Deleted!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Delete Customer Vehicle Record")
                End If
                BtnSet(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter in the grid and a double-click on a data row both come here.
    ''' </summary>
    Private Sub BtnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
            If DbGTruck.Bookmark >= 0 Then
                Dim RecId As Long = Val(DbGTruck(DbGTruck.Bookmark, 10).ToString)
                Dim EditTruck As New EditTruck(RecId, cCustId.ToString, False, "EDIT")
                BtnSet(False)
                If EditTruck.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    ' After a saved edit, the grid is refilled and the same vehicle id is found
                    ' again, because the refill can move the row.
                    OpenDatabases()
                    HighlightRec(RecId)
                End If
                BtnSet(True)
                EditTruck.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the form is shown with ShowDialog, setting DialogResult closes it, and FormClosing then
    ''' runs.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnHistory.Click
        ' Checks access to invoice maintenance, not customer maintenance, before it shows the
        ' vehicle's invoices.
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
            If DbGTruck.Bookmark >= 0 Then
                Dim TruckId As Long = Val(DbGTruck(DbGTruck.Bookmark, 10).ToString)
                Dim CTInv As New CTInv(TruckId)
                BtnSet(False)
                CTInv.ShowDialog(Me)
                BtnSet(True)
                CTInv.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column moves and resizes both mark the layout as changed.
    ''' </summary>
    Private Sub DbGTruck_ColMove(sender As Object, e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGTruck.ColMove
        lColChg = True
    End Sub

    Private Sub DbGTruck_ColResize(sender As Object, e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGTruck.ColResize
        lColChg = True
    End Sub

    ''' <summary>
    ''' The flag is cleared after each double-click. A later double-click must come after a new
    ''' MouseUp over the data area.
    ''' </summary>
    Private Sub DbGTruck_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGTruck.DoubleClick
        If lDClick = True Then
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    ''' <summary>
    ''' Marks Enter as handled so the grid does not also act on it, then opens the edit screen for
    ''' the current row.
    ''' </summary>
    Private Sub DbGTruck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGTruck.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' PointAt tells the data area apart from headers and the filter bar, so double-clicks there do
    ''' not open the edit screen.
    ''' </summary>
    Private Sub DbGTruck_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGTruck.MouseUp
        If DbGTruck.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    ''' <summary>
    ''' Scans the rows in a circle, starting after the current row and wrapping with Mod. For
    ''' example, with 5 rows and the current row at 3, it checks rows 4, 0, 1 and 2, then stops at
    ''' 3. If no row matches, the grid stays on the starting row.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)

        Dim i As Integer
        Dim j As Integer
        Dim nStartRec As Integer
        ' Uses the row count of the first split as the size of the circle.
        i = DbGTruck.Splits(0).Rows.Count
        ' An empty grid has nothing to search. Exiting here also keeps the Mod below from dividing
        ' by zero.
        If i <= 0 Then Exit Sub
        nStartRec = DbGTruck.Row

        j = nStartRec + 1
        ' With a single row, (0 + 1) Mod 1 is 0, which equals the start, so the loop never runs
        ' and the row stays put.
        j = j Mod i

        While j <> nStartRec
            ' The starting row is never tested. If it holds the match, the loop still ends on it,
            ' which gives the same result.
            If CLng(DbGTruck(j, 10)) = nCode Then
                Exit While
            End If

            j = j + 1
            j = j Mod i

        End While
        DbGTruck.Row = j

    End Sub

    ''' <summary>
    ''' Clears the deleted vehicle's id in INVOICE, ESTIMATE and WORDER. All three updates share one
    ''' Try block. If one fails, the updates already run remain, the later ones do not run, and the
    ''' error is shown.
    ''' </summary>
    Private Sub RemoveTruckId(ByVal nId As Long)
        Dim myDA As VistaDB.Provider.VistaDBDataAdapter
        Dim myCmd As VistaDB.Provider.VistaDBCommand

        Try
            myDA = New VistaDB.Provider.VistaDBDataAdapter
            myCmd = New VistaDB.Provider.VistaDBCommand("UPDATE INVOICE SET TRUCKID = 0 WHERE TRUCKID = " & nId, SysVar.TConn)
            myDA.UpdateCommand = myCmd
            myDA.UpdateCommand.ExecuteNonQuery()

            myDA = New VistaDB.Provider.VistaDBDataAdapter
            myCmd = New VistaDB.Provider.VistaDBCommand("UPDATE ESTIMATE SET TRUCKID = 0 WHERE TRUCKID = " & nId, SysVar.TConn)
            myDA.UpdateCommand = myCmd
            myDA.UpdateCommand.ExecuteNonQuery()

            myDA = New VistaDB.Provider.VistaDBDataAdapter
            myCmd = New VistaDB.Provider.VistaDBCommand("UPDATE WORDER SET TRUCKID = 0 WHERE TRUCKID = " & nId, SysVar.TConn)
            myDA.UpdateCommand = myCmd
            myDA.UpdateCommand.ExecuteNonQuery()
            myDA.Dispose()

        Catch Excep As Exception
            MsgBox(Excep.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Customer Vehicle Database Connection - SQL Error")
        End Try
    End Sub

#End Region

#Region "Toolbar and Menu Control"

    ''' <summary>
    ''' Sends toolbar clicks by the item's uppercased name to the same handlers as the menus, so the
    ''' same access checks apply. Names not listed here are ignored.
    ''' </summary>
    Private Sub TBarSTruck_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TBarSTruck.ItemClicked
        Dim strName As String = e.ClickedItem.Name.ToString.Trim.ToUpper
        If strName = "TBEXIT" Then
            BtnExit_Click(sender, e)
        ElseIf strName = "TBTRUCKINV" Then
            MnuTruckInvoices_Click(sender, e)
        ElseIf strName = "TBMAINTSCH" Then
            MnuTruckMaintenance_Click(sender, e)
        ElseIf strName = "TBLIEN" Then
            MnuTruckOwners_Click(sender, e)
        ElseIf strName = "TBDOCUMENTS" Then
            MnuTruckDocs_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Invoices from the menu go through BtnHistory_Click and share its access check.
    ''' </summary>
    Private Sub MnuTruckInvoices_Click(sender As Object, e As EventArgs) Handles MnuTruckInvoices.Click
        BtnHistory_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the maintenance schedule for the selected vehicle and this customer. It needs a
    ''' selected row and customer-maintenance access.
    ''' </summary>
    Private Sub MnuTruckMaintenance_Click(sender As Object, e As EventArgs) Handles MnuTruckMaintenance.Click
        If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
            If DbGTruck.Bookmark >= 0 Then
                Dim TruckId As Long = Val(DbGTruck(DbGTruck.Bookmark, 10).ToString)
                Dim frmMaintSch As New FrmMaintSch(cCustId.ToString, TruckId)
                BtnSet(False)
                frmMaintSch.ShowDialog(Me)
                BtnSet(True)
                frmMaintSch.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The column 10 value is passed to FrmTrOwn together with the customer id.
    ''' </summary>
    Private Sub MnuTruckOwners_Click(sender As Object, e As EventArgs) Handles MnuTruckOwners.Click
        If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
            If DbGTruck.Bookmark >= 0 Then
                Dim nUnitNo As Long = Val(DbGTruck(DbGTruck.Bookmark, 10).ToString)
                Dim TrOwners As New FrmTrOwn(nUnitNo, cCustId.ToString)
                BtnSet(False)
                TrOwners.ShowDialog(Me)
                BtnSet(True)
                TrOwners.Dispose()
            End If
        End If
    End Sub

    Private Sub MnuTruckExit_Click(sender As Object, e As EventArgs) Handles MnuTruckExit.Click
        BtnExit_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the documents screen for the selected vehicle id. The delete button refuses to delete
    ''' any vehicle that still has TRDOC records.
    ''' </summary>
    Private Sub MnuTruckDocs_Click(sender As Object, e As EventArgs) Handles MnuTruckDocs.Click
        If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
            If DbGTruck.Bookmark >= 0 Then
                Dim RecId As Long = Val(DbGTruck(DbGTruck.Bookmark, 10).ToString)
                Dim TrDoc As New FrmTrDoc(RecId)
                BtnSet(False)
                TrDoc.ShowDialog(Me)
                BtnSet(True)
                TrDoc.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only changes how column 10 is displayed. It shows the 1-based position of the row, so row 0
    ''' displays "1".
    ''' </summary>
    Private Sub DbGTruck_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGTruck.FormatText
        If e.ColIndex = 10 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

#End Region

End Class
