' Fills the invoice form's customer and vehicle controls from the database, starting from an
' invoice number, a truck id or a customer key. UpdateInvTruckInfo reads the saved invoice row,
' then hands off to UpdateTruckInfo when the invoice names a truck, or otherwise to UpdateCustData
' with a CUSTOMER id or a CASHCUST phone; UpdateTruckInfo can itself call UpdateCustData when the
' form has no customer yet. Every lookup builds a SELECT string, fills a DataSet through a VistaDB
' adapter on SysVar.TConn, and shows a message box and leaves the form untouched on any exception.
' It then copies each returned row into the controls, so if several rows come back the last one
' wins. The form-level fields nTruckId, cOldCustCode, nCustDueDays and cMode carry state between
' these calls, and Option Compare Text makes every = test on strings here, such as "KM", "ADD" and
' "CUSTOMER", ignore case.
Option Compare Text

Partial Public Class InvHead
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads one invoice by number and uses it to decide which deeper lookup fills the form. The
    ''' invoice number is a Long, so it is concatenated into the SQL as digits.
    ''' </summary>
    Private Sub UpdateInvTruckInfo(nInv As Long)
        Dim cTruckId As String = ""
        Dim Phone As String = ""
        Dim ds As New DataSet
        Dim cSelect As String, cFields As String
        '****************************************

        cFields = "INVOICE.INVOICE, CUST_ID, PHONE, COMPANY, COMP2, ADDR1, ADDR2, CITY, PROVINCE, " +
            "POSTALCODE, PSTNO, TRUCKID, INVOICE.YEAR, MAKE, MODEL, BODYSTYLE, PLATENO, UNITNO, VEH_ID, " +
            "ENGINESERIAL, REGNO, SIXID, KMMP"
        '****************************************

        cSelect = "SELECT " + cFields.ToString + " FROM INVOICE WHERE INVOICE.INVOICE = " + CType(nInv, String)

        ' Any failure while querying shows the message and returns before any control, nTruckId or
        ' follow-up lookup is touched.
        Try

            Dim da As New VistaDB.Provider.VistaDBDataAdapter With {
                .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSelect.ToString, SysVar.TConn)
            }
            da.Fill(ds, "INVOICE")
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            Exit Sub
        End Try

        ' nTruckId is a form field and is not reset first, so when no invoice row matches it keeps
        ' whatever value it held before this call.
        For i As Integer = 0 To ds.Tables("INVOICE").Rows.Count - 1
            cTruckId = ds.Tables("INVOICE").Rows(i).Item("CUST_ID").ToString.Trim
            ' Controls are copied from the invoice row only when that row carries no customer id.
            ' When it has one, the customer's details come from the CUSTOMER lookup after the loop
            ' instead.
            If cTruckId.ToString.Trim.Length = 0 Then
                TxtCust_Id.Text = ds.Tables("INVOICE").Rows(i).Item("CUST_ID").ToString.Trim
                TdbPhone.Value = ds.Tables("INVOICE").Rows(i).Item("PHONE").ToString.Trim
                ' Phone is captured only on this path, so the cash-customer fallback below can
                ' only fire for an invoice with no customer id.
                Phone = ds.Tables("INVOICE").Rows(i).Item("PHONE").ToString.Trim
                TxtCompany.Text = ds.Tables("INVOICE").Rows(i).Item("COMPANY").ToString.Trim
                TxtComp2.Text = ds.Tables("INVOICE").Rows(i).Item("COMP2").ToString.Trim
                TxtAddr1.Text = ds.Tables("INVOICE").Rows(i).Item("ADDR1").ToString.Trim
                TxtAddr2.Text = ds.Tables("INVOICE").Rows(i).Item("ADDR2").ToString.Trim
                TxtCity.Text = ds.Tables("INVOICE").Rows(i).Item("CITY").ToString.Trim
                TxtProvince.Text = ds.Tables("INVOICE").Rows(i).Item("PROVINCE").ToString.Trim
                TxtPostalCode.Text = ds.Tables("INVOICE").Rows(i).Item("POSTALCODE").ToString.Trim
                TxtPstNo.Text = ds.Tables("INVOICE").Rows(i).Item("PSTNO").ToString.Trim
                nTruckId = CType(ds.Tables("INVOICE").Rows(i).Item("TRUCKID"), Long)
                C1NYear.Value = ds.Tables("INVOICE").Rows(i).Item("YEAR")
                ' The make is matched by its uppercased text against the make list, and the index
                ' FindString returns becomes the selection.
                C1CMake.SelectedIndex = C1CMake.FindString(ds.Tables("INVOICE").Rows(i).Item("MAKE").ToString.Trim.ToUpper)
                TxtModel.Text = ds.Tables("INVOICE").Rows(i).Item("MODEL").ToString.Trim
                TxtBodyStyle.Text = ds.Tables("INVOICE").Rows(i).Item("BODYSTYLE").ToString.Trim
                TxtPlateNo.Text = ds.Tables("INVOICE").Rows(i).Item("PLATENO").ToString.Trim
                TxtUnitNo.Text = ds.Tables("INVOICE").Rows(i).Item("UNITNO").ToString.Trim
                TxtVeh_Id.Text = ds.Tables("INVOICE").Rows(i).Item("VEH_ID").ToString.Trim
                TxtEngineSerial.Text = ds.Tables("INVOICE").Rows(i).Item("ENGINESERIAL").ToString.Trim
                TxtRegNo.Text = ds.Tables("INVOICE").Rows(i).Item("REGNO").ToString.Trim
                TxtSixId.Text = ds.Tables("INVOICE").Rows(i).Item("SIXID").ToString.Trim
                ' Exactly "KM" (any case) selects the first entry; every other value, including
                ' blank or null, selects the second.
                If ds.Tables("INVOICE").Rows(i).Item("KMMP").ToString.Trim = "KM" Then
                    CmbKmMp.SelectedIndex = 0
                Else
                    CmbKmMp.SelectedIndex = 1
                End If

            End If
            ' Runs for every row, whether or not the fields above were copied, so the truck id
            ' always reflects the last invoice row read.
            nTruckId = CType(ds.Tables("INVOICE").Rows(i).Item("TRUCKID"), Long)
        Next

        ds.Dispose()

        ' A positive truck id hands the vehicle, and possibly the customer, to UpdateTruckInfo.
        ' Zero or a negative id falls back to customer data only.
        If nTruckId > 0 Then
            UpdateTruckInfo(nTruckId)
        Else
            ' The id is passed through FillInSpace with width 20, the same width UpdateCustData
            ' uses for CUSTOMER keys. The Trim test that follows still treats an all-blank id as
            ' empty.
            cTruckId = FillInSpace(cTruckId.ToString, 20)
            If cTruckId.ToString.Trim.Length > 0 Then
                UpdateCustData("CUSTOMER", cTruckId.ToString, False)
            ElseIf Phone.ToString.Trim.Length > 0 Then
                ' Reached only when the invoice had neither a truck nor a customer id but did have
                ' a phone. The phone then keys the one-time customer table.
                UpdateCustData("CASHCUST", Phone.ToString, False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Overwrites the vehicle controls from the TRUCK row with this id. It may also load the
    ''' truck's owning customer, and in ADD mode it merges the insurance fields.
    ''' </summary>
    Private Sub UpdateTruckInfo(nId As Long)
        Dim cTruckId As String
        Dim ds As New DataSet
        Dim cSelect As String, cFields As String
        '****************************************

        cFields = "TRUCKID, CUST_ID, INS_POLICY, INS_FROM, INSTO, MODELYEAR, MAKE, MODEL, PLATENO, UNITNO, " +
            "VEH_ID, BODYSTYLE, ENGINESERIAL, DECAL, MVDATE, REGNO, SIXID, KMMP"
        '****************************************

        cSelect = "SELECT " + cFields.ToString + " FROM TRUCK WHERE TRUCKID = " + CType(nId, String)

        Try

            Dim da As New VistaDB.Provider.VistaDBDataAdapter With {
                .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSelect.ToString, SysVar.TConn)
            }
            da.Fill(ds, "TRUCK")
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Vehicle Database Connection - SQL Error")
            Exit Sub
        End Try

        For i As Integer = 0 To ds.Tables("TRUCK").Rows.Count - 1
            cTruckId = ds.Tables("TRUCK").Rows(i).Item("CUST_ID").ToString.Trim
            ' The truck's customer is pulled in only when the form has no customer yet and the
            ' truck actually names one, so a customer already on the form is never replaced here.
            If TxtCust_Id.Text.ToString.Trim.Length = 0 And cTruckId.ToString.Trim.Length > 0 Then
                ' cOldCustCode remembers the last customer loaded this way, so reselecting trucks
                ' of the same customer does not refetch and refill the customer fields. Passing
                ' True lets UpdateCustData fill insurance even outside ADD mode.
                If cTruckId.ToString.Trim <> cOldCustCode.ToString.Trim Then
                    cOldCustCode = cTruckId.ToString.Trim
                    UpdateCustData("CUSTOMER", cTruckId.ToString, True)
                End If
            End If
            nTruckId = ds.Tables("TRUCK").Rows(i).Item("TRUCKID")
            C1NYear.Value = ds.Tables("TRUCK").Rows(i).Item("MODELYEAR")
            C1CMake.SelectedIndex = C1CMake.FindString(ds.Tables("TRUCK").Rows(i).Item("MAKE").ToString.Trim.ToUpper)
            TxtModel.Text = ds.Tables("TRUCK").Rows(i).Item("MODEL").ToString.Trim
            TxtPlateNo.Text = ds.Tables("TRUCK").Rows(i).Item("PLATENO").ToString.Trim
            TxtUnitNo.Text = ds.Tables("TRUCK").Rows(i).Item("UNITNO").ToString.Trim
            TxtVeh_Id.Text = ds.Tables("TRUCK").Rows(i).Item("VEH_ID").ToString.Trim
            TxtBodyStyle.Text = ds.Tables("TRUCK").Rows(i).Item("BODYSTYLE").ToString.Trim
            TxtEngineSerial.Text = ds.Tables("TRUCK").Rows(i).Item("ENGINESERIAL").ToString.Trim
            TxtDecal.Text = ds.Tables("TRUCK").Rows(i).Item("DECAL").ToString.Trim
            ' The date is cleared before the null check, so a truck with no MVDATE shows an empty
            ' date rather than the previous truck's value.
            C1DMVDate.Clear()
            If Not IsDBNull(ds.Tables("TRUCK").Rows(i).Item("MVDATE")) Then
                C1DMVDate.Value = ds.Tables("TRUCK").Rows(i).Item("MVDATE")
            End If
            ' Insurance data is merged only in ADD mode. The policy number fills only a blank box,
            ' so anything already typed or set by UpdateCustData stays.
            If cMode = "ADD" Then
                If TxtIns_Policy.Text.ToString.Trim.Length = 0 Then TxtIns_Policy.Text = ds.Tables("TRUCK").Rows(i).Item("INS_POLICY").ToString.Trim
                ' An empty start date simply takes the truck's value. A filled one is replaced
                ' only by a later truck date, comparing date parts only. For example, a form
                ' showing the 1st and a truck row showing the 15th of the same month ends on the
                ' 15th, and the reverse keeps the 15th.
                If C1DIns_From.ValueIsDbNull Then
                    If Not IsDBNull(ds.Tables("TRUCK").Rows(i).Item("INS_FROM")) Then
                        C1DIns_From.Value = ds.Tables("TRUCK").Rows(i).Item("INS_FROM")
                    End If
                Else
                    If Not IsDBNull(ds.Tables("TRUCK").Rows(i).Item("INS_FROM")) Then
                        If CDate(ds.Tables("TRUCK").Rows(i).Item("INS_FROM")).Date > CDate(C1DIns_From.Value).Date Then
                            C1DIns_From.Value = ds.Tables("TRUCK").Rows(i).Item("INS_FROM")
                        End If
                    End If
                End If
                ' Same rule for the end date: fill when empty, otherwise keep whichever date is
                ' later.
                If C1DInsTo.ValueIsDbNull Then
                    If Not IsDBNull(ds.Tables("TRUCK").Rows(i).Item("INSTO")) Then
                        C1DInsTo.Value = ds.Tables("TRUCK").Rows(i).Item("INSTO")
                    End If
                Else
                    If Not IsDBNull(ds.Tables("TRUCK").Rows(i).Item("INSTO")) Then
                        If CDate(ds.Tables("TRUCK").Rows(i).Item("INSTO")).Date > CDate(C1DInsTo.Value).Date Then
                            C1DInsTo.Value = ds.Tables("TRUCK").Rows(i).Item("INSTO")
                        End If
                    End If
                End If
            End If
            TxtRegNo.Text = ds.Tables("TRUCK").Rows(i).Item("REGNO").ToString.Trim
            TxtSixId.Text = ds.Tables("TRUCK").Rows(i).Item("SIXID").ToString.Trim
            If ds.Tables("TRUCK").Rows(i).Item("KMMP").ToString.Trim = "KM" Then
                CmbKmMp.SelectedIndex = 0
            Else
                CmbKmMp.SelectedIndex = 1
            End If
        Next

        ds.Dispose()

    End Sub

    ''' <summary>
    ''' Loads a customer into the form. cW = "CUSTOMER" searches the account table by id; any other
    ''' value searches CASHCUST by phone. lInsUpdate allows insurance fill outside ADD mode.
    ''' </summary>
    Private Sub UpdateCustData(cW As String, cSearch As String, lInsUpdate As Boolean)
        ' The balance label starts hidden with its bare caption, so a cash-customer lookup or a
        ' customer with no matching row leaves no balance from an earlier lookup showing.
        LblBal.Visible = False
        LblBal.Text = "Total Outstanding:"

        If cW = "CUSTOMER" Then
            ' Reset before the query, so when no customer row matches, the due-days terms stay at
            ' 0 for later use.
            nCustDueDays = 0

            Dim cTruckId As String
            ' The key is trimmed, uppercased and passed through FillInSpace with width 20 before
            ' being handed to PrepareStr for the WHERE clause.
            cTruckId = cSearch.ToString.Trim.ToUpper
            cTruckId = FillInSpace(cTruckId.ToString, 20)
            Dim ds As New DataSet
            Dim cSelect As String, cFields As String
            '****************************************

            cFields = "CUST_ID, PHONE, COMPANY, COMP2, ADDR1, ADDR2, CITY, " +
            "PROVINCE, POSTALCODE, CONTACT, PSTNO, INS_POLICY, INS_EXPIRY, FLEETCUST, BALANCE, DUEDAYS"
            '****************************************
            cSelect = "SELECT " + cFields.ToString + " FROM CUSTOMER WHERE CUST_ID = " _
                      + PrepareStr(cTruckId.ToString)

            Try

                Dim da As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSelect.ToString, SysVar.TConn)
                }
                da.Fill(ds, "CUSTOMER")
                da.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                Exit Sub
            End Try
            Dim i As Integer

            For i = 0 To ds.Tables("CUSTOMER").Rows.Count - 1
                cTruckId = ds.Tables("CUSTOMER").Rows(i).Item("CUST_ID").ToString.Trim
                TxtCust_Id.Text = cTruckId.ToString.Trim
                nCustDueDays = ds.Tables("CUSTOMER").Rows(i).Item("DUEDAYS")
                TdbPhone.Value = ds.Tables("CUSTOMER").Rows(i).Item("PHONE").ToString.Trim
                TxtCompany.Text = ds.Tables("CUSTOMER").Rows(i).Item("COMPANY").ToString.Trim
                TxtComp2.Text = ds.Tables("CUSTOMER").Rows(i).Item("COMP2").ToString.Trim
                TxtAddr1.Text = ds.Tables("CUSTOMER").Rows(i).Item("ADDR1").ToString.Trim
                TxtAddr2.Text = ds.Tables("CUSTOMER").Rows(i).Item("ADDR2").ToString.Trim
                TxtCity.Text = ds.Tables("CUSTOMER").Rows(i).Item("CITY").ToString.Trim
                TxtProvince.Text = ds.Tables("CUSTOMER").Rows(i).Item("PROVINCE").ToString.Trim
                TxtPostalCode.Text = ds.Tables("CUSTOMER").Rows(i).Item("POSTALCODE").ToString.Trim
                TxtContact.Text = ds.Tables("CUSTOMER").Rows(i).Item("CONTACT").ToString.Trim
                ' Marks the invoice as an account sale. The CASHCUST branch clears the same box.
                ChkAcct.Checked = True
                ' A customer with a PST number unchecks ChkChgPst, and one without checks it. The
                ' number itself only fills a blank box, so a PST number copied from the invoice is
                ' kept.
                If ds.Tables("CUSTOMER").Rows(i).Item("PSTNO").ToString.Trim.Length > 0 Then
                    ChkChgPst.Checked = False
                    If TxtPstNo.Text.ToString.Trim.Length = 0 Then
                        TxtPstNo.Text = ds.Tables("CUSTOMER").Rows(i).Item("PSTNO").ToString.Trim
                    End If
                Else
                    ChkChgPst.Checked = True
                End If

                ' Customer-level insurance is used only when RetIsItUS() is true, and then only in
                ' ADD mode or when the caller asked for it. The expiry date fills the end date
                ' only if that control is empty.
                If RetIsItUS() Then
                    If cMode = "ADD" Or lInsUpdate = True Then
                        If TxtIns_Policy.Text.ToString.Trim.Length = 0 Then TxtIns_Policy.Text = ds.Tables("CUSTOMER").Rows(i).Item("INS_POLICY").ToString.Trim
                        If C1DInsTo.ValueIsDbNull Then
                            If Not IsDBNull(ds.Tables("CUSTOMER").Rows(i).Item("INS_EXPIRY")) Then
                                C1DInsTo.Value = ds.Tables("CUSTOMER").Rows(i).Item("INS_EXPIRY")
                            End If
                        End If
                    End If
                End If
                If ds.Tables("CUSTOMER").Rows(i).Item("FLEETCUST") = True Then
                    LblFleet.Text = "FLEET CUSTOMER"
                    LblFleet.Visible = True
                Else
                    LblFleet.Visible = False
                End If
                ' When SysVar.iDispCustBalance is set, the balance is shown in the form
                ' "$##,###,##0.00"; for example, 1234.5 shows as "$1,234.50" and 0 as "$0.00".
                If SysVar.iDispCustBalance = True Then
                    LblBal.Visible = True
                    LblBal.Text = "Total Outstanding: " + Format(ds.Tables("CUSTOMER").Rows(i).Item("BALANCE"), "$##,###,##0.00")
                    LblBal.Refresh()
                End If
                ' A second route to the same display applies only while the label is still hidden
                ' and the license code equals one specific value.
                If LblBal.Visible = False And SysVar.iLicCode.ToString.Trim = "LICENSE-CODE-PLACEHOLDER" Then
                    LblBal.Visible = True
                    LblBal.Text = "Total Outstanding: " + Format(ds.Tables("CUSTOMER").Rows(i).Item("BALANCE"), "$##,###,##0.00")
                End If
                ' An empty due date is derived from the invoice date, which defaults to now if it
                ' is also empty. DUEDAYS 0 uses the ReturnDueDays() offset, 1 makes the invoice
                ' due on its own date (not the next day), and any other value is added as days, so
                ' 30 gives the invoice date plus 30.
                If C1DDueDate.ValueIsDbNull Then
                    If C1DInvDate.ValueIsDbNull Then C1DInvDate.Value = Now
                    If nCustDueDays = 0 Then
                        C1DDueDate.Value = DateAdd(DateInterval.Day, ReturnDueDays, C1DInvDate.Value)
                    ElseIf nCustDueDays = 1 Then
                        C1DDueDate.Value = C1DInvDate.Value
                    Else
                        C1DDueDate.Value = DateAdd(DateInterval.Day, nCustDueDays, C1DInvDate.Value)
                    End If
                Else
                    ' A due date that is already set is still recalculated with the same three
                    ' rules. nDueDays only differs from nCustDueDays in the 0 case, where it holds
                    ' ReturnDueDays().
                    Dim nDueDays As Double
                    If nCustDueDays = 0 Then
                        nDueDays = ReturnDueDays()
                    Else
                        nDueDays = nCustDueDays
                    End If
                    If nCustDueDays = 0 Then
                        C1DDueDate.Value = DateAdd(DateInterval.Day, nDueDays, C1DInvDate.Value)
                    ElseIf nCustDueDays = 1 Then
                        C1DDueDate.Value = C1DInvDate.Value
                    Else
                        C1DDueDate.Value = DateAdd(DateInterval.Day, nCustDueDays, C1DInvDate.Value)
                    End If
                End If
                ' Runs once for each customer row, after all the customer's controls have been
                ' filled, and is passed the trimmed id from that row.
                CheckLeinHolder(cTruckId.ToString)
            Next
            ds.Dispose()
        Else
            ' The phone key is trimmed, uppercased and passed through FillInSpace with width 14,
            ' then quoted through PrepareStr.
            Dim cTruckId As String
            cTruckId = cSearch.ToString.Trim.ToUpper
            Dim ds As New DataSet
            '****************************************
            cTruckId = FillInSpace(cTruckId.ToString, 14)
            Dim cSelect As String = "SELECT * FROM CASHCUST WHERE PHONE = " _
                      + PrepareStr(cTruckId.ToString)
            Try

                Dim da As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSelect.ToString, SysVar.TConn)
                }
                da.Fill(ds, "CASHCUST")
                da.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "One-Time Customer Database Connection - SQL Error")
                Exit Sub
            End Try
            Dim i As Integer

            For i = 0 To ds.Tables("CASHCUST").Rows.Count - 1
                TdbPhone.Value = ds.Tables("CASHCUST").Rows(i).Item("PHONE").ToString.Trim
                TxtCompany.Text = ds.Tables("CASHCUST").Rows(i).Item("COMPANY").ToString.Trim
                TxtComp2.Text = ds.Tables("CASHCUST").Rows(i).Item("COMP2").ToString.Trim
                TxtAddr1.Text = ds.Tables("CASHCUST").Rows(i).Item("ADDR1").ToString.Trim
                TxtAddr2.Text = ds.Tables("CASHCUST").Rows(i).Item("ADDR2").ToString.Trim
                TxtCity.Text = ds.Tables("CASHCUST").Rows(i).Item("CITY").ToString.Trim
                TxtProvince.Text = ds.Tables("CASHCUST").Rows(i).Item("PROVINCE").ToString.Trim
                TxtPostalCode.Text = ds.Tables("CASHCUST").Rows(i).Item("POSTALCODE").ToString.Trim
                TxtContact.Text = ds.Tables("CASHCUST").Rows(i).Item("CONTACT").ToString.Trim
                ' A one-time customer is not an account. The customer id box, fleet label, balance
                ' label and due date are left as they are.
                ChkAcct.Checked = False
                ' Unlike the CUSTOMER branch, the PST number here always overwrites the box, even
                ' with blank text.
                TxtPstNo.Text = ds.Tables("CASHCUST").Rows(i).Item("PSTNO").ToString.Trim

            Next
            ds.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' A lighter lookup than UpdateCustData. It only refreshes the fleet label, customer id,
    ''' contact and due-day terms. It does not recalculate the due date or touch address, PST or
    ''' insurance.
    ''' </summary>
    Private Sub LoadContactInfo(cSearch As String, cWhich As String)
        If cWhich = "CUSTOMER" Then
            Dim cTruckId As String
            cTruckId = cSearch.ToString.Trim.ToUpper
            cTruckId = FillInSpace(cTruckId.ToString, 20)
            Dim ds As New DataSet
            Dim cSelect As String, cFields As String
            '****************************************

            cFields = "CUST_ID, FLEETCUST, CONTACT, DUEDAYS"
            '****************************************
            cSelect = "SELECT " + cFields.ToString + " FROM CUSTOMER WHERE CUST_ID = " _
                      + PrepareStr(cTruckId.ToString)

            Try

                Dim da As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSelect.ToString, SysVar.TConn)
                }
                da.Fill(ds, "CUSTOMER")
                da.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                Exit Sub
            End Try
            Dim i As Integer

            For i = 0 To ds.Tables("CUSTOMER").Rows.Count - 1
                If ds.Tables("CUSTOMER").Rows(i).Item("FLEETCUST") = True Then
                    LblFleet.Text = "FLEET CUSTOMER"
                    LblFleet.Visible = True
                Else
                    LblFleet.Visible = False
                End If
                ' The id shown comes from the normalized search key after Trim rather than from
                ' the row, and it is set only when a row matched.
                TxtCust_Id.Text = cTruckId.ToString.Trim
                TxtContact.Text = ds.Tables("CUSTOMER").Rows(i).Item("CONTACT").ToString.Trim
                ' Only the stored terms change here; the due date control keeps its value until
                ' UpdateCustData recalculates it.
                nCustDueDays = ds.Tables("CUSTOMER").Rows(i).Item("DUEDAYS")
            Next
            ds.Dispose()
        Else
            ' Any cWhich other than "CUSTOMER" is treated as a phone lookup in CASHCUST, using the
            ' same width-14 FillInSpace key as UpdateCustData.
            Dim cTruckId As String
            cTruckId = cSearch.ToString.Trim.ToUpper
            Dim ds As New DataSet
            cTruckId = FillInSpace(cTruckId.ToString, 14)
            Dim cSelect As String = "SELECT PHONE, CONTACT FROM CASHCUST WHERE PHONE = " _
                      + PrepareStr(cTruckId.ToString)
            Try

                Dim da As New VistaDB.Provider.VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSelect.ToString, SysVar.TConn)
                }
                da.Fill(ds, "CASHCUST")
                da.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "One-Time Customer Database Connection - SQL Error")
                Exit Sub
            End Try
            Dim i As Integer

            ' Only the contact name is copied; with no matching row, the contact box keeps its
            ' previous text.
            For i = 0 To ds.Tables("CASHCUST").Rows.Count - 1
                TxtContact.Text = ds.Tables("CASHCUST").Rows(i).Item("CONTACT").ToString.Trim
            Next
            ds.Dispose()
        End If

    End Sub

End Class
