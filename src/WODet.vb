' Lists the work order detail rows of one order number in a grid and edits the job description of
' the selected row. The grid is filled from a DataSet that OpenDatabases rebuilds. Loading,
' inserting and updating a single row go through a separate table handle, searched on the
' ORDDETNUM index. Grid events set nWODetId and call LoadWODetRec to fill the text box, and Add or
' Edit switch the form into edit state through BtnSet. Save writes the row, refills the grid and
' moves back to the saved row, while VIEW mode hides or blocks add, edit and delete.
Option Compare Text
Option Explicit On

Imports System.ComponentModel
Imports System.Windows.Forms
Imports C1.Win.FlexReport
Imports VistaDB.Provider
Imports VistaDB.DDA

Partial Public Class WODet
    ''' <summary>
    ''' nWODetId is the ORDDETNUM of the row shown in the text box, taken from grid column 1, and is
    ''' 0 when the grid has no current row.
    ''' </summary>
    Private nOrdNum, nWODetId As Int64
    ''' <summary>
    ''' Decides whether LoadWODetRec clears the box and BtnSave_Click inserts, or whether both look
    ''' up the existing row by nWODetId.
    ''' </summary>
    Private lNewRec As Boolean
    Private dsWODet As DataSet
    ''' <summary>
    ''' Set by a mouse-up on a grid data cell and cleared by the next double click or key press in
    ''' the grid, so only those events that follow a data-cell click open edit.
    ''' </summary>
    Private lDClick As Boolean
    ''' <summary>
    ''' Trimmed and upper-cased in the constructor, so callers may pass "view" or " View ".
    ''' </summary>
    ReadOnly cMode As String
    ''' <summary>
    ''' Opened in WODet_Load and closed in WODet_FormClosing, and used for every single-row find,
    ''' insert and update.
    ''' </summary>
    Private TWDETTable As IVistaDBTable
    Public Sub New()
        InitializeComponent()
    End Sub
    Friend Sub New(ByVal nOrd As Int64, ByVal cM As String)
        Me.New()
        nOrdNum = nOrd
        cMode = cM.ToString.Trim.ToUpper
    End Sub
    ''' <summary>
    ''' The lookup dialog and this form pass the chosen text through the shared SysVar.iStrData,
    ''' which is reset first and copied into the box only when the dialog returns OK.
    ''' </summary>
    Private Sub LookWoReqL()
        SysVar.iStrData = " "
        Dim dLookUp As New LookWOReq(TxtJobDet.Text.ToString)
        If dLookUp.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtJobDet.Text = SysVar.iStrData.ToString
        End If
        dLookUp.Dispose()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid's DataSet from every WORDDET row of nOrdNum, then loads the grid's current
    ''' row, or an empty state when Bookmark is negative (no rows).
    ''' </summary>
    Private Sub OpenDatabases()
        Dim lIgnore As Boolean = True
        While lIgnore = True
            Try
                Dim TaOrdNumb As New VistaDBDataAdapter
                TaOrdNumb.SelectCommand = New VistaDBCommand("SELECT * FROM WORDDET WHERE ORDERNUM = @OrderNum ORDER BY ORDERNUM", SysVar.TConn)
                TaOrdNumb.SelectCommand.Parameters.AddWithValue("@OrderNum", nOrdNum)
                dsWODet = New DataSet : TaOrdNumb.Fill(dsWODet, "WORDDET")
                DbGWODet.SetDataBinding(dsWODet, "WORDDET", True)
                ' With the flag already cleared, an exception raised after binding ends the loop
                ' whether Retry or Cancel is chosen, so only a failed query or fill is repeated.
                lIgnore = False
                TaOrdNumb.Dispose()
                If DbGWODet.Bookmark < 0 Then
                    nWODetId = 0
                    LoadWODetRec()
                Else
                    nWODetId = Val(DbGWODet.Item(DbGWODet.Bookmark, 1))
                    LoadWODetRec()
                End If
            Catch Ex As Exception
                If MsgBox(Ex.Message & " " & Ex.StackTrace, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Work Order Detail - Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lIgnore = False
                End If
            End Try
        End While
    End Sub
    ''' <summary>
    ''' In edit mode this fills the box from the row keyed "ORDDETNUM:" plus nWODetId, clearing it
    ''' if no row has that key. It relies on TWDETTable already being open.
    ''' </summary>
    Private Sub LoadWODetRec()
        If lNewRec Then
            TxtJobDet.Clear()
        Else
            If TWDETTable.Find("ORDDETNUM:" & nWODetId, "WORDDET_ORDDETNUM", False, False) Then
                TxtJobDet.Text = DBFOpen.GetStrData(TWDETTable, "JobDet").ToString.Trim
            Else
                TxtJobDet.Clear()
            End If
        End If
        ' VIEW mode leaves the box disabled after every load, so the description can be read but
        ' never typed into.
        If cMode.ToString.Trim = "VIEW" Then
            TxtJobDet.Enabled = False
        Else
            TxtJobDet.Focus()
        End If
    End Sub
    ''' <summary>
    ''' True puts the form in edit state: the grid and navigation buttons are disabled so nWODetId
    ''' cannot change until Save or Cancel, and the text box becomes editable.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = Not (lSet)
        BtnAdd.Enabled = Not (lSet)
        BtnDel.Enabled = Not (lSet)
        BtnPrint.Enabled = Not (lSet)
        DbGWODet.Enabled = Not (lSet)
        BtnExit.Enabled = Not (lSet)

        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet
        TxtJobDet.Enabled = lSet
    End Sub
    Private Sub WODet_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        nOrdNum = Nothing
        nWODetId = Nothing
        lNewRec = Nothing
        dsWODet = Nothing
        lDClick = Nothing
        TWDETTable.Close() : TWDETTable.Dispose() : GC.Collect()
    End Sub
    ''' <summary>
    ''' Enter moves focus to the next control, except in the job description box, where the key is
    ''' left for the box itself.
    ''' </summary>
    Private Sub WODet_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.ActiveControl.Name.ToString.Trim.ToUpper <> "TXTJOBDET" Then
                SendKeys.Send("{Tab}") : e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The table must be opened before OpenDatabases, because OpenDatabases calls LoadWODetRec,
    ''' which searches TWDETTable.
    ''' </summary>
    Private Sub WODet_Load(sender As Object, e As EventArgs) Handles Me.Load
        TWDETTable = DBFOpen.OpenOneFile("WORDDET")
        ToolTip.SetToolTip(BtnAdd, "Add New Work Order Detail Record")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected Work Order Detail Record")
        ToolTip.SetToolTip(BtnDel, "Delete Selected Work Order Detail Record")
        ToolTip.SetToolTip(BtnPrint, "Print Work Order")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Work Order Detail Screen")
        ToolTip.SetToolTip(TxtJobDet, "Enter Work Order Detail - Service Description. Press F5 or Double click to select from Work Order Request List")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Work Order Detail Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")

        nWODetId = 0
        lDClick = False
        lNewRec = False

        LblInvoice.Text = Str(nOrdNum)
        BtnSet(False)

        If cMode.ToString = "VIEW" Then
            BtnEdit.Visible = False
            BtnDel.Visible = False
            BtnAdd.Visible = False
            BtnExit.Text = "E&xit"

            Dim nLoc As Integer
            ' Dividing with / gives a Double that is rounded into the Integer: for a width of 600,
            ' Exit moves to 375 and Print to 200.
            nLoc = Size.Width / 2 : BtnExit.Left = nLoc + 75
            nLoc = Size.Width / 3 : BtnPrint.Left = nLoc
        End If
        OpenDatabases()
        C1SpellCheck.SetActiveSpellChecking(TxtJobDet, True)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        If cMode.ToString <> "VIEW" Then
            ' Edit state is entered only when SysFunc.ScrAccess grants "W" for work order
            ' maintenance.
            If SysFunc.ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") Then
                BtnSet(True)
                lNewRec = True
                LoadWODetRec()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloading with lNewRec cleared restores the stored description of nWODetId, discarding
    ''' whatever was typed.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        lNewRec = False
        LoadWODetRec()
        BtnSet(False)
    End Sub

    ''' <summary>
    ''' The key is read from grid column 1 of the selected row. After deletion the grid is rebuilt,
    ''' so the text box shows whichever row becomes current.
    ''' </summary>
    Private Sub BtnDel_Click(sender As Object, e As EventArgs) Handles BtnDel.Click
        If cMode.ToString <> "VIEW" Then
            lNewRec = False

            If DbGWODet.Bookmark >= 0 Then
                If SysFunc.ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") Then
                    If MsgBox("Delete Work Order Detail Record Selected?", MsgBoxStyle.YesNo, "Delete Work Order Detail Record") = MsgBoxResult.Yes Then
                        Dim nWodDet As Int64
                        nWodDet = Val(DbGWODet.Item(DbGWODet.Bookmark, 1).ToString)
                        DBFOpen.DeleteInt64RecordFromTable("WORDDET", "ORDDETNUM", nWodDet)

                        OpenDatabases()
                        If DbGWODet.Bookmark < 0 Then
                            nWODetId = 0
                            LoadWODetRec()
                        Else
                            nWODetId = Val(DbGWODet.Item(DbGWODet.Bookmark, 1))
                            LoadWODetRec()
                        End If
                        MsgBox("Work Order Detail Record Deleted!", MsgBoxStyle.Critical, "Delete Work Order Detail Record")
                    End If

                    ' Runs whether or not the deletion was confirmed, so the buttons always end up
                    ' back in browse state.
                    BtnSet(False)
                End If
            End If
        End If
    End Sub

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        If cMode.ToString <> "VIEW" Then
            If DbGWODet.Bookmark >= 0 Then
                nWODetId = Val(DbGWODet.Item(DbGWODet.Bookmark, 1))

                If SysFunc.ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") Then
                    lNewRec = False
                    LoadWODetRec()
                    BtnSet(True)
                    TxtJobDet.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' nWODetNum keeps the key of the row being saved, either the new id or nWODetId, so
    ''' HighlightRec can find it again after the grid is rebuilt.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim nWODetNum As Int64
        nWODetNum = nWODetId
        If lNewRec = True Then
            nWODetNum = SysFunc.ReturnNextInt64Id("WORDDET", "ORDDETNUM")
            TWDETTable.Insert()
            TWDETTable.PutInt64("OrdDetNum", nWODetNum)
            nWODetId = nWODetNum
        Else
            ' Updating needs the row found by key and locked, and either failure abandons the save
            ' before any field is written.
            If TWDETTable.Find("ORDDETNUM:" & nWODetId, "WORDDET_ORDDETNUM", False, False) Then
                If DBFOpen.LockRecord(TWDETTable, "Work Order Detail Record") Then
                Else
                    MsgBox("Work Order Detail record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Work Order Detail Record")
                    Exit Sub
                End If
            Else
                MsgBox("Work Order Detail Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Work Order Detail Record")
                Exit Sub
            End If
        End If
        ' These fields are written on both paths, so OrderNum and the user and date stamps are
        ' refreshed on every save.
        TWDETTable.PutInt64("OrderNum", nOrdNum)
        TWDETTable.PutString("JobDet", TxtJobDet.Text.ToString.Trim)
        TWDETTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        TWDETTable.PutDateTime("ChgDate", Now)
        TWDETTable.Post()
        ' The row just posted is the current row, so this releases the lock taken for an update
        ' and also the new row after an insert.
        TWDETTable.Unlock(TWDETTable.CurrentRow.RowId)
        BtnSet(False)
        lNewRec = False
        OpenDatabases()
        HighlightRec(nWODetNum)
    End Sub

    ''' <summary>
    ''' Editing starts only if the preceding mouse-up landed on a data cell, and the flag is cleared
    ''' either way so the next double click needs a fresh click.
    ''' </summary>
    Private Sub DbGWODet_DoubleClick(sender As Object, e As EventArgs) Handles DbGWODet.DoubleClick
        If lDClick Then
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    ''' <summary>
    ''' After a click on a data cell, the next key pressed in the grid opens edit just as a double
    ''' click would.
    ''' </summary>
    Private Sub DbGWODet_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGWODet.KeyDown
        If lDClick Then
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGWODet_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGWODet.MouseUp
        If DbGWODet.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    ''' <summary>
    ''' Reloads only when the row itself changed, so moving between columns of the same row keeps
    ''' the text box as it is.
    ''' </summary>
    Private Sub DbGWODet_RowColChange(sender As Object, e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGWODet.RowColChange
        Dim nLastRow, nRecNo As Integer
        nLastRow = e.LastRow : nRecNo = DbGWODet.Row

        If DbGWODet.Bookmark < 0 Then
            nWODetId = 0
            LoadWODetRec()
        Else
            If nRecNo <> nLastRow Then
                nWODetId = Val(DbGWODet.Item(DbGWODet.Bookmark, 1))
                LoadWODetRec()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A filter can change or remove the current row, so the text box is reloaded from whatever row
    ''' is now current.
    ''' </summary>
    Private Sub DbGWODet_AfterFilter(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGWODet.AfterFilter
        If DbGWODet.Bookmark < 0 Then
            nWODetId = 0
            LoadWODetRec()
        Else
            nWODetId = Val(DbGWODet.Item(DbGWODet.Bookmark, 1))
            LoadWODetRec()
        End If
    End Sub

    ''' <summary>
    ''' Sorting moves rows, so the text box is reloaded from the row now current.
    ''' </summary>
    Private Sub DbGWODet_AfterSort(sender As Object, e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGWODet.AfterSort
        If DbGWODet.Bookmark < 0 Then
            nWODetId = 0
            LoadWODetRec()
        Else
            nWODetId = Val(DbGWODet.Item(DbGWODet.Bookmark, 1))
            LoadWODetRec()
        End If
    End Sub
    ''' <summary>
    ''' Searches the grid rows in a circle starting after the current row and selects the first
    ''' whose column 1 equals nCode. With 5 rows and the current row at 3, it checks 4, 0, 1 and 2,
    ''' then stops at 3. If nothing matches, the current row stays selected.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Int64)
        Dim nMax, nCurRow As Integer
        nMax = DbGWODet.Splits(0).Rows.Count : nCurRow = DbGWODet.Row
        If nMax <= 0 Then Exit Sub
        Dim nRecNo As Integer = (nCurRow + 1) Mod nMax
        Do Until nRecNo = nCurRow
            If CLng(Val(DbGWODet.Item(nRecNo, 1))) = nCode Then Exit Do
            nRecNo = (nRecNo + 1) Mod nMax
        Loop
        DbGWODet.Row = nRecNo
    End Sub

    ''' <summary>
    ''' BtnSet(True) disables the grid and navigation buttons while the modal print dialog for this
    ''' order is open, and BtnSet(False) restores them afterwards.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        If DbGWODet.Bookmark >= 0 Then

            BtnSet(True)
            Dim PrWOPrint As New PrWO(nOrdNum, True) : PrWOPrint.ShowDialog(Me) : PrWOPrint.Dispose()
            BtnSet(False)

        End If
    End Sub

    ''' <summary>
    ''' Column 2 shows a 1-based line number instead of its stored value, so grid row 0 displays 1.
    ''' </summary>
    Private Sub DbGWODet_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGWODet.FormatText

        If e.ColIndex = 2 Then
            e.Value = e.Row + 1
        End If

    End Sub

    Private Sub TxtJobDet_DoubleClick(sender As Object, e As EventArgs) Handles TxtJobDet.DoubleClick
        LookWoReqL()
    End Sub

    ''' <summary>
    ''' F5 opens the same lookup as a double click, and marking it handled keeps the key from being
    ''' processed further.
    ''' </summary>
    Private Sub TxtJobDet_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtJobDet.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookWoReqL()
        End If
    End Sub

End Class
