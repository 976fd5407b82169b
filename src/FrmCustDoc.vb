''' <summary>
''' Lists the documents stored for one customer in a grid and lets the user add, edit, delete and
''' view them. Load normalises the customer code, shows it with the company name, fills the grid
''' through OpenDatabases and restores any saved column layout. Add, edit and delete each change the
''' CUSTDOC table and then call OpenDatabases again to reload the grid; after add or edit,
''' HighlightRec moves to the row whose column 3 equals iRetNum. Column moves and resizes set a flag
''' that is checked on closing to offer saving the layout.
''' </summary>
Public Class FrmCustDoc

    ''' <summary>
    ''' lDClick is true only after a mouse-up over grid data, and lColChg records any column move or
    ''' resize since the form opened.
    ''' </summary>
    Private lDClick, lColChg As Boolean
    Private cCustCode As String

    'Initialization
    Public Sub New(ByVal cCode As String)
        MyBase.New()
        InitializeComponent()
        ' Trimmed and upper-cased, so " ab12 " becomes "AB12"; a Nothing code would throw here.
        cCustCode = cCode.ToString.Trim.ToUpper
    End Sub

    'Database Initialization
    Private Sub OpenDatabases()
        Dim lError As Boolean = True
        Dim TmpStr As String
        ' Each call builds a new DataSet and rebinds the grid to it, so every caller refreshes the
        ' list simply by calling this method again.
        Dim tData As New DataSet

        While lError
            Try
                Dim tAdapt As New VistaDB.Provider.VistaDBDataAdapter
                ' Retries until Fill succeeds; every failure shows the error and lets the user
                ' retry or cancel, in which case the list is left unloaded.
                TmpStr = "SELECT * FROM CUSTDOC WHERE CUST_ID = " + PrepareStr(cCustCode.ToString) + " ORDER BY DOCDATE"
                tAdapt.SelectCommand = New VistaDB.Provider.VistaDBCommand(TmpStr.ToString, SysVar.TConn)
                tAdapt.Fill(tData, "CUSTDOC")
                DbGDoc.SetDataBinding(tData, "CUSTDOC", True)
                lError = False
                tAdapt.Dispose()
            Catch exc As Exception
                If MsgBox(exc.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Customer Document Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lError = False
                End If
            End Try
        End While
    End Sub

    'Toggle On Or Off button status
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = lSet
        BtnAdd.Enabled = lSet
        BtnDel.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnView.Enabled = lSet
        BtnExit.Enabled = lSet
    End Sub

    'Form Closing
    Private Sub FrmCustDoc_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                'Save Layout
                DbGDoc.SaveLayout(ReturnUserDataPath.ToString + "CUSTDOC.txt")
                SaveGridLayOut("CUSTDOC")
            End If
        End If
        ' The grid is disposed after any layout save, because SaveLayout reads from it.
        DbGDoc.Dispose()
        lDClick = False
        lColChg = False
        cCustCode = Nothing
        GC.Collect()
    End Sub

    'Key Down
    Private Sub FrmCustDoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus like Tab everywhere except inside the grid, where DbGDoc_KeyDown
        ' handles Enter as an edit request.
        If e.KeyCode = Keys.Enter AndAlso Not DbGDoc.ContainsFocus Then
            SendKeys.Send("{Tab}")

            e.SuppressKeyPress = True
            e.Handled = True

        End If
    End Sub

    'Form Load
    Private Sub FrmCustDoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'Tooltip Buttons
        ToolTip.SetToolTip(BtnAdd, "Add New Document for Customer Selected")
        ToolTip.SetToolTip(BtnEdit, "Edit Document Data for Record Selected")
        ToolTip.SetToolTip(BtnDel, "Delete Document Record Highlighted")
        ToolTip.SetToolTip(BtnView, "View/Print Document Record Highlighted")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Customer Document Data Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Documents on File for Customer Selected")

        'Default Values
        cCustCode = FillInSpace(cCustCode.ToString, 20)
        LblMsg.Text = cCustCode.ToString.Trim + "   " + ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustCode.ToString, "COMPANY", "").ToString.Trim
        lDClick = False
        lColChg = False

        'Initialize Database
        OpenDatabases()

        'Load Grid Layout
        If ExistGridLayout("CUSTDOC") = True Then
            ' The layout is loaded after the grid is bound, so it is applied to the columns the
            ' query produced.
            DbGDoc.LoadLayout(ReturnUserDataPath.ToString + "CUSTDOC.txt")
        End If
        ' Set after LoadLayout, so a saved layout cannot leave the filter bar hidden.
        DbGDoc.FilterBar = True
        SetFilterEscapeChar(DbGDoc)
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") = False Then
            Exit Sub
        End If

        ' iRetNum is cleared before the dialog opens, and HighlightRec later searches column 3 for
        ' it.
        iRetNum = 0
        Dim RdCust As New EdCustDoc(cCustCode.ToString, 0, True)

        BtnSet(False)

        ' Only an OK result reloads the grid; on any result the buttons are re-enabled and the
        ' dialog is disposed.
        If RdCust.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            OpenDatabases()
            HighlightRec(iRetNum)
        End If
        BtnSet(True)
        RdCust.Dispose()

    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases()
    End Sub

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        ' Bookmark is negative when no row is selected. Deleting checks INVOICE_SUPERVISOR access,
        ' not the CUSTOMER_MAINTENANCE access that add, edit and view check.
        If DbGDoc.Bookmark >= 0 AndAlso ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") Then
            BtnSet(False)

            If MsgBox("Delete Customer Document Record Selected?", MsgBoxStyle.YesNo, "Delete Customer Document Record") = MsgBoxResult.Yes Then

                ' Column 3 holds the DOCID used as the delete key; Val returns 0 for text that is
                ' not numeric.
                Dim nLoc As Int64 = Val(DbGDoc(DbGDoc.Bookmark, 3).ToString)

                'Update Delete
                DeleteInt64RecordFromTable("CUSTDOC", "DOCID", nLoc)
                OpenDatabases()
            End If
            BtnSet(True)
        End If
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        ' Stops before anything changes when no row is selected or access is refused, so the
        ' buttons are never left disabled.
        If DbGDoc.Bookmark < 0 OrElse ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "WV") = False Then
            Exit Sub
        End If

        BtnSet(False)

        Dim nLoc As Int64 = Val(DbGDoc(DbGDoc.Bookmark, 3).ToString)
        Dim RdCust As New EdCustDoc(cCustCode.ToString, nLoc, False)

        If RdCust.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            OpenDatabases()
            HighlightRec(iRetNum)
        End If
        RdCust.Dispose()
        BtnSet(True)

    End Sub

    'Exit Button
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form, which runs FrmCustDoc_FormClosing.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DbGDoc_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGDoc.DoubleClick
        ' A double-click on a header or the filter bar leaves lDClick false, so only a
        ' double-click on a data row opens the editor; the flag is cleared every time.
        If lDClick Then
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    'Grid Keydown
    Private Sub DbGDoc_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DbGDoc.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Handled stops the grid from also acting on Enter, for example by moving to the next
            ' row.
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    'Highlight Record
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim I, nOld, nTotal As Integer

        nTotal = DbGDoc.Splits(0).Rows.Count
        ' An empty grid has nothing to search, and Mod by zero would fail.
        If nTotal <= 0 Then Exit Sub
        nOld = DbGDoc.Row
        ' Scans forward from the row after the current one and wraps around. With 5 rows and row 3
        ' current it checks 4, 0, 1, 2 and then stops back on 3, so when no row matches, the
        ' selection stays put.
        I = (nOld + 1) Mod nTotal

        While I <> nOld
            If CLng(DbGDoc(I, 3)) = nCode Then
                Exit While
            End If
            I = (I + 1) Mod nTotal
        End While
        ' Lands on the matching row, or back on nOld when the loop wrapped around without a match.
        DbGDoc.Row = I

    End Sub

    Private Sub DbGDoc_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DbGDoc.MouseUp
        If DbGDoc.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub DbGDoc_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGDoc.ColMove
        ' Any column move marks the layout as changed; the user is asked only once, on close.
        lColChg = True
    End Sub

    Private Sub DbGDoc_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGDoc.ColResize
        lColChg = True
    End Sub

    Private Sub BtnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnView.Click
        If DbGDoc.Bookmark < 0 OrElse ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "WV") = False Then
            Exit Sub
        End If

        BtnSet(False)

        Dim nLoc As Int64 = Val(DbGDoc(DbGDoc.Bookmark, 3).ToString)
        Dim RdCust As New PrDocView(nLoc, "CUSTOMER")

        RdCust.ShowDialog(Me)
        RdCust.Dispose()
        BtnSet(True)

    End Sub

    Private Sub DbGDoc_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGDoc.FormatText
        ' Column 4 shows a running row number instead of its data, so grid row 0 shows 1 and row 4
        ' shows 5.
        If e.ColIndex = 4 Then
            e.Value = e.Row + 1
        End If
    End Sub
End Class
