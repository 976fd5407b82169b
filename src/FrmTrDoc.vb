''' <summary>
''' Documents (scanned images) kept for one vehicle in TRDOC, opened from the customer vehicle
''' screen and from the invoice. The vehicle counterpart of FrmCustDoc: EdTrDoc adds and edits a
''' document and PrDocView shows or prints it.
''' </summary>
Public Class FrmTrDoc

    ''' <summary>
    ''' lDClick is set only by a mouse-up inside the grid's data area and is cleared after each
    ''' double-click, so a double-click on headers or the filter bar does not open the editor.
    ''' lColChg records a column move or resize, so closing can offer to save the layout.
    ''' </summary>
    Private lDClick, lColChg As Boolean
    Private nTruckId As Int64

    'Initialization
    Public Sub New(ByVal nTr As Int64)
        MyBase.New()
        InitializeComponent()
        nTruckId = nTr
    End Sub

    'Database Initialization
    Private Sub OpenDatabases()
        Dim lError As Boolean = True
        Dim TmpStr As String
        ' Each call builds a new DataSet and rebinds the grid to it, so the grid shows the table
        ' as it stands after an add, edit or delete.
        Dim tData As New DataSet

        ' DOCID is the fourth column (index 3); the edit, delete, view and highlight code read it
        ' there.
        While lError
            Try
                Dim tAdapt As New VistaDB.Provider.VistaDBDataAdapter
                TmpStr = "SELECT DOCNAME, DOCDESC, DOCDATE, DOCID FROM TRDOC WHERE TRUCKID = " & nTruckId & " ORDER BY DOCDATE"
                tAdapt.SelectCommand = New VistaDB.Provider.VistaDBCommand(TmpStr.ToString, SysVar.TConn)
                tAdapt.Fill(tData, "TRDOC")
                DbGDoc.SetDataBinding(tData, "TRDOC", True)
                lError = False
                tAdapt.Dispose()
            Catch exc As Exception
                MsgBox(exc.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Vehicle Document Database Connection - SQL Error")
                lError = False
            End Try
        End While
    End Sub

    'Toggle On Or Off button status
    Private Sub BtnSet(ByVal lSet As Boolean)
        ' Buttons are turned off while a dialog from this form is open and back on when it closes,
        ' so a second action cannot start on top of the first.
        BtnEdit.Enabled = lSet
        BtnAdd.Enabled = lSet
        BtnDel.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnView.Enabled = lSet
        BtnExit.Enabled = lSet
    End Sub

    Private Sub FrmTrDoc_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                ' The layout is written to TRDOC.txt in the user data path, the same file
                ' FrmTrDoc_Load reads back when ExistGridLayout("TRDOC") is true.
                DbGDoc.SaveLayout(ReturnUserDataPath.ToString + "TRDOC.txt")
                SaveGridLayOut("TRDOC")
            End If
        End If
        lDClick = False
        lColChg = False
        GC.Collect()
    End Sub

    Private Sub FrmTrDoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus like Tab everywhere except in the grid, where DbGDoc_KeyDown turns it
        ' into an edit.
        If e.KeyCode = Keys.Enter AndAlso Not DbGDoc.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub FrmTrDoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnAdd, "Add New Document for Vehicle Selected")
        ToolTip.SetToolTip(BtnEdit, "Edit Document Data for Record Selected")
        ToolTip.SetToolTip(BtnDel, "Delete Document Record Highlighted")
        ToolTip.SetToolTip(BtnView, "View/Print Document Record Highlighted")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Vehicle Document Data Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Documents on File for Vehicle Selected")

        ' The heading names the vehicle by unit number and VIN from the TRUCK table.
        LblMsg.Text = "Unit: " & ReturnNameOrDecription64("TRUCK", "TRUCKID", nTruckId, "UNITNO", "").ToString.Trim &
                      "   VIN: " & ReturnNameOrDecription64("TRUCK", "TRUCKID", nTruckId, "VEH_ID", "").ToString.Trim
        lDClick = False
        lColChg = False

        OpenDatabases()

        ' A saved layout is applied only after OpenDatabases has bound the grid. With no saved
        ' layout, the grid keeps its designer columns.
        If ExistGridLayout("TRDOC") = True Then
            DbGDoc.LoadLayout(ReturnUserDataPath.ToString + "TRDOC.txt")
        End If
        DbGDoc.FilterBar = True
        SetFilterEscapeChar(DbGDoc)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") = False Then
            Exit Sub
        End If
        ' iRetNum is cleared before the dialog, so HighlightRec will not seek a DOCID left by an
        ' earlier dialog if this one sets none.
        iRetNum = 0
        Dim RdDoc As New EdTrDoc(nTruckId, 0, True)
        BtnSet(False)
        If RdDoc.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            OpenDatabases()
            HighlightRec(iRetNum)
        End If
        BtnSet(True)
        RdDoc.Dispose()
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases()
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        ' A Bookmark below zero means no row is selected and nothing happens. Delete and add ask
        ' for "W" access, while edit and view accept "WV".
        If DbGDoc.Bookmark >= 0 AndAlso ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
            BtnSet(False)
            If MsgBox("Delete Vehicle Document Record Selected?", MsgBoxStyle.YesNo, "Delete Vehicle Document Record") = MsgBoxResult.Yes Then
                ' The DOCID is read as text from column 3 and turned into a number with Val.
                Dim nLoc As Int64 = Val(DbGDoc(DbGDoc.Bookmark, 3).ToString)
                DeleteInt64RecordFromTable("TRDOC", "DOCID", nLoc)
                OpenDatabases()
            End If
            BtnSet(True)
        End If
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        ' Edit runs from the button, from a double-click in the data area and from Enter in the
        ' grid, so all three share this row and access check.
        If DbGDoc.Bookmark < 0 OrElse ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "WV") = False Then
            Exit Sub
        End If
        BtnSet(False)
        Dim nLoc As Int64 = Val(DbGDoc(DbGDoc.Bookmark, 3).ToString)
        Dim RdDoc As New EdTrDoc(nTruckId, nLoc, False)
        If RdDoc.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' After a save, the list is reloaded and the cursor is moved to the DOCID the dialog
            ' left in iRetNum.
            OpenDatabases()
            HighlightRec(iRetNum)
        End If
        RdDoc.Dispose()
        BtnSet(True)
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnView.Click
        If DbGDoc.Bookmark < 0 OrElse ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "WV") = False Then
            Exit Sub
        End If
        BtnSet(False)
        Dim nLoc As Int64 = Val(DbGDoc(DbGDoc.Bookmark, 3).ToString)
        ' The viewer gets the DOCID and the "TRUCK" argument, and the list is not reloaded after
        ' it closes.
        Dim RdDoc As New PrDocView(nLoc, "TRUCK")
        RdDoc.ShowDialog(Me)
        RdDoc.Dispose()
        BtnSet(True)
    End Sub

    Private Sub DbGDoc_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGDoc.DoubleClick
        ' Only a double-click that follows a mouse-up in the data area opens the editor, and the
        ' flag is reset either way.
        If lDClick Then
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGDoc_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DbGDoc.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Moves the grid to the row whose DOCID (column 3) is nCode, scanning from the row after the
    ''' current one and wrapping around; with no match the current row stays.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim I, nOld, nTotal As Integer
        nTotal = DbGDoc.Splits(0).Rows.Count
        If nTotal <= 0 Then Exit Sub
        nOld = DbGDoc.Row
        ' The scan starts one row past the current one. With 5 rows and the current row 4, it
        ' checks rows 0, 1, 2 and 3, then stops on reaching 4, so row 4 stays when nothing
        ' matches.
        I = (nOld + 1) Mod nTotal
        While I <> nOld
            ' CLng on column 3 is the same DOCID column the edit, delete and view buttons read.
            If CLng(DbGDoc(I, 3)) = nCode Then
                Exit While
            End If
            I = (I + 1) Mod nTotal
        End While
        DbGDoc.Row = I
    End Sub

    Private Sub DbGDoc_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DbGDoc.MouseUp
        ' Only a release over a data cell arms the double-click edit. Headers, the filter bar and
        ' empty space clear it.
        If DbGDoc.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub DbGDoc_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGDoc.ColMove
        ' Moves and resizes mark the layout as changed, and the save question on closing appears
        ' only when this flag is set.
        lColChg = True
    End Sub

    Private Sub DbGDoc_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGDoc.ColResize
        lColChg = True
    End Sub
End Class
