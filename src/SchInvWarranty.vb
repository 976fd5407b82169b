' Searches invoice part lines by warranty expiry date range, with optional customer, part and
' vehicle filters, lists the matches in a grid and hands a chosen invoice number back to the
' caller through SysVar.iInvoiceNum with DialogResult OK. OpenDatabases builds the query from the
' form fields and binds the results in dsInv to DbGInv. BtnSet disables the controls during a
' search or while an invoice view dialog is open, then enables them again. The customer ID, name
' and phone boxes are checked against SysVar.TCustomerTable and fill each other in, and the F5 or
' double-click lookups return their pick through SysVar.iStrData. Column moves and resizes set
' lColChg, which leads to a prompt to save the grid layout when the form closes.
Imports C1.Win.C1TrueDBGrid
Imports VB = Microsoft.VisualBasic
Imports VistaDB.Provider

Public Class SchInvWarranty
    ''' <summary>
    ''' Holds the current search results, bound to DbGInv as table "INVPART"; each search creates a
    ''' new one, and it is disposed when the form closes.
    ''' </summary>
    Dim dsInv As DataSet
    ''' <summary>
    ''' Invoice number passed in by the caller; Load copies it into SysVar.iInvoiceNum, and Select
    ''' returns it when no grid row is highlighted.
    ''' </summary>
    Dim nInvNum As Long
    ''' <summary>
    ''' Set by a MouseUp over the grid's data area and used once by the next DoubleClick, which
    ''' clears it either way.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Set when the user moves or resizes a grid column; it decides whether closing the form asks
    ''' to save the layout.
    ''' </summary>
    Dim lColChg As Boolean

    Public Sub New(ByVal nNum As Long)

        InitializeComponent()
        nInvNum = nNum
    End Sub

    ''' <summary>
    ''' Resets SysVar.iStrData to a space before the lookup, so on OK the box takes whatever the
    ''' dialog wrote there; on cancel the part number stays unchanged.
    ''' </summary>
    Private Sub LookPartNo()
        SysVar.iStrData = " "
        Dim lookup As New LookParts(TxtPartNo.Text.ToString)
        If lookup.ShowDialog = DialogResult.OK Then
            TxtPartNo.Text = SysVar.iStrData.ToString
        End If
        lookup.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern as LookPartNo, using the customer lookup in "CUSTID" mode seeded with the
    ''' current ID; the returned value is trimmed before it goes back into the box.
    ''' </summary>
    Private Sub LookCustId()
        SysVar.iStrData = " "
        Dim lookup As New LookCust(TxtSchId.Text.ToString, "CUSTID")
        If lookup.ShowDialog = DialogResult.OK Then
            TxtSchId.Text = SysVar.iStrData.ToString.Trim
        End If
        lookup.Dispose()
    End Sub

    ''' <summary>
    ''' Customer lookup in "PHONE" mode; the trimmed result is written to the masked phone control's
    ''' Value.
    ''' </summary>
    Private Sub LookCustPhone()
        SysVar.iStrData = " "
        Dim lookup As New LookCust(TdbPhone.Value.ToString, "PHONE")
        If lookup.ShowDialog = DialogResult.OK Then
            TdbPhone.Value = SysVar.iStrData.ToString.Trim
        End If
        lookup.Dispose()
    End Sub

    ''' <summary>
    ''' Customer lookup in "NAME" mode, seeded with the current name text.
    ''' </summary>
    Private Sub LookCustName()
        SysVar.iStrData = " "
        Dim lookup As New LookCust(TxtSchName.Text.ToString, "NAME")
        If lookup.ShowDialog = DialogResult.OK Then
            TxtSchName.Text = SysVar.iStrData.ToString.Trim
        End If
        lookup.Dispose()
    End Sub

    ''' <summary>
    ''' Turns every search input, the grid and all six buttons on or off together, so a search or an
    ''' open view dialog can't be started again until it returns.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        TxtSchId.Enabled = lSet
        TxtSchName.Enabled = lSet
        TdbPhone.Enabled = lSet
        TxtUnitNo.Enabled = lSet
        TxtPlateNo.Enabled = lSet
        TxtRegNo.Enabled = lSet
        TxtSixId.Enabled = lSet
        TxtEngineSerial.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtPartNo.Enabled = lSet
        TxtVeh_Id.Enabled = lSet
        DbGInv.Enabled = lSet
        BtnSearch.Enabled = lSet
        BtnSelect.Enabled = lSet
        BtnViewParts.Enabled = lSet
        BtnViewLabour.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnBoth.Enabled = lSet
    End Sub
    ''' <summary>
    ''' Both dates must be set, with From not later than To, compared by date only; otherwise a
    ''' message is shown and the method returns before any control is disabled. For example, From
    ''' set one day after To fails the check.
    ''' </summary>
    Private Sub OpenDatabases()
        Dim dFromDate, dToDate As Date
        If Not C1DFromDate.ValueIsDbNull And Not C1DToDate.ValueIsDbNull Then
            dFromDate = C1DFromDate.Value
            dToDate = C1DToDate.Value
            If dFromDate.Date > dToDate.Date Then
                MsgBox("Error in Warranty Expiry Date Range!", MsgBoxStyle.OkOnly, "Warranty Expiry Date Range Validation")
                Exit Sub
            End If
        Else
            MsgBox("Error in Warranty Expiry Date Range!", MsgBoxStyle.OkOnly, "Warranty Expiry Date Range Validation")
            Exit Sub
        End If
        ' With this field order, grid column 1 is INVOICE.INVOICE, which is the column the Select
        ' and view buttons read; reordering the list changes what they pick up.
        Dim sBuildFields As String
        sBuildFields = "CUST_ID, INVOICE.INVOICE, INVOICE.INVDATE, UNITNO, PLATENO, REGNO, SIXID, COMPANY, PONUM, ENGINESERIAL"
        sBuildFields = sBuildFields.ToString & ", VEH_ID, INVPART.INVOICE, PARTNO, INVPART.DESCRIPT, INVPART.PRICE, WARRANTYTODATE, WARRANTYREPLACEMENT, DETID"
        Dim sPartNum, sSearch, sCustId As String
        Dim SearchParams As New Dictionary(Of String, String)
        sPartNum = TxtPartNo.Text.ToString.Trim.ToUpper
        sCustId = TxtSchId.Text.ToString.Trim
        Call BtnSet(False)
        ' Joins part lines to their invoice headers and leaves out voided invoices; each filter
        ' below appends an AND clause.
        sSearch = "SELECT " & sBuildFields.ToString & " FROM INVPART INNER JOIN INVOICE ON INVPART.INVOICE = INVOICE.INVOICE WHERE VOID = False"
        If sCustId.ToString.Length > 0 Then
            ' IDs shorter than 20 characters are padded by SysFunc.FillInSpace, the same width
            ' TxtSchId_Validating uses for its table lookup.
            If sCustId.ToString.Length < 20 Then sCustId = SysFunc.FillInSpace(sCustId.ToString, 20)
            sSearch = sSearch.ToString & " AND CUST_ID = @CustId"
            SearchParams.Add("@CustId", sCustId.ToString)
        End If
        If sPartNum.ToString.Trim.Length > 0 Then
            ' Part numbers are upper-cased and padded to 20 characters, matching the width
            ' TxtPartNo_Validating checks against PARTS.
            If sPartNum.ToString.Length < 20 Then sPartNum = SysFunc.FillInSpace(sPartNum.ToString, 20)
            sSearch = sSearch.ToString & " AND PARTNO = @PartNo"
            SearchParams.Add("@PartNo", sPartNum.ToString)
        End If
        ' Always true at this point, since the check at the top returned otherwise. The dates are
        ' read again from the controls' Text and placed into the SQL as quoted strings by the
        ' SysFunc format helpers, rather than as parameters.
        If Not C1DFromDate.ValueIsDbNull And Not C1DToDate.ValueIsDbNull Then
            dFromDate = C1DFromDate.Text.ToString
            dToDate = C1DToDate.Text.ToString
            sSearch = sSearch.ToString & " AND (WARRANTYTODATE BETWEEN '" & SysFunc.RetDBFromDateFormatTime(dFromDate.Date) & "' AND '" & SysFunc.RetDBDateFormatTime(dToDate.Date) & "')"
        End If
        ' Emptiness is tested on the trimmed text, but the untrimmed text is what goes into the
        ' parameter, so any surrounding spaces reach the comparison.
        If TxtPlateNo.Text.ToString.Trim.Length > 0 Then
            sSearch = sSearch.ToString & " AND PLATENO = @PlateNo"
            SearchParams.Add("@PlateNo", TxtPlateNo.Text.ToString)
        End If
        If TxtUnitNo.Text.ToString.Trim.Length > 0 Then
            sSearch = sSearch.ToString & " AND UNITNO = @UnitNo"
            SearchParams.Add("@UnitNo", TxtUnitNo.Text.ToString)
        End If
        If TxtRegNo.Text.ToString.Trim.Length > 0 Then
            sSearch = sSearch.ToString & " AND REGNO = @RegNo"
            SearchParams.Add("@RegNo", TxtRegNo.Text.ToString)
        End If
        If TxtEngineSerial.Text.ToString.Trim.Length > 0 Then
            sSearch = sSearch & " AND ENGINESERIAL = @EngineSerial"
            SearchParams.Add("@EngineSerial", TxtEngineSerial.Text.ToString)
        End If
        If TxtSixId.Text.ToString.Trim.Length > 0 Then
            sSearch = sSearch.ToString & " AND SIXID = @SixId"
            SearchParams.Add("@SixId", TxtSixId.Text.ToString)
        End If
        If TxtVeh_Id.Text.ToString.Trim.Length > 0 Then
            ' The column is upper-cased for the comparison; the text box forces upper case, so
            ' typed VINs match in any stored case.
            sSearch = sSearch.ToString & " AND UPPER(VEH_ID) = @VehId"
            SearchParams.Add("@VehId", TxtVeh_Id.Text.ToString)
        End If
        sSearch = sSearch.ToString & " ORDER BY COMPANY, WARRANTYDATE"
        Dim TSearchCommand As VistaDBCommand
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            Dim TSearchAdapter As New VistaDBDataAdapter
            TSearchCommand = New VistaDBCommand(sSearch.ToString, SysVar.TConn)
            ' Each dictionary entry becomes one command parameter, in the order the filters were
            ' added; each key is added at most once per search.
            For Each SearchParam As KeyValuePair(Of String, String) In SearchParams
                Dim TParam As System.Data.Common.DbParameter = TSearchCommand.CreateParameter()
                TParam.ParameterName = SearchParam.Key
                TParam.Value = SearchParam.Value
                TSearchCommand.Parameters.Add(TParam)
            Next
            TSearchAdapter.SelectCommand = TSearchCommand
            ' A fresh DataSet replaces the previous results, and the grid is rebound to its
            ' INVPART table with automatic column creation.
            dsInv = New DataSet
            TSearchAdapter.Fill(dsInv, "INVPART")
            DbGInv.SetDataBinding(dsInv, "INVPART", True)
            TSearchAdapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
        End Try
        ' A negative Bookmark means the grid has no current row, which covers both zero matches
        ' and a failed query.
        If DbGInv.Bookmark < 0 Then
            MsgBox("No Invoice Parts detail records found!", MsgBoxStyle.Information, "Search Invoice Parts Detail")
        End If
        Windows.Forms.Cursor.Current = Cursors.Default
        Call BtnSet(True)
    End Sub
    ''' <summary>
    ''' Offers to save a changed layout to SINVWAR.txt in the user data path and registers it
    ''' through SaveGridLayout; Load checks the same name with ExistGridLayout. Afterwards the
    ''' results are disposed and the flags reset.
    ''' </summary>
    Private Sub SchInvWarranty_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Select Case lColChg
            Case True
                If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                    DbGInv.SaveLayout(SysFunc.ReturnUserDataPath.ToString & "SINVWAR.txt")
                    Call SysFunc.SaveGridLayOut("SINVWAR")
                End If

        End Select
        If Not dsInv Is Nothing Then dsInv.Dispose()
        nInvNum = 0
        lDClick = False
        lColChg = False
        GC.Collect()
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so Enter in any control but the grid moves focus to the next control instead of being
    ''' passed on.
    ''' </summary>
    Private Sub SchInvWarranty_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not DbGInv.ContainsFocus Then
            Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets tooltips, upper-case entry and the phone mask. Defaults the date range to the last 365
    ''' days and applies any saved grid layout before turning on the filter bar.
    ''' </summary>
    Private Sub SchInvWarranty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(TxtSchId, "Enter Customer Code you are looking for")
        ToolTip.SetToolTip(TdbPhone, "Enter Customer Telephone # you are looking for")
        ToolTip.SetToolTip(TxtSchName, "Enter Customer Name you are looking for")
        ToolTip.SetToolTip(TxtPlateNo, "Enter Unit Plate Number you are looking for")
        ToolTip.SetToolTip(TxtVeh_Id, "Enter Vehicle ID (VIN) you are looking for")
        ToolTip.SetToolTip(TxtPartNo, "Enter Part Code you are looking for. Press F5 or Double Click to Browse Part Code Table")
        ToolTip.SetToolTip(TxtUnitNo, "Enter Unit Number you are looking for")
        ToolTip.SetToolTip(TxtEngineSerial, "Enter Engine Serial Number you are looking for")
        ToolTip.SetToolTip(TxtRegNo, "Enter Unit Registration Number you are looking for")
        ToolTip.SetToolTip(TxtSixId, "Enter Unit Last 8 digits of the VIN you are looking for")
        ToolTip.SetToolTip(C1DFromDate, "Enter From Warranty Expiry Date to Select Invoices")
        ToolTip.SetToolTip(C1DToDate, "Enter To Warranty Expiry Date to Select Invoices")
        ToolTip.SetToolTip(BtnSearch, "Search Invoices that Meet your search Criteria")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Search Invoice by Warranty Expiry Date Screen")
        ToolTip.SetToolTip(BtnSelect, "Select Invoice Highlighted")
        ToolTip.SetToolTip(BtnViewParts, "View Parts Detail of Invoice Highlighted (Selected)")
        ToolTip.SetToolTip(BtnViewLabour, "View Labour Detail of Invoice Highlighted (Selected)")
        ToolTip.SetToolTip(BtnBoth, "View Parts/Labour on one screen of Invoice Highlighted (Selected)")

        lDClick = False

        TxtPartNo.Clear()
        ' Fourteen characters is the length of the "(999) 999-9999" pattern, and also the width
        ' TdbPhone_Validating pads to.
        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        ' With SaveLiterals off, Value holds only the typed characters and not the brackets, space
        ' or dash.
        TdbPhone.MaskInfo.SaveLiterals = False
        TdbPhone.Value = SysFunc.RetClientDefault("PHONE")

        TxtSchId.CharacterCasing = CharacterCasing.Upper
        TxtSchName.CharacterCasing = CharacterCasing.Upper
        TxtRegNo.CharacterCasing = CharacterCasing.Upper
        TxtPlateNo.CharacterCasing = CharacterCasing.Upper
        TxtUnitNo.CharacterCasing = CharacterCasing.Upper
        TxtSixId.CharacterCasing = CharacterCasing.Upper
        TxtVeh_Id.CharacterCasing = CharacterCasing.Upper
        TxtPartNo.CharacterCasing = CharacterCasing.Upper
        TxtEngineSerial.CharacterCasing = CharacterCasing.Upper

        ' From is today's date at midnight minus 365 days; To is the current date and time, but
        ' the search compares only the date part.
        C1DFromDate.Value = VB.DateAdd(VB.DateInterval.Day, -365, VB.Now.Date)
        C1DToDate.Value = VB.Now()
        lColChg = False
        If SysFunc.ExistGridLayout("SINVWAR") Then
            DbGInv.LoadLayout(SysFunc.ReturnUserDataPath.ToString & "SINVWAR.txt")
        End If
        DbGInv.FilterBar = True
        Call SysFunc.SetFilterEscapeChar(DbGInv)
        ' Seeds the return value with the caller's number, so a close without Select still leaves
        ' SysVar.iInvoiceNum holding it.
        SysVar.iInvoiceNum = nInvNum
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnBoth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBoth.Click
        ' All three view buttons need a highlighted row and pass the same SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE,
        ' "WV") check. The invoice number is read from grid column 1 of that row.
        If DbGInv.Bookmark < 0 Then Exit Sub
        If Not SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
            Exit Sub
        End If
        Call BtnSet(False)
        ' CLng raises an error on a value it can't convert, while the parts and labour buttons use
        ' Val, which yields 0.
        Dim sInvNum As Long = CLng(DbGInv(Me.DbGInv.Bookmark, 1))
        Dim InvoiceEdit As New InvPL(sInvNum)
        InvoiceEdit.ShowDialog(Me)
        InvoiceEdit.Dispose()
        Call BtnSet(True)
        DbGInv.Focus()
    End Sub

    ''' <summary>
    ''' Closes the dialog with No; SysVar.iInvoiceNum keeps the value Load gave it.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        DialogResult = DialogResult.No
    End Sub

    Private Sub BtnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSearch.Click

        Call OpenDatabases()
    End Sub

    ''' <summary>
    ''' Takes the invoice number from column 1 of the highlighted row, or the number passed in when
    ''' there is no row, stores it in SysVar.iInvoiceNum and closes with OK.
    ''' </summary>
    Private Sub BtnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSelect.Click
        Dim nInvNo As Long
        If DbGInv.Bookmark >= 0 Then
            nInvNo = Val(DbGInv(Me.DbGInv.Bookmark, 1).ToString)
        Else
            nInvNo = nInvNum
        End If
        SysVar.iInvoiceNum = nInvNo
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Opens the labour screen in "VIEW" mode as a modal child, with this form's controls disabled
    ''' until it returns; it has the same row and access checks as the other view buttons.
    ''' </summary>
    Private Sub BtnViewLabour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnViewLabour.Click
        If DbGInv.Bookmark < 0 Then Exit Sub
        If Not SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
            Exit Sub
        End If
        Dim InvNo As Long = Val(DbGInv(Me.DbGInv.Bookmark, 1).ToString)
        Call BtnSet(False)
        Dim InvoiceEdit As New InvLab(InvNo, "VIEW")
        InvoiceEdit.ShowDialog(Me)
        InvoiceEdit.Dispose()
        Call BtnSet(True)
        DbGInv.Focus()
    End Sub

    ''' <summary>
    ''' Parts counterpart of BtnViewLabour_Click, opening InvPart in "VIEW" mode for the highlighted
    ''' invoice.
    ''' </summary>
    Private Sub BtnViewParts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnViewParts.Click
        If DbGInv.Bookmark < 0 Then Exit Sub
        If Not SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
            Exit Sub
        End If
        Dim InvNo As Long = Val(DbGInv(Me.DbGInv.Bookmark, 1).ToString)
        Call BtnSet(False)
        Dim InvoiceEdit As New InvPart(InvNo, "VIEW")
        InvoiceEdit.ShowDialog(Me)
        InvoiceEdit.Dispose()
        Call BtnSet(True)
        DbGInv.Focus()
    End Sub
    ''' <summary>
    ''' Any column drag marks the layout as changed for the save prompt on close.
    ''' </summary>
    Private Sub DbGInv_ColMove(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGInv.ColMove
        lColChg = True
    End Sub
    Private Sub DbGInv_ColResize(ByVal sender As System.Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGInv.ColResize
        lColChg = True
    End Sub
    ''' <summary>
    ''' Focus moves to Select only if the preceding MouseUp was over data cells, so double-clicks on
    ''' headers or the filter bar do nothing.
    ''' </summary>
    Private Sub DbGInv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGInv.DoubleClick
        If lDClick Then
            BtnSelect.Focus()
        End If
        lDClick = False
    End Sub

    ''' <summary>
    ''' The form-level Enter handler skips the grid, so Enter here acts as Select and closes the
    ''' dialog with the highlighted invoice.
    ''' </summary>
    Private Sub DbGInv_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGInv.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnSelect_Click(sender, e)
        End If
    End Sub
    Private Sub DbGInv_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGInv.MouseUp
        ' Records whether the release happened over data cells, for the DoubleClick handler that
        ' follows.
        If Me.DbGInv.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub TdbPhone_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbPhone.DoubleClick
        LookCustPhone()
    End Sub

    Private Sub TdbPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbPhone.GotFocus
        ' When the value holds exactly 3 characters, such as a prefilled default, the caret is
        ' placed at index 4 so typing continues after them.
        If TdbPhone.Value.ToString.Trim.Length = 3 Then
            TdbPhone.SelectionStart = TdbPhone.Value.ToString.Trim.Length + 1
        End If
    End Sub

    Private Sub TdbPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TdbPhone.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustPhone()
        End If
    End Sub

    ''' <summary>
    ''' Lookup runs only when more than 3 characters are entered, so a 3-character default alone is
    ''' not checked. The value is padded to 14 and searched through the CUSTOMER_PHONE index; a hit
    ''' fills the ID and name. A miss restores the default and warns, but e.Cancel is never set, so
    ''' focus still moves on.
    ''' </summary>
    Private Sub TdbPhone_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TdbPhone.Validating
        Dim sPhone As String = TdbPhone.Value.ToString.Trim
        If sPhone.ToString.Trim.Length > 3 Then
            If sPhone.ToString.Trim.Length < 14 Then sPhone = SysFunc.FillInSpace(sPhone.ToString, 14)
            If SysVar.TCustomerTable.Find("PHONE:" & SysFunc.PrepareStr(sPhone.ToString), "CUSTOMER_PHONE", False, False) Then
                TxtSchId.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Cust_Id").ToString.Trim
                TxtSchName.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString.Trim
            Else
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                TdbPhone.Value = SysFunc.RetClientDefault("PHONE")
                MsgBox("Customer Telephone Number NOT on File. Press F5 or Double Click to Search/Browse Customers!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Customer Telephone Number Validation")
            End If
        End If
    End Sub

    Private Sub TxtSchId_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSchId.DoubleClick
        LookCustId()
    End Sub

    Private Sub TxtSchId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSchId.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustId()
        End If
    End Sub

    ''' <summary>
    ''' A non-empty ID is padded to 20 and looked up through the CUSTOMER_CUSTID index. A hit
    ''' rewrites the ID, name and phone from the record; a miss clears the ID and name and resets
    ''' the phone to the client default.
    ''' </summary>
    Private Sub TxtSchId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchId.Validating
        Dim sCustId As String = TxtSchId.Text.ToString.Trim
        If sCustId.ToString.Trim.Length > 0 Then
            sCustId = SysFunc.FillInSpace(sCustId.ToString, 20)
            If SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(sCustId.ToString), "CUSTOMER_CUSTID", False, False) Then
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                TxtSchId.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Cust_Id").ToString.Trim
                TxtSchName.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString.Trim
                TdbPhone.Value = DBFOpen.GetStrData(SysVar.TCustomerTable, "Phone").ToString.Trim
            Else
                MsgBox("Customer Code NOT on File. Press F5 or Double Click to Search / Browse Customer!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Customer Code Validation")
                TxtSchId.Clear()
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                TdbPhone.Value = SysFunc.RetClientDefault("PHONE")
                TxtSchName.Clear()
            End If
        End If
    End Sub

    Private Sub TxtSchName_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSchName.DoubleClick
        LookCustName()
    End Sub

    Private Sub TxtSchName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSchName.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustName()
        End If
    End Sub

    ''' <summary>
    ''' Names are padded to 50 and looked up through the CUSTOMER_COMPANY index. On a miss the name
    ''' and ID are cleared, but the phone keeps its value; only its mask settings are reapplied.
    ''' </summary>
    Private Sub TxtSchName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchName.Validating
        Dim sCustName As String = TxtSchName.Text.ToString.Trim
        If sCustName.ToString.Trim.Length > 0 Then
            sCustName = SysFunc.FillInSpace(sCustName.ToString, 50)
            If SysVar.TCustomerTable.Find("COMPANY:" & SysFunc.PrepareStr(sCustName.ToString), "CUSTOMER_COMPANY", False, False) Then
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                TxtSchId.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Cust_Id").ToString.Trim
                TxtSchName.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString.Trim
                TdbPhone.Value = DBFOpen.GetStrData(SysVar.TCustomerTable, "Phone").ToString.Trim
            Else
                MsgBox("Customer Name NOT on File. Press F5 or Double Click to Search Customer Name!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Customer Name Validation")
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                TxtSchName.Clear()
                TxtSchId.Clear()
            End If
        End If
    End Sub
    Private Sub TxtPartNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPartNo.DoubleClick
        LookPartNo()
    End Sub

    Private Sub TxtPartNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPartNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookPartNo()
        End If
    End Sub

    ''' <summary>
    ''' The description label is cleared first, so it shows text only for a part found in PARTS. An
    ''' empty description counts as not on file and clears the part box.
    ''' </summary>
    Private Sub TxtPartNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPartNo.Validating
        Dim sPartNum As String = TxtPartNo.Text.ToString.Trim.ToUpper
        LblPartCode.ResetText()
        If sPartNum.ToString.Length > 0 Then
            sPartNum = SysFunc.FillInSpace(sPartNum.ToString, 20)

            Dim sPartDesc As String = DBFOpen.ValidateIDReturnNameOrDecription("PARTS", "PARTNO", sPartNum.ToString, "DESCRIPT", "").ToString.Trim
            If sPartDesc.ToString.Trim.Length > 0 Then
                LblPartCode.Text = sPartDesc.ToString.Trim
            Else
                MsgBox("Parts Code NOT on file!", MsgBoxStyle.Critical, "Parts Code Validation")
                TxtPartNo.Clear()
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Only column index 13 is affected: its displayed text is replaced by the 1-based row
    ''' position, so row 0 shows "1". The bound data is unchanged.
    ''' </summary>
    Private Sub DbGInv_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGInv.FormatText
        If e.ColIndex <> 13 Then Exit Sub
        e.Value = CStr(e.Row + 1)
    End Sub


End Class
