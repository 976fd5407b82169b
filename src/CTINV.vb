' Shows the invoices of one truck in a grid and opens view-only invoice, parts, labour and work
' order dialogs for the selected row. The constructor stores the truck id, and Load sets captions,
' binds the grid through OpenDatabases and applies any saved column layout. Each view handler
' reads the invoice number from column 1 of the row at the grid Bookmark and checks screen access.
' It then disables the buttons while the modal dialog is open. Moving or resizing a column sets a
' flag that makes closing ask whether to save the layout.
Option Compare Text
Imports C1.Win.C1TrueDBGrid
Imports VistaDB
Imports VistaDB.Provider
Public Class CTInv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Truck whose invoices are listed; the constructor sets it and the SELECT in OpenDatabases
    ''' filters on it.
    ''' </summary>
    Dim nTruckId As Long
    ''' <summary>
    ''' Set by MouseUp only when the release is over the data area, and cleared after every
    ''' double-click.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Set by ColMove or ColResize once Load has cleared it; FormClosing offers to save the layout
    ''' when it is True.
    ''' </summary>
    Dim lColChg As Boolean
    ''' <summary>
    ''' Either Labour or Labor, used in the tooltip text set during Load.
    ''' </summary>
    Dim cLabSpell As String

    ''' <summary>
    ''' OpenDatabases reads nTruckId during Load, so the id has to be passed here.
    ''' </summary>
    Public Sub New(nTId As Long)
        InitializeComponent()
        nTruckId = nTId
    End Sub

    Private Sub OpenDatabases()
        Dim bDbReady As Boolean = True
        Dim cRecFil As String
        Dim oDs As New DataSet

        ' The handlers read cells by column index (1, 7, 13), so changing the order of this list
        ' may move the values they read.
        cRecFil = "CUST_ID, INVOICE, COMPANY, INVDATE, TOTAL, INVSTAT, OUTSTAND, STATUS, PHONE, UNITNO, PLATENO, REGNO, SIXID, ORDERNUM, VEH_ID"

        ' The query is retried after an error message while the user chooses Retry, and bDbReady is
        ' cleared only once Fill and SetDataBinding have both succeeded.
        While bDbReady = True
            Try
                ' Rows come back sorted by invoice number, with fields in the order of cRecFil,
                ' which fixes the column indexes used below.
                Dim sCmd As String = "SELECT " & cRecFil.ToString & " FROM INVOICE Where TRUCKID = " & nTruckId & " ORDER BY INVOICE"

                Using oCmd As New VistaDB.Provider.VistaDBCommand(sCmd, TConn)
                Using oDa As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = oCmd}
                With oDa
                    .Fill(oDs, "INVOICE")
                End With

                ' Each call binds the grid to the DataSet made in this call, so Browse reloads the
                ' list rather than adding to it.
                DbGInv.SetDataBinding(oDs, "INVOICE", True)

                bDbReady = False
                oDa.Dispose()
                End Using
                End Using
            Catch exc As System.Exception
                ' Cancel leaves the loop with the grid bound as it was before this call.
                If MsgBox(exc.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Exit While
                End If
            End Try
        End While
    End Sub


    '-----------------------------------------------------------------------------------------------
    ' Processing Buttons for disabled use
    '-----------------------------------------------------------------------------------------------
    Private Sub BtnSet(ByVal lSet As Boolean)
        ' The view handlers call this with False before showing a dialog and with True after it
        ' closes.
        BtnHeader.Enabled = lSet
        BtnViewParts.Enabled = lSet
        BtnViewLabour.Enabled = lSet
        BtnBrowse.Enabled = lSet
        BtnViewWO.Enabled = lSet
        BtnBoth.Enabled = lSet
        BtnExit.Enabled = lSet

    End Sub

    Private Sub CTInv_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Runs on every activation, which includes each return from a child dialog, and forces a
        ' full garbage collection.
        System.GC.Collect()
    End Sub


    Private Sub CTInv_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing


        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = vbYes Then
                DbGInv.SaveLayout(ReturnUserDataPath().ToString & "TRINV.txt")
                SaveGridLayOut("TRINV")
            End If
        End If

        ' Nothing gives each field its type default here: no string, zero for the Long and False
        ' for the flags.
        cLabSpell = Nothing

        nTruckId = Nothing
        lDClick = Nothing
        lColChg = Nothing
    End Sub


    Private Sub CTInv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves to the next control like Tab, except in the grid, where it opens the header.
        ' KeyPreview makes the form see the key first.
        If e.KeyCode = Keys.Enter AndAlso Not DbGInv.ContainsFocus Then
            SendKeys.Send("{Tab}")
            ' Suppressing the key stops Enter from also reaching the focused control after the Tab
            ' is sent.
            e.SuppressKeyPress = True
            e.Handled = True

        End If
    End Sub


    Private Sub CTInv_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        cLabSpell = "Labour"

        ' The ampersand in each caption marks the mnemonic letter, so Alt+B and Alt+L still work
        ' with the US spelling.
        If RetIsItUS() = True Then
            cLabSpell = "Labor"
            BtnBoth.Text = "La&bor/Parts"
            BtnViewLabour.Text = "View &Labor"
        End If

        ToolTip.SetToolTip(BtnHeader, "View Invoice Header information")
        ToolTip.SetToolTip(BtnViewParts, "View Invoice Parts")
        ToolTip.SetToolTip(BtnViewLabour, "View Invoice " & cLabSpell.ToString)
        ToolTip.SetToolTip(BtnBoth, "View Parts and " & cLabSpell.ToString & " on Invoice Selected")
        ToolTip.SetToolTip(BtnViewWO, "View Invoice - Work Order detail")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Vehicle Invoice Screen")
        ToolTip.SetToolTip(BtnBrowse, "View All Vehicle Invoice Records")

        lDClick = False

        OpenDatabases()

        ' Cleared after binding, so only later column moves or resizes count as layout changes.
        lColChg = False

        If ExistGridLayout("TRINV") = True Then
            DbGInv.LoadLayout(ReturnUserDataPath().ToString & "Trinv.txt")
        End If

        DbGInv.FilterBar = True

        SetFilterEscapeChar(DbGInv)

        Cursor.Current = Cursors.Default
    End Sub


    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        OpenDatabases()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' If the form was shown with ShowDialog, setting DialogResult closes it, which still runs
        ' FormClosing and its layout prompt.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnHeader_Click(sender As Object, e As EventArgs) Handles BtnHeader.Click
        ' A negative Bookmark is treated as no current row, and then nothing opens.
        If (DbGInv.Bookmark >= 0) Then
            If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") = True Then
                BtnSet(False)
                ' Index 1 is INVOICE in the field list, since index 0 is CUST_ID.
                Dim nInv As Long = DbGInv.Item(DbGInv.Bookmark, 1)
                Dim InvH As New InvHead(nInv, "VIEW")
                InvH.ShowDialog(Me)
                InvH.Dispose()
                BtnSet(True)
                DbGInv.Focus()
            End If
        End If

    End Sub

    Private Sub BtnViewLabour_Click(sender As Object, e As EventArgs) Handles BtnViewLabour.Click
        If (DbGInv.Bookmark >= 0) Then
            If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") = True Then
                BtnSet(False)
                ' iRetOpen is shared with the dialogs. Labour and parts then open in turn, for
                ' example labour, parts, labour, until a dialog closes with iRetOpen False.
                iRetOpen = True
                Dim nInv As Long = DbGInv.Item(DbGInv.Bookmark, 1)

                While iRetOpen = True
                    Dim InvL As New InvLab(nInv, "VIEW")
                    InvL.ShowDialog(Me)
                    InvL.Dispose()
                    If iRetOpen = True Then
                        Dim InvP As New InvPart(nInv, "VIEW")
                        InvP.ShowDialog(Me)
                        InvP.Dispose()
                    End If
                End While
                BtnSet(True)
                DbGInv.Focus()
            End If
        End If

    End Sub

    Private Sub BtnViewParts_Click(sender As Object, e As EventArgs) Handles BtnViewParts.Click
        If (DbGInv.Bookmark >= 0) Then
            If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") = True Then
                BtnSet(False)
                Dim nInv As Long = DbGInv.Item(DbGInv.Bookmark, 1)
                iRetOpen = True
                ' Same alternation as the labour view, but it starts with parts.
                While iRetOpen = True
                    Dim InvP As New InvPart(nInv, "VIEW")
                    InvP.ShowDialog(Me)
                    InvP.Dispose()
                    If iRetOpen = True Then
                        Dim InvL As New InvLab(nInv, "VIEW")
                        InvL.ShowDialog(Me)
                        InvL.Dispose()
                    End If
                End While
                BtnSet(True)
                DbGInv.Focus()
            End If
        End If

    End Sub

    Private Sub BtnViewWO_Click(sender As Object, e As EventArgs) Handles BtnViewWO.Click
        Dim nWOId As Long

        If DbGInv.Bookmark >= 0 Then

            nWOId = 0
            ' Index 13 is ORDERNUM, used as the work order id. A null becomes 0 and, like any
            ' value not above zero, shows the message instead.
            If Not DbGInv.Item(DbGInv.Bookmark, 13) Is System.DBNull.Value Then
                nWOId = CLng(DbGInv.Item(DbGInv.Bookmark, 13))
            End If

            If nWOId > 0 Then
                ' This view is gated by work order access, not invoice access.
                If ScrAccess(SysVar.WORKORDER_MAINTENANCE, "WV") = True Then
                    BtnSet(False)
                    Dim nInv As Long = DbGInv.Item(DbGInv.Bookmark, 1)
                    Dim WODet As New WODet(nWOId, "VIEW")
                    WODet.ShowDialog(Me)
                    WODet.Dispose()
                    BtnSet(True)
                    DbGInv.Focus()
                End If
            Else
                MsgBox("No Work Order Linked to Invoice", MsgBoxStyle.Information, "View Work Order Detail")
            End If
        End If

    End Sub

    Private Sub DbGInv_ColMove(sender As Object, e As ColMoveEventArgs) Handles DbGInv.ColMove
        lColChg = True
    End Sub

    Private Sub DbGInv_ColResize(sender As Object, e As ColResizeEventArgs) Handles DbGInv.ColResize
        lColChg = True
    End Sub

    Private Sub DbGInv_DoubleClick(sender As Object, e As EventArgs) Handles DbGInv.DoubleClick
        ' A double-click on a header, the filter bar or any other non-data area leaves the flag
        ' False, so the header opens only for a data row.
        If lDClick = True Then
            BtnHeader_Click(sender, e)
        End If
        lDClick = False
    End Sub


    Private Sub DbGInv_FetchCellStyle(sender As Object, e As FetchCellStyleEventArgs) Handles DbGInv.FetchCellStyle
        ' Only the column 1 cell is coloured, and only when column 7 reads PAID after trimming and
        ' upper-casing. For example, " paid " matches.
        If (e.Col = 1 AndAlso CStr(DbGInv.Columns(7).CellValue(e.Row)).ToString.Trim.ToUpper = "PAID") Then
            e.CellStyle.BackColor = Color.DeepSkyBlue
            e.CellStyle.ForeColor = Color.Red
        End If

    End Sub

    Private Sub DbGInv_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGInv.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the header for the current row, because the form's KeyDown handler does
            ' not send Tab while the grid has focus.
            e.Handled = True
            BtnHeader_Click(sender, e)
        End If
    End Sub

    Private Sub DbGInv_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGInv.MouseUp
        If DbGInv.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
            Exit Sub
        End If
        lDClick = False
    End Sub

    Private Sub BtnBoth_Click(sender As Object, e As EventArgs) Handles BtnBoth.Click
        If (DbGInv.Bookmark >= 0) Then
            If ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") = True Then
                BtnSet(False)
                Dim nInv As Long = DbGInv.Item(DbGInv.Bookmark, 1)
                ' Parts and labour appear in one dialog here, so the iRetOpen loop used by the
                ' separate views is not involved.
                Dim InvPL As New InvPL(nInv)
                InvPL.ShowDialog(Me)
                InvPL.Dispose()
                BtnSet(True)
                DbGInv.Focus()
            End If
        End If
    End Sub

    Private Sub DbGInv_FormatText(sender As Object, e As FormatTextEventArgs) Handles DbGInv.FormatText
        ' Index 15 lies past the fifteen queried fields (0 to 14), so its text is set here as the
        ' zero-based row plus one, so row 0 shows 1.
        If e.ColIndex = 15 Then
            e.Value = e.Row + 1
        End If


    End Sub
End Class
