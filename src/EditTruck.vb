' A Windows Forms dialog that adds, edits or shows one customer vehicle row in the VistaDB TRUCK
' table. EditTruck_Load opens the table, fills the make list and then calls LoadTruckRec, which
' either blanks the inputs for a new vehicle or finds the row by id and copies its columns into
' the controls. The unit, VIN, plate and registration validators look for duplicates under the
' same customer and set lAddErr, which BtnSave_Click checks before it inserts or locks the row,
' writes every field, posts and unlocks. Save and Cancel return the vehicle id through
' SysVar.iTruckId and the DialogResult, and FormClosing closes the table. With Option Compare
' Text, string equality is case-insensitive, so cMode "view" behaves like "VIEW".
Option Compare Text
Public Class EditTruck
   ''' <summary>
   ''' Customer id. EditTruck_Load trims it, upper-cases it and runs it through FillInSpace with
   ''' width 20. That padded form is what the duplicate checks receive and what is saved into
   ''' Cust_Id.
   ''' </summary>
   Dim cCust As String
   ''' <summary>
   ''' Id of the vehicle being edited. On insert it is replaced by the newly issued id, and after a
   ''' save it is copied to SysVar.iTruckId.
   ''' </summary>
   Dim nTruckId As Long
   ''' <summary>
   ''' Only the value "VIEW" changes behaviour, and only for existing records, because the
   ''' new-record branch of LoadTruckRec returns before the mode check.
   ''' </summary>
   Dim cMode As String
   ''' <summary>
   ''' Chooses between the insert path and the find-and-lock path in BtnSave_Click. In the
   ''' validators it also decides whether any match counts as a duplicate.
   ''' </summary>
   Dim lNewTruck As Boolean
   ''' <summary>
   ''' Set True by the unit, VIN, plate and registration validators when they find a duplicate, and
   ''' checked by BtnSave_Click. LoadTruckRec and the unit, VIN and plate validators reset it to
   ''' False on entry.
   ''' </summary>
   Dim lAddErr As Boolean

   ''' <summary>
   ''' Opened in EditTruck_Load and closed in FormClosing. Find and Insert move its current row, and
   ''' GetStrData, the Put calls and Unlock all act on that current row.
   ''' </summary>
   Dim TTRTable As VistaDB.DDA.IVistaDBTable
#Region "Initialization"
   ''' <summary>
   ''' Only stores the arguments; the database is not touched until Load. Because ToString is called
   ''' on cC and cM, neither may be Nothing.
   ''' </summary>
   Public Sub New(ByVal nT As Long, ByVal cC As String, ByVal lNew As Boolean, ByVal cM As String)
      MyBase.New()
      ' This call is required by the Windows Form Designer.
      InitializeComponent()
      ' Add any initialization after the InitializeComponent() call.
      nTruckId = nT
      cCust = cC.ToString
      cMode = cM.ToString
      lNewTruck = lNew
   End Sub
#End Region

