' Fills the work-order header form from the database and sets how it behaves. LoadOrdHeadRec is
' the central step. It resets per-record state, then follows cMode: it either clears every field
' to defaults for ADD or reads order nOrdNum from SysVar.TWOrderTable. When reading an order it
' calls LoadContactInfo to fetch the contact from the customer or one-time-customer table, and in
' VIEW mode it finishes by locking the form. LoadAssignedUser, LoadGLCode and LoadMakeList fill
' the three drop-down lists through SysVar.TConn, each with a blank first row, and those lists
' must hold their items before LoadOrdHeadRec runs, since it selects rows in them by index and by
' FindString. Closing resets the form-level state, KeyDown turns Enter into field-to-field
' navigation, and Option Compare Text makes every = comparison of strings here case-insensitive.
Option Compare Text

Imports VistaDB.Provider

Partial Public Class EditWD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the contact for an order and writes it to TxtContact. cWhich chooses the table:
    ''' "CUSTOMER" queries CUSTOMER by ID, and any other value queries CASHCUST by phone. On a query
    ''' error it shows the message and returns with the controls untouched. When no row matches, the
    ''' controls also keep their current values.
    ''' </summary>
    Private Sub LoadContactInfo(ByVal cSearch As String, ByVal cWhich As String)

        Dim cSQLStr As [String]
        Dim cFields As [String]
        Dim TmpDs As DataSet


        If cWhich = "CUSTOMER" Then
            Dim LcCustomer As String

            ' The ID is trimmed and upper-cased, then passed through SysFunc.FillInSpace with
            ' width 20, and that result is what the parameter compares against CUST_ID.
            LcCustomer = cSearch.ToString.Trim.ToUpper
            LcCustomer = SysFunc.FillInSpace(LcCustomer.ToString, 20)
            TmpDs = New DataSet
            cFields = "CUST_ID, FLEETCUST, CONTACT"
            ' CUST_ID is bound as a parameter rather than joined into the SQL text.
            cSQLStr = "SELECT " + cFields.ToString + " FROM CUSTOMER WHERE CUST_ID = @CUST_ID"

            Try
                Dim tAdapter As New VistaDBDataAdapter
                tAdapter.SelectCommand = New VistaDBCommand(cSQLStr.ToString, SysVar.TConn)
                tAdapter.SelectCommand.Parameters.AddWithValue("@CUST_ID", LcCustomer.ToString)
                tAdapter.Fill(TmpDs, "CUSTOMER")
                tAdapter.Dispose()
            Catch exc As Exception
                MsgBox(exc.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                TmpDs.Dispose()
                Exit Sub
            End Try

            ' Every matching row is written to the same controls, so with several rows the last
            ' one wins; with none, LblFleet stays as the caller left it.
            For j As Integer = 0 To TmpDs.Tables("CUSTOMER").Rows.Count - 1
                ' FLEETCUST decides whether the fleet label shows; any value other than True hides
                ' it.
                If TmpDs.Tables("CUSTOMER").Rows(j).Item("FLEETCUST") = True Then
                    LblFleet.Text = "FLEET CUSTOMER"
                    LblFleet.Visible = True
                Else
                    LblFleet.Visible = False
                End If

                ' TxtCust_Id gets the trimmed search key, not the padded one.
                TxtCust_Id.Text = LcCustomer.ToString.Trim
                TxtContact.Text = TmpDs.Tables("CUSTOMER").Rows(j).Item("CONTACT").ToString.Trim

            Next
            TmpDs.Dispose()
        Else
            'one time customer
            Dim LcPhone As String
            Dim i As Integer

            ' Same pattern as the customer branch, but the phone goes through FillInSpace with
            ' width 14, the same length LoadOrdHeadRec gives TdbPhone.MaxLength.
            LcPhone = cSearch.ToString.Trim.ToUpper
            TmpDs = New DataSet
            LcPhone = SysFunc.FillInSpace(LcPhone.ToString, 14)
            cSQLStr = "SELECT PHONE, CONTACT FROM CASHCUST WHERE PHONE = @PHONE"

            Try
                Dim tAdapter As New VistaDBDataAdapter
                tAdapter.SelectCommand = New VistaDBCommand(cSQLStr.ToString, SysVar.TConn)
                tAdapter.SelectCommand.Parameters.AddWithValue("@PHONE", LcPhone.ToString)
                tAdapter.Fill(TmpDs, "CASHCUST")
                tAdapter.Dispose()
            Catch exc As Exception
                MsgBox(exc.Message, MsgBoxStyle.Critical, "One-Time Customer Database Connection - SQL Error")
                TmpDs.Dispose()
                Exit Sub
            End Try

            ' Only CONTACT is taken here; the fleet label and TxtCust_Id are not touched in this
            ' branch.
            For i = 0 To TmpDs.Tables("CASHCUST").Rows.Count - 1
                TxtContact.Text = TmpDs.Tables("CASHCUST").Rows(i).Item("CONTACT").ToString.Trim
            Next
            TmpDs.Dispose()


        End If

    End Sub

    ''' <summary>
    ''' Acts only when SysVar.iWOAssignedUser is set; otherwise the combo keeps whatever Enabled
    ''' state it had. When set, the combo is enabled if SysFunc.ChkAccess for INVOICE_MAINTENANCE
    ''' with "W" or SysFunc.SuperRight is true, and since Or does not short-circuit, both are
    ''' evaluated.
    ''' </summary>
    Private Sub EnableAssignedUser()
        If SysVar.iWOAssignedUser Then
            If SysFunc.ChkAccess(SysVar.INVOICE_MAINTENANCE, "W") Or SysFunc.SuperRight Then
                C1CAssignedUser.Enabled = True
            Else
                C1CAssignedUser.Enabled = False
            End If
        End If
    End Sub

    Private Sub LoadOrdHeadRec()

        Dim TmpStr As String

        ' Per-record state is reset first so nothing carries over from an earlier record;
        ' cOldCustCode and cOldPhone stay blank unless an existing order is found below.
        lUpdateInvData = False

        lAddErr = False
        cOldCustCode = ""
        cOldPhone = ""
        nTruckId = 0
        LblFleet.Visible = False

        ' The mask takes ten digits, and SaveLiterals False keeps the mask's brackets, space and
        ' dash out of the stored value.
        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        TdbPhone.MaskInfo.SaveLiterals = False

        'Display the chg pst text
        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            ChkChgPst.Text = "Charge " + SysVar.iPstText.ToString.Trim
            LblPstNo.Text = SysVar.iPstText.ToString.Trim + " #:"
        Else
            ChkChgPst.Text = "Charge Prov/State Tax"
            LblPstNo.Text = "Prov/State Tax #:"
        End If

        ' cMode selects the path: ADD starts a blank order, and any other mode loads order
        ' nOrdNum.
        If cMode = "ADD" Then

            TdbPhone.Clear()
            TdbPhone.Value = SysFunc.RetClientDefault("PHONE")
            TxtCust_Id.Clear()
            TxtCompany.Clear()
            TxtComp2.Clear()
            TxtAddr1.Clear()
            TxtAddr2.Clear()
            TxtProvince.Clear()
            TxtCity.Clear()
            TxtModel.Clear()
            TxtPostalCode.Clear()
            TxtBodyStyle.Clear()
            TxtContact.Clear()
            C1DOrdDate.Value = Now
            C1DMVDate.Clear()
            ' Index 1 is chosen when SysFunc.RetIsItUS is true and 0 otherwise; the edit path
            ' below maps "KM" to 0, so index 0 is the km entry.
            CmbKmMp.SelectedIndex = IIf(SysFunc.RetIsItUS, 1, 0)
            ' Index 0 is the blank row LoadGLCode puts first, so a new order starts with no GL
            ' code; C1CMake below does the same with the blank row from LoadMakeList.
            C1CGLCode.SelectedIndex = 0
            LblInvoice.Text = "NEW"
            LblOrderNum.Text = "NEW"
            ChkAcct.Checked = False
            ChkChgPst.Checked = False
            ' The supply checkbox default comes from the CHKSUPPLY system setting.
            If DBFOpen.ReturnSysValueBoolean("CHKSUPPLY") = True Then
                ChkSupYn.Checked = True
            Else
                ChkSupYn.Checked = False
            End If

            TxtPlateNo.Clear()
            TxtUnitNo.Clear()
            TxtDecal.Clear()
            C1NYear.Value = 0
            TxtVeh_Id.Clear()
            TxtEngineSerial.Clear()
            TxtEngineType.Clear()
            TxtTransmissionType.Clear()
            C1CMake.SelectedIndex = 0
            TxtSixId.Clear()
            TxtCustRef.Clear()
            TxtMech.Clear()
            TxtPstNo.Clear()
            C1NMileage.Value = 0
            C1NHours.Value = 0
            TxtRegNo.Clear()
            TxtPoNum.Clear()
            C1DIns_From.Clear()
            TxtIns_Policy.Text = ""
            C1DInsTo.Clear()
            C1DInspection_Date.Clear()
            TxtInspection_No.Text = ""
            TxtClaimNo.Text = ""
            TxtUserWO.Text = ""
            ' The assigned user defaults to the logged-in user, searched by the trimmed,
            ' upper-cased SysVar.iUserId in the list LoadAssignedUser fills.
            C1CAssignedUser.SelectedIndex = C1CAssignedUser.FindString(SysVar.iUserId.ToString.Trim.ToUpper)

            ' For one licence code the cost center is preset; for every other code it starts
            ' empty.
            If SysVar.iLicCode.ToString.Trim.ToUpper = "LICENSE_CODE_PLACEHOLDER" Then
                TxtCostCenter.Text = "6"
            Else
                TxtCostCenter.Clear()
            End If

            ChkInsInv.Checked = False
            C1DPickupDate.Clear()
            TxtRemarks.Clear()

            ' Called after the fields are filled; in VIEW mode the block at the end disables the
            ' combo again, so that block must stay last.
            EnableAssignedUser()

        Else

            ' The order is located by its number through the WORDER_ORDERNUM index. When Find
            ' returns False, no field is loaded and only the reset state above applies.
            If SysVar.TWOrderTable.Find("ORDERNUM:" & nOrdNum, "WORDER_ORDERNUM", False, False) Then

                ' The customer code and phone as first loaded are kept in form fields, so those
                ' values remain available after the user edits the boxes.
                cOldCustCode = DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim
                cOldPhone = DBFOpen.GetStrData(SysVar.TWOrderTable, "Phone").ToString.Trim
                DBFOpen.GetInt64Data(SysVar.TWOrderTable, "Invoice")

                ' A customer code takes precedence: the phone is used for the one-time-customer
                ' lookup only when the code is blank, and with both blank no lookup runs and
                ' TxtContact keeps its earlier text.
                If cOldCustCode.ToString.Trim.Length > 0 Then
                    LoadContactInfo(cOldCustCode.ToString, "CUSTOMER")
                Else
                    TmpStr = DBFOpen.GetStrData(SysVar.TWOrderTable, "Phone").ToString.Trim
                    If TmpStr.ToString.Length > 0 Then
                        LoadContactInfo(TmpStr.ToString, "CASHCUST")
                    End If
                End If

                ' TxtCust_Id is then set from the order record, replacing the key LoadContactInfo
                ' wrote there; TxtContact is filled only by that lookup, not from the order.
                TdbPhone.Value = DBFOpen.GetStrData(SysVar.TWOrderTable, "Phone").ToString.Trim
                TxtCust_Id.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Cust_Id").ToString.Trim
                ' Any value other than "KM", a blank one included, selects index 1.
                If DBFOpen.GetStrData(SysVar.TWOrderTable, "KmMp").ToString = "KM" Then
                    CmbKmMp.SelectedIndex = 0
                Else
                    CmbKmMp.SelectedIndex = 1
                End If

                'OrdDate
                If SysVar.TWOrderTable.Get("OrdDate").IsNull Then
                    C1DOrdDate.ValueIsDbNull = True
                Else
                    C1DOrdDate.Value = SysVar.TWOrderTable.Get("OrdDate").Value
                End If

                'MvDate
                If SysVar.TWOrderTable.Get("MVDate").IsNull Then
                    C1DMVDate.ValueIsDbNull = True
                Else
                    C1DMVDate.Value = SysVar.TWOrderTable.Get("MvDate").Value
                End If

                'Pickup Date
                If SysVar.TWOrderTable.Get("PickupDate").IsNull Then
                    C1DPickupDate.ValueIsDbNull = True
                Else
                    C1DPickupDate.Value = SysVar.TWOrderTable.Get("PickUpDate").Value
                End If

                'Inspection Date
                If SysVar.TWOrderTable.Get("Inspection_Date").IsNull Then
                    C1DInspection_Date.ValueIsDbNull = True
                Else
                    C1DInspection_Date.Value = SysVar.TWOrderTable.Get("Inspection_Date").Value
                End If

                TxtInspection_No.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Inspection_No").ToString.Trim

                'Insurance Date From
                If SysVar.TWOrderTable.Get("INS_From").IsNull Then
                    C1DIns_From.ValueIsDbNull = True
                Else
                    C1DIns_From.Value = SysVar.TWOrderTable.Get("INS_From").Value
                End If

                'Insurance Date To
                If SysVar.TWOrderTable.Get("INSTO").IsNull Then
                    C1DInsTo.ValueIsDbNull = True
                Else
                    C1DInsTo.Value = SysVar.TWOrderTable.Get("INSTO").Value
                End If

                TxtIns_Policy.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Ins_Policy").ToString.Trim

                TxtCompany.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Company").ToString.Trim
                TxtComp2.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Comp2").ToString.Trim
                TxtAddr1.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Addr1").ToString.Trim
                TxtAddr2.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Addr2").ToString.Trim
                TxtCity.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "City").ToString.Trim
                TxtProvince.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Province").ToString.Trim
                TxtPostalCode.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "PostalCode").ToString.Trim
                ChkAcct.Checked = DBFOpen.GetBooleanData(SysVar.TWOrderTable, "Acct")
                ChkInsInv.Checked = DBFOpen.GetBooleanData(SysVar.TWOrderTable, "InsInv")
                ChkChgPst.Checked = DBFOpen.GetBooleanData(SysVar.TWOrderTable, "ChgPst")
                ChkSupYn.Checked = DBFOpen.GetBooleanData(SysVar.TWOrderTable, "SupYn")
                TxtPlateNo.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "PlateNo").ToString.Trim
                TxtUnitNo.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "UnitNo").ToString.Trim
                TxtDecal.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Decal").ToString.Trim
                TxtBodyStyle.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "BodyStyle").ToString.Trim

                C1NYear.Value = DBFOpen.GetInt32Data(SysVar.TWOrderTable, "Year")
                C1NMileage.Value = DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Mileage")
                C1NHours.Value = DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Hours")

                TxtMech.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Mech").ToString.Trim
                ' Combo rows are selected by text search; the make and user are upper-cased before
                ' searching, while the GL code below is only trimmed.
                C1CMake.SelectedIndex = C1CMake.FindString(DBFOpen.GetStrData(SysVar.TWOrderTable, "Make").ToString.Trim.ToUpper)
                C1CAssignedUser.SelectedIndex = C1CAssignedUser.FindString(DBFOpen.GetStrData(SysVar.TWOrderTable, "AssignedUser").ToString.Trim.ToUpper)
                TxtModel.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Model").ToString.Trim
                TxtVeh_Id.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Veh_Id").ToString.Trim
                TxtEngineSerial.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "EngineSerial").ToString.Trim
                TxtEngineType.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "EngineType").ToString.Trim
                TxtTransmissionType.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "TransMissionType").ToString.Trim
                TxtRegNo.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "RegNo").ToString.Trim
                TxtSixId.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "SixId").ToString.Trim
                TxtPoNum.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "PoNum").ToString.Trim
                TxtClaimNo.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "ClaimNo").ToString.Trim
                TxtCustRef.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "CustRef").ToString.Trim
                TxtPstNo.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "PstNo").ToString.Trim
                TxtRemarks.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Remarks").ToString.Trim
                TxtCostCenter.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "CostCenter").ToString.Trim
                TxtUserWO.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "UserWo").ToString.Trim
                C1CGLCode.SelectedIndex = C1CGLCode.FindString(DBFOpen.GetStrData(SysVar.TWOrderTable, "GlCode").ToString.Trim)
                ' The invoice label gets a prefix, while the order label shows the bare number.
                LblInvoice.Text = "Invoice #: " + DBFOpen.GetInt64Data(SysVar.TWOrderTable, "Invoice").ToString
                LblOrderNum.Text = DBFOpen.GetInt64Data(SysVar.TWOrderTable, "OrderNum").ToString
                ' nTruckId takes the order's TRUCKID, replacing the 0 set at the top.
                nTruckId = DBFOpen.GetInt64Data(SysVar.TWOrderTable, "TRUCKID")

                EnableAssignedUser()

            End If
        End If

        ' VIEW runs after either load path and makes the form read-only by disabling each listed
        ' input control and hiding the make and save buttons.
        If cMode = "VIEW" Then


            TdbPhone.Enabled = False
            TxtCust_Id.Enabled = False
            TxtCompany.Enabled = False
            TxtComp2.Enabled = False
            TxtAddr1.Enabled = False
            TxtAddr2.Enabled = False
            TxtProvince.Enabled = False
            TxtCity.Enabled = False
            TxtPostalCode.Enabled = False
            TxtContact.Enabled = False
            C1DOrdDate.Enabled = False
            C1DMVDate.Enabled = False
            CmbKmMp.Enabled = False
            C1CGLCode.Enabled = False
            TxtPlateNo.Enabled = False
            TxtUnitNo.Enabled = False
            TxtDecal.Enabled = False
            C1NYear.Enabled = False
            TxtVeh_Id.Enabled = False
            C1CMake.Enabled = False
            TxtModel.Enabled = False
            TxtSixId.Enabled = False
            TxtMech.Enabled = False
            TxtBodyStyle.Enabled = False
            TxtEngineSerial.Enabled = False
            TxtEngineType.Enabled = False
            TxtTransmissionType.Enabled = False
            TxtPstNo.Enabled = False
            C1NMileage.Enabled = False
            C1NHours.Enabled = False
            TxtRegNo.Enabled = False
            TxtCustRef.Enabled = False
            TxtPoNum.Enabled = False
            TxtCostCenter.Enabled = False
            C1DPickupDate.Enabled = False
            C1DInspection_Date.Enabled = False
            TxtInspection_No.Enabled = False
            C1DInsTo.Enabled = False
            C1DIns_From.Enabled = False
            TxtIns_Policy.Enabled = False
            C1CAssignedUser.Enabled = False
            TxtClaimNo.Enabled = False
            TxtUserWO.Enabled = False
            BtnMake.Visible = False
            BtnSave.Visible = False
            ' The remaining button is centered by width: a form 800 wide gives Left = 400 - 47 =
            ' 353.
            BtnCancel.Left = (Me.Width / 2) - 47

            ' The ampersand makes Alt+X the button's access key.
            BtnCancel.Text = "E&xit"
            ToolTip.SetToolTip(BtnCancel, "Close and Exit Work Order Header")
        Else
            ' In ADD and edit modes the cursor starts in the phone box, which KeyDown chains to
            ' the customer ID.
            TdbPhone.Focus()
        End If

    End Sub


