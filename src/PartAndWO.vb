' Lists the stock-receipt adjustment rows recorded against one work order and lets the user open a
' transfer detail dialog for the selected row. The constructor stores the work order key. Load
' then runs the query, binds the result to the grid and turns on its filter bar. The user opens
' the detail from the Detail button, Enter inside the grid, or a double-click. A double-click only
' counts when the preceding mouse-up landed on the grid's data area.
Option Explicit On 

Imports VistaDB.Provider
Imports VistaDB
Imports C1.Win.C1TrueDBGrid

Public Class PartAndWO

    ''' <summary>
    ''' Set by MouseUp and cleared by every DoubleClick, so a double-click on headers or the filter
    ''' bar opens nothing.
    ''' </summary>
    Dim lDClick As Boolean
    Dim nWorderNum As Long

    Public Sub New(ByVal nWo As Long)
        InitializeComponent()
        nWorderNum = nWo              'get the passing work order primary key ID
    End Sub

    Private Sub OpenDatabases()

        Dim lShowError As Boolean = True
        Dim ds As DataSet = New DataSet
        Dim sSql As String
        Dim cmd As VistaDBCommand
        Dim daInvAdj As VistaDBDataAdapter
        Dim sCols As String

        'Loading all needed fields to gater for the dbGrid and report...
        sCols = "ADJID, VENDOR, PARTNO, DATEREC, QTY, COST, PRICE, NOTES, PAYABLEINVOICE, WORDERNUM"
        sSql = "SELECT " & sCols.ToString & " FROM INADJ WHERE "
        ' The Long key is concatenated as digits, so 42 gives "WORDERNUM = 42 AND TYPE = 'IN '".
        ' The literal includes its trailing space.
        sSql = sSql.ToString & "WORDERNUM = " & nWorderNum & _
                " AND TYPE = 'IN ' ORDER BY VENDOR, DATEREC"

        ' The loop ends after a fill succeeds or on Cancel; each failure shows the message and on
        ' Retry runs the same query again.
        While lShowError
            Try
                cmd = New VistaDBCommand(sSql.ToString, SysVar.TConn)
                daInvAdj = New VistaDBDataAdapter With {.SelectCommand = cmd}
                daInvAdj.Fill(ds, "INADJ")
                DbGPHist.SetDataBinding(ds, "INADJ", True)

                lShowError = False
                ' The adapter is disposed only after a successful fill, because a failure jumps
                ' straight to the Catch.
                daInvAdj.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Purchase Inventory Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lShowError = False
                End If
            End Try
        End While

    End Sub
    Private Sub PartAndWO_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        lDClick = False
        nWorderNum = 0
        GC.Collect()

    End Sub

    Private Sub PartAndWO_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Outside the grid, Enter moves focus like Tab. Inside the grid, DbGPHist_KeyDown turns
        ' Enter into opening the detail instead.
        If e.KeyCode = Keys.Enter AndAlso Not DbGPHist.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PartAndWO_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(BtnDetail, "View Parts Purchase and transfer detail")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Part Purchase for Work Order Screen")

        lDClick = False
        OpenDatabases()

        ' The filter bar is enabled after binding, so it applies to the loaded columns.
        DbGPHist.FilterBar = True
        SetFilterEscapeChar(DbGPHist)
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub DbGPHist_DoubleClick(sender As Object, e As EventArgs) Handles DbGPHist.DoubleClick

        If lDClick Then
            BtnDetail_Click(sender, e)
        End If
        lDClick = False

    End Sub

    Private Sub DbGPHist_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGPHist.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnDetail_Click(sender, e)
        End If

    End Sub

    Private Sub DbGPHist_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGPHist.MouseUp

        If DbGPHist.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If

    End Sub

    Private Sub DbGPHist_FormatText(sender As Object, e As FormatTextEventArgs) Handles DbGPHist.FormatText

        ' Column 9 displays the 1-based row position instead of its bound value, for example row 0
        ' shows "1".
        If e.ColIndex = 9 Then
            e.Value = CStr(e.Row + 1)
        End If

    End Sub

    Private Sub BtnDetail_Click(sender As Object, e As EventArgs) Handles BtnDetail.Click

        Dim Frm As PartDetWOInv
        Dim nTrID As Long
        Dim nInv As String

        ' A negative bookmark means no current row, so there is nothing to open.
        If DbGPHist.Bookmark < 0 Then Exit Sub
        If Not ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") Then Exit Sub

        ' Val returns 0 for an empty or non-numeric cell, which the check below rejects.
        nTrID = Val(DbGPHist(DbGPHist.Bookmark, 10).ToString)               'invtrns primary key ID
        If nTrID <= 0 Then
            MsgBox("No Direct Transfer from Parts Purchase to Work Order on file", MsgBoxStyle.Information, "Direct Transfer Validation")
            Exit Sub
        End If

        nInv = DbGPHist(DbGPHist.Bookmark, 0).ToString               'invcode to use if valid trans or no trans

        Frm = New PartDetWOInv(nInv.ToString, nTrID)
        ' Shown modally, so the dialog is disposed only after the user closes it.
        Frm.ShowDialog(Me)
        Frm.Dispose()

    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was shown as a dialog.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
