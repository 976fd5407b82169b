' Loads one customer row from the shared customer table into its controls, lets the user edit or
' only view it, and writes it back on Save. The constructor supplies the customer id, a
' new-customer flag and a mode. Load fills the cellular provider combo from the CELLPROV table
' first, then LoadCustRec either resets the controls to client defaults or copies the found row
' in, and disables editing in VIEW mode. Save inserts a row, or finds and locks the existing one,
' writes every control back, posts and unlocks, and copies a changed phone into the INVOICE,
' ESTIMATE and WORDER tables. The caller gets the outcome through DialogResult and SysVar.iRetVal,
' and Option Compare Text makes string comparisons here, such as the VIEW test, case-insensitive.
Option Compare Text

Imports VistaDB
Imports VistaDB.Provider
Imports C1.Win.C1Input

Public Class CustEdit
    ''' <summary>
    ''' The customer id as passed in. LoadCustRec and an existing-customer save replace it with the
    ''' trimmed, upper-cased, 20-character key used for lookups, so UpdatePhoneNumber filters on
    ''' that widened form.
    ''' </summary>
    Dim cCustId As String
    ''' <summary>
    ''' The phone as stored when the form opened. Save compares it with the edited phone to decide
    ''' whether the other tables need the new number.
    ''' </summary>
    Dim cOldPhone As String
    ''' <summary>
    ''' The mode is held trimmed and upper case. Only "VIEW" changes behaviour: read-only controls,
    ''' no Save button, and different button hiding for F8.
    ''' </summary>
    Dim cMode As String
    Dim cLabSpell As String
    Dim lNewCust As Boolean
    ''' <summary>
    ''' Set by TxtCust_Id_Validating when the entered code is blank or already on file. While it is
    ''' set, BtnSave_Click refuses to save.
    ''' </summary>
    Dim lAddErr As Boolean
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Calls the designer constructor first so the controls exist before the fields that Load and
    ''' LoadCustRec read are set. cCode and cM must not be Nothing, because ToString is called on
    ''' both.
    ''' </summary>
    Friend Sub New(ByVal cCode As String, ByVal lNew As Boolean, ByVal cM As String)
        Call Me.New()
        cCustId = cCode.ToString
        lNewCust = lNew
        cMode = cM.ToString().Trim().ToUpper()
    End Sub
    ''' <summary>
    ''' Runs three UPDATE statements over the shared connection SysVar.TConn, one each for INVOICE,
    ''' ESTIMATE and WORDER, and sets PHONE for every row whose CUST_ID matches cCustId. The adapter
    ''' only holds the command, and ExecuteNonQuery runs it straight away. The statements are not
    ''' wrapped in a transaction. If one throws, the error is shown, the remaining updates are
    ''' skipped, and the ones already run stay applied.
    ''' </summary>
    Private Sub UpdatePhoneNumber()
        Dim cPhone As String
        cPhone = Me.TdbPhone.Value.ToString.Trim
        Cursor.Current = Cursors.WaitCursor

        Try
            ' Both values go through SysFunc.PrepareStr before being joined into the SQL text. The
            ' phone is the control's current value, so it has the same form that Save wrote to the
            ' customer row.
            Using DSQL As New VistaDBDataAdapter, UCmd As New VistaDBCommand("UPDATE INVOICE SET PHONE = " & SysFunc.PrepareStr(cPhone.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString), SysVar.TConn)
                DSQL.UpdateCommand = UCmd
                DSQL.UpdateCommand.ExecuteNonQuery()
            End Using
            Using DSQL As New VistaDBDataAdapter, UCmd As New VistaDBCommand("UPDATE ESTIMATE SET PHONE = " & SysFunc.PrepareStr(cPhone.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString), SysVar.TConn)
                DSQL.UpdateCommand = UCmd
                DSQL.UpdateCommand.ExecuteNonQuery()
            End Using
            Using DSQL As New VistaDBDataAdapter, UCmd As New VistaDBCommand("UPDATE WORDER SET PHONE = " & SysFunc.PrepareStr(cPhone.ToString) & " WHERE CUST_ID = " & SysFunc.PrepareStr(cCustId.ToString), SysVar.TConn)
                With DSQL
                    .UpdateCommand = UCmd
                    .UpdateCommand.ExecuteNonQuery()
                End With
            End Using

        Catch myerror As Exception
            MsgBox(myerror.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
        End Try
        ' Sits after the Try block, so the cursor is restored whether the updates succeed or the
        ' error box was shown.
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Fills the form from the customer table. Load calls it only after LoadSMSServer, because the
    ''' cell provider selection searches the combo's items. A new customer gets defaults and returns
    ''' early, which also skips the VIEW lockdown at the end. An existing customer is looked up by
    ''' its widened id. If that lookup fails, the controls keep whatever they held and the id box
    ''' stays enabled.
    ''' </summary>
    Private Sub LoadCustRec()
        ' Clears any earlier code error so a fresh form can be saved.
        lAddErr = False
        LlEMail.Visible = False
        LblBalance.ResetText()
        ' The mask "(999) 999-9999" is exactly 14 characters, which matches MaxLength. With
        ' SaveLiterals off, the control's Value omits the brackets, space and dash, so only the
        ' typed digits are stored and compared.
        Me.TdbPhone.MaxLength = 14
        Me.TdbPhone.EditMask = "(999) 999-9999"
        Me.TdbPhone.MaskInfo.SaveLiterals = False
        Me.TdbFax.MaxLength = 14
        Me.TdbFax.EditMask = "(999) 999-9999"
        Me.TdbFax.MaskInfo.SaveLiterals = False
        Me.TdbCellNo.MaxLength = 14
        Me.TdbCellNo.EditMask = "(999) 999-9999"
        Me.TdbCellNo.MaskInfo.SaveLiterals = False
        ' A single space stands for "no stored phone" when the lookup below fails. The
        ' new-customer branch uses an empty string instead. Save only compares phones for existing
        ' customers.
        cOldPhone = " "
        If lNewCust = True Then
            Me.TxtCust_Id.Clear()
            Me.TxtCompany.Clear()
            Me.TxtComp2.Clear()
            Me.TxtAddr1.Clear()
            Me.TxtAddr2.Clear()
            Me.TxtCity.Clear()
            ' Province, licence province, country and the three phone fields start from
            ' client-wide defaults from SysFunc.RetClientDefault, not from blanks.
            Me.TxtProvince.Text = SysFunc.RetClientDefault("PROVINCE")
            Me.TxtDLProv.Text = SysFunc.RetClientDefault("PROVINCE")
            Me.TxtCountry.Text = SysFunc.RetClientDefault("COUNTRY")
            Me.TxtPostalCode.Clear()
            Me.TxtDlNum.Clear()
            Me.C1DDlExp.Clear()
            Me.C1DBDate.Clear()
            Me.C1NCrLimit.Value = 0
            Me.TdbFax.Clear()
            Me.TdbFax.Value = SysFunc.RetClientDefault("PHONE")
            Me.TdbPhone.Clear()
            Me.TdbPhone.Value = SysFunc.RetClientDefault("PHONE")
            Me.TdbCellNo.Clear()
            Me.TdbCellNo.Value = SysFunc.RetClientDefault("PHONE")
            Me.TxtContact.Clear()
            Me.TxtEMail.Clear()
            Me.TxtEMail2.Clear()
            Me.TxtEMail3.Clear()
            Me.TxtNotes.Clear()
            Me.TxtPstNo.Clear()
            Me.TxtWebSite.Clear()
            Me.C1NLabRate.Value = 0
            Me.C1NLabRate2.Value = 0
            Me.C1NLabRate3.Value = 0
            Me.C1NFleetLabRate.Value = 0
            Me.C1NDueDays.Value = SysFunc.ReturnDueDays
            Me.ChkActive.Checked = True
            ' The fleet check is cleared here. Setting CmbSetPrice to index 0 a few lines later
            ' fires its SelectedIndexChanged handler, which sets the check again from the combo
            ' text.
            Me.ChkFleetCust.Checked = False
            Me.ChkFleetPst.Checked = False
            Me.ChkFleetGST.Checked = False
            ' Index 0 of the provider combo is the blank row that LoadSMSServer adds first, so a
            ' new customer starts with no provider.
            Me.C1CCellProvider.SelectedIndex = 0
            Me.TxtReferredBy.Text = ""
            Me.C1DIns_Expiry.Clear()
            Me.TxtIns_Policy.Text = ""
            Me.TxtDot_No.Text = ""
            cOldPhone = ""
            Me.CmbSetPrice.SelectedIndex = 0
            Me.ChkPst.Checked = True
            ' The tax captions are set in both branches because the early Exit Sub below skips the
            ' copy that existing customers use. An empty configured PST name falls back to the
            ' generic provincial/state wording.
            If SysVar.iPstText.ToString.Trim.Length > 0 Then
                Me.ChkPst.Text = "Charge " & SysVar.iPstText.ToString
                Me.LblPstNo.Text = SysVar.iPstText.ToString.Trim & " #:"
                Me.ChkFleetPst.Text = "Fleet - Charge " & SysVar.iPstText.ToString
            Else
                Me.ChkPst.Text = "Charge Provincial/State Tax"
                Me.ChkFleetPst.Text = "Fleet - Charge Provincial/State Tax"
                Me.LblPstNo.Text = "Provincial/State Tax #:"
            End If
            ' Only the presence of iGstText is tested. The caption itself comes from
            ' SysFunc.GetTaxText for "GST" as of today's date.
            If SysVar.iGstText.ToString.Trim.Length > 0 Then
                Me.ChkFleetGST.Text = "Fleet - Charge " & SysFunc.GetTaxText("GST", Now.Date).ToString
            Else
                Me.ChkFleetGST.Text = "Fleet - Charge Federal Sales Tax"
            End If
            ' The id box keeps focus so its Validating handler checks the new code as soon as the
            ' user leaves it.
            Me.TxtCust_Id.Focus()
            Exit Sub
        End If

        ' For existing customers the tax captions follow the same rules as the new-customer branch
        ' above.
        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            Me.ChkPst.Text = "Charge " & SysVar.iPstText.ToString
            Me.LblPstNo.Text = SysVar.iPstText.ToString.Trim & " #:"
            Me.ChkFleetPst.Text = "Fleet - Charge " & SysVar.iPstText.ToString
        Else
            Me.ChkPst.Text = "Charge Provincial/State Tax"
            Me.ChkFleetPst.Text = "Fleet - Charge Provincial/State Tax"
            Me.LblPstNo.Text = "Provincial/State Tax #:"
        End If
        If SysVar.iGstText.ToString.Trim.Length > 0 Then
            Me.ChkFleetGST.Text = "Fleet - Charge " & SysFunc.GetTaxText("GST", Now.Date).ToString
        Else
            Me.ChkFleetGST.Text = "Fleet - Charge Federal Sales Tax"
        End If


        cCustId = cCustId.ToString.Trim.ToUpper
        ' The key is upper-cased and widened to 20 characters with FillInSpace. It is then
        ' searched through the CUSTOMER_CUSTID index, and a successful Find leaves the table
        ' positioned on that row for the reads below.
        If cCustId.ToString.Length < 20 Then cCustId = SysFunc.FillInSpace(cCustId.ToString, 20)

        'Populate Customer Information to Form
        If SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(cCustId.ToString), "CUSTOMER_CUSTID", False, False) = True Then

            ' String fields are trimmed on the way in, and Save writes most of them back untrimmed
            ' from the text boxes.
            Me.TxtCust_Id.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Cust_id").ToString.Trim
            Me.TxtCompany.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString.Trim
            Me.TxtComp2.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Comp2").ToString.Trim
            Me.TxtAddr1.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Addr1").ToString.Trim
            Me.TxtAddr2.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Addr2").ToString.Trim
            Me.TxtCity.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "City").ToString.Trim
            Me.TxtProvince.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Province").ToString.Trim
            Me.TxtPostalCode.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "PostalCode").ToString.Trim
            ' Phone, fax and cell are read from the row into the masked controls. The digits are
            ' then shown under the mask.
            Me.TdbPhone.Value = DBFOpen.GetStrData(SysVar.TCustomerTable, "Phone").ToString.Trim
            Me.TdbFax.Value = DBFOpen.GetStrData(SysVar.TCustomerTable, "Fax").ToString.Trim
            Me.TdbCellNo.Value = DBFOpen.GetStrData(SysVar.TCustomerTable, "CellNo").ToString.Trim
            Me.TxtDLProv.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "DlProv").ToString.Trim
            Me.TxtDlNum.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "DlNum").ToString.Trim
            Me.C1NCrLimit.Value = DBFOpen.GetDoubleData(SysVar.TCustomerTable, "CrLimit")
            ' The balance label is filled only when the balance is nonzero and is otherwise left
            ' cleared. For example, 1234.5 shows as "Amount Outstanding: $1,234.50".
            If DBFOpen.GetDoubleData(SysVar.TCustomerTable, "Balance") <> 0 Then
                Me.LblBalance.Text = "Amount Outstanding: " & Format(DBFOpen.GetDoubleData(SysVar.TCustomerTable, "Balance"), "$##,###,##0.00")
            End If

            Me.TxtContact.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Contact").ToString.Trim
            Me.TxtEMail.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "EMail").ToString.Trim
            ' The e-mail link label is shown only when an address is stored. Its text is fixed at
            ' load time, so editing TxtEMail afterwards does not change where the link points.
            If DBFOpen.GetStrData(SysVar.TCustomerTable, "EMail").ToString.Trim.Length > 0 Then
                Me.LlEMail.Visible = True
                Me.LlEMail.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "EMail").ToString.Trim
            End If
            Me.TxtEMail2.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "EMail2").ToString.Trim
            Me.TxtEMail3.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "EMail3").ToString.Trim

            Me.TxtWebSite.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "WebSite").ToString.Trim
            Me.TxtNotes.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Notes").ToString.Trim
            Me.TxtPstNo.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "PstNo").ToString.Trim
            Me.TxtCountry.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Country").ToString.Trim
            Me.C1NLabRate.Value = DBFOpen.GetDoubleData(SysVar.TCustomerTable, "LabRate")
            Me.C1NLabRate2.Value = DBFOpen.GetDoubleData(SysVar.TCustomerTable, "LabRate2")
            Me.C1NLabRate3.Value = DBFOpen.GetDoubleData(SysVar.TCustomerTable, "LabRate3")
            Me.C1NFleetLabRate.Value = DBFOpen.GetDoubleData(SysVar.TCustomerTable, "FleetLabRate")
            Me.C1NDueDays.Value = DBFOpen.GetDoubleData(SysVar.TCustomerTable, "DueDays")
            Me.ChkPst.Checked = DBFOpen.GetBooleanData(SysVar.TCustomerTable, "ChgPst")
            Me.ChkActive.Checked = DBFOpen.GetBooleanData(SysVar.TCustomerTable, "Active")
            ' Setting the fleet check fires ChkFleetCust_CheckedChanged, which moves CmbSetPrice
            ' to index 3 or 0. The SetPrice line below then overrides that, and its own handler
            ' sets the check again from the combo text. So the final fleet state follows the
            ' stored SetPrice text.
            Me.ChkFleetCust.Checked = DBFOpen.GetBooleanData(SysVar.TCustomerTable, "FLEETCUST")
            Me.ChkFleetPst.Checked = DBFOpen.GetBooleanData(SysVar.TCustomerTable, "FLEETPST")
            Me.ChkFleetGST.Checked = DBFOpen.GetBooleanData(SysVar.TCustomerTable, "FLEETGST")
            ' FindString matches the stored provider name as a prefix of an item's text. If
            ' nothing matches it returns -1, which leaves the combo without a selection.
            Me.C1CCellProvider.SelectedIndex = C1CCellProvider.FindString(DBFOpen.GetStrData(SysVar.TCustomerTable, "CellProvider").ToString)

            ' FindStringExact needs the whole trimmed text to match an item. An unknown value
            ' gives -1, which leaves no pricing option selected, and Save would then write the
            ' empty combo text.
            Me.CmbSetPrice.SelectedIndex = CmbSetPrice.FindStringExact(DBFOpen.GetStrData(SysVar.TCustomerTable, "SetPrice").ToString.Trim)

            ' Null dates are shown as empty through ValueIsDbNull rather than as a default date,
            ' and Save turns an empty control back into a database null.
            If SysVar.TCustomerTable.Get("DlExp").IsNull = True Then
                Me.C1DDlExp.ValueIsDbNull = True
            Else
                Me.C1DDlExp.Value = SysVar.TCustomerTable.Get("DlExp").Value
            End If
            If SysVar.TCustomerTable.Get("BDate").IsNull = True Then
                Me.C1DBDate.ValueIsDbNull = True
            Else
                Me.C1DBDate.Value = SysVar.TCustomerTable.Get("BDate").Value
            End If
            If SysVar.TCustomerTable.Get("Ins_Expiry").IsNull = True Then
                Me.C1DIns_Expiry.ValueIsDbNull = True
            Else
                Me.C1DIns_Expiry.Value = SysVar.TCustomerTable.Get("Ins_Expiry").Value
            End If

            Me.TxtIns_Policy.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Ins_Policy").ToString.Trim
            Me.TxtDot_No.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Dot_No").ToString.Trim

            Me.TxtReferredBy.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "ReferredBy").ToString.Trim
            ' LblChg keeps its designer caption, and the user id and the last change time ("MMM
            ' dd,yyyy hh:mm:ss tt") are added after it when present.
            If DBFOpen.GetStrData(SysVar.TCustomerTable, "UserId").ToString.Trim.Length > 0 Then
                Me.LblChg.Text = Me.LblChg.Text.ToString.Trim & "  " & DBFOpen.GetStrData(SysVar.TCustomerTable, "UserId").ToString.Trim
            End If
            If SysVar.TCustomerTable.Get("ChgDate").IsNull = False Then
                Me.LblChg.Text = Me.LblChg.Text.ToString.Trim & "  " & Format(SysVar.TCustomerTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
            End If

            ' The phone is captured untrimmed-then-trimmed from the row, matching how Save trims
            ' the control value before comparing.
            cOldPhone = DBFOpen.GetStrData(SysVar.TCustomerTable, "Phone").ToString.Trim
            ' The id is the lookup key of an existing row, so it cannot be edited. This also keeps
            ' TxtCust_Id_Validating from running for existing customers.
            Me.TxtCust_Id.Enabled = False
            Me.TxtCompany.Focus()
        End If

        ' VIEW mode disables every input, hides Save, and turns Cancel into a centred Exit button,
        ' which returns DialogResult.No like Cancel.
        If cMode = "VIEW" Then
            Me.TxtCust_Id.Enabled = False
            Me.TxtCompany.Enabled = False
            Me.TxtComp2.Enabled = False
            Me.TxtAddr1.Enabled = False
            Me.TxtAddr2.Enabled = False
            Me.TxtCity.Enabled = False
            Me.TxtProvince.Enabled = False
            Me.TxtPostalCode.Enabled = False
            Me.TxtDlNum.Enabled = False
            Me.TxtDLProv.Enabled = False
            Me.C1NCrLimit.Enabled = False
            Me.C1DDlExp.Enabled = False
            Me.C1DBDate.Enabled = False
            Me.TdbPhone.Enabled = False
            Me.TdbFax.Enabled = False
            Me.TdbCellNo.Enabled = False
            Me.TxtContact.Enabled = False
            Me.TxtEMail.Enabled = False
            Me.TxtEMail2.Enabled = False
            Me.TxtEMail3.Enabled = False
            Me.TxtWebSite.Enabled = False
            Me.TxtNotes.Enabled = False
            Me.TxtPstNo.Enabled = False
            Me.TxtCountry.Enabled = False
            Me.C1NLabRate.Enabled = False
            Me.C1NLabRate2.Enabled = False
            Me.C1NLabRate3.Enabled = False
            Me.C1NDueDays.Enabled = False
            Me.CmbSetPrice.Enabled = False
            Me.C1NFleetLabRate.Enabled = False
            Me.C1CCellProvider.Enabled = False
            Me.TxtIns_Policy.Enabled = False
            Me.C1DIns_Expiry.Enabled = False
            Me.TxtDot_No.Enabled = False
            Me.TxtReferredBy.Enabled = False
            Me.BtnSave.Visible = False
            Me.BtnCancel.Text = "E&xit"
            ' Puts the button's left edge 47 pixels left of the form's horizontal midpoint.
            Me.BtnCancel.Left = (Me.Width / 2) - 47
            ToolTip.SetToolTip(Me.BtnCancel, "Close and Exit Customer Information Screen")
            Me.Text = "Customer Information"
        End If

    End Sub


    ''' <summary>
    ''' Builds the two-column provider combo: the title row, one blank row at index 0, then one row
    ''' per CELLPROV record ordered by provider name, each holding the name and its ATSMTP server.
    ''' </summary>
    Private Sub LoadSMSServer()
        Dim dsCellProv As DataSet
        Dim iNo As Integer
        Dim lLoop As Boolean
        Me.C1CCellProvider.AddItemTitles("Provider;Server")
        ' The blank row is padded to the column widths and gives new customers, and providers that
        ' are not found, an empty choice at index 0.
        Me.C1CCellProvider.AddItem(Space(20) & ";" & Space(40))

        ' The query is retried after a failure message when the user chooses Retry. Cancel leaves
        ' only the title and blank rows in the combo.
        lLoop = True       'Trap for Active files
        ' One DataSet is reused across retries, so a failed Fill followed by Retry fills the same
        ' object.
        dsCellProv = New DataSet
        Do While lLoop = True
            Try
                Dim LDa As New VistaDBDataAdapter
                LDa.SelectCommand = New VistaDBCommand("SELECT * FROM CELLPROV ORDER BY CELLPROVIDER", SysVar.TConn)
                LDa.Fill(dsCellProv, "CELLPROV")
                ' The loop ends only after a successful Fill, or when the user picks Cancel in the
                ' error box.
                lLoop = False
                LDa.Dispose()
            Catch myerror3 As Exception
                lLoop = (MsgBox(myerror3.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Cellular Provider Database Connection - SQL Error") = MsgBoxResult.Retry)
            End Try
        Loop
        ' After Cancel the table was never created, so the method returns with only the title and
        ' blank rows loaded.
        If Not dsCellProv.Tables.Contains("CELLPROV") Then
            dsCellProv.Dispose()
            Exit Sub
        End If


        ' Each item is the provider name and its ATSMTP value joined by ";", the separator the
        ' combo uses between columns.
        For iNo = 0 To dsCellProv.Tables("CELLPROV").Rows.Count - 1
            Me.C1CCellProvider.AddItem(dsCellProv.Tables("CELLPROV").Rows(iNo).Item("CELLPROVIDER").ToString & ";" & dsCellProv.Tables("CELLPROV").Rows(iNo).Item("ATSMTP").ToString)   ' Fill Values to Combo
        Next iNo
        dsCellProv.Dispose()
    End Sub

    ''' <summary>
    ''' Resets every field and forces a garbage collection when the form closes. It reads nothing
    ''' from the form.
    ''' </summary>
    Private Sub CustEdit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        cCustId = Nothing
        cOldPhone = Nothing
        cMode = Nothing
        lNewCust = Nothing
        lAddErr = Nothing
        cLabSpell = Nothing
        GC.Collect()
    End Sub


    ''' <summary>
    ''' Sets the regional labour spelling and tooltips, then loads the provider combo before the
    ''' customer record, because LoadCustRec selects the provider from the combo's items.
    ''' </summary>
    Private Sub CustEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cLabSpell = "Labour"
        ' When SysFunc.RetIsItUS is true, the US spelling is used both in these labels and in the
        ' rate tooltips built below from cLabSpell.
        If SysFunc.RetIsItUS = True Then
            cLabSpell = "Labor"
            Me.LblLabourCap.Text = "Regular Labor Rate (Per/Hour):"
            Me.LblLabourCap2.Text = "2nd Labor Rate (Per/Hour):"
            Me.LblLabourCap3.Text = "3rd Labor Rate (Per/Hour):"
            Me.LblLaborFleetCap.Text = "Fleet Labor Rate (Per/Hour):"
        End If
        ToolTip.SetToolTip(Me.TxtCust_Id, "Enter Unique Customer Code")
        ToolTip.SetToolTip(Me.TxtCompany, "Customer Name")
        ToolTip.SetToolTip(Me.TxtComp2, "Customer Name Line 2")
        ToolTip.SetToolTip(Me.TxtAddr1, "Mailing Address Line 1")
        ToolTip.SetToolTip(Me.TxtAddr2, "Mailing Address Line 2")
        ToolTip.SetToolTip(Me.TxtCity, "Mailing City")
        ToolTip.SetToolTip(Me.TxtProvince, "Mailing Province")
        ToolTip.SetToolTip(Me.TxtPostalCode, "Mailing Postal Code")
        ToolTip.SetToolTip(Me.TdbPhone, "Telephone Number")
        ToolTip.SetToolTip(Me.TdbFax, "Customer FAX Number")
        ToolTip.SetToolTip(Me.TxtEMail, "Customer - E-Mail Address")
        ToolTip.SetToolTip(Me.TxtEMail2, "Customer - Second E-Mail Address")
        ToolTip.SetToolTip(Me.TxtEMail3, "Customer - Third E-Mail Address")
        ToolTip.SetToolTip(Me.TxtContact, "Customer Contact Name")
        ToolTip.SetToolTip(Me.TdbCellNo, "Customer Contact  - Cellular Number")
        ToolTip.SetToolTip(Me.TxtDot_No, "Enter DOT (Department of Transportation) Number assigned to Customer")
        ' Tax tooltips are built from the configured tax names. If iPstText is empty, the text
        ' reads "Enter  number assigned to customer".
        ToolTip.SetToolTip(Me.TxtPstNo, "Enter " & SysVar.iPstText.ToString.Trim & " number assigned to customer")
        ToolTip.SetToolTip(Me.TxtCountry, "Mailing Address - Country")
        ToolTip.SetToolTip(Me.ChkPst, "Check to charge " & SysVar.iPstText.ToString.Trim)
        ToolTip.SetToolTip(Me.ChkActive, "Check for current customer. Remove check for in-active Customers")
        ToolTip.SetToolTip(Me.TxtNotes, "Enter Notes for your information only on customer")
        ToolTip.SetToolTip(Me.C1NLabRate, "Enter Regular " & cLabSpell.ToString & " Rate for this customer. Enter 0 to use default amounts.")
        ToolTip.SetToolTip(Me.C1NLabRate2, "Enter 2nd " & cLabSpell.ToString & " Rate for this customer. Enter 0 to use default amounts.")
        ToolTip.SetToolTip(Me.C1NLabRate3, "Enter 3rd " & cLabSpell.ToString & " Rate for this customer. Enter 0 to use default amounts.")
        ToolTip.SetToolTip(Me.C1NDueDays, "Enter Number of days for Invoice Due Date from Invoice Date.")
        ToolTip.SetToolTip(Me.TxtWebSite, "Enter Customer Web-Site")
        ToolTip.SetToolTip(Me.C1DBDate, "Enter Customer Birth Date - If Individual")
        ToolTip.SetToolTip(Me.TxtDlNum, "Enter Driver License Number")
        ToolTip.SetToolTip(Me.TxtDLProv, "Enter Driver License issued from Province/State")
        ToolTip.SetToolTip(Me.C1DDlExp, "Enter Driver License Expiry Date")
        ToolTip.SetToolTip(Me.C1NCrLimit, "Enter Customer Credit Limit")
        ToolTip.SetToolTip(Me.C1NFleetLabRate, "Enter Fleet " & cLabSpell.ToString & " Rate for this customer. Enter 0 to use default amounts.")
        ToolTip.SetToolTip(Me.ChkFleetCust, "Check if this customer is Fleet Customer and will receive fleet rates.")
        ToolTip.SetToolTip(Me.ChkFleetPst, "Check if Fleet Customer will be charged " & SysVar.iPstText.ToString)
        ToolTip.SetToolTip(Me.ChkFleetGST, "Check if Fleet Customer will be charged " & SysFunc.GetTaxText("GST", Now.Date).ToString)
        ToolTip.SetToolTip(Me.CmbSetPrice, "Select Customer Pricing (Selling price) option on Parts")
        ToolTip.SetToolTip(Me.C1CCellProvider, "Select Cellular Provider to Send SMS texts to")
        ToolTip.SetToolTip(Me.TxtIns_Policy, "Customer Vehicle Insurance Policy Number")
        ToolTip.SetToolTip(Me.C1DIns_Expiry, "Customer Vehicle Insurance Policy Expiry Date")
        ToolTip.SetToolTip(Me.TxtReferredBy, "Enter Customer Referred By")
        ToolTip.SetToolTip(Me.BtnSave, "Save Customer Record and Exit")
        ToolTip.SetToolTip(Me.BtnCancel, "Close and Exit Customer Edit Screen")
        ' Upper casing on these boxes means typed ids, provinces, postal codes and DOT numbers are
        ' already upper case before Save.
        Me.TxtCust_Id.CharacterCasing = CharacterCasing.Upper
        Me.TxtProvince.CharacterCasing = CharacterCasing.Upper
        Me.TxtPostalCode.CharacterCasing = CharacterCasing.Upper
        Me.TxtDot_No.CharacterCasing = CharacterCasing.Upper
        SysVar.iDispArList = True     'Allow Screen to populate Accounts Dropdown
        LoadSMSServer()
        LoadCustRec()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clears the shared return value and sets DialogResult.No. When the form is shown modally,
    ''' this closes it without saving.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        SysVar.iRetVal = ""
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    ''' <summary>
    ''' Save runs in this order: reject a flagged code; for new customers, check the licence limit
    ''' and insert a row; for existing customers, find the row again and lock it. Then write every
    ''' field, post, unlock, and propagate a changed phone. Any early exit leaves the table
    ''' unchanged and the form open.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        If lAddErr = True Then
            MsgBox("Error in Code.  Please Re-Enter Code", MsgBoxStyle.Critical, "Add Customer Record")
            Exit Sub
        End If
        If lNewCust = True Then
            ' Without a licence, a new customer is refused once the table already holds more than
            ' 20 rows. The user sees a message, a browser page opens, and the LicKey dialog is
            ' shown; then the method exits without inserting.
            If SysVar.iLicense = False Then
                If SysVar.TCustomerTable.RowCount > 20 Then
                    MsgBox("Truck Repair Shop Invoicing System Maximum Customers reached.  DEMO SYSTEM.  Please Register system with Contoso Partners Inc.", MsgBoxStyle.Critical, "License Required")
                    Process.Start("http://www.contoso-partners.example")
                    Cursor.Current = Cursors.WaitCursor
                    Dim Frm As New LicKey
                    Frm.ShowDialog(Me)
                    Frm.Dispose()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
            End If
            ' The inserted row becomes current, so all the Put calls below fill it.
            SysVar.TCustomerTable.Insert()              'Appends a blank row.
            SysVar.TCustomerTable.PutDouble("Deposit", 0)     'Wipe from any Blank Appended lines
        Else
            'Lock record for Modifcations
            cCustId = cCustId.ToString.Trim.ToUpper
            ' The id is widened again the same way as in LoadCustRec, because the table may have
            ' moved since the form loaded. A failed Find, or a failed DBFOpen.LockRecord, stops
            ' the save with a "locked" message.
            If cCustId.ToString.Length < 20 Then cCustId = SysFunc.FillInSpace(cCustId.ToString, 20)
            If SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(cCustId.ToString), "CUSTOMER_CUSTID", False, False) = False Then
                MsgBox("Customer Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Customer Record")
                Exit Sub
            End If
            If DBFOpen.LockRecord(SysVar.TCustomerTable, "Customer record") = False Then
                MsgBox("Customer Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Customer Record")
                Exit Sub
            End If
        End If
        ' The id is written trimmed and upper case. For existing customers the box is disabled, so
        ' this rewrites the same id.
        SysVar.TCustomerTable.PutString("Cust_Id", Me.TxtCust_Id.Text.ToString.Trim.ToUpper)
        SysVar.TCustomerTable.PutString("Company", Me.TxtCompany.Text.ToString)
        SysVar.TCustomerTable.PutString("Comp2", Me.TxtComp2.Text.ToString)
        SysVar.TCustomerTable.PutString("Addr1", Me.TxtAddr1.Text.ToString)
        SysVar.TCustomerTable.PutString("Addr2", Me.TxtAddr2.Text.ToString)
        SysVar.TCustomerTable.PutString("City", Me.TxtCity.Text.ToString)
        SysVar.TCustomerTable.PutString("PostalCode", Me.TxtPostalCode.Text.ToString)
        SysVar.TCustomerTable.PutString("Province", Me.TxtProvince.Text.ToString)
        ' Phone, fax and cell write null when the masked control is empty, and otherwise write the
        ' value without the mask literals.
        If Me.TdbPhone.ValueIsDbNull = False Then
            SysVar.TCustomerTable.PutString("Phone", CStr(Me.TdbPhone.Value))
        Else
            SysVar.TCustomerTable.PutNull("Phone")
        End If
        If Me.TdbFax.ValueIsDbNull = False Then
            SysVar.TCustomerTable.PutString("Fax", CStr(Me.TdbFax.Value))
        Else
            SysVar.TCustomerTable.PutNull("Fax")
        End If
        SysVar.TCustomerTable.PutString("Contact", Me.TxtContact.Text.ToString)
        SysVar.TCustomerTable.PutString("EMail", Me.TxtEMail.Text.ToString)
        SysVar.TCustomerTable.PutString("EMail2", Me.TxtEMail2.Text.ToString)
        SysVar.TCustomerTable.PutString("EMail3", Me.TxtEMail3.Text.ToString)
        SysVar.TCustomerTable.PutString("PstNo", Me.TxtPstNo.Text.ToString.Trim)
        SysVar.TCustomerTable.PutString("Notes", Me.TxtNotes.Text.ToString.Trim)
        ' The numeric controls are written as doubles. A rate of 0 is kept as 0, which the
        ' tooltips describe as "use default amounts".
        SysVar.TCustomerTable.PutDouble("LabRate", Me.C1NLabRate.Value)
        SysVar.TCustomerTable.PutDouble("LabRate2", Me.C1NLabRate2.Value)
        SysVar.TCustomerTable.PutDouble("LabRate3", Me.C1NLabRate3.Value)
        SysVar.TCustomerTable.PutDouble("DueDays", Me.C1NDueDays.Value)
        SysVar.TCustomerTable.PutDouble("CrLimit", Me.C1NCrLimit.Value)
        SysVar.TCustomerTable.PutString("DlNum", Me.TxtDlNum.Text.ToString.Trim)
        SysVar.TCustomerTable.PutString("DlProv", Me.TxtDLProv.Text.ToString.Trim)
        SysVar.TCustomerTable.PutString("Dot_No", Me.TxtDot_No.Text.ToString.Trim)

        SysVar.TCustomerTable.PutString("WebSite", Me.TxtWebSite.Text.ToString.Trim)
        SysVar.TCustomerTable.PutString("Country", Me.TxtCountry.Text.ToString)
        If Me.TdbCellNo.ValueIsDbNull = False Then
            SysVar.TCustomerTable.PutString("CellNo", CStr(Me.TdbCellNo.Value))
        Else
            SysVar.TCustomerTable.PutNull("CellNo")
        End If
        SysVar.TCustomerTable.PutBoolean("ChgPST", Me.ChkPst.Checked)
        SysVar.TCustomerTable.PutBoolean("Active", Me.ChkActive.Checked)
        SysVar.TCustomerTable.PutDouble("FleetLabRate", Me.C1NFleetLabRate.Value)
        SysVar.TCustomerTable.PutBoolean("FleetCust", Me.ChkFleetCust.Checked)
        SysVar.TCustomerTable.PutBoolean("FleetPst", Me.ChkFleetPst.Checked)
        SysVar.TCustomerTable.PutBoolean("FleetGst", Me.ChkFleetGST.Checked)
        ' Pricing and provider are saved as the combo's display text, the same text LoadCustRec
        ' searches for when the form is reopened.
        SysVar.TCustomerTable.PutString("SetPrice", Me.CmbSetPrice.Text.ToString.Trim)
        SysVar.TCustomerTable.PutString("Referredby", Me.TxtReferredBy.Text.ToString.Trim)
        SysVar.TCustomerTable.PutString("CellProvider", Me.C1CCellProvider.Text.ToString)
        If Me.C1DDlExp.ValueIsDbNull = False Then
            SysVar.TCustomerTable.PutDateTime("DlExp", Me.C1DDlExp.Value)
        Else
            SysVar.TCustomerTable.PutNull("DlExp")
        End If
        If Me.C1DBDate.ValueIsDbNull = False Then
            SysVar.TCustomerTable.PutDateTime("BDate", Me.C1DBDate.Value)
        Else
            SysVar.TCustomerTable.PutNull("BDate")
        End If
        If Me.C1DIns_Expiry.ValueIsDbNull = False Then
            SysVar.TCustomerTable.PutDateTime("Ins_Expiry", Me.C1DIns_Expiry.Value)
        Else
            SysVar.TCustomerTable.PutNull("Ins_Expiry")
        End If
        SysVar.TCustomerTable.PutString("Ins_Policy", Me.TxtIns_Policy.Text.ToString.Trim)

        ' Every save stamps the current user and the time. LoadCustRec shows these in LblChg the
        ' next time the form opens.
        SysVar.TCustomerTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        SysVar.TCustomerTable.PutDateTime("ChgDate", Now)
        SysVar.TCustomerTable.Post()
        ' The lock is released on the current row by its RowId after Post.
        SysVar.TCustomerTable.Unlock(SysVar.TCustomerTable.CurrentRow.RowId)
        If lNewCust = False Then
            ' Only an existing customer whose trimmed phone differs from the loaded one triggers
            ' UpdatePhoneNumber. Because of Option Compare Text, this comparison is
            ' case-insensitive.
            If Me.TdbPhone.Value.ToString.Trim.ToString.Trim <> cOldPhone.ToString.Trim Then UpdatePhoneNumber()
        End If

        ' The caller reads the saved id from SysVar.iRetVal. It is taken from the text box
        ' untrimmed.
        SysVar.iRetVal = Me.TxtCust_Id.Text.ToString
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Runs only while the id box is enabled, which means for new customers. A code already on file
    ''' sets lAddErr, clears the box and cancels, so focus stays in the box. A blank code sets
    ''' lAddErr without cancelling, so the user can move on, but Save stays blocked until a valid
    ''' code is entered.
    ''' </summary>
    Private Sub TxtCust_Id_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Id.Validating
        Dim ccode As String
        ccode = Me.TxtCust_Id.Text.ToString.Trim.ToUpper
        lAddErr = False
        If ccode.ToString.Length > 0 Then
            ' The same upper-case, 20-character key as LoadCustRec is used, so "ab1" finds an
            ' existing "AB1".
            If ccode.ToString.Length < 20 Then ccode = SysFunc.FillInSpace(ccode.ToString, 20)
            If SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(ccode.ToString), "CUSTOMER_CUSTID", False, False) = True Then
                lAddErr = True
                MsgBox("Customer Code Already on File. Please Enter a Unique Customer Code!", MsgBoxStyle.Critical, "Customer Code Validation")
                Me.TxtCust_Id.Clear()
                ' After the box is cleared, leaving it again hits the blank-code branch and its
                ' message.
                e.Cancel = True
            End If
        Else
            MsgBox("Blank Customer Code. Please Enter a Unique Customer Code!", MsgBoxStyle.Critical, "Customer Code Validation")
            lAddErr = True
        End If
    End Sub

    ''' <summary>
    ''' A blank tax number turns the PST charge on, and any entered number turns it off. This
    ''' overrides whatever the user ticked before leaving the box.
    ''' </summary>
    Private Sub TxtPstNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPstNo.Validating
        If Me.TxtPstNo.Text.ToString.Trim.ToString.Length = 0 Then
            Me.ChkPst.Checked = True
        Else
            Me.ChkPst.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus like Tab, and F8 prints a screenshot of the form. While a date control
    ''' (birth date, licence expiry or insurance expiry) is active, only Enter is handled and the
    ''' method returns, so F8 does nothing there.
    ''' </summary>
    Private Sub CustEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' ActiveControl names are compared upper-cased against the designer names of the three
        ' date controls.
        If Me.ActiveControl.Name.ToString.ToUpper = "C1DBDATE" Then
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                e.Handled = True
                SendKeys.Send("{Tab}")                 ' Simulates a Tab keystroke
            End If
            Exit Sub
        End If
        If Me.ActiveControl.Name.ToString.ToUpper = "C1DDLEXP" Then
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                e.Handled = True
                SendKeys.Send("{Tab}")                 ' Simulates a Tab keystroke
            End If
            Exit Sub
        End If
        If Me.ActiveControl.Name.ToString.ToUpper = "C1DINS_EXPIRY" Then
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                e.Handled = True
                SendKeys.Send("{Tab}")                 ' Simulates a Tab keystroke
            End If
            Exit Sub
        End If
        ' For other controls the Tab is queued first, then the Enter key press is suppressed so
        ' the control never receives it.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")                 ' Simulates a Tab keystroke
            e.SuppressKeyPress = True
            e.Handled = True
        End If
        ' The buttons are hidden before the capture so they are left out of the image. VIEW mode
        ' has no visible Save button, so only Cancel is touched.
        If e.KeyCode = Keys.F8 Then
            If cMode = "VIEW" Then
                Me.BtnCancel.Visible = False
            Else
                Me.BtnSave.Visible = False
                Me.BtnCancel.Visible = False
            End If

            ' The bitmap is the form's outer size, so the title bar and borders are included.
            Dim myImage As New Bitmap(Me.Width, Me.Height)
            Dim mySize As New Size(Me.Width, Me.Height)
            Dim g As Graphics = Graphics.FromImage(myImage)
            ' CopyFromScreen copies whatever pixels are on screen at the form's position,
            ' including any window lying over it.
            g.CopyFromScreen(New Point(Me.Left, Me.Top), New Point(0, 0), mySize)

            Dim Frm As New PrScreen(myImage, "Print Customer Screen", True)
            Frm.ShowDialog(Me)
            Frm.Dispose()
            g.Dispose()
            myImage.Dispose()
            ' The buttons are shown again only after the print dialog closes.
            If cMode = "VIEW" Then
                Me.BtnCancel.Visible = True
            Else
                Me.BtnSave.Visible = True
                Me.BtnCancel.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the default mail handler with a mailto: address built from the link label text, which
    ''' holds the e-mail stored when the form loaded.
    ''' </summary>
    Private Sub LlEMail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LlEMail.LinkClicked
        Dim c_Url As String
        c_Url = Me.LlEMail.Text.ToString.Trim
        Process.Start("mailto:" & c_Url.ToString)
    End Sub

    ''' <summary>
    ''' A birth date is kept only if DateDiff gives at least 19 years up to today. DateDiff counts
    ''' calendar-year boundaries, so someone born in December of one year and checked in January
    ''' nineteen years later passes while still 18. Future dates give a negative result and are
    ''' cleared. Clearing does not cancel, so focus still moves on.
    ''' </summary>
    Private Sub C1DBDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1DBDate.Validating
        If Me.C1DBDate.ValueIsDbNull = False Then
            Dim dDte As DateTime
            dDte = Me.C1DBDate.Value
            If DateDiff(DateInterval.Year, ((dDte).Date), Now.Date) < 19 Then
                MsgBox("Error in Date Entered", MsgBoxStyle.Critical, "Birth date Validation")
                Me.C1DBDate.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' "FLEET" pricing and the fleet check are kept in step. Choosing FLEET ticks the box, and any
    ''' other choice clears it.
    ''' </summary>
    Private Sub CmbSetPrice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSetPrice.SelectedIndexChanged
        If Me.CmbSetPrice.Text.ToString.Trim = "FLEET" Then
            Me.ChkFleetCust.Checked = True
        Else
            Me.ChkFleetCust.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' This is the reverse link: ticking selects item 3 of the pricing combo and unticking selects
    ''' item 0. Each change fires CmbSetPrice_SelectedIndexChanged, which sets the check again from
    ''' the newly selected text.
    ''' </summary>
    Private Sub ChkFleetCust_CheckedChanged(sender As Object, e As EventArgs) Handles ChkFleetCust.CheckedChanged
        If Me.ChkFleetCust.Checked = True Then
            Me.CmbSetPrice.SelectedIndex = 3
        Else
            Me.CmbSetPrice.SelectedIndex = 0
        End If
    End Sub
End Class
