' Lets the user search non-void invoices by customer, vehicle, work order, claim, date range and
' invoice-number range, and hands the chosen invoice number back through SysVar.iInvoiceNum with
' DialogResult OK. OpenDatabases builds the SELECT from whichever criteria are filled in and binds
' the result to the DbGInv grid, which the Select and View buttons then read. The customer code,
' name and phone fields are checked against SysVar.TCustomerTable and fill each other in, while F5
' or double click opens LookCust, which returns its pick through SysVar.iStrData. The View buttons
' switch between parts and labour screens while SysVar.iRetOpen stays True. Column moves and
' resizes set lColChg, which leads to an offer to save the grid layout on close.
Option Compare Text

Imports VistaDB.Provider
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Report
Imports System.Drawing.Printing
Imports System.ComponentModel


Public Class SchInvDet
    ''' <summary>
    ''' Holds the latest search result; each search replaces it, and FormClosing disposes it.
    ''' </summary>
    Dim dsInv As DataSet            'Dataset for Invoice List
    ''' <summary>
    ''' Invoice number passed to the Friend constructor; Load publishes it to SysVar.iInvoiceNum,
    ''' and Select returns it when the grid has no current row.
    ''' </summary>
    Private nInvNum As Long
    ''' <summary>
    ''' Either "Labour" or "Labor", chosen in Load by SysFunc.RetIsItUS and used in the button
    ''' tooltips.
    ''' </summary>
    Private cLabSpell As String
#Region " declarations "
    ''' <summary>
    ''' Set by a MouseUp in the grid data area and used up by the next DoubleClick, so only double
    ''' clicks on rows move focus to Select.
    ''' </summary>
    Private lDClick As Boolean
    ''' <summary>
    ''' Set by column move or resize, so FormClosing knows whether to offer saving the grid layout.
    ''' </summary>
    Private lColChg As Boolean
