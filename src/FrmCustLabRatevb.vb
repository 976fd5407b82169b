Option Compare Text
Imports VistaDB.Provider
''' <summary>
''' Global > Update Customer Labour Rates: sets the labour rates kept on the customer records
''' (LABRATE, LABRATE2, LABRATE3 and FLEETLABRATE, the rates CustEdit edits one customer at a time)
''' for every customer, or for one customer code. Only the rates that are ticked are changed; a
''' rate of 0 makes the customers fall back to the system default rates. The customer counterpart
''' of ChpPartsPrice.
''' </summary>
Public Class FrmCustLabRatevb

    ''' <summary>
    ''' The picked code comes back through SysVar.iStrData, which is set to a space before the
    ''' dialog opens; the text box changes only when the dialog returns OK, so Cancel leaves it as
    ''' it was.
    ''' </summary>
    Private Sub LookCustomer()
        SysVar.iStrData = " "
        Dim look As New LookCust(TxtCustCode.Text.ToString, "CUSTID")
        If look.ShowDialog() = DialogResult.OK Then
            TxtCustCode.Text = SysVar.iStrData.ToString.Trim
        End If
        look.Dispose()
    End Sub

    Private Sub FrmCustLabRatevb_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ToolTip.SetToolTip(TxtCustCode, "Enter Customer Code. Leave Blank for all Customers. Press F5 or Double Click to Browse Customer File")
        ToolTip.SetToolTip(BtnProceed, "Proceed and change the Labour Rates ticked")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Update Customer Labour Rates Screen")
        ' Only the captions change for the US spelling; the column names used in the update stay
        ' the same.
        If SysFunc.RetIsItUS() Then
            Me.Text = "Update Customer Labor Rates"
            ChkLabRate.Text = "Regular Labor Rate (Per/Hour):"
            ChkLabRate2.Text = "2nd Labor Rate (Per/Hour):"
            ChkLabRate3.Text = "3rd Labor Rate (Per/Hour):"
            ChkFleetLabRate.Text = "Fleet Labor Rate (Per/Hour):"
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub FrmCustLabRatevb_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Enter moves to the next control like Tab does, and SuppressKeyPress keeps the key from
        ' reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub TxtCustCode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtCustCode.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    Private Sub TxtCustCode_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtCustCode.DoubleClick
        LookCustomer()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form and writes nothing.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnProceed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnProceed.Click
        Dim cSet As String = ""
        ' Each key is both the CUSTOMER column and its parameter name, and the list follows the
        ' order of the ticks: LABRATE, LABRATE2, LABRATE3, FLEETLABRATE.
        Dim aRates As New List(Of KeyValuePair(Of String, Double))
        If ChkLabRate.Checked Then aRates.Add(New KeyValuePair(Of String, Double)("LABRATE", CDbl(NumLabRate.Value)))
        If ChkLabRate2.Checked Then aRates.Add(New KeyValuePair(Of String, Double)("LABRATE2", CDbl(NumLabRate2.Value)))
        If ChkLabRate3.Checked Then aRates.Add(New KeyValuePair(Of String, Double)("LABRATE3", CDbl(NumLabRate3.Value)))
        If ChkFleetLabRate.Checked Then aRates.Add(New KeyValuePair(Of String, Double)("FLEETLABRATE", CDbl(NumFleetLabRate.Value)))
        ' With nothing ticked there would be no SET clause and the UPDATE would not be valid SQL,
        ' so the method stops here.
        If aRates.Count = 0 Then
            MsgBox("Tick the Rates to change.", MsgBoxStyle.Critical, "Update Customer Labour Rates")
            Exit Sub
        End If
        ' A blank code means all customers. The existence check pads the code to 20 characters
        ' with FillInSpace, the same way the @CUST_ID parameter is filled below, so the check and
        ' the WHERE clause look for the same key.
        Dim cCust As String = TxtCustCode.Text.Trim.ToUpper
        If cCust.Length > 0 AndAlso Not DBFOpen.CheckIfRecordExists("CUSTOMER", "CUST_ID", "", "", SysFunc.FillInSpace(cCust, 20), "", "") Then
            MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
            Exit Sub
        End If
        ' IIf returns Object, hence the ToString. Any answer but Yes leaves before anything is
        ' written.
        If MsgBox("Change the Labour Rates ticked on " & IIf(cCust.Length > 0, "Customer " & cCust, "ALL Customers").ToString & "?", MsgBoxStyle.YesNo, "Update Customer Labour Rates") <> MsgBoxResult.Yes Then Exit Sub

        For Each kv As KeyValuePair(Of String, Double) In aRates
            ' The separator goes in only after the first pair, so ticking LABRATE and FLEETLABRATE
            ' gives "LABRATE = @LABRATE, FLEETLABRATE = @FLEETLABRATE".
            cSet = cSet & IIf(cSet.Length > 0, ", ", "").ToString & kv.Key & " = @" & kv.Key
        Next
        ' Both buttons stay disabled while the update runs and are enabled again after it, whether
        ' it succeeded or failed.
        BtnProceed.Enabled = False
        BtnExit.Enabled = False
        Cursor.Current = Cursors.WaitCursor
        Dim frmStat As New FrmStatus()
        frmStat.Show("Updating Customer Labour Rates.... Please wait.....")
        Dim nRows As Integer = 0
        Try
            Dim Da As New VistaDBDataAdapter
            ' Without a customer code there is no WHERE clause, so this one statement changes
            ' every CUSTOMER row. The adapter only holds the command, which is run directly below.
            Da.UpdateCommand = New VistaDBCommand("UPDATE CUSTOMER SET " & cSet & IIf(cCust.Length > 0, " WHERE CUST_ID = @CUST_ID", "").ToString, SysVar.TConn)
            For Each kv As KeyValuePair(Of String, Double) In aRates
                ' Each rate is rounded to 2 decimals, so 95.456 is stored as 95.46.
                Da.UpdateCommand.Parameters.AddWithValue("@" & kv.Key, Math.Round(kv.Value, 2))
            Next
            If cCust.Length > 0 Then Da.UpdateCommand.Parameters.AddWithValue("@CUST_ID", SysFunc.FillInSpace(cCust, 20))
            ' nRows is the number of rows the UPDATE changed. If an exception is raised it stays
            ' 0, and the message at the end then reports 0 records.
            nRows = Da.UpdateCommand.ExecuteNonQuery()
            Da.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
        End Try
        frmStat.Dispose()
        Cursor.Current = Cursors.Default
        BtnProceed.Enabled = True
        BtnExit.Enabled = True
        MsgBox("Labour Rates changed on " & nRows & " Customer record(s).", MsgBoxStyle.Information, "Update Customer Labour Rates")
    End Sub
End Class
