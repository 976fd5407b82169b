' Shows the CCNUM credit card number records in a TrueDBGrid, sorted by CCNUMBER. The records load
' when the form opens and again from the browse button. Two flags carry state between grid events.
' lColChg is set by column moves or resizes, and on close it triggers a prompt to save the layout.
' lDClick records whether the last mouse-up landed on data, so that a double-click there closes
' the form. Enter in the grid closes the form, and elsewhere Enter acts as Tab.
Imports C1.Win.C1TrueDBGrid
Public Class CCard
    Dim lDClick As Boolean
    Dim lColChg As Boolean

    Private Sub OpenDatabases()

        Dim trying As Boolean = True
        Dim SqlAdapter As VistaDB.Provider.VistaDBDataAdapter
        Dim CCCstDataset As New DataSet

        ' Repeats until the fill and binding both succeed; each failure shows the error and lets
        ' the user retry or cancel, so the loop ends on a successful load or a cancel.
        Do While trying = True
            Try
                Dim strSelectCmd = "SELECT * FROM CCNUM ORDER BY CCNUMBER"
                ' Only the command is in the Using block, so the shared connection stays open
                ' after each attempt.
                Dim SqlConnection As VistaDB.Provider.VistaDBConnection = SysVar.TConn
                Using SqlCommand As New VistaDB.Provider.VistaDBCommand(strSelectCmd, SqlConnection)

                SqlAdapter = New VistaDB.Provider.VistaDBDataAdapter
                SqlAdapter.SelectCommand = SqlCommand

                SqlAdapter.Fill(CCCstDataset, "CCNUM")
                Me.DbGCCNum.SetDataBinding(CCCstDataset, "CCNUM", True)

                trying = False

                End Using
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Credit Card Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    trying = False
                End If
            Finally
                ' Runs after every attempt, whether it succeeded or failed; the filled dataset
                ' stays bound to the grid after its adapter is disposed.
                If SqlAdapter IsNot Nothing Then SqlAdapter.Dispose()
            End Try
        Loop

    End Sub
    Private Sub CCard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                ' The CCNUM key passed next is the same one Load checks with ExistGridLayout
                ' before loading a layout file.
                Me.DbGCCNum.SaveLayout(SysFunc.ReturnUserDataPath.ToString & "CCNum.txt")
                SysFunc.SaveGridLayOut("CCNUM")
            End If
        End If

        lDClick = False
        lColChg = False

        GC.Collect()
    End Sub
    Private Sub CCard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview is on, so Enter anywhere on the form outside the grid moves focus like Tab.
        If e.KeyCode = Keys.Enter AndAlso Not Me.DbGCCNum.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub CCard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Card Number Screen")
        Me.ToolTip.SetToolTip(Me.BtnBrowse, "View All Credit Card Number Records")

        lDClick = False
        lColChg = False

        If SysFunc.ExistGridLayout("CCNUM") = True Then
            ' The saved layout is applied before OpenDatabases binds the data.
            Me.DbGCCNum.LoadLayout(SysFunc.ReturnUserDataPath.ToString & "CCNUM.txt")
        End If

        OpenDatabases()

        Me.DbGCCNum.FilterBar = True
        SysFunc.SetFilterEscapeChar(Me.DbGCCNum)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        OpenDatabases()
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' When the form is shown modally, setting DialogResult closes it, which runs FormClosing
        ' and its layout prompt.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DbGCCNum_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGCCNum.ColMove
        lColChg = True
    End Sub

    Private Sub DbGCCNum_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGCCNum.ColResize
        lColChg = True
    End Sub

    Private Sub DbGCCNum_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGCCNum.DoubleClick
        ' MouseUp fires before DoubleClick, so a double-click on a data row closes the form, while
        ' one on a header or the filter bar does not.
        If lDClick = True Then
            BtnExit_Click(sender, e)
        End If

        ' Cleared every time, so each later double-click needs a fresh mouse-up on the data area.
        lDClick = False
    End Sub

    Private Sub DbGCCNum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGCCNum.KeyDown
        ' The form's KeyDown skips Enter while the grid has focus, so this handler alone decides
        ' that Enter here closes the form.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            e.Handled = True
            BtnExit_Click(sender, e)
        End If
    End Sub

    Private Sub DbGCCNum_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGCCNum.MouseUp
        If Me.DbGCCNum.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub DbGCCNum_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGCCNum.FormatText

        If e.ColIndex = 6 Then
            ' Column 6 shows a 1-based row number: display row 0 is shown as "1".
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

End Class