#End Region
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Chains to the designer constructor first so controls exist before the starting invoice
    ''' number is stored.
    ''' </summary>
    Friend Sub New(ByVal nNum As Long)
        Me.New()
        nInvNum = nNum
    End Sub
    ''' <summary>
    ''' Clears SysVar.iStrData before opening LookCust in "CUSTID" mode with the current text, and
    ''' copies back the trimmed iStrData only when the lookup returns OK. A cancelled lookup leaves
    ''' the field unchanged.
    ''' </summary>
    Private Sub LookCustId()
        ' Customer Look UP
        SysVar.iStrData = " "
        Dim invLook As New LookCust(TxtSchId.Text.ToString(), "CUSTID")
        If invLook.ShowDialog() = Windows.Forms.DialogResult.OK Then

            TxtSchId.Text = SysVar.iStrData.ToString().Trim()

        End If
        invLook.Dispose()
    End Sub
    ''' <summary>
    ''' Same lookup pattern as LookCustId, seeded with the phone value and run in "PHONE" mode.
    ''' </summary>
    Private Sub LookCustPhone()
        ' Customer Look UP
        SysVar.iStrData = " "
        Dim invLook As New LookCust(TdbPhone.Value.ToString(), "PHONE")
        If invLook.ShowDialog() = Windows.Forms.DialogResult.OK Then

            TdbPhone.Value = SysVar.iStrData.ToString().Trim()

        End If
        invLook.Dispose()
    End Sub
    ''' <summary>
    ''' Same lookup pattern as LookCustId, seeded with the customer name and run in "NAME" mode.
    ''' </summary>
    Private Sub LookCustName()
        ' Customer Look UP
        SysVar.iStrData = " "
        Dim invLook As New LookCust(TxtSchName.Text.ToString(), "NAME")
        If invLook.ShowDialog() = Windows.Forms.DialogResult.OK Then

            TxtSchName.Text = SysVar.iStrData.ToString().Trim()

        End If
        invLook.Dispose()
    End Sub
    ''' <summary>
    ''' Called with False while a query runs or a view screen is open, and with True afterwards, so
    ''' no second search or view can start midway.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        ' Enable or disable all controls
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
        C1NSchWO.Enabled = lSet
        TxtVeh_Id.Enabled = lSet
        DbGInv.Enabled = lSet
        BtnSearch.Enabled = lSet
        BtnSelect.Enabled = lSet
        BtnViewParts.Enabled = lSet
        BtnViewLabour.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnBoth.Enabled = lSet
        C1NFromInv.Enabled = lSet
        C1NToInv.Enabled = lSet
    End Sub
    ''' <summary>
    ''' Checks the number and date ranges, then builds one SELECT whose WHERE clause ANDs every
    ''' non-empty criterion, fills dsInv and rebinds the grid. A failed check shows a message and
    ''' leaves the grid as it was.
    ''' </summary>
    Private Sub OpenDatabases()
        ' Initialize Variables
        Dim cSQL As String
        Dim cCustid As String
        Dim cCloseSQL As String
        Dim msg As String
        Dim dDFromDate As Date
        Dim dDToDate As Date

        If C1NToInv.Value > 0 And C1NFromInv.Value > 0 Then
            If C1NFromInv.Value > C1NToInv.Value Then
                MsgBox("Error in Invoice Number Range!", MsgBoxStyle.Critical, "Invoice Number Selection Validation")
                Exit Sub
            End If
        End If

        ' When either bound is set, From must not exceed To. For example, From 500 with To left at
        ' 0 is rejected, while From 0 with To 300 passes and searches invoices 0 through 300.
        If C1NFromInv.Value > 0 Or C1NToInv.Value > 0 Then
            If C1NFromInv.Value > C1NToInv.Value Then
                MsgBox("Error in Invoice Number Range!", MsgBoxStyle.Critical, "Invoice Number Selection Validation")
                Exit Sub
            End If
        End If

        ' Validate Dates
        If Not C1DFromDate.ValueIsDbNull And Not C1DToDate.ValueIsDbNull Then
            ' Only the date parts are compared, so a time of day on either value cannot cause a
            ' false range error. The check runs only when both dates are set.
            dDFromDate = (C1DFromDate.Value)
            dDToDate = (C1DToDate.Value)
            If dDFromDate.Date > dDToDate.Date Then
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                Exit Sub
            End If
        End If

        ' Columns returned to the grid; Select and the View buttons read the invoice number from
        ' grid column 1 of the current row.
        cSQL = "CUST_ID, INVOICE.INVOICE, INVDATE, PARTS, LABOUR, TOTAL, UNITNO, PLATENO, REGNO, SIXID, " & _
               "AMT_PAID, STATUS, COMPANY, PONUM, PHONE, ENGINESERIAL"

        cSQL = cSQL.ToString() + ", VEH_ID, ORDERNUM, CLAIMNO"

        cCustid = TxtSchId.Text.ToString.Trim
        ' Controls stay disabled until the end of this method, which re-enables them even after a
        ' query error because the Catch does not exit.
        BtnSet(False)


        ' Voided invoices are always excluded, and every later criterion is appended with AND.
        cCloseSQL = "SELECT " + cSQL.ToString() + " FROM INVOICE WHERE VOID = False"

        If cCustid.ToString().Length > 0 Then
            ' Done in seperate section in case all Blank Customer ID's are to be printed
            If cCustid.ToString().Length < 20 Then
                ' The code is padded to 20 characters, the same width TxtSchId_Validating uses for
                ' its lookup, so the equality test compares like with like. For example, "ABC"
                ' becomes "ABC" followed by 17 spaces.
                cCustid = cCustid.ToString() + Space(20 - cCustid.ToString().Trim().Length)
            End If
            cCloseSQL = cCloseSQL + " AND CUST_ID = " + SysFunc.PrepareStr(cCustid.ToString())
        End If

        If ChkOutstanding.Checked Then
            ' The literal includes a trailing space after DUE, so it matches only that exact
            ' padded value.
            cCloseSQL = cCloseSQL + " AND STATUS = 'DUE '"
        End If

        If TxtPlateNo.Text.ToString().Trim().Length > 0 Then
            cCloseSQL = cCloseSQL + " AND PLATENO = " + SysFunc.PrepareStr(TxtPlateNo.Text.ToString())
        End If

        If TxtUnitNo.Text.ToString().Trim().Length > 0 Then
            cCloseSQL = cCloseSQL + " AND UNITNO = " + SysFunc.PrepareStr(TxtUnitNo.Text.ToString())
        End If

        If TxtRegNo.Text.ToString().Trim().Length > 0 Then
            cCloseSQL = cCloseSQL + " AND REGNO = " + SysFunc.PrepareStr(TxtRegNo.Text.ToString())
        End If

        If TxtEngineSerial.Text.ToString().Trim().Length > 0 Then
            cCloseSQL = cCloseSQL + " AND ENGINESERIAL = " + SysFunc.PrepareStr(TxtEngineSerial.Text.ToString())
        End If

        If TxtSixId.Text.ToString().Trim().Length > 0 Then
            cCloseSQL = cCloseSQL + " AND SIXID = " + SysFunc.PrepareStr(TxtSixId.Text.ToString())
        End If

        If TxtVeh_Id.Text.ToString().Trim().Length > 0 Then
            ' The input boxes are upper-cased in Load, and UPPER on the column makes this match
            ' independent of how VEH_ID was stored.
            cCloseSQL = cCloseSQL + " AND UPPER(VEH_ID) = " + SysFunc.PrepareStr(TxtVeh_Id.Text.ToString())
        End If

        If C1NSchWO.Value > 0 Then
            ' A numeric value, so it is appended without quoting; zero means no work-order filter.
            cCloseSQL &= " AND ORDERNUM = " & C1NSchWO.Value
        End If

        If TxtClaimNo.Text.ToString().Trim().Length > 0 Then
            cCloseSQL = cCloseSQL + " AND CLAIMNO = " + SysFunc.PrepareStr(TxtClaimNo.Text.ToString())
        End If

        If Not C1DFromDate.ValueIsDbNull And Not C1DToDate.ValueIsDbNull Then
            dDFromDate = (C1DFromDate.Value)
            dDToDate = (C1DToDate.Value)
            ' Added only when both dates are set; a single date adds no date filter. The start and
            ' end are formatted by different SysFunc helpers so the BETWEEN spans whole days as
            ' those helpers define them.
            cCloseSQL = cCloseSQL + " AND (INVDATE BETWEEN '" + SysFunc.RetDBFromDateFormatTime(dDFromDate.Date) + _
                            "' AND '" + SysFunc.RetDBDateFormatTime(dDToDate.Date) + "')"
        End If

        If C1NFromInv.Value > 0 Or C1NToInv.Value > 0 Then

            ' The range is inclusive at both ends. For example, From 100 and To 200 returns
            ' invoices 100 through 200.
            cCloseSQL &= " AND (INVOICE.INVOICE >= " & C1NFromInv.Value & " AND INVOICE.INVOICE <= " & C1NToInv.Value & ")"
        End If

        ' Results are grouped by company, then ordered by invoice number within each company.
        cCloseSQL = cCloseSQL + "  ORDER BY COMPANY, INVOICE"

        Cursor.Current = Cursors.WaitCursor

        Try

            Dim da As New VistaDBDataAdapter
            da.SelectCommand = New VistaDBCommand(cCloseSQL.ToString(), SysVar.TConn)
            ' A new DataSet on every search, so rows from the previous search never mix with the
            ' new ones.
            dsInv = New DataSet
            da.Fill(dsInv, "INVOICE")
            ' The third argument keeps the grid's existing column setup, so a restored layout and
            ' column captions survive the rebind.
            DbGInv.SetDataBinding(dsInv, "INVOICE", True)
            da.Dispose()

        Catch ex As Exception
            ' The error text is shown, but the method goes on to restore the cursor and controls.
            msg = ex.Message
            MsgBox(msg, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
        End Try

        ' A negative Bookmark means the grid has no current row, which is how an empty result is
        ' detected.
        If DbGInv.Bookmark < 0 Then
            MsgBox("No Invoices found!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Search Invoices")
        End If

        Cursor.Current = Cursors.Default
        BtnSet(True)

    End Sub
    ''' <summary>
    ''' On close, offers to save the layout only when columns were moved or resized. It writes
    ''' SINVDET.txt in the user data path and calls SaveGridLayOut, which pairs with the
    ''' ExistGridLayout and LoadLayout step in Load. It then frees the dataset and resets the
    ''' fields.
    ''' </summary>
    Private Sub SchInvDet_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        If lColChg Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                DbGInv.SaveLayout(SysFunc.ReturnUserDataPath().ToString() + "SINVDET.txt")
                SysFunc.SaveGridLayOut("SINVDET")
            End If
        End If
        If Not dsInv Is Nothing Then
            dsInv.Dispose()
        End If

        nInvNum = 0
        lDClick = False
        lColChg = False
        cLabSpell = Nothing

        GC.Collect()
    End Sub

    Private Sub SchInvDet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not DbGInv.ContainsFocus Then
            ' The form has KeyPreview on, so Enter in any control but the grid moves to the next one instead of
            ' triggering a button.
            SendKeys.Send("{Tab}")
            ' SuppressKeyPress stops the Enter key reaching the focused control, so only the Tab
            ' move takes effect.
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Prepares the form before it is shown: sets the spelling, tooltips, phone mask, upper-case
    ''' inputs and empty date and number ranges, restores any saved grid layout, and publishes the
    ''' starting invoice number.
    ''' </summary>
    Private Sub SchInvDet_Load(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) Handles MyBase.Load
        cLabSpell = "Labour"
        If SysFunc.RetIsItUS() Then
            cLabSpell = "Labor"
        End If
        ToolTip.SetToolTip(TxtSchId, "Enter Customer Code you are looking for")
        ToolTip.SetToolTip(TdbPhone, "Enter Customer Telephone # you are looking for")
        ToolTip.SetToolTip(TxtSchName, "Enter Customer Name you are looking for")
        ToolTip.SetToolTip(TxtPlateNo, "Enter Unit Plate Number you are looking for")
        ToolTip.SetToolTip(TxtEngineSerial, "Enter Engine Serial Number you are looking for")
        ToolTip.SetToolTip(TxtVeh_Id, "Enter Vehicle ID (VIN) you are looking for")
        ToolTip.SetToolTip(C1NSchWO, "Enter Work Order Number you are looking for")
        ToolTip.SetToolTip(TxtUnitNo, "Enter Unit Number you are looking for")
        ToolTip.SetToolTip(TxtClaimNo, "Enter Insurance Claim Number you are looking for")
        ToolTip.SetToolTip(TxtRegNo, "Enter Unit Registration Number you are looking for")
        ToolTip.SetToolTip(TxtSixId, "Enter Unit Last 8 digits of the VIN you are looking for")
        ToolTip.SetToolTip(C1DFromDate, "Enter From Invoice Date to Select Invoices")
        ToolTip.SetToolTip(C1DToDate, "Enter To Invoice Date to Select Invoices")
        ToolTip.SetToolTip(C1NFromInv, "Search Between From and To Invoice Numbers")
        ToolTip.SetToolTip(C1NToInv, "Search Between From and To Invoice Numbers")
        ToolTip.SetToolTip(ChkOutstanding, "Check to Select Outstanding Invoices Only. Remove Check to Select Paid and Oustanding Invoices")
        ToolTip.SetToolTip(BtnSearch, "Search Invoices that Meet your search Criteria")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Search Invoice Screen")
        ToolTip.SetToolTip(BtnSelect, "Select Invoice Highlighted")
        ToolTip.SetToolTip(BtnViewParts, "View Parts Detail of Invoice Highlighted (Selected)")
        ToolTip.SetToolTip(BtnViewLabour, "View " + cLabSpell.ToString() + " Detail of Invoice Highlighted (Selected)")
        ToolTip.SetToolTip(BtnBoth, "View Parts/" + cLabSpell.ToString() + " on one screen of Invoice Highlighted (Selected)")


        lDClick = False
        C1NSchWO.Value = 0

        ' The mask "(999) 999-9999" is exactly 14 characters. With SaveLiterals False, Value holds
        ' only the typed digits, and that is what the validation and lookup use.
        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        TdbPhone.MaskInfo.SaveLiterals = False
        ' Starts from the client default phone value; the GotFocus handler positions the caret
        ' after a three-character default.
        TdbPhone.Value = SysFunc.RetClientDefault("PHONE")


        TxtSchId.CharacterCasing = CharacterCasing.Upper
        TxtSchName.CharacterCasing = CharacterCasing.Upper
        TxtRegNo.CharacterCasing = CharacterCasing.Upper
        TxtPlateNo.CharacterCasing = CharacterCasing.Upper
        TxtClaimNo.CharacterCasing = CharacterCasing.Upper
        TxtUnitNo.CharacterCasing = CharacterCasing.Upper
        TxtSixId.CharacterCasing = CharacterCasing.Upper
        TxtVeh_Id.CharacterCasing = CharacterCasing.Upper
        TxtEngineSerial.CharacterCasing = CharacterCasing.Upper
        ' Both dates start null, so no date filter applies until the user sets both.
        C1DFromDate.ValueIsDbNull = True
        C1DToDate.ValueIsDbNull = True


        ' Zero in both means no invoice-number filter in OpenDatabases.
        C1NFromInv.Value = 0
        C1NToInv.Value = 0


        lColChg = False

        ' Restores the layout saved by FormClosing, if one exists for this screen.
        If SysFunc.ExistGridLayout("SINVDET") Then
            DbGInv.LoadLayout(SysFunc.ReturnUserDataPath().ToString() + "SINVDET.txt")
        End If

        DbGInv.FilterBar = True
        SysFunc.SetFilterEscapeChar(DbGInv)
        If SysFunc.RetIsItUS() Then
            BtnBoth.Text = "La&bor / Parts"
            BtnViewLabour.Text = "View &Labor"
            ' Renames the column 4 caption and the grid captions to the US spelling.
            DbGInv.Columns(4).Caption = "Labor"
            DbGInv.Caption = "Invoice List by Labor Code"
            DbGInv.Text = "Invoice List by Labor Code"
        End If

        ' Published at load, so a caller that reads SysVar.iInvoiceNum after Exit sees the number
        ' that was passed in.
        SysVar.iInvoiceNum = nInvNum

        Cursor.Current = Cursors.Default

    End Sub


    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        ' Setting DialogResult closes the modal form; No tells the caller that nothing was
        ' selected.
        DialogResult = Windows.Forms.DialogResult.No

    End Sub

    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click

        OpenDatabases()

    End Sub


    Private Sub BtnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect.Click
        Dim nWONum As Long

        If DbGInv.Bookmark >= 0 Then
            ' The number comes from column 1 (INVOICE) of the current row. Val gives 0 for text that
            ' does not begin with a number.
            nWONum = Val(DbGInv(DbGInv.Bookmark, 1).ToString())
        Else
            ' With no current row, the number passed to the constructor is returned instead.
            nWONum = nInvNum
        End If
        SysVar.iInvoiceNum = nWONum
        ' OK closes the form with SysVar.iInvoiceNum set for the caller to read.
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub DbGInv_ColMove(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColMoveEventArgs) Handles DbGInv.ColMove
        lColChg = True
    End Sub

    Private Sub DbGInv_ColResize(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.ColResizeEventArgs) Handles DbGInv.ColResize
        lColChg = True
    End Sub

    ''' <summary>
    ''' A double click only moves focus to the Select button, and only when the preceding MouseUp
    ''' was in the data area. The flag is reset either way.
    ''' </summary>
    Private Sub DbGInv_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DbGInv.DoubleClick
        If lDClick Then
            BtnSelect.Focus()
        End If
        lDClick = False
    End Sub

    Private Sub DbGInv_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbGInv.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            ' Enter in the grid selects the current row. The form-level KeyDown skips Enter while
            ' the grid has focus, so the key is not turned into a Tab.
            Call BtnSelect_Click(sender, e)
        End If
    End Sub

    Private Sub DbGInv_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbGInv.MouseUp
        If DbGInv.PointAt(e.X, e.Y) = PointAtEnum.AtDataArea Then
            ' Click in the data area, so check for the second click
            lDClick = True
        Else
            lDClick = False
        End If
    End Sub

    Private Sub TdbPhone_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbPhone.DoubleClick
        Call LookCustPhone()
    End Sub


    Private Sub TdbPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbPhone.GotFocus
        ' When the value is three characters, such as a three-digit default, the caret is placed
        ' at position 4 so typing continues after it.
        If TdbPhone.Value.ToString().Trim().Length = 3 Then
            TdbPhone.SelectionStart = TdbPhone.Value.ToString().Trim().Length + 1
        End If
    End Sub

    Private Sub TdbPhone_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TdbPhone.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            Call LookCustPhone()
        End If
    End Sub

    Private Sub TdbPhone_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TdbPhone.Validating
        Dim cFillTemp As String

        cFillTemp = TdbPhone.Value.ToString().Trim()
        ' Only values longer than three characters are checked, so leaving just the default does
        ' not trigger a lookup. The value is padded to 14 characters and searched on the
        ' CUSTOMER_PHONE index.
        If cFillTemp.ToString().Trim().Length > 3 Then
            ' Phone Validation
            If cFillTemp.ToString().Trim.Length < 14 Then
                cFillTemp = SysFunc.FillInSpace(cFillTemp.ToString(), 14)
            End If
            If SysVar.TCustomerTable.Find("PHONE:" + SysFunc.PrepareStr(cFillTemp.ToString()), "CUSTOMER_PHONE", False, False) Then
                ' On a match, the customer code and name are filled from the current record of
                ' TCustomerTable.
                TxtSchId.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Cust_Id").ToString().Trim()
                TxtSchName.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString().Trim()
            Else
                ' Not found
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                ' On a miss, the phone resets to the client default. The event is not cancelled,
                ' so focus can still leave the field.
                TdbPhone.Value = SysFunc.RetClientDefault("PHONE")
                MsgBox("Customer Telephone Number NOT on File. Press F5 or Double Click to Search/Browse Customers!", MsgBoxStyle.Critical, "Customer Telephone Number Validation")
            End If
        End If
    End Sub

    Private Sub TxtSchId_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSchId.DoubleClick
        Call LookCustId()
    End Sub

    Private Sub TxtSchId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSchId.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            Call LookCustId()
        End If
    End Sub

    Private Sub TxtSchId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchId.Validating
        Dim cFillTemp As String

        cFillTemp = TxtSchId.Text.ToString().Trim()
        ' An empty code is not checked, which leaves the search without a customer filter.
        If cFillTemp.ToString().Trim().Length > 0 Then
            ' Customer Validation
            cFillTemp = SysFunc.FillInSpace(cFillTemp.ToString(), 20)
            ' The code is padded to 20 characters and searched on the CUSTOMER_CUSTID index. A
            ' match fills in the name and phone from that record.
            If SysVar.TCustomerTable.Find("CUST_ID:" + SysFunc.PrepareStr(cFillTemp.ToString()), "CUSTOMER_CUSTID", False, False) Then
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                TxtSchId.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Cust_Id").ToString().Trim()
                TxtSchName.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString().Trim()
                TdbPhone.Value = DBFOpen.GetStrData(SysVar.TCustomerTable, "Phone").ToString().Trim()
            Else
                ' Not found
                MsgBox("Customer Code NOT on File. Press F5 or Double Click to Search / Browse Customer!", _
                        MsgBoxStyle.Critical, "Customer Code Validation")
                ' On a miss, the code, name and phone are cleared or reset together, so no
                ' half-matched customer criteria remain.
                TxtSchId.Clear()
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                TdbPhone.Value = SysFunc.RetClientDefault("PHONE")
                TxtSchName.Clear()
            End If
        End If

    End Sub

    Private Sub TxtSchName_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSchName.DoubleClick
        Call LookCustName()
    End Sub

    Private Sub TxtSchName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSchName.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            Call LookCustName()
        End If
    End Sub

    Private Sub TxtSchName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSchName.Validating
        Dim cFillTemp As String

        cFillTemp = TxtSchName.Text.ToString().Trim()
        If cFillTemp.ToString().Trim().Length > 0 Then
            ' Customer Name Validation
            cFillTemp = SysFunc.FillInSpace(cFillTemp.ToString(), 50)
            ' The name is padded to 50 characters and searched on the CUSTOMER_COMPANY index. A
            ' match replaces the code, name and phone with that customer's values.
            If SysVar.TCustomerTable.Find("COMPANY:" + SysFunc.PrepareStr(cFillTemp.ToString()), "CUSTOMER_COMPANY", False, False) Then
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                TxtSchId.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Cust_Id").ToString().Trim()
                TxtSchName.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString().Trim()
                TdbPhone.Value = DBFOpen.GetStrData(SysVar.TCustomerTable, "Phone").ToString().Trim()
            Else
                ' Not found
                MsgBox("Customer Name NOT on File. Press F5 or Double Click to Search Customer Name!", _
                    MsgBoxStyle.Critical, "Customer Name Validation")
                TdbPhone.EditMask = "(999) 999-9999"
                TdbPhone.MaskInfo.SaveLiterals = False
                ' On a miss, both name and code are cleared, but the phone value is left as it
                ' was.
                TxtSchName.Clear()
                TxtSchId.Clear()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Needs a current row and the "WV" right on SysVar.INVOICE_MAINTENANCE. It starts with the
    ''' labour screen and then alternates to the parts screen for the same invoice. The loop ends
    ''' only when SysVar.iRetOpen is False after a screen closes.
    ''' </summary>
    Private Sub BtnViewLabour_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnViewLabour.Click
        Dim nWONum As Long

        If DbGInv.Bookmark >= 0 Then
            If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then

                BtnSet(False)
                SysVar.iRetOpen = True
                ' The invoice number is taken from grid column 1 of the current row and passed to
                ' each view screen.
                nWONum = DbGInv(DbGInv.Bookmark, 1)
                While SysVar.iRetOpen
                    Dim InvLabC As New InvLab(nWONum, "VIEW")
                    InvLabC.ShowDialog(Me)
                    InvLabC.Dispose()
                    If SysVar.iRetOpen Then
                        Dim InvPartC As New InvPart(nWONum, "VIEW")
                        InvPartC.ShowDialog(Me)
                        InvPartC.Dispose()
                    End If
                End While
                BtnSet(True)
                DbGInv.Focus()

            End If

        End If

    End Sub


    ''' <summary>
    ''' Same as the labour view, but the alternation starts with the parts screen; SysVar.iRetOpen
    ''' must be False after a screen closes for the loop to end.
    ''' </summary>
    Private Sub BtnViewParts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnViewParts.Click
        Dim nWONum As Long

        If DbGInv.Bookmark >= 0 Then
            If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then


                SysVar.iRetOpen = True
                BtnSet(False)
                nWONum = DbGInv(DbGInv.Bookmark, 1)
                While SysVar.iRetOpen
                    Dim InvPartC As New InvPart(nWONum, "VIEW")
                    InvPartC.ShowDialog(Me)
                    InvPartC.Dispose()
                    If SysVar.iRetOpen Then
                        Dim InvLabC As New InvLab(nWONum, "VIEW")
                        InvLabC.ShowDialog(Me)
                        InvLabC.Dispose()
                    End If

                End While
                BtnSet(True)
                DbGInv.Focus()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens the combined parts and labour screen once, with no alternation loop, under the same
    ''' row and access checks.
    ''' </summary>
    Private Sub BtnBoth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBoth.Click
        Dim nWONum As Long

        If DbGInv.Bookmark >= 0 Then
            If SysFunc.ScrAccess(SysVar.INVOICE_MAINTENANCE, "WV") Then

                BtnSet(False)
                nWONum = DbGInv(DbGInv.Bookmark, 1)
                Dim InvPLC As New InvPL(nWONum)
                InvPLC.ShowDialog(Me)
                InvPLC.Dispose()
                BtnSet(True)
                DbGInv.Focus()

            End If

        End If

    End Sub

    ''' <summary>
    ''' For column 16, the display text becomes the 1-based row position: row 0 shows "1" and row 9
    ''' shows "10". Only the shown text changes, not the bound data.
    ''' </summary>
    Private Sub DbGInv_FormatText(ByVal sender As Object, ByVal e As C1.Win.C1TrueDBGrid.FormatTextEventArgs) Handles DbGInv.FormatText
        If e.ColIndex = 16 Then
            e.Value = CStr(e.Row + 1)
        End If
    End Sub
End Class
