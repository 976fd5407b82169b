' A form that lists the sublet jobs of one invoice in a grid and opens dialogs to add, edit or
' print them, or deletes one. The constructor stores the invoice number, and Load restores any
' saved grid layout before OpenDatabases fills the grid for that invoice. After an add, edit or
' delete, OpenDatabases reloads the grid, and after an add or edit HighlightRec moves back to the
' affected row by matching grid column 8. Two flags link the events: lDClick is set by MouseUp and
' consumed by DoubleClick, and lColChg is set by column moves or resizes and checked at closing.
Option Strict Off
Option Explicit On

Public Class SubLet
    Private nInvoice As Long
    ''' <summary>
    ''' lDClick is true only when the last mouse-up landed on grid data; lColChg records any column
    ''' move or resize since the form opened.
    ''' </summary>
    Private lDClick, lColChg As Boolean
    Public Sub New(ByVal nInv As Long)
        InitializeComponent()
        nInvoice = nInv
    End Sub
    Private Sub OpenDatabases()
        Dim lTryAgain As Boolean = True
        ' Each call builds a new DataSet and rebinds the grid to it, so a reload replaces the rows
        ' shown rather than adding to them.
        Dim DSet As New DataSet
        ' Repeats the query until a fill succeeds; every failure shows its message and offers
        ' another try. Cancel leaves the grid empty.
        While lTryAgain
            ' A new adapter is made on each try and disposed, with its command, in Finally,
            ' whether the fill worked or not.
            Dim daSub As New VistaDB.Provider.VistaDBDataAdapter
            Try

                'Fill the dataadapter's select command object
                daSub.SelectCommand = New VistaDB.Provider.VistaDBCommand("SELECT * FROM SUBLET WHERE INVOICE = @INVOICE" & _
                                                                          " ORDER BY VENDOR", SysVar.TConn)
                ' The invoice number goes in as a parameter, so only that invoice's rows come
                ' back.
                daSub.SelectCommand.Parameters.AddWithValue("@INVOICE", nInvoice)
                'Fill the dataset to show records
                daSub.Fill(DSet, "SUBLET")
                DbGSubLet.SetDataBinding(DSet, "SUBLET", True)
                lTryAgain = False
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Sublet Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                End If
            Finally
                If daSub.SelectCommand IsNot Nothing Then daSub.SelectCommand.Dispose()
                daSub.Dispose()
            End Try
        End While
    End Sub
    ''' <summary>
    ''' Turns all six buttons on or off together, so no second action can start while a dialog
    ''' opened from this form is showing.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = lSet
        BtnAddNew.Enabled = lSet
        BtnDelete.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
    End Sub

    Private Sub SubLet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The layout is offered for saving only if a column was moved or resized, and it is
        ' written only if the user answers Yes.
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                DbGSubLet.SaveLayout(SysFunc.ReturnUserDataPath.ToString & "SUBLET.TXT")
                SysFunc.SaveGridLayOut("SUBLET")
            End If
        End If
        lColChg = False
        lDClick = False
        ' Assigning Nothing to a Long sets it to 0.
        nInvoice = Nothing
        GC.Collect()
    End Sub

    Private Sub SubLet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview is on, so Enter in any control but the grid moves focus to the next one, as Tab would.
        If e.KeyCode = Keys.Enter AndAlso Not DbGSubLet.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub SubLet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(Me.BtnAddNew, "Add New Sublet Job to Invoice Record")
        ToolTip.SetToolTip(Me.BtnEdit, "Edit Sublet job Record Selected")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Sublet Job record Selected")
        ToolTip.SetToolTip(Me.BtnDelete, "Delete Sublet Job Record Highlighted")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Sublet Job Screen")
        ToolTip.SetToolTip(Me.BtnBrowse, "View All Invoice Sublet Job Records")

        ' Option Strict Off lets the Long invoice number be converted to text here.
        LblInvoice.Text = nInvoice
        lDClick = False
        lColChg = False
        ' The saved layout is applied before the data is bound by OpenDatabases.
        If SysFunc.ExistGridLayout("SUBLET") Then
            DbGSubLet.LoadLayout(SysFunc.ReturnUserDataPath.ToString & "Sublet.txt")
        End If
        OpenDatabases()

        DbGSubLet.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGSubLet)

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddNew.Click
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") Then
            ' Record code 0 and the ADD mode open the dialog for a new job on this invoice.
            Dim dWin As EditSubLet = New EditSubLet(nInvoice, 0, True, "ADD")
            BtnSet(False)
            If dWin.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                OpenDatabases()
                ' The row to highlight is found by the value in SysVar.iRetVal, converted to a
                ' number through its text with Val.
                HighlightRec(Val(SysVar.iRetVal.ToString))
            End If
            BtnSet(True)
            dWin.Dispose()
        Else
            Exit Sub
        End If
    End Sub
    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases()
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        ' A bookmark of 0 or more means a row is selected; with no row selected nothing happens.
        If DbGSubLet.Bookmark >= 0 Then
            ' Deleting needs write rights at supervisor level, a stricter check than the one used
            ' for adding or editing.
            If SysFunc.ScrAccess(SysVar.INVOICE_SUPERVISOR, "W") Then
                BtnSet(False)
                If MsgBox("Delete Invoice Sublet Job record Selected?", MsgBoxStyle.YesNo, "Delete Invoice Sublet Job Record") = MsgBoxResult.Yes Then
                    ' Column 8 holds the SUBLETNO key used to delete the row.
                    Dim nCode As Long = Val(DbGSubLet.Item(DbGSubLet.Bookmark, 8).ToString)
                    DBFOpen.DeleteInt64RecordFromTable("SUBLET", "SUBLETNO", nCode)
                    OpenDatabases()
                    MsgBox("Invoice Sublet Job Record Deleted!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Delete Sublet Job Record")
                End If
                BtnSet(True)
            End If
        End If
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        If DbGSubLet.Bookmark >= 0 Then
            If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") Then
                Dim nCode As Long = Val(DbGSubLet.Item(DbGSubLet.Bookmark, 8).ToString)
                Dim dWin As EditSubLet = New EditSubLet(nInvoice, nCode, False, "EDIT")
                BtnSet(False)
                If dWin.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    OpenDatabases()
                    HighlightRec(nCode)
                End If
                dWin.Dispose()
                BtnSet(True)
            End If
        Else
            Exit Sub
        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If DbGSubLet.Bookmark >= 0 Then
            ' Printing passes "WV" rather than the "W" used for adding and editing.
            If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
                Dim nCode As Long = Val(DbGSubLet.Item(DbGSubLet.Bookmark, 8).ToString)
                Dim dWin As PrSublet = New PrSublet(nInvoice, nCode)
                BtnSet(False)
                dWin.ShowDialog(Me)
                dWin.Dispose()
                BtnSet(True)
            Else
                Exit Sub
            End If
        End If
    End Sub

    Private Sub DbGSubLet_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGSubLet.ColMove
        lColChg = True
    End Sub

    Private Sub DbGSubLet_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGSubLet.ColResize
        lColChg = True
    End Sub

    Private Sub DbGSubLet_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGSubLet.DoubleClick
        ' The edit opens only if the mouse-up before this double-click was on a data cell, so
        ' double-clicks on headers or the filter bar are ignored; the flag is cleared either way.
        If lDClick Then
            BtnEdit_Click(sender, e)
        End If
        lDClick = False
    End Sub

    Private Sub DbGSubLet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGSubLet.KeyDown
        ' Enter on a row opens it for editing; the form-level KeyDown leaves Enter alone while the
        ' grid has focus.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnEdit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGSubLet_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGSubLet.MouseUp
        If DbGSubLet.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    ''' <summary>
    ''' Searches forward from the row after the current one and wraps around; the current row itself
    ''' is never compared, and if no match is found the grid stays on it. With 5 rows and Row = 3,
    ''' rows 4, 0, 1 and 2 are checked.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)
        Dim I, nPos, nRows As Integer
        nRows = DbGSubLet.Splits(0).Rows.Count()
        ' An empty grid returns at once, which also keeps Mod from dividing by zero.
        If nRows <= 0 Then Exit Sub
        nPos = DbGSubLet.Row
        I = (nPos + 1) Mod nRows
        Do While I <> nPos
            ' Column 8 holds the same record key that the edit and delete buttons read.
            If CLng(DbGSubLet.Item(I, 8)) = nCode Then Exit Do
            I = (I + 1) Mod nRows
        Loop
        DbGSubLet.Row = I
    End Sub
    Private Sub DbGSubLet_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGSubLet.FormatText
        ' Column 9 shows a 1-based row number; grid row 0 shows 1 and row 4 shows 5.
        If e.ColIndex = 9 Then
            e.Value = e.Row + 1
        End If
    End Sub
End Class
