' Runs a WinForms dialog that adds, edits or views one decal row in the DECINV table and, on save,
' keeps a matching TRUCK row in step. The constructor stores a decal key and a mode string.
' EditDecal_Load then opens both tables, fills the make list and calls LoadDecalHeadRec, which
' either clears the fields (ADD), loads the row for editing, or loads it and disables most entry
' controls (VIEW). Validating handlers on the customer, phone and vehicle boxes look up records
' and pull customer and truck data into the form, sharing the current truck id in nTruckId.
' BtnSave_Click writes DECINV first and then calls UpdateTruckData, which inserts or updates TRUCK
' and writes its id back into the decal row; the caller gets the result through SysVar.iRetVal and
' DialogResult. Option Compare Text makes every plain string comparison here case-insensitive, so
' a mode of "add" still matches "ADD".
Option Compare Text
Imports VistaDB.DDA
Imports VistaDB.Provider
Public Class EditDecal
    ''' <summary>
    ''' Id of the TRUCK row tied to this decal. It is 0 after LoadDecalHeadRec's reset, and is set
    ''' from the DECINV row when editing, by UpdateTruckInfo when a truck is picked or matched, and
    ''' by UpdateTruckData when a truck is found or created. It is forced back to 0 at save when no
    ''' customer code is entered, and BtnSave_Click writes it to DECINV.TruckId.
    ''' </summary>
    Dim nTruckId As Int64
    ''' <summary>
    ''' cDecal is the key of the decal row being edited, and BtnSave_Click replaces it with the
    ''' spaceless entered number. cMode is "ADD", "VIEW", or any other value meaning edit; all three
    ''' are compared case-insensitively.
    ''' </summary>
    Dim cDecal, cMode As String
    ''' <summary>
    ''' Set by TxtDecal_Validating when the decal number is empty or already on file, and cleared by
    ''' LoadDecalHeadRec. While it is true, BtnSave_Click refuses to save.
    ''' </summary>
    Dim lAddErr As Boolean
    ''' <summary>
    ''' TRUCK and DECINV handles, opened in EditDecal_Load and closed in EditDecal_FormClosing.
    ''' Every Put and Post on them acts on whatever row the last Find or Insert left current, so
    ''' each write sequence below starts with one of those.
    ''' </summary>
    Dim TTRKTable As IVistaDBTable
    Dim TDINVTable As IVistaDBTable
    'NOTE: Records inserted into DECINV are set-up as Decal Entries
    Public Sub New(ByVal cDecNum As String, ByVal cM As String)
        ' The constructor only records the key and mode, trimmed. No table work can happen here,
        ' because the tables are opened in the Load handler. A Nothing argument throws on the
        ' ToString call.
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        cDecal = cDecNum.ToString().Trim()
        cMode = cM.ToString().Trim()
    End Sub

    ''' <summary>
    ''' Opens the employee browser seeded with the current box text. SysVar.iStrData is set to a
    ''' single space before the popup because the popup's choice is read back from that shared
    ''' variable. Only an OK result copies the choice, trimmed, into TxtEmpId.
    ''' </summary>
    Private Sub LookEmpId()
        SysVar.iStrData = " "
        Dim PopUp As LookEmp = New LookEmp(TxtEmpId.Text.ToString())
        If PopUp.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtEmpId.Text = SysVar.iStrData.ToString().Trim()
        End If
        PopUp.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same shared-variable pattern with the customer browser in CUSTID mode. The returned
    ''' code is copied untrimmed and is checked only when the box's Validating event later runs.
    ''' </summary>
    Private Sub LookCustId()
        SysVar.iStrData = " "
        Dim PopUp As LookCust = New LookCust(TxtCust_Id.Text.ToString(), "CUSTID")
        If PopUp.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtCust_Id.Text = SysVar.iStrData.ToString()
        End If
        PopUp.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same pattern with the customer browser in PHONE mode, writing the choice into the
    ''' masked phone box.
    ''' </summary>
    Private Sub LookCustPhone()
        SysVar.iStrData = " "
        Dim PopUp As LookCust = New LookCust(TdbPhone.Value.ToString(), "PHONE")
        If PopUp.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TdbPhone.Value = SysVar.iStrData.ToString()
        End If
        PopUp.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the truck browser filtered by the current customer code, the search column cW
    ''' (PLATENO, REGNO, SIXID, UNITNO or VEH_ID from the callers here) and that column's box text.
    ''' The result is converted with Val, so a cancel (iStrData stays " ") or a non-numeric value
    ''' gives 0 and nothing loads. A positive id fills the vehicle fields through UpdateTruckInfo.
    ''' </summary>
    Private Sub LookTruck(ByVal cW As String, ByVal cData As String)
        Dim cCustCode As String
        Dim nTruck As Int64 = 0
        'Look for Customer Code Inputted
        cCustCode = TxtCust_Id.Text.ToString().Trim()
        'Build string to pass for advanced look and feel search utility
        SysVar.iStrData = " "
        Dim Popup As LookTruck = New LookTruck(cCustCode.ToString(), cW.ToString(), cData.ToString(), "TRUCKID")
        If Popup.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            nTruck = Val(SysVar.iStrData.ToString())
        End If
        Popup.Dispose()
        If nTruck > 0 Then
            UpdateTruckInfo(nTruck)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the make combo from TRMAKE, ordered by MAKE. It runs at load and again after the
    ''' make maintenance popup, which is why ClearItems comes first; without it the rows would be
    ''' added twice.
    ''' </summary>
    Private Sub LoadMakeList()
        'Adds the column and column label.
        C1CMake.AddItemTitles("Vehicle Make")
        C1CMake.Splits.Item(0).DisplayColumns.Item(0).Width = 190
        C1CMake.ClearItems()
        ' Index 0 is always this 20-space entry. ADD mode selects it to mean that no make is
        ' chosen.
        C1CMake.AddItem(Space(20))
        'Load Vehicle Make Data set
        Dim ds As New DataSet
        Dim nCntr As Integer
        Dim bFillTable As Boolean = True
        Dim Adp As VistaDBDataAdapter
        ' Repeats until the fill succeeds. Each failure shows the error and offers to try again;
        ' on cancel the list keeps only the blank entry.
        While bFillTable
            Try
                Adp = New VistaDBDataAdapter()
                Adp.SelectCommand = New VistaDBCommand("SELECT * FROM TRMAKE ORDER BY MAKE", SysVar.TConn)
                Adp.Fill(ds, "TRMAKE")
                ' The loop flag is cleared only after Fill returns, so an exception leaves it true
                ' and the While asks again.
                bFillTable = False
                Adp.Dispose()
            Catch Ex As Exception
                If MsgBox(Ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Vehicle Make Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    ds.Dispose()
                    Exit Sub
                End If
            End Try
        End While
        ' This point is reached only after a successful fill, so ds always holds the TRMAKE table
        ' here. An empty table gives nEnd -1, and the loop adds nothing beyond the blank entry.
        Dim nEnd As Integer = ds.Tables("TRMAKE").Rows.Count - 1
        For nCntr = 0 To nEnd
            C1CMake.AddItem(ds.Tables("TRMAKE").Rows(nCntr)("MAKE").ToString().Trim())
        Next
        ds.Dispose()
    End Sub

    ''' <summary>
    ''' Positions TTRKTable on the given truck id and copies its vehicle details into the form. If
    ''' the id is not found, nothing changes, including nTruckId. Customer fields are filled only
    ''' when the customer box is empty and the truck's Cust_Id exists in the customer table. In that
    ''' case the Find leaves the customer row current, and UpdateCustData copies it.
    ''' </summary>
    Private Sub UpdateTruckInfo(ByVal nId As Int64)
        Dim nLen As Integer
        Dim cCode As String
        Dim bFnd As Boolean
        ' The key is built by concatenation, so for example an nId of 42 searches "TRUCKID:42" on
        ' the TRUCK_TRUCKID index.
        bFnd = TTRKTable.Find("TRUCKID:" & nId, "TRUCK_TRUCKID", False, False)
        If bFnd Then
            cCode = DBFOpen.GetStrData(TTRKTable, "Cust_Id").ToString().Trim()
            nLen = 20
            ' Uses width 20 for the customer code, the same width every CUST_ID lookup in this
            ' form uses before searching CUSTOMER_CUSTID.
            cCode = SysFunc.FillInSpace(cCode.ToString(), nLen)
            bFnd = False
            If TxtCust_Id.Text.ToString().Trim().Length = 0 Then
                If SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(cCode.ToString()), "CUSTOMER_CUSTID", False, False) Then bFnd = True
            End If
            If bFnd Then
                ' The customer box is empty whenever bFnd is true, so this runs whenever the
                ' truck's trimmed code is non-blank.
                If cCode.ToString().Trim() <> TxtCust_Id.Text.ToString().Trim() Then
                    UpdateCustData()
                End If
            End If
            nTruckId = DBFOpen.GetInt64Data(TTRKTable, "TRUCKID")
            C1NYear.Value = DBFOpen.GetInt32Data(TTRKTable, "ModelYear")
            ' Selects the make by FindString on the stored make, upper-cased and trimmed, against
            ' the rows loaded by LoadMakeList.
            C1CMake.SelectedIndex = C1CMake.FindString(DBFOpen.GetStrData(TTRKTable, "Make").ToString().Trim().ToUpper())
            TxtModel.Text = DBFOpen.GetStrData(TTRKTable, "Model").ToString().Trim()
            TxtPlateNo.Text = DBFOpen.GetStrData(TTRKTable, "Plateno").ToString().Trim()
            TxtUnitNo.Text = DBFOpen.GetStrData(TTRKTable, "UnitNo").ToString().Trim()
            TxtVeh_Id.Text = DBFOpen.GetStrData(TTRKTable, "Veh_Id").ToString().Trim()
            TxtRegNo.Text = DBFOpen.GetStrData(TTRKTable, "RegNo").ToString().Trim()
            TxtSixId.Text = DBFOpen.GetStrData(TTRKTable, "SixId").ToString().Trim()
            ' The comparison ignores case under Option Compare Text. Anything other than KM, blank
            ' included, selects index 1.
            If DBFOpen.GetStrData(TTRKTable, "KmMp") = "KM" Then
                CmbKmMp.SelectedIndex = 0
            Else
                CmbKmMp.SelectedIndex = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies whatever row SysVar.TCustomerTable is currently positioned on, so each caller does a
    ''' successful Find on that table immediately before. It rewrites TxtCust_Id with the stored
    ''' code but leaves TxtCompany alone.
    ''' </summary>
    Private Sub UpdateCustData()
        TxtCust_Id.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Cust_Id").ToString().Trim()
        TdbPhone.Value = DBFOpen.GetStrData(SysVar.TCustomerTable, "Phone").ToString().Trim()
        TxtCustName.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString().Trim()
        TxtComp2.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Comp2").ToString().Trim()
        TxtAddr1.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Addr1").ToString().Trim()
        TxtAddr2.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Addr2").ToString().Trim()
        TxtCity.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "City").ToString().Trim()
        TxtProvince.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Province").ToString().Trim()
        TxtPostalCode.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "PostalCode").ToString().Trim()
        TxtContact.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Contact").ToString().Trim()
    End Sub

    ''' <summary>
    ''' Prepares the form for the mode. It always resets lAddErr, the employee and invoice labels,
    ''' nTruckId and the phone mask. ADD clears every field to defaults and returns early, skipping
    ''' the TxtDecal disable and the VIEW block below, so a new decal number can be typed. Any other
    ''' mode finds the DECINV row by the padded decal key and loads it; a missing row leaves the
    ''' fields as designed.
    ''' </summary>
    Private Sub LoadDecalHeadRec()
        Dim cTmp As String
        lAddErr = False
        LblEmpName.ResetText()
        LblInvStat.ResetText()
        LblInvStat.Visible = False
        nTruckId = 0
        ' The mask (999) 999-9999 is exactly 14 characters, matching MaxLength and the width 14
        ' that TdbPhone_Validating pads to.
        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        TdbPhone.MaskInfo.SaveLiterals = False
        If cMode = "ADD" Then
            'Add Decal Header Record
            TdbPhone.Clear()
            TdbPhone.Value = SysFunc.RetClientDefault("PHONE")
            TxtCust_Id.Clear()
            TxtCompany.Text() = SysVar.iClientName.ToString().Trim()
            TxtCustName.Clear()
            TxtComp2.Clear()
            TxtAddr1.Clear()
            TxtAddr2.Clear()
            TxtProvince.Clear()
            TxtCity.Clear()
            TxtPostalCode.Clear()
            TxtContact.Clear()
            TxtModel.Clear()
            TxtConfirmation.Clear()
            C1DInsDate.Value = Now.Date
            C1DMVDate.Clear()
            'Set Default Setting for either U/S (Miles) or Canada (KM)
            CmbKmMp.SelectedIndex = IIf(SysFunc.RetIsItUS, 1, 0)
            TxtPlateNo.Clear()
            TxtUnitNo.Clear()
            TxtDecal.Clear()
            C1NYear.Value = 0
            TxtVeh_Id.Clear()
            ' Index 0 is the blank entry LoadMakeList always adds first.
            C1CMake.SelectedIndex = 0
            TxtSixId.Clear()
            TxtNotes.Clear()
            TxtEmpId.Clear()
            C1NMileage.Value = 0
            TxtRegNo.Clear()
            ' Leaving the box focused in ADD mode means leaving it triggers TxtDecal_Validating,
            ' which runs the required and duplicate checks.
            TxtDecal.Focus()
            Exit Sub
        Else
            'Edit Decal Header Record
            cDecal = cDecal.ToString().Trim()
            ' Keys shorter than 15 go through FillInSpace at width 15, the same width used by
            ' TxtDecal_Validating, BtnSave_Click and UpdateTruckData before their DECINV_DECAL
            ' lookups. A key of 15 or more characters is used as is.
            If cDecal.ToString().Length < 15 Then
                cDecal = SysFunc.FillInSpace(cDecal.ToString(), 15)
            End If
            'Found Record. Now Bring Data into Fields for edit
            If TDINVTable.Find("DECAL:" & SysFunc.PrepareStr(cDecal.ToString()), "DECINV_DECAL", False, False) Then
                'Check if Decal Emitted to a Customer
                If DBFOpen.GetStrData(TDINVTable, "Cust_Id").ToString().Trim().Length > 0 Then
                    ' When the decal carries a customer code found in the customer table, the
                    ' customer fields come from that row. Otherwise, if the decal was invoiced,
                    ' they come from the invoice row, which supplies no contact or customer code.
                    ' With neither, they stay as designed.
                    If SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(DBFOpen.GetStrData(TDINVTable, "Cust_Id").ToString()), "CUSTOMER_CUSTID", False, False) Then
                        TxtContact.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Contact").ToString().Trim()
                        UpdateCustData()
                    End If
                ElseIf DBFOpen.GetInt64Data(TDINVTable, "Invoice") > 0 Then
                    'Decal Invoice
                    If SysVar.TInvoiceTable.Find("INVOICE:" & DBFOpen.GetInt64Data(TDINVTable, "Invoice"), "INVOICE_INVOICE", False, False) Then
                        TdbPhone.Value = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Phone").ToString().Trim()
                        TxtCustName.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Company").ToString().Trim()
                        TxtComp2.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Comp2").ToString().Trim()
                        TxtAddr1.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Addr1").ToString().Trim()
                        TxtAddr2.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Addr2").ToString().Trim()
                        TxtCity.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "City").ToString().Trim()
                        TxtProvince.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Province").ToString().Trim()
                        TxtPostalCode.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "PostalCode").ToString().Trim()
                    End If
                End If
                ' Cust_Id is always taken from DECINV itself, even when no customer row was found,
                ' so the box can show a code that is not on the customer file.
                TxtCust_Id.Text = DBFOpen.GetStrData(TDINVTable, "Cust_Id").ToString().Trim()
                CmbKmMp.SelectedIndex = 0
                ' The comparison ignores case. A blank or any other value selects index 1, just as
                ' in UpdateTruckInfo.
                If DBFOpen.GetStrData(TDINVTable, "KmMp") = "KM" Then
                    CmbKmMp.SelectedIndex = 0
                Else
                    CmbKmMp.SelectedIndex = 1
                End If

                ' A null date is shown as empty through ValueIsDbNull rather than as a default
                ' date. At save, an empty inspection date becomes today, while an empty MV date is
                ' stored as null.
                If TDINVTable.Get("InsDate").IsNull Then
                    C1DInsDate.ValueIsDbNull = True
                Else
                    C1DInsDate.Value = TDINVTable.Get("InsDate").Value
                End If
                If TDINVTable.Get("MVDate").IsNull Then
                    C1DMVDate.ValueIsDbNull = True
                Else
                    C1DMVDate.Value = TDINVTable.Get("MvDate").Value
                End If

                TxtConfirmation.Text = DBFOpen.GetStrData(TDINVTable, "Confirmation").ToString().Trim()
                TxtModel.Text = DBFOpen.GetStrData(TDINVTable, "Model").ToString().Trim()
                TxtCompany.Text = DBFOpen.GetStrData(TDINVTable, "Company").ToString().Trim()
                TxtPlateNo.Text = DBFOpen.GetStrData(TDINVTable, "PlateNo").ToString().Trim()
                TxtUnitNo.Text = DBFOpen.GetStrData(TDINVTable, "UnitNo").ToString().Trim()
                TxtDecal.Text = DBFOpen.GetStrData(TDINVTable, "Decal").ToString().Trim()
                C1NYear.Value = DBFOpen.GetInt32Data(TDINVTable, "ModelYear")
                C1NMileage.Value = DBFOpen.GetDoubleData(TDINVTable, "Mileage")
                TxtNotes.Text = DBFOpen.GetStrData(TDINVTable, "Notes").ToString().Trim()
                cTmp = DBFOpen.GetStrData(TDINVTable, "Emp_Id").ToString().Trim()
                TxtEmpId.Text = cTmp.ToString().Trim()
                C1CMake.SelectedIndex = C1CMake.FindString(DBFOpen.GetStrData(TDINVTable, "Make").ToString().Trim().ToUpper())
                TxtVeh_Id.Text = DBFOpen.GetStrData(TDINVTable, "Veh_Id").ToString().Trim()
                TxtRegNo.Text = DBFOpen.GetStrData(TDINVTable, "RegNo").ToString().Trim()
                TxtSixId.Text = DBFOpen.GetStrData(TDINVTable, "SixId").ToString().Trim()
                ' The invoice label appears only for invoiced decals. It was hidden and cleared at
                ' the top of this method.
                If DBFOpen.GetInt64Data(TDINVTable, "Invoice") > 0 Then
                    LblInvStat.Visible = True
                    LblInvStat.Text = "Invoice: " & DBFOpen.GetInt64Data(TDINVTable, "Invoice")
                End If
                ' Pads the employee id to 20, the same width TxtEmpId_Validating uses, before
                ' looking up the staff name for the label.
                cTmp = SysFunc.FillInSpace(cTmp.ToString(), 20)
                LblEmpName.Text = DBFOpen.ReturnNameOrDecription("STAFF", "ID", cTmp.ToString(), "LASTNAME", "FIRSTNAME").ToString().Trim()
                ' Keeping the stored truck id means a save without any vehicle lookup writes the
                ' same TruckId back.
                nTruckId = DBFOpen.GetInt64Data(TDINVTable, "TRUCKID")
            End If
        End If
        'Set Decal # to Disable Unless New Value
        TxtDecal.Enabled = False
        ' In VIEW, the Save and make buttons are hidden and Cancel is recentred as an Exit button.
        ' The customer name and address boxes are not in this list and keep their designer state.
        If cMode = "VIEW" Then
            'Set to Disabled all Data Entry Mode
            TdbPhone.Enabled = False
            TxtCust_Id.Enabled = False
            C1DInsDate.Enabled = False
            C1DMVDate.Enabled = False
            TxtModel.Enabled = False
            CmbKmMp.Enabled = False
            TxtConfirmation.Enabled = False
            TxtPlateNo.Enabled = False
            TxtUnitNo.Enabled = False
            C1NYear.Enabled = False
            TxtVeh_Id.Enabled = False
            C1CMake.Enabled = False
            TxtSixId.Enabled = False
            TxtNotes.Enabled = False
            TxtEmpId.Enabled = False
            C1NMileage.Enabled = False
            TxtRegNo.Enabled = False
            TxtCompany.Enabled = False
            BtnMake.Visible = False
            BtnSave.Visible = False
            ' Divides the form width by 2 and subtracts 46; for example, a width of 600 places the
            ' button's left edge at 254.
            BtnCancel.Left = (Me.Size.Width / 2) - 46
            BtnCancel.Text = "E&xit"
            ToolTip.SetToolTip(BtnCancel, "Close and Exit MVI Decal Screen")
        Else
            ' Edit mode starts on the inspection date because the decal box is disabled.
            C1DInsDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Closes and disposes both tables opened in EditDecal_Load and clears the state fields.
    ''' GC.Collect then forces a collection.
    ''' </summary>
    Private Sub EditDecal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        nTruckId = 0
        cDecal = Nothing
        cMode = Nothing
        lAddErr = False
        TTRKTable.Close()
        TTRKTable.Dispose()
        TDINVTable.Close()
        TDINVTable.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' A form-level KeyDown sees keys typed in child controls only when the form's KeyPreview is
    ''' on. Enter is turned into Tab to move to the next control, and SuppressKeyPress keeps the
    ''' Enter itself from reaching the focused control.
    ''' </summary>
    Private Sub EditDecal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. Both tables must be open before LoadDecalHeadRec finds the decal row,
    ''' and the make list must be loaded before it so that FindString can select the stored make.
    ''' </summary>
    Private Sub EditDecal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TDINVTable = DBFOpen.OpenOneFile("DECINV")
        TTRKTable = DBFOpen.OpenOneFile("TRUCK")
        ToolTip.SetToolTip(TdbPhone, "Enter a Customer Telephone Number. Press F5 or Double Click to Browse Customer File.")
        ToolTip.SetToolTip(TxtCust_Id, "Enter Customer Code. Press F5 or Double Click to Browse Customer File.")
        ToolTip.SetToolTip(TxtModel, "Enter Vehicle Model.")
        ToolTip.SetToolTip(TxtCompany, "Enter Company Name Inspector employed with")
        ToolTip.SetToolTip(TxtNotes, "Enter Remarks / Notes Regarding this inspection")
        ToolTip.SetToolTip(C1DInsDate, "Enter Inspection Date")
        ToolTip.SetToolTip(TxtConfirmation, "Enter MVI Decal Confirmation Number.")
        ToolTip.SetToolTip(TxtPlateNo, "Enter Unit Plate Number. Press F5 or Double Click to Browse Truck List.")
        ToolTip.SetToolTip(TxtUnitNo, "Enter Unit Number. Press F5 or Double Click to Browse Truck List.")
        ToolTip.SetToolTip(TxtDecal, "Enter a Unique Unit MVI Decal Number.")
        ToolTip.SetToolTip(C1NYear, "Enter Unit Model Year.")
        ToolTip.SetToolTip(TxtEmpId, "Enter (Inspector) Employee Code or Press F5 or Double Click to Browse Employee List")
        ToolTip.SetToolTip(C1CMake, "Select Unit Make from dropdown list.")
        ToolTip.SetToolTip(TxtVeh_Id, "Enter Unit Vehicle ID (VIN).")
        ToolTip.SetToolTip(C1DMVDate, "Enter Unit MVI Decal Expiry Date.")
        ToolTip.SetToolTip(TxtRegNo, "Enter Unit Registration Number. Press F5 or Double Click to Browse Truck List.")
        ToolTip.SetToolTip(TxtSixId, "Enter Last 8 Digits of the VIN. Press F5 or Double Click to Browse Truck List.")
        ToolTip.SetToolTip(C1NMileage, "Enter Unit Mileage as of this Inspection Date.")
        ToolTip.SetToolTip(CmbKmMp, "Select KM for Kilometers for Mileage or M for Miles.")
        ToolTip.SetToolTip(BtnSave, "Save MVI Decal Information and Exit")
        ToolTip.SetToolTip(BtnCancel, "Cancel and Exit MVI Decal Information - Changes and Additions will not be saved")
        ' Upper casing these boxes makes typed codes match the upper-case keys; BtnSave_Click also
        ' upper-cases Cust_Id when writing it.
        TxtCust_Id.CharacterCasing = CharacterCasing.Upper
        TxtSixId.CharacterCasing = CharacterCasing.Upper
        TxtPlateNo.CharacterCasing = CharacterCasing.Upper
        TxtUnitNo.CharacterCasing = CharacterCasing.Upper
        TxtVeh_Id.CharacterCasing = CharacterCasing.Upper
        TxtSixId.CharacterCasing = CharacterCasing.Upper
        TxtRegNo.CharacterCasing = CharacterCasing.Upper
        TxtEmpId.CharacterCasing = CharacterCasing.Upper
        LoadMakeList()
        LoadDecalHeadRec()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Nothing is written. iRetVal is emptied and the No result closes the modal dialog, which lets
    ''' the caller tell a cancel from a saved OK.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        SysVar.iRetVal = ""
        DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    ''' <summary>
    ''' Writes the form to DECINV. ADD inserts a new row with Invoice and PayId set to 0; any other
    ''' mode finds the row again by the padded cDecal key and locks it, and either failure shows a
    ''' message and stops before any Put. The fields are then put, the row is posted and unlocked,
    ''' and when a customer code is present UpdateTruckData creates or updates the TRUCK row and
    ''' writes its id into the decal row.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' In practice only ADD mode can reach this, because the decal box is disabled in edit and
        ' view modes.
        If lAddErr Then
            MsgBox("Error in MVI Decal Data Entered.  Please Re-Enter all required data", MsgBoxStyle.Critical, "MVI Decal Information Record")
            Exit Sub
        End If
        ' Without a customer, the decal is saved with TruckId 0, dropping any earlier truck link,
        ' and UpdateTruckData is skipped further down.
        If TxtCust_Id.Text.ToString().Trim().Length = 0 Then
            nTruckId = 0
        End If
        If cMode = "ADD" Then
            'Immediate Insert
            TDINVTable.Insert()
            TDINVTable.PutInt64("Invoice", 0)
            TDINVTable.PutInt64("PayId", 0)
        Else 'Edit
            cDecal = cDecal.ToString().Trim()
            If cDecal.ToString().Length < 15 Then
                cDecal = SysFunc.FillInSpace(cDecal.ToString(), 15)
            End If
            If TDINVTable.Find("DECAL:" & SysFunc.PrepareStr(cDecal.ToString()), "DECINV_DECAL", False, False) Then
                If TxtCust_Id.Text.ToString().Trim().Length > 0 Then
                    DBFOpen.GetInt64Data(TDINVTable, "TRUCKID")
                End If
            Else
                MsgBox("MVI Decal Information Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save MVI Decal Information Record")
                Exit Sub
            End If
            ' A failed lock returns before any Put, so the stored row is unchanged.
            If Not DBFOpen.LockRecord(TDINVTable, "Decal Information Record") Then
                MsgBox("MVI Decal Information Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save MVI Decal Information Record")
                Exit Sub
            End If
        End If
        TDINVTable.PutString("Cust_Id", TxtCust_Id.Text.ToString().Trim().ToUpper())
        TDINVTable.PutString("Company", TxtCompany.Text.ToString().Trim())
        TDINVTable.PutString("PlateNo", TxtPlateNo.Text.ToString().Trim())
        TDINVTable.PutString("UnitNo", TxtUnitNo.Text.ToString().Trim())
        ' Stores the decal with every space removed; for example, "AB 12 3" is stored as "AB123".
        TDINVTable.PutString("Decal", RemoveSpaces())
        TDINVTable.PutString("Notes", TxtNotes.Text.ToString().Trim())
        TDINVTable.PutInt32("ModelYear", C1NYear.Value)
        TDINVTable.PutString("Emp_Id", TxtEmpId.Text.ToString().Trim())
        TDINVTable.PutString("Make", C1CMake.Text.ToString().Trim())
        TDINVTable.PutString("Model", TxtModel.Text.ToString().Trim())
        TDINVTable.PutString("Veh_Id", TxtVeh_Id.Text.ToString().Trim())
        TDINVTable.PutString("RegNo", TxtRegNo.Text.ToString().Trim())
        TDINVTable.PutString("SixId", TxtSixId.Text.ToString().Trim())
        TDINVTable.PutString("Confirmation", TxtConfirmation.Text.ToString().Trim())
        ' Stores the combo text. LoadDecalHeadRec and UpdateTruckInfo compare it to KM when
        ' reading it back.
        TDINVTable.PutString("KmMp", CmbKmMp.Text.ToString().Trim())
        TDINVTable.PutDouble("Mileage", C1NMileage.Value)
        TDINVTable.PutInt64("TruckId", nTruckId)
        If Not C1DInsDate.ValueIsDbNull Then
            TDINVTable.PutDateTime("InsDate", C1DInsDate.Value)
        Else
            ' An empty inspection date is stored as today's date with no time.
            TDINVTable.PutDateTime("InsDate", Now.Date)
        End If
        If Not C1DMVDate.ValueIsDbNull Then
            TDINVTable.PutDateTime("MvDate", C1DMVDate.Value)
        Else
            TDINVTable.PutNull("MvDate")
        End If
        TDINVTable.PutString("UserId", SysVar.iUserId.ToString().Trim())
        TDINVTable.PutDateTime("ChgDate", Now)
        ' Posts the row, then unlocks it by the current row's id. The row just written stays
        ' current until UpdateTruckData finds it again.
        TDINVTable.Post()
        TDINVTable.Unlock(TDINVTable.CurrentRow.RowId)
        ' The field is set to the spaceless number just written, so UpdateTruckData's padded
        ' lookup finds this row. This matters in ADD mode, where cDecal still holds the
        ' constructor key.
        cDecal = RemoveSpaces()
        If TxtCust_Id.Text.ToString().Trim().Length > 0 Then
            UpdateTruckData()
        End If
        ' Returns the box text as entered, not the spaceless value stored in DECINV.
        SysVar.iRetVal = TxtDecal.Text.ToString()
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Returns TxtDecal's text with every space removed, walking it one character at a time with
    ''' the 1-based Mid. An empty box gives an empty string. Other whitespace is removed only at the
    ''' ends, by Trim. The local cDecal hides the field of the same name, so calling this never
    ''' changes the field.
    ''' </summary>
    Private Function RemoveSpaces() As String
        Dim cRes, cDecal, cTmp As String
        Dim n As Integer
        cDecal = TxtDecal.Text.ToString().Trim()
        If cDecal.ToString().Length > 0 Then
            cTmp = ""
            For n = 1 To cDecal.ToString().Length
                If Mid(cDecal.ToString(), n, 1) <> " " Then
                    cTmp = cTmp.ToString() & Mid(cDecal.ToString(), n, 1)
                End If
            Next
            cDecal = cTmp.ToString().Trim()
        End If
        cRes = cDecal.ToString()
        Return (cRes)
    End Function

    ''' <summary>
    ''' Needs both a customer code and a VIN; if either is empty it returns before touching TRUCK or
    ''' DECINV, and the decal keeps the TruckId BtnSave_Click already stored.
    ''' ValidateCustomerVehicle is given only the padded customer code and the VIN and returns a
    ''' truck id or 0. A 0, or an id not found in TRUCK, leads to inserting a row with the next id;
    ''' otherwise the existing row is found and locked. The vehicle fields are then written, and the
    ''' DECINV row for cDecal is found, locked and given the final truck id.
    ''' </summary>
    Private Sub UpdateTruckData()
        Dim cCustCode, cVehId As String
        Dim nId As Int64 = 0
        Dim bAdd As Boolean
        cCustCode = TxtCust_Id.Text.ToString().Trim().ToUpper()
        cVehId = TxtVeh_Id.Text.ToString().Trim().ToUpper()
        If cCustCode.ToString().Trim().Length = 0 Then
            Exit Sub
        End If
        cCustCode = SysFunc.FillInSpace(cCustCode.ToString(), 20)
        If cVehId.ToString().Trim().Length = 0 Then
            Exit Sub
        End If
        nTruckId = DBFOpen.ValidateCustomerVehicle(cCustCode.ToString(), cVehId.ToString(), "", "", "", "")
        If nTruckId = 0 Then
            'Not Found So Add New Truck Record
            bAdd = True
        Else
            'Found. Get Truck Record
            If TTRKTable.Find("TRUCKID:" & nTruckId, "TRUCK_TRUCKID", False, False) Then
                bAdd = False
            Else
                bAdd = True
            End If
        End If
        If bAdd Then
            ' The new id comes from SysFunc.ReturnNextInt64Id for TRUCK.TRUCKID before Insert
            ' makes the new row current.
            nId = SysFunc.ReturnNextInt64Id("TRUCK", "TRUCKID")
            TTRKTable.Insert()
            TTRKTable.PutInt64("TruckId", nId)
            'Only Insert Customer if Missing.  If Customer Already exists don't change
            TTRKTable.PutString("Cust_Id", TxtCust_Id.Text.ToString().Trim())
            ' Updating the field here means the DECINV write at the end links the decal to the new
            ' truck.
            nTruckId = nId
        Else
            If TTRKTable.Find("TRUCKID:" & nTruckId, "TRUCK_TRUCKID", False, False) Then
                ' A failed lock or find shows a message and returns, so neither table gets the
                ' truck id.
                If Not DBFOpen.LockRecord(TTRKTable, "Customer Vehicle record") Then
                    MsgBox("Customer Vehicle Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Customer Vehicle Record")
                    Exit Sub
                End If
            Else
                MsgBox("Customer Vehicle Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Customer Vehicle Record")
                Exit Sub
            End If
        End If
        TTRKTable.PutString("PlateNo", TxtPlateNo.Text.ToString().Trim())
        TTRKTable.PutString("Make", C1CMake.Text.ToString().Trim())
        TTRKTable.PutString("Model", TxtModel.Text.ToString())
        TTRKTable.PutString("UnitNo", TxtUnitNo.Text.ToString().Trim())
        TTRKTable.PutString("Veh_Id", TxtVeh_Id.Text.ToString().Trim())
        TTRKTable.PutString("SixId", TxtSixId.Text.ToString().Trim())
        TTRKTable.PutString("RegNo", TxtRegNo.Text.ToString().Trim())
        TTRKTable.PutString("Decal", TxtDecal.Text.ToString().Trim())
        TTRKTable.PutInt32("ModelYear", C1NYear.Value)
        TTRKTable.PutDouble("Mileage", C1NMileage.Value)
        ' MileageDue and HoursDue are set to 0, Notes is blanked and ServiceDue is set to null on
        ' every save, including updates to an existing truck, replacing whatever those columns
        ' held.
        TTRKTable.PutDouble("MileageDue", 0)
        TTRKTable.PutDouble("HoursDue", 0)
        TTRKTable.PutString("KmMp", CmbKmMp.Text.ToString().Trim())
        'Note: No retrieval of Notes exists in this screen
        TTRKTable.PutString("Notes", "")
        If Not C1DMVDate.ValueIsDbNull Then
            TTRKTable.PutDateTime("MvDate", C1DMVDate.Value)
        Else
            TTRKTable.PutNull("MvDate")
        End If
        TTRKTable.PutNull("ServiceDue")
        TTRKTable.PutString("UserId", SysVar.iUserId.ToString().Trim())
        TTRKTable.PutDateTime("ChgDate", Now)
        ' The truck row must be posted before the DECINV lookup below moves to another table's
        ' row, since the TRUCK Puts apply to the current row only.
        TTRKTable.Post()
        TTRKTable.Unlock(TTRKTable.CurrentRow.RowId)
        'No Truck Invoice created in this screen. Only Decal Inventory Items Created
        cDecal = cDecal.ToString().Trim()
        If cDecal.ToString().Length < 15 Then
            cDecal = SysFunc.FillInSpace(cDecal.ToString(), 15)
        End If
        ' cDecal was set to the spaceless decal by BtnSave_Click just before this call. Padding it
        ' to 15 reproduces the key under which that row was just posted.
        If TDINVTable.Find("DECAL:" & SysFunc.PrepareStr(cDecal.ToString()), "DECINV_DECAL", False, False) Then
            If Not DBFOpen.LockRecord(TDINVTable, "MVI Decal Information Record") Then
                MsgBox("MVI Decal Information Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save MVI Decal Information Record")
                Exit Sub
            End If
        Else
            MsgBox("MVI Decal Information Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save MVI Decal Information Record")
            Exit Sub
        End If
        ' Only TruckId is changed on the decal row, and it is posted and unlocked the same way as
        ' in BtnSave_Click.
        TDINVTable.PutInt64("TruckId", nTruckId)
        TDINVTable.Post()
        TDINVTable.Unlock(TDINVTable.CurrentRow.RowId)
    End Sub

    ''' <summary>
    ''' Double-click and F5 both open the employee browser. Setting Handled stops the F5 from being
    ''' processed further by the box.
    ''' </summary>
    Private Sub TxtEmpId_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtEmpId.DoubleClick
        LookEmpId()
    End Sub

    Private Sub TxtEmpId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEmpId.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookEmpId()
        End If
    End Sub

    ''' <summary>
    ''' An empty id only clears the name label. A non-empty id is padded to 20 and its staff name
    ''' looked up. An unknown id shows a message and clears the box without cancelling, so focus
    ''' still moves on with an empty id.
    ''' </summary>
    Private Sub TxtEmpId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtEmpId.Validating
        Dim cEmpId, cEmpName As String
        Dim nLen As Integer
        cEmpId = TxtEmpId.Text.ToString().Trim()
        LblEmpName.ResetText()
        If cEmpId.ToString().Trim().Length > 0 Then
            nLen = 20
            cEmpId = SysFunc.FillInSpace(cEmpId.ToString(), nLen)
            cEmpName = DBFOpen.ValidateIDReturnNameOrDecription("STAFF", "ID", cEmpId.ToString(), "LASTNAME", "FIRSTNAME").ToString().Trim()
            If cEmpName.ToString().Trim().Length > 0 Then
                LblEmpName.Text = cEmpName.ToString().Trim()
            Else
                MsgBox("Employee ID NOT on File!", MsgBoxStyle.Critical, "Employee ID Validation")
                TxtEmpId.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-click and F5 both open the customer browser by phone.
    ''' </summary>
    Private Sub TdbPhone_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TdbPhone.DoubleClick
        LookCustPhone()
    End Sub

    Private Sub TdbPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TdbPhone.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustPhone()
        End If
    End Sub

    ''' <summary>
    ''' Values of 3 characters or fewer after trimming are ignored. Longer ones are padded to 14 and
    ''' looked up on CUSTOMER_PHONE: a hit fills the customer fields through UpdateCustData, and a
    ''' miss clears the phone box.
    ''' </summary>
    Private Sub TdbPhone_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TdbPhone.Validating
        Dim cPhone As String
        cPhone = (TdbPhone.Value).ToString().Trim()
        If cPhone.ToString().Length > 3 Then
            If cPhone.ToString().Trim().Length < 14 Then
                cPhone = SysFunc.FillInSpace(cPhone.ToString(), 14)
            End If
            If SysVar.TCustomerTable.Find("PHONE:" & SysFunc.PrepareStr(cPhone.ToString()), "CUSTOMER_PHONE", False, False) Then
                UpdateCustData()
            Else
                TdbPhone.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-click and F5 both open the customer browser by code.
    ''' </summary>
    Private Sub TxtCust_Id_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtCust_Id.DoubleClick
        LookCustId()
    End Sub

    Private Sub TxtCust_Id_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Id.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustId()
        End If
    End Sub

    ''' <summary>
    ''' A non-empty code shorter than 20 is padded to 20 and looked up on CUSTOMER_CUSTID. A hit
    ''' fills the customer fields, a miss clears the box, and an empty box is left alone.
    ''' </summary>
    Private Sub TxtCust_Id_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Id.Validating
        Dim cCustId As String
        cCustId = TxtCust_Id.Text.ToString().Trim()
        If cCustId.ToString().Length > 0 Then
            If cCustId.ToString().Length < 20 Then
                cCustId = SysFunc.FillInSpace(cCustId.ToString(), 20)
            End If
            If SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(cCustId.ToString()), "CUSTOMER_CUSTID", False, False) Then
                UpdateCustData()
            Else
                TxtCust_Id.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-click and F5 on each vehicle box open the truck browser searched by that box's
    ''' column, for example PLATENO with the typed plate.
    ''' </summary>
    Private Sub TxtPlateNo_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPlateNo.DoubleClick
        LookTruck("PLATENO", TxtPlateNo.Text.ToString())
    End Sub

    Private Sub TxtPlateNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPlateNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("PLATENO", TxtPlateNo.Text.ToString())
        End If
    End Sub

    ''' <summary>
    ''' Acts only when both a plate and a customer code are present. The plate is padded to 15, the
    ''' customer code to 20, and the other vehicle boxes are passed as they stand. A positive truck
    ''' id from ValidateCustomerVehicle loads that truck through UpdateTruckInfo.
    ''' </summary>
    Private Sub TxtPlateNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPlateNo.Validating
        Dim cCustCode, cPlateNo As String
        Dim nTruck As Int64 = 0
        cPlateNo = TxtPlateNo.Text.ToString().Trim()
        cCustCode = TxtCust_Id.Text.ToString().Trim()
        If cCustCode.ToString().Length > 0 Then cCustCode = SysFunc.FillInSpace(cCustCode.ToString(), 20)
        If cPlateNo.ToString().Length > 0 Then
            cPlateNo = SysFunc.FillInSpace(cPlateNo.ToString(), 15)
            If cCustCode.ToString().Length > 0 Then
                nTruck = DBFOpen.ValidateCustomerVehicle(cCustCode.ToString(), TxtVeh_Id.Text.ToString(), cPlateNo.ToString(), TxtRegNo.Text.ToString(), TxtSixId.Text.ToString(), TxtUnitNo.Text.ToString())
                If nTruck > 0 Then
                    UpdateTruckInfo(nTruck)
                End If
            End If
        End If
    End Sub

    Private Sub TxtRegNo_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtRegNo.DoubleClick
        LookTruck("REGNO", TxtRegNo.Text.ToString())
    End Sub

    Private Sub TxtRegNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtRegNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("REGNO", TxtRegNo.Text.ToString())
        End If
    End Sub

    ''' <summary>
    ''' Follows the same rule as the plate handler, with the registration number padded to 15 as the
    ''' matched value.
    ''' </summary>
    Private Sub TxtRegNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtRegNo.Validating
        Dim cCustCode, cRegNo As String
        Dim nTruck As Int64 = 0
        cRegNo = TxtRegNo.Text.ToString().Trim()
        cCustCode = TxtCust_Id.Text.ToString().Trim()
        If cCustCode.ToString().Length > 0 Then cCustCode = SysFunc.FillInSpace(cCustCode.ToString(), 20)
        If cRegNo.ToString().Length > 0 Then
            cRegNo = SysFunc.FillInSpace(cRegNo.ToString(), 15)
            If cCustCode.ToString().Length > 0 Then
                nTruck = DBFOpen.ValidateCustomerVehicle(cCustCode.ToString(), TxtVeh_Id.Text.ToString(), TxtPlateNo.Text.ToString(), cRegNo.ToString(), TxtSixId.Text.ToString(), TxtUnitNo.Text.ToString())
                If nTruck > 0 Then
                    UpdateTruckInfo(nTruck)
                End If
            End If
        End If
    End Sub

    Private Sub TxtSixId_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSixId.DoubleClick
        LookTruck("SIXID", TxtSixId.Text.ToString())
    End Sub

    Private Sub TxtSixId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSixId.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("SIXID", TxtSixId.Text.ToString())
        End If
    End Sub

    ''' <summary>
    ''' Follows the same rule, with the SixId value padded to 8 before matching.
    ''' </summary>
    Private Sub TxtSixId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSixId.Validating
        Dim cCustCode, cSixId As String
        Dim nTruck As Int64 = 0
        cSixId = TxtSixId.Text.ToString().Trim()
        cCustCode = TxtCust_Id.Text.ToString().Trim()
        If cCustCode.ToString().Length > 0 Then cCustCode = SysFunc.FillInSpace(cCustCode.ToString(), 20)
        If cSixId.ToString().Length > 0 Then
            cSixId = SysFunc.FillInSpace(cSixId.ToString(), 8)
            If cCustCode.ToString().Length > 0 Then
                nTruck = DBFOpen.ValidateCustomerVehicle(cCustCode.ToString(), TxtVeh_Id.Text.ToString(), TxtPlateNo.Text.ToString(), TxtRegNo.Text.ToString(), cSixId.ToString(), TxtUnitNo.Text.ToString())
                If nTruck > 0 Then
                    UpdateTruckInfo(nTruck)
                End If
            End If
        End If
    End Sub

    Private Sub TxtUnitNo_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtUnitNo.DoubleClick
        LookTruck("UNITNO", TxtUnitNo.Text.ToString())
    End Sub

    Private Sub TxtUnitNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtUnitNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("UNITNO", TxtUnitNo.Text.ToString())
        End If
    End Sub

    ''' <summary>
    ''' Follows the same rule, with the unit number padded to 15 before matching.
    ''' </summary>
    Private Sub TxtUnitNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtUnitNo.Validating
        Dim cCustCode, cUnitNo As String
        Dim nTruck As Int64 = 0
        cUnitNo = TxtUnitNo.Text.ToString().Trim()
        cCustCode = TxtCust_Id.Text.ToString().Trim()
        If cCustCode.ToString().Length > 0 Then cCustCode = SysFunc.FillInSpace(cCustCode.ToString(), 20)
        If cUnitNo.ToString().Length > 0 Then
            cUnitNo = SysFunc.FillInSpace(cUnitNo.ToString(), 15)
            If cCustCode.ToString().Trim().Length > 0 Then
                nTruck = DBFOpen.ValidateCustomerVehicle(cCustCode.ToString(), TxtVeh_Id.Text.ToString(), TxtPlateNo.Text.ToString(), TxtRegNo.Text.ToString(), TxtSixId.Text.ToString(), cUnitNo.ToString())
                If nTruck > 0 Then
                    UpdateTruckInfo(nTruck)
                End If
            End If
        End If
    End Sub

    Private Sub TxtVeh_Id_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtVeh_Id.DoubleClick
        LookTruck("VEH_ID", TxtVeh_Id.Text.ToString())
    End Sub

    Private Sub TxtVeh_Id_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVeh_Id.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("VEH_ID", TxtVeh_Id.Text.ToString())
        End If
    End Sub

    ''' <summary>
    ''' Re-derives TxtSixId from the VIN on every validation, before any customer check, and
    ''' overwrites what was typed there. A VIN longer than 8 characters keeps its last 8 characters
    ''' if the make text contains FORD or STERLING, otherwise its last 6. For example,
    ''' "ABCDEFGH012345678" gives "12345678" for FORD and "345678" for any other make. A VIN of 8
    ''' characters or fewer is copied whole.
    ''' </summary>
    Private Sub TxtVeh_Id_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVeh_Id.Validating
        Dim cVinNum, cCustCode, cMake As String
        Dim nTruck As Int64 = 0
        cVinNum = TxtVeh_Id.Text.ToString().Trim()
        cMake = C1CMake.Text.ToString().ToUpper()
        cCustCode = TxtCust_Id.Text.ToString().Trim()
        'Last Six or Eight Digits of VIN Number for Ford
        If cVinNum.ToString().Length > 8 Then
            'Check if Make is Ford
            If InStr(cMake, "FORD", CompareMethod.Text) > 0 Or InStr(cMake, "STERLING", CompareMethod.Text) > 0 Then
                TxtSixId.Text = cVinNum.ToString().Substring(cVinNum.ToString().Length - 8)
            Else
                TxtSixId.Text = cVinNum.ToString().Substring(cVinNum.ToString().Length - 6)
            End If
        Else
            TxtSixId.Text = cVinNum.ToString()
        End If
        ' The truck match then uses only the customer code padded to 20 and the VIN padded to 20,
        ' and needs both to be non-empty.
        If cCustCode.ToString().Length > 0 Then cCustCode = SysFunc.FillInSpace(cCustCode.ToString(), 20)
        If cVinNum.ToString().Length > 0 Then
            cVinNum = SysFunc.FillInSpace(cVinNum.ToString(), 20)
            If cCustCode.ToString().Length > 0 Then
                nTruck = DBFOpen.ValidateCustomerVehicle(cCustCode.ToString(), cVinNum.ToString(), "", "", "", "")
                If nTruck > 0 Then
                    UpdateTruckInfo(nTruck)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the same SixId derivation as TxtVeh_Id_Validating, so changing the make after the VIN
    ''' is entered switches between the last 8 and the last 6 characters.
    ''' </summary>
    Private Sub C1CMake_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1CMake.Validating
        Dim cVinNum, cMake As String
        cVinNum = TxtVeh_Id.Text.ToString().Trim()
        cMake = C1CMake.Text.ToString().ToUpper()
        'Last Six or Eight Digits of VIN Number for Ford
        If cVinNum.ToString().Length > 8 Then
            'Check if Make is Ford
            If InStr(cMake, "FORD", CompareMethod.Text) > 0 Or InStr(cMake, "STERLING", CompareMethod.Text) > 0 Then
                TxtSixId.Text = cVinNum.ToString().Substring(cVinNum.ToString().Length - 8)
            Else
                TxtSixId.Text = cVinNum.ToString().Substring(cVinNum.ToString().Length - 6)
            End If
        Else
            TxtSixId.Text = cVinNum.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Removes spaces, pads the result to 15, and checks DECINV for that decal. For example, "AB
    ''' 123" is checked as "AB123" padded to 15. A duplicate sets lAddErr, clears the box and
    ''' cancels, which keeps focus here. An empty box sets lAddErr and shows a message but does not
    ''' cancel, so Save refuses until a valid number is entered.
    ''' </summary>
    Private Sub TxtDecal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtDecal.Validating
        Dim cDecal As String
        cDecal = RemoveSpaces()
        lAddErr = False
        If cDecal.ToString().Length > 0 Then
            cDecal = SysFunc.FillInSpace(cDecal.ToString(), 15)
            If DBFOpen.CheckIfRecordExists("DECINV", "DECAL", "", "", cDecal.ToString(), "", "") Then
                'Error Adding New Decal Number. Used Already
                lAddErr = True
                MsgBox("Duplicate Decal Number Entered. Please Enter a Unique Decal Number", MsgBoxStyle.Critical, "Decal Number Validation")
                TxtDecal.Clear()
                e.Cancel = True
            End If
        Else
            'Error Adding New Decal Number. No Number Entered
            lAddErr = True
            MsgBox("Decal Number Required. Please Enter a Unique Decal Number", MsgBoxStyle.Critical, "Decal Number Validation")
            TxtDecal.Clear()
        End If
    End Sub

    Private Sub BtnMake_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnMake.Click
        ' Without write access to table data maintenance, the button does nothing.
        If Not SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
            Exit Sub
        End If
        Dim cMake As String = ""
        ' Remembers the make selected before the popup opens so it can be reselected after the
        ' list is rebuilt.
        If C1CMake.SelectedIndex >= 0 Then
            cMake = C1CMake.Text.ToString().Trim()
        End If
        'Call Make File
        Dim PopUp As FrmTrMake = New FrmTrMake(cMake.ToString())
        If PopUp.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            'Load Current Make List
            LoadMakeList()
            ' After the list reloads, the name returned by the popup, or failing that the make
            ' selected before, is reselected by exact match on its trimmed text.
            If SysVar.iStrData.ToString().Trim().Length > 0 Then
                ' Only the trimmed value reaches FindStringExact, so the padding does not affect
                ' the match, but SysVar.iStrData keeps the padded value afterwards.
                SysVar.iStrData = SysFunc.FillInSpace(SysVar.iStrData.ToString(), 20)
                C1CMake.SelectedIndex = C1CMake.FindStringExact(SysVar.iStrData.ToString().Trim())
            Else
                If cMake.ToString().Trim().Length > 0 Then
                    cMake = SysFunc.FillInSpace(cMake.ToString(), 20)
                    C1CMake.SelectedIndex = C1CMake.FindStringExact(cMake.ToString().Trim())
                End If
            End If
        End If
        PopUp.Dispose()
        ' Focus returns to the combo whether or not the popup returned OK.
        C1CMake.Focus()
    End Sub
End Class
