' Lists one customer's card-number records from the CCNUM table in a True DBGrid, and opens a card
' dialog to add or edit a record or deletes one after a prompt. Every change that returns OK
' reloads the grid through OpenDatabases and then moves the current row back to the affected
' record by its CCID in column 4. The grid's column layout is loaded on open and, if columns were
' moved or resized, may be saved on close. Two form-level flags link grid mouse and layout events
' to the double-click and closing handlers.
Imports VistaDB.Provider
Imports C1.Win

Public Class FrmCC
    ''' <summary>
    ''' lDClick is True only when the last mouse-up landed in the grid's data area, so a
    ''' double-click on headers or the filter bar does not open the editor. lColChg records any
    ''' column move or resize.
    ''' </summary>
    Dim lDClick, lColChg As Boolean
    Dim cCustId As String
    ''' <summary>
    ''' cCust is stored as given here. Load trims it, uppercases it and, if it is not empty, passes
    ''' it to SysFunc.FillInSpace with width 20 before it is used.
    ''' </summary>
    Public Sub New(ByVal cCust As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cCustId = cCust.ToString
    End Sub
    ''' <summary>
    ''' Called on load, by Browse, and after each add, edit or delete, so the grid always shows a
    ''' fresh select for this customer.
    ''' </summary>
    Private Sub OpenDatabases()
        Dim lFileOpen As Boolean = True
        Dim oTmpTable As New DataSet

        ' After each error message the fill is retried if Retry is chosen, so this returns once the
        ' select and the binding have succeeded or Cancel is chosen.
        Do While lFileOpen = True
            Try
                Dim oVistaDBDA As New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDBCommand("SELECT * FROM CCNUM WHERE CUST_ID = @CustId", SysVar.TConn)
                }
                ' The customer ID goes in as a parameter rather than being joined into the SQL
                ' text.
                oVistaDBDA.SelectCommand.Parameters.AddWithValue("@CustId", cCustId.ToString)
                oVistaDBDA.Fill(oTmpTable, "CCNUM")
                ' Binding happens only after the fill succeeds, so on a failure the grid keeps its
                ' earlier data.
                DbGCCNum.SetDataBinding(oTmpTable, "CCNUM", True)
                lFileOpen = False
                oVistaDBDA.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Credit Card Database Connection - SQL Error") <> MsgBoxResult.Retry Then
                    lFileOpen = False
                End If
            End Try
        Loop
    End Sub
    ''' <summary>
    ''' Disables or enables all five buttons together, so a second action cannot start while a card
    ''' dialog or delete prompt is open.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnAdd.Enabled = lSet
        BtnDel.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnEdit.Enabled = lSet
        BtnExit.Enabled = lSet
    End Sub
    Private Sub FrmCC_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = vbYes Then
                ' The layout is written to the same user data folder that Load reads it from.
                DbGCCNum.SaveLayout(SysFunc.ReturnUserDataPath.ToString & "CCNum.txt")
                SysFunc.SaveGridLayOut("CCNUM")
            End If
        End If
        ' The flags and the ID are cleared so no state survives into a later showing of this form
        ' instance.
        lDClick = False
        lColChg = False
        cCustId = Nothing
        GC.Collect()
    End Sub
    Private Sub FrmCC_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Outside the grid, Enter moves focus like Tab. Inside the grid, Enter is left to the
        ' grid's KeyDown handler, which opens the editor.
        If e.KeyCode = Keys.Enter AndAlso Not DbGCCNum.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub FrmCC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnAdd, "Add New Card Number Record")
        ToolTip.SetToolTip(BtnDel, "Delete Card Number Record Highlighted")
        ToolTip.SetToolTip(BtnEdit, "Edit Card Number on Record Highlighted")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Customer Card Number Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Customer Card Number Records")
        lDClick = False
        lColChg = False
        cCustId = cCustId.ToString.Trim.ToUpper
        If cCustId.ToString.Trim.Length > 0 Then
            cCustId = SysFunc.FillInSpace(cCustId.ToString(), 20)
        End If
        ' A stored layout is applied before the data is bound. If none exists, the grid keeps its
        ' designer layout.
        If SysFunc.ExistGridLayout("CCNUM") = True Then
            DbGCCNum.LoadLayout(SysFunc.ReturnUserDataPath.ToString & "CCNUM.txt")
        End If
        OpenDatabases()
        DbGCCNum.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGCCNum)
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub BtnAdd_Click(sender As System.Object, e As System.EventArgs) Handles BtnAdd.Click
        If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") = True Then
            ' Card ID 0 with True opens FrmCCard for a new record of this customer.
            Dim FrmCC As New FrmCCard(0, cCustId.ToString, True)
            BtnSet(False)
            If FrmCC.ShowDialog(Me) = DialogResult.OK Then
                OpenDatabases()
                ' After OK, the value left in SysVar.iRetVal is read as the CCID to highlight in
                ' the reloaded grid.
                HighlightRec(CLng(SysVar.iRetVal.ToString))
            End If
            FrmCC.Dispose()
            BtnSet(True)
        End If
    End Sub
    Private Sub BtnBrowse_Click(sender As System.Object, e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases()
    End Sub
    Private Sub BtnDel_Click(sender As System.Object, e As System.EventArgs) Handles BtnDel.Click
        ' A negative Bookmark means there is no current row, so there is nothing to delete.
        If DbGCCNum.Bookmark < 0 Then Exit Sub
        ' Deleting needs write access to INVOICE_SUPERVISOR, while add and edit check
        ' CUSTOMER_MAINTENANCE.
        If SysFunc.ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") = True Then
            BtnSet(False)
            If MsgBox("Delete Customer Card Record Selected?", MsgBoxStyle.YesNo, "Delete Customer Card Number Record") = vbYes Then
                ' Column 4 of the current row holds the CCID that the delete, the editor and
                ' HighlightRec use as the record key.
                Dim iCCID As Long = CLng(DbGCCNum(DbGCCNum.Bookmark, 4))
                DBFOpen.DeleteInt64RecordFromTable("CCNUM", "CCID", iCCID)
                OpenDatabases()
                MsgBox("Customer Card Number Record Deleted!", MsgBoxStyle.Critical, "Delete Customer Card Number Record")
            End If
            BtnSet(True)
        End If
    End Sub
    Private Sub BtnEdit_Click(sender As System.Object, e As System.EventArgs) Handles BtnEdit.Click
        If DbGCCNum.Bookmark < 0 Then Exit Sub
        If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") = True Then
            Dim iCCID As Long = CLng(DbGCCNum(DbGCCNum.Bookmark, 4))
            Dim FrmCC As New FrmCCard(iCCID, cCustId.ToString, False)
            BtnSet(False)
            If FrmCC.ShowDialog(Me) = DialogResult.OK Then
                OpenDatabases()
                HighlightRec(iCCID)
            End If
            FrmCC.Dispose()
            BtnSet(True)
        End If
    End Sub
    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown modally, and that runs
        ' FormClosing.
        DialogResult = DialogResult.OK
    End Sub
    Private Sub DbGCCNum_ColMove(sender As Object, e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGCCNum.ColMove
        lColChg = True
    End Sub
    Private Sub DbGCCNum_ColResize(sender As Object, e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGCCNum.ColResize
        lColChg = True
    End Sub
    Private Sub DbGCCNum_DoubleClick(sender As Object, e As EventArgs) Handles DbGCCNum.DoubleClick
        If lDClick = True Then
            BtnEdit_Click(sender, e)
        End If
        ' The flag is reset after every double-click, so each edit needs a new mouse-up in the
        ' data area first.
        lDClick = False
    End Sub
    Private Sub DbGCCNum_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGCCNum.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub
    Private Sub DbGCCNum_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGCCNum.MouseUp
        If DbGCCNum.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim ncount As Integer = DbGCCNum.Splits(0).Rows.Count
        ' An empty grid would make the modulo below divide by zero, so it returns here.
        If ncount <= 0 Then Exit Sub
        Dim nstart As Integer = DbGCCNum.Row
        ' The search starts one past the current row and wraps, so the current row is checked
        ' last. With 5 rows and current row 3, it checks 4, 0, 1 and 2, then stops on 3 whether or
        ' not it matches.
        Dim nindex As Integer = (nstart + 1) Mod ncount
        While nindex <> nstart
            ' When no row matches, the loop runs back to nstart and the current row does not
            ' change.
            If CLng(DbGCCNum(nindex, 4)) = nCode Then
                Exit While
            End If
            nindex = (nindex + 1) Mod ncount
        End While
        DbGCCNum.Row = nindex
    End Sub
    Private Sub DbGCCNum_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGCCNum.FormatText
        ' Column 5 shows a 1-based row number instead of stored data. Row 0 displays as "1".
        If e.ColIndex = 5 Then
            e.Value = CStr(e.Row + 1)
        End If
        If e.ColIndex = 7 Then
            ' Column 7 is shown as YES or NO. Values shorter than seven characters always show
            ' YES.
            Dim cFullDate As String = e.Value.ToString, cMon As String, cYear As String, cValidStat As String
            cValidStat = "YES"
            If cFullDate.ToString.Length >= 7 Then
                cMon = Mid(cFullDate.ToString, 1, 2)
                ' Characters 1–2 are read as the month and 4–7 as the year. A year later than the
                ' current one gives NO. In the current year, a month equal to or later than the
                ' current month also gives NO. Earlier years, and earlier months of this year,
                ' stay YES.
                cYear = Mid(cFullDate.ToString, 4, 4)
                If Val(cYear) > Now.Date.Year Then
                    cValidStat = "NO"
                End If
                If Val(cYear) = Now.Date.Year Then
                    If Val(cMon) >= Now.Date.Month Then
                        cValidStat = "NO"
                    End If
                End If
            End If
            e.Value = cValidStat.ToString
        End If
    End Sub

End Class
