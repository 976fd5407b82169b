' Event handlers for the EditWD work order form: they check customer, vehicle and date fields as
' focus leaves them, open lookups on F5 or double click, and save the vehicle record. A phone
' number or customer code is looked up in CUSTOMER, and a phone can also fall back to CASHCUST; a
' hit loads the customer fields through UpdateCustData and warns when the balance exceeds the
' credit limit. Each vehicle identifier field queries DBFOpen for a matching vehicle, stores the
' result in the shared nTruckId, and loads it through UpdateTruckInfo or, with no customer in ADD
' mode, UpdateInvTruckInfo. UpdateTruckData later inserts or updates the TRUCK row and writes
' nTruckId onto the work order. cOldPhone and cOldCustCode record the last value looked up, so an
' unchanged field is not queried again. Option Compare Text makes every plain string comparison
' here case-insensitive.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Math
Imports System.Threading
Imports System.ComponentModel
Imports C1.Win.C1TrueDBGrid
Imports Microsoft.Win32
Imports C1.Win.C1Input
Imports VistaDB.DDA

Partial Public Class EditWD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the vehicle fields to TRUCK and then stores the vehicle id on the work order header
    ''' found by nOrdNum. A row is inserted when no existing vehicle matches the customer and
    ''' TxtVeh_Id; otherwise the matched row is locked and overwritten. Every exit after the table
    ''' is opened closes and disposes oTrucktbl first.
    ''' </summary>
    Private Sub UpdateTruckData()
        Dim Cust_code As String = TxtCust_Id.Text.ToString.Trim.ToUpper
        Dim Unit_No As String = TxtVeh_Id.Text.ToString.Trim.ToUpper
        Dim nNewTruckId As Long
        Dim lNewRec As Boolean

        ' Nothing is saved unless both the customer code and the TxtVeh_Id text are non-blank.
        ' Cust_code is passed through SysFunc.FillInSpace with width 20 before the vehicle lookup.
        If Cust_code.ToString.Trim.Length > 0 Then
            Cust_code = SysFunc.FillInSpace(Cust_code.ToString, 20)

            'Update Truck
            If Unit_No.ToString.Trim.Length > 0 Then
                'Can't add truck without Unit No. Done in Cust Procedure
                'nTruckId clear out if we change Customer, cause found out we getting into update
                nTruckId = DBFOpen.ValidateCustomerVehicle(Cust_code.ToString, Unit_No.ToString, "", "", "", "")

                ' This table handle is local and is closed and disposed on every path below, both
                ' the early exits and the normal end.
                Dim oTrucktbl As IVistaDBTable = DBFOpen.OpenOneFile("TRUCK")

                ' A zero id from ValidateCustomerVehicle, or an id that no longer exists in
                ' TRUCK_TRUCKID, both lead to inserting a new row.
                If nTruckId = 0 Then
                    lNewRec = True
                ElseIf oTrucktbl.Find("TRUCKID:" & nTruckId, "TRUCK_TRUCKID", False, False) Then
                    lNewRec = False
                Else
                    lNewRec = True
                End If


                If lNewRec Then
                    ' The new row receives its id from SysFunc.ReturnNextInt64Id for
                    ' TRUCK.TRUCKID. nTruckId is then set to that id so the work order link below
                    ' uses it.
                    nNewTruckId = SysFunc.ReturnNextInt64Id("TRUCK", "TRUCKID")

                    oTrucktbl.Insert()
                    oTrucktbl.PutInt64("TruckId", nNewTruckId)
                    ' Cust_Id is written from the trimmed text box, not from the FillInSpace
                    ' result held in Cust_code.
                    oTrucktbl.PutString("Cust_Id", TxtCust_Id.Text.ToString.Trim)

                    nTruckId = nNewTruckId
                Else
                    ' The row is found again so that the table is positioned on it before
                    ' LockRecord. When LockRecord returns False, the user is told and nothing is
                    ' written.
                    If oTrucktbl.Find("TRUCKID:" & nTruckId, "TRUCK_TRUCKID", False, False) Then
                        'lock record
                        If DBFOpen.LockRecord(oTrucktbl, "Customer Vehicle record") = False Then
                            MsgBox("Customer Vehicle Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, _
                            "Save Changes to Customer Vehicle Record")
                            oTrucktbl.Close()
                            oTrucktbl.Dispose()
                            Exit Sub
                        End If
                    Else
                        MsgBox("Customer Vehicle Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, _
                        "Save Changes to Customer Vehicle Record")

                        oTrucktbl.Close()
                        oTrucktbl.Dispose()
                        Exit Sub
                    End If
                End If

                ' The writes below apply to the new row and to the locked existing row alike.
                ' Every listed column is overwritten from the form on each save.
                oTrucktbl.PutString("PlateNo", TxtPlateNo.Text.ToString.Trim)
                oTrucktbl.PutString("Make", C1CMake.Text.ToString.Trim)
                oTrucktbl.PutString("Model", TxtModel.Text.ToString)
                oTrucktbl.PutString("UnitNo", TxtUnitNo.Text.ToString.Trim)
                oTrucktbl.PutString("Veh_Id", TxtVeh_Id.Text.ToString.Trim)
                oTrucktbl.PutString("SixId", TxtSixId.Text.ToString.Trim)
                oTrucktbl.PutString("RegNo", TxtRegNo.Text.ToString.Trim)
                oTrucktbl.PutString("Decal", TxtDecal.Text.ToString.Trim)
                oTrucktbl.PutString("EngineSerial", TxtEngineSerial.Text.ToString.Trim)
                oTrucktbl.PutString("EngineType", TxtEngineType.Text.ToString.Trim)
                oTrucktbl.PutString("TransmissionType", TxtTransmissionType.Text.ToString.Trim)
                oTrucktbl.PutString("BodyStyle", TxtBodyStyle.Text.ToString.Trim)
                oTrucktbl.PutInt32("ModelYear", CInt(C1NYear.Value))
                oTrucktbl.PutDouble("Mileage", CDbl(C1NMileage.Value))
                oTrucktbl.PutDouble("Hours", CDbl(C1NHours.Value))
                ' MileageDue and HoursDue are reset to 0, Notes to an empty string, and ServiceDue
                ' to null on every save, so any earlier values in an existing row are replaced.
                oTrucktbl.PutDouble("MileageDue", 0)
                oTrucktbl.PutDouble("HoursDue", 0)

                oTrucktbl.PutString("KmMp", CmbKmMp.Text.ToString.Trim)
                oTrucktbl.PutString("Notes", "")
                ' A blank MV date control stores a null rather than a date.
                If C1DMVDate.ValueIsDbNull = False Then
                    oTrucktbl.PutDateTime("MvDate", CDate(C1DMVDate.Value))
                Else
                    oTrucktbl.PutNull("MvDate")
                End If
                oTrucktbl.PutNull("ServiceDue")
                oTrucktbl.PutString("Ins_Policy", TxtIns_Policy.Text.ToString.Trim)

                ' Each save stamps UserId and ChgDate with the current user and time.
                oTrucktbl.PutString("UserId", SysVar.iUserId.ToString().Trim)
                oTrucktbl.PutDateTime("ChgDate", Now)

                ' Post commits the row. The lock on the current row is then released, including
                ' for a row that was just inserted.
                oTrucktbl.Post()
                oTrucktbl.Unlock(oTrucktbl.CurrentRow.RowId)

                'We have to assign truck id to work order, so it would apear on reports for company vehicles
                If SysVar.TWOrderTable.Find("ORDERNUM:" & nOrdNum, "WORDER_ORDERNUM", False, False) Then
                    'lock record
                    If DBFOpen.LockRecord(SysVar.TWOrderTable, "Work Order Header Record") = False Then
                        MsgBox("Work Order Header Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, _
                        "Save Work Order Header Record")
                        ' The vehicle row is already posted at this point. Leaving here keeps it
                        ' saved and only skips setting TruckId on the work order.
                        oTrucktbl.Close()
                        oTrucktbl.Dispose()
                        Exit Sub
                    End If
                Else
                    MsgBox("Work Order Header Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, _
                    "Save Work Order Header Record")

                    oTrucktbl.Close()
                    oTrucktbl.Dispose()
                    Exit Sub
                End If

                ' The header row stays locked until after Post. It is then unlocked by its current
                ' RowId.
                SysVar.TWOrderTable.PutInt64("TruckId", nTruckId)
                SysVar.TWOrderTable.Post()
                SysVar.TWOrderTable.Unlock(SysVar.TWOrderTable.CurrentRow.RowId)

                oTrucktbl.Close()
                oTrucktbl.Dispose()
            End If
        End If

    End Sub

    Private Sub TdbPhone_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbPhone.DoubleClick
        LookCustPhone()
    End Sub

    Private Sub TdbPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                                                                                Handles TdbPhone.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustPhone()
        End If
    End Sub

    Private Sub TdbPhone_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                                                                                Handles TdbPhone.Validating
        ' The phone is read from TdbPhone.Value, not from Text.
        Dim Cust_Tel As String = TdbPhone.Value.ToString.Trim
        Dim I As Integer
        Dim Cust_Code As String
        Dim lCustomer As Boolean

        lAddErr = False 'Reset it

        ' A lookup runs only for more than 3 characters. Shorter or blank input goes to the Else
        ' branch, which adjusts only the account and PST check boxes.
        If Cust_Tel.ToString.Trim.Length > 3 Then
            Dim Custds As New DataSet
            Dim bRetry As Boolean = True
            Dim Sql As String

            ' The comparison is case-insensitive under Option Compare Text. cOldPhone is recorded
            ' before the query, so leaving the field again with the same number does not repeat
            ' the lookup.
            If cOldPhone.ToString.Trim <> Cust_Tel.ToString.Trim Then
                cOldPhone = Cust_Tel.ToString

                ' Numbers shorter than 14 characters go through FillInSpace with width 14 before
                ' being compared with the PHONE column.
                If Cust_Tel.ToString.Trim.Length < 14 Then
                    Cust_Tel = SysFunc.FillInSpace(Cust_Tel.ToString, 14)
                End If

                ' The phone is passed as the @Phone parameter rather than concatenated into the
                ' SQL text.
                Sql = "SELECT CUST_ID, PHONE, CRLIMIT, BALANCE FROM CUSTOMER WHERE PHONE = @Phone"

                ' The loop ends when Fill succeeds. Each exception is shown and the same query is
                ' run again unless the user cancels, which ends the validation.
                Do While bRetry = True
                    Try
                        Dim oCommand As New VistaDB.Provider.VistaDBCommand(Sql.ToString, SysVar.TConn)
                        oCommand.Parameters.AddWithValue("@Phone", Cust_Tel.ToString)

                        Dim oDataAdapter As New VistaDB.Provider.VistaDBDataAdapter With {
                        .SelectCommand = oCommand
                        }

                        oDataAdapter.Fill(Custds, "CUSTOMER")
                        bRetry = False

                        oDataAdapter.Dispose()
                    Catch ex As Exception
                        If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, _
                        "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                            ' cOldPhone is cleared on Cancel so the next validation of the same
                            ' number queries again instead of being skipped.
                            cOldPhone = ""
                            Custds.Dispose()
                            Exit Sub
                        End If
                    End Try
                Loop

                Cust_Code = ""
                ' Each matching row is processed in turn, and each one overwrites TxtCust_Id. When
                ' several customers share the phone, the last row returned wins. No rows leaves
                ' lCustomer False.
                For I = 0 To Custds.Tables("CUSTOMER").Rows.Count - 1
                    lCustomer = True

                    ' The warning appears only when a positive limit is exceeded. For example,
                    ' CRLIMIT 500 and BALANCE 750 warn, CRLIMIT 500 and BALANCE 500 do not, and
                    ' CRLIMIT 0 skips the check entirely.
                    If Custds.Tables("CUSTOMER").Rows(I).Item("CRLIMIT") > 0 Then
                        If Custds.Tables("CUSTOMER").Rows(I).Item("CRLIMIT") < _
                                Custds.Tables("CUSTOMER").Rows(I).Item("BALANCE") Then
                            ' With this format string, 1234.5 is shown as "$1,234.50".
                            MsgBox("Customer Outstanding balance more than Credit Limit! Credit Limit: " _
                            & Format(Custds.Tables("CUSTOMER").Rows(I).Item("CRLIMIT"), "$##,###,##0.00") & _
                            "  **** Outstanding Balance: " & _
                             Format(Custds.Tables("CUSTOMER").Rows(I).Item("BALANCE"), "$##,###,##0.00"), _
                            MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Credit Limit Check")
                        End If
                    End If

                    ChkAcct.Checked = True

                    Cust_Code = Custds.Tables("CUSTOMER").Rows(I).Item("CUST_ID").ToString.Trim
                    TxtCust_Id.Text = Cust_Code.ToString.Trim

                    ' UpdateCustData runs only when the found code differs from the last code
                    ' loaded, so customer fields are not reloaded for the same customer.
                    If Cust_Code.ToString.Trim <> cOldCustCode.ToString.Trim Then
                        cOldCustCode = Cust_Code.ToString
                        UpdateCustData("CUSTOMER", Cust_Code.ToString, False)
                    End If

                    ChkAcct.Checked = True
                Next

                Custds.Dispose()

                If lCustomer Then
                    If Cust_Code.ToString.Trim <> cOldCustCode.ToString.Trim Then
                        cOldCustCode = Cust_Code.ToString
                        UpdateCustData("CUSTOMER", Cust_Code.ToString, False)
                    End If
                Else
                    ' With no account customer, the phone is looked up in CASHCUST. A hit loads
                    ' the cash customer details through UpdateCustData.
                    If DBFOpen.CheckIfRecordExists("CASHCUST", "PHONE", "", "", Cust_Tel.ToString, "", "") Then
                        UpdateCustData("CASHCUST", Cust_Tel.ToString, False)

                        ' In ADD mode with no customer code, the order is marked as not on
                        ' account. ChkChgPst is ticked unless SysFunc.RetIsItUS returns True.
                        If TxtCust_Id.Text.ToString.Trim.Length = 0 And cMode = "ADD" Then
                            ChkAcct.Checked = False
                            If Not SysFunc.RetIsItUS() Then ChkChgPst.Checked = True
                        End If
                    Else
                        ' The message is shown but the event is not cancelled, so focus still
                        ' leaves the phone field.
                        MsgBox("Customer Telephone Number NOT on File. For Account Customer - Press F5 or Double Click to Add New Customer!", _
                        MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Customer Telephone Number Validation")
                    End If

                    ' Focus moves to the customer code on both the cash and the not-found paths.
                    TxtCust_Id.Focus()
                End If
            End If
        Else
            ' Short or blank phone input only resets the account flags for a new order without a
            ' customer code.
            If TxtCust_Id.Text.ToString.Trim.Length = 0 And cMode = "ADD" Then
                ChkAcct.Checked = False
                If Not SysFunc.RetIsItUS() Then ChkChgPst.Checked = True
            End If
        End If
    End Sub

    Private Sub TxtCust_Id_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Id.DoubleClick
        LookCustId()
    End Sub

    Private Sub TxtCust_Id_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                                                                                    Handles TxtCust_Id.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustId()
        End If
    End Sub

    Private Sub TxtCust_Id_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                                                                            Handles TxtCust_Id.Validating
        ' Loads the account customer for the entered code, warns on credit, and clears the box
        ' when the code is not on file. The contact box is disabled while a code is present. A
        ' blank code re-enables it and, when a customer was loaded before, clears the customer
        ' fields.
        Dim Cust_Code As String = TxtCust_Id.Text.ToString.Trim
        Dim I As Integer
        Dim lCustomer As Boolean

        lAddErr = False 'Reset it

        If Cust_Code.ToString.Length > 0 Then

            ' In ADD mode the lookup runs on every validation, even for an unchanged code. In
            ' other modes it runs only when the code differs from cOldCustCode, compared
            ' case-insensitively.
            If cOldCustCode.ToString.Trim <> Cust_Code.ToString.Trim Or cMode = "ADD" Then
                cOldCustCode = Cust_Code.ToString
                ' cOldCustCode keeps the trimmed code, while the query uses the FillInSpace result
                ' with width 20.
                Cust_Code = SysFunc.FillInSpace(Cust_Code.ToString, 20)

                Dim bRetry As Boolean = True
                Dim Custds As New DataSet
                Dim Sql As String

                Sql = "SELECT CUST_ID,  CRLIMIT, BALANCE FROM CUSTOMER WHERE CUST_ID = @CustId"

                'CRLIMIT   DB -       CUSTOMER File    Credit Limit - type N
                'BALANCE   DB -       CUSTOMER File    Current Balance - type Y

                Do While bRetry = True
                    Try
                        Dim oCommand As New VistaDB.Provider.VistaDBCommand(Sql.ToString, SysVar.TConn)
                        oCommand.Parameters.AddWithValue("@CustId", Cust_Code.ToString)

                        Dim oDataAdapter As New VistaDB.Provider.VistaDBDataAdapter With {
                        .SelectCommand = oCommand
                        }

                        oDataAdapter.Fill(Custds, "CUSTOMER")
                        bRetry = False

                        oDataAdapter.Dispose()

                    Catch ex As Exception
                        If MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                            ' Cancelling clears cOldCustCode so that the same code is looked up
                            ' again next time.
                            cOldCustCode = ""
                            Custds.Dispose()
                            Exit Sub
                        End If
                    End Try
                Loop

                ' For every matching row, the credit check runs and UpdateCustData is called with
                ' the padded code. CRLIMIT 0 disables the check, as in the phone handler.
                For I = 0 To Custds.Tables("CUSTOMER").Rows.Count - 1
                    lCustomer = True

                    If Custds.Tables("CUSTOMER").Rows(I).Item("CRLIMIT") > 0 Then
                        If Custds.Tables("CUSTOMER").Rows(I).Item("CRLIMIT") < Custds.Tables("CUSTOMER").Rows(I).Item("BALANCE") Then
                            MsgBox("Customer Outstanding balance more than Credit Limit! Credit Limit: " & _
                            Format(Custds.Tables("CUSTOMER").Rows(I).Item("CRLIMIT"), "$##,###,##0.00") & _
                            "  **** Outstanding Balance: " & _
                             Format(Custds.Tables("CUSTOMER").Rows(I).Item("BALANCE"), "$##,###,##0.00"), _
                            MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Credit Limit Check")
                        End If
                    End If

                    ChkAcct.Checked = True

                    'Fill up data
                    UpdateCustData("CUSTOMER", Cust_Code.ToString, False)

                    ChkAcct.Checked = True

                Next

                Custds.Dispose()

                ' No matching row means the code is unknown. The memory of it and the box are both
                ' cleared, so the user must enter or pick a valid code.
                If lCustomer = False Then
                    MsgBox("Customer Code NOT on File. For Account Customer - Press F5 or Double Click to Add New Customer!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Customer Code Validation")

                    cOldCustCode = ""
                    TxtCust_Id.Clear()
                End If
            Else
                'If cust is not new and is the same - chkaccount remain the same
                ChkAcct.Checked = True
            End If

            ' TxtContact is disabled whenever the box holds any text, including a code that was
            ' just rejected and cleared above.
            TxtContact.Enabled = False
        Else
            'Cust Code is blank 
            TxtContact.Enabled = True
            ' This is the same ADD-mode account and PST defaulting as in the phone handler.
            If TxtCust_Id.Text.ToString.Trim.Length = 0 And cMode = "ADD" Then
                ChkAcct.Checked = False
                If Not SysFunc.RetIsItUS() Then ChkChgPst.Checked = True
            End If

            ' The fields are cleared only when a customer had been loaded. cOldCustCode is not
            ' reset here, so later blank validations clear them again.
            If cOldCustCode.ToString.Trim.Length > 0 Then
                'CLEAR CUSTOMER INFO
                TxtCompany.Text = ""
                TxtComp2.Text = ""
                TxtContact.Text = ""
                TxtAddr1.Text = ""
                TxtAddr2.Text = ""
                TxtCity.Text = ""
                TxtPostalCode.Text = ""
                TxtProvince.Text = ""
                TdbPhone.Value = ""
            End If

        End If

    End Sub

    Private Sub TxtPlateNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPlateNo.DoubleClick
        LookTruck("PLATENO", TxtPlateNo.Text.ToString)
    End Sub

    Private Sub TxtPlateNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                                                                                    Handles TxtPlateNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("PLATENO", TxtPlateNo.Text.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Looks up the customer's vehicle by plate together with the other identifier fields, and
    ''' loads it when found. Without a customer code in ADD mode, it instead tries a vehicle from
    ''' invoices, once, while lUpdateInvData is False.
    ''' </summary>
    Private Sub TxtPlateNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                                                                        Handles TxtPlateNo.Validating
        Dim sPlate_No As String = TxtPlateNo.Text.ToString.Trim
        Dim sCust_Code As String = TxtCust_Id.Text.ToString.Trim

        If sCust_Code.ToString.Length > 0 Then
            sCust_Code = SysFunc.FillInSpace(sCust_Code.ToString, 20)
        End If

        If sPlate_No.ToString.Length > 0 Then
            ' Only the plate passes through FillInSpace, with width 15. The VIN, registration,
            ' six-id and unit fields are passed to the lookup as raw text.
            sPlate_No = SysFunc.FillInSpace(sPlate_No.ToString, 15)

            If sCust_Code.ToString.Trim.Length > 0 Then
                nTruckId = _
                 DBFOpen.ValidateCustomerVehicle(sCust_Code.ToString, TxtVeh_Id.Text.ToString, sPlate_No.ToString, TxtRegNo.Text.ToString, _
                                                 TxtSixId.Text.ToString, TxtUnitNo.Text.ToString)

                ' A zero result leaves the form unchanged but still sets the shared nTruckId to 0,
                ' which UpdateTruckData later recomputes anyway.
                If nTruckId > 0 Then
                    UpdateTruckInfo(nTruckId)
                End If
            Else
                ' Without a customer there is no customer vehicle, so nTruckId is cleared.
                nTruckId = 0
                If cMode = "ADD" Then
                    ' lUpdateInvData is set on the first invoice match. After that, no identifier
                    ' field loads invoice vehicle data again.
                    If Not lUpdateInvData Then
                        Dim nTId As Long = _
                                        DBFOpen.ValidateCustomerInvoiceVehicle("", sPlate_No.ToString, "", "")

                        If nTId > 0 Then
                            lUpdateInvData = True
                            UpdateInvTruckInfo(nTId)
                        End If
                    End If
                End If
            End If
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

    ''' <summary>
    ''' Behaves like the plate handler but keys on the registration number, padded to width 15. The
    ''' registration goes in the fourth lookup slot and the third invoice slot.
    ''' </summary>
    Private Sub TxtRegNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtRegNo.Validating
        Dim sRegNo As String = TxtRegNo.Text.ToString.Trim
        Dim sCust_Code As String = TxtCust_Id.Text.ToString.Trim

        If sCust_Code.ToString.Length > 0 Then
            sCust_Code = SysFunc.FillInSpace(sCust_Code.ToString, 20)
        End If

        If sRegNo.ToString.Length > 0 Then
            sRegNo = SysFunc.FillInSpace(sRegNo.ToString, 15)

            If sCust_Code.ToString.Trim.Length > 0 Then
                nTruckId = _
                 DBFOpen.ValidateCustomerVehicle(sCust_Code.ToString, TxtVeh_Id.Text.ToString, TxtPlateNo.Text.ToString, sRegNo.ToString, _
                                                 TxtSixId.Text.ToString, TxtUnitNo.Text.ToString)

                If nTruckId > 0 Then
                    UpdateTruckInfo(nTruckId)
                End If
            Else
                nTruckId = 0
                If cMode = "ADD" Then
                    If Not lUpdateInvData Then
                        Dim nTId As Long = _
                                        DBFOpen.ValidateCustomerInvoiceVehicle("", "", sRegNo.ToString, "")

                        If nTId > 0 Then
                            lUpdateInvData = True
                            UpdateInvTruckInfo(nTId)
                        End If
                    End If
                End If
            End If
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

    ''' <summary>
    ''' Behaves like the plate handler, using the six-id padded to width 8. It is placed in the
    ''' fifth customer lookup slot and the fourth invoice lookup slot.
    ''' </summary>
    Private Sub TxtSixId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                                                                        Handles TxtSixId.Validating
        Dim sSixId As String = TxtSixId.Text.ToString.Trim
        Dim sCust_Code As String = TxtCust_Id.Text.ToString.Trim

        If sCust_Code.ToString.Length > 0 Then
            sCust_Code = SysFunc.FillInSpace(sCust_Code.ToString, 20)
        End If

        If sSixId.ToString.Trim.Length > 0 Then
            sSixId = SysFunc.FillInSpace(sSixId.ToString, 8)

            If sCust_Code.ToString.Trim.Length > 0 Then
                nTruckId = _
                 DBFOpen.ValidateCustomerVehicle(sCust_Code.ToString, TxtVeh_Id.Text.ToString, TxtPlateNo.Text.ToString, TxtRegNo.Text.ToString, _
                                                 sSixId.ToString, TxtUnitNo.Text.ToString)

                If nTruckId > 0 Then
                    UpdateTruckInfo(nTruckId)
                End If
            Else
                nTruckId = 0
                If cMode = "ADD" Then
                    If Not lUpdateInvData Then
                        Dim nTId As Long = _
                                        DBFOpen.ValidateCustomerInvoiceVehicle("", "", "", sSixId.ToString)

                        If nTId > 0 Then
                            lUpdateInvData = True
                            UpdateInvTruckInfo(nTId)
                        End If
                    End If
                End If
            End If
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

    ''' <summary>
    ''' Unlike the other identifier fields, the unit number, padded to width 15, has no invoice
    ''' fallback and leaves nTruckId untouched when no customer code is entered.
    ''' </summary>
    Private Sub TxtUnitNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                                                                    Handles TxtUnitNo.Validating
        Dim sUnitNo As String = TxtUnitNo.Text.ToString.Trim
        Dim sCust_Code As String = TxtCust_Id.Text.ToString.Trim

        If sCust_Code.ToString.Length > 0 Then
            sCust_Code = SysFunc.FillInSpace(sCust_Code.ToString, 20)
        End If

        If sUnitNo.ToString.Trim.Length > 0 Then
            sUnitNo = SysFunc.FillInSpace(sUnitNo.ToString, 15)

            If sCust_Code.ToString.Trim.Length > 0 Then
                nTruckId = _
                 DBFOpen.ValidateCustomerVehicle(sCust_Code.ToString, TxtVeh_Id.Text.ToString, TxtPlateNo.Text.ToString, TxtRegNo.Text.ToString, TxtSixId.Text.ToString, sUnitNo.ToString)

                If nTruckId > 0 Then
                    UpdateTruckInfo(nTruckId)
                End If
            End If
        End If

    End Sub
    Private Sub TxtVeh_Id_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtVeh_Id.DoubleClick
        LookTruck("VEH_ID", TxtVeh_Id.Text.ToString)
    End Sub

    Private Sub TxtVeh_Id_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                                                                                    Handles TxtVeh_Id.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("VEH_ID", TxtVeh_Id.Text.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Derives TxtSixId from the tail of the VIN, then looks up the customer vehicle by VIN alone.
    ''' With no customer in ADD mode, the invoice fallback runs instead.
    ''' </summary>
    Private Sub TxtVeh_Id_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                                                                        Handles TxtVeh_Id.Validating
        'Vechicle Identification No (VIN) standard is 17 digits, max Sterling is 18, that's why text box is 20
        '*******************************************************************************************************
        Dim sVin As String = TxtVeh_Id.Text.ToString.Trim
        Dim sMake As String = C1CMake.Text.ToString.ToUpper

        ' A 17-character VIN ending in AB123456 gives AB123456 when the make contains FORD or
        ' STERLING, and 123456 for other makes. The match is case-insensitive.
        If sVin.ToString.Length > 8 Then
            'Computer or program will be looking for a certain number of characters. Typically looks for 6 characters, but for FORD and Sterling we going to go 8
            If InStr(sMake, "FORD", CompareMethod.Text) > 0 Or InStr(sMake, "STERLING", CompareMethod.Text) > 0 Then
                TxtSixId.Text = sVin.ToString.Substring(sVin.ToString.Length - 8)
            Else
                TxtSixId.Text = sVin.ToString.Substring(sVin.ToString.Length - 6)
            End If

        Else
            ' A VIN of 8 or fewer characters is copied whole, so an 8-character entry keeps all 8
            ' characters even for other makes. Setting TxtSixId here does not raise its Validating
            ' event.
            TxtSixId.Text = sVin.ToString
        End If

        Dim sCust_Code As String = TxtCust_Id.Text.ToString.Trim

        If sCust_Code.ToString.Trim.Length > 0 Then
            sCust_Code = SysFunc.FillInSpace(sCust_Code.ToString, 20)
        End If

        If sVin.ToString.Trim.Length > 0 Then
            sVin = SysFunc.FillInSpace(sVin.ToString, 20)

            If sCust_Code.ToString.Trim.Length > 0 Then
                ' Only the padded VIN, width 20, is passed to the lookup. The plate, registration,
                ' six-id and unit slots are left empty, unlike the other identifier handlers.
                nTruckId = _
                DBFOpen.ValidateCustomerVehicle(sCust_Code.ToString, sVin.ToString, "", "", "", "")

                If nTruckId > 0 Then
                    UpdateTruckInfo(nTruckId)
                End If
            Else
                nTruckId = 0
                If cMode = "ADD" Then
                    If Not lUpdateInvData Then
                        ' The VIN takes the first invoice lookup slot.
                        Dim nTId As Long = _
                                        DBFOpen.ValidateCustomerInvoiceVehicle(sVin.ToString, "", "", "")

                        If nTId > 0 Then
                            lUpdateInvData = True
                            UpdateInvTruckInfo(nTId)
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Keeps the order date filled and within a window around today. A blank date becomes the
    ''' current time. A date earlier than 90 days before now, or later than 15 days after now, is
    ''' kept only if the user answers Yes.
    ''' </summary>
    Private Sub C1DOrdDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                                                                            Handles C1DOrdDate.Validating
        Dim dDate As DateTime

        If C1DOrdDate.ValueIsDbNull Then
            'orddate is required file
            C1DOrdDate.Value = Now()
            Exit Sub
        Else
            dDate = CDate(C1DOrdDate.Value)
        End If

        ' Now includes the time of day. For example, a date exactly 90 days back at an earlier
        ' hour than now already counts as too old.
        If dDate < DateAdd(DateInterval.Day, -90, Now()) Then
            If MsgBox("Work Order Date more then 90 days old. Proceed?", MsgBoxStyle.YesNo, _
                                "Work Order Date Validation") = MsgBoxResult.No Then
                C1DOrdDate.Value = Now()
            End If
        End If

        ' dDate still holds the value entered. A date reset by the first check was in the past, so
        ' it cannot also trigger this one.
        If dDate > DateAdd(DateInterval.Day, 15, Now()) Then
            If MsgBox("Work Order Date more then 15 days from current date. Proceed?", MsgBoxStyle.YesNo, _
                                "Work Order Date Validation") = MsgBoxResult.No Then
                C1DOrdDate.Value = Now()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes TxtSixId from the VIN with the same 6- or 8-character rule as
    ''' TxtVeh_Id_Validating, so changing the make after entering a VIN updates it. No vehicle
    ''' lookup is done here.
    ''' </summary>
    Private Sub C1CMake_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                                                            Handles C1CMake.Validating
        'Vechicle Identification No (VIN) standard is 17 digits, max Sterling is 18, that's why text box is 20
        '*******************************************************************************************************
        Dim sVin As String = TxtVeh_Id.Text.ToString.Trim
        Dim sMake As String = C1CMake.Text.ToString.ToUpper

        If sVin.ToString.Length > 8 Then
            'Computer or program will be looking for a certain number of characters. Typically looks for 6 characters, but for FORD and Sterling we going to go 8
            If InStr(sMake, "FORD", CompareMethod.Text) > 0 Or InStr(sMake, "STERLING", CompareMethod.Text) > 0 Then
                TxtSixId.Text = sVin.ToString.Substring(sVin.ToString.Length - 8)
            Else
                TxtSixId.Text = sVin.ToString.Substring(sVin.ToString.Length - 6)
            End If
        Else
            TxtSixId.Text = sVin.ToString
        End If
    End Sub

    Private Sub TxtCompany_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCompany.Validating
        ' For a new order without a customer code, leaving the company field ticks ChkChgPst
        ' outside the US case. It never unticks the box.
        If TxtCust_Id.Text.ToString.Trim.Length = 0 And cMode = "ADD" Then
            If Not SysFunc.RetIsItUS() Then ChkChgPst.Checked = True
        End If
    End Sub

    Private Sub BtnMake_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnMake.Click
        ' Make maintenance opens only when the user has write access to table maintenance.
        If SysFunc.ScrAccess(SysVar.TABLEDATA_MAINTENANCE, "W") Then
            Dim sData As String = ""

            ' The current make is passed to FrmTrMake only when an item is selected. Typed text
            ' that matches no item is not passed.
            If C1CMake.SelectedIndex >= 0 Then
                sData = C1CMake.Text.ToString.Trim
            End If

            Dim NewFrm As New FrmTrMake(sData.ToString)

            ' On OK the make list is reloaded first, so that a new or renamed make can be found.
            ' SysVar.iStrData is then selected when non-blank, otherwise the make that was current
            ' before.
            If NewFrm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                LoadMakeList()
                ' Each value passes through FillInSpace with width 20 and is trimmed again before
                ' the exact search in the list.
                If SysVar.iStrData.ToString.Trim.Length > 0 Then
                    SysVar.iStrData = SysFunc.FillInSpace(SysVar.iStrData.ToString, 20)
                    C1CMake.SelectedIndex = C1CMake.FindStringExact(SysVar.iStrData.ToString.Trim)
                Else
                    If sData.ToString.Trim.Length > 0 Then
                        sData = SysFunc.FillInSpace(sData.ToString, 20)
                        C1CMake.SelectedIndex = C1CMake.FindStringExact(sData.ToString.Trim)
                    End If
                End If
            End If

            NewFrm.Dispose()
            C1CMake.Focus()
        End If
    End Sub


    Private Sub C1DIns_From_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DIns_From.KeyPress
        ' Enter is consumed and sent on as Tab, so it moves to the next control like Tab and runs
        ' that field's Validating. The other date KeyPress handlers below do the same.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub C1DInspection_Date_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DInspection_Date.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub C1DInsTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DInsTo.KeyPress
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

    Private Sub C1DOrdDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DOrdDate.KeyPress
        ' Here the simulated Tab also runs C1DOrdDate_Validating when focus leaves the order date.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub C1DPickupDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles C1DPickupDate.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub C1DInsTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
                                                                                            Handles C1DInsTo.Validating
        ' The check runs only when both insurance dates are filled.
        If C1DInsTo.ValueIsDbNull = False And C1DIns_From.ValueIsDbNull = False Then
            ' Only calendar days are compared, so equal days pass. A From day later than the To
            ' day clears both dates, and the user must enter them again.
            If CDate(C1DIns_From.Value).Date > CDate(C1DInsTo.Value).Date Then
                MsgBox("Error in Insurance From and To Date", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Insurance From and To Date Validation")
                C1DIns_From.Clear()
                C1DInsTo.Clear()
            End If
        End If
    End Sub

End Class