#Region "Util Function"
   ''' <summary>
   ''' Needs TTRTable open and the make list loaded, so it runs after LoadMakeList in
   ''' EditTruck_Load. If Find fails, the controls keep their designer values, but the VIEW locking
   ''' below still applies.
   ''' </summary>
   Private Sub LoadTruckRec()
      lAddErr = False
      If lNewTruck Then
         ' Index 0 is the blank entry that LoadMakeList always adds first, so a new vehicle starts
         ' with no make.
         C1CMake.SelectedIndex = 0
         TxtModel.Clear()
         TxtUnitNo.Clear()
         TxtVeh_Id.Clear()
         TxtDecal.Clear()
         TxtSixId.Clear()
         TxtRegNo.Clear()
         TxtNotes.Clear()
         TxtBodyStyle.Clear()
         TxtEngineSerial.Clear()
         TxtEngineType.Clear()
         TxtTransmissionType.Clear()
         C1NModelYear.Value = 0
         C1NMileage.Value = 0
         ' Selects the second CmbKmMp item when RetIsItUS returns True and the first otherwise.
         ' CmbKmMpDue always starts on the first item.
         CmbKmMp.SelectedIndex = IIf(RetIsItUS(), 1, 0)
         C1NHours.Value = 0
         C1NMileageDue.Value = 0
         C1NHoursDue.Value = 0
         CmbKmMpDue.SelectedIndex = 0
         C1DMVDate.Clear()
         C1DServiceDue.Clear()
         C1DIns_From.Clear()
         TxtIns_Policy.Text = ""
         C1DInsTo.Clear()
         TxtUnitNo.Focus()
         Exit Sub
      End If
      ' The key is built as "TRUCKID:" plus the id; id 42 gives "TRUCKID:42", searched on the
      ' TRUCK_TRUCKID index. On success the matched row becomes current, and the Get calls below
      ' read from it.
      If TTRTable.Find("TRUCKID:" & nTruckId, "TRUCK_TRUCKID", False, False) = True Then
         TxtUnitNo.Text = GetStrData(TTRTable, "UNITNO").ToString.Trim
         ' FindString matches by prefix against the upper-cased stored make. If no item matches it
         ' returns -1, which leaves the combo with no selection.
         C1CMake.SelectedIndex = C1CMake.FindString(GetStrData(TTRTable, "Make").ToString.Trim.ToUpper)
         TxtModel.Text = GetStrData(TTRTable, "MODEL").ToString.Trim
         TxtVeh_Id.Text = GetStrData(TTRTable, "VEH_ID").ToString.Trim
         TxtSixId.Text = GetStrData(TTRTable, "SIXID").ToString.Trim
         TxtEngineSerial.Text = GetStrData(TTRTable, "ENGINESERIAL").ToString.Trim
         TxtPlateNo.Text = GetStrData(TTRTable, "PLATENO").ToString.Trim
         TxtRegNo.Text = GetStrData(TTRTable, "REGNO").ToString.Trim
         TxtDecal.Text = GetStrData(TTRTable, "DECAL").ToString.Trim
         TxtBodyStyle.Text = GetStrData(TTRTable, "BODYSTYLE").ToString.Trim
         TxtEngineType.Text = GetStrData(TTRTable, "ENGINETYPE").ToString.Trim
         TxtTransmissionType.Text = GetStrData(TTRTable, "TRANSMISSIONTYPE").ToString.Trim
         TxtNotes.Text = GetStrData(TTRTable, "NOTES").ToString.Trim
         TxtIns_Policy.Text = GetStrData(TTRTable, "Ins_Policy").ToString.Trim

         C1NModelYear.Value = GetInt32Data(TTRTable, "MODELYEAR")
         C1NMileage.Value = GetDoubleData(TTRTable, "MILEAGE")
         C1NMileageDue.Value = GetDoubleData(TTRTable, "MILEAGEDUE")
         C1NHours.Value = GetDoubleData(TTRTable, "HOURS")
         C1NHoursDue.Text = GetDoubleData(TTRTable, "HOURSDUE")
         ' FindStringExact needs an exact item text. A stored unit that is not in the list gives
         ' -1 and no selection.
         CmbKmMp.SelectedIndex = CmbKmMp.FindStringExact(GetStrData(TTRTable, "KMMP").ToString.Trim)
         CmbKmMpDue.SelectedIndex = CmbKmMpDue.FindStringExact(GetStrData(TTRTable, "KMMPDUE").ToString.Trim)
         ' A Null column sets ValueIsDbNull so the date box shows empty; BtnSave_Click then writes
         ' Null back for that field.
         If TTRTable.Get("ServiceDue").IsNull Then
            C1DServiceDue.ValueIsDbNull = True
         Else
            C1DServiceDue.Value = TTRTable.Get("ServiceDue").Value
         End If
         If TTRTable.Get("MVDATE").IsNull Then
            C1DMVDate.ValueIsDbNull = True
         Else
            C1DMVDate.Value = TTRTable.Get("MVDATE").Value
         End If
         If TTRTable.Get("InvDate").IsNull Then
            C1DInvDate.ValueIsDbNull = True
         Else
            C1DInvDate.Value = TTRTable.Get("InvDate").Value
         End If
         If TTRTable.Get("INS_From").IsNull Then
            C1DIns_From.ValueIsDbNull = True
         Else
            C1DIns_From.Value = TTRTable.Get("INS_From").Value
         End If
         If TTRTable.Get("INSTO").IsNull Then
            C1DInsTo.ValueIsDbNull = True
         Else
            C1DInsTo.Value = TTRTable.Get("INSTO").Value
         End If
         TxtUnitNo.Focus()
      End If
      ' Every input is disabled and Save and Make are hidden. The renamed Cancel button still
      ' returns DialogResult.No, so nothing can be written in this mode.
      If cMode = "VIEW" Then
         C1CMake.Enabled = False
         TxtModel.Enabled = False
         TxtUnitNo.Enabled = False
         TxtVeh_Id.Enabled = False
         TxtSixId.Enabled = False
         TxtRegNo.Enabled = False
         TxtPlateNo.Enabled = False
         TxtEngineSerial.Enabled = False
         TxtBodyStyle.Enabled = False
         TxtEngineType.Enabled = False
         TxtTransmissionType.Enabled = False
         TxtDecal.Enabled = False
         C1NModelYear.Enabled = False
         C1NMileage.Enabled = False
         CmbKmMp.Enabled = False
         CmbKmMpDue.Enabled = False
         C1NMileageDue.Enabled = False
         C1NHours.Enabled = False
         C1NModelYear.Enabled = False
         C1NHours.Enabled = False
         C1NHoursDue.Enabled = False
         C1DServiceDue.Enabled = False
         TxtNotes.Enabled = False
         C1DMVDate.Enabled = False
         C1DInvDate.Enabled = False
         C1DInsTo.Enabled = False
         C1DIns_From.Enabled = False
         TxtIns_Policy.Enabled = False

         BtnMake.Visible = False
         BtnSave.Visible = False
         BtnCancel.Text = "E&xit"
         ToolTip.SetToolTip(BtnCancel, "Close and Exit Customer Vehicle Information Screen")

         Me.Text = "Customer Vehicle Information"
         Exit Sub
      End If
   End Sub
   ''' <summary>
   ''' Rebuilds the make combo from TRMAKE sorted by MAKE. A first item of 20 spaces serves as "no
   ''' make". It runs from Load and again after the make maintenance dialog returns OK, so
   ''' ClearItems is needed to stop items doubling up.
   ''' </summary>
   Private Sub LoadMakeList()
      C1CMake.AddItemTitles("Vehicle Make")
      C1CMake.Splits(0).DisplayColumns(0).Width = 190
      C1CMake.ClearItems()
      C1CMake.AddItem(Space(20))
      Dim lLoop As Boolean = True, iCnt As Integer
      Dim SqlDs As New System.Data.DataSet
      ' The loop ends when Fill completes. A failure shows a message and leaves the list with only
      ' the blank entry.
      Do While lLoop = True
         Try
            'Returns a DataSet of 1 table called TRMAKE loaded with all records
            'applying to the selectstring command and returns with SqlDs filled with
            ' the records from the TRMAKE table meeting the SelectString criteria
            Dim SelectString As String = "SELECT * FROM TRMAKE ORDER BY MAKE"
            Dim SqlDa As New VistaDB.Provider.VistaDBDataAdapter()
            SqlDa.SelectCommand = New VistaDB.Provider.VistaDBCommand(SelectString, SysVar.TConn)
            ' The DataAdapter object acts as a bridge between the DataSet and the database.
            ' This bridge is used to retrieve data from the database and populate the 
            ' tables in the DataSet (SqlDs)
            SqlDa.Fill(SqlDs, "TRMAKE")
            lLoop = False
            SqlDa.Dispose()
         Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical, "Vehicle Make Database Connection - SQL Error")
            SqlDs.Dispose()
            Exit Sub
         End Try
      Loop
      ' Each MAKE value is trimmed before it is added. A Null MAKE becomes an empty string through
      ' DBNull.ToString.
      For iCnt = 0 To SqlDs.Tables("TRMAKE").Rows.Count - 1
         C1CMake.AddItem(SqlDs.Tables("TRMAKE").Rows(iCnt)("MAKE").ToString.Trim)
      Next
      SqlDs.Dispose()
      Exit Sub
   End Sub

