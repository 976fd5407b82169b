' Runs the invoice header dialog: loading sets tooltips, fills the GL code and make lists, forces
' upper case on code fields and loads the header record. Save checks the entry and writes every
' header field into the shared invoice table. In ADD mode it writes into a newly inserted row with
' zeroed totals; otherwise it writes into the existing row for nInvNo, which it locks first. After
' posting, save passes the data on to truck data, the customer's insurance policy, a one-time
' customer record keyed by phone and the decal number, then may offer a service reminder. The
' caller learns the outcome through DialogResult and SysVar.iInvoiceNum. Option Compare Text makes
' every string = and <> here case-insensitive.
Option Compare Text

Imports System.Windows.Forms
Imports C1.Win.C1Input
Imports C1.Win
Imports VistaDB.DDA

Partial Public Class InvHead
    Inherits System.Windows.Forms.Form

    Private Sub InvHead_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(TdbPhone, "Enter a Customer Telephone Number. Press F5 or Double Click to Browse Customer File.")
        ToolTip.SetToolTip(TxtCust_Id, "Enter Customer Code. Press F5 or Double Click to Browse Customer File.")
        ToolTip.SetToolTip(TxtModel, "Enter Vehicle Model.")
        ToolTip.SetToolTip(TxtEngineSerial, "Enter Vehicle Engine Serial Number")
        ToolTip.SetToolTip(TxtCompany, "Enter Customer Billing Name")
        ToolTip.SetToolTip(TxtComp2, "Enter Customer Billing Name - Line 2")
        ToolTip.SetToolTip(TxtAddr1, "Enter Customer Billing Address Line 1")
        ToolTip.SetToolTip(TxtAddr2, "Enter Customer Billing Address Line 2")
        ToolTip.SetToolTip(TxtCity, "Enter Customer Billing Address - City")
        ToolTip.SetToolTip(TxtProvince, "Enter Customer Billing Address - Province")
        ToolTip.SetToolTip(TxtPostalCode, "Enter Customer Billing Address - Postal Code / Zip Code")
        ToolTip.SetToolTip(C1DInvDate, "Enter Invoice Date")
        ToolTip.SetToolTip(ChkAcct, "Check if this invoice is for a on-account customer")
        ToolTip.SetToolTip(ChkChgPst, "Check if Provincial/State tax is to applied - " & Trim(SysVar.iPstText.ToString))
        ToolTip.SetToolTip(ChkSupYn, "Check if System is to Automatically calculate shop supplies amount")
        ToolTip.SetToolTip(TxtPlateNo, "Enter Unit Plate Number. Press F5 or Double Click to Browse Truck List.")
        ToolTip.SetToolTip(TxtUnitNo, "Enter Unit Number. Press F5 or Double Click to Browse Truck List.")
        ToolTip.SetToolTip(TxtDecal, "Enter Unit Safety Decal Number.")
        ToolTip.SetToolTip(C1NYear, "Enter Unit Model Year.")
        ToolTip.SetToolTip(C1NHours, "Enter Number of Hours of Operation.")
        ToolTip.SetToolTip(TxtRemarks, "Enter Remarks to Print on Invoice.")
        ToolTip.SetToolTip(TxtMech, "Enter Technician/Mechanic that work was done by.")

        ToolTip.SetToolTip(C1CGLCode, "Select GL Code from the list.")
        ToolTip.SetToolTip(TxtCustRef, "Enter Customer Reference Number.")
        ToolTip.SetToolTip(TxtInspection_No, "Enter Inspection Sticker Number")
        ToolTip.SetToolTip(C1DInspection_Date, "Enter Inspection Date")
        ToolTip.SetToolTip(C1DServiceDue, "Enter Reminder Date when next service is due.")
        ToolTip.SetToolTip(C1CMake, "Select Unit Make from dropdown list.")
        ToolTip.SetToolTip(ChkInsInv, "Check - If this invoice is a Insurance Claim Invoice.")
        ToolTip.SetToolTip(TxtVeh_Id, "Enter Unit Vehicle ID (VIN).")
        ToolTip.SetToolTip(TxtBodyStyle, "Enter Vehicle Body Style.")

        ToolTip.SetToolTip(C1DMVDate, "Enter Unit Decal Expiry Date.")

        ToolTip.SetToolTip(C1DWarrantyDate, "Enter Warranty Expiry Date that relates to this Invoice.")
        ToolTip.SetToolTip(TxtRegNo, "Enter Unit Registration Number. Press F5 or Double Click to Browse Truck List.")
        ToolTip.SetToolTip(TxtSixId, "Enter Last 8 Digits of the VIN. Press F5 or DoubleClick to Browse Truck List.")
        ToolTip.SetToolTip(C1NMileage, "Enter Unit Mileage as of this Invoice Date.")
        ToolTip.SetToolTip(CmbKmMp, "Select KM for Kilometers for Mileage or M for Miles.")
        ToolTip.SetToolTip(TxtPoNum, "Enter Customer Purchase Order Number (P.O #).")
        ToolTip.SetToolTip(TxtClaimNo, "Enter Insurance Claim Number")
        ToolTip.SetToolTip(TxtCostCenter, "Enter Cost Center for this Invoice")
        ToolTip.SetToolTip(TxtPstNo, "Enter Customer Provincial/State Tax Number. This applies to customers who are exempt. " & Trim(SysVar.iPstText.ToString))
        ToolTip.SetToolTip(CmbKmMpDue, "Select KM for Kilometers for Mileage or M for Miles.")
        ToolTip.SetToolTip(C1NMileageDue, "Enter Mileage at Next Service due.")
        ToolTip.SetToolTip(C1DDueDate, "Enter Invoice Due Date.")
        ToolTip.SetToolTip(C1DIns_From, "Enter Insurance From Date")
        ToolTip.SetToolTip(C1DInsTo, "Enter Insurance Expiry Date")
        ToolTip.SetToolTip(TxtIns_Policy, "Enter Insurance Policy Number")
        ToolTip.SetToolTip(TxtUserWO, "Enter Manual Work Order Number")
        ToolTip.SetToolTip(BtnMake, "Vehicle Make List - Open to Add new Vehicle Make")
        ToolTip.SetToolTip(BtnSave, "Save Invoice Header and Exit")
        ToolTip.SetToolTip(BtnCancel, "Cancel and Exit Invoice Header - Changes and Additions will not be saved")

        ' The flag is reset on every load, so nothing carries over from an earlier use of the
        ' form.
        lUpdateInvData = False
        ' Both dropdown lists are filled before LoadInvHeadRec runs further down.
        LoadGLCode()
        LoadMakeList()
        ' Upper casing converts characters as they are typed, so these codes reach the table in
        ' upper case; Cust_Id is upper-cased again when saved.
        TxtCust_Id.CharacterCasing = CharacterCasing.Upper
        TxtSixId.CharacterCasing = CharacterCasing.Upper
        TxtPlateNo.CharacterCasing = CharacterCasing.Upper
        TxtUnitNo.CharacterCasing = CharacterCasing.Upper
        TxtVeh_Id.CharacterCasing = CharacterCasing.Upper
        TxtSixId.CharacterCasing = CharacterCasing.Upper
        TxtRegNo.CharacterCasing = CharacterCasing.Upper
        TxtPstNo.CharacterCasing = CharacterCasing.Upper
        TxtEngineSerial.CharacterCasing = CharacterCasing.Upper
        TxtCustRef.CharacterCasing = CharacterCasing.Upper
        TxtCostCenter.CharacterCasing = CharacterCasing.Upper
        TxtInspection_No.CharacterCasing = CharacterCasing.Upper
        TxtIns_Policy.CharacterCasing = CharacterCasing.Upper
        TxtClaimNo.CharacterCasing = CharacterCasing.Upper
        TxtUserWO.CharacterCasing = CharacterCasing.Upper

        ' Publishes the number the form opened with; Save replaces it with the new number in ADD
        ' mode, and Cancel sets it back to this value.
        SysVar.iInvoiceNum = nInvNo

        nCustDueDays = 0

        ' The result is read once per load and kept in lIxsator.
        lIxsator = SysFunc.IsItIxsator

        Call LoadInvHeadRec()

        ' Restores the normal pointer after the record load.
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        ' Puts back the opening invoice number, discarding any change, so the caller sees the
        ' invoice it passed in.
        SysVar.iInvoiceNum = nInvNo
        ' Setting DialogResult closes the modal form; No tells the caller that nothing was saved.
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' The range is checked only when both dates are filled; one empty date passes. For
        ' example, From on the 10th and To on the 5th of the same month fails, clears both pickers
        ' and stops the save.
        If C1DInsTo.ValueIsDbNull = False And C1DIns_From.ValueIsDbNull = False Then
            If CDate(C1DIns_From.Value).Date > CDate(C1DInsTo.Value).Date Then
                MsgBox("Error in Insurance From and To Date", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Insurance From and To Date Validation")
                C1DIns_From.Clear()
                C1DInsTo.Clear()
                Exit Sub
            End If
        End If

        ' When lAddErr is True the save is refused before any table is touched.
        If lAddErr Then
            MsgBox("Error in Invoice Data Entered.  Please Re-Enter all required data", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Invoice Header Record")
            Exit Sub
        End If

        ' nId keeps the current number in edit mode and is replaced only in ADD mode.
        Dim nId As Int64 = nInvNo
        ' With no customer code the truck link is dropped, and TruckId is later written as 0.
        If TxtCust_Id.Text.ToString.Trim.Length = 0 Then
            nTruckId = 0
        End If

        ' Because of Option Compare Text, "add" in any casing also selects this branch.
        If cMode = "ADD" Then
            ' The new number is taken before Insert, so the row is created with its key already
            ' known.
            nId = SysFunc.ReturnNextInt64Id("INVOICE", "INVOICE")
            ' Insert starts a pending row that exists only after Post further down. These defaults
            ' are set only here, so editing an invoice never resets its totals or status.
            SysVar.TInvoiceTable.Insert()
            SysVar.TInvoiceTable.PutInt64("Invoice", nId)
            SysVar.TInvoiceTable.PutInt64("LeinId", 0)
            SysVar.TInvoiceTable.PutString("InvStat", "OPEN")
            SysVar.TInvoiceTable.PutString("Status", "DUE")
            SysVar.TInvoiceTable.PutBoolean("Void", False)
            SysVar.TInvoiceTable.PutBoolean("BadDebt", False)
            SysVar.TInvoiceTable.PutDouble("OutStand", 0)
            SysVar.TInvoiceTable.PutDouble("Parts", 0)
            SysVar.TInvoiceTable.PutDouble("Labour", 0)
            SysVar.TInvoiceTable.PutDouble("DispPer", 0)
            SysVar.TInvoiceTable.PutDouble("Discount", 0)
            SysVar.TInvoiceTable.PutDouble("SubTot", 0)
            SysVar.TInvoiceTable.PutDouble("Pst", 0)
            SysVar.TInvoiceTable.PutDouble("Gst", 0)
            SysVar.TInvoiceTable.PutDouble("OtherTax1", 0)
            SysVar.TInvoiceTable.PutDouble("OtherTax2", 0)
            SysVar.TInvoiceTable.PutDouble("Interest", 0)
            SysVar.TInvoiceTable.PutDouble("Total", 0)
            SysVar.TInvoiceTable.PutInt64("OrderNum", 0)
            SysVar.TInvoiceTable.PutDouble("Amt_Paid", 0)
            SysVar.TInvoiceTable.PutDouble("Deductible", 0)
            ' The insured address fields start as a single space rather than empty.
            SysVar.TInvoiceTable.PutString("Insured", " ")
            SysVar.TInvoiceTable.PutString("InsAddr1", " ")
            SysVar.TInvoiceTable.PutString("InsAddr2", " ")
            SysVar.TInvoiceTable.PutString("InsCity", " ")
            SysVar.TInvoiceTable.PutString("InsPostalCode", " ")
            SysVar.TInvoiceTable.PutString("InsPhone", " ")
            SysVar.TInvoiceTable.PutString("InsProvince", " ")
            SysVar.TInvoiceTable.PutBoolean("IncPst", False)
            SysVar.TInvoiceTable.PutBoolean("IncOTax1", False)
            SysVar.TInvoiceTable.PutBoolean("IncOTax2", False)

            ' The new number goes to SysVar, to nInvNo and to the label, so the rest of the save
            ' and the caller see the same number.
            SysVar.iInvoiceNum = nId
            nInvNo = nId
            Me.LblInvoice.Text = nId
            Me.LblInvoice.Refresh()
        Else
            ' Positions the table on the existing row through the INVOICE_INVOICE index; if it is
            ' not found, the save stops and nothing is written.
            If SysVar.TInvoiceTable.Find("INVOICE:" & nInvNo, "INVOICE_INVOICE", False, False) = False Then
                MsgBox("Invoice Header Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Save Invoice Header Record")
                Exit Sub
            End If
            If TxtCust_Id.Text.ToString.Trim.Length > 0 Then
                DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "TRUCKID")
            End If
            ' Shop supplies are recalculated only when the stored SupYn differs from the checkbox,
            ' in either direction. This step reads the stored flag, so it must run before SupYn is
            ' overwritten below.
            If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "SupYn") = True And ChkSupYn.Checked = False Then
                SysFunc.CalcSupplies(nInvNo, ChkSupYn.Checked)
            ElseIf DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "SupYn") = False And ChkSupYn.Checked = True Then
                SysFunc.CalcSupplies(nInvNo, ChkSupYn.Checked)
            End If

            ' If the lock fails, the save stops and the row stays as it was.
            If DBFOpen.LockRecord(SysVar.TInvoiceTable, "Invoice Header Record") = False Then
                MsgBox("Invoice Header Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Save Invoice Header Record")
                Exit Sub
            End If

            ' Compares the checkbox with the stored ChgPst before that value is replaced. The
            ' warning is shown only because existing line item taxes are not recalculated here.
            If ChkChgPst.Checked <> DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "ChgPst") Then
                Dim cWordStr As String = "Labour"
                ' The spelling in the message follows the US setting.
                If SysFunc.RetIsItUS = True Then
                    cWordStr = "Labor"
                End If
                MsgBox("Charge " & Trim(SysVar.iPstText.ToString) & " changed. Edit and save all " & cWordStr.ToString & " and Parts on this Invoice to update all line item tax charges.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Charge " & Trim(SysVar.iPstText.ToString) & " Validation")
            End If

        End If

        ' An empty phone control stores a null rather than an empty string.
        If TdbPhone.ValueIsDbNull = False Then
            SysVar.TInvoiceTable.PutString("Phone", CType(TdbPhone.Value, String))
        Else
            SysVar.TInvoiceTable.PutNull("Phone")
        End If
        ' The customer code is trimmed and upper-cased so it matches codes stored elsewhere.
        SysVar.TInvoiceTable.PutString("Cust_Id", TxtCust_Id.Text.ToString.Trim.ToUpper)
        SysVar.TInvoiceTable.PutString("Company", TxtCompany.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("Comp2", TxtComp2.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("Addr1", TxtAddr1.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("Addr2", TxtAddr2.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("City", TxtCity.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("Province", TxtProvince.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("PostalCode", TxtPostalCode.Text.ToString.Trim)

        SysVar.TInvoiceTable.PutString("PlateNo", TxtPlateNo.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("UnitNo", TxtUnitNo.Text.ToString.Trim)

        ' The decal number is stored with all spaces removed (see RemoveSpaces).
        SysVar.TInvoiceTable.PutString("Decal", RemoveSpaces)
        SysVar.TInvoiceTable.PutString("BodyStyle", TxtBodyStyle.Text.ToString.Trim)
        ' The numeric controls are written straight from their Value properties.
        SysVar.TInvoiceTable.PutInt32("Year", C1NYear.Value)
        SysVar.TInvoiceTable.PutDouble("Hours", C1NHours.Value)
        SysVar.TInvoiceTable.PutDouble("HoursDue", C1NHoursDue.Value)
        SysVar.TInvoiceTable.PutString("Remarks", TxtRemarks.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("Mech", TxtMech.Text.ToString.Trim)

        SysVar.TInvoiceTable.PutString("Make", C1CMake.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("Model", TxtModel.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("Veh_Id", TxtVeh_Id.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("EngineSerial", TxtEngineSerial.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("RegNo", TxtRegNo.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("SixId", TxtSixId.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("PoNum", TxtPoNum.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("PstNo", TxtPstNo.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("CustRef", TxtCustRef.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("KmMp", CmbKmMp.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("GLCode", C1CGLCode.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutDouble("Mileage", C1NMileage.Value)
        SysVar.TInvoiceTable.PutDouble("MileageDue", C1NMileageDue.Value)
        SysVar.TInvoiceTable.PutString("KmMpDue", CmbKmMpDue.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("ClaimNo", TxtClaimNo.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("UserWo", TxtUserWO.Text.ToString.Trim)

        'Update truckinvoice file
        SysVar.TInvoiceTable.PutInt64("TruckId", nTruckId)

        ' Each optional date is written as null when its picker is empty, so a cleared date also
        ' clears the stored value.
        If C1DInsTo.ValueIsDbNull = False Then
            SysVar.TInvoiceTable.PutDateTime("InsTo", C1DInsTo.Value)
        Else
            SysVar.TInvoiceTable.PutNull("InsTo")
        End If

        If C1DIns_From.ValueIsDbNull = False Then
            SysVar.TInvoiceTable.PutDateTime("Ins_From", C1DIns_From.Value)
        Else
            SysVar.TInvoiceTable.PutNull("Ins_From")
        End If

        SysVar.TInvoiceTable.PutString("Ins_Policy", TxtIns_Policy.Text.ToString.Trim)

        ' The invoice date is never stored as null; an empty picker falls back to the current date
        ' and time.
        If C1DInvDate.ValueIsDbNull = False Then
            SysVar.TInvoiceTable.PutDateTime("InvDate", C1DInvDate.Value)
        Else
            SysVar.TInvoiceTable.PutDateTime("InvDate", Now)
        End If

        If C1DDueDate.ValueIsDbNull = False Then
            SysVar.TInvoiceTable.PutDateTime("DueDate", C1DDueDate.Value)
        Else
            SysVar.TInvoiceTable.PutNull("DueDate")
        End If

        If C1DMVDate.ValueIsDbNull = False Then
            SysVar.TInvoiceTable.PutDateTime("MvDate", C1DMVDate.Value)
        Else
            SysVar.TInvoiceTable.PutNull("MvDate")
        End If

        If C1DServiceDue.ValueIsDbNull = False Then
            SysVar.TInvoiceTable.PutDateTime("ServiceDue", C1DServiceDue.Value)
        Else
            SysVar.TInvoiceTable.PutNull("ServiceDue")
        End If

        If C1DWarrantyDate.ValueIsDbNull = False Then
            SysVar.TInvoiceTable.PutDateTime("WarrantyDate", C1DWarrantyDate.Value)
        Else
            SysVar.TInvoiceTable.PutNull("WarrantyDate")
        End If

        If C1DInspection_Date.ValueIsDbNull = False Then
            SysVar.TInvoiceTable.PutDateTime("Inspection_Date", C1DInspection_Date.Value)
        Else
            SysVar.TInvoiceTable.PutNull("Inspection_Date")
        End If

        SysVar.TInvoiceTable.PutString("Inspection_No", TxtInspection_No.Text.ToString.Trim)

        ' Without a customer code the invoice is never marked on-account, whatever the checkbox
        ' shows.
        SysVar.TInvoiceTable.PutBoolean("Acct", ChkAcct.Checked)
        If TxtCust_Id.Text.ToString.Trim.Length = 0 Then
            SysVar.TInvoiceTable.PutBoolean("Acct", False)
        End If
        SysVar.TInvoiceTable.PutBoolean("ChgPst", ChkChgPst.Checked)
        SysVar.TInvoiceTable.PutBoolean("SupYn", ChkSupYn.Checked)
        SysVar.TInvoiceTable.PutBoolean("InsInv", ChkInsInv.Checked)
        ' The fleet flag follows whether LblFleet is shown on the form.
        If LblFleet.Visible = True Then
            ' invoice from a fleet customer
            SysVar.TInvoiceTable.PutBoolean("FleetCust", True)
        Else
            SysVar.TInvoiceTable.PutBoolean("FleetCust", False)
        End If
        SysVar.TInvoiceTable.PutString("CostCenter", TxtCostCenter.Text.ToString.Trim)
        ' Records who changed the header and when, on every save.
        SysVar.TInvoiceTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        SysVar.TInvoiceTable.PutDateTime("ChgDate", Now)

        ' Post commits the row, whether new or edited; Unlock then releases it by its RowId.
        SysVar.TInvoiceTable.Post()
        SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)

        ' Set again so that both paths leave the saved number in SysVar.
        SysVar.iInvoiceNum = nId

        ' These follow-up updates run only after the header is posted, because any earlier exit
        ' skips them.
        UpdateTruckData()
        UpdateCustInsPolicy()

        ' Stays True unless an existing one-time customer record cannot be locked.
        Dim lUpdateCashControl As Boolean = True
        Dim cTempPhoneStr As String = TdbPhone.Value.ToString.Trim
        ' Only a one-time invoice (no customer code but a phone number) creates or refreshes a
        ' cash customer record.
        If TxtCust_Id.Text.ToString.Trim.ToString.Trim.Length = 0 And cTempPhoneStr.ToString.Trim.Length > 0 Then
            'check if onetime invoice and phone number > 0
            'check length of phone number
            If cTempPhoneStr.ToString.Length < 14 Then
                'update to 14 chars
                cTempPhoneStr = SysFunc.FillInSpace(cTempPhoneStr.ToString, 14)
            End If
            ' The CASHCUST table is opened for this save only and is closed and disposed below on
            ' both the found and the added path.
            Dim TOneTimeTable As IVistaDBTable = DBFOpen.OpenOneFile("CASHCUST")
            ' The lookup key is the phone padded to 14 characters and passed through PrepareStr,
            ' searched on the CASHCUST_PHONE index.
            If TOneTimeTable.Find("PHONE:" & SysFunc.PrepareStr(cTempPhoneStr.ToString), "CASHCUST_PHONE", False, False) Then
                'record found by phone number
                If DBFOpen.LockRecord(TOneTimeTable, "One-Time Customer record") = False Then
                    'record cannot be locked as currently being used by another user
                    lUpdateCashControl = False
                End If
            Else
                'record not found - Add a record
                Dim nOneTimeId As Int64 = SysFunc.ReturnNextInt64Id("CASHCUST", "COMPID")
                ' With no match, a new row is started with the next CompId, and it is filled
                ' below.
                TOneTimeTable.Insert()
                TOneTimeTable.PutInt64("CompId", nOneTimeId)
                lUpdateCashControl = True
            End If

            ' When the lock fails, the existing record is left unchanged, but the invoice save
            ' still completes.
            If lUpdateCashControl = True Then
                'update fields
                TOneTimeTable.PutString("Phone", TdbPhone.Value.ToString.Trim)
                TOneTimeTable.PutString("Company", TxtCompany.Text.ToString.Trim)
                TOneTimeTable.PutString("Comp2", TxtComp2.Text.ToString.Trim)
                TOneTimeTable.PutString("Addr1", TxtAddr1.Text.ToString.Trim)
                TOneTimeTable.PutString("Addr2", TxtAddr2.Text.ToString.Trim)
                TOneTimeTable.PutString("City", TxtCity.Text.ToString.Trim)
                TOneTimeTable.PutString("Province", TxtProvince.Text.ToString.Trim)
                TOneTimeTable.PutString("PostalCode", TxtPostalCode.Text.ToString.Trim)
                TOneTimeTable.PutString("Company", TxtCompany.Text.ToString.Trim)
                TOneTimeTable.PutString("PstNo", TxtPstNo.Text.ToString.Trim)
                TOneTimeTable.PutString("Contact", TxtContact.Text.ToString.Trim)
                TOneTimeTable.PutBoolean("ChgPst", ChkChgPst.Checked)

                'post new/changes and unlock
                TOneTimeTable.Post()
                ' Releases the row, whether it was inserted or locked above.
                TOneTimeTable.Unlock(TOneTimeTable.CurrentRow.RowId)
            End If

            'close and dispose table
            TOneTimeTable.Close()
            TOneTimeTable.Dispose()
        End If

        ' Runs after the one-time customer step and before the reminder prompt.
        UpdateDecalNum()

        ' A reminder is offered only for a new invoice whose service due date is strictly later
        ' than the current date at midnight. A due date equal to today at midnight is not greater,
        ' so no prompt appears.
        If cMode = "ADD" And C1DServiceDue.ValueIsDbNull = False Then
            'add service reminder if date > today
            If CDate(C1DServiceDue.Value) > Now.Date Then
                If MsgBox("Add Service Reminder?", MsgBoxStyle.YesNo, "Service Reminder on Vehicle") = MsgBoxResult.Yes Then
                    ' The maintenance form opens modally for the truck in nTruckId with the due
                    ' date passed in, and it is disposed once closed.
                    Dim AddServiceForm As New EditMaint(nTruckId, 0, True, "ADD", CDate(C1DServiceDue.Value))
                    AddServiceForm.ShowDialog(Me)
                    AddServiceForm.Dispose()
                End If
            End If
        End If

        ' OK closes the dialog and tells the caller the header was saved.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Returns the trimmed decal text with every space character removed, so "AB 12 C" becomes
    ''' "AB12C"; empty text returns an empty string. Only the space character is removed, not tabs.
    ''' </summary>
    Private Function RemoveSpaces() As String
        'remove spaces in string
        Dim cTempStr As String = TxtDecal.Text.ToString.Trim
        If cTempStr.ToString.Length > 0 Then
            'remove spaces
            Dim xx As Integer
            Dim cTempStr2 As String = ""
            ' Mid is 1-based, so the loop runs from 1 to the length to visit each character once.
            For xx = 1 To cTempStr.ToString.Length
                If Mid(cTempStr.ToString, xx, 1) <> " " Then
                    cTempStr2 = cTempStr2.ToString & Mid(cTempStr.ToString, xx, 1)
                End If
            Next
            cTempStr = cTempStr2.ToString.Trim
        End If

        RemoveSpaces = cTempStr.ToString
    End Function

    ''' <summary>
    ''' Copies the invoice's insurance expiry and policy number onto the customer record. This runs
    ''' only with the US setting, a filled expiry date and a non-empty customer code, and it changes
    ''' only values that are missing or out of date.
    ''' </summary>
    Private Sub UpdateCustInsPolicy()
        'Update customer insurance expiry date and policy number
        If SysFunc.RetIsItUS = True Then
            If C1DInsTo.ValueIsDbNull = False Then
                Dim cTempCustId As String = TxtCust_Id.Text.ToString.Trim
                If cTempCustId.ToString.Length > 0 Then
                    'fill customer code to 20 chars if < 20
                    cTempCustId = SysFunc.FillInSpace(cTempCustId.ToString, 20)
                    'check if cust exist in custfile
                    Dim lFindCust As Boolean = SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(cTempCustId.ToString), "CUSTOMER_CUSTID", False, False)
                    ' If the customer is not found, nothing is updated.
                    If lFindCust = True Then
                        'check if policy # different than policy on customer record
                        Dim cTempInsPolicy As String = TxtIns_Policy.Text.ToString.Trim
                        Dim dInsDate As Date = CDate(C1DInsTo.Value)
                        Dim lUpdateDate As Boolean = False
                        Dim lUpdatePolicy As Boolean = False
                        ' The expiry moves only forward. If the stored expiry is on the 20th, an
                        ' invoice expiry on the 15th leaves it alone while one on the 25th
                        ' replaces it; a null stored expiry is always filled.
                        If SysVar.TCustomerTable.Get("Ins_Expiry").IsNull = False Then
                            'compare date for update
                            If CDate(C1DInsTo.Value).Date > CDate(SysVar.TCustomerTable.Get("Ins_Expiry").Value).Date Then
                                'update to new date
                                lUpdateDate = True
                            End If
                        End If
                        'check if insurance datbase value null
                        If SysVar.TCustomerTable.Get("Ins_Expiry").IsNull = True Then
                            lUpdateDate = True
                        End If

                        'check policy number
                        If DBFOpen.GetStrData(SysVar.TCustomerTable, "Ins_Policy").ToString.Trim.Length = 0 And cTempInsPolicy.ToString.Trim.Length > 0 Then
                            'update policy if no number
                            lUpdatePolicy = True
                        ElseIf DBFOpen.GetStrData(SysVar.TCustomerTable, "Ins_Policy").ToString.Trim.Length > 0 And cTempInsPolicy.ToString.Trim.Length > 0 Then
                            'check if same or different
                            If DBFOpen.GetStrData(SysVar.TCustomerTable, "Ins_Policy").ToString.Trim <> cTempInsPolicy.ToString.Trim Then
                                'update policy
                                lUpdatePolicy = True
                            End If
                        End If

                        'update if necessary
                        If ((lUpdatePolicy = True) Or (lUpdateDate = True)) Then
                            ' If the customer record cannot be locked, the update is skipped
                            ' without a message, while the invoice itself is already saved.
                            If DBFOpen.LockRecord(SysVar.TCustomerTable, "Customer Record") = True Then
                                If lUpdateDate = True Then
                                    SysVar.TCustomerTable.PutDateTime("Ins_Expiry", C1DInsTo.Value)
                                End If
                                If lUpdatePolicy = True Then
                                    SysVar.TCustomerTable.PutString("Ins_Policy", cTempInsPolicy.ToString.Trim)
                                End If
                                SysVar.TCustomerTable.Post()
                                SysVar.TCustomerTable.Unlock(SysVar.TCustomerTable.CurrentRow.RowId)
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

End Class