#Region " Form Open and Load "


    ''' <summary>
    ''' Fills C1CAssignedUser with two columns, login ID and user name, from PASSWD in LOGINID
    ''' order. Each item is one string whose column values are split by a semicolon. A blank row of
    ''' 10 and 40 spaces comes first so the list can show no user.
    ''' </summary>
    Private Sub LoadAssignedUser()

        Dim cEntity As [String]
        Dim LcGlobUserName As [String]
        Dim oDataSet As New DataSet
        Dim NTime As Boolean

        C1CAssignedUser.AddItemTitles("USER;NAME")
        C1CAssignedUser.Splits(0).DisplayColumns(0).Width = 100
        C1CAssignedUser.Splits(0).DisplayColumns(1).Width = 225

        C1CAssignedUser.AddItem(Space(10) + ";" + Space(40))

        NTime = True

        ' A failing query shows its message and is then retried. The loop ends once Fill
        ' succeeds, or when the user cancels, leaving the list with only its blank row.
        While NTime = True

            Try
                Dim tAdapter As New VistaDBDataAdapter
                tAdapter.SelectCommand = New VistaDBCommand("SELECT * FROM PASSWD ORDER BY LOGINID", SysVar.TConn)
                tAdapter.Fill(oDataSet, "PASSWD")
                NTime = False
                tAdapter.Dispose()
            Catch exc As Exception
                If MsgBox(exc.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System User Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    oDataSet.Dispose()
                    Exit Sub
                End If
            End Try

        End While

        ' LOGINID and USERNAME are trimmed before being joined with a semicolon into one
        ' two-column row.
        For i As Integer = 0 To oDataSet.Tables("PASSWD").Rows.Count - 1
            LcGlobUserName = oDataSet.Tables("PASSWD").Rows(i).Item("LOGINID").ToString.Trim
            cEntity = oDataSet.Tables("PASSWD").Rows(i).Item("USERNAME").ToString.Trim
            C1CAssignedUser.AddItem(LcGlobUserName.ToString & ";" & cEntity.ToString)
        Next

        oDataSet.Dispose()

    End Sub

    ''' <summary>
    ''' Same shape as LoadAssignedUser, for GL codes and their descriptions from GCODE ordered by
    ''' GLCODE; the blank first row is the one LoadOrdHeadRec selects for a new order.
    ''' </summary>
    Private Sub LoadGLCode()

        Dim cEntity As [String]
        Dim LcGlobUserName As [String]
        Dim oDataSet As New DataSet
        Dim NTime As Boolean

        C1CGLCode.AddItemTitles("GL CODE;DESCRIPTION")
        C1CGLCode.Splits(0).DisplayColumns(0).Width = 100
        C1CGLCode.Splits(0).DisplayColumns(1).Width = 225

        C1CGLCode.AddItem(Space(10) + ";" + Space(40))

        NTime = True

        ' The query is retried after each error message until Fill succeeds or the user cancels,
        ' as in LoadAssignedUser.
        While NTime = True

            Try
                Dim tAdapter As New VistaDBDataAdapter
                tAdapter.SelectCommand = New VistaDBCommand("SELECT * FROM GCODE ORDER BY GLCODE", SysVar.TConn)
                tAdapter.Fill(oDataSet, "GCODE")
                NTime = False
                tAdapter.Dispose()
            Catch exc As Exception
                If MsgBox(exc.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "GL Code Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    oDataSet.Dispose()
                    Exit Sub
                End If
            End Try

        End While

        For i As Integer = 0 To oDataSet.Tables("GCODE").Rows.Count - 1
            LcGlobUserName = oDataSet.Tables("GCODE").Rows(i).Item("GLCODE").ToString.Trim
            cEntity = oDataSet.Tables("GCODE").Rows(i).Item("DESCRIPT").ToString.Trim
            C1CGLCode.AddItem(LcGlobUserName.ToString & ";" & cEntity.ToString)
        Next

        oDataSet.Dispose()

    End Sub

    ''' <summary>
    ''' Fills the single-column make list from TRMAKE in MAKE order. ClearItems runs after the title
    ''' is set and before the blank 20-space row is added, so the list is rebuilt from that blank
    ''' row each time this runs.
    ''' </summary>
    Private Sub LoadMakeList()

        Dim cEntity As String
        Dim oDataSet As New DataSet
        Dim NTime As Boolean

        C1CMake.AddItemTitles("Vehicle Make")
        C1CMake.Splits(0).DisplayColumns(0).Width = 190
        C1CMake.ClearItems()
        C1CMake.AddItem(Space(20))

        NTime = True

        ' The query is retried after each error message until it succeeds or the user cancels.
        While NTime = True

            Try
                Dim tAdapter As New VistaDBDataAdapter
                tAdapter.SelectCommand = New VistaDBCommand("SELECT * FROM TRMAKE ORDER BY MAKE", SysVar.TConn)
                tAdapter.Fill(oDataSet, "TRMAKE")
                NTime = False
                tAdapter.Dispose()
            Catch exc As Exception
                If MsgBox(exc.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Vehicle Make Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    oDataSet.Dispose()
                    Exit Sub
                End If
            End Try

        End While

        For i As Integer = 0 To oDataSet.Tables("TRMAKE").Rows.Count - 1
            cEntity = oDataSet.Tables("TRMAKE").Rows(i).Item("MAKE").ToString.Trim
            C1CMake.AddItem(cEntity.ToString)
        Next

        oDataSet.Dispose()

    End Sub


#End Region

#Region " Form Closing "


    ''' <summary>
    ''' Assigning Nothing gives each form-level field its type's default, such as 0, False or a null
    ''' string, and GC.Collect then forces a garbage collection as the form closes.
    ''' </summary>
    Private Sub EditWD_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        lAddErr = Nothing
        cMode = Nothing
        nOrdNum = Nothing
        nTruckId = Nothing
        cOldCustCode = Nothing
        cOldPhone = Nothing
        lUpdateInvData = Nothing
        GC.Collect()
    End Sub


#End Region

    ''' <summary>
    ''' Turns Enter into navigation: it is swallowed in controls whose names start with C1D, acts
    ''' like Tab in most others, and jumps from the phone box to the customer ID and then on. The
    ''' form sees keys before its controls only when KeyPreview is on.
    ''' </summary>
    Private Sub EditWD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Mid takes the first three characters of the control name; the date controls on this
            ' form are the ones named with the C1D prefix.
            If Mid(Me.ActiveControl.Name.ToString.ToUpper, 1, 3) = "C1D" Then
                e.Handled = True
                Exit Sub
            Else
                e.Handled = True

                If (Not (Me.ActiveControl.Name.ToString.Trim.ToUpper = "TXTCUST_ID" Or Me.ActiveControl.Name.ToString.Trim.ToUpper = "TDBPHONE")) Then
                    ' SendKeys queues a Tab so focus moves in tab order, and SuppressKeyPress
                    ' keeps the Enter from also reaching the control.
                    SendKeys.Send("{Tab}")
                    e.SuppressKeyPress = True
                    Exit Sub
                End If

                ' With an ID entered, focus skips the name and address boxes to the plate number;
                ' with none, it goes to the company box.
                If Me.ActiveControl.Name.ToString.Trim.ToUpper = "TXTCUST_ID" Then
                    If TxtCust_Id.Text.ToString.Trim.Length > 0 Then
                        TxtPlateNo.Focus()
                    Else
                        TxtCompany.Focus()
                    End If
                End If

                ' This test reads ActiveControl again after the step above. That step moves focus
                ' off TxtCust_Id to a box other than the phone, so one Enter moves focus only
                ' once. Placing this test before the customer test would carry Enter on the phone
                ' box straight past the customer ID.
                If Me.ActiveControl.Name.ToString.Trim.ToUpper = "TDBPHONE" Then
                    TxtCust_Id.Focus()
                End If
            End If
        End If
    End Sub


End Class
