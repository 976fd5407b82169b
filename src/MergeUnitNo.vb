Option Compare Text
Imports VistaDB.Provider
''' <summary>
''' Merges one of a customer's vehicles into another of the same customer: everything recorded
''' under the FROM unit number (invoices, estimates, work orders, decals, documents, owners,
''' maintenance schedules, appointments) moves to the TO unit, and the FROM vehicle is removed from
''' TRUCK. The vehicle counterpart of MergeCust.
''' </summary>
Public Class MergeUnitNo

    ''' <summary>
    ''' Seeds the lookup dialog with the current code and reads the pick back from SysVar.iStrData.
    ''' That value is reset to a single space first, so a code left there by an earlier lookup is
    ''' not read back; after Trim the space becomes an empty code.
    ''' </summary>
    Private Sub LookCustomer()
        SysVar.iStrData = " "
        Dim look As New LookCust(TxtCustCode.Text.ToString, "CUSTID")
        If look.ShowDialog() = DialogResult.OK Then
            TxtCustCode.Text = SysVar.iStrData.ToString.Trim
            ' CUST_ID is matched padded to 20 characters, as in TxtCustCode_Validating, so a code
            ' like ABC is looked up as ABC plus 17 spaces.
            LblCustName.Text = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", SysFunc.FillInSpace(TxtCustCode.Text.Trim, 20), "COMPANY", "").ToString.Trim
        End If
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
        ' here.
        look.Dispose()
    End Sub

    ''' <summary>
    ''' The TRUCKID of the customer's vehicle with this unit number, 0 when there is none.
    ''' </summary>
    Private Function FindTruckId(ByVal cCust As String, ByVal cUnit As String) As Int64
        ' BtnMerge_Click resolves both units through this before any table is changed, and treats
        ' 0 as not on file for either unit.
        Return DBFOpen.ValidateCustomerVehicle(cCust, "", "", "", "", cUnit)
    End Function

    Private Sub MergeUnitNo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ToolTip.SetToolTip(TxtCustCode, "Customer Code of the Vehicles. Press F5 or Double Click to Browse Customer File")
        ToolTip.SetToolTip(TxtFromUnit, "Vehicle Unit Number to Merge From. This vehicle is removed")
        ToolTip.SetToolTip(TxtToUnit, "Vehicle Unit Number to Merge To")
        ToolTip.SetToolTip(BtnMerge, "Merge FROM Unit Number to TO Unit Number")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Merge Vehicle Unit Numbers")
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub MergeUnitNo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter behaves like Tab, moving to the next control; suppressing the key press keeps
            ' the Enter itself from reaching the focused control.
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

    Private Sub TxtCustCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCustCode.Validating
        ' The label is cleared first so a blank or rejected code never leaves the previous
        ' customer's name showing. A blank code passes validation here; BtnMerge_Click rejects it
        ' later.
        LblCustName.Text = ""
        If TxtCustCode.Text.Trim.Length = 0 Then Exit Sub
        Dim cName As String = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", SysFunc.FillInSpace(TxtCustCode.Text.Trim.ToUpper, 20), "COMPANY", "").ToString.Trim
        If cName.Length > 0 Then
            LblCustName.Text = cName
        Else
            MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
            TxtCustCode.Clear()
            ' Cancelling keeps focus in the now cleared box, so the user cannot move on with an
            ' unknown code.
            e.Cancel = True
        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnMerge_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnMerge.Click
        Dim cCust As String = TxtCustCode.Text.Trim.ToUpper
        Dim cFrom As String = TxtFromUnit.Text.Trim.ToUpper
        Dim cTo As String = TxtToUnit.Text.Trim.ToUpper
        ' All three values are trimmed and upper-cased; Option Compare Text also makes the
        ' equality test below case-insensitive.
        If cCust.Length = 0 OrElse cFrom.Length = 0 OrElse cTo.Length = 0 Then
            MsgBox("Customer Code, From and To Unit Numbers are all needed.", MsgBoxStyle.Critical, "Merge Vehicle Unit Numbers")
            Exit Sub
        End If
        If cFrom = cTo Then
            MsgBox("Merge FROM and TO Unit Numbers CANNOT be Same", MsgBoxStyle.Critical, "Merge Vehicle Unit Numbers")
            Exit Sub
        End If
        ' Both ids are found before anything is written, so a missing unit ends the merge with no
        ' table changed.
        Dim nFromId As Int64 = FindTruckId(cCust, cFrom)
        Dim nToId As Int64 = FindTruckId(cCust, cTo)
        If nFromId = 0 Then
            MsgBox("FROM Unit Number NOT on File for this Customer.", MsgBoxStyle.Critical, "Merge Vehicle Unit Numbers")
            Exit Sub
        End If
        If nToId = 0 Then
            MsgBox("TO Unit Number NOT on File for this Customer.", MsgBoxStyle.Critical, "Merge Vehicle Unit Numbers")
            Exit Sub
        End If
        If MsgBox("Cannot Reverse this procedure.  Please Backup Data before proceeding. Merge Unit Numbers?", MsgBoxStyle.YesNo, "Merge Vehicle Unit Numbers") <> MsgBoxResult.Yes Then Exit Sub

        LblMsg.Visible = True
        LblMsg.Text = "Processing Vehicle Records...." : LblMsg.Refresh()
        Cursor.Current = Cursors.WaitCursor
        ' Both buttons stay disabled while the updates run, so the merge cannot be started twice
        ' or the form closed part way; they are re-enabled after the Try whether it succeeded or
        ' failed.
        BtnMerge.Enabled = False
        BtnExit.Enabled = False

        ' Text keys are padded to their column widths, 20 for the customer and 15 for unit
        ' numbers, and passed through PrepareStr before going into the SQL text; the truck ids are
        ' numbers and are concatenated as they are.
        Dim sCust As String = SysFunc.PrepareStr(SysFunc.FillInSpace(cCust, 20))
        Dim sFrom As String = SysFunc.PrepareStr(SysFunc.FillInSpace(cFrom, 15))
        Dim sTo As String = SysFunc.PrepareStr(SysFunc.FillInSpace(cTo, 15))
        ' Declared outside the Try so the Catch can show the statement that failed.
        Dim iSql As String = ""
        Try
            Dim tDa As New VistaDBDataAdapter()
            ' Records linked by vehicle id.
            For Each cTable As String In New String() {"INVOICE", "ESTIMATE", "WORDER", "DECINV", "DECAL", "TRDOC", "TROWN", "MAINTSCH"}
                ' Every row pointing at the FROM TRUCKID is moved to the TO id; no customer filter
                ' is used because the id already names a single TRUCK row.
                iSql = "UPDATE " & cTable & " SET TRUCKID = " & nToId & " WHERE TRUCKID = " & nFromId
                tDa.UpdateCommand = New VistaDBCommand(iSql, SysVar.TConn) : tDa.UpdateCommand.ExecuteNonQuery()
            Next
            ' Records that carry the unit number itself.
            For Each cTable As String In New String() {"INVOICE", "ESTIMATE", "WORDER", "DECINV", "DECAL", "SCHED"}
                ' This pass is limited to this customer's rows. The five tables shared with the
                ' first pass get both columns rewritten, TRDOC, TROWN and MAINTSCH only the id,
                ' and SCHED only the unit text.
                iSql = "UPDATE " & cTable & " SET UNITNO = " & sTo & " WHERE CUST_ID = " & sCust & " AND UNITNO = " & sFrom
                tDa.UpdateCommand = New VistaDBCommand(iSql, SysVar.TConn) : tDa.UpdateCommand.ExecuteNonQuery()
            Next
            tDa.Dispose()
            ' The FROM vehicle is deleted only after every UPDATE has run; an error in any of them
            ' jumps to the Catch and the TRUCK row is left in place.
            DBFOpen.DeleteInt64RecordFromTable("TRUCK", "TRUCKID", nFromId)
            MsgBox("Vehicle Unit Number Merge Complete.", MsgBoxStyle.OkOnly, "Merge Vehicle Unit Numbers")
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & iSql, MsgBoxStyle.Critical, "Vehicle Database Connection - SQL Error")
        End Try

        BtnMerge.Enabled = True
        BtnExit.Enabled = True
        LblMsg.Visible = False
        Cursor.Current = Cursors.Default
        GC.Collect()
    End Sub
End Class
