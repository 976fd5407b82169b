' Shows one customer's payments from the CASH table in a filterable grid, newest TRANSNO first.
' The constructor stores the customer code, and Load normalizes it, shows the company name and
' calls LoadData to bind the grid. View and Receipt take the number in column 6 of the current row
' and open a dialog for it. Browse clears the filter text and reloads.
Imports C1.Win.C1TrueDBGrid

Public Class PayHist
    Dim cCustCode As String

    Public Sub New(ByVal cCust As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cCustCode = (cCust.ToString).Trim
    End Sub

    Private Sub LoadData()
        Dim ds As New DataSet
        Dim nTry As Boolean = True

        ' Trimming first lets repeated calls, such as from Browse, start from the bare code
        ' instead of the value FillInSpace already returned.
        cCustCode = (cCustCode.ToString).Trim
        cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Repeats the query after each error message; nTry is cleared once Fill and
        ' SetDataBinding both succeed, or on Cancel.
        Do While nTry
            Dim da As New VistaDB.Provider.VistaDBDataAdapter
            Try
                Dim cSelect As String

                cSelect = "SELECT * FROM CASH WHERE CUST_ID = @CustId ORDER BY TRANSNO DESC"
                da.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSelect, SysVar.TConn)
                ' The code goes in as a parameter, not as part of the SQL text.
                da.SelectCommand.Parameters.AddWithValue("@CustId", cCustCode.ToString)
                da.Fill(ds, "CASH")
                Me.DbGCash.SetDataBinding(ds, "CASH", True)

                nTry = False

            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Receipts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    nTry = False
                End If
            Finally
                ' Each attempt makes its own adapter and command, so both are disposed whether
                ' Fill succeeded or failed.
                da.SelectCommand.Dispose() : da.Dispose()
            End Try
        Loop

        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub PayHist_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cCustCode = Nothing
        GC.Collect()
    End Sub

    Private Sub PayHist_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus as Tab does, so entry advances field by field.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True        ' Turns Off the Beeeep sound
            e.Handled = True
        End If
    End Sub

    Private Sub PayHist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Receipts History screen")
        ToolTip.SetToolTip(BtnView, "Detail List of Payment Selected")
        ToolTip.SetToolTip(BtnReceipt, "Print Receipt Detail for Payment selected.")
        ToolTip.SetToolTip(BtnBrowse, "View All Customer Payments - Remove filters.")

        ' Only this step upper-cases the code. LoadData trims it again but keeps the case.
        cCustCode = (cCustCode.ToString).Trim.ToUpper
        cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)

        ' The label shows the trimmed code, six spaces, then the COMPANY value looked up in
        ' CUSTOMER by CUST_ID.
        LblCompany.Text = (cCustCode.ToString).Trim & "      " & (DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustCode.ToString, "COMPANY", "").ToString).Trim

        LoadData()
        DbGCash.FilterBar = True

        SysFunc.SetFilterEscapeChar(DbGCash)

        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes a form shown modally and returns OK to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReceipt.Click
        ' Bookmark is negative when no row is current, and then nothing opens.
        If Me.DbGCash.Bookmark >= 0 Then
            BtnExit.Enabled = False
            BtnView.Enabled = False
            BtnReceipt.Enabled = False

            ' Val reads the leading number in column 6, so "1045" gives 1045 and non-numeric text
            ' gives 0.
            Dim nRecno As Long = CLng(Val(DbGCash.Item(DbGCash.Bookmark, 6).ToString))
            Dim PrintRec As New PrPayRec(nRecno)
            PrintRec.ShowDialog(Me)
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' before the buttons are enabled again.
            PrintRec.Dispose()

            BtnExit.Enabled = True
            BtnView.Enabled = True
            BtnReceipt.Enabled = True
        End If
    End Sub

    Private Sub BtnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnView.Click
        If Me.DbGCash.Bookmark >= 0 Then
            BtnExit.Enabled = False
            BtnView.Enabled = False
            BtnReceipt.Enabled = False

            Dim nRecno As Long = CLng(Val(DbGCash.Item(DbGCash.Bookmark, 6).ToString))
            Dim Vw As New VPayDet(nRecno)
            Vw.ShowDialog(Me)
            Vw.Dispose()

            BtnExit.Enabled = True
            BtnView.Enabled = True
            BtnReceipt.Enabled = True
        End If
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        ' Clearing the filter text and reloading shows all of this customer's payments again.
        SysFunc.ClearFilterBarText(DbGCash)
        LoadData()
    End Sub

    Private Sub DbGCash_FormatText(ByVal sender As Object, ByVal e As FormatTextEventArgs) Handles DbGCash.FormatText
        ' Column 7 shows a 1-based row number, so row 0 reads "1".
        If e.ColIndex = 7 Then e.Value = CStr(e.Row + 1)
    End Sub

End Class
