Option Compare Text
Imports VistaDB.DDA
Imports VistaDB.Provider
''' <summary>
''' Technicians' hours booked against an invoice or a work order (EMPHOURS). Opened from a labour
''' line (nDetId > 0: the hours of that line, new entries default to its hours and description)
''' or from the invoice / work order menu (nDetId = 0: all hours of the document). Hours are
''' added to the invoice when nInvoice > 0, otherwise to the work order nWONum; FrmWO moves a work
''' order's hours to its invoice when the order is invoiced. VIEW mode only lists them.
''' </summary>
Public Class EmpHours
    ''' <summary>
    ''' The document keys are fixed for the form's life. When nInvoice &gt; 0 it takes precedence
    ''' over nWONum in WhereClause and in the caption, but a save stores all three keys exactly as
    ''' they were passed in.
    ''' </summary>
    Private ReadOnly nInvoice As Int64
    Private ReadOnly nDetId As Int64
    Private ReadOnly nWONum As Int64
    Private ReadOnly cMode As String
    Private ReadOnly lLineNew As Boolean
    ''' <summary>
    ''' nLineHours and cLineDesc only seed a new entry and the caption. LoadEmpHoursRec clamps
    ''' negative hours to 0, so a line of -2 hours starts a new entry at 0.
    ''' </summary>
    Private ReadOnly nLineHours As Double
    Private ReadOnly cLineDesc As String

    ''' <summary>
    ''' Holds the id of the entry shown in the detail fields, or 0 when the grid is empty.
    ''' LoadEmpHoursRec and the edit path of BtnSave_Click both look the record up by this id.
    ''' </summary>
    Private nEHID As Int64
    ''' <summary>
    ''' When True, LoadEmpHoursRec shows blank defaults and BtnSave_Click inserts a record instead
    ''' of finding and locking one. Add sets it; Cancel, Edit and a finished save clear it.
    ''' </summary>
    Private lNewRec As Boolean
    ''' <summary>
    ''' Set on MouseUp only when the pointer is over the grid's data area, so a double click on a
    ''' header or scroll bar does not start an edit.
    ''' </summary>
    Private lDClick As Boolean
    ''' <summary>
    ''' Direct table handle, opened in Load and closed in FormClosing. It is used to read the
    ''' selected entry and to write saves, while the grid shows a separate SQL snapshot.
    ''' </summary>
    Private THOURSTable As IVistaDBTable

    ''' <summary>
    ''' cM is "ADD", "EDIT" or "VIEW"; lNew tells that the labour line itself is still being added.
    ''' nHrs and cDesc are the labour line's hours and description.
    ''' </summary>
    Public Sub New(ByVal nInv As Int64, ByVal nDet As Int64, ByVal cM As String, ByVal lNew As Boolean,
                   ByVal nHrs As Double, ByVal cDesc As String, ByVal nWO As Int64)
        InitializeComponent()
        nInvoice = nInv
        nDetId = nDet
        ' Trimmed and upper-cased so that the "VIEW" tests in BtnSet and Load match however the
        ' caller wrote the mode.
        cMode = cM.ToString.Trim.ToUpper
        lLineNew = lNew
        nLineHours = nHrs
        cLineDesc = cDesc.ToString.Trim
        nWONum = nWO
    End Sub

    ''' <summary>
    ''' Builds the filter that selects this form's rows. With nInvoice 0, nWONum 1234 and nDetId 7
    ''' it gives " WHERE ORDERNUM = 1234 AND DETID = 7"; with nInvoice 500 the work order number is
    ''' ignored.
    ''' </summary>
    Private Function WhereClause() As String
        Dim cWhere As String
        If nInvoice > 0 Then
            cWhere = " WHERE INVOICE = " & nInvoice
        Else
            cWhere = " WHERE ORDERNUM = " & nWONum
        End If
        ' When nDetId is 0 the filter stays at document level, so the hours of every line are
        ' listed.
        If nDetId > 0 Then cWhere = cWhere & " AND DETID = " & nDetId
        Return cWhere
    End Function

    ''' <summary>
    ''' EHID is column 6; every handler reads the record id there.
    ''' </summary>
    Private Sub OpenDatabases()
        ' If the query fails, a message is shown and the grid keeps its previous binding; the
        ' bookmark check below still runs.
        Try
            Dim Da As New VistaDBDataAdapter
            ' The secondary sort on EHID gives entries with the same date a stable order.
            Da.SelectCommand = New VistaDBCommand("SELECT EMPID, HOURDATE, HOURS, RATE, TOTAL, SERVICEDESC, EHID FROM EMPHOURS" &
                                                  WhereClause() & " ORDER BY HOURDATE, EHID", SysVar.TConn)
            Dim Ds As New DataSet
            Da.Fill(Ds, "EMPHOURS")
            ' Each call binds a fresh DataSet, so after a save or delete the grid is reread from
            ' the table rather than patched in place.
            DbGEmpHours.SetDataBinding(Ds, "EMPHOURS", True)
            Da.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Technicians Hours Database Connection - SQL Error")
        End Try
        ' After rebinding, the grid's current row decides which entry the detail fields show; a
        ' negative bookmark means there are no rows.
        If DbGEmpHours.Bookmark >= 0 Then
            nEHID = CLng(Val(DbGEmpHours(DbGEmpHours.Bookmark, 6)))
        Else
            nEHID = 0
        End If
        LoadEmpHoursRec()
    End Sub

    Private Sub LoadEmpHoursRec()
        ' A new entry starts from the labour line's hours and description, with today's date and a
        ' zero rate and total.
        If lNewRec Then
            TxtEmpId.Clear()
            LblEmpName.Text = ""
            DtpHourDate.Value = Now.Date
            NumHours.Value = CDec(Math.Max(0, nLineHours))
            NumRate.Value = 0
            NumTotal.Value = 0
            TxtServiceDesc.Text = cLineDesc
            Exit Sub
        End If
        ' An id of 0 skips the Find entirely. Find positions THOURSTable on the EMPHOURS_EHID
        ' index entry that BtnSave_Click later edits.
        If nEHID > 0 AndAlso THOURSTable.Find("EHID:" & nEHID, "EMPHOURS_EHID", False, False) Then
            TxtEmpId.Text = DBFOpen.GetStrData(THOURSTable, "EmpId").ToString.Trim
            LblEmpName.Text = DBFOpen.ReturnEmployeeFIrstLastName(SysFunc.FillInSpace(TxtEmpId.Text, 20)).ToString.Trim
            DtpHourDate.Value = DBFOpen.GetDateData(THOURSTable, "HourDate")
            NumHours.Value = CDec(DBFOpen.GetDoubleData(THOURSTable, "Hours"))
            NumRate.Value = CDec(DBFOpen.GetDoubleData(THOURSTable, "Rate"))
            NumTotal.Value = CDec(DBFOpen.GetDoubleData(THOURSTable, "Total"))
            TxtServiceDesc.Text = DBFOpen.GetStrData(THOURSTable, "ServiceDesc").ToString.Trim
        Else
            TxtEmpId.Clear()
            LblEmpName.Text = ""
            DtpHourDate.Value = Now.Date
            NumHours.Value = 0
            NumRate.Value = 0
            NumTotal.Value = 0
            TxtServiceDesc.Clear()
        End If
    End Sub

    ''' <summary>
    ''' True puts the entry fields in edit; in VIEW mode the add, edit and delete buttons stay off.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        ' Example: with cMode "VIEW" and lSet False, Add, Edit and Delete are off while Exit and
        ' the grid stay on.
        Dim lWrite As Boolean = (cMode <> "VIEW")
        BtnAdd.Enabled = lWrite And Not lSet
        BtnEdit.Enabled = lWrite And Not lSet
        BtnDel.Enabled = lWrite And Not lSet
        BtnExit.Enabled = Not lSet
        ' The grid is disabled during an edit, so RowColChange cannot reload the fields or move
        ' nEHID under unsaved input.
        DbGEmpHours.Enabled = Not lSet
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet
        TxtEmpId.Enabled = lSet
        DtpHourDate.Enabled = lSet
        NumHours.Enabled = lSet
        NumRate.Enabled = lSet
        NumTotal.Enabled = lSet
        TxtServiceDesc.Enabled = lSet
    End Sub

    Private Sub LookEmployee()
        ' The chosen id is read from SysVar.iStrData after OK, so the value is reset first to keep
        ' an earlier value from being taken.
        SysVar.iStrData = " "
        Dim izEmp As New LookEmp(TxtEmpId.Text.ToString)
        If izEmp.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtEmpId.Text = SysVar.iStrData.ToString.Trim
            ' Validating at once fills the name and, if the rate is 0, the default rate.
            ValidateEmployee()
        End If
        izEmp.Dispose()
    End Sub

    ''' <summary>
    ''' A known employee fills the name and, while the rate is still 0, the employee's HOURRATE.
    ''' </summary>
    Private Function ValidateEmployee() As Boolean
        ' The id is trimmed, upper-cased and passed through FillInSpace with 20 for the STAFF
        ' lookups; a save stores the trimmed, upper-cased text.
        Dim cEmp As String = SysFunc.FillInSpace(TxtEmpId.Text.ToString.Trim.ToUpper, 20)
        LblEmpName.Text = ""
        ' An empty id clears the name and returns False, which blocks BtnSave_Click.
        If TxtEmpId.Text.Trim.Length = 0 Then Return False
        If Not DBFOpen.CheckIfRecordExists("STAFF", "ID", "", "", cEmp, "", "") Then
            MsgBox("Employee (Technician) ID not on File.", MsgBoxStyle.Critical, "Validate Employee ID")
            Return False
        End If
        LblEmpName.Text = DBFOpen.ReturnEmployeeFIrstLastName(cEmp).ToString.Trim
        ' Only a zero rate is replaced, so a rate that was typed or loaded survives a change of
        ' technician. A negative HOURRATE becomes 0.
        If NumRate.Value = 0 Then
            NumRate.Value = CDec(Math.Max(0, DBFOpen.ReturnDoubleFromStringSch("STAFF", "ID", cEmp, "HOURRATE")))
            TotalLine()
        End If
        Return True
    End Function

    Private Sub TotalLine()
        ' Example: 2.5 hours at 38.40 gives 96.00, and 1.333 × 10 gives 13.33. A save recalculates
        ' this value, so a typed total is overwritten.
        NumTotal.Value = CDec(Math.Round(CDbl(NumHours.Value) * CDbl(NumRate.Value), 2))
    End Sub

    Private Sub EmpHours_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnAdd, "Add Technician Hours")
        ToolTip.SetToolTip(BtnEdit, "Edit Technician Hours Selected")
        ToolTip.SetToolTip(BtnDel, "Delete Technician Hours Selected")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Technicians Hours Screen")
        ToolTip.SetToolTip(TxtEmpId, "Enter Employee (Technician) ID. Press F5 or Double Click to Browse Employee Table")
        ' The table must be open before OpenDatabases, because LoadEmpHoursRec calls Find on it.
        THOURSTable = DBFOpen.OpenOneFile("EMPHOURS")
        If nInvoice > 0 Then
            LblDoc.Text = "Invoice: " & nInvoice
        Else
            LblDoc.Text = "Work Order: " & nWONum
        End If
        If nDetId > 0 Then LblDoc.Text = LblDoc.Text & "   " & cLineDesc
        lNewRec = False
        ' The form starts in browse mode; the lines below may switch to a new entry.
        BtnSet(False)
        OpenDatabases()
        ' Opened from a labour line being added, with no hours booked yet: start a new entry.
        If lLineNew AndAlso cMode <> "VIEW" AndAlso DbGEmpHours.Bookmark < 0 Then
            BtnAdd_Click(sender, e)
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub EmpHours_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the table handle opened in Load; BtnExit reaches this handler by closing the
        ' form.
        THOURSTable.Close()
        THOURSTable.Dispose()
        GC.Collect()
    End Sub

    Private Sub EmpHours_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Enter moves to the next field like Tab, except in the description, where the key is left
        ' to that box.
        If e.KeyCode = Keys.Enter AndAlso Not TxtServiceDesc.Focused Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAdd.Click
        ' Write access to INVOICE_MAINTENANCE gates add, edit and delete; without it the form
        ' stays in browse mode.
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") Then
            lNewRec = True
            LoadEmpHoursRec()
            BtnSet(True)
            TxtEmpId.Focus()
        End If
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEdit.Click
        If DbGEmpHours.Bookmark < 0 Then Exit Sub
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") Then
            ' The id is re-read from the grid so the edit always targets the highlighted row.
            nEHID = CLng(Val(DbGEmpHours(DbGEmpHours.Bookmark, 6)))
            lNewRec = False
            LoadEmpHoursRec()
            BtnSet(True)
            NumHours.Focus()
        End If
    End Sub

    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDel.Click
        If DbGEmpHours.Bookmark < 0 Then Exit Sub
        If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "W") Then
            If MsgBox("Delete Technician Hours Record Selected?", MsgBoxStyle.YesNo, "Delete Technician Hours") = MsgBoxResult.Yes Then
                ' The entry is deleted by the id in the selected grid row; OpenDatabases then
                ' rereads the list and picks the new current row.
                DBFOpen.DeleteInt64RecordFromTable("EMPHOURS", "EHID", CLng(Val(DbGEmpHours(DbGEmpHours.Bookmark, 6))))
                OpenDatabases()
            End If
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCancel.Click
        ' Cancel writes nothing and reloads the fields from the stored record for nEHID.
        lNewRec = False
        LoadEmpHoursRec()
        BtnSet(False)
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        ' The employee is checked first, which can also fill a zero rate before TotalLine computes
        ' the total.
        If Not ValidateEmployee() Then
            TxtEmpId.Focus()
            Exit Sub
        End If
        TotalLine()
        If lNewRec Then
            ' A new record gets its id from ReturnNextInt64Id and has all three document keys
            ' written. An edit must pass both Find and LockRecord before any field is put.
            nEHID = SysFunc.ReturnNextInt64Id("EMPHOURS", "EHID")
            THOURSTable.Insert()
            THOURSTable.PutInt64("EHId", nEHID)
            THOURSTable.PutInt64("DetId", nDetId)
            THOURSTable.PutInt64("Invoice", nInvoice)
            THOURSTable.PutInt64("OrderNum", nWONum)
        Else
            If Not THOURSTable.Find("EHID:" & nEHID, "EMPHOURS_EHID", False, False) OrElse
               Not DBFOpen.LockRecord(THOURSTable, "Technicians Labour Hours Record") Then
                MsgBox("Technicians Labour Hours record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Technicians Hours")
                Exit Sub
            End If
        End If
        ' Both paths share these puts and the Post; UserId and ChgDate record who saved and when.
        THOURSTable.PutString("EmpId", TxtEmpId.Text.ToString.Trim.ToUpper)
        THOURSTable.PutDateTime("HourDate", DtpHourDate.Value.Date)
        THOURSTable.PutDouble("Hours", CDbl(NumHours.Value))
        THOURSTable.PutDouble("Rate", CDbl(NumRate.Value))
        THOURSTable.PutDouble("Total", CDbl(NumTotal.Value))
        THOURSTable.PutString("ServiceDesc", TxtServiceDesc.Text.ToString.Trim)
        THOURSTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        THOURSTable.PutDateTime("ChgDate", Now)
        THOURSTable.Post()
        ' Releases the row by the current row's id after Post.
        THOURSTable.Unlock(THOURSTable.CurrentRow.RowId)
        lNewRec = False
        BtnSet(False)
        ' After an add, nEHID holds the new id until OpenDatabases resets it from the grid's
        ' selection.
        OpenDatabases()
    End Sub

    Private Sub TxtEmpId_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtEmpId.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookEmployee()
        End If
    End Sub

    Private Sub TxtEmpId_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtEmpId.DoubleClick
        LookEmployee()
    End Sub

    Private Sub TxtEmpId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtEmpId.Validating
        ' An empty id is allowed while typing and is only rejected at save. e.Cancel is never set,
        ' so focus moves on even after an error message.
        If TxtEmpId.Text.Trim.Length > 0 Then ValidateEmployee()
    End Sub

    ''' <summary>
    ''' One handler serves both hours and rate, so the total follows either change.
    ''' </summary>
    Private Sub NumHours_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles NumHours.Validating, NumRate.Validating
        TotalLine()
    End Sub

    Private Sub DbGEmpHours_RowColChange(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGEmpHours.RowColChange
        ' Keeps nEHID and the detail fields in step with the grid selection.
        If DbGEmpHours.Bookmark >= 0 Then
            nEHID = CLng(Val(DbGEmpHours(DbGEmpHours.Bookmark, 6)))
        Else
            nEHID = 0
        End If
        LoadEmpHoursRec()
    End Sub

    Private Sub DbGEmpHours_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DbGEmpHours.DoubleClick
        ' Opens an edit only when the last mouse-up was on the data area and Edit is enabled; the
        ' flag is cleared afterwards either way.
        If lDClick AndAlso BtnEdit.Enabled Then BtnEdit_Click(sender, e)
        lDClick = False
    End Sub

    Private Sub DbGEmpHours_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DbGEmpHours.MouseUp
        lDClick = (DbGEmpHours.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea)
    End Sub
End Class
