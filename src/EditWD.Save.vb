' Loads a work order header into this form and writes it back to the shared work order table. In
' ADD mode the save inserts a new row with zeroed totals; otherwise it finds the existing row and
' locks it. After the header is posted, a walk-in customer with no customer code but with a phone
' number is saved to the cash customer table. The truck, insurance policy and decal helpers then
' run, and in ADD mode the detail form opens for the new order. SysVar.iWorkOrderNum,
' SysVar.TWOrderTable, SysVar.TCustomerTable and the form fields nOrdNum, nTruckId, cMode and
' lAddErr carry state between these steps. Option Compare Text makes every = and <> string test in
' this file case-insensitive.
Option Compare Text
Imports VistaDB.DDA
Partial Public Class EditWD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The GL code, make and assigned-user lists are filled before LoadOrdHeadRec runs.
    ''' SysVar.iWorkOrderNum is set to nOrdNum just before that call.
    ''' </summary>
    Private Sub EditWD_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(Me.TdbPhone, "Enter a Customer Telephone Number. Press F5 or Double Click to Browse Customer File.")
        ToolTip.SetToolTip(Me.TxtCust_Id, "Enter Customer Code. Press F5 or Double CLick to Browse Customer File.")
        ToolTip.SetToolTip(Me.TxtCompany, "Enter Customer Billing Name")
        ToolTip.SetToolTip(Me.TxtComp2, "Enter Customer Billing Name - Line 2")
        ToolTip.SetToolTip(Me.TxtAddr1, "Enter Customer Billing Address Line 1")
        ToolTip.SetToolTip(Me.TxtAddr2, "Enter Customer Billing Address Line 2")
        ToolTip.SetToolTip(Me.TxtCity, "Enter Customer Billing Address - City")
        ToolTip.SetToolTip(Me.TxtProvince, "Enter Customer Billing Address - Province")
        ToolTip.SetToolTip(Me.TxtPostalCode, "Enter Customer Billing Address - Postal Code / Zip Code")
        ToolTip.SetToolTip(Me.C1DOrdDate, "Enter Work Order Date")
        ToolTip.SetToolTip(Me.ChkAcct, "Check if this customer has an account with you")
        ' The tax label in this tooltip comes from SysVar.iPstText at load time, so the same
        ' wording appears in the PST number tooltip and in the save warning.
        ToolTip.SetToolTip(Me.ChkChgPst, "Check if Provincial/State tax is to applied - " & SysVar.iPstText.ToString.Trim)
        ToolTip.SetToolTip(Me.ChkSupYn, "Check if System is to Automatically calculate shop supplies amount")

        ToolTip.SetToolTip(Me.TxtPlateNo, "Enter Unit Plate Number. Press F5 or Double CLick to Browse Customer Invoices with Plate Number.")
        ToolTip.SetToolTip(Me.TxtUnitNo, "Enter Unit Number. Press F5 or Double CLick to Browse Customer Invoices with Unit Number.")
        ToolTip.SetToolTip(Me.TxtDecal, "Enter Unit Safety Decal Number.")
        ToolTip.SetToolTip(Me.TxtClaimNo, "Enter Insurance Claim Number - If Insurance Claim Repairs.")
        ToolTip.SetToolTip(Me.C1NYear, "Enter Unit Model Year.")
        ToolTip.SetToolTip(Me.TxtBodyStyle, "Enter Vehicle Body Style.")
        ToolTip.SetToolTip(Me.C1NHours, "Enter Number of Hours of Operation.")
        ToolTip.SetToolTip(Me.TxtMech, "Enter Technician/Mechanic that work was done by.")
        ToolTip.SetToolTip(Me.C1CGLCode, "Select GL Code from the list.")

        ToolTip.SetToolTip(Me.TxtEngineSerial, "Enter Vehicle Engine Serial Number")
        ToolTip.SetToolTip(Me.TxtEngineType, "Enter Vehicle Engine Type")
        ToolTip.SetToolTip(Me.TxtTransmissionType, "Enter Vehicle Transmission Type")
        ToolTip.SetToolTip(Me.C1CMake, "Select Unit Make from dropdown list.")
        ToolTip.SetToolTip(Me.TxtVeh_Id, "Enter Unit Vehicle ID (VIN).")
        ToolTip.SetToolTip(Me.C1DMVDate, "Enter Unit Decal Expiry Date.")
        ToolTip.SetToolTip(Me.TxtCustRef, "Enter Customer Reference Number.")
        ToolTip.SetToolTip(Me.C1CAssignedUser, "User Created or was Assigned to this Work Order")

        ToolTip.SetToolTip(Me.TxtInspection_No, "Enter Inspection Sticker Number")
        ToolTip.SetToolTip(Me.C1DInspection_Date, "Enter Inspection Date")
        ToolTip.SetToolTip(Me.TxtRegNo, "Enter Unit Registration Number. Press F5 to Browse Customer Invoices with Registration Number.")
        ToolTip.SetToolTip(Me.TxtSixId, "Enter Last 6/8 Digits of the VIN. Press F5 or Double CLick to Browse Customer Invoices with Last 8 digits of VIN.")
        ToolTip.SetToolTip(Me.C1NMileage, "Enter Unit Mileage as of this Invoice Date.")
        ToolTip.SetToolTip(Me.CmbKmMp, "Select KM for Kilometers for Mileage or M for Miles.")
        ToolTip.SetToolTip(Me.TxtPoNum, "Enter Customer Purchase Order Number (P.O #).")

        ToolTip.SetToolTip(Me.TxtRemarks, "Enter Work Order Remarks")
        ToolTip.SetToolTip(Me.TxtCostCenter, "Enter Cost Center for this Work Order")
        ToolTip.SetToolTip(Me.ChkInsInv, "Check If this Work Order is a Insurance Claims Work Order")

        ToolTip.SetToolTip(Me.TxtPstNo, "Enter Customer Provincial/State Tax Number. This applies to customers who are exempt. " & SysVar.iPstText.ToString.Trim)
        ToolTip.SetToolTip(Me.C1DPickupDate, "Enter Customer request for Pickup Date and Time")
        ToolTip.SetToolTip(Me.C1DIns_From, "Enter Insurance From Date")
        ToolTip.SetToolTip(Me.C1DInsTo, "Enter Insurance Expiry Date")

        ToolTip.SetToolTip(Me.TxtIns_Policy, "Enter Insurance Policy Number")

        ToolTip.SetToolTip(Me.TxtUserWO, "Enter Manual Work Order Number")

        ToolTip.SetToolTip(Me.BtnSave, "Save Work Order Header and Exit")
        ToolTip.SetToolTip(Me.BtnCancel, "Cancel and Exit Work Order Header - Changes and Additions will not be saved")

        ' lUpdateInvData is cleared on every load, so a value left over from an earlier use of the
        ' form does not carry into this session.
        lUpdateInvData = False

        LoadGLCode()
        LoadMakeList()
        LoadAssignedUser()

        ' Upper casing is applied as the user types, so codes and identifiers are stored in upper
        ' case even before the save trims them.
        Me.TxtCust_Id.CharacterCasing = CharacterCasing.Upper
        Me.TxtSixId.CharacterCasing = CharacterCasing.Upper
        Me.TxtPlateNo.CharacterCasing = CharacterCasing.Upper
        Me.TxtUnitNo.CharacterCasing = CharacterCasing.Upper
        Me.TxtVeh_Id.CharacterCasing = CharacterCasing.Upper
        Me.TxtSixId.CharacterCasing = CharacterCasing.Upper
        Me.TxtRegNo.CharacterCasing = CharacterCasing.Upper
        Me.TxtPstNo.CharacterCasing = CharacterCasing.Upper
        Me.TxtEngineSerial.CharacterCasing = CharacterCasing.Upper
        Me.TxtCustRef.CharacterCasing = CharacterCasing.Upper
        Me.TxtCostCenter.CharacterCasing = CharacterCasing.Upper
        Me.TxtInspection_No.CharacterCasing = CharacterCasing.Upper
        Me.TxtIns_Policy.CharacterCasing = CharacterCasing.Upper
        Me.TxtEngineType.CharacterCasing = CharacterCasing.Upper
        Me.TxtTransmissionType.CharacterCasing = CharacterCasing.Upper
        Me.TxtClaimNo.CharacterCasing = CharacterCasing.Upper
        Me.TxtUserWO.CharacterCasing = CharacterCasing.Upper

        ' The global work order number is pointed at this form's order before the header record is
        ' loaded.
        SysVar.iWorkOrderNum = nOrdNum
        LoadOrdHeadRec()

        ' Restores the normal cursor once loading has finished.
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Cancel writes nothing to any table; it restores the global order number and returns
    ''' DialogResult.No, which closes the form when it is shown modally.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As System.Object, e As System.EventArgs) Handles BtnCancel.Click
        SysVar.iWorkOrderNum = nOrdNum
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub
    ''' <summary>
    ''' The save validates the entry, writes every header field, then updates the cash customer,
    ''' truck, insurance policy and decal data in that order; any early Exit Sub leaves the form
    ''' open.
    ''' </summary>
    Private Sub BtnSave_Click(sender As System.Object, e As System.EventArgs) Handles BtnSave.Click

        Dim cPhoneNum As String
        Dim nOrdId As Long
        Dim lSaveOK As Boolean
        Dim OCashTable As IVistaDBTable

        ' The check runs only when both insurance dates are filled and compares date parts only.
        ' From one day after To fails and clears both pickers; equal dates pass.
        If Not Me.C1DInsTo.ValueIsDbNull Then
            If Not Me.C1DIns_From.ValueIsDbNull Then
                If CType(Me.C1DIns_From.Value, Date).Date > CType(Me.C1DInsTo.Value, Date).Date Then
                    MsgBox("Error in Insurance From and To Date", vbCritical, "Insurance From and To Date Validation")
                    Me.C1DIns_From.Clear()
                    Me.C1DInsTo.Clear()
                    Exit Sub
                End If
            End If
        End If

        ' lAddErr is set by other validation on this form and blocks the whole save while it is
        ' True.
        If lAddErr Then
            MsgBox("Error in Work Order Data Entered.  Please Re-Enter all required data", vbCritical, "Work Order Header Record")
            Exit Sub
        End If

        ' nOrdId starts as the current order number and is replaced only in ADD mode.
        nOrdId = nOrdNum
        ' A blank customer code drops the truck link; the 0 is written to TruckId further down.
        If Me.TxtCust_Id.Text.ToString.Trim.Length = 0 Then
            nTruckId = 0
        End If

        ' Under Option Compare Text this test also matches "add" or "Add".
        If cMode = "ADD" Then
            ' The next order number is taken before Insert. The new row then gets zero amounts,
            ' single-space insurance strings and all tax-inclusion flags set to False.
            nOrdId = SysFunc.ReturnNextInt64Id("WORDER", "ORDERNUM")
            'ADD A NEW RECORD
            SysVar.TWOrderTable.Insert()
            SysVar.TWOrderTable.PutInt64("Invoice", 0)
            SysVar.TWOrderTable.PutInt64("OrderNum", nOrdId)
            SysVar.TWOrderTable.PutDouble("Parts", 0.0)
            SysVar.TWOrderTable.PutDouble("Labour", 0.0)
            SysVar.TWOrderTable.PutDouble("Supplies", 0.0)
            SysVar.TWOrderTable.PutDouble("SubTot", 0.0)
            SysVar.TWOrderTable.PutDouble("Pst", 0.0)
            SysVar.TWOrderTable.PutDouble("Gst", 0.0)
            SysVar.TWOrderTable.PutDouble("DispPer", 0.0)
            SysVar.TWOrderTable.PutDouble("Discount", 0.0)
            SysVar.TWOrderTable.PutDouble("OtherTax1", 0.0)
            SysVar.TWOrderTable.PutDouble("OtherTax2", 0.0)
            SysVar.TWOrderTable.PutDouble("Total", 0.0)
            SysVar.TWOrderTable.PutDouble("Deductible", 0.0)
            SysVar.TWOrderTable.PutString("Insured", " ")
            SysVar.TWOrderTable.PutString("InsAddr1", " ")
            SysVar.TWOrderTable.PutString("InsAddr2", " ")
            SysVar.TWOrderTable.PutString("InsCity", " ")
            SysVar.TWOrderTable.PutString("InsProvince", " ")
            SysVar.TWOrderTable.PutString("InsPostalCode", " ")
            SysVar.TWOrderTable.PutString("InsPhone", " ")
            SysVar.TWOrderTable.PutBoolean("IncGst", False)
            SysVar.TWOrderTable.PutBoolean("IncPst", False)
            SysVar.TWOrderTable.PutBoolean("IncoTax1", False)
            SysVar.TWOrderTable.PutBoolean("IncoTax2", False)
            SysVar.TWOrderTable.PutBoolean("CancelledWo", False)
            ' The new number is pushed into the global, the label and nOrdNum, so the later
            ' helpers and the detail form all see the same order.
            SysVar.iWorkOrderNum = nOrdId
            Me.LblOrderNum.Text = nOrdId
            Me.LblOrderNum.Refresh()
            nOrdNum = nOrdId
        Else
            ' Find positions TWOrderTable on the existing row through the WORDER_ORDERNUM index.
            ' This message is shown whenever Find returns False.
            If Not SysVar.TWOrderTable.Find("ORDERNUM:" & nOrdNum, "WORDER_ORDERNUM", False, False) Then
                MsgBox("Work Order Header Record Locked by another.  Cannot Save record.", vbCritical, "Save Work Order Header Record")
                Exit Sub
            End If
            ' When a customer code is present but no truck is linked in memory, the truck id
            ' already stored on the row is kept rather than overwritten with 0.
            If Me.TxtCust_Id.Text.ToString.Trim.Length > 0 AndAlso nTruckId = 0 Then
                nTruckId = DBFOpen.GetInt64Data(SysVar.TWOrderTable, "TRUCKID")
            End If
            ' CalcSuppliesWO runs only when the supplies checkbox differs from the stored SupYn.
            ' For example, stored True with the box cleared calls it with False. This happens
            ' before the header row is locked.
            If DBFOpen.GetBooleanData(SysVar.TWOrderTable, "SupYn") And ChkSupYn.Checked = False Then
                SysFunc.CalcSuppliesWO(nOrdNum, ChkSupYn.Checked, Me.ChkChgPst.Checked)
            ElseIf Not DBFOpen.GetBooleanData(SysVar.TWOrderTable, "SupYn") And ChkSupYn.Checked = True Then
                SysFunc.CalcSuppliesWO(nOrdNum, ChkSupYn.Checked, Me.ChkChgPst.Checked)
            End If
            ' A failed lock exits before any field is written. The supplies recalculation above
            ' has already run by this point.
            If Not DBFOpen.LockRecord(SysVar.TWOrderTable, "Work Order Header Record") Then
                MsgBox("Work Order Header Record Locked by another.  Cannot Save record.", vbCritical, "Save Work Order Header Record")
                Exit Sub
            End If
            ' A change to the charge-tax flag only produces a warning here. Existing line items
            ' keep their tax until each is edited and saved, and the new flag is written further
            ' down.
            If Me.ChkChgPst.Checked <> DBFOpen.GetBooleanData(SysVar.TWOrderTable, "ChgPst") Then
                Dim cDesc As String
                cDesc = "Labour"
                If SysFunc.RetIsItUS() Then
                    cDesc = "Labor"
                End If
                MsgBox("Charge " & SysVar.iPstText.ToString.Trim & " changed. Edit and save all " & cDesc.ToString() & " and Parts on this Work Order to update all line item tax charges.", vbCritical, "Charge " & SysVar.iPstText.ToString.Trim & " Validation")
            End If
        End If

        ' An empty phone picker is stored as a database null rather than an empty string.
        If Not Me.TdbPhone.ValueIsDbNull Then
            SysVar.TWOrderTable.PutString("Phone", Me.TdbPhone.Value)
        Else
            SysVar.TWOrderTable.PutNull("Phone")
        End If

        ' Only the customer code is upper-cased here; the other text fields rely on the casing set
        ' at load.
        SysVar.TWOrderTable.PutString("Cust_Id", Me.TxtCust_Id.Text.ToString.Trim.ToUpper)
        SysVar.TWOrderTable.PutString("Company", Me.TxtCompany.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("Comp2", Me.TxtComp2.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("Addr1", Me.TxtAddr1.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("Addr2", Me.TxtAddr2.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("City", Me.TxtCity.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("Province", Me.TxtProvince.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("PostalCode", Me.TxtPostalCode.Text.ToString.Trim)

        SysVar.TWOrderTable.PutString("PlateNo", Me.TxtPlateNo.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("UnitNo", Me.TxtUnitNo.Text.ToString.Trim)
        ' The decal value comes from RemoveSpaces rather than directly from TxtDecal.
        SysVar.TWOrderTable.PutString("Decal", Me.RemoveSpaces.ToString.Trim)
        SysVar.TWOrderTable.PutString("BodyStyle", Me.TxtBodyStyle.Text.ToString.Trim)
        SysVar.TWOrderTable.PutInt32("Year", Me.C1NYear.Value)
        SysVar.TWOrderTable.PutDouble("Hours", Me.C1NHours.Value)
        SysVar.TWOrderTable.PutString("Mech", Me.TxtMech.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("Make", Me.C1CMake.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("AssignedUser", Me.C1CAssignedUser.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("Model", Me.TxtModel.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("Veh_Id", Me.TxtVeh_Id.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("EngineSerial", Me.TxtEngineSerial.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("EngineType", Me.TxtEngineType.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("TransmissionType", Me.TxtTransmissionType.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("RegNo", Me.TxtRegNo.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("SixId", Me.TxtSixId.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("PoNum", Me.TxtPoNum.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("PstNo", Me.TxtPstNo.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("CustRef", Me.TxtCustRef.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("KmMp", Me.CmbKmMp.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("GLCode", Me.C1CGLCode.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("CostCenter", Me.TxtCostCenter.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("ClaimNo", Me.TxtClaimNo.Text.ToString.Trim)
        SysVar.TWOrderTable.PutDouble("Mileage", Me.C1NMileage.Value)
        SysVar.TWOrderTable.PutInt64("TruckId", Me.nTruckId)

        ' A missing order date is replaced with the current date and time, so OrdDate is never
        ' stored null.
        If Not Me.C1DOrdDate.ValueIsDbNull Then
            SysVar.TWOrderTable.PutDateTime("OrdDate", Me.C1DOrdDate.Value)
        Else
            SysVar.TWOrderTable.PutDateTime("OrdDate", Now())
        End If
        If Not Me.C1DMVDate.ValueIsDbNull Then
            SysVar.TWOrderTable.PutDateTime("MvDate", Me.C1DMVDate.Value)
        Else
            SysVar.TWOrderTable.PutNull("MvDate")
        End If
        If Not Me.C1DPickupDate.ValueIsDbNull Then
            SysVar.TWOrderTable.PutDateTime("PickUpDate", Me.C1DPickupDate.Value)
        Else
            SysVar.TWOrderTable.PutNull("PickUpDate")
        End If
        ' The checkbox value is overwritten by the next test, so the stored Acct ends up True
        ' exactly when a customer code is entered.
        SysVar.TWOrderTable.PutBoolean("Acct", Me.ChkAcct.Checked)
        If Me.TxtCust_Id.Text.ToString.Trim.Length = 0 Then
            SysVar.TWOrderTable.PutBoolean("Acct", False)
        Else
            SysVar.TWOrderTable.PutBoolean("Acct", True)
        End If

        If Not Me.C1DInspection_Date.ValueIsDbNull Then
            SysVar.TWOrderTable.PutDateTime("Inspection_Date", Me.C1DInspection_Date.Value)
        Else
            SysVar.TWOrderTable.PutNull("Inspection_Date")
        End If
        If Not Me.C1DInsTo.ValueIsDbNull Then
            SysVar.TWOrderTable.PutDateTime("InsTo", Me.C1DInsTo.Value)
        Else
            SysVar.TWOrderTable.PutNull("InsTo")
        End If
        If Not Me.C1DIns_From.ValueIsDbNull Then
            SysVar.TWOrderTable.PutDateTime("Ins_From", Me.C1DIns_From.Value)
        Else
            SysVar.TWOrderTable.PutNull("Ins_From")
        End If
        SysVar.TWOrderTable.PutString("Ins_Policy", Me.TxtIns_Policy.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("Inspection_No", Me.TxtInspection_No.Text.ToString.Trim)
        SysVar.TWOrderTable.PutBoolean("ChgPst", Me.ChkChgPst.Checked)
        SysVar.TWOrderTable.PutBoolean("SupYn", Me.ChkSupYn.Checked)
        SysVar.TWOrderTable.PutBoolean("InsInv", Me.ChkInsInv.Checked)
        SysVar.TWOrderTable.PutString("Remarks", Me.TxtRemarks.Text.ToString.Trim)
        SysVar.TWOrderTable.PutString("UserWo", Me.TxtUserWO.Text.ToString.Trim)
        ' Every save stamps the current user and time, including the first save of a new order.
        SysVar.TWOrderTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        SysVar.TWOrderTable.PutDateTime("ChgDate", Now())

        ' Post writes the inserted or edited row, and Unlock releases it by the current row id.
        SysVar.TWOrderTable.Post()
        SysVar.TWOrderTable.Unlock(SysVar.TWOrderTable.CurrentRow.RowId)

        ' lSaveOK is reused below as the outcome of the cash customer write.
        SysVar.iWorkOrderNum = nOrdId
        lSaveOK = True


        'SAVE CUSTOMER INFO -  CASH CUSTOMER ONLY
        cPhoneNum = Me.TdbPhone.Value.ToString.Trim
        ' A cash customer is saved only when no customer code is entered and the trimmed phone
        ' taken from TdbPhone is not empty.
        If Me.TxtCust_Id.Text.ToString.Trim.ToString.Trim.Length = 0 And cPhoneNum.ToString.Trim.Length > 0 Then
            OCashTable = DBFOpen.OpenOneFile("CASHCUST")
            ' Phones shorter than 14 characters go through FillInSpace with length 14 before the
            ' CASHCUST_PHONE key is built, so the lookup uses the same width as the index key.
            If cPhoneNum.ToString.Length < 14 Then cPhoneNum = SysFunc.FillInSpace(cPhoneNum.ToString, 14)
            ' An existing cash customer must be locked first. A failed lock sets lSaveOK to False,
            ' which skips every field write, but the table is still closed below.
            If OCashTable.Find("PHONE:" & SysFunc.PrepareStr(cPhoneNum.ToString), "CASHCUST_PHONE", False, False) Then
                If Not DBFOpen.LockRecord(OCashTable, "One-Time Customer") Then
                    lSaveOK = False
                End If
            Else
                ' A new cash customer row gets the next CompId before any field is written.
                Dim lCounter As Long
                lCounter = SysFunc.ReturnNextInt64Id("CASHCUST", "COMPID")
                OCashTable.Insert()
                OCashTable.PutInt64("CompId", lCounter)
                lSaveOK = True
            End If
            If lSaveOK Then
                ' The stored phone is the trimmed, unpadded value, while the lookup above used the
                ' padded form.
                OCashTable.PutString("Phone", Me.TdbPhone.Value.ToString.Trim)
                OCashTable.PutString("Company", Me.TxtCompany.Text.ToString.Trim)
                OCashTable.PutString("Comp2", Me.TxtComp2.Text.ToString.Trim)
                OCashTable.PutString("Addr1", Me.TxtAddr1.Text.ToString.Trim)
                OCashTable.PutString("Addr2", Me.TxtAddr2.Text.ToString.Trim)
                OCashTable.PutString("City", Me.TxtCity.Text.ToString.Trim)
                OCashTable.PutString("Province", Me.TxtProvince.Text.ToString.Trim)
                OCashTable.PutString("PostalCode", Me.TxtPostalCode.Text.ToString.Trim)
                OCashTable.PutString("Company", Me.TxtCompany.Text.ToString.Trim)
                OCashTable.PutString("Contact", Me.TxtContact.Text.ToString.Trim)
                OCashTable.PutString("PstNo", Me.TxtPstNo.Text.ToString.Trim)
                OCashTable.PutBoolean("ChgPst", Me.ChkChgPst.Checked)
                OCashTable.Post()
                OCashTable.Unlock(OCashTable.CurrentRow.RowId)
            End If
            ' The table is closed and disposed on both the update and the insert paths.
            OCashTable.Close()
            OCashTable.Dispose()
        End If

        'UPDATE TRUCK
        UpdateTruckData()
        'UPDATE CUSTOMER INS POLICY IF APPL.

        UpdateCustInsPolicy()

        'UPDATE DECAL 
        UpdateDecalNum()

        ' In ADD mode the detail form opens only after all header and related updates are done,
        ' using the newly assigned order number; OK is returned once that dialog closes.
        If cMode = "ADD" Then
            Dim Odetail As WODet
            Odetail = New WODet(nOrdId, cMode.ToString)
            Odetail.ShowDialog(Me)
            Odetail.Dispose()
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' The customer's insurance policy and expiry are updated only when SysFunc.RetIsItUS returns
    ''' True, an insurance expiry is entered and a customer code exists.
    ''' </summary>
    Private Sub UpdateCustInsPolicy()
        Dim cCustCode As String
        Dim dInsExpiry As Date
        Dim cInsPol As String
        Dim lDateChange As Boolean
        Dim lPolChange As Boolean

        If SysFunc.RetIsItUS() Then
            If Me.C1DInsTo.ValueIsDbNull Then
                Exit Sub
            End If
            cCustCode = Me.TxtCust_Id.Text.ToString.Trim
            If cCustCode.ToString.Length = 0 Then Exit Sub
            ' The code is padded to 20 characters before the CUSTOMER_CUSTID lookup. A customer
            ' that is not found ends the method without any change.
            cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)
            If Not SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(cCustCode.ToString), "CUSTOMER_CUSTID", False, False) Then
                Exit Sub
            End If
            cInsPol = Me.TxtIns_Policy.Text.ToString.Trim
            dInsExpiry = Me.C1DInsTo.Value
            lDateChange = False
            lPolChange = False
            ' The expiry counts as changed when the stored value is null or earlier than the
            ' entered date. A stored date one day later leaves it untouched, so this never moves
            ' an expiry backwards.
            If Not SysVar.TCustomerTable.Get("Ins_Expiry").IsNull Then
                If CType(Me.C1DInsTo.Value, Date).Date > CType(SysVar.TCustomerTable.Get("Ins_Expiry").Value, Date).Date Then
                    lDateChange = True
                End If
            End If
            If SysVar.TCustomerTable.Get("Ins_Expiry").IsNull Then lDateChange = True
            ' The policy counts as changed when the stored value is blank and the new one is not,
            ' or when both are filled and differ; under Option Compare Text a case-only difference
            ' does not count. A blank entry never clears a stored policy.
            If DBFOpen.GetStrData(SysVar.TCustomerTable, "Ins_Policy").ToString.Trim.Length = 0 And cInsPol.ToString.Trim.Length > 0 Then
                lPolChange = True
            ElseIf DBFOpen.GetStrData(SysVar.TCustomerTable, "Ins_Policy").ToString.Trim.Length > 0 And cInsPol.ToString.Trim.Length > 0 Then
                If DBFOpen.GetStrData(SysVar.TCustomerTable, "Ins_Policy").ToString.Trim <> cInsPol.ToString.Trim Then
                    lPolChange = True
                End If
            End If
            If lPolChange = True Or lDateChange = True Then
                ' If the customer record cannot be locked, the method returns quietly and the work
                ' order save still completes.
                If Not DBFOpen.LockRecord(SysVar.TCustomerTable, "Customer Record") Then Exit Sub
                If lDateChange Then
                    SysVar.TCustomerTable.PutDateTime("Ins_Expiry", Me.C1DInsTo.Value)
                End If
                If lPolChange Then
                    SysVar.TCustomerTable.PutString("Ins_Policy", cInsPol.ToString.Trim)
                End If
                ' Only the flagged fields were written before Post, and the row is then unlocked
                ' by its current row id.
                SysVar.TCustomerTable.Post()
                SysVar.TCustomerTable.Unlock(SysVar.TCustomerTable.CurrentRow.RowId)
            End If
        End If
    End Sub
End Class
