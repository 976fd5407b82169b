''' <summary>
''' Shows and maintains the lien or loan holder records kept in the TROWN table for one vehicle of
''' one customer. Two views of the table are used: dsTrOwn is a query result that only feeds the
''' grid, while TTROWNERTable is a direct table handle used to read, insert and update the single
''' record shown in the detail fields. The grid's current row supplies nTrOwnId, and LoadTrOwnRec
''' fills the detail fields from it. BtnSet switches between browse mode and edit mode, and lNewRec
''' tells LoadTrOwnRec and BtnSave whether the edit is an insert. After a save or delete the grid is
''' re-queried, and HighlightRec moves back to the saved record.
''' </summary>
Public Class FrmTrOwn

    ''' <summary>
    ''' nTruckId selects which holders are listed. nTrOwnId is the TROWNID of the holder in the
    ''' detail fields, and 0 when the grid has no row.
    ''' </summary>
    Dim nTruckId, nTrOwnId As Long
    Dim cCustId As String
    ''' <summary>
    ''' lDClick is set by MouseUp over the grid's data area and is read by DoubleClick. lNewRec
    ''' stays True from Add until Save or Cancel.
    ''' </summary>
    Dim lDClick, lNewRec As Boolean
    Dim dsTrOwn As DataSet
    ''' <summary>
    ''' Table handle opened in Load. LoadTrOwnRec and BtnSave position it with Find, so it must be
    ''' open before OpenDatabases runs.
    ''' </summary>
    Dim TTROWNERTable As VistaDB.DDA.IVistaDBTable

    ''' <summary>
    ''' The caller supplies the vehicle id and the customer id. Load later trims, upper-cases and
    ''' reformats the customer id.
    ''' </summary>
    Sub New(ByVal nT As Long, ByVal cCust As String)
        InitializeComponent()
        nTruckId = nT
        cCustId = cCust.ToString.Trim
    End Sub
    Private Sub OpenDatabases()

        Dim cSqlStrg As String
        Dim lOpenDBase As Boolean = True

        ' The query reads columns in this order, so grid column 1 is TROWNID and column 5 is
        ' PHONE.
        cSqlStrg = "TRUCKID, TROWNID, COMPANY, ADDR1, CITY, PHONE"

        ' The loop repeats until the query succeeds or the user cancels. Each failure shows the
        ' error and, on Retry, tries again; on Cancel the form goes on without a grid source.
        While lOpenDBase
            Try
                Dim SqlAdapter As New VistaDB.Provider.VistaDBDataAdapter
                Dim SqlCommand As VistaDB.Provider.VistaDBCommand
                ' The truck id is a Long, so only digits are concatenated into the SQL text.
                SqlCommand = New VistaDB.Provider.VistaDBCommand("SELECT " & cSqlStrg.ToString & " FROM TROWN WHERE TRUCKID = " & nTruckId & " ORDER BY COMPANY", SysVar.TConn)
                SqlAdapter.SelectCommand = SqlCommand
                With SqlAdapter
                    dsTrOwn = New DataSet
                    .Fill(dsTrOwn, "TROWN")
                    ' Rebinding replaces the grid contents. The first row then becomes current,
                    ' and its holder is loaded into the detail fields.
                    DbGTrOwn.SetDataBinding(dsTrOwn, "TROWN", True)
                    If DbGTrOwn.Bookmark >= 0 Then
                        ' Grid column 1 (TROWNID) is read as the holder id everywhere in this form. Val
                        ' turns text that is not numeric into 0.
                        nTrOwnId = Val(DbGTrOwn(DbGTrOwn.Bookmark, 1))
                        Call LoadTrOwnRec()
                    End If
                    lOpenDBase = False
                    .Dispose()
                End With
            Catch ex As Exception
                If MsgBox(ex.Message & " " & ex.StackTrace, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Vehicle Owners Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOpenDBase = False
                End If
            End Try
        End While

    End Sub
    ''' <summary>
    ''' Fills LstInvoice with the INVOICE value of every invoice whose LEINID equals the given
    ''' holder id. An empty result leaves the list empty.
    ''' </summary>
    Private Sub LoadLienInvList(ByVal nId As Long)

        Dim nPos As Integer
        Dim cSqlStrg As String
        Dim CInvoiceDataSet As New DataSet

        cSqlStrg = "INVOICE, LEINID"
        ' The list is cleared before the query, so it is also left empty when the query fails and
        ' the method exits early.
        LstInvoice.Items.Clear()

        Try
            Dim SqlAdapter As New VistaDB.Provider.VistaDBDataAdapter
            Dim SqlCommand As VistaDB.Provider.VistaDBCommand
            SqlCommand = New VistaDB.Provider.VistaDBCommand("SELECT " & cSqlStrg.ToString & " FROM INVOICE WHERE LEINID = " & nId, SysVar.TConn)
            SqlAdapter.SelectCommand = SqlCommand
            SqlAdapter.Fill(CInvoiceDataSet, "INVOICE")
            SqlAdapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Lien Holders on Invoice Database Connection - SQL Error")
            Exit Sub
        End Try

        For nPos = 0 To CInvoiceDataSet.Tables("INVOICE").Rows.Count - 1 Step 1
            LstInvoice.Items.Add(CInvoiceDataSet.Tables("INVOICE").Rows(nPos).Item("INVOICE"))
        Next
        CInvoiceDataSet.Dispose()

    End Sub
    Private Sub LoadTrOwnRec()

        ' The masks are reapplied on every load. With SaveLiterals off, Value holds only the
        ' entered digits and not the parentheses, space or dash.
        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        TdbPhone.MaskInfo.SaveLiterals = False

        TdbFax.MaxLength = 14
        TdbFax.EditMask = "(999) 999-9999"
        TdbFax.MaskInfo.SaveLiterals = False

        ' There are three branches. A new record gets blank fields and default dates. An id found
        ' in the table is copied into the fields. An id not found, for example 0 after an empty
        ' grid, clears the text fields but leaves the dates and the invoice list unchanged.
        If lNewRec Then
            TxtCompany.Clear()
            TxtAddr1.Clear()
            TxtAddr2.Clear()
            TxtCity.Clear()
            TxtContact.Clear()
            TxtEMail.Clear()
            TxtNotes.Clear()
            TxtPostalCode.Clear()
            TxtProvince.Clear()
            TdbFax.Clear()
            TdbFax.Value = SysFunc.RetClientDefault("PHONE")
            TdbPhone.Clear()
            TdbPhone.Value = SysFunc.RetClientDefault("PHONE")
            C1DFROMDate.Value = Now.Date
            ' The default lien period runs from today to 90 days later. For example, a record
            ' added on the 1st of a 30-day month gets an end date at the end of the third month.
            C1DToDate.Value = DateAdd(DateInterval.Day, 90, Now.Date)
            C1NAmount.Value = 0
            LstInvoice.Items.Clear()
            TxtCompany.Focus()
        Else
            ' The Find key has the form "TROWNID:" plus the id and is searched in the
            ' TROWN_TROWNID index. Success moves the table cursor to that record, and the reads
            ' below then take their values from it.
            If TTROWNERTable.Find("TROWNID:" & Me.nTrOwnId, "TROWN_TROWNID", False, False) Then
                TxtCompany.Text = DBFOpen.GetStrData(TTROWNERTable, "Company").ToString.Trim
                TxtAddr1.Text = DBFOpen.GetStrData(TTROWNERTable, "Addr1").ToString.Trim
                TxtAddr2.Text = DBFOpen.GetStrData(TTROWNERTable, "Addr2").ToString.Trim
                TxtCity.Text = DBFOpen.GetStrData(TTROWNERTable, "City").ToString.Trim
                TxtContact.Text = DBFOpen.GetStrData(TTROWNERTable, "Contact").ToString.Trim
                TxtEMail.Text = DBFOpen.GetStrData(TTROWNERTable, "Email").ToString.Trim
                TxtNotes.Text = DBFOpen.GetStrData(TTROWNERTable, "Notes").ToString.Trim
                TxtPostalCode.Text = DBFOpen.GetStrData(TTROWNERTable, "PostalCode").ToString.Trim
                TxtProvince.Text = DBFOpen.GetStrData(TTROWNERTable, "Province").ToString.Trim
                TdbPhone.Value = DBFOpen.GetStrData(TTROWNERTable, "Phone").ToString.Trim
                TdbFax.Value = DBFOpen.GetStrData(TTROWNERTable, "Fax").ToString.Trim
                ' Null dates are shown as empty pickers rather than as a default date.
                If TTROWNERTable.Get("FromDate").IsNull Then
                    C1DFROMDate.ValueIsDbNull = True
                Else
                    C1DFROMDate.Value = TTROWNERTable.Get("FromDate").Value
                End If
                If TTROWNERTable.Get("ToDate").IsNull Then
                    C1DToDate.ValueIsDbNull = True
                Else
                    C1DToDate.Value = TTROWNERTable.Get("ToDate").Value
                End If
                C1NAmount.Value = DBFOpen.GetDoubleData(TTROWNERTable, "Amount")
                Call LoadLienInvList(nTrOwnId)
            Else
                TxtCompany.Clear()
                TxtAddr1.Clear()
                TxtAddr2.Clear()
                TxtCity.Clear()
                TxtContact.Clear()
                TxtEMail.Clear()
                TxtNotes.Clear()
                TxtPostalCode.Clear()
                TxtProvince.Clear()
                TdbFax.Value = SysFunc.RetClientDefault("PHONE")
                TdbPhone.Value = SysFunc.RetClientDefault("PHONE")
                C1NAmount.Value = 0
            End If
            TxtCompany.Focus()
        End If
    End Sub
    ''' <summary>
    ''' True enters edit mode: the detail fields and Save/Cancel become available, and the grid and
    ''' the Add/Edit/Delete buttons are locked. Locking the grid keeps RowColChange from reloading
    ''' the fields in the middle of an edit. False reverses every setting.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)

        BtnEdit.Enabled = Not lSet
        BtnAdd.Enabled = Not lSet
        BtnDel.Enabled = Not lSet
        DbGTrOwn.Enabled = Not lSet
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet

        TxtCompany.Enabled = lSet
        TxtAddr1.Enabled = lSet
        TxtAddr2.Enabled = lSet
        TxtCity.Enabled = lSet
        TxtContact.Enabled = lSet
        TxtEMail.Enabled = lSet
        TxtNotes.Enabled = lSet
        TxtPostalCode.Enabled = lSet
        TxtProvince.Enabled = lSet
        C1DFROMDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        C1NAmount.Enabled = lSet
        TdbFax.Enabled = lSet
        TdbPhone.Enabled = lSet

    End Sub
    ''' <summary>
    ''' Clears the form's state and releases the grid dataset and the table handle that were opened
    ''' during Load.
    ''' </summary>
    Private Sub FrmTrOwn_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        nTruckId = Nothing
        nTrOwnId = Nothing
        cCustId = Nothing
        lDClick = Nothing
        lNewRec = Nothing
        dsTrOwn.Dispose()
        TTROWNERTable.Close()
        TTROWNERTable.Dispose()
        GC.Collect()

    End Sub
    Private Sub FrmTrOwn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is on, so Enter moves to the next control like Tab anywhere on the form but the grid.
        ' SuppressKeyPress stops Enter from also reaching the focused control.
        If e.KeyCode = Keys.Enter AndAlso Not DbGTrOwn.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The order matters here. The table handle is opened first because OpenDatabases calls
    ''' LoadTrOwnRec, which uses the handle for Find.
    ''' </summary>
    Private Sub FrmTrOwn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TTROWNERTable = DBFOpen.OpenOneFile("TROWN")

        ToolTip.SetToolTip(Me.C1NAmount, "Enter Lien or Load Amount.")
        ToolTip.SetToolTip(Me.BtnAdd, "Add Vehicle Lien holder or Loan Holders Record")
        ToolTip.SetToolTip(Me.BtnEdit, "Edit Selected Vehicle Lien holder or Loan Holders Record")
        ToolTip.SetToolTip(Me.BtnDel, "Delete Selected Vehicle Lien holder or Loan Holders Record")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Vehicle Lien holder or Loan Holders Screen")

        ToolTip.SetToolTip(Me.TxtNotes, "Enter Notes regarding this Vehicle Lien holder or Loan Holder")
        ToolTip.SetToolTip(Me.TxtCompany, "Enter Vehicle Lien holder or Loan Holders Name")
        ToolTip.SetToolTip(Me.TxtAddr1, "Enter Vehicle Lien holder or Loan Holders Address Line 1")
        ToolTip.SetToolTip(Me.TxtAddr2, "Enter Vehicle Lien holder or Loan Holders Address Line 2")
        ToolTip.SetToolTip(Me.TxtCity, "Enter Vehicle Lien holder or Loan Holders Address - City")
        ToolTip.SetToolTip(Me.TxtContact, "Enter Vehicle Lien holder or Loan Holders - Contact Name")
        ToolTip.SetToolTip(Me.TxtEMail, "Enter Vehicle Lien holder or Loan Holders E-Mail Address")
        ToolTip.SetToolTip(Me.TxtPostalCode, "Enter Vehicle Lien holder or Loan Holders Address - Postal / Zip Code")
        ToolTip.SetToolTip(Me.TxtProvince, "Enter Vehicle Lien holder or Loan Holders Address - Province / State")
        ToolTip.SetToolTip(Me.C1DFROMDate, "Enter Lien holder from date")
        ToolTip.SetToolTip(Me.C1DToDate, "Enter Lien holder to date")

        ToolTip.SetToolTip(Me.TdbPhone, "Enter Vehicle Lien holder or Loan Holders Telephone Number")
        ToolTip.SetToolTip(Me.TdbFax, "Enter Vehicle Lien holder or Loan Holders FAX Number")

        ToolTip.SetToolTip(Me.BtnSave, "Save Changes / Addition to Vehicle Lien holder or Loan Holders Record")
        ToolTip.SetToolTip(Me.BtnCancel, "Cancel Addition / Changes")

        ' Nothing resets the Long id to 0 and both flags to False.
        nTrOwnId = Nothing
        lDClick = Nothing
        lNewRec = Nothing

        Call BtnSet(False)
        ' The customer id is normalised to upper case and passed through FillInSpace with width
        ' 20. It is then used as the CUSTOMER lookup key for the title and later stored as Cust_ID
        ' on insert.
        cCustId = cCustId.ToString.Trim.ToUpper
        cCustId = SysFunc.FillInSpace(cCustId.ToString, 20)
        Dim cTitle As String = cCustId.ToString.Trim & "   -  " & DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustId.ToString, "COMPANY", "").ToString.Trim
        cTitle = cTitle & "  UNIT & PLATE #: " & DBFOpen.ReturnNameOrDecription("TRUCK", "TRUCKID", nTruckId, "UNITNO", "PLATENO").ToString.Trim
        LblCustomer.Text = cTitle.ToString.Trim
        Call OpenDatabases()
        C1SpellCheck.SetActiveSpellChecking(TxtNotes, True)

        Windows.Forms.Cursor.Current = Cursors.Default

    End Sub
    ''' <summary>
    ''' Works only for users with write access to customer maintenance. It switches to edit mode and
    ''' loads the blank new-record defaults.
    ''' </summary>
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click

        If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
            Call BtnSet(True)
            lNewRec = True
            Call LoadTrOwnRec()
            TxtCompany.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Discards the edits by reloading the stored record for nTrOwnId. A cancelled Add leaves
    ''' nTrOwnId at the previously selected holder, so that holder is shown again.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click

        lNewRec = False
        Call LoadTrOwnRec()
        Call BtnSet(False)

    End Sub
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click

        Dim nId As Long
        ' Nothing sets this flag to False, so the reloads below read the stored record.
        lNewRec = Nothing

        If DbGTrOwn.Bookmark >= 0 Then
            If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
                If MsgBox("Delete Vehicle Lien holder or Loan Holders Record Selected?", MsgBoxStyle.YesNo, "Delete Vehicle Lien holder or Loan Holders Record") = MsgBoxResult.Yes Then
                    nId = Val(DbGTrOwn(DbGTrOwn.Bookmark, 1))
                    ' A holder referenced by any invoice through LEINID is never deleted. The user
                    ' is told to unlink it from the invoice first.
                    If DBFOpen.CheckIfRecordExistsInt64("INVOICE", "LEINID", nId) Then
                        MsgBox("Lien linked to Invoice. Remove Lien from Invoice First. Cannot Remove Lien.", MsgBoxStyle.Critical, "Delete Vehicle Lien holder Record")
                    Else
                        DBFOpen.DeleteInt64RecordFromTable("TROWN", "TROWNID", nId)
                        ' The grid is re-queried after the delete. The detail fields then show the
                        ' new current row, or are cleared through id 0 when no holders remain.
                        Call OpenDatabases()
                        If DbGTrOwn.Bookmark < 0 Then
                            nTrOwnId = 0
                            Call LoadTrOwnRec()
                        Else
                            nTrOwnId = Val(DbGTrOwn(DbGTrOwn.Bookmark, 1))
                            Call LoadTrOwnRec()
                        End If
                        MsgBox("Vehicle Lien holder or Loan Holders Record Deleted!", MsgBoxStyle.Critical, "Delete Vehicle Lien holder or Loan Holders Record")
                    End If
                    Call BtnSet(False)
                End If
            End If
        End If

    End Sub
    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click

        If DbGTrOwn.Bookmark >= 0 Then
            ' The id is taken from the selected row before the access check, so nTrOwnId follows
            ' the selection even when access is refused.
            nTrOwnId = Val(DbGTrOwn(DbGTrOwn.Bookmark, 1))
            If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
                lNewRec = False
                Call LoadTrOwnRec()
                Call BtnSet(True)
                TxtCompany.Focus()
            End If
        End If

    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        ' Setting DialogResult closes the form when it was shown with ShowDialog.
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub
    ''' <summary>
    ''' Writes the detail fields to TTROWNERTable. A new record is inserted first; an existing
    ''' record is found and locked first. The record is then posted and unlocked, and the grid is
    ''' refreshed with the saved row selected.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        ' nNxId starts as the edited record's id and becomes the new id on insert, so HighlightRec
        ' always looks for the record just saved.
        Dim nNxId As Long = Me.nTrOwnId

        If lNewRec Then
            ' Only the insert sets the key fields and the owning truck and customer. An update
            ' keeps them as stored.
            nNxId = SysFunc.ReturnNextInt64Id("TROWN", "TROWNID")
            TTROWNERTable.Insert()
            TTROWNERTable.PutInt64("TrOwnId", nNxId)
            TTROWNERTable.PutInt64("TruckId", nTruckId)
            TTROWNERTable.PutString("Cust_ID", cCustId.ToString.Trim.ToUpper)
            nTrOwnId = nNxId
        Else
            ' The record is locked before any field is written. If the lock fails, or the record
            ' cannot be found, the save stops and the form stays in edit mode.
            If TTROWNERTable.Find("TROWNID:" & Me.nTrOwnId, "TROWN_TROWNID", False, False) Then
                If Not DBFOpen.LockRecord(TTROWNERTable, "Vehicle Lien holder or Loan Holders Record") Then
                    MsgBox("Vehicle Lien holder or Loan Holders record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Vehicle Lien holder or Loan Holders Record")
                    Exit Sub
                End If
            Else
                MsgBox("Vehicle Lien holder or Loan Holders Record Locked by Another User.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Vehicle Lien holder or Loan Holders Record")
                Exit Sub
            End If
        End If

        TTROWNERTable.PutString("Company", TxtCompany.Text.ToString.Trim)
        TTROWNERTable.PutString("Notes", TxtNotes.Text.ToString.Trim)
        TTROWNERTable.PutString("Addr1", TxtAddr1.Text.ToString.Trim)
        TTROWNERTable.PutString("Addr2", TxtAddr2.Text.ToString.Trim)
        TTROWNERTable.PutString("City", TxtCity.Text.ToString.Trim)
        TTROWNERTable.PutString("Contact", TxtContact.Text.ToString.Trim)
        TTROWNERTable.PutString("EMail", TxtEMail.Text.ToString.Trim)
        TTROWNERTable.PutString("PostalCode", TxtPostalCode.Text.ToString.Trim)
        TTROWNERTable.PutString("Province", TxtProvince.Text.ToString.Trim)
        ' A masked field left empty is stored as NULL rather than as an empty string. The same
        ' rule applies to the fax number and both dates below.
        If Not TdbPhone.ValueIsDbNull Then
            TTROWNERTable.PutString("Phone", TdbPhone.Value)
        Else
            TTROWNERTable.PutNull("Phone")
        End If
        If Not TdbFax.ValueIsDbNull Then
            TTROWNERTable.PutString("Fax", TdbFax.Value)
        Else
            TTROWNERTable.PutNull("Fax")
        End If
        TTROWNERTable.PutDouble("Amount", C1NAmount.Value)
        If Not C1DFROMDate.ValueIsDbNull Then
            TTROWNERTable.PutDateTime("FromDate", C1DFROMDate.Value)
        Else
            TTROWNERTable.PutNull("FromDate")
        End If
        If Not C1DToDate.ValueIsDbNull Then
            TTROWNERTable.PutDateTime("ToDate", C1DToDate.Value)
        Else
            TTROWNERTable.PutNull("ToDate")
        End If
        ' Every save stamps the current user id and the time of the change.
        TTROWNERTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        TTROWNERTable.PutDateTime("ChgDate", Now())
        TTROWNERTable.Post()
        ' The lock is released on the row that Post left current.
        TTROWNERTable.Unlock(TTROWNERTable.CurrentRow.RowId)

        Call BtnSet(False)
        lNewRec = False
        ' lNewRec is cleared before the re-query, so the reload in OpenDatabases reads the stored
        ' record.
        Call OpenDatabases()
        Call HighlightRec(nNxId)

    End Sub
    ''' <summary>
    ''' After filtering, the current row may hold a different holder or none at all, so the detail
    ''' fields are reloaded. Id 0 clears them.
    ''' </summary>
    Private Sub DbGTrOwn_AfterFilter(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGTrOwn.AfterFilter
        If DbGTrOwn.Bookmark < 0 Then
            nTrOwnId = 0
            Call LoadTrOwnRec()
        Else
            nTrOwnId = Val(DbGTrOwn(DbGTrOwn.Bookmark, 1))
            Call LoadTrOwnRec()
        End If
    End Sub
    ''' <summary>
    ''' Sorting can also change which holder is current, so the same reload as after filtering is
    ''' done.
    ''' </summary>
    Private Sub DbGTrOwn_AfterSort(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FilterEventArgs) Handles DbGTrOwn.AfterSort
        If DbGTrOwn.Bookmark < 0 Then
            nTrOwnId = 0
            Call LoadTrOwnRec()
        Else
            nTrOwnId = Val(DbGTrOwn(DbGTrOwn.Bookmark, 1))
            Call LoadTrOwnRec()
        End If
    End Sub
    ''' <summary>
    ''' WinForms raises MouseUp for the first click before DoubleClick, so lDClick is True only when
    ''' the first click landed on data cells. A double-click on headers or scroll bars therefore
    ''' does not start an edit.
    ''' </summary>
    Private Sub DbGTrOwn_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DbGTrOwn.DoubleClick
        If lDClick Then
            Call BtnEdit_Click(sender, e)
        End If
        lDClick = Nothing
    End Sub
    ''' <summary>
    ''' Enter in the grid opens the selected holder for editing. The form-level KeyDown does not
    ''' turn it into a Tab here.
    ''' </summary>
    Private Sub DbGTrOwn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGTrOwn.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Call BtnEdit_Click(sender, e)
        End If
    End Sub
    Private Sub DbGTrOwn_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGTrOwn.MouseUp
        If DbGTrOwn.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Moving to another column in the same row does not reload the fields. Only a change of row,
    ''' or an empty grid, does.
    ''' </summary>
    Private Sub DbGTrOwn_RowColChange(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.RowColChangeEventArgs) Handles DbGTrOwn.RowColChange

        Dim nLastRow, nCurrentRow As Integer

        nLastRow = e.LastRow
        nCurrentRow = DbGTrOwn.Row

        If DbGTrOwn.Bookmark < 0 Then
            nTrOwnId = 0
            Call LoadTrOwnRec()
        Else
            If nCurrentRow <> nLastRow Then
                nTrOwnId = Val(DbGTrOwn(DbGTrOwn.Bookmark, 1))
                Call LoadTrOwnRec()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Searches the grid in a circle, starting at the row after the current one, for the row whose
    ''' column 1 equals nCode, and makes that row current. For example, with 4 rows and current row
    ''' 2 it checks rows 3, 0 and 1. If none matches, the pointer wraps back to row 2 and the
    ''' selection stays the same. With a single row the loop never runs.
    ''' </summary>
    Private Sub HighlightRec(ByVal nCode As Long)

        Dim nTotalRows, nRowPos, nPointer As Integer
        nTotalRows = DbGTrOwn.Splits(0).Rows.Count()
        If nTotalRows <= 0 Then Exit Sub
        nRowPos = DbGTrOwn.Row
        nPointer = (nRowPos + 1) Mod nTotalRows
        While nPointer <> nRowPos
            If nCode = CLng(Val(DbGTrOwn(nPointer, 1))) Then Exit While
            nPointer = (nPointer + 1) Mod nTotalRows
        End While
        DbGTrOwn.Row = nPointer

    End Sub
    ''' <summary>
    ''' Replaces the displayed text of grid column 5 with the 1-based row position, so row 0 shows
    ''' 1. The bound data is not changed.
    ''' </summary>
    Private Sub DbGTrOwn_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGTrOwn.FormatText
        If e.ColIndex = 5 Then
            e.Value = e.Row + 1
        End If
    End Sub
End Class
