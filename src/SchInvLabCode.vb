' Searches non-void invoices for a chosen labour code, optionally narrowed by customer, vehicle,
' claim and invoice-date criteria, and lists the matching invoice labour lines in a grid. Customer
' and labour fields are checked against their tables when they lose focus, and F5 or double-click
' opens a lookup dialog that returns its pick through SysVar.iStrData. OpenDatabases builds a
' parameterised query, fills dsInv and binds it to DbGInv. The caller gets the chosen invoice
' number back in SysVar.iInvoiceNum with DialogResult OK, and column moves or resizes are offered
' for saving on close.
Imports VistaDB.DDA
Imports VistaDB
Imports VistaDB.Provider
Imports VistaDB.Engine.Core
Imports C1.Win.C1TrueDBGrid
Imports System.ComponentModel
Imports C1.Win.C1Input

Public Class SchInvLabCode
    ''' <summary>
    ''' Holds the result of the latest search. Each search replaces it, and it is disposed when the
    ''' form closes.
    ''' </summary>
    Private dsInv As DataSet
    ''' <summary>
    ''' Invoice number passed in by the caller. Load copies it to SysVar.iInvoiceNum, and Select
    ''' returns it when the grid has no current row.
    ''' </summary>
    Private nInvNum As Long
    ''' <summary>
    ''' Set by MouseUp only when the button is released over the grid's data area. DoubleClick reads
    ''' it to decide whether to move focus to Select, then clears it.
    ''' </summary>
    Private lDClick As Boolean
    ''' <summary>
    ''' Set whenever a grid column is moved or resized. FormClosing asks whether to save the layout
    ''' only when it is True.
    ''' </summary>
    Private lColChg As Boolean

    Public Sub New(ByVal nNum As Long)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        nInvNum = nNum

    End Sub

    ''' <summary>
    ''' Every lookup helper follows the same pattern. It resets SysVar.iStrData, opens the dialog
    ''' seeded with the field's current text, and copies SysVar.iStrData back only on OK. This one
    ''' does not trim the result; TxtLabNo_Validating and OpenDatabases trim it later.
    ''' </summary>
    Private Sub LookLabNo()
        SysVar.iStrData = " "
        Dim FrmLook As New LookLab(TxtLabNo.Text.ToString())
        If FrmLook.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtLabNo.Text = SysVar.iStrData.ToString()
        End If
        FrmLook.Dispose()
    End Sub

    Private Sub LookCustId()
        SysVar.iStrData = " "
        ' The second argument picks the customer field LookCust searches on: "CUSTID" here,
        ' "PHONE" and "NAME" in the two helpers below.
        Dim FrmLook As New LookCust(TxtSchId.Text.ToString(), "CUSTID")
        If FrmLook.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtSchId.Text = SysVar.iStrData.ToString().Trim()
        End If
        FrmLook.Dispose()
    End Sub

    Private Sub LookCustPhone()
        SysVar.iStrData = " "
        Dim FrmLook As New LookCust(TdbPhone.Value.ToString(), "PHONE")
        If FrmLook.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TdbPhone.Value = SysVar.iStrData.ToString().Trim()
        End If
        FrmLook.Dispose()
    End Sub

    Private Sub LookCustName()
        SysVar.iStrData = " "
        Dim FrmLook As New LookCust(TxtSchName.Text.ToString(), "NAME")
        If FrmLook.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtSchName.Text = SysVar.iStrData.ToString().Trim()
        End If
        FrmLook.Dispose()
    End Sub

    ''' <summary>
    ''' Switches the search fields, grid and buttons as a group. It is called with False while a
    ''' query runs or a detail dialog is open, and with True afterwards.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)

        TxtSchId.Enabled = lSet
        TxtSchName.Enabled = lSet
        TdbPhone.Enabled = lSet
        TxtUnitNo.Enabled = lSet
        TxtPlateNo.Enabled = lSet
        TxtRegNo.Enabled = lSet
        TxtSixId.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtEngineSerial.Enabled = lSet
        TxtLabNo.Enabled = lSet
        TxtVeh_Id.Enabled = lSet
        DbGInv.Enabled = lSet
        BtnSearch.Enabled = lSet
        BtnSelect.Enabled = lSet
        BtnViewParts.Enabled = lSet
        BtnViewLabour.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnBoth.Enabled = lSet

    End Sub

    Private Sub OpenDatabases()

        Dim strSQL As String
        Dim sFldStr As String
        Dim strDate1 As Date
        Dim strDate2 As Date
        Dim sAdapter As VistaDBDataAdapter
        Dim sLabNo As String
        Dim sCustId As String
        Dim sParams As New List(Of KeyValuePair(Of String, String))

        sFldStr = "CUST_ID, INVOICE.INVOICE, INVOICE.INVDATE, PARTS, LABOUR, TOTAL, " & _
                    "UNITNO, PLATENO, REGNO, SIXID, AMT_PAID, STATUS, COMPANY, PONUM, PHONE, ENGINESERIAL"

        sFldStr = sFldStr.ToString & ", VEH_ID, ORDERNUM, CLAIMNO, INVLAB.INVOICE, LABNO, INVLAB.DESCRIPT, INVLAB.PRICE"

        ' Both checks run before BtnSet(False), so an early exit leaves the form enabled. Only the
        ' date parts are compared. For example, From 10 March and To 1 March shows the message and
        ' stops.
        If Not C1DFromDate.ValueIsDbNull And Not C1DToDate.ValueIsDbNull Then
            strDate1 = C1DFromDate.Value
            strDate2 = C1DToDate.Value
            If strDate1.Date > strDate2.Date Then
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                Exit Sub
            End If
        End If

        ' A labour code is mandatory, so the LABNO clause below is always added.
        sLabNo = TxtLabNo.Text.ToString().Trim().ToUpper
        If Not sLabNo.ToString.Length > 0 Then
            MsgBox("Please Select a " & IIf(SysFunc.RetIsItUS, "Labor", "Labour") & " Code. Labour Code Required!", _
            MsgBoxStyle.Critical, IIf(SysFunc.RetIsItUS, "Labor", "Labour") & " Code Validation")
            Exit Sub
        End If

        sCustId = TxtSchId.Text.ToString().Trim

        ' From here every path reaches BtnSet(True), because query errors are caught instead of
        ' leaving the sub.
        BtnSet(False)
        ' Each row is one labour line joined to its invoice header. An invoice with several lines
        ' of the same code therefore appears once per line.
        strSQL = "SELECT " & sFldStr.ToString & " FROM INVLAB INNER JOIN INVOICE ON INVLAB.INVOICE = INVOICE.INVOICE WHERE VOID = False"

        ' The customer code is brought to 20 characters by SysFunc.FillInSpace, the same width
        ' TxtSchId_Validating uses for its lookup. Phone and name are never query filters; they
        ' affect the search only through the code their validation writes into TxtSchId.
        If sCustId.ToString.Length > 0 Then
            If sCustId.ToString.Length < 20 Then
                sCustId = SysFunc.FillInSpace(sCustId.ToString, 20)
            End If
            strSQL = strSQL.ToString & " AND CUST_ID = @CUSTID"
            sParams.Add(New KeyValuePair(Of String, String)("@CUSTID", sCustId.ToString))
        End If

        If sLabNo.ToString.Trim.Length > 0 Then
            If sLabNo.ToString.Length < 20 Then
                sLabNo = SysFunc.FillInSpace(sLabNo.ToString, 20)
            End If
            strSQL = strSQL.ToString & " AND LABNO = @LABNO"
            sParams.Add(New KeyValuePair(Of String, String)("@LABNO", sLabNo.ToString))
        End If

        ' Each remaining text filter is added only when the field is not blank. Its untrimmed text
        ' is passed as a parameter, not pasted into the SQL.
        If TxtPlateNo.Text.ToString.Trim.Length > 0 Then
            strSQL = strSQL.ToString & " AND PLATENO = @PLATENO"
            sParams.Add(New KeyValuePair(Of String, String)("@PLATENO", TxtPlateNo.Text.ToString))
        End If

        If TxtUnitNo.Text.ToString.Trim.Length > 0 Then
            strSQL = strSQL.ToString & " AND UNITNO = @UNITNO"
            sParams.Add(New KeyValuePair(Of String, String)("@UNITNO", TxtUnitNo.Text.ToString))
        End If

        If TxtRegNo.Text.ToString.Trim.Length > 0 Then
            strSQL = strSQL.ToString & " AND REGNO = @REGNO"
            sParams.Add(New KeyValuePair(Of String, String)("@REGNO", TxtRegNo.Text.ToString))
        End If

        If TxtEngineSerial.Text.ToString.Trim.Length > 0 Then
            strSQL = strSQL & " AND ENGINESERIAL = @ENGINESERIAL"
            sParams.Add(New KeyValuePair(Of String, String)("@ENGINESERIAL", TxtEngineSerial.Text.ToString))
        End If

        If TxtSixId.Text.ToString.Trim.Length > 0 Then
            strSQL = strSQL.ToString & " AND SIXID = @SIXID"
            sParams.Add(New KeyValuePair(Of String, String)("@SIXID", TxtSixId.Text.ToString))
        End If

        If TxtVeh_Id.Text.ToString.Trim.Length > 0 Then
            ' VEH_ID is upper-cased on the database side. Load sets TxtVeh_Id to upper casing, so
            ' the typed value already matches.
            strSQL = strSQL.ToString & " AND UPPER(VEH_ID) = @VEHID"
            sParams.Add(New KeyValuePair(Of String, String)("@VEHID", TxtVeh_Id.Text.ToString))
        End If

        If TxtClaimNo.Text.ToString.Trim.Length > 0 Then
            strSQL = strSQL.ToString & " AND CLAIMNO = @CLAIMNO"
            sParams.Add(New KeyValuePair(Of String, String)("@CLAIMNO", TxtClaimNo.Text.ToString))
        End If

        ' The date filter applies only when both dates are set; a single date is ignored. The two
        ' bounds are formatted by separate SysFunc helpers and inserted as quoted literals.
        If Not C1DFromDate.ValueIsDbNull And Not C1DToDate.ValueIsDbNull Then

            strDate1 = C1DFromDate.Value
            strDate2 = C1DToDate.Value
            strSQL = strSQL.ToString & " AND (INVOICE.INVDATE BETWEEN '" & SysFunc.RetDBFromDateFormatTime(strDate1.Date) & _
                        "' AND '" & SysFunc.RetDBDateFormatTime(strDate2.Date) & "')"

        End If
        strSQL = strSQL.ToString & "  ORDER BY COMPANY, INVOICE.INVOICE"

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try
            sAdapter = New VistaDBDataAdapter

            sAdapter.SelectCommand = New VistaDBCommand(strSQL.ToString, SysVar.TConn)
            ' Every parameter is sent as a string, matching the order the clauses were added.
            For Each sParam As KeyValuePair(Of String, String) In sParams
                sAdapter.SelectCommand.Parameters.AddWithValue(sParam.Key, sParam.Value)
            Next

            ' Each search creates a new DataSet and rebinds the grid to its INVLAB table.
            dsInv = New DataSet
            sAdapter.Fill(dsInv, "INVLAB")
            DbGInv.SetDataBinding(dsInv, "INVLAB", True)
            sAdapter.Dispose()

        Catch ex As Exception
            ' After an error the message is shown and execution continues, so the cursor is
            ' restored and the controls are re-enabled.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
        End Try

        ' A negative Bookmark means the grid has no current row. This happens after an empty
        ' result and also after a failed query.
        If DbGInv.Bookmark < 0 Then
            MsgBox("No Invoices found!", MsgBoxStyle.Information, "Search Invoices")
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default
        BtnSet(True)

    End Sub

    ''' <summary>
    ''' Saves the layout file under the user data path and records it through SaveGridLayOut, which
    ''' is what ExistGridLayout checks on the next Load. The fields are then reset.
    ''' </summary>
    Private Sub SchInvLabCode_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                DbGInv.SaveLayout(SysFunc.ReturnUserDataPath.ToString & "SINVLAB.txt")
                SysFunc.SaveGridLayOut("SINVLAB")
            End If
        End If
        If Not dsInv Is Nothing Then
            dsInv.Dispose()
        End If

        nInvNum = 0
        lDClick = False
        lColChg = False

        GC.Collect()

    End Sub

    ''' <summary>
    ''' KeyPreview is set in the designer, so this handler sees Enter before the focused control and
    ''' turns it into Tab, except in the grid, which handles Enter itself. Suppressing the key stops
    ''' the control from also acting on it.
    ''' </summary>
    Private Sub SchInvLabCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not DbGInv.ContainsFocus Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub SchInvLabCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(TxtSchId, "Enter Customer Code you are looking for")
        ToolTip.SetToolTip(TdbPhone, "Enter Customer Telephone # you are looking for")
        ToolTip.SetToolTip(TxtSchName, "Enter Customer Name you are looking for")
        ToolTip.SetToolTip(TxtPlateNo, "Enter Unit Plate Number you are looking for")
        ToolTip.SetToolTip(TxtEngineSerial, "Enter Engine Serial Number you are looking for")
        ToolTip.SetToolTip(TxtVeh_Id, "Enter Vehicle ID (VIN) you are looking for")
        ToolTip.SetToolTip(TxtLabNo, "Enter " & IIf(SysFunc.RetIsItUS, "Labor", "Labour") & " Code you are looking for. Press F5 or Double Click to Browse " & IIf(SysFunc.RetIsItUS, "Labor", "Labour") & " Code Table")
        ToolTip.SetToolTip(TxtUnitNo, "Enter Unit Number you are looking for")
        ToolTip.SetToolTip(TxtClaimNo, "Enter Insurance Claim Number you are looking for")
        ToolTip.SetToolTip(TxtRegNo, "Enter Unit Registration Number you are looking for")
        ToolTip.SetToolTip(TxtSixId, "Enter Unit Last 8 digits of the VIN you are looking for")
        ToolTip.SetToolTip(C1DFromDate, "Enter From Invoice Date to Select Invoices")
        ToolTip.SetToolTip(C1DToDate, "Enter To Invoice Date to Select Invoices")
        ToolTip.SetToolTip(BtnSearch, "Search Invoices that Meet your search Criteria")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Search Invoice Screen")
        ToolTip.SetToolTip(BtnSelect, "Select Invoice Highlighted")
        ToolTip.SetToolTip(BtnViewParts, "View Parts Detail of Invoice Highlighted (Selected)")
        ToolTip.SetToolTip(BtnViewLabour, "View " & IIf(SysFunc.RetIsItUS, "Labor", "Labour") & " Detail of Invoice Highlighted (Selected)")
        ToolTip.SetToolTip(BtnBoth, "View Parts/" & IIf(SysFunc.RetIsItUS, "Labor", "Labour") & " on one screen of Invoice Highlighted (Selected)")

        lDClick = False
        TxtLabNo.Clear()

        ' MaxLength 14 matches the length of the mask "(999) 999-9999". With SaveLiterals off,
        ' Value excludes the brackets, space and dash.
        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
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
        TxtLabNo.CharacterCasing = CharacterCasing.Upper
        TxtEngineSerial.CharacterCasing = CharacterCasing.Upper

        ' The dates start empty, so no date filter applies until both are entered.
        C1DFromDate.ValueIsDbNull = True
        C1DToDate.ValueIsDbNull = True

        lColChg = False
        ' The saved layout is loaded before the US captions are set, so the captions below
        ' override any held in the layout file.
        If SysFunc.ExistGridLayout("SINVLAB") Then
            DbGInv.LoadLayout(SysFunc.ReturnUserDataPath.ToString & "SINVLAB.txt")
        End If

        DbGInv.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGInv)

        If SysFunc.RetIsItUS Then
            BtnBoth.Text = "La&bor / Parts"
            BtnViewLabour.Text = "View &Labor"

            ' Columns 2 and 16 are addressed by position, so their captions depend on the grid's
            ' column order.
            DbGInv.Columns(2).Caption = "Labor Code"
            DbGInv.Columns(16).Caption = "Labor Description"
            LblLabCodeCap.Text = "Labor Code:"
        End If

        ' Publishing the incoming number now means Exit leaves SysVar.iInvoiceNum unchanged for
        ' the caller.
        SysVar.iInvoiceNum = nInvNum
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnBoth_Click(sender As Object, e As EventArgs) Handles BtnBoth.Click

        ' Nothing happens unless the grid has a current row and the user has "WV" access to
        ' invoice maintenance.
        If DbGInv.Bookmark >= 0 Then

            If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then

                Dim xNum As Long
                ' Column 1 of the current row holds the invoice number. Val reads its leading
                ' digits, so "1042" gives 1042 and non-numeric text gives 0.
                xNum = CLng(Val(DbGInv.Item(DbGInv.Bookmark, 1).ToString))

                ' The search form is disabled while the modal detail form is open, then re-enabled
                ' with focus back on the grid.
                BtnSet(False)
                Dim obj As New InvPL(xNum)
                obj.ShowDialog(Me)
                obj.Dispose()
                BtnSet(True)
                DbGInv.Focus()
            End If

        End If
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes a form shown as a dialog. SysVar.iInvoiceNum keeps the value
        ' Load gave it.
        Me.DialogResult = Windows.Forms.DialogResult.No

    End Sub

    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        OpenDatabases()

    End Sub

    ''' <summary>
    ''' With no current row, the number passed in is returned. For example, an empty grid opened
    ''' with 500 gives 500.
    ''' </summary>
    Private Sub BtnSelect_Click(sender As Object, e As EventArgs) Handles BtnSelect.Click
        Dim nNum As Long

        If DbGInv.Bookmark >= 0 Then
            nNum = CLng(Val(DbGInv.Item(DbGInv.Bookmark, 1).ToString))
        Else
            nNum = nInvNum
        End If

        ' The caller reads the choice from SysVar.iInvoiceNum once DialogResult is OK.
        SysVar.iInvoiceNum = nNum
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub BtnViewLabour_Click(sender As Object, e As EventArgs) Handles BtnViewLabour.Click

        ' Same access check and disable/re-enable pattern as BtnBoth, but opens the labour detail
        ' form with "VIEW".
        If DbGInv.Bookmark >= 0 Then

            If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then

                Dim xNum As Long
                xNum = CLng(Val(DbGInv.Item(DbGInv.Bookmark, 1).ToString))

                BtnSet(False)
                Dim obj As New InvLab(xNum, "VIEW")
                obj.ShowDialog(Me)
                obj.Dispose()
                BtnSet(True)
                DbGInv.Focus()
            End If

        End If

    End Sub

    Private Sub BtnViewParts_Click(sender As Object, e As EventArgs) Handles BtnViewParts.Click
        ' Same pattern again, opening the parts detail form with "VIEW".
        If DbGInv.Bookmark >= 0 Then

            If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then

                Dim xNum As Long
                xNum = CLng(Val(DbGInv.Item(DbGInv.Bookmark, 1).ToString))
                BtnSet(False)
                Dim obj As New InvPart(xNum, "VIEW")
                obj.ShowDialog(Me)
                obj.Dispose()
                BtnSet(True)
                DbGInv.Focus()
            End If

        End If
    End Sub

    Private Sub DbGInv_ColMove(sender As Object, e As ColMoveEventArgs) Handles DbGInv.ColMove
        lColChg = True
    End Sub

    Private Sub DbGInv_ColResize(sender As Object, e As ColResizeEventArgs) Handles DbGInv.ColResize
        lColChg = True
    End Sub

    ''' <summary>
    ''' Only a double-click whose button was released over a data row moves focus to Select. lDClick
    ''' is cleared so the next double-click needs a fresh MouseUp.
    ''' </summary>
    Private Sub DbGInv_DoubleClick(sender As Object, e As EventArgs) Handles DbGInv.DoubleClick
        If lDClick Then
            BtnSelect.Focus()
        End If
        lDClick = False
    End Sub

    ''' <summary>
    ''' Enter in the grid selects the current row at once. The form-level KeyDown skips Enter while
    ''' the grid has focus, so no Tab is sent.
    ''' </summary>
    Private Sub DbGInv_KeyDown(sender As Object, e As KeyEventArgs) Handles DbGInv.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            e.Handled = True
            BtnSelect_Click(sender, e)
        End If
    End Sub

    Private Sub DbGInv_MouseUp(sender As Object, e As MouseEventArgs) Handles DbGInv.MouseUp
        If DbGInv.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub TdbPhone_DoubleClick(sender As Object, e As EventArgs) Handles TdbPhone.DoubleClick
        LookCustPhone()
    End Sub

    Private Sub TdbPhone_GotFocus(sender As Object, e As EventArgs) Handles TdbPhone.GotFocus
        ' When the stored value has exactly three characters, the caret is placed past them so
        ' typing continues after them.
        If TdbPhone.Value.ToString.Trim.Length = 3 Then
            TdbPhone.SelectionStart = TdbPhone.Value.ToString.Trim.Length + 1
        End If
    End Sub

    Private Sub TdbPhone_KeyDown(sender As Object, e As KeyEventArgs) Handles TdbPhone.KeyDown
        If (e.KeyCode = Keys.F5) Then
            e.Handled = True
            LookCustPhone()
        End If
    End Sub

    ''' <summary>
    ''' Runs only when the phone has more than three characters. It is padded to 14 and searched on
    ''' the CUSTOMER_PHONE index; for example, a ten-digit entry gets four padding characters.
    ''' e.Cancel is never set, so focus moves on either way.
    ''' </summary>
    Private Sub TdbPhone_Validating(sender As Object, e As CancelEventArgs) Handles TdbPhone.Validating

        Dim sPhone As String

        sPhone = TdbPhone.Value.ToString.Trim

        If sPhone.ToString.Trim.Length > 3 Then

            If sPhone.ToString.Trim.Length < 14 Then
                sPhone = SysFunc.FillInSpace(sPhone.ToString, 14)
            End If

            ' On a hit, the customer code and name are filled in. The code is what OpenDatabases
            ' actually filters on.
            If SysVar.TCustomerTable.Find("PHONE:" & SysFunc.PrepareStr(sPhone.ToString), "CUSTOMER_PHONE", False, False) Then
                TxtSchId.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Cust_Id").ToString.Trim
                TxtSchName.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString.Trim
            Else
                ' On a miss, the mask is reapplied and the phone is reset to the client default
                ' before the warning is shown.
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                TdbPhone.Value = SysFunc.RetClientDefault("PHONE")
                MsgBox("Customer Telephone Number NOT on File. Press F5 or Double Click to Search/Browse Customers!", MsgBoxStyle.Critical, "Customer Telephone Number Validation")
            End If
        End If
    End Sub

    Private Sub TtSchId_DoubleClick(sender As Object, e As EventArgs) Handles TxtSchId.DoubleClick
        LookCustId()
    End Sub

    Private Sub TxtSchId_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSchId.KeyDown
        If (e.KeyCode = Keys.F5) Then
            e.Handled = True
            LookCustId()
        End If
    End Sub

    ''' <summary>
    ''' A non-blank code is padded to 20 and searched on CUSTOMER_CUSTID. A hit fills code, name and
    ''' phone; a miss clears code and name and resets the phone to the default.
    ''' </summary>
    Private Sub TxtSchId_Validating(sender As Object, e As CancelEventArgs) Handles TxtSchId.Validating

        Dim sCustId As String

        sCustId = TxtSchId.Text.ToString.Trim

        If sCustId.ToString.Trim.Length > 0 Then
            sCustId = SysFunc.FillInSpace(sCustId.ToString, 20)
            If SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(sCustId.ToString), "CUSTOMER_CUSTID", False, False) Then
                ' The mask is reapplied before Value is set, so the stored phone is shown through
                ' the same mask as in Load.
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

    Private Sub TxtSchName_DoubleClick(sender As Object, e As EventArgs) Handles TxtSchName.DoubleClick
        LookCustName()
    End Sub

    Private Sub TxtSchName_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtSchName.KeyDown
        If (e.KeyCode = Keys.F5) Then
            e.Handled = True
            LookCustName()
        End If
    End Sub

    ''' <summary>
    ''' Matches the company name padded to 50 on CUSTOMER_COMPANY. On a miss, name and code are
    ''' cleared but the phone value is left as it was.
    ''' </summary>
    Private Sub TxtSchName_Validating(sender As Object, e As CancelEventArgs) Handles TxtSchName.Validating

        Dim sCompany As String

        sCompany = TxtSchName.Text.ToString.Trim

        If sCompany.ToString.Trim.Length > 0 Then
            sCompany = SysFunc.FillInSpace(sCompany.ToString, 50)
            If SysVar.TCustomerTable.Find("COMPANY:" & SysFunc.PrepareStr(sCompany.ToString), "CUSTOMER_COMPANY", False, False) Then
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

    Private Sub TxtLabNo_DoubleClick(sender As Object, e As EventArgs) Handles TxtLabNo.DoubleClick
        LookLabNo()
    End Sub

    Private Sub TxtLabNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtLabNo.KeyDown
        If (e.KeyCode = Keys.F5) Then
            e.Handled = True
            LookLabNo()
        End If

    End Sub

    ''' <summary>
    ''' The description label is cleared first, so it stays blank after a failed lookup. An empty
    ''' description from ValidateIDReturnNameOrDecription counts as "not on file" and clears the
    ''' code.
    ''' </summary>
    Private Sub TxtLabNo_Validating(sender As Object, e As CancelEventArgs) Handles TxtLabNo.Validating

        Dim sCode As String
        Dim sDesc As String

        sCode = TxtLabNo.Text.ToString.Trim.ToUpper
        LblLabCode.ResetText()

        If sCode.ToString.Length > 0 Then
            ' Padded to 20, the same width OpenDatabases uses for @LABNO.
            sCode = SysFunc.FillInSpace(sCode.ToString, 20)

            sDesc = DBFOpen.ValidateIDReturnNameOrDecription("LABOUR", "LABNO", sCode.ToString, "DESCRIPT", "").ToString.Trim
            If sDesc.ToString.Trim.Length > 0 Then
                LblLabCode.Text = sDesc.ToString.Trim
            Else
                MsgBox(IIf(SysFunc.RetIsItUS, "Labor", "Labour") & " Code NOT on file!", MsgBoxStyle.Critical, IIf(SysFunc.RetIsItUS, "Labor", "Labour") & " Code Validation")
                TxtLabNo.Clear()
            End If
        End If

    End Sub

    'This event handler is provided to give you the chance to provide custom formatting to any 
    'cell's text. This includes adding currency symbols, formatting numbers differently for 
    'negative values, converting codes into names, or anything else you need to do.
    Private Sub DbGInv_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGInv.FormatText

        ' Column 17 shows a one-based row number instead of bound data. For example, row index 0
        ' displays "1".
        If e.ColIndex = 17 Then
            e.Value = CStr(e.Row + 1)
        End If

    End Sub
    
End Class
