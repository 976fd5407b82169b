''' <summary>
''' Searches non-void invoices that contain one given part, and lets the user pick one of them or
''' open its parts and labour details. The user fills in criteria fields. Customer ID, name and
''' phone fill each other in through validation against SysVar.TCustomerTable, or through lookup
''' dialogs that hand back their choice in SysVar.iStrData. OpenDatabases then builds a SELECT
''' joining INVPART to INVOICE and binds the result to DbGInv, with BtnSet locking the controls
''' while the query or any child window runs. The chosen invoice number leaves the form through
''' SysVar.iInvoiceNum. It is set at load to the constructor's number and overwritten by Select.
''' Moving or resizing a grid column sets a flag that leads to an offer, at closing, to save a
''' layout that the next load restores.
''' </summary>
Public Class SchInvPart
    ''' <summary>
    ''' Holds the latest search result; it is replaced on each search, bound to DbGInv, and disposed
    ''' when the form closes.
    ''' </summary>
    Dim dsInv As DataSet
    ''' <summary>
    ''' Invoice number given to the constructor; it is published to SysVar.iInvoiceNum at load and
    ''' returned by Select when no grid row is current.
    ''' </summary>
    Dim nInvNum As Long
    ''' <summary>
    ''' True only when the last mouse release on the grid landed in the data area; the grid's
    ''' double-click handler reads it and clears it.
    ''' </summary>
    Dim lDClick As Boolean
    ''' <summary>
    ''' Set by a column move or resize; when it is true at closing, the user is asked whether to
    ''' save the grid layout.
    ''' </summary>
    Dim lColChg As Boolean

    ''' <summary>
    ''' InitializeComponent must run before anything touches the designer controls; the invoice
    ''' number is only stored here and used at load and by Select.
    ''' </summary>
    Sub New(ByVal nNum As Long)
        InitializeComponent()
        nInvNum = nNum
    End Sub

    ''' <summary>
    ''' Resets the shared SysVar.iStrData, opens the parts lookup seeded with the current text, and
    ''' on OK copies iStrData into the field without trimming it, unlike the customer lookups, which
    ''' trim.
    ''' </summary>
    Private Sub LookPartNo()
        SysVar.iStrData = " "
        Dim LookupPart As New LookParts(TxtPartNo.Text.ToString)
        If LookupPart.ShowDialog() = DialogResult.OK Then
            TxtPartNo.Text = SysVar.iStrData.ToString
        End If
        ' Dispose runs whether or not the dialog returned OK, because closing a form shown with
        ' ShowDialog does not dispose it.
        LookupPart.Dispose()
    End Sub

    ''' <summary>
    ''' The same LookCust form serves the ID, phone and name lookups; they differ only in the seed
    ''' value, the mode string and the control that receives the trimmed SysVar.iStrData.
    ''' </summary>
    Private Sub LookCustId()
        SysVar.iStrData = " "
        Dim LookupCust As New LookCust(TxtSchId.Text.ToString, "CUSTID")
        If LookupCust.ShowDialog() = DialogResult.OK Then
            TxtSchId.Text = SysVar.iStrData.ToString.Trim
        End If
        LookupCust.Dispose()
    End Sub

    Private Sub LookCustPhone()
        SysVar.iStrData = " "
        Dim LookupCust As New LookCust(TdbPhone.Value.ToString, "PHONE")
        If LookupCust.ShowDialog() = DialogResult.OK Then
            TdbPhone.Value = SysVar.iStrData.ToString.Trim
        End If
        LookupCust.Dispose()
    End Sub

    Private Sub LookCustName()
        SysVar.iStrData = " "
        Dim LookupCust As New LookCust(TxtSchName.Text.ToString, "NAME")
        If LookupCust.ShowDialog() = DialogResult.OK Then
            TxtSchName.Text = SysVar.iStrData.ToString.Trim
        End If
        LookupCust.Dispose()
    End Sub

    ''' <summary>
    ''' Enables or disables the criteria fields, the grid and the action buttons together; callers
    ''' pass False before a query or child window and True afterward, so nothing can be triggered
    ''' again meanwhile.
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
    ''' Validates the criteria, builds the SQL by appending one AND clause per non-empty field,
    ''' fills a new DataSet, binds it to the grid, then reports when no row is current.
    ''' </summary>
    Private Sub OpenDatabases()
        Dim dBeginDate As Date
        Dim dEndDate As Date

        ' The range check runs only when both dates are set; with just one date, neither this
        ' check nor the date filter further down applies.
        If Not C1DFromDate.ValueIsDbNull And Not C1DToDate.ValueIsDbNull Then
            dBeginDate = C1DFromDate.Value
            dEndDate = C1DToDate.Value

            ' The comparison uses the date part alone, so a From date one day after To stops here
            ' while equal dates pass; leaving before BtnSet(False) keeps the controls enabled.
            If DateTime.Compare(dBeginDate.Date, dEndDate.Date) > 0 Then
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                Exit Sub
            End If
        End If

        ' A part code is mandatory, so every query is restricted to a single part number.
        Dim iPartCode As String = TxtPartNo.Text.ToString.Trim.ToUpper
        If iPartCode.ToString.Length = 0 Then
            MsgBox("Please Select a Part Code. Part Code Required!", MsgBoxStyle.Critical, "Part Code Validation")
            Exit Sub
        End If

        ' Select-list order matters: grid column 1 is read as the invoice number by the select and
        ' view buttons, and position 19 (counting from 0) is INVPART.INVOICE, the column that
        ' FormatText overwrites.
        Dim strSearch As String = "CUST_ID, INVOICE.INVOICE, INVOICE.INVDATE, PARTS, LABOUR, INVOICE.TOTAL, UNITNO, PLATENO, REGNO, SIXID, AMT_PAID, STATUS, COMPANY, PONUM, PHONE, ENGINESERIAL"
        strSearch = strSearch.ToString + ", VEH_ID, ORDERNUM, CLAIMNO, INVPART.INVOICE, PARTNO, INVPART.DESCRIPT, INVPART.PRICE, WARRANTYTODATE, WARRANTYREPLACEMENT"
        ' Customer name and phone are not query criteria; they only help fill in the customer ID
        ' through validation.
        Dim sCustomerId As String = TxtSchId.Text.ToString.Trim
        BtnSet(False)
        ' Voided invoices are always excluded, and every later criterion is appended as an AND
        ' clause.
        Dim sSQLStr As String = "SELECT " & strSearch.ToString & " FROM INVPART INNER JOIN INVOICE ON INVPART.INVOICE = INVOICE.INVOICE WHERE VOID = False"

        If sCustomerId.ToString.Length > 0 Then
            ' An ID shorter than 20 characters goes through FillInSpace with length 20 before
            ' comparison, the same width TxtSchId_Validating uses against the customer table.
            If sCustomerId.ToString.Length < 20 Then sCustomerId = SysFunc.FillInSpace(sCustomerId.ToString, 20)
            sSQLStr = sSQLStr.ToString + " AND CUST_ID = " & SysFunc.PrepareStr(sCustomerId.ToString)
        End If

        If iPartCode.ToString.Trim.Length > 0 Then
            ' The part code gets the same length-20 FillInSpace treatment as the customer ID
            ' before it is compared with PARTNO.
            If iPartCode.ToString.Length < 20 Then iPartCode = SysFunc.FillInSpace(iPartCode.ToString, 20)
            sSQLStr = sSQLStr.ToString + " AND PARTNO = " & SysFunc.PrepareStr(iPartCode.ToString)
        End If

        ' These free-text criteria are compared as typed, with no width change; the text boxes
        ' force upper case on entry.
        If TxtPlateNo.Text.ToString.Trim.Length > 0 Then
            sSQLStr = sSQLStr.ToString + " AND PLATENO = " & SysFunc.PrepareStr(TxtPlateNo.Text.ToString)
        End If

        If TxtUnitNo.Text.ToString.Trim.Length > 0 Then
            sSQLStr = sSQLStr.ToString + " AND UNITNO = " & SysFunc.PrepareStr(TxtUnitNo.Text.ToString)
        End If

        If TxtRegNo.Text.ToString.Trim.Length > 0 Then
            sSQLStr = sSQLStr.ToString + " AND REGNO = " & SysFunc.PrepareStr(TxtRegNo.Text.ToString)
        End If

        If TxtSixId.Text.ToString.Trim.Length > 0 Then
            sSQLStr = sSQLStr.ToString + " AND SIXID = " & SysFunc.PrepareStr(TxtSixId.Text.ToString)
        End If

        If TxtEngineSerial.Text.ToString.Trim.Length > 0 Then
            sSQLStr = sSQLStr + " AND ENGINESERIAL = " & SysFunc.PrepareStr(TxtEngineSerial.Text.ToString)
        End If

        ' VEH_ID is upper-cased on the database side, and TxtVeh_Id forces upper case on entry, so
        ' differences in stored case do not stop a match.
        If TxtVeh_Id.Text.ToString.Trim.Length > 0 Then
            sSQLStr = sSQLStr.ToString + " AND UPPER(VEH_ID) = " & SysFunc.PrepareStr(TxtVeh_Id.Text.ToString)
        End If

        If TxtClaimNo.Text.ToString.Trim.Length > 0 Then
            sSQLStr = sSQLStr.ToString + " AND CLAIMNO = " & SysFunc.PrepareStr(TxtClaimNo.Text.ToString)
        End If

        If Not C1DFromDate.ValueIsDbNull And Not C1DToDate.ValueIsDbNull Then
            dBeginDate = C1DFromDate.Value
            dEndDate = C1DToDate.Value
            ' Start and end dates go through two different SysFunc formatters and are quoted into
            ' a BETWEEN, which includes both ends.
            sSQLStr = sSQLStr.ToString + " AND (INVOICE.INVDATE BETWEEN '" & SysFunc.RetDBFromDateFormatTime(dBeginDate.Date) & "' AND '" & SysFunc.RetDBDateFormatTime(dEndDate.Date) & "')"
        End If

        ' Rows come back grouped by company, then by invoice number.
        sSQLStr = sSQLStr.ToString + " ORDER BY COMPANY, INVOICE.INVOICE"

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' A fresh DataSet is created on each search; on an SQL error the message is shown and the
        ' grid keeps its previous binding.
        Try
            Dim Cmd As New VistaDB.Provider.VistaDBDataAdapter
            Cmd.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQLStr.ToString, SysVar.TConn)
            dsInv = New DataSet
            Cmd.Fill(dsInv, "INVPART")
            DbGInv.SetDataBinding(dsInv, "INVPART", True)
            Cmd.Dispose()
        Catch myerror As Exception
            MsgBox(myerror.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
        End Try

        ' A Bookmark below zero means no current row, read here as an empty result; this check and
        ' the re-enabling below also run after an error.
        If DbGInv.Bookmark < 0 Then
            MsgBox("No Invoices found!", MsgBoxStyle.Information, "Search Invoices")
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default
        BtnSet(True)
    End Sub

    ''' <summary>
    ''' AndAlso keeps the question from appearing unless a column moved or was resized; on Yes the
    ''' layout is written to SINVPART.txt under the user data path and registered with
    ''' SaveGridLayOut.
    ''' </summary>
    Private Sub SchInvPart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lColChg = True AndAlso MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes _
       Then
            DbGInv.SaveLayout(SysFunc.ReturnUserDataPath.ToString & "SINVPART.txt")
            SysFunc.SaveGridLayOut("SINVPART")
        End If
        ' The DataSet exists only if a search ran; the fields are then reset to their starting
        ' values.
        If Not dsInv Is Nothing Then dsInv.Dispose()
        nInvNum = 0
        lDClick = False
        lColChg = False
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter acts as Tab while focus is outside the grid; inside the grid, DbGInv_KeyDown treats
    ''' Enter as Select instead.
    ''' </summary>
    Private Sub SchInvPart_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not DbGInv.ContainsFocus Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub SchInvPart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(TxtSchId, "Enter Customer Code you are looking for")
        ToolTip.SetToolTip(TdbPhone, "Enter Customer Telephone # you are looking for")
        ToolTip.SetToolTip(TxtSchName, "Enter Customer Name you are looking for")
        ToolTip.SetToolTip(TxtPlateNo, "Enter Unit Plate Number you are looking for")
        ToolTip.SetToolTip(TxtVeh_Id, "Enter Vehicle ID (VIN) you are looking for")
        ToolTip.SetToolTip(TxtPartNo, "Enter Part Code you are looking for. Press F5 or Double Click to Browse Part Code Table")
        ToolTip.SetToolTip(TxtUnitNo, "Enter Unit Number you are looking for")
        ToolTip.SetToolTip(TxtClaimNo, "Enter Insurance Claim Number you are looking for")
        ToolTip.SetToolTip(TxtRegNo, "Enter Unit Registration Number you are looking for")
        ToolTip.SetToolTip(TxtSixId, "Enter Unit Last 8 digits of the VIN you are looking for")
        ToolTip.SetToolTip(C1DFromDate, "Enter From Invoice Date to Select Invoices")
        ToolTip.SetToolTip(C1DToDate, "Enter To Invoice Date to Select Invoices")
        ToolTip.SetToolTip(TxtEngineSerial, "Enter Engine Serial Number you are looking for")
        ToolTip.SetToolTip(BtnSearch, "Search Invoices that Meet your search Criteria")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Search Invoice Screen")
        ToolTip.SetToolTip(BtnSelect, "Select Invoice Highlighted")
        ToolTip.SetToolTip(BtnViewParts, "View Parts Detail of Invoice Highlighted (Selected)")
        ToolTip.SetToolTip(BtnViewLabour, "View Labour Detail of Invoice Highlighted (Selected)")
        ToolTip.SetToolTip(BtnBoth, "View Parts/Labour on one screen of Invoice Highlighted (Selected)")

        lDClick = False
        TxtPartNo.Clear()
        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        ' SaveLiterals False keeps the mask's punctuation out of Value, which is what the phone
        ' validation reads.
        TdbPhone.MaskInfo.SaveLiterals = False
        TdbPhone.Value = SysFunc.RetClientDefault("PHONE")
        TxtSchId.CharacterCasing = CharacterCasing.Upper
        TxtSchName.CharacterCasing = CharacterCasing.Upper
        TxtRegNo.CharacterCasing = CharacterCasing.Upper
        TxtPlateNo.CharacterCasing = CharacterCasing.Upper
        TxtClaimNo.CharacterCasing = CharacterCasing.Upper
        TxtUnitNo.CharacterCasing = CharacterCasing.Upper
        TxtSixId.CharacterCasing = CharacterCasing.Upper
        TxtVeh_Id.CharacterCasing = CharacterCasing.Upper
        TxtPartNo.CharacterCasing = CharacterCasing.Upper
        TxtEngineSerial.CharacterCasing = CharacterCasing.Upper
        ' Both dates start empty, so no date filter applies until the user sets both.
        C1DFromDate.ValueIsDbNull = True
        C1DToDate.ValueIsDbNull = True
        lColChg = False

        ' Restores the layout saved at a previous closing, if one exists, before the filter bar is
        ' turned on.
        If SysFunc.ExistGridLayout("SINVPART") Then DbGInv.LoadLayout(SysFunc.ReturnUserDataPath.ToString & "SINVPART.txt")
        DbGInv.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGInv)

        ' Publishing the starting number now means closing with Exit leaves SysVar.iInvoiceNum at
        ' the constructor's value unless Select changes it.
        SysVar.iInvoiceNum = nInvNum
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnBoth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBoth.Click
        ' Needs both a current row and a pass from SysFunc.ScrAccess for INVOICE_MAINTENANCE with
        ' "WV"; otherwise the click does nothing.
        If DbGInv.Bookmark >= 0 AndAlso SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
            BtnSet(False)
            Dim l_Invnum As Long
            ' Column 1 of the highlighted row is taken as the invoice number.
            l_Invnum = DbGInv(DbGInv.Bookmark, 1)
            ' Unlike the other view buttons, this one converts the cell directly rather than
            ' through Val.
            Dim oInvPL As New InvPL(l_Invnum)
            oInvPL.ShowDialog(Me)
            oInvPL.Dispose()
            BtnSet(True)
            DbGInv.Focus()
        End If
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult to No closes the modal form without touching SysVar.iInvoiceNum.
        DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        OpenDatabases()
    End Sub

    Private Sub BtnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect.Click
        Dim lInvNum As Long
        ' With no current row, the constructor's invoice number is returned; Val turns a
        ' non-numeric cell into 0.
        If DbGInv.Bookmark >= 0 Then
            lInvNum = Val(DbGInv(DbGInv.Bookmark, 1).ToString)
        Else : lInvNum = nInvNum
        End If
        SysVar.iInvoiceNum = lInvNum
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnViewLabour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnViewLabour.Click
        ' Same gate as the combined view; the highlighted invoice goes to InvLab in VIEW mode, and
        ' the controls stay locked until that window closes.
        If DbGInv.Bookmark >= 0 AndAlso SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
            Dim lInvNum As Long = Val(DbGInv(DbGInv.Bookmark, 1).ToString)
            BtnSet(False)
            Dim oInvLab As New InvLab(lInvNum, "VIEW")
            oInvLab.ShowDialog(Me)
            oInvLab.Dispose()
            BtnSet(True)
            DbGInv.Focus()
        End If
    End Sub

    Private Sub BtnViewParts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnViewParts.Click
        ' Same gate again; the highlighted invoice goes to InvPart in VIEW mode, and the controls
        ' stay locked until it closes.
        If DbGInv.Bookmark >= 0 AndAlso SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then
            Dim lInvNum As Long = Val(DbGInv(DbGInv.Bookmark, 1).ToString)
            BtnSet(False)
            Dim oInvPart As New InvPart(lInvNum, "VIEW")
            oInvPart.ShowDialog(Me)
            oInvPart.Dispose()
            BtnSet(True)
            DbGInv.Focus()
        End If
    End Sub

    Private Sub DbGInv_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGInv.ColMove
        ' Any column move or resize marks the layout as changed, which leads to the prompt at
        ' closing.
        lColChg = True
    End Sub

    Private Sub DbGInv_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGInv.ColResize
        lColChg = True
    End Sub

    Private Sub DbGInv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbGInv.DoubleClick
        ' A double-click only moves focus to Select, and only when the preceding mouse release was
        ' in the data area, so double-clicks on headers or the filter bar do nothing; the flag is
        ' cleared either way.
        If lDClick = True Then BtnSelect.Focus()
        lDClick = False
    End Sub

    Private Sub DbGInv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGInv.KeyDown
        ' Enter on the grid selects the current row and closes the form with OK through
        ' BtnSelect_Click.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            BtnSelect_Click(sender, e)

        End If
    End Sub

    Private Sub DbGInv_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGInv.MouseUp
        ' Records whether the release point lies in the data area, for the double-click handler to
        ' check.
        If DbGInv.PointAt(e.X, e.Y) = C1.Win.C1TrueDBGrid.PointAtEnum.AtDataArea Then
            lDClick = True
            Exit Sub
        End If
        lDClick = False
    End Sub

    Private Sub TdbPhone_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbPhone.DoubleClick
        LookCustPhone()
    End Sub

    Private Sub TdbPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbPhone.GotFocus
        ' When the trimmed value is three characters long, the caret goes to index 4, past those
        ' characters.
        If TdbPhone.Value.ToString.Trim.Length = 3 Then TdbPhone.SelectionStart = TdbPhone.Value.ToString.Trim.Length + 1
    End Sub

    Private Sub TdbPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TdbPhone.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustPhone()
        End If
    End Sub

    Private Sub TdbPhone_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TdbPhone.Validating
        Dim sPhone As String = TdbPhone.Value.ToString.Trim
        ' Only values longer than three trimmed characters are looked up; shorter ones pass
        ' unchecked.
        If sPhone.ToString.Trim.Length > 3 Then
            ' A phone shorter than 14 characters goes through FillInSpace with length 14 before
            ' the CUSTOMER_PHONE search.
            If sPhone.ToString.Trim.Length < 14 Then sPhone = SysFunc.FillInSpace(sPhone.ToString, 14)
            ' A match fills in the ID and name; no match resets only the phone to the client
            ' default and leaves the ID and name as they were.
            If SysVar.TCustomerTable.Find("PHONE:" & SysFunc.PrepareStr(sPhone.ToString), "CUSTOMER_PHONE", False, False) Then
                TxtSchId.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Cust_Id").ToString.Trim
                TxtSchName.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString.Trim
            Else
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                TdbPhone.Value = SysFunc.RetClientDefault("PHONE")
                MsgBox("Customer Telephone Number NOT on File. Press F5 or Double Click to Search/Browse Customers!", MsgBoxStyle.Critical, "Customer Telephone Number Validation")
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
    ''' A known ID rewrites the ID, name and phone from the customer record; an unknown ID clears
    ''' the ID and name and resets the phone to the client default.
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
                MsgBox("Customer Code NOT on File. Press F5 or Double Click to Search / Browse Customer!", MsgBoxStyle.Critical, "Customer Code Validation")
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

    Private Sub TxtSchName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchName.Validating
        Dim sName As String = TxtSchName.Text.ToString.Trim
        If sName.ToString.Trim.Length > 0 Then
            ' The name is searched at width 50 in CUSTOMER_COMPANY; no match clears the name and
            ' ID and reapplies the phone mask, but the phone value stays.
            sName = SysFunc.FillInSpace(sName.ToString, 50)
            If SysVar.TCustomerTable.Find("COMPANY:" & SysFunc.PrepareStr(sName.ToString), "CUSTOMER_COMPANY", False, False) Then
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                TxtSchId.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Cust_Id").ToString.Trim
                TxtSchName.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString.Trim
                TdbPhone.Value = DBFOpen.GetStrData(SysVar.TCustomerTable, "Phone").ToString.Trim
            Else
                MsgBox("Customer Name NOT on File. Press F5 or Double Click to Search Customer Name!", MsgBoxStyle.Critical, "Customer Name Validation")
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

    Private Sub TxtPartNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPartNo.Validating
        Dim sPartCode As String = TxtPartNo.Text.ToString.Trim.ToUpper
        ' The label is cleared first so that an earlier part's description never lingers.
        LblPartCode.ResetText()

        If sPartCode.ToString.Trim.Length > 0 Then
            sPartCode = SysFunc.FillInSpace(sPartCode.ToString, 20)

            Dim sPCodeDesc As String = DBFOpen.ValidateIDReturnNameOrDecription("PARTS", "PARTNO", sPartCode.ToString, "DESCRIPT", "").ToString.Trim

            ' An empty description from the PARTS table counts as an unknown code; clearing the
            ' field then makes the search refuse to run.
            If sPCodeDesc.ToString.Trim.Length > 0 Then
                LblPartCode.Text = sPCodeDesc.ToString.Trim
            Else
                MsgBox("Parts Code NOT on file!", MsgBoxStyle.Critical, "Parts Code Validation")
                TxtPartNo.Clear()
            End If
        End If
    End Sub

    Private Sub DbGInv_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGInv.FormatText
        ' Replaces the text of grid column 19 with the 1-based row position, so row 0 shows 1 and
        ' row 4 shows 5.
        If e.ColIndex = 19 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub

End Class
