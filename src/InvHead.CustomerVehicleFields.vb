' Keeps the invoice form's customer and vehicle fields in step with the CUSTOMER, CASHCUST and
' TRUCK tables. Field Validating handlers look up a record when a value is entered, and F5 or a
' double click opens a lookup instead. UpdateTruckData writes the vehicle fields back and links
' the current invoice row to that truck. The phone and customer-code handlers share cOldPhone and
' cOldCustCode to skip repeat lookups, while the vehicle handlers share nTruckId and
' lUpdateInvData with UpdateTruckData and the rest of the form. Option Compare Text makes the =
' and <> string comparisons here case-insensitive, so cMode = "ADD" also matches "add".
Option Compare Text

Partial Public Class InvHead
    Inherits System.Windows.Forms.Form

#Region "Update Truck Table Info"
    ''' <summary>
    ''' Saves the vehicle fields to TRUCK and then stores the resulting nTruckId in the TruckId of
    ''' the current invoice row. It inserts a row when no matching truck is found and otherwise
    ''' locks and overwrites the existing one. Nothing is written unless both the customer code and
    ''' the vehicle id are filled in.
    ''' </summary>
    Private Sub UpdateTruckData()
        Dim cCustCode, cVeh_Id As String

        ' Both keys are upper-cased and trimmed for the lookup, while the Cust_Id and Veh_Id
        ' values written to the record later are only trimmed.
        cCustCode = UCase(Me.TxtCust_Id.Text.ToString.Trim)
        cVeh_Id = UCase(Me.TxtVeh_Id.Text.ToString.Trim)

        If cCustCode.ToString.Trim.Length <= 0 Then Exit Sub

        ' The code goes through SysFunc.FillInSpace at width 20, the same width the field handlers
        ' use for customer codes, before it reaches DBFOpen.ValidateCustomerVehicle.
        cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)

        If cVeh_Id.ToString.Trim.Length <= 0 Then Exit Sub

        cVeh_Id = SysFunc.FillInSpace(cVeh_Id.ToString, 20)

        ' Only customer code and vehicle id are passed; plate, registration, six id and unit
        ' number go in as empty strings.
        nTruckId = DBFOpen.ValidateCustomerVehicle(cCustCode.ToString, cVeh_Id.ToString, "", "", "", "")

        Dim lAddRecord As Boolean
        Dim nTruckId1 As Int64

        ' The table handle is closed and disposed on every exit path below, including each early
        ' Exit Sub.
        Dim TTruckTable As VistaDB.DDA.IVistaDBTable = DBFOpen.OpenOneFile("TRUCK")

        ' An nTruckId of 0, or one with no row under the TRUCK_TRUCKID index, both lead to a new
        ' record; only a found id is updated in place.
        If nTruckId = 0 Then
            lAddRecord = True
        Else
            If TTruckTable.Find("TRUCKID:" & nTruckId, "TRUCK_TRUCKID", False, False) Then
                lAddRecord = False
            Else
                lAddRecord = True
            End If
        End If

        If lAddRecord Then
            ' The new id comes from SysFunc.ReturnNextInt64Id on TRUCK.TRUCKID and replaces
            ' nTruckId, so the invoice link written below points at the inserted row.
            nTruckId1 = SysFunc.ReturnNextInt64Id("TRUCK", "TRUCKID")
            TTruckTable.Insert()
            TTruckTable.PutInt64("TruckId", nTruckId1)
            TTruckTable.PutString("Cust_Id", Me.TxtCust_Id.Text.ToString.Trim)
            nTruckId = nTruckId1
        Else
            ' The row is searched again to position the table on it before LockRecord. When the
            ' lock is refused, or the row is not found here, the user is told the record is locked
            ' and nothing is saved.
            If TTruckTable.Find("TRUCKID:" & nTruckId, "TRUCK_TRUCKID", False, False) Then
                If DBFOpen.LockRecord(TTruckTable, "Customer Vehicle record") = False Then
                    MsgBox("Customer Vehicle Record Locked by another.  Cannot Save record.", _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Save Changes to Customer Vehicle Record")
                    TTruckTable.Close()
                    TTruckTable.Dispose()
                    Exit Sub
                End If
            Else
                MsgBox("Customer Vehicle Record Locked by another.  Cannot Save record.", _
                       MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Save Changes to Customer Vehicle Record")
                TTruckTable.Close()
                TTruckTable.Dispose()
                Exit Sub
            End If
        End If

        ' InvDate falls back to the current time when its control is empty, whereas the four dates
        ' below are written as null.
        If C1DInvDate.ValueIsDbNull = False Then
            TTruckTable.PutDateTime("InvDate", C1DInvDate.Value)
        Else
            TTruckTable.PutDateTime("InvDate", Now)
        End If

        TTruckTable.PutString("PlateNo", Me.TxtPlateNo.Text.ToString.Trim)
        TTruckTable.PutString("Make", Me.C1CMake.Text.ToString.Trim)
        TTruckTable.PutString("Model", Me.TxtModel.Text.ToString)
        TTruckTable.PutString("UnitNo", Me.TxtUnitNo.Text.ToString.Trim)
        TTruckTable.PutString("Veh_Id", Me.TxtVeh_Id.Text.ToString.Trim)
        TTruckTable.PutString("SixId", Me.TxtSixId.Text.ToString.Trim)
        TTruckTable.PutString("RegNo", Me.TxtRegNo.Text.ToString.Trim)
        TTruckTable.PutString("Decal", Me.TxtDecal.Text.ToString.Trim)
        TTruckTable.PutString("EngineSerial", Me.TxtEngineSerial.Text.ToString.Trim)
        TTruckTable.PutString("BodyStyle", Me.TxtBodyStyle.Text.ToString.Trim)

        TTruckTable.PutInt32("ModelYear", Me.C1NYear.Value)
        TTruckTable.PutDouble("Mileage", Me.C1NMileage.Value)
        TTruckTable.PutDouble("MileageDue", Me.C1NMileageDue.Value)
        TTruckTable.PutDouble("Hours", Me.C1NHours.Value)
        TTruckTable.PutDouble("HoursDue", Me.C1NHoursDue.Value)
        TTruckTable.PutString("KmMp", Me.CmbKmMp.Text.ToString.Trim)
        TTruckTable.PutString("KmMpDue", Me.CmbKmMpDue.Text.ToString.Trim)

        If C1DMVDate.ValueIsDbNull = False Then
            TTruckTable.PutDateTime("MvDate", Me.C1DMVDate.Value)
        Else
            TTruckTable.PutNull("MvDate")
        End If

        If Me.C1DServiceDue.ValueIsDbNull = False Then
            TTruckTable.PutDateTime("ServiceDue", Me.C1DServiceDue.Value)
        Else
            TTruckTable.PutNull("ServiceDue")
        End If

        If C1DInsTo.ValueIsDbNull = False Then
            TTruckTable.PutDateTime("InsTo", Me.C1DInsTo.Value)
        Else
            TTruckTable.PutNull("InsTo")
        End If

        If C1DIns_From.ValueIsDbNull = False Then
            TTruckTable.PutDateTime("Ins_From", Me.C1DIns_From.Value)
        Else
            TTruckTable.PutNull("Ins_From")
        End If

        TTruckTable.PutString("Ins_Policy", Me.TxtIns_Policy.Text.ToString.Trim)
        ' UserId and ChgDate record who saved the row and when, on both insert and update.
        TTruckTable.PutString("UserId", iUserId.ToString.Trim)
        TTruckTable.PutDateTime("ChgDate", Now)

        ' Post commits the truck row before the invoice is touched, so a failure in the invoice
        ' steps below leaves the truck row saved but not linked to the invoice.
        TTruckTable.Post()
        TTruckTable.Unlock(TTruckTable.CurrentRow.RowId)

        ' The invoice row is found by nInvNo through the form-level TInvoiceTable, which stays
        ' open; only the truck table is closed on these exits.
        If TInvoiceTable.Find("INVOICE:" & nInvNo, "INVOICE_INVOICE", False, False) = False Then
            MsgBox("Invoice Header Record Locked by another.  Cannot Save record.", _
                   MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Save Invoice Header Record")
            TTruckTable.Close()
            TTruckTable.Dispose()
            Exit Sub
        End If

        If DBFOpen.LockRecord(TInvoiceTable, "Invoice Header Record") = False Then
            MsgBox("Invoice Header Record Locked by another.  Cannot Save record.", _
                   MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Save Invoice Header Record")
            TTruckTable.Close()
            TTruckTable.Dispose()
            Exit Sub
        End If

        ' Only TruckId changes on the invoice row, and it is posted and unlocked straight away.
        TInvoiceTable.PutInt64("TruckId", nTruckId)
        TInvoiceTable.Post()
        TInvoiceTable.Unlock(TInvoiceTable.CurrentRow.RowId)

        TTruckTable.Close()
        TTruckTable.Dispose()
    End Sub
#End Region
#Region "Customer Telephone Number"
    Private Sub TdbPhone_DoubleClick(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles TdbPhone.DoubleClick
        LookCustPhone()
    End Sub
    ''' <summary>
    ''' When the phone control holds exactly three characters, the caret moves past them. For
    ''' example, a value of "123" puts SelectionStart at 4, so typing continues after those
    ''' characters.
    ''' </summary>
    Private Sub TdbPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TdbPhone.GotFocus
        If Me.TdbPhone.Value.ToString.Trim.Length = 3 Then
            Me.TdbPhone.SelectionStart = Me.TdbPhone.Value.ToString.Trim.Length + 1
        End If
    End Sub
    Private Sub TdbPhone_KeyDown(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyEventArgs) Handles TdbPhone.KeyDown
        ' F5 is marked handled so the key goes no further, then the same phone lookup opens as on
        ' a double click.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustPhone()
        End If
    End Sub
    ''' <summary>
    ''' Looks the entered phone up in CUSTOMER, then in CASHCUST, and loads the matched customer
    ''' into the form. It marks the sale as an account sale only when a CUSTOMER row matches.
    ''' </summary>
    Private Sub TdbPhone_Validating(ByVal sender As Object, _
                                    ByVal e As System.ComponentModel.CancelEventArgs) Handles TdbPhone.Validating
        Dim cPhoneNo As String
        Dim cCust_Id As String

        ' lAddErr and the account check box are reset on every validation. The box is set again
        ' only when a CUSTOMER row matches or the phone is unchanged.
        cPhoneNo = Me.TdbPhone.Value.ToString.Trim
        lAddErr = False
        Me.ChkAcct.Checked = False

        ' Three characters or fewer count as no phone entered, and the else branch below only sets
        ' up a non-account sale.
        If cPhoneNo.ToString.Length > 3 Then
            ' An unchanged number skips the query and the customer reload, marks the sale as an
            ' account sale and sends focus to the plate field.
            If cOldPhone.ToString = cPhoneNo.ToString Then
                ChkAcct.Checked = True
                Me.TxtPlateNo.Focus()
                Exit Sub
            End If

            ' cOldPhone is stored before the lookup and cleared below when no account customer
            ' matches, so such a number is looked up again on its next validation.
            cOldPhone = cPhoneNo.ToString

            ' Shorter numbers pass through SysFunc.FillInSpace at width 14 before they become the
            ' @PHONE parameter; numbers of 14 characters or more are passed as typed.
            If cPhoneNo.ToString.Trim.Length < 14 Then
                cPhoneNo = SysFunc.FillInSpace(cPhoneNo.ToString, 14)
            End If

            Dim lOk As Boolean
            Dim nNoRecords, II As Int32
            Dim RDSet As New DataSet
            Dim cQuery As String
            Dim cPhoneNumber As Boolean

            lOk = True
            cPhoneNumber = False
            cQuery = "SELECT CUST_ID, PHONE, CRLIMIT, BALANCE " & _
                     "FROM CUSTOMER " & _
                     "WHERE PHONE = @PHONE"

            ' The query is repeated until Fill succeeds, and each failure shows its message before
            ' the next try. Choosing Cancel on that message ends the validation.
            Do While lOk
                Try
                    Dim TCEFetch As New VistaDB.Provider.VistaDBDataAdapter

                    TCEFetch.SelectCommand = New VistaDB.Provider.VistaDBCommand(cQuery.ToString, SysVar.TConn)
                    TCEFetch.SelectCommand.Parameters.AddWithValue("@PHONE", cPhoneNo.ToString)
                    TCEFetch.Fill(RDSet, "CUSTOMER")
                    lOk = False
                    TCEFetch.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        cOldPhone = ""
                        RDSet.Dispose()
                        Exit Sub
                    End If
                End Try
            Loop

            cCust_Id = ""
            ' With no matching rows, Count - 1 is -1, so the loop body never runs and cPhoneNumber
            ' stays False. With two rows sharing the number, II runs 0 then 1, and TxtCust_Id ends
            ' up holding the second row's CUST_ID.
            nNoRecords = RDSet.Tables("CUSTOMER").Rows.Count - 1
            For II = 0 To nNoRecords
                cPhoneNumber = True
                ' The credit warning shows only when a limit is set and the balance exceeds it.
                ' CRLIMIT 500 with BALANCE 650 warns, while CRLIMIT 0 never warns whatever the
                ' balance. The warning does not stop the validation.
                If RDSet.Tables("CUSTOMER").Rows(II).Item("CRLIMIT") > 0 Then
                    If RDSet.Tables("CUSTOMER").Rows(II).Item("CRLIMIT") < RDSet.Tables("CUSTOMER").Rows(II).Item("BALANCE") Then
                        MsgBox("Customer Outstanding balance more than Credit Limit!" & _
                               " Credit Limit: " & Format(RDSet.Tables("CUSTOMER").Rows(II).Item("CRLIMIT"), "$##,###,##0.00") & _
                               "  **** Outstanding Balance: " & Format(RDSet.Tables("CUSTOMER").Rows(II).Item("BALANCE"), "$##,###,##0.00"), _
                               MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Credit Limit Check")
                    End If
                End If
                Me.ChkAcct.Checked = True
                cCust_Id = RDSet.Tables("CUSTOMER").Rows(II).Item("CUST_ID").ToString.Trim
                Me.TxtCust_Id.Text = cCust_Id.ToString.Trim
                Me.ChkAcct.Checked = True
            Next
            RDSet.Dispose()

            If cPhoneNumber Then
                ' UpdateCustData runs only when the matched code differs from cOldCustCode, which
                ' is then updated, so revalidating to the same customer does not reload the form.
                If cCust_Id.ToString.Trim = cOldCustCode.ToString.Trim Then
                Else
                    cOldCustCode = cCust_Id.ToString
                    UpdateCustData("CUSTOMER", cCust_Id.ToString, False)
                End If
            Else
                cOldPhone = ""
                ' A cash customer is searched by phone; when found, its data is loaded through
                ' UpdateCustData with the padded phone as key.
                If DBFOpen.CheckIfRecordExists("CASHCUST", "PHONE", "", "", cPhoneNo.ToString, "", "") Then
                    UpdateCustData("CASHCUST", cPhoneNo.ToString, False)
                    ' In ADD mode with no customer code, the sale stays a non-account one, and
                    ' ChkChgPst is checked whenever RetIsItUS returns False.
                    If Me.TxtCust_Id.Text.ToString.Trim.Length = 0 And cMode = "ADD" Then
                        Me.ChkAcct.Checked = False
                        If RetIsItUS() = False Then
                            Me.ChkChgPst.Checked = True
                        End If
                    End If
                Else
                    MsgBox("Customer Telephone Number NOT on File. For Account Customer - Press F5 or Double Click to Add New Customer!", _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Customer Telephone Number Validation")
                End If
                ' Focus goes to the customer code field whether or not a cash customer was found.
                Me.TxtCust_Id.Focus()
            End If
        Else
            ' Same ADD-mode set-up as the no-match path above, applied to a phone of three
            ' characters or fewer.
            If Me.TxtCust_Id.Text.ToString.Trim.Length = 0 And cMode = "ADD" Then
                Me.ChkAcct.Checked = False
                If RetIsItUS() = False Then
                    Me.ChkChgPst.Checked = True
                End If
            End If
            Me.TxtCust_Id.Focus()
        End If
    End Sub
#End Region
#Region "Customer Code"
    Private Sub TxtCust_Id_DoubleClick(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles TxtCust_Id.DoubleClick
        LookCustId()
    End Sub
    Private Sub TxtCust_Id_KeyDown(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Id.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustId()
        End If
    End Sub
    ''' <summary>
    ''' Looks the typed code up in CUSTOMER and loads it with UpdateCustData, warning about the
    ''' credit limit and open work orders. An empty code instead turns the form into a non-account
    ''' sale.
    ''' </summary>
    Private Sub TxtCust_Id_Validating(ByVal sender As Object, _
                                    ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Id.Validating
        Dim cCust_Id As String

        cCust_Id = Me.TxtCust_Id.Text.ToString.Trim
        lAddErr = False
        Me.ChkAcct.Checked = False

        If cCust_Id.ToString.Length > 0 Then
            ' A code equal to cOldCustCode is looked up again only in ADD mode. In other modes the
            ' form is left as loaded and the sale is marked as an account sale.
            If cOldCustCode.ToString.Trim <> cCust_Id.ToString.Trim Or cMode = "ADD" Then
                ' cOldCustCode is set before the query, so a cancelled query or an unknown code
                ' must clear it again, as both exits below do.
                cOldCustCode = cCust_Id.ToString

                ' Width 20 matches the customer key width used in UpdateTruckData and the vehicle
                ' handlers.
                cCust_Id = SysFunc.FillInSpace(cCust_Id.ToString, 20)

                Dim lOk As Boolean
                Dim nNoRecords, II As Int32
                Dim RDSet As New DataSet
                Dim cQuery As String
                Dim cPhoneNumber As Boolean

                lOk = True
                cPhoneNumber = False
                cQuery = "SELECT CUST_ID,  CRLIMIT, BALANCE " & _
                         "FROM CUSTOMER WHERE CUST_ID = @CUST_ID"

                Do While lOk
                    Try
                        Dim TCEFetch As New VistaDB.Provider.VistaDBDataAdapter

                        TCEFetch.SelectCommand = New VistaDB.Provider.VistaDBCommand(cQuery.ToString, SysVar.TConn)
                        TCEFetch.SelectCommand.Parameters.AddWithValue("@CUST_ID", cCust_Id.ToString)
                        TCEFetch.Fill(RDSet, "CUSTOMER")
                        lOk = False
                        TCEFetch.Dispose()
                    Catch ex As Exception
                        If MsgBox(ex.Message, MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                            cOldCustCode = ""
                            RDSet.Dispose()
                            Exit Sub
                        End If
                    End Try
                Loop

                ' Zero rows leave the loop unrun and lead to the not-on-file message. Each
                ' matching row repeats the credit check, the customer reload and the focus move.
                nNoRecords = RDSet.Tables("CUSTOMER").Rows.Count - 1
                For II = 0 To nNoRecords
                    cPhoneNumber = True
                    If RDSet.Tables("CUSTOMER").Rows(II).Item("CRLIMIT") > 0 Then
                        If RDSet.Tables("CUSTOMER").Rows(II).Item("CRLIMIT") < RDSet.Tables("CUSTOMER").Rows(II).Item("BALANCE") Then
                            MsgBox("Customer Outstanding balance more than Credit Limit!" & _
                                   " Credit Limit: " & Format(RDSet.Tables("CUSTOMER").Rows(II).Item("CRLIMIT"), "$##,###,##0.00") & _
                                   "  **** Outstanding Balance: " & Format(RDSet.Tables("CUSTOMER").Rows(II).Item("BALANCE"), "$##,###,##0.00"), _
                                   MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Credit Limit Check")
                        End If
                    End If
                    Me.ChkAcct.Checked = True
                    ' Unlike the phone handler, this passes the padded code, not the row's trimmed
                    ' CUST_ID, to UpdateCustData.
                    UpdateCustData("CUSTOMER", cCust_Id.ToString, False)
                    Me.ChkAcct.Checked = True
                    ' The open work order notice appears only when RetIsItUS returns False and
                    ' DBFOpen.CheckIfCustomerWOExists reports one; it is informational and blocks
                    ' nothing.
                    If RetIsItUS() = False Then
                        If DBFOpen.CheckIfCustomerWOExists(cCust_Id.ToString) Then
                            MsgBox("Open Work Orders on file for Customer Selected.", _
                                   MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Open Work Orders On file")
                        End If
                    End If
                    Me.TxtPlateNo.Focus()
                Next
                RDSet.Dispose()

                If cPhoneNumber Then
                Else
                    MsgBox("Customer Code NOT on File. For Account Customer - Press F5 or Double Click to Add New Customer!", _
                           MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Customer Code Validation")
                    ' An unknown code is cleared from the field and from cOldCustCode.
                    cOldCustCode = ""
                    Me.TxtCust_Id.Clear()
                End If
            Else
                Me.ChkAcct.Checked = True
                Me.TxtContact.Enabled = False
                Me.TxtPlateNo.Focus()
            End If
            ' Any non-empty code, matched or not, leaves the contact field disabled; it is enabled
            ' again only when the code is emptied.
            Me.TxtContact.Enabled = False
        Else
            ' An empty code makes the sale a non-account one; in ADD mode ChkChgPst is also
            ' checked when RetIsItUS returns False.
            Me.ChkAcct.Checked = False
            Me.TxtContact.Enabled = True
            If Me.TxtCust_Id.Text.ToString.Trim.Length = 0 And cMode = "ADD" Then
                Me.ChkAcct.Checked = False
                If RetIsItUS() = False Then
                    Me.ChkChgPst.Checked = True
                End If
            End If

            ' The customer fields, phone included, are blanked only when a code was loaded before,
            ' as shown by a non-empty cOldCustCode. cOldCustCode itself is not cleared here.
            If Me.cOldCustCode.ToString.Trim.Length > 0 Then
                Me.TxtCompany.Text = ""
                Me.TxtComp2.Text = ""
                Me.TxtContact.Text = ""
                Me.TxtAddr1.Text = ""
                Me.TxtAddr2.Text = ""
                Me.TxtCity.Text = ""
                Me.TxtPostalCode.Text = ""
                Me.TxtProvince.Text = ""
                Me.TdbPhone.Value = ""
            End If
            Me.TxtCompany.Focus()
        End If
    End Sub
#End Region
#Region "Truck License Plate Number"
    Private Sub TxtPlateNo_DoubleClick(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles TxtPlateNo.DoubleClick
        LookTruck("PLATENO", Me.TxtPlateNo.Text.ToString)
    End Sub
    Private Sub TxtPlateNo_KeyDown(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPlateNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("PLATENO", Me.TxtPlateNo.Text.ToString)
        End If
    End Sub
    ''' <summary>
    ''' With a customer code, looks for that customer's truck using the padded plate plus the other
    ''' vehicle fields as typed, and loads it when an id above 0 comes back. Without a code, in ADD
    ''' mode, it may fill the vehicle from invoice history instead.
    ''' </summary>
    Private Sub TxtPlateNo_Validating(ByVal sender As Object, _
                                 ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPlateNo.Validating
        Dim cCustCode, cPlateNo As String

        cCustCode = Me.TxtCust_Id.Text.ToString.Trim
        cPlateNo = Me.TxtPlateNo.Text.ToString.Trim

        ' The customer code is padded only when present, so an empty code stays empty and selects
        ' the no-customer branch below.
        If cCustCode.ToString.Trim.Length > 0 Then
            cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)
        End If

        ' An empty plate leaves nTruckId and the form unchanged.
        If cPlateNo.ToString.Trim.Length <= 0 Then Exit Sub

        ' Plates pass through SysFunc.FillInSpace at width 15; the other vehicle values in the
        ' call below come raw from their text boxes.
        cPlateNo = SysFunc.FillInSpace(cPlateNo.ToString, 15)

        If cCustCode.ToString.Trim.Length > 0 Then
            nTruckId = DBFOpen.ValidateCustomerVehicle(cCustCode.ToString, Me.TxtVeh_Id.Text.ToString, cPlateNo.ToString, Me.TxtRegNo.Text.ToString, _
                                                       Me.TxtSixId.Text.ToString, Me.TxtUnitNo.Text.ToString)
            ' A result of 0 leaves the vehicle fields as typed, with nTruckId holding that 0.
            If nTruckId > 0 Then
                UpdateTruckInfo(nTruckId)
            End If
        Else
            ' Clearing nTruckId here drops any truck chosen for an earlier customer once the
            ' customer code is empty.
            nTruckId = 0
            '    THIS LEGACY CODE USED TO RETRIEVE THE LAST COMPLETE INVOICE DATA TABLE RECORD
            '    THAT HAS PLATENO MATCHING TxtPlateNo.Text
            If cMode = "ADD" Then
                If Me.lUpdateInvData Then
                Else
                    ' This local nTruckId hides the form-level field inside the block, so the
                    ' form-level nTruckId stays 0 after an invoice-history match.
                    Dim nTruckId As Int64

                    nTruckId = DBFOpen.ValidateCustomerInvoiceVehicle("", cPlateNo.ToString, "", "")
                    If nTruckId > 0 Then
                        ' Setting lUpdateInvData stops the plate, registration, six id and vehicle
                        ' id handlers from loading invoice history again, so only the first match
                        ' fills the form.
                        Me.lUpdateInvData = True
                        Call UpdateInvTruckInfo(nTruckId)
                    End If
                End If
            End If
        End If
    End Sub
#End Region
#Region "Truck Registration Number"
    Private Sub TxtRegNo_DoubleClick(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles TxtRegNo.DoubleClick
        LookTruck("REGNO", Me.TxtRegNo.Text.ToString)
    End Sub
    Private Sub TxtRegNo_KeyDown(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtRegNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("REGNO", Me.TxtRegNo.Text.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the plate handler at width 15, with the registration in the fourth position of
    ''' ValidateCustomerVehicle and the third of ValidateCustomerInvoiceVehicle.
    ''' </summary>
    Private Sub TxtRegNo_Validating(ByVal sender As Object, _
                                 ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtRegNo.Validating
        Dim cCustCode, cRegNo As String

        cRegNo = Me.TxtRegNo.Text.ToString.Trim
        cCustCode = Me.TxtCust_Id.Text.ToString.Trim

        If cCustCode.ToString.Trim.Length > 0 Then
            cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)
        End If

        If cRegNo.ToString.Trim.Length <= 0 Then
            Exit Sub
        End If

        cRegNo = SysFunc.FillInSpace(cRegNo.ToString, 15)

        If cCustCode.ToString.Trim.Length > 0 Then
            nTruckId = DBFOpen.ValidateCustomerVehicle(cCustCode.ToString, Me.TxtVeh_Id.Text.ToString, Me.TxtPlateNo.Text.ToString, cRegNo.ToString, _
                                                       Me.TxtSixId.Text.ToString, Me.TxtUnitNo.Text.ToString)
            If nTruckId > 0 Then
                UpdateTruckInfo(nTruckId)
            End If
        Else
            nTruckId = 0
            '    THIS LEGACY CODE USED TO RETRIEVE THE LAST COMPLETE INVOICE DATA TABLE RECORD
            '    THAT HAS REGNO MATCHING TxtRegNo.Text
            If cMode = "ADD" Then
                If Me.lUpdateInvData Then
                Else
                    ' As in the plate handler, this local variable leaves the form-level nTruckId
                    ' at 0.
                    Dim nTruckId As Int64

                    nTruckId = DBFOpen.ValidateCustomerInvoiceVehicle("", "", cRegNo.ToString, "")
                    If nTruckId > 0 Then
                        Me.lUpdateInvData = True
                        Call UpdateInvTruckInfo(nTruckId)
                    End If
                End If
            End If
        End If
    End Sub
#End Region
#Region "Truck Six Id Number"
    Private Sub TxtSixId_DoubleClick(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles TxtSixId.DoubleClick
        LookTruck("SIXID", Me.TxtSixId.Text.ToString)
    End Sub
    Private Sub TxtSixId_KeyDown(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSixId.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("SIXID", Me.TxtSixId.Text.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Follows the plate handler at width 8, with the six id in the fifth position of
    ''' ValidateCustomerVehicle and the fourth of ValidateCustomerInvoiceVehicle.
    ''' </summary>
    Private Sub TxtSixId_Validating(ByVal sender As Object, _
                                 ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtSixId.Validating
        Dim cCustCode, cSixId As String

        cSixId = Me.TxtSixId.Text.ToString.Trim
        cCustCode = Me.TxtCust_Id.Text.ToString.Trim

        If cCustCode.ToString.Trim.Length > 0 Then
            cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)
        End If

        If cSixId.ToString.Trim.Length <= 0 Then
            Exit Sub
        End If

        ' Width 8 fits the longest value TxtVeh_Id_Validating copies into this field: the last
        ' eight characters of a long vehicle id whose make contains FORD or STERLING.
        cSixId = SysFunc.FillInSpace(cSixId.ToString, 8)

        If cCustCode.ToString.Trim.Length > 0 Then
            nTruckId = DBFOpen.ValidateCustomerVehicle(cCustCode.ToString, Me.TxtVeh_Id.Text.ToString, Me.TxtPlateNo.Text.ToString, Me.TxtRegNo.Text.ToString, _
                                                       cSixId.ToString, Me.TxtUnitNo.Text.ToString)
            If nTruckId > 0 Then
                UpdateTruckInfo(nTruckId)
            End If
        Else
            nTruckId = 0
            '    THIS LEGACY CODE USED TO RETRIEVE THE LAST COMPLETE INVOICE DATA TABLE RECORD
            '    THAT HAS SIXID MATCHING TxtSixId.Text
            If cMode = "ADD" Then
                If Me.lUpdateInvData Then
                Else
                    Dim nTruckId As Int64

                    nTruckId = DBFOpen.ValidateCustomerInvoiceVehicle("", "", "", cSixId.ToString)
                    If nTruckId > 0 Then
                        Me.lUpdateInvData = True
                        Call UpdateInvTruckInfo(nTruckId)
                    End If
                End If
            End If
        End If
    End Sub
#End Region
#Region "Truck Unit Number"
    Private Sub TxtUnitNo_DoubleClick(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) Handles TxtUnitNo.DoubleClick
        LookTruck("UNITNO", Me.TxtUnitNo.Text.ToString)
    End Sub
    Private Sub TxtUnitNo_KeyDown(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtUnitNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("UNITNO", Me.TxtUnitNo.Text.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Has only the customer branch. Without a customer code nothing is looked up, and nTruckId
    ''' keeps its previous value.
    ''' </summary>
    Private Sub TxtUnitNo_Validating(ByVal sender As Object, _
                                  ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtUnitNo.Validating
        Dim cCustCode, cUnitNo As String

        cUnitNo = Me.TxtUnitNo.Text.ToString.Trim
        cCustCode = Me.TxtCust_Id.Text.ToString.Trim

        If cCustCode.ToString.Trim.Length > 0 Then
            cCustCode = SysFunc.FillInSpace(cCustCode.ToString, 20)
        End If

        If cUnitNo.ToString.Trim.Length <= 0 Then
            Exit Sub
        End If

        ' The unit number is padded to 15 and passed in the sixth position of
        ' ValidateCustomerVehicle.
        cUnitNo = SysFunc.FillInSpace(cUnitNo.ToString, 15)

        If cCustCode.ToString.Trim.Length > 0 Then
            nTruckId = DBFOpen.ValidateCustomerVehicle(cCustCode.ToString, Me.TxtVeh_Id.Text.ToString, Me.TxtPlateNo.Text.ToString, Me.TxtRegNo.Text.ToString, _
                                                       Me.TxtSixId.Text.ToString, cUnitNo.ToString)
            If nTruckId > 0 Then
                UpdateTruckInfo(nTruckId)
            End If
        End If
    End Sub
#End Region
#Region "Truck Vehicle ID"
    Private Sub TxtVeh_Id_DoubleClick(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles TxtVeh_Id.DoubleClick
        LookTruck("VEH_ID", Me.TxtVeh_Id.Text.ToString)
    End Sub
    Private Sub TxtVeh_Id_KeyDown(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVeh_Id.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookTruck("VEH_ID", Me.TxtVeh_Id.Text.ToString)
        End If
    End Sub
    ''' <summary>
    ''' First derives the six id field from the vehicle id. It then matches the vehicle against the
    ''' customer's trucks, or, with no customer, against all trucks by VEH_ID and, in ADD mode,
    ''' against invoice history.
    ''' </summary>
    Private Sub TxtVeh_Id_Validating(ByVal sender As Object, _
                                 ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVeh_Id.Validating
        Dim cCust_Id, cVeh_Id, cMfg As String

        cVeh_Id = Me.TxtVeh_Id.Text.ToString.Trim
        cMfg = UCase(Me.C1CMake.Text.ToString)
        cCust_Id = Me.TxtCust_Id.Text.ToString.Trim

        ' For ids over 8 characters, the six id is their tail: the last 8 characters when the make
        ' contains FORD or STERLING, the last 6 otherwise. A 17-character id gives characters 10
        ' to 17 or 12 to 17, and ids of 8 or fewer are copied whole.
        If cVeh_Id.ToString.Trim.Length > 8 Then
            If InStr(cMfg, "FORD", CompareMethod.Text) > 0 Or InStr(cMfg, "STERLING", CompareMethod.Text) > 0 Then
                Me.TxtSixId.Text = cVeh_Id.ToString.Substring(cVeh_Id.ToString.Length - 8)
            Else
                Me.TxtSixId.Text = cVeh_Id.ToString.Substring(cVeh_Id.ToString.Length - 6)
            End If
        Else
            ' This runs before the empty check, so clearing the vehicle id also clears the six id
            ' field. Assigning Text does not raise TxtSixId's own Validating handler.
            Me.TxtSixId.Text = cVeh_Id.ToString
        End If
        If cCust_Id.ToString.Trim.Length > 0 Then
            cCust_Id = SysFunc.FillInSpace(cCust_Id.ToString, 20)
        End If

        If cVeh_Id.ToString.Trim.Length <= 0 Then Exit Sub

        cVeh_Id = SysFunc.FillInSpace(cVeh_Id.ToString, 20)

        If cCust_Id.ToString.Trim.Length > 0 Then
            ' Only customer and vehicle id are passed here, with the other four as empty strings,
            ' unlike in the plate, registration, six id and unit handlers.
            nTruckId = DBFOpen.ValidateCustomerVehicle(cCust_Id.ToString, cVeh_Id.ToString, "", "", "", "")
            If nTruckId > 0 Then
                UpdateTruckInfo(nTruckId)
            End If
        Else
            nTruckId = 0
            ' Without a customer, DBFOpen.SearchForTruckId is tried by VEH_ID first; invoice
            ' history is consulted only when it returns 0 and the form is in ADD mode.
            nTruckId = DBFOpen.SearchForTruckId("VEH_ID", "", "", cVeh_Id.ToString, "", "")
            If nTruckId > 0 Then
                UpdateTruckInfo(nTruckId)
            Else
                nTruckId = 0
                '    THIS LEGACY CODE USED TO RETRIEVE THE LAST COMPLETE INVOICE DATA TABLE RECORD
                '    THAT HAS VEH_ID MATCHING TxtVeh_Id.Text
                If cMode = "ADD" Then
                    If Me.lUpdateInvData Then
                    Else
                        ' This local variable again hides the form-level nTruckId, which stays 0
                        ' after an invoice-history match.
                        Dim nTruckId As Int64

                        nTruckId = DBFOpen.ValidateCustomerInvoiceVehicle(cVeh_Id.ToString, "", "", "")
                        If nTruckId > 0 Then
                            Me.lUpdateInvData = True
                            Call UpdateInvTruckInfo(nTruckId)
                        End If
                    End If
                End If
            End If
        End If
    End Sub
#End Region
End Class
