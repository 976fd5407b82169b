Option Compare Text
Imports VistaDB.Provider
Imports System.ComponentModel

Public Class SysValue

    ''' <summary>
    ''' Sets up the phone and fax masks, makes sure a settings row exists, and copies every stored
    ''' setting into its control.
    ''' </summary>
    Private Sub LoadSysRec()
        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        ' With literals not saved, the value holds only the digits. For example, "(555) 123-4567"
        ' is held as 5551234567. MaxLength 14 is the full length of the mask including its
        ' brackets, space and dash.
        TdbPhone.MaskInfo.SaveLiterals = False

        TdbFax.MaxLength = 14
        TdbFax.EditMask = "(999) 999-9999"
        TdbFax.MaskInfo.SaveLiterals = False

        ' The settings live in the first row of the table. An empty table gets one blank row here,
        ' so that First() and the reads below have a record to land on.
        If SysVar.TSysValueTable.RowCount = 0 Then
            SysVar.TSysValueTable.Insert()
            SysVar.TSysValueTable.Post()
        End If

        SysVar.TSysValueTable.First()

        ' Stored text is trimmed so that padding in the fields does not show in the boxes or get
        ' saved back.
        TxtCompany.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "Company").ToString.Trim
        TxtComp2.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "Comp2").ToString.Trim
        TxtAddr1.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "Addr1").ToString.Trim
        TxtAddr2.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "Addr2").ToString.Trim
        TxtCity.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "City").ToString.Trim
        TxtProvince.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "Province").ToString.Trim
        TxtPostalCode.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "PostalCode").ToString.Trim
        TxtCountry.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "Country").ToString.Trim
        TdbPhone.Value = DBFOpen.GetStrData(SysVar.TSysValueTable, "Phone").ToString.Trim
        TdbFax.Value = DBFOpen.GetStrData(SysVar.TSysValueTable, "Fax").ToString.Trim
        TxtEMail.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "EMail").ToString.Trim
        TxtWebSite.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "WebSite").ToString.Trim
        C1NInvoice.Value = DBFOpen.GetInt64Data(SysVar.TSysValueTable, "Invoice")
        ChkSupply.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "ChkSupply")
        C1NSupRate.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "SupRate")
        C1NIntRate.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "IntRate")
        C1NMaxSup.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "MaxSup")
        C1NLabRate.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "LabRate")
        C1NLabRate2.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "LabRate2")
        C1NLabRate3.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "LabRate3")
        C1NFleetLabRate.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "FleetLabRate")
        C1NDueDays.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "DueDays")
        C1NDecalDays.Value = DBFOpen.GetInt64Data(SysVar.TSysValueTable, "DecalDays")
        ChkPartsDiscount.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "PartsDiscount")
        ChkLabourDiscount.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "LabourDiscount")
        ChkArCopy.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "ArCopy")
        ChkOffCopy.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "OffCopy")
        ChkBalance.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "ChkBalance")
        ChkOpenHours.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "OpenHours")
        ChkOpenHelp.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "OpenHelp")
        ChkShowDollarsWO.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "ShowDollarsWO")
        ChkPrCustIDOnInvoice.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "PrCustIDOnInvoice")
        ChkSupplyLabour.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "SupplyLabour")
        ChkCC_ReqEmail.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "CC_ReqEmail")
        TxtTerms.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "Terms").ToString.Trim
        TxtLegalInv.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "LegalInv").ToString.Trim
        TxtPif_No.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "Pif_No").ToString.Trim
        TxtInvTextBold.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "InvTextBold").ToString.Trim
        TxtInvHead.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "InvHead").ToString.Trim

        TxtCompany.Focus()
    End Sub
    Private Sub SysValue_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect()
    End Sub
    Private Sub SysValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The designer sets KeyPreview, so the form sees Enter before any control does and turns
        ' it into Tab. Because the key press is suppressed, the multiline legal text boxes never
        ' receive Enter as a line break.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub SysValue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(TxtCompany, "Business Name to Print on Invoice")
        ToolTip.SetToolTip(TxtComp2, "Second line of Business Name to Print on Invoice")
        ToolTip.SetToolTip(TxtAddr1, "Mailing Address Line 1")
        ToolTip.SetToolTip(TxtAddr2, "Mailing Address Line 2")
        ToolTip.SetToolTip(TxtCity, "Mailing City")
        ToolTip.SetToolTip(TxtProvince, "Mailing Province")
        ToolTip.SetToolTip(TxtPostalCode, "Mailing Postal Code")
        ToolTip.SetToolTip(TxtCountry, "Mailing Country")
        ToolTip.SetToolTip(TdbPhone, "Business Telephone Number")
        ToolTip.SetToolTip(TdbFax, "Business FAX Number")
        ToolTip.SetToolTip(TxtEMail, "Business - E-Mail Address")
        ToolTip.SetToolTip(TxtWebSite, "Business Web-Site Address")
        ToolTip.SetToolTip(C1NIntRate, "Enter Interest Rate to charge on selected Overdue Invoices")
        ToolTip.SetToolTip(C1NSupRate, "Enter % of Invoice Total before taxes to charge for Shop Supplies")
        ToolTip.SetToolTip(ChkSupply, "Check to default calculation of Shop Supplies on New Invoices")
        ToolTip.SetToolTip(C1NMaxSup, "Enter Maximum amount in dollars for Shop Supplies")
        ToolTip.SetToolTip(C1NInvoice, "Enter Next Invoice Number")
        ToolTip.SetToolTip(ChkArCopy, "Default check on Invoice printing of Accounting copy")
        ToolTip.SetToolTip(ChkOffCopy, "Default check on Invoice printing of Office copy")
        ToolTip.SetToolTip(ChkBalance, "Check to print Customer Total outstanding balance on all invoices")
        ToolTip.SetToolTip(ChkPartsDiscount, "Check - Apply Discount on Parts.")
        ToolTip.SetToolTip(ChkShowDollarsWO, "Check - Show Amounts ($$'s) in Work Order Screens and Printout.")
        ToolTip.SetToolTip(ChkPrCustIDOnInvoice, "Check - Print Customer Code (Next to Customer Name) on Invoice and Work Orders")
        ' RetIsItUS picks the "Labor" spelling; otherwise "Labour" is used, here and in the
        ' captions changed after loading.
        ToolTip.SetToolTip(ChkLabourDiscount, "Check - Apply Discount on " & IIf(RetIsItUS() = True, "Labor", "Labour"))
        ToolTip.SetToolTip(ChkOpenHours, "Check - Opens Technicians Hours entry screen automatically after each Invoice " & IIf(RetIsItUS() = True, "Labor", "Labour") & " data entry line.")
        ToolTip.SetToolTip(C1NLabRate, "Enter Default Regular " & IIf(RetIsItUS() = True, "Labor", "Labour") & " Rate per Hour")
        ToolTip.SetToolTip(C1NLabRate2, "Enter 2nd Default " & IIf(RetIsItUS() = True, "Labor", "Labour") & " Rate per Hour")
        ToolTip.SetToolTip(C1NLabRate3, "Enter 3rd Default " & IIf(RetIsItUS() = True, "Labor", "Labour") & " Rate per Hour")
        ToolTip.SetToolTip(ChkOpenHelp, "Check - Open Startup window next you start this system.")
        ToolTip.SetToolTip(C1NFleetLabRate, "Enter Default Fleet " & IIf(RetIsItUS() = True, "Labor", "Labour") & " Rate per Hour")
        ToolTip.SetToolTip(ChkSupplyLabour, "Check - If Supplies will be calculated based on " & IIf(RetIsItUS() = True, "Labor", "Labour") & " charges on Invoice")
        ToolTip.SetToolTip(TxtTerms, "Terms to Print on Invoice")
        ToolTip.SetToolTip(TxtLegalInv, "Invoice Legal text to print at the bottom of Invoice (Fine Print)")
        ToolTip.SetToolTip(C1NDueDays, "Number of days between Invoice and Invoice Due date")
        ToolTip.SetToolTip(C1NDecalDays, "# of Days for Unit Selection between current date to Decal Expiry date")
        ToolTip.SetToolTip(TxtInvHead, "Line to print under the address line on Invoice, Work Orders and Estimates")
        ToolTip.SetToolTip(ChkCC_ReqEmail, "Copy all E-Mails sent out from DRALEVO to Copy (CC) to senders email address")
        ToolTip.SetToolTip(TxtInvTextBold, "Bold text to print under Invoice legal text")
        ToolTip.SetToolTip(TxtPif_No, "PIF License Number")
        ToolTip.SetToolTip(BtnSave, "Save System Default and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit System Defaults Screen")

        TxtProvince.CharacterCasing = CharacterCasing.Upper
        TxtPostalCode.CharacterCasing = CharacterCasing.Upper

        ' Stored values are loaded only after the tooltips and upper-case settings are in place,
        ' and before the captions are changed to the US spelling.
        LoadSysRec()
        If RetIsItUS() = True Then
            ChkLabourDiscount.Text = "Invoice - Apply Discount on Labor"
            ChkOpenHours.Text = "Open Technicians Hours screen after each Invoice Labor line entry"
            LblDefFleetLabCap.Text = "Default Fleet Labor Rate $$:"
            LblLabDefRateCap.Text = "Default Labor Rate $$:"
            ChkSupplyLabour.Text = "Charge Shop Supplies on Labor only"
        End If

        ' Live spell checking is turned on only for the two printed legal text boxes.
        C1SpellCheck.SetActiveSpellChecking(TxtInvTextBold, True)
        C1SpellCheck.SetActiveSpellChecking(TxtLegalInv, True)
    End Sub

    ''' <summary>
    ''' Writes every control back to the single settings row, then clears the decal expiry list if
    ''' the decal day count changed.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Cursor.Current = Cursors.WaitCursor
        Dim bDeleteDecalRecs As Boolean = False

        ' The table is moved to the settings row before the old decal value is read and before the
        ' row is locked.
        SysVar.TSysValueTable.First()
        ' The stored decal day count has to be read before the record is overwritten below,
        ' because after Post the old value is gone and a change could no longer be detected.
        If Not DBFOpen.GetDoubleData(SysVar.TSysValueTable, "DecalDays") = C1NDecalDays.Value Then
            bDeleteDecalRecs = True
        End If

        ' None of the fields below are written unless the lock is obtained, and the cached company
        ' name and country then stay unchanged.
        If DBFOpen.LockRecord(SysVar.TSysValueTable, "System Defaults Record") Then
            SysVar.TSysValueTable.PutString("Company", TxtCompany.Text.ToString)
            SysVar.TSysValueTable.PutString("Comp2", TxtComp2.Text.ToString)
            SysVar.TSysValueTable.PutString("Addr1", TxtAddr1.Text.ToString)
            SysVar.TSysValueTable.PutString("Addr2", TxtAddr2.Text.ToString)
            SysVar.TSysValueTable.PutString("City", TxtCity.Text.ToString)
            SysVar.TSysValueTable.PutString("PostalCode", TxtPostalCode.Text.ToString)
            SysVar.TSysValueTable.PutString("Province", TxtProvince.Text.ToString)
            SysVar.TSysValueTable.PutString("Country", TxtCountry.Text.ToString)
            ' The designer sets EmptyAsNull, so an empty phone box is stored as a database null
            ' rather than an empty string.
            If TdbPhone.ValueIsDbNull = False Then
                SysVar.TSysValueTable.PutString("Phone", TdbPhone.Value)
            Else
                SysVar.TSysValueTable.PutNull("Phone")
            End If

            If TdbFax.ValueIsDbNull = False Then
                SysVar.TSysValueTable.PutString("Fax", TdbFax.Value)
            Else
                SysVar.TSysValueTable.PutNull("Fax")
            End If

            SysVar.TSysValueTable.PutString("WebSite", TxtWebSite.Text.ToString)
            SysVar.TSysValueTable.PutString("EMail", TxtEMail.Text.ToString)
            SysVar.TSysValueTable.PutBoolean("ChkSupply", ChkSupply.Checked)
            SysVar.TSysValueTable.PutBoolean("ArCopy", ChkArCopy.Checked)
            SysVar.TSysValueTable.PutBoolean("OffCopy", ChkOffCopy.Checked)
            SysVar.TSysValueTable.PutBoolean("ChkBalance", ChkBalance.Checked)
            SysVar.TSysValueTable.PutBoolean("OpenHours", ChkOpenHours.Checked)
            SysVar.TSysValueTable.PutBoolean("OpenHelp", ChkOpenHelp.Checked)
            SysVar.TSysValueTable.PutBoolean("ShowDollarsWO", ChkShowDollarsWO.Checked)
            SysVar.TSysValueTable.PutBoolean("PrCustIdOnInvoice", ChkPrCustIDOnInvoice.Checked)
            SysVar.TSysValueTable.PutBoolean("PartsDiscount", ChkPartsDiscount.Checked)
            SysVar.TSysValueTable.PutBoolean("LabourDiscount", ChkLabourDiscount.Checked)
            SysVar.TSysValueTable.PutBoolean("SupplyLabour", ChkSupplyLabour.Checked)
            SysVar.TSysValueTable.PutBoolean("CC_ReqEmail", ChkCC_ReqEmail.Checked)
            SysVar.TSysValueTable.PutDouble("MaxSup", C1NMaxSup.Value)
            SysVar.TSysValueTable.PutDouble("SupRate", C1NSupRate.Value)
            SysVar.TSysValueTable.PutDouble("IntRate", C1NIntRate.Value)
            SysVar.TSysValueTable.PutDouble("LabRate", C1NLabRate.Value)
            SysVar.TSysValueTable.PutDouble("LabRate2", C1NLabRate2.Value)
            SysVar.TSysValueTable.PutDouble("LabRate3", C1NLabRate3.Value)
            SysVar.TSysValueTable.PutDouble("FleetLabRate", C1NFleetLabRate.Value)
            SysVar.TSysValueTable.PutDouble("DueDays", C1NDueDays.Value)
            SysVar.TSysValueTable.PutInt64("DecalDays", C1NDecalDays.Value)
            SysVar.TSysValueTable.PutInt64("Invoice", C1NInvoice.Value)
            SysVar.TSysValueTable.PutString("Terms", TxtTerms.Text.ToString)
            SysVar.TSysValueTable.PutString("LegalInv", TxtLegalInv.Text.ToString)
            SysVar.TSysValueTable.PutString("InvTextBold", TxtInvTextBold.Text.ToString)
            SysVar.TSysValueTable.PutString("InvHead", TxtInvHead.Text.ToString)
            SysVar.TSysValueTable.PutString("Pif_No", TxtPif_No.Text.ToString)
            SysVar.TSysValueTable.Post()

            ' The lock is released only after Post, using the row id of the row that was just
            ' written.
            SysVar.TSysValueTable.Unlock(SysVar.TSysValueTable.CurrentRow.RowId)

            ' These cached values are refreshed so that other screens pick up the new company name
            ' and country without reading the table again.
            SysVar.iClientName = TxtCompany.Text.ToString.Trim
            SysVar.iClientCountry = TxtCountry.Text.ToString.Trim

        Else
            bDeleteDecalRecs = False
        End If
        ' The DECAL list is cleared only when a changed decal day count was saved. The loop ends when the
        ' delete succeeds or the user cancels; each failure shows the error and offers to try again.
        If bDeleteDecalRecs Then
            Dim bRetry As Boolean = True
            Dim sql As String = "DELETE FROM DECAL"
            Do While bRetry
                Try
                    Using dataAdapter As New VistaDBDataAdapter, deleteCmd As New VistaDBCommand(sql.ToString, SysVar.TConn)
                        dataAdapter.DeleteCommand = deleteCmd
                        dataAdapter.DeleteCommand.ExecuteNonQuery()
                    End Using

                    bRetry = False
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Decal Expiry List Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        bRetry = False
                    End If
                End Try
            Loop
        End If
        Cursor.Current = Cursors.Default
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Cancel closes with OK just as Save does, so iRetVal being cleared is what sets it apart
        ' from a save.
        SysVar.iRetVal = ""
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Keeps the next invoice number from falling below the highest invoice on file. For example,
    ''' if the last invoice in INVOICE_INVOICE order is 1050, then 1020 is reset to 1050, while 1050
    ''' and 1060 are kept. Zero or a negative entry is also reset to 1050.
    ''' </summary>
    Private Sub C1NInvoice_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1NInvoice.Validating
        Dim iInvoice As Int64 = C1NInvoice.Value
        If iInvoice > 0 Then
            If SysVar.TInvoiceTable.Find("INVOICE:" & iInvoice, "INVOICE_INVOICE", False, False) Then
                SysVar.TInvoiceTable.ActiveIndex = "INVOICE_INVOICE"
                SysVar.TInvoiceTable.Last()
                ' e.Cancel is never set, so focus always leaves the box; an out-of-range value is
                ' corrected in place rather than blocked.
                If iInvoice < DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "Invoice") Then
                    MsgBox("Invoice Number Already on File. Resetting to Last Invoice number on File.", MsgBoxStyle.Critical, "Set Next Invoice Number")
                    SysVar.TInvoiceTable.ActiveIndex = "INVOICE_INVOICE"
                    SysVar.TInvoiceTable.Last()
                    C1NInvoice.Value = DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "Invoice")
                    Exit Sub
                End If
            Else
                SysVar.TInvoiceTable.ActiveIndex = "INVOICE_INVOICE"
                SysVar.TInvoiceTable.Last()
                If iInvoice < DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "Invoice") Then
                    MsgBox("Invoice Number Already on File. Resetting to Last Invoice number on File.", MsgBoxStyle.Critical, "Set Next Invoice Number")
                    SysVar.TInvoiceTable.ActiveIndex = "INVOICE_INVOICE"
                    SysVar.TInvoiceTable.Last()
                    C1NInvoice.Value = DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "Invoice")
                    Exit Sub
                End If
            End If
        Else
            SysVar.TInvoiceTable.ActiveIndex = "INVOICE_INVOICE"
            SysVar.TInvoiceTable.Last()
            C1NInvoice.Value = DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "Invoice")
        End If
    End Sub
End Class