#End Region

#Region "Form Control - Load, Closing, Keydown"
   ''' <summary>
   ''' Runs on every close, including after Save or Cancel set DialogResult. It releases the table
   ''' opened in EditTruck_Load, so the form must not use TTRTable after this.
   ''' </summary>
   Private Sub EditTruck_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      cCust = Nothing
      nTruckId = Nothing
      cMode = Nothing
      lNewTruck = False
      lAddErr = False
      TTRTable.Close()
      TTRTable.Dispose()
      GC.Collect()
   End Sub

   ''' <summary>
   ''' When Enter is pressed, focus moves on by sending Tab. Controls whose names start with C1D,
   ''' the date boxes, only have the key marked handled here, and their own KeyPress handlers send
   ''' the Tab.
   ''' </summary>
   Private Sub EditTruck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      If e.KeyCode = Keys.Enter Then
         ' Compares the first three characters of the active control's name; the ToUpper and
         ' Option Compare Text both make the test case-insensitive.
         If Mid(ActiveControl.Name.ToString.ToUpper, 1, 3) = "C1D" Then
            e.Handled = True
            Exit Sub
         Else
            SendKeys.Send("{Tab}")
            ' SuppressKeyPress keeps the Enter from reaching the focused control's KeyPress
            ' handler.
            e.SuppressKeyPress = True
            e.Handled = True
         End If
      End If
   End Sub

   ''' <summary>
   ''' The table must be opened before LoadTruckRec reads from it. LoadMakeList must run before
   ''' LoadTruckRec so the stored make can be found in the combo.
   ''' </summary>
   Private Sub EditTruck_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      TTRTable = OpenOneFile("TRUCK")

      ToolTip.SetToolTip(TxtUnitNo, "Enter Vehicle Unit Number - Enter a Unique Customer Vehicle Unit Number")
      ToolTip.SetToolTip(C1CMake, "Select Unit Make from dropdown list.")
      ToolTip.SetToolTip(TxtModel, "Enter Vehicle Model")
      ToolTip.SetToolTip(TxtVeh_Id, "Enter Vehicle VIN (Vehicle Identification Number)")
      ToolTip.SetToolTip(TxtSixId, "Enter Vehicle VIN (last 6/8 Digits)")
      ToolTip.SetToolTip(TxtDecal, "Enter MVI Decal Number")
      ToolTip.SetToolTip(TxtBodyStyle, "Enter Vehicle Body Style")
      ToolTip.SetToolTip(TxtRegNo, "Enter Vehicle Registration Number")
      ToolTip.SetToolTip(C1DIns_From, "Enter Insurance From Date")
      ToolTip.SetToolTip(C1DInsTo, "Enter Insurance Expiry Date")
      ToolTip.SetToolTip(TxtIns_Policy, "Enter Insurance Policy Number")

      ToolTip.SetToolTip(TxtPlateNo, "Enter Vehicle Plate Number")
      ToolTip.SetToolTip(TxtEngineSerial, "Enter Vehicle Engine Serial #")
      ToolTip.SetToolTip(TxtNotes, "Enter Remarks / Notes on this vehicle")
      ToolTip.SetToolTip(C1NModelYear, "Enter Vehicle Model Year")
      ToolTip.SetToolTip(C1NMileage, "Enter Vehicle Mileage")
      ToolTip.SetToolTip(CmbKmMp, "Select Miles or Kilometers")
      ToolTip.SetToolTip(CmbKmMpDue, "Select Miles or Kilometers")
      ToolTip.SetToolTip(C1NMileageDue, "Enter Next Service due on Mileage")
      ToolTip.SetToolTip(C1NHours, "Enter Number of Hours on the Vehicle")
      ToolTip.SetToolTip(C1NHoursDue, "Enter next service on hours")
      ToolTip.SetToolTip(C1DMVDate, "Enter Vehicle MVI Decal Expiry Date")
      ToolTip.SetToolTip(C1DServiceDue, "Enter Next Service Due Date")
      ToolTip.SetToolTip(C1DInvDate, "Last Invoice Date")
      ToolTip.SetToolTip(BtnSave, "Save Customer Vehicle Record and Exit")
      ToolTip.SetToolTip(BtnCancel, "Close and Exit Customer Vehicle Edit Screen")

      ' Typed text is upper-cased as it is entered, which keeps it in line with the upper-cased
      ' values the duplicate validators send to ValidateCustomerVehicle.
      TxtUnitNo.CharacterCasing = CharacterCasing.Upper
      TxtPlateNo.CharacterCasing = CharacterCasing.Upper
      TxtVeh_Id.CharacterCasing = CharacterCasing.Upper
      TxtDecal.CharacterCasing = CharacterCasing.Upper
      TxtRegNo.CharacterCasing = CharacterCasing.Upper
      TxtSixId.CharacterCasing = CharacterCasing.Upper
      TxtEngineSerial.CharacterCasing = CharacterCasing.Upper
      TxtEngineType.CharacterCasing = CharacterCasing.Upper
      TxtTransmissionType.CharacterCasing = CharacterCasing.Upper
      TxtIns_Policy.CharacterCasing = CharacterCasing.Upper

      cCust = cCust.ToString.Trim.ToUpper
      cCust = FillInSpace(cCust.ToString, 20)
      ' The label shows the customer id with padding removed, then the COMPANY value looked up in
      ' CUSTOMER by CUST_ID with the padded id.
      LblCustName.Text = cCust.ToString.TrimEnd & "   -  " & ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCust.ToString, "COMPANY", "").ToString.Trim

      Call LoadMakeList()
      Call LoadTruckRec()
      ' Live spell checking is turned on for the notes box only.
      C1SpellCheck.SetActiveSpellChecking(TxtNotes, True)
   End Sub
#End Region

#Region "Button Control and Click"
   ''' <summary>
   ''' Resets SysVar.iTruckId to 0 so the caller sees that no vehicle was saved.
   ''' </summary>
   Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
      SysVar.iTruckId = 0
      Me.DialogResult = Windows.Forms.DialogResult.No
   End Sub

   Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
      ' Repeats the insurance range check because C1DInsTo_Validating only runs when focus leaves
      ' the To box. Only the date parts are compared: equal From and To dates pass, while a From
      ' later than To clears both boxes and stops the save.
      If C1DInsTo.ValueIsDbNull = False AndAlso C1DIns_From.ValueIsDbNull = False Then
         If CDate(C1DIns_From.Value).Date > CDate(C1DInsTo.Value).Date Then
            MsgBox("Error in Insurance From and To Date", MsgBoxStyle.Critical, "Insurance From and To Date Validation")
            C1DIns_From.Clear()
            C1DInsTo.Clear()
            Exit Sub
         End If
      End If
      ' Blocks the save while the last validator to set this flag has found a duplicate.
      If lAddErr = True Then
         MsgBox("Error in Data Entry.", MsgBoxStyle.Critical, "Add Customer Vehicle Record")
         Exit Sub
      End If
      Dim nNewTruckId As Long
      If lNewTruck Then
         ' A new id comes from ReturnNextInt64Id on TRUCK.TRUCKID and Insert starts a new current
         ' row. InvDate is set to Null only here; on edits it is never written, so the stored
         ' value stays.
         nNewTruckId = ReturnNextInt64Id("TRUCK", "TRUCKID")
         TTRTable.Insert()
         TTRTable.PutInt64("TruckId", nNewTruckId)
         TTRTable.PutString("Cust_Id", cCust.ToString)
         TTRTable.PutNull("InvDate")
         ' Keeps nTruckId in step so SysVar.iTruckId returns the new id after the save.
         nTruckId = nNewTruckId
      Else
         ' Find puts the vehicle back as the current row before LockRecord. If either step fails,
         ' the save stops before any column is written.
         If TTRTable.Find("TRUCKID:" & nTruckId, "TRUCK_TRUCKID", False, False) = False Then
            MsgBox("Customer Vehicle Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Customer Vehicle Record")
            Exit Sub
         End If
         If LockRecord(TTRTable, "Customer Vehicle record") = False Then
            MsgBox("Customer Vehicle Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Customer Vehicle Record")
            Exit Sub
         End If
      End If

      ' The blank first make item trims to an empty string, so "no make" is saved as "".
      TTRTable.PutString("Make", C1CMake.Text.ToString.Trim)
      TTRTable.PutString("Model", TxtModel.Text.ToString)
      TTRTable.PutString("UnitNo", TxtUnitNo.Text.ToString.Trim)
      TTRTable.PutString("PlateNo", TxtPlateNo.Text.ToString.Trim)
      TTRTable.PutString("Veh_Id", TxtVeh_Id.Text.ToString.Trim)
      TTRTable.PutString("EngineSerial", TxtEngineSerial.Text.ToString.Trim)
      TTRTable.PutString("SixId", TxtSixId.Text.ToString.Trim)
      TTRTable.PutString("BodyStyle", TxtBodyStyle.Text.ToString.Trim)
      TTRTable.PutString("EngineType", TxtEngineType.Text.ToString.Trim)
      TTRTable.PutString("Transmissiontype", TxtTransmissionType.Text.ToString.Trim)
      TTRTable.PutString("RegNo", TxtRegNo.Text.ToString.Trim)
      ' The decal is saved with every space removed by RemoveSpaces.
      TTRTable.PutString("Decal", RemoveSpaces())
      TTRTable.PutInt32("ModelYear", C1NModelYear.Value)
      TTRTable.PutDouble("Mileage", C1NMileage.Value)
      TTRTable.PutDouble("MileageDue", C1NMileageDue.Value)
      TTRTable.PutDouble("Hours", C1NHours.Value)
      TTRTable.PutDouble("HoursDue", C1NHoursDue.Value)
      TTRTable.PutString("KmMp", CmbKmMp.Text.ToString.Trim)
      TTRTable.PutString("Notes", TxtNotes.Text.ToString.Trim)
      TTRTable.PutString("Ins_Policy", TxtIns_Policy.Text.ToString.Trim)
      TTRTable.PutString("KmMpDue", CmbKmMpDue.Text.ToString.Trim)

      ' Each date box maps the same way: an empty box writes Null, otherwise the date is written
      ' with PutDateTime.
      If C1DMVDate.ValueIsDbNull = False Then
         TTRTable.PutDateTime("MvDate", CDate(C1DMVDate.Value))
      Else
         TTRTable.PutNull("MvDate")
      End If
      If C1DInsTo.ValueIsDbNull = False Then
         TTRTable.PutDateTime("InsTo", CDate(C1DInsTo.Value))
      Else
         TTRTable.PutNull("InsTo")
      End If
      If C1DIns_From.ValueIsDbNull = False Then
         TTRTable.PutDateTime("Ins_From", CDate(C1DIns_From.Value))
      Else
         TTRTable.PutNull("Ins_From")
      End If
      If C1DServiceDue.ValueIsDbNull = False Then
         TTRTable.PutDateTime("ServiceDue", CDate(C1DServiceDue.Value))
      Else
         TTRTable.PutNull("ServiceDue")
      End If
      ' Every save stamps the current user id and the current date and time.
      TTRTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
      TTRTable.PutDateTime("ChgDate", Now())
      ' Post commits the insert or update. Unlock then releases the current row, the one
      ' LockRecord locked on the edit path.
      TTRTable.Post()
      TTRTable.Unlock(TTRTable.CurrentRow.RowId)
      ' The caller reads the saved id from SysVar.iTruckId when the dialog returns OK.
      SysVar.iTruckId = nTruckId
      Me.DialogResult = Windows.Forms.DialogResult.OK
   End Sub
   ''' <summary>
   ''' Trims TxtDecal and copies every character except spaces. For example, "AB 12 C" gives
   ''' "AB12C", and an empty box returns an empty string. Tabs and other whitespace inside the text
   ''' are kept.
   ''' </summary>
   Private Function RemoveSpaces() As String
      Dim xLicence As String, iDms As Integer, cName As String = ""
      xLicence = TxtDecal.Text.ToString.Trim
      If xLicence.ToString.Length > 0 Then
         For iDms = 1 To xLicence.ToString.Length
            If Mid(xLicence.ToString, iDms, 1) = " " Then Continue For
            cName = cName.ToString + Mid(xLicence.ToString, iDms, 1)
         Next
         xLicence = cName.ToString.Trim
      End If
      Return xLicence.ToString
   End Function

   ''' <summary>
   ''' A blank unit skips the check. Otherwise the value is upper-cased, padded to 15 with
   ''' FillInSpace and passed as the last argument of ValidateCustomerVehicle. A positive result is
   ''' the id of a matching vehicle: for a new record any match is rejected, and for an edit only a
   ''' different id is. For example, editing vehicle 7, a result of 7 passes and a result of 9 is
   ''' rejected. Setting e.Cancel keeps focus in the box.
   ''' </summary>
   Private Sub TxtUnitNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtUnitNo.Validating
      Dim cUnitNo As String
      Dim nId As Long
      cUnitNo = TxtUnitNo.Text.ToString.Trim.ToUpper
      lAddErr = False
      If cUnitNo.ToString.Length > 0 Then
         cUnitNo = FillInSpace(cUnitNo.ToString, 15)
         nId = ValidateCustomerVehicle(cCust.ToString, "", "", "", "", cUnitNo.ToString)
         If nId > 0 Then
            If lNewTruck Then
               MsgBox("Vehicle Unit # already on file under Customer!", MsgBoxStyle.Critical, "Vehicle Unit Number Validation")
               TxtUnitNo.Clear()
               lAddErr = True
               e.Cancel = True
               Exit Sub
            End If
            If nId <> nTruckId Then
               MsgBox("Vehicle Unit # already on file under Customer!", MsgBoxStyle.Critical, "Vehicle Unit Number Validation")
               TxtUnitNo.Clear()
               lAddErr = True
               e.Cancel = True
               Exit Sub
            End If
         End If
      End If
   End Sub

   ''' <summary>
   ''' Same duplicate rule as the unit number, but the VIN is padded to 20 and passed as the second
   ''' argument. It then refills TxtSixId from whatever VIN text remains.
   ''' </summary>
   Private Sub TxtVeh_Id_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVeh_Id.Validating
      Dim cVehId As String, nId As Long
      cVehId = TxtVeh_Id.Text.ToString.Trim.ToUpper
      lAddErr = False

      If cVehId.ToString.Trim.Length > 0 Then
         cVehId = FillInSpace(cVehId.ToString, 20)
         nId = ValidateCustomerVehicle(cCust.ToString, cVehId.ToString, "", "", "", "")
         If nId > 0 Then
            If lNewTruck Then
               MsgBox("Vehicle VIN (Vehicle Identification # already on file under Customer!", MsgBoxStyle.Critical, "Vehicle VIN (Vehicle Identification Number) Number Validation")
               TxtVeh_Id.Clear()
               lAddErr = True
               e.Cancel = True
            ElseIf nId <> nTruckId Then
               MsgBox("Vehicle VIN (Vehicle Identification # already on file under Customer!", MsgBoxStyle.Critical, "Vehicle VIN (Vehicle Identification Number) Number Validation")
               TxtVeh_Id.Clear()
               lAddErr = True
               e.Cancel = True
            End If
         End If
      End If
      ' This runs even when the VIN was just rejected. The box is cleared by then, so TxtSixId
      ' becomes empty.
      Dim cMake As String
      cMake = C1CMake.Text.ToString.ToUpper
      cVehId = TxtVeh_Id.Text.ToString.Trim
      ' With more than 8 characters, the last 8 are taken when the make contains FORD or STERLING
      ' and the last 6 otherwise. For example, a 17-character VIN gives characters 10 to 17 or 12
      ' to 17, and a VIN of 8 or fewer characters is copied whole.
      If cVehId.ToString.Length > 8 Then
         If InStr(cMake, "FORD", CompareMethod.Text) > 0 Or InStr(cMake, "STERLING", CompareMethod.Text) > 0 Then
            TxtSixId.Text = cVehId.ToString.Substring(cVehId.ToString.Length - 8)
         Else
            TxtSixId.Text = cVehId.ToString.Substring(cVehId.ToString.Length - 6)
         End If
      Else
         TxtSixId.Text = cVehId.ToString
      End If
   End Sub
   ''' <summary>
   ''' Same duplicate rule as the unit number; the plate is padded to 15 and passed as the third
   ''' argument.
   ''' </summary>
   Private Sub TxtPlateNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPlateNo.Validating
      Dim [cStr] As String, nId As Long
      [cStr] = TxtPlateNo.Text.ToString.Trim.ToUpper
      lAddErr = False
      If [cStr].ToString.Length > 0 Then
         [cStr] = FillInSpace([cStr].ToString, 15)
         nId = ValidateCustomerVehicle(cCust.ToString, "", [cStr].ToString, "", "", "")
         If nId > 0 Then
            If lNewTruck Then
               MsgBox("Vehicle Plate # already on file under Customer!", MsgBoxStyle.Critical, "Vehicle Plate Number Validation")
               TxtPlateNo.Clear()
               lAddErr = True
               e.Cancel = True
               Exit Sub
            End If
            If nId <> nTruckId Then
               MsgBox("Vehicle Plate # already on file under Customer!", MsgBoxStyle.Critical, "Vehicle Plate Number Validation")
               TxtPlateNo.Clear()
               lAddErr = True
               e.Cancel = True
            End If
         End If
      End If
   End Sub

   ''' <summary>
   ''' Same rule again; the registration is padded to 15 and passed as the fourth argument. This
   ''' handler does not reset lAddErr, so a unique registration leaves the flag as it was.
   ''' </summary>
   Private Sub TxtRegNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtRegNo.Validating
      Dim [cStr] As String, nId As Long
      [cStr] = TxtRegNo.Text.ToString.Trim
      If [cStr].ToString.Length > 0 Then
         [cStr] = FillInSpace([cStr].ToString, 15)
         nId = ValidateCustomerVehicle(cCust.ToString, "", "", [cStr].ToString, "", "")
         If nId > 0 Then
            If lNewTruck Then
               MsgBox("Vehicle Registration # already on file under Customer!", MsgBoxStyle.Critical, "Vehicle Registration Number Validation")
               TxtRegNo.Clear()
               lAddErr = True
               e.Cancel = True
               Exit Sub
            End If
            If nId <> nTruckId Then
               MsgBox("Vehicle Registration # already on file under Customer!", MsgBoxStyle.Critical, "Vehicle Registration Number Validation")
               TxtRegNo.Clear()
               lAddErr = True
               e.Cancel = True
            End If
         End If
      End If
   End Sub
   ''' <summary>
   ''' Needs write access to table-data maintenance. After the make dialog returns OK, the list is
   ''' reloaded, which drops the selection. It then reselects the make returned in SysVar.iStrData,
   ''' or the make chosen before if that is empty. If the dialog does not return OK, the list stays
   ''' as it was.
   ''' </summary>
   Private Sub BtnMake_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMake.Click
      If ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") = False Then Exit Sub
      Dim cMake As String = ""
      ' A combo with no selection passes an empty make to FrmTrMake.
      If C1CMake.SelectedIndex >= 0 Then cMake = C1CMake.Text.ToString.Trim
      Dim FrmMake As New FrmTrMake(cMake.ToString)
      If FrmMake.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
         Call LoadMakeList()
         If SysVar.iStrData.ToString.Trim.Length > 0 Then
            ' The value is padded and then trimmed before FindStringExact, so the search uses the
            ' trimmed text, matching the trimmed items LoadMakeList adds.
            SysVar.iStrData = FillInSpace(SysVar.iStrData.ToString, 20)
            C1CMake.SelectedIndex = C1CMake.FindStringExact(SysVar.iStrData.ToString.Trim)
         ElseIf cMake.ToString.Trim.Length > 0 Then
            cMake = FillInSpace(cMake.ToString, 20)
            C1CMake.SelectedIndex = C1CMake.FindStringExact(cMake.ToString.Trim)
         End If
      End If
      FrmMake.Dispose()
      C1CMake.Focus()
   End Sub

   ''' <summary>
   ''' Uses the same rule as the check in BtnSave_Click. It clears both boxes without setting
   ''' e.Cancel, so focus still moves on.
   ''' </summary>
   Private Sub C1DInsTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1DInsTo.Validating
      If C1DInsTo.ValueIsDbNull = False AndAlso C1DIns_From.ValueIsDbNull = False Then
         If CDate(C1DIns_From.Value).Date > CDate(C1DInsTo.Value).Date Then
            MsgBox("Error in Insurance From and To Date", MsgBoxStyle.Critical, "Insurance From and To Date Validation")
            C1DIns_From.Clear()
            C1DInsTo.Clear()
            Exit Sub
         End If
      End If
   End Sub

   ''' <summary>
   ''' The form's KeyDown only marks Enter handled for C1D date boxes. This handler and the four
   ''' below move focus by sending Tab themselves.
   ''' </summary>
   Private Sub C1DInsTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DInsTo.KeyPress
      If e.KeyChar = ChrW(Keys.Enter) Then
         e.Handled = True
         SendKeys.Send("{TAB}")
      End If
   End Sub

   Private Sub C1DInvDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DInvDate.KeyPress
      If e.KeyChar = ChrW(Keys.Enter) Then
         e.Handled = True
         SendKeys.Send("{TAB}")
      End If
   End Sub

   Private Sub C1DMVDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DMVDate.KeyPress
      If e.KeyChar = ChrW(Keys.Enter) Then
         e.Handled = True
         SendKeys.Send("{TAB}")
      End If
   End Sub

   Private Sub C1DServiceDue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DServiceDue.KeyPress
      If e.KeyChar = ChrW(Keys.Enter) Then
         e.Handled = True
         SendKeys.Send("{TAB}")
      End If
   End Sub

   Private Sub C1DIns_From_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DIns_From.KeyPress
      If e.KeyChar = ChrW(Keys.Enter) Then
         e.Handled = True
         SendKeys.Send("{TAB}")
      End If
   End Sub

#End Region

End Class
