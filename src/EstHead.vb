' Edits one estimate header in a dialog form. On load the form opens the ESTIMATE table and fills
' a vehicle make list. It then either clears the fields for a new estimate or copies them from the
' stored record, and on save it writes them back. The mode given to the constructor (ADD, VIEW, or
' anything else for edit) decides whether a record is read, whether a new estimate number is
' drawn, and whether inputs are disabled. Customer and truck lookups pass their choice back
' through SysVar.iStrData, and the Validating handlers pull customer details from CUSTOMER or
' CASHCUST, using cOldCustCode and cOldPhone to skip repeat work. SysVar.iEstimateNum carries the
' estimate number back to the caller, and Option Compare Text makes plain string comparisons such
' as the mode checks ignore case.
Option Compare Text

Public Class EstHead
    ''' <summary>
    ''' Checked by the save button, which refuses to write while it is True. Each Validating handler
    ''' and each record load resets it to False.
    ''' </summary>
    Private lAddErr As Boolean
    Private cMode As String
    ''' <summary>
    ''' Key of the estimate to read in edit and view modes. In ADD mode it is only echoed to
    ''' SysVar.iEstimateNum until save draws a new number.
    ''' </summary>
    Private nEstNum As Long
    ''' <summary>
    ''' TRUCKID of the vehicle picked through a truck lookup, or the value read from the stored
    ''' record. Zero means no truck is linked, and zero is what save writes when none was chosen.
    ''' </summary>
    Private nTruckId As Long = 0
    ''' <summary>
    ''' Last customer code whose data was loaded into the form. The Validating handlers and
    ''' UpdateTruckInfo compare against it, so a customer record is re-read only when the code
    ''' really changes and edited address fields are not overwritten.
    ''' </summary>
    Private cOldCustCode As String
    ''' <summary>
    ''' Last phone number that TdbPhone_Validating acted on, used the same way as cOldCustCode to
    ''' skip repeat lookups.
    ''' </summary>
    Private cOldPhone As String
    ''' <summary>
    ''' ESTIMATE table handle opened in EstHead_Load and closed in EstHead_FormClosing.
    ''' LoadEstHeadRec and BtnSave_Click position it on the record being edited.
    ''' </summary>
    Private TESTTable As VistaDB.DDA.IVistaDBTable

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Stores the mode trimmed and upper-cased (for example " view " becomes VIEW) along with the
    ''' estimate number. Nothing is loaded here; EstHead_Load reads both later.
    ''' </summary>
    Friend Sub New(ByVal nEst As Long, ByVal cM As String)
        Me.New()
        cMode = cM.ToString.Trim.ToUpper
        nEstNum = nEst
    End Sub
    Private Sub LookCustId()
        ' -----------------------------------------------------------------
        ' CALLED : Customer Code.DoubleClick, KeyDown
        ' PURPOSE: Calls Customer lookup
        ' -----------------------------------------------------------------
        SysVar.iStrData = " "
        ' SysVar.iStrData is blanked first so a value left by an earlier lookup is not taken as
        ' this dialog's result. The current code seeds the lookup. The other customer fields are
        ' filled later by TxtCust_Id_Validating, not here.
        Dim FrmLookCust As LookCust = New LookCust(TxtCust_Id.Text.ToString, "CUSTID")
        If FrmLookCust.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtCust_Id.Text = SysVar.iStrData.ToString
        End If
        FrmLookCust.Dispose()
    End Sub
    Private Sub LookCustPhone()
        ' -----------------------------------------------------------------
        ' CALLED : Customer Phone.DoubleClick, KeyDown
        ' PURPOSE: Calls Customer lookup
        ' -----------------------------------------------------------------
        SysVar.iStrData = " "
        ' Same pattern as LookCustId, seeded with the phone value; TdbPhone_Validating does the
        ' customer load.
        Dim FrmLook As LookCust = New LookCust(TdbPhone.Value.ToString, "PHONE")
        If FrmLook.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TdbPhone.Value = SysVar.iStrData.ToString
        End If
        FrmLook.Dispose()
    End Sub
    Private Sub LookTruck(ByVal cW As String, ByVal cData As String)
        ' ------------------------------------------------------------------------
        ' CALLED : Truck Plate No.DoubleClick, KeyDOwn
        '          Truck Unit No.DoubleClick, KeyDown
        '          Truck Registration Number.DoubleClick, KeyDOwn
        '          Truck Vehicle Id No.DoubleClick, KeyDown
        ' PURPOSE: Call Browse for Truck Record
        ' ------------------------------------------------------------------------
        Dim cData2 As String
        Dim nItem As Long = 0

        ' The current customer code goes to the lookup together with the field name cW and that
        ' field's current text.
        cData2 = TxtCust_Id.Text.ToString.Trim
        SysVar.iStrData = " "

        Dim FrmLook As LookTruck = New LookTruck(cData2.ToString, cW.ToString, cData.ToString, "TRUCKID")
        If FrmLook.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Val turns the returned text into the chosen TRUCKID. The blank set above gives 0, so
            ' a cancelled dialog leaves the truck fields untouched; a result of "42" gives 42 and
            ' runs UpdateTruckInfo(42).
            nItem = Val(SysVar.iStrData.ToString)
        End If
        FrmLook.Dispose()
        If nItem > 0 Then
            UpdateTruckInfo(nItem)
        End If
    End Sub
    Private Sub UpdateTruckInfo(ByVal nId As Long)
        ' ------------------------------------------------------------------------
        ' CALLED : Browse for Truck Record
        ' PURPOSE: Read correct Truck Record and Update Truck Info
        ' ------------------------------------------------------------------------
        Dim cCursor, cCust As String
        Dim lCont As Boolean = True
        Dim ds As New DataSet
        Dim i As Integer

        cCust = ""
        ' nId is a Long joined into the statement text, so only a number reaches the query.
        cCursor = "SELECT TRUCKID, CUST_ID, MODELYEAR, MAKE, MODEL, PLATENO, UNITNO, " & _
                  "VEH_ID, REGNO, SIXID, KMMP FROM TRUCK " & _
                  "WHERE TRUCKID = " & nId
        ' If the query fails, the error is shown and the truck fields are left as they were.
        While lCont = True
            Try
                Dim da As New VistaDB.Provider.VistaDBDataAdapter
                da.SelectCommand = New VistaDB.Provider.VistaDBCommand(cCursor.ToString, SysVar.TConn)
                da.Fill(ds, "TRUCK")
                lCont = False
                da.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message(), MsgBoxStyle.Critical, "Vehicle Database Connection - SQL Error")
                ds.Dispose()
                Exit Sub
            End Try
        End While
        ' If more than one row comes back, the last one wins. No row leaves every field as it was,
        ' including nTruckId.
        For i = 0 To ds.Tables("TRUCK").Rows.Count - 1
            cCust = ds.Tables("TRUCK").Rows(i).Item("CUST_ID").ToString.Trim
            nTruckId = ds.Tables("TRUCK").Rows(i).Item("TRUCKID")
            C1NYear.Value = ds.Tables("TRUCK").Rows(i).Item("MODELYEAR")
            ' The make is matched by FindString against the list built by LoadMakeList, so that
            ' list must already be loaded.
            C1CMake.SelectedIndex = C1CMake.FindString(ds.Tables("TRUCK").Rows(i).Item("MAKE").ToString.Trim.ToUpper)
            TxtModel.Text = ds.Tables("TRUCK").Rows(i).Item("MODEL").ToString.Trim
            TxtPlateNo.Text = ds.Tables("TRUCK").Rows(i).Item("PLATENO").ToString.Trim
            TxtUnitNo.Text = ds.Tables("TRUCK").Rows(i).Item("UNITNO").ToString.Trim
            TxtVeh_Id.Text = ds.Tables("TRUCK").Rows(i).Item("VEH_ID").ToString.Trim
            TxtRegNo.Text = ds.Tables("TRUCK").Rows(i).Item("REGNO").ToString.Trim
            TxtSixId.Text = ds.Tables("TRUCK").Rows(i).Item("SIXID").ToString.Trim
            ' Anything other than KM, including a blank value, selects index 1.
            If ds.Tables("TRUCK").Rows(i).Item("KMMP").ToString.Trim.ToUpper = "KM" Then
                CmbKmMp.SelectedIndex = 0
            Else
                CmbKmMp.SelectedIndex = 1
            End If
        Next i
        ds.Dispose()
        ' The truck's customer is copied in only when no customer code has been entered yet and
        ' the code differs from the last one loaded. A customer already chosen is therefore never
        ' replaced by a truck lookup.
        If TxtCust_Id.Text.ToString.Trim.Length = 0 Then
            If cCust.ToString.Trim.Length > 0 Then
                If cCust.ToString.Trim <> cOldCustCode.ToString.Trim Then
                    cOldCustCode = cCust.ToString.Trim
                    UpdateCustData("CUSTOMER", cCust.ToString)
                End If
            End If
        End If
    End Sub
    Private Sub UpdateCustData(ByVal cW As String, ByVal cSearch As String)
        ' ------------------------------------------------------------------------
        ' CALLED : UpdateTruckInfo
        '          TdbPhone_Validating
        '          TxtCust_Id_Validating
        ' PURPOSE: Updates Estimate Header customer fields from Customer Data File
        ' ------------------------------------------------------------------------
        Dim cCursor, cCust As String
        Dim cF As String
        Dim ds As DataSet
        Dim i As Integer

        ' cW picks the source table. CUSTOMER searches by customer code; any other value treats
        ' cSearch as a one-time customer phone in CASHCUST. Option Compare Text makes this test
        ' ignore case.
        If cW = "CUSTOMER" Then
            cCust = cSearch.ToString.Trim.ToUpper
            ' The code is upper-cased and passed through SysFunc.FillInSpace with width 20 before
            ' matching, the same treatment TxtCust_Id_Validating gives it.
            cCust = SysFunc.FillInSpace(cCust.ToString, 20)
            ds = New DataSet
            cF = "CUST_ID, PHONE, COMPANY, COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, CONTACT, " & _
                 "PSTNO, INS_POLICY, INS_EXPIRY, FLEETCUST, BALANCE"
            cCursor = "SELECT " & cF.ToString & " FROM CUSTOMER " & _
                      "WHERE CUST_ID = @CustId"
            ' This read is not retried. After an error message, the customer fields are left
            ' as they were.
            Try
                Dim da As New VistaDB.Provider.VistaDBDataAdapter
                da.SelectCommand = New VistaDB.Provider.VistaDBCommand(cCursor.ToString, SysVar.TConn)
                ' The key is passed as a parameter rather than joined into the SQL text.
                da.SelectCommand.Parameters.AddWithValue("@CustId", cCust.ToString)
                da.Fill(ds, "CUSTOMER")
                da.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message(), MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                ds.Dispose()
                Exit Sub
            End Try
            For i = 0 To ds.Tables("CUSTOMER").Rows.Count - 1
                cCust = ds.Tables("CUSTOMER").Rows(i).Item("CUST_ID").ToString.Trim
                ' The code shown comes from the row, trimmed, not from the search text.
                TxtCust_Id.Text = cCust.ToString.Trim
                TdbPhone.Value = ds.Tables("CUSTOMER").Rows(i).Item("PHONE").ToString.Trim
                TxtCompany.Text = ds.Tables("CUSTOMER").Rows(i).Item("COMPANY").ToString.Trim
                TxtAddr1.Text = ds.Tables("CUSTOMER").Rows(i).Item("ADDR1").ToString.Trim
                TxtAddr2.Text = ds.Tables("CUSTOMER").Rows(i).Item("ADDR2").ToString.Trim
                TxtCity.Text = ds.Tables("CUSTOMER").Rows(i).Item("CITY").ToString.Trim
                TxtProvince.Text = ds.Tables("CUSTOMER").Rows(i).Item("PROVINCE").ToString.Trim
                TxtPostalCode.Text = ds.Tables("CUSTOMER").Rows(i).Item("POSTALCODE").ToString.Trim
                TxtContact.Text = ds.Tables("CUSTOMER").Rows(i).Item("CONTACT").ToString.Trim
                ' A stored tax number means the customer is exempt from the provincial/state tax
                ' charge, so the charge box is cleared, but a number already typed in the form is
                ' kept. No stored number turns the charge on.
                If ds.Tables("CUSTOMER").Rows(i).Item("PSTNO").ToString.Trim.Length > 0 Then
                    ChkChgPst.Checked = False
                    If TxtPstNo.Text.ToString.Trim.Length = 0 Then
                        TxtPstNo.Text = ds.Tables("CUSTOMER").Rows(i).Item("PSTNO").ToString.Trim()
                    End If
                Else
                    ChkChgPst.Checked = True
                End If
                ' The fleet label's visibility is what BtnSave_Click writes as FleetCust, so this
                ' is how the flag reaches the saved record.
                If ds.Tables("CUSTOMER").Rows(i).Item("FLEETCUST") = True Then
                    LblFleet.Text = "FLEET CUSTOMER"
                    LblFleet.Visible = True
                Else
                    LblFleet.Visible = False
                End If
            Next i
            ds.Dispose()
        Else
            ' ----------------------- One time Customer
            cCust = cSearch.ToString.Trim.ToUpper
            ds = New DataSet
            ' Phone keys use width 14, matching the mask length set in LoadEstHeadRec and the
            ' width used when the phone is validated and saved.
            cCust = SysFunc.FillInSpace(cCust.ToString, 14)
            cCursor = "SELECT * FROM CASHCUST " & _
                      "WHERE PHONE = @Phone"
            Try
                Dim da2 As New VistaDB.Provider.VistaDBDataAdapter
                da2.SelectCommand = New VistaDB.Provider.VistaDBCommand(cCursor.ToString, SysVar.TConn)
                da2.SelectCommand.Parameters.AddWithValue("@Phone", cCust.ToString)
                da2.Fill(ds, "CASHCUST")
                da2.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message(), MsgBoxStyle.Critical, "One-Time Customer Database Connection - SQL Error")
                ds.Dispose()
                Exit Sub
            End Try
            ' Unlike the account branch, the tax number is always overwritten here and the fleet
            ' label is left as it was.
            For i = 0 To ds.Tables("CASHCUST").Rows.Count - 1
                TdbPhone.Value = ds.Tables("CASHCUST").Rows(i).Item("PHONE").ToString.Trim
                TxtCompany.Text = ds.Tables("CASHCUST").Rows(i).Item("COMPANY").ToString.Trim
                TxtAddr1.Text = ds.Tables("CASHCUST").Rows(i).Item("ADDR1").ToString.Trim
                TxtAddr2.Text = ds.Tables("CASHCUST").Rows(i).Item("ADDR2").ToString.Trim
                TxtCity.Text = ds.Tables("CASHCUST").Rows(i).Item("CITY").ToString.Trim
                TxtProvince.Text = ds.Tables("CASHCUST").Rows(i).Item("PROVINCE").ToString.Trim
                TxtPostalCode.Text = ds.Tables("CASHCUST").Rows(i).Item("POSTALCODE").ToString.Trim
                TxtContact.Text = ds.Tables("CASHCUST").Rows(i).Item("CONTACT").ToString.Trim
                TxtPstNo.Text = ds.Tables("CASHCUST").Rows(i).Item("PSTNO").ToString.Trim()
                If ds.Tables("CASHCUST").Rows(i).Item("PSTNO").ToString.Trim.Length > 0 Then
                    ChkChgPst.Checked = False
                Else
                    ChkChgPst.Checked = True
                End If
            Next i
            ds.Dispose()
        End If
    End Sub
    Private Sub LoadContactInfo(ByVal cSearch As String, ByVal cWhich As String)
        ' ------------------------------------------------------------------------
        ' CALLED : LoadEstHeadRec
        ' PURPOSE: Loads Name and contact info only
        ' ------------------------------------------------------------------------
        Dim cCursor, cCust As String
        Dim cF As String
        Dim ds As DataSet
        Dim i As Integer

        ' Only contact and fleet flag are read, because LoadEstHeadRec takes the address fields
        ' from the estimate record itself.
        If cWhich = "CUSTOMER" Then
            cCust = cSearch.ToString.Trim.ToUpper
            cCust = SysFunc.FillInSpace(cCust.ToString, 20)
            ds = New DataSet
            cF = "CUST_ID, FLEETCUST, CONTACT"
            cCursor = "SELECT " & cF.ToString & " FROM CUSTOMER " & _
                      "WHERE CUST_ID = @CustId"
            Try
                Dim da As New VistaDB.Provider.VistaDBDataAdapter
                da.SelectCommand = New VistaDB.Provider.VistaDBCommand(cCursor.ToString, SysVar.TConn)
                da.SelectCommand.Parameters.AddWithValue("@CustId", cCust.ToString)
                da.Fill(ds, "CUSTOMER")
                da.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message(), MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                ds.Dispose()
                Exit Sub
            End Try
            For i = 0 To ds.Tables("CUSTOMER").Rows.Count - 1
                If ds.Tables("CUSTOMER").Rows(i).Item("FLEETCUST") = True Then
                    LblFleet.Text = "FLEET CUSTOMER"
                    LblFleet.Visible = True
                Else
                    LblFleet.Visible = False
                End If
                ' Shows the widened search code trimmed back. LoadEstHeadRec sets the same box
                ' again from the record right after.
                TxtCust_Id.Text = cCust.ToString.Trim
                TxtContact.Text = ds.Tables("CUSTOMER").Rows(i).Item("CONTACT").ToString.Trim
            Next i
            ds.Dispose()
        Else
            ' ----------------------- One time Customer
            cCust = cSearch.ToString.Trim.ToUpper
            ds = New DataSet
            cCust = SysFunc.FillInSpace(cCust.ToString, 14)
            cCursor = "SELECT PHONE, CONTACT FROM CASHCUST " & _
                      "WHERE PHONE = @Phone"
            Try
                Dim da2 As New VistaDB.Provider.VistaDBDataAdapter
                da2.SelectCommand = New VistaDB.Provider.VistaDBCommand(cCursor.ToString, SysVar.TConn)
                da2.SelectCommand.Parameters.AddWithValue("@Phone", cCust.ToString)
                da2.Fill(ds, "CASHCUST")
                da2.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message(), MsgBoxStyle.Critical, "One-Time Customer Database Connection - SQL Error")
                ds.Dispose()
                Exit Sub
            End Try
            For i = 0 To ds.Tables("CASHCUST").Rows.Count - 1
                TxtContact.Text = ds.Tables("CASHCUST").Rows(i).Item("CONTACT").ToString.Trim
            Next i
            ds.Dispose()
        End If
    End Sub
    Private Sub LoadEstHeadRec()
        Dim cCust As String

        ' Resets the change trackers so the first validation after load compares against blanks,
        ' or against the stored values set below.
        lAddErr = False
        nTruckId = 0
        LblFleet.Visible = False
        cOldCustCode = ""
        cOldPhone = ""
        ' With literals not saved, the (999) 999-9999 punctuation stays on screen while the value
        ' holds only the typed characters.
        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        TdbPhone.MaskInfo.SaveLiterals = False
        ' SysVar.iPstText names the regional tax: PST gives "Charge PST" and "PST #:", and a blank
        ' falls back to the generic wording.
        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            ChkChgPst.Text = "Charge " & SysVar.iPstText.ToString.Trim
            LblPstNo.Text = SysVar.iPstText.ToString.Trim & " #:"
        Else
            ChkChgPst.Text = "Charge Prov/State Tax"
            LblPstNo.Text = "Prov/State Tax #:"
        End If
        If cMode = "ADD" Then
            TdbPhone.Clear()
            ' A new estimate starts from the client default phone rather than an empty box.
            TdbPhone.Value = SysFunc.RetClientDefault("PHONE")
            TxtCust_Id.Clear()
            TxtPstNo.Clear()
            ChkRoadOfficer.Checked = False
            TxtOfficerName.Clear()
            TxtBadgeNo.Clear()
            TxtCompany.Clear()
            TxtAddr1.Clear()
            TxtAddr2.Clear()
            TxtProvince.Clear()
            TxtCity.Clear()
            TxtPostalCode.Clear()
            TxtSixId.Clear()
            TxtModel.Clear()
            TxtContact.Clear()
            TxtClaimNo.Clear()
            C1DEstDate.Value = Now.Date
            ' Index 0 of the unit box is KM, matching how stored values are mapped when a record
            ' is read.
            CmbKmMp.SelectedIndex = 0
            LblEstimate.Text = "NEW"
            ChkChgPst.Checked = False
            TxtPlateNo.Clear()
            TxtUnitNo.Clear()
            C1NYear.Value = 0
            TxtVeh_Id.Clear()
            ' Index 0 is the blank entry that LoadMakeList puts first.
            C1CMake.SelectedIndex = 0
            TxtPoNum.Clear()
            TxtRemarks.Clear()
            C1NMileage.Value = 0
            TxtRegNo.Clear()
            ' For new estimates the shop-supplies box follows the CHKSUPPLY system setting;
            ' existing estimates keep their stored choice.
            If DBFOpen.ReturnSysValueBoolean("CHKSUPPLY") = True Then
                ChkSupYn.Checked = True
            Else
                ChkSupYn.Checked = False
            End If
        Else
            ' Any mode other than ADD, including VIEW, reads the stored record. If it is not
            ' found, the fields keep their designer defaults and the form still opens.
            If TESTTable.Find("ESTNUM:" & nEstNum, "ESTIMATE_ESTNUM", False, False) = True Then
                ' Seeding the trackers with the stored code and phone makes the Validating
                ' handlers treat them as unchanged, so leaving those boxes does not reload
                ' customer data over the saved address.
                cOldCustCode = DBFOpen.GetStrData(TESTTable, "Cust_Id").ToString.Trim
                cOldPhone = DBFOpen.GetStrData(TESTTable, "Phone").ToString.Trim
                ' An account customer is looked up by code; with no code, a stored phone points to
                ' a one-time customer.
                If cOldCustCode.ToString.Trim.Length > 0 Then
                    LoadContactInfo(cOldCustCode.ToString, "CUSTOMER")
                Else
                    cCust = DBFOpen.GetStrData(TESTTable, "Phone").ToString.Trim
                    If cCust.ToString.Length > 0 Then
                        LoadContactInfo(cCust.ToString, "CASHCUST")
                    End If
                End If
                TdbPhone.Value = DBFOpen.GetStrData(TESTTable, "Phone").ToString.Trim
                TxtCust_Id.Text = DBFOpen.GetStrData(TESTTable, "Cust_Id").ToString.Trim
                ' As in UpdateTruckInfo, only KM selects index 0, and any other stored value
                ' selects the miles entry.
                If DBFOpen.GetStrData(TESTTable, "KmMp") = "KM" Then
                    CmbKmMp.SelectedIndex = 0
                Else
                    CmbKmMp.SelectedIndex = 1
                End If
                ' A null date leaves the picker empty, and BtnSave_Click then writes today's date.
                If TESTTable.Get("EstDate").IsNull = True Then
                    C1DEstDate.ValueIsDbNull = True
                Else
                    C1DEstDate.Value = TESTTable.Get("EstDate").Value
                End If
                nTruckId = DBFOpen.GetInt64Data(TESTTable, "TRUCKID")
                TxtCompany.Text = DBFOpen.GetStrData(TESTTable, "Company").ToString.Trim
                TxtAddr1.Text = DBFOpen.GetStrData(TESTTable, "Addr1").ToString.Trim
                TxtAddr2.Text = DBFOpen.GetStrData(TESTTable, "Addr2").ToString.Trim
                TxtCity.Text = DBFOpen.GetStrData(TESTTable, "City").ToString.Trim
                TxtProvince.Text = DBFOpen.GetStrData(TESTTable, "Province").ToString.Trim
                TxtPostalCode.Text = DBFOpen.GetStrData(TESTTable, "PostalCode").ToString.Trim
                ChkChgPst.Checked = DBFOpen.GetBooleanData(TESTTable, "ChgPst")
                ChkSupYn.Checked = DBFOpen.GetBooleanData(TESTTable, "SupYn")
                TxtPlateNo.Text = DBFOpen.GetStrData(TESTTable, "PlateNo").ToString.Trim
                TxtClaimNo.Text = DBFOpen.GetStrData(TESTTable, "ClaimNo").ToString.Trim
                TxtSixId.Text = DBFOpen.GetStrData(TESTTable, "SixId").ToString.Trim
                TxtModel.Text = DBFOpen.GetStrData(TESTTable, "Model").ToString.Trim
                TxtUnitNo.Text = DBFOpen.GetStrData(TESTTable, "UnitNo").ToString.Trim
                C1NYear.Value = DBFOpen.GetInt32Data(TESTTable, "Year")
                C1NMileage.Value = DBFOpen.GetDoubleData(TESTTable, "Mileage")
                TxtRemarks.Text = DBFOpen.GetStrData(TESTTable, "Remarks").ToString.Trim
                ' FindString relies on the list from LoadMakeList, which EstHead_Load builds
                ' first.
                C1CMake.SelectedIndex = C1CMake.FindString(DBFOpen.GetStrData(TESTTable, "Make").ToString.Trim.ToUpper)
                TxtVeh_Id.Text = DBFOpen.GetStrData(TESTTable, "Veh_Id").ToString.Trim
                TxtRegNo.Text = DBFOpen.GetStrData(TESTTable, "RegNo").ToString.Trim
                TxtPoNum.Text = DBFOpen.GetStrData(TESTTable, "PoNum").ToString.Trim
                TxtPstNo.Text = DBFOpen.GetStrData(TESTTable, "PSTNo").ToString.Trim()
                TxtOfficerName.Text = DBFOpen.GetStrData(TESTTable, "OfficerName").ToString.Trim()
                TxtBadgeNo.Text = DBFOpen.GetStrData(TESTTable, "BadgeNo").ToString.Trim()
                ChkRoadOfficer.Checked = DBFOpen.GetBooleanData(TESTTable, "RoadOfficer")
                LblEstimate.Text = DBFOpen.GetInt64Data(TESTTable, "EstNum").ToString
            End If
        End If
        ' VIEW disables every input, hides save and make editing, and turns Cancel into a centred
        ' Exit button.
        If cMode = "VIEW" Then
            TdbPhone.Enabled = False
            TxtCust_Id.Enabled = False
            TxtCompany.Enabled = False
            TxtAddr1.Enabled = False
            TxtAddr2.Enabled = False
            TxtProvince.Enabled = False
            TxtCity.Enabled = False
            TxtPostalCode.Enabled = False
            TxtContact.Enabled = False
            C1DEstDate.Enabled = False
            CmbKmMp.Enabled = False
            TxtPlateNo.Enabled = False
            TxtUnitNo.Enabled = False
            C1NYear.Enabled = False
            TxtVeh_Id.Enabled = False
            C1CMake.Enabled = False
            TxtModel.Enabled = False
            TxtSixId.Enabled = False
            TxtClaimNo.Enabled = False
            TxtRemarks.Enabled = False
            C1NMileage.Enabled = False
            TxtRegNo.Enabled = False
            TxtPoNum.Enabled = False
            TxtPstNo.Enabled = False
            TxtOfficerName.Enabled = False
            TxtBadgeNo.Enabled = False
            BtnSave.Visible = False
            BtnMake.Visible = False
            ' For a form 600 pixels wide this puts the button's left edge at 300 - 46 = 254.
            BtnCancel.Left = (Me.Size.Width / 2) - 46
            BtnCancel.Text = "E&xit"
            ToolTip.SetToolTip(BtnCancel, "Close and Exit Estimate Header")
        Else
            ' Other modes start typing in the phone box.
            TdbPhone.Focus()
        End If
    End Sub
    Private Sub LoadMakeList()
        Dim ds As DataSet
        Dim i As Integer
        Dim lCont As Boolean = True

        ' Called at load and again after the make table is edited, so the items are cleared before
        ' rebuilding.
        C1CMake.AddItemTitles("Vehicle Make")
        C1CMake.Splits(0).DisplayColumns(0).Width = 190
        C1CMake.ClearItems()
        ' A 20-space first entry makes index 0 the empty choice used for new estimates.
        C1CMake.AddItem(Space(20))
        ds = New DataSet
        ' If the fill fails, the error is shown and the list keeps only the blank entry.
        While lCont = True
            Try
                Dim da5 As New VistaDB.Provider.VistaDBDataAdapter
                da5.SelectCommand = New VistaDB.Provider.VistaDBCommand("SELECT * FROM TRMAKE ORDER BY MAKE", SysVar.TConn)
                da5.Fill(ds, "TRMAKE")
                lCont = False
                da5.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message(), MsgBoxStyle.Critical, "Vehicle Make Database Connection - SQL Error")
                ds.Dispose()
                Exit Sub
            End Try
        End While
        ' Rows come back sorted by MAKE, so the list is alphabetical after the blank entry.
        For i = 0 To ds.Tables("TRMAKE").Rows.Count - 1
            C1CMake.AddItem(ds.Tables("TRMAKE").Rows(i).Item("MAKE").ToString.Trim)
        Next i
        ds.Dispose()

    End Sub
    ''' <summary>
    ''' Clears the per-form state and releases the ESTIMATE table opened in EstHead_Load. It runs on
    ''' every close, whether by save, cancel or the window's close box.
    ''' </summary>
    Private Sub EstHead_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        lAddErr = False
        cMode = Nothing
        nEstNum = Nothing
        nTruckId = Nothing
        cOldCustCode = Nothing
        cOldPhone = Nothing
        TESTTable.Close()
        TESTTable.Dispose()
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Enter becomes Tab so Enter moves focus through the fields. Suppressing the key keeps the
    ''' Enter itself from reaching the focused control.
    ''' </summary>
    Private Sub EstHead_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Order matters here. The table must be open before LoadEstHeadRec reads it, and the make list
    ''' must be filled before a stored make is matched.
    ''' </summary>
    Private Sub EstHead_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TESTTable = DBFOpen.OpenOneFile("ESTIMATE")
        ToolTip.SetToolTip(TdbPhone, "Enter a Customer Telephone Number. Press F5 or Double Click to Browse Customer File.")
        ToolTip.SetToolTip(TxtCust_Id, "Enter Customer Code. Press F5 or Double CLick to Browse Customer File.")
        ToolTip.SetToolTip(TxtCompany, "Enter Customer Billing Name")
        ToolTip.SetToolTip(TxtAddr1, "Enter Customer Billing Address Line 1")
        ToolTip.SetToolTip(TxtAddr2, "Enter Customer Billing Address Line 2")
        ToolTip.SetToolTip(TxtCity, "Enter Customer Billing Address - City")
        ToolTip.SetToolTip(TxtProvince, "Enter Customer Billing Address - Province")
        ToolTip.SetToolTip(TxtPostalCode, "Enter Customer Billing Address - Postal Code / Zip Code")
        ToolTip.SetToolTip(C1DEstDate, "Enter Estimate Date")
        ToolTip.SetToolTip(ChkChgPst, "Check if Provincial/State tax is to applied - " & SysVar.iPstText.ToString.Trim)
        ToolTip.SetToolTip(TxtPlateNo, "Enter Unit Plate Number.")
        ToolTip.SetToolTip(TxtUnitNo, "Enter Unit Number.")
        ToolTip.SetToolTip(C1NYear, "Enter Unit Model Year.")
        ToolTip.SetToolTip(TxtRemarks, "Enter Remarks to Print on Estimate.")
        ToolTip.SetToolTip(C1CMake, "Select Unit Make from dropdown list.")
        ToolTip.SetToolTip(TxtClaimNo, "Enter Insurance Claim Number.")
        ToolTip.SetToolTip(TxtModel, "Enter Unit Model.")
        ToolTip.SetToolTip(TxtVeh_Id, "Enter Unit Vehicle ID (VIN).")
        ToolTip.SetToolTip(TxtRegNo, "Enter Unit Registration Number.")
        ToolTip.SetToolTip(TxtPoNum, "Enter P/O (Purchase Order) Number.")
        ToolTip.SetToolTip(C1NMileage, "Enter Unit Mileage as of this Estimate Date.")
        ToolTip.SetToolTip(CmbKmMp, "Select KM for Kilometers for Mileage or M for Miles.")
        ToolTip.SetToolTip(TxtPstNo, "Enter Customer Provincial/State Tax Number. This applies to customers who are exempt. " & _
                                      SysVar.iPstText.ToString.Trim)
        ToolTip.SetToolTip(TxtOfficerName, "Enter Insurance Officer Name")
        ToolTip.SetToolTip(TxtBadgeNo, "Enter Insurance Officers Badge Number")
        ToolTip.SetToolTip(ChkRoadOfficer, "Check to print Insurance Officer Name on Estimate")
        ToolTip.SetToolTip(ChkSupYn, "Check if System is to Automatically calculate shop supplies amount")
        ToolTip.SetToolTip(BtnSave, "Save Estimate Header and Exit")
        ToolTip.SetToolTip(BtnCancel, "Cancel and Exit Estimate Header - Changes and Additions will not be saved")
        nTruckId = 0
        ' Identifier fields are forced to capitals as typed, matching the upper-cased keys used in
        ' lookups.
        TxtCust_Id.CharacterCasing = CharacterCasing.Upper
        TxtPlateNo.CharacterCasing = CharacterCasing.Upper
        TxtUnitNo.CharacterCasing = CharacterCasing.Upper
        TxtVeh_Id.CharacterCasing = CharacterCasing.Upper
        TxtRegNo.CharacterCasing = CharacterCasing.Upper
        TxtSixId.CharacterCasing = CharacterCasing.Upper
        ' The caller sees the original number even if the form is closed without saving.
        SysVar.iEstimateNum = nEstNum
        LoadMakeList()
        LoadEstHeadRec()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Cancel returns No with the original number in SysVar.iEstimateNum, and nothing is
        ' written.
        SysVar.iEstimateNum = nEstNum
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim nEstimate As Long
        Dim cPhone As String
        Dim lCash As Boolean = True

        ' The flag is cleared by each validation, so it blocks a save only when it was set after
        ' the last one.
        If lAddErr = True Then
            MsgBox("Error in Estimate Data Entered.  Please Re-Enter all required data", _
                   MsgBoxStyle.Critical, "Estimate Header Record")
            Exit Sub
        End If
        ' Edit mode keeps the existing number. ADD replaces it with the next ESTNUM from
        ' SysFunc.ReturnNextInt64Id before inserting the row.
        nEstimate = nEstNum
        If cMode = "ADD" Then
            nEstimate = SysFunc.ReturnNextInt64Id("ESTIMATE", "ESTNUM")
            TESTTable.Insert()
            TESTTable.PutInt64("EstNum", nEstimate)
            SysVar.iEstimateNum = nEstimate
            LblEstimate.Text = nEstimate
            LblEstimate.Refresh()
        Else
            ' The record is found again and locked before writing. Either failure leaves the form
            ' open with nothing written.
            If TESTTable.Find("ESTNUM:" & nEstNum, "ESTIMATE_ESTNUM", False, False) = False Then
                MsgBox("Estimate Header Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Estimate Header Record")
                Exit Sub
            Else
                If DBFOpen.LockRecord(TESTTable, "Estimates Header record") = False Then
                    MsgBox("Estimate Header Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Estimate Header Record")
                    Exit Sub
                End If
            End If
        End If
        ' An empty phone box is stored as null rather than as text.
        If TdbPhone.ValueIsDbNull = False Then
            TESTTable.PutString("Phone", TdbPhone.Value)
        Else
            TESTTable.PutNull("Phone")
        End If
        TESTTable.PutString("Cust_Id", TxtCust_Id.Text.ToString.Trim.ToUpper)
        TESTTable.PutString("Company", TxtCompany.Text.ToString.Trim)
        TESTTable.PutString("Addr1", TxtAddr1.Text.ToString.Trim)
        TESTTable.PutString("Addr2", TxtAddr2.Text.ToString.Trim)
        TESTTable.PutString("City", TxtCity.Text.ToString.Trim)
        TESTTable.PutString("Province", TxtProvince.Text.ToString.Trim)
        TESTTable.PutString("PostalCode", TxtPostalCode.Text.ToString.Trim)
        TESTTable.PutString("PlateNo", TxtPlateNo.Text.ToString.Trim)
        TESTTable.PutString("UnitNo", TxtUnitNo.Text.ToString.Trim)
        TESTTable.PutInt32("Year", C1NYear.Value)
        TESTTable.PutString("Remarks", TxtRemarks.Text.ToString.Trim)
        TESTTable.PutString("Make", C1CMake.Text.ToString.Trim)
        TESTTable.PutString("Veh_Id", TxtVeh_Id.Text.ToString.Trim)
        TESTTable.PutString("RegNo", TxtRegNo.Text.ToString.Trim)
        ' The unit is saved from the box's text, which is what LoadEstHeadRec later compares with
        ' KM.
        TESTTable.PutString("KmMp", CmbKmMp.Text.ToString.Trim)
        TESTTable.PutString("Model", TxtModel.Text.ToString.Trim)
        TESTTable.PutString("ClaimNo", TxtClaimNo.Text.ToString.Trim)
        TESTTable.PutString("SixId", TxtSixId.Text.ToString.Trim)
        TESTTable.PutString("PoNum", TxtPoNum.Text.ToString.Trim)
        ' nTruckId is 0 unless a truck was picked or read from the record.
        TESTTable.PutInt64("TruckId", nTruckId)
        TESTTable.PutBoolean("RoadOfficer", ChkRoadOfficer.Checked)
        TESTTable.PutString("PSTNo", TxtPstNo.Text.ToString.Trim)
        TESTTable.PutString("OfficerName", TxtOfficerName.Text.ToString.Trim)
        TESTTable.PutString("BadgeNo", TxtBadgeNo.Text.ToString.Trim)
        TESTTable.PutDouble("Mileage", C1NMileage.Value)
        ' A cleared date defaults to today, so every saved header has an estimate date.
        If C1DEstDate.ValueIsDbNull = False Then
            TESTTable.PutDateTime("EstDate", C1DEstDate.Value)
        Else
            TESTTable.PutDateTime("EstDate", Now.Date)
        End If
        ' The fleet flag has no control of its own; it is read from the label set by the customer
        ' loads.
        If LblFleet.Visible = True Then
            TESTTable.PutBoolean("FleetCust", True)
        Else
            TESTTable.PutBoolean("FleetCust", False)
        End If
        TESTTable.PutBoolean("ChgPst", ChkChgPst.Checked)
        TESTTable.PutBoolean("SupYn", ChkSupYn.Checked)
        TESTTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        TESTTable.PutDateTime("ChgDate", Now)
        ' Post commits the inserted or edited row, then the row lock is released.
        TESTTable.Post()
        TESTTable.Unlock(TESTTable.CurrentRow.RowId)

        '-- Update Customer Info if this is a cash customer who is NOT on File ------
        SysVar.iEstimateNum = nEstimate
        ' A header with no customer code but a phone is treated as a one-time customer, and its
        ' details are copied into CASHCUST for the next lookup by that phone.
        cPhone = TdbPhone.Value.ToString.Trim
        If TxtCust_Id.Text.ToString.Trim.ToString.Trim.Length = 0 And cPhone.ToString.Trim.Length > 0 Then
            ' Widened to 14 like the keys in UpdateCustData, then passed through
            ' SysFunc.PrepareStr for the index search.
            If cPhone.ToString.Length < 14 Then
                cPhone = SysFunc.FillInSpace(cPhone.ToString, 14)
            End If
            Dim CashTable As VistaDB.DDA.IVistaDBTable = DBFOpen.OpenOneFile("CASHCUST")
            If CashTable.Find("PHONE:" & SysFunc.PrepareStr(cPhone.ToString), "CASHCUST_PHONE", False, False) = True Then
                ' An existing one-time customer is updated only if its row can be locked.
                ' Otherwise lCash turns False and the CASHCUST write is skipped, while the
                ' estimate stays saved.
                If DBFOpen.LockRecord(CashTable, "One-Time Customer") = False Then
                    lCash = False
                End If
            Else
                ' A phone not on file gets a new row with the next COMPID.
                Dim nId As Long = SysFunc.ReturnNextInt64Id("CASHCUST", "COMPID")
                CashTable.Insert()
                CashTable.PutInt64("CompId", nId)
                lCash = True
            End If
            If lCash = True Then
                CashTable.PutString("Phone", TdbPhone.Value.ToString.Trim)
                CashTable.PutString("Company", TxtCompany.Text.ToString.Trim)
                CashTable.PutString("Addr1", TxtAddr1.Text.ToString.Trim)
                CashTable.PutString("Addr2", TxtAddr2.Text.ToString.Trim)
                CashTable.PutString("City", TxtCity.Text.ToString.Trim)
                CashTable.PutString("Province", TxtProvince.Text.ToString.Trim)
                CashTable.PutString("PostalCode", TxtPostalCode.Text.ToString.Trim)
                CashTable.PutString("Contact", TxtContact.Text.ToString.Trim)
                CashTable.PutString("Company", TxtCompany.Text.ToString.Trim)
                CashTable.PutString("PstNo", TxtPstNo.Text.ToString.Trim)
                CashTable.PutBoolean("ChgPst", ChkChgPst.Checked)
                CashTable.Post()
                CashTable.Unlock(CashTable.CurrentRow.RowId)
            End If
            CashTable.Close()
            CashTable.Dispose()
        End If
        ' OK closes the dialog. SysVar.iEstimateNum now holds the saved number, which for a new
        ' estimate is the one just drawn.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub TdbPhone_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbPhone.DoubleClick
        LookCustPhone()
    End Sub
    Private Sub TdbPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TdbPhone.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustPhone()
        End If
    End Sub
    ''' <summary>
    ''' Resolves a typed phone to a customer. An account customer with a matching PHONE is tried
    ''' first, then a one-time customer in CASHCUST, and otherwise a warning is shown. e.Cancel is
    ''' never set, so focus always moves on.
    ''' </summary>
    Private Sub TdbPhone_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TdbPhone.Validating
        Dim cPhone As String
        Dim cCust As String

        cPhone = TdbPhone.Value.ToString.Trim
        lAddErr = False
        ' Three characters or fewer counts as not entered, so nothing is looked up.
        If cPhone.ToString.Trim.Length <= 3 Then
            Exit Sub
        End If
        ' Leaving the box again without changing it does not reload data that may since have been
        ' edited.
        If cOldPhone.ToString = cPhone.ToString Then
            Exit Sub
        Else
            cOldPhone = cPhone.ToString
        End If
        If cPhone.ToString.Trim.Length < 14 Then
            cPhone = SysFunc.FillInSpace(cPhone.ToString, 14)
        End If
        ' A non-blank result is taken as the matching account customer's code.
        cCust = DBFOpen.ReturnNameOrDecription("CUSTOMER", "PHONE", cPhone.ToString, _
                                               "CUST_ID", "").ToString.Trim.ToUpper
        If cCust.ToString.Trim.Length > 0 Then
            TxtCust_Id.Text = cCust.ToString.Trim
            ' The customer data is reloaded only when the code differs from the last one loaded.
            If cCust.ToString <> cOldCustCode.ToString Then
                cOldCustCode = cCust.ToString
                UpdateCustData("CUSTOMER", cCust.ToString)
            End If
        Else
            ' With no account match, a one-time customer with this phone fills the fields.
            ' Otherwise the user is told, and the entered phone is kept.
            If DBFOpen.CheckIfRecordExists("CASHCUST", "PHONE", "", "", cPhone.ToString, "", "") = True Then
                UpdateCustData("CASHCUST", cPhone.ToString)
            Else
                MsgBox("Customer Telephone Number NOT on File. For Account " & _
                       "Customer - Press F5 or Double Click to Add New Customer!", _
                       MsgBoxStyle.Critical, "Customer Telephone Number Validation")
            End If
        End If
    End Sub
    Private Sub TxtCust_Id_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Id.DoubleClick
        LookCustId()
    End Sub
    Private Sub TxtCust_Id_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Id.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustId()
        End If
    End Sub
    Private Sub TxtCust_Id_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Id.Validating
        ' ----------------------------------------------------------------------
        ' CALLED : LostFocus
        ' PURPOSE: Update fields from Customer Data file
        ' ----------------------------------------------------------------------
        Dim cCust As String       ' Customer Number

        cCust = TxtCust_Id.Text.ToString.Trim
        lAddErr = False
        ' A blank code means a one-time customer, so the contact can be typed by hand.
        If cCust.ToString.Trim.Length = 0 Then
            TxtContact.Enabled = True
            Exit Sub
        End If
        ' Same code as last time: the contact stays locked because it came from the customer file.
        If cOldCustCode.ToString.Trim = cCust.ToString.Trim Then
            TxtContact.Enabled = False
            Exit Sub   ' Leave customer fields alone
        Else
            ' cOldCustCode takes the new code before it is checked, and is cleared again if the
            ' code is rejected.
            cOldCustCode = cCust.ToString      ' Changed code, so update new data
        End If
        ' Widened to 20 before the existence check, as UpdateCustData does with its key.
        cCust = SysFunc.FillInSpace(cCust.ToString, 20)
        If DBFOpen.CheckIfRecordExists("CUSTOMER", "CUST_ID", "", "", cCust.ToString, "", "") = True Then
            UpdateCustData("CUSTOMER", cCust.ToString)
        Else
            MsgBox("Customer Code NOT on File. For Account Customer - Press F5 or Double Click to Add New Customer!", MsgBoxStyle.Critical, "Customer Code Validation")
            ' Clearing the tracker as well means retyping the same bad code is checked again
            ' instead of being skipped.
            cOldCustCode = ""
            TxtCust_Id.Clear()
        End If
        ' Once a customer code is in place the contact comes from the file, so the box is locked.
        TxtContact.Enabled = False
    End Sub
    ''' <summary>
    ''' Each of the five vehicle identifier boxes below opens the truck lookup on double-click or
    ''' F5, passing its own field name and current text.
    ''' </summary>
    Private Sub TxtPlateNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPlateNo.DoubleClick
        LookTruck("PLATENO", TxtPlateNo.Text.ToString)
    End Sub
    Private Sub TxtPlateNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPlateNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("PLATENO", TxtPlateNo.Text.ToString)
        End If
    End Sub
    Private Sub TxtRegNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRegNo.DoubleClick
        LookTruck("REGNO", TxtRegNo.Text.ToString)
    End Sub
    Private Sub TxtRegNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtRegNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("REGNO", TxtRegNo.Text.ToString)
        End If
    End Sub
    Private Sub TxtSixId_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSixId.DoubleClick
        LookTruck("SIXID", TxtSixId.Text.ToString)
    End Sub
    Private Sub TxtSixId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSixId.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("SIXID", TxtSixId.Text.ToString)
        End If
    End Sub
    Private Sub TxtUnitNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUnitNo.DoubleClick
        LookTruck("UNITNO", TxtUnitNo.Text.ToString)
    End Sub
    Private Sub TxtUnitNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtUnitNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("UNITNO", TxtUnitNo.Text.ToString)
        End If
    End Sub
    Private Sub TxtVeh_Id_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVeh_Id.DoubleClick
        LookTruck("VEH_ID", TxtVeh_Id.Text.ToString)
    End Sub
    Private Sub TxtVeh_Id_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVeh_Id.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("VEH_ID", TxtVeh_Id.Text.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Derives the short vehicle id from the VIN, overwriting whatever was in that box. Longer than
    ''' 8 characters takes the last 8 when the make contains FORD or STERLING, else the last 6; 8 or
    ''' fewer copies it whole. For example, ABCDEFGHJK1234567 gives K1234567 for a Ford make and
    ''' 234567 otherwise.
    ''' </summary>
    Private Sub TxtVeh_Id_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVeh_Id.Validating
        Dim cId As String
        Dim cMake As String

        cId = TxtVeh_Id.Text.ToString.Trim
        cMake = C1CMake.Text.ToString.ToUpper

        If cId.ToString.Length > 8 Then
            If InStr(cMake, "FORD", CompareMethod.Text) > 0 Or InStr(cMake, "STERLING", CompareMethod.Text) > 0 Then
                TxtSixId.Text = cId.ToString.Substring((cId.ToString.Length) - 8)
            Else
                TxtSixId.Text = cId.ToString.Substring((cId.ToString.Length) - 6)
            End If
        Else
            TxtSixId.Text = cId.ToString
        End If
    End Sub
    ''' <summary>
    ''' Same derivation as TxtVeh_Id_Validating, run when leaving the make box, so the short id
    ''' follows whichever of the two fields was left last.
    ''' </summary>
    Private Sub C1CMake_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1CMake.Validating
        Dim cId As String
        Dim cMake As String

        cId = TxtVeh_Id.Text.ToString.Trim
        cMake = C1CMake.Text.ToString.ToUpper

        If cId.ToString.Length > 8 Then
            If InStr(cMake, "FORD", CompareMethod.Text) > 0 Or InStr(cMake, "STERLING", CompareMethod.Text) > 0 Then
                TxtSixId.Text = cId.ToString.Substring((cId.ToString.Length) - 8)
            Else
                TxtSixId.Text = cId.ToString.Substring((cId.ToString.Length) - 6)
            End If
        Else
            TxtSixId.Text = cId.ToString
        End If
    End Sub
    ''' <summary>
    ''' Only users with write access to table maintenance may edit makes; for anyone else the click
    ''' goes no further.
    ''' </summary>
    Private Sub BtnMake_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnMake.Click
        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = False Then
            Exit Sub
        End If
        Dim cWork As String = ""
        ' The current make is passed to the editor only when an entry is selected.
        If C1CMake.SelectedIndex >= 0 Then
            cWork = C1CMake.Text.ToString.Trim
        End If
        Dim FrmLook As FrmTrMake = New FrmTrMake(cWork.ToString)
        If FrmLook.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ' The list is rebuilt so added or renamed makes appear, and the selection is then set
            ' again. It uses the make the editor returned in SysVar.iStrData if any, else the one
            ' selected before.
            LoadMakeList()
            If SysVar.iStrData.ToString.Trim.Length > 0 Then
                SysVar.iStrData = SysFunc.FillInSpace(SysVar.iStrData.ToString, 20)
                C1CMake.SelectedIndex = C1CMake.FindStringExact(SysVar.iStrData.ToString.Trim)
            Else
                If cWork.ToString.Trim.Length > 0 Then
                    cWork = SysFunc.FillInSpace(cWork.ToString, 20)
                    C1CMake.SelectedIndex = C1CMake.FindStringExact(cWork.ToString.Trim)
                End If
            End If
        End If
        FrmLook.Dispose()
        ' Focus returns to the make box after the editor closes.
        C1CMake.Focus()
    End Sub
End Class
