' Shows the purchase receipts of one part, read from INADJ for dates on or after a chosen date (90
' days back by default), in a grid with a running quantity total. The constructor stores the part
' number, and Load passes it through FillInSpace before the first OpenDatabases call. Each
' Validating of the date control reruns the query into a new DataSet. In the grid, a double-click
' on the data area or Enter opens print preview. Detail opens the work-order transfer screen for
' the selected row.
Imports VistaDB.Provider
Public Class PartPurchHist
    Dim lDClick As Boolean
    Dim cPartNo As String
    Public Sub New(ByVal cPart As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        cPartNo = cPart.ToString.Trim
    End Sub
    Private Sub OpenDatabases()

        Dim lTryAgain As Boolean = True
        Dim aDapter As VistaDBDataAdapter

        Dim ds As New DataSet
        ' Starts 90 days before today; a value in the date control replaces it.
        Dim dDate As Date = DateAdd(DateInterval.Day, -90, Now.Date)

        If Not C1DFromDate.ValueIsDbNull Then dDate = CDate(C1DFromDate.Text.ToString)

        Dim lTotQty As Int64 = 0
        Dim I As Integer

        Dim fields As String = "ADJID, VENDOR, PARTNO, DATEREC, QTY, COST, PRICE, NOTES, PAYABLEINVOICE, WORDERNUM"

        ' The label is reset to 0 first, so if the user cancels the retry, no stale total from an
        ' earlier query stays on screen.
        LblQty.Text = "Total Quantity Purchased in List: " & CStr(lTotQty)

        Dim SqlCmd1 As String = "SELECT " & fields.ToString & " FROM INADJ WHERE "

        ' The part number goes through PrepareStr and the date through RetDBFromDateFormatTime
        ' before both are joined into the SQL text.
        SqlCmd1 = SqlCmd1.ToString & "PARTNO = " & SysFunc.PrepareStr(cPartNo.ToString) & " AND DATEREC >= '" & SysFunc.RetDBFromDateFormatTime(dDate.Date) & "' AND TYPE = 'IN ' ORDER BY VENDOR, DATEREC"

        ' A failed fill shows the error and offers another try. The total below is shown only
        ' after a fill succeeds, so it always comes from a completed read; Cancel leaves the 0.
        While lTryAgain
            Try
                aDapter = New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDBCommand(SqlCmd1.ToString, SysVar.TConn)
                }
                aDapter.Fill(ds, "INADJ")
                DbGPHist.SetDataBinding(ds, "INADJ", True)

                ' This sums QTY over the rows of the table's DefaultView, which is the set the
                ' grid is bound to.
                For I = 0 To ds.Tables("INADJ").DefaultView.Count - 1
                    lTotQty += ds.Tables("INADJ").DefaultView.Item(I).Item("QTY")
                Next

                lTryAgain = False
                aDapter.Dispose()

            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Parts Purchase Inventory Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End Try
        End While
        LblQty.Text = "Total Quantity Purchased in List: " & CStr(lTotQty)

    End Sub

    Private Sub PartPurchHist_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        lDClick = False
        cPartNo = Nothing

        ' The fields are cleared and a collection is forced as the form closes.
        GC.Collect()
    End Sub

    Private Sub PartPurchHist_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into Tab so it moves focus. Suppressing the key stops the focused
            ' control from also handling Enter.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PartPurchHist_Load(sender As Object, e As EventArgs) Handles Me.Load
        ToolTip.SetToolTip(C1DFromDate, "Enter Purchase date to see purchases from")
        ToolTip.SetToolTip(BtnPrint, "Print List displayed")
        ToolTip.SetToolTip(BtnDetail, "View Parts Purchase and transfer detail")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Part Purchase History Screen")

        lDClick = False
        ' This matches the date control to OpenDatabases' own 90-day default, so the first list
        ' and the shown date agree.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -90, Now.Date)

        cPartNo = SysFunc.FillInSpace(cPartNo.ToString, 20)


        OpenDatabases()

        DbGPHist.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGPHist)
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown modally.
        DialogResult = DialogResult.OK
    End Sub


    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click

        ' A Bookmark below 0 means there is no current row, as in an empty list, so there is
        ' nothing to print.
        If DbGPHist.Bookmark < 0 Then Return

        DbGPHist.PrintInfo.PageSettings.Landscape = True
        DbGPHist.PrintInfo.PageSettings.Margins.Left = 3
        DbGPHist.PrintInfo.PageSettings.Margins.Right = 3
        DbGPHist.PrintInfo.PageSettings.Margins.Top = 3
        DbGPHist.PrintInfo.PageSettings.Margins.Bottom = 3
        DbGPHist.PrintInfo.FillAreaWidth = C1.Win.C1TrueDBGrid.PrintInfo.FillEmptyEnum.ExtendAll
        DbGPHist.PrintInfo.PrintPreview()
    End Sub

    Private Sub DbGPHist_DoubleClick(sender As Object, e As EventArgs) Handles DbGPHist.DoubleClick
        ' MouseUp sets the flag only for a release over the data area, so double-clicks on headers
        ' or the filter bar don't print. It is cleared after every double-click.
        If lDClick Then BtnPrint_Click(sender, e)
        lDClick = False
    End Sub

    Private Sub DbGPHist_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGPHist.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnPrint_Click(sender, e)
        End If
    End Sub

    Private Sub DbGPHist_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGPHist.MouseUp

        If DbGPHist.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If

    End Sub

    Private Sub C1DFromDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1DFromDate.Validating
        OpenDatabases()
    End Sub

    Private Sub DbGPHist_FormatText(sender As Object, e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGPHist.FormatText
        ' Column 9's text is replaced by the 1-based row position, so row 0 shows "1".
        If e.ColIndex = 9 Then e.Value = CStr(e.Row + 1)
    End Sub

    Private Sub BtnDetail_Click(sender As Object, e As EventArgs) Handles BtnDetail.Click
        If DbGPHist.Bookmark < 0 Then Return
        If Not SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "WV") Then Return

        ' Val reads the leading number of column 10. Empty or non-numeric text gives 0, which
        ' leads to the message below.
        Dim lWoNumber As Int64 = CLng(Val(DbGPHist(DbGPHist.Bookmark, 10).ToString))

        If lWoNumber <= 0 Then
            MsgBox("No Direct Transfer from Parts Purchase to Work Order on file", MsgBoxStyle.Information, "Direct Transfer Validation")
            Return
        End If

        ' This local shadows the form's cPartNo field and takes column 0 of the selected row.
        Dim cPartNo As String = DbGPHist(DbGPHist.Bookmark, 0).ToString

        Dim ConInv2 As New PartDetWOInv(cPartNo.ToString, lWoNumber)

        ConInv2.ShowDialog(Me)

        ' The dialog is disposed only after ShowDialog returns, once the user has closed it.
        ConInv2.Dispose()


    End Sub


End Class
