' Fills this form's customer, vehicle and insurance controls from CUSTOMER, CASHCUST, TRUCK and
' INVOICE queries, and writes the form's vehicle data into a DECINV decal record. Lookup dialogs
' return their pick through SysVar.iStrData, which each caller resets before showing the dialog
' and reads only on OK. Loading cascades: an invoice load can call the truck load, which can call
' the customer load. The form fields nTruckId and cOldCustCode carry state between these calls and
' into the decal write. Option Compare Text makes the string "=" and "<>" tests here ignore case,
' so "ADD", "KM" and customer-id checks match any letter case.
Option Compare Text
Imports C1.Win.C1Input
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.IO
Imports C1.C1Report
Imports C1.Win
Imports VistaDB
Imports VistaDB.Provider
Imports VistaDB.Diagnostic
Imports VistaDB.DDA
Imports DRALEVO.IOUtil


Partial Public Class EditWD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the parameterless constructor first so the form's controls exist before the mode and
    ''' order number are stored.
    ''' </summary>
    Friend Sub New(ByVal nOrd As Long, ByVal cM As String)
        Me.New()
        ' cMode is trimmed and upper-cased so later checks such as cMode = "ADD" see a normalised
        ' value; Option Compare Text would also ignore case.
        cMode = cM.ToString.Trim.ToUpper
        nOrdNum = nOrd
    End Sub

    Private Sub LookCustId()
        Dim cCust As String

        cCust = Me.TxtCust_Id.Text.ToString
        ' SysVar.iStrData is reset to a single space before the dialog; the result is read only
        ' when the dialog returns OK.
        SysVar.iStrData = " "

        Dim LookC As New LookCust(cCust.ToString, "CUSTID")
        If LookC.ShowDialog = DialogResult.OK Then
            ' Clearing cOldCustCode means the next truck load no longer treats the previous
            ' customer as already loaded. UpdateTruckInfo skips the customer reload only when the
            ' truck's customer equals cOldCustCode.
            cOldCustCode = ""
            Me.TxtCust_Id.Text = SysVar.iStrData.ToString
        End If
        LookC.Dispose()

    End Sub
    Private Sub LookCustPhone()
        Dim cPhone As String

        cPhone = Me.TdbPhone.Value.ToString
        SysVar.iStrData = " "
        ' Same pattern as LookCustId but searches by phone; the chosen value goes back into the
        ' phone control, not the customer id.
        Dim LookC As New LookCust(cPhone.ToString, "PHONE")
        If LookC.ShowDialog = DialogResult.OK Then
            Me.TdbPhone.Value = SysVar.iStrData.ToString
        End If
        LookC.Dispose()

    End Sub
    Private Sub LookTruck(ByVal cW As String, ByVal cData As String)
        Dim cCust As String
        Dim nId As Long = 0

        cCust = Me.TxtCust_Id.Text.ToString.Trim
        SysVar.iStrData = " "
        ' The lookup is scoped by the current customer id (possibly empty) plus the caller's cW
        ' and cData arguments.
        Dim LookC As New LookTruck(cCust.ToString, cW.ToString, cData.ToString, "TRUCKID")

        If LookC.ShowDialog = DialogResult.OK Then
            ' Val turns the returned text into a number; the reset value " " or any non-numeric
            ' text gives 0.
            nId = Val(SysVar.iStrData.ToString)
        End If
        LookC.Dispose()
        ' Only a positive id loads the truck, so a cancelled dialog or a zero id leaves the
        ' vehicle fields untouched.
        If nId > 0 Then UpdateTruckInfo(nId)
    End Sub
    ''' <summary>
    ''' Returns the decal text with every space removed, not just the ends; e.g. " AB 12 3 " becomes
    ''' "AB123". Empty or all-blank input returns an empty string.
    ''' </summary>
    Private Function RemoveSpaces() As String
        Dim cVal As String
        Dim cNewStr As String = ""
        Dim nCtr As Integer
        Dim nLen As Integer
        cVal = Me.TxtDecal.Text.ToString.Trim
        If cVal.ToString.Length > 0 Then
            nLen = cVal.ToString.Length
            ' Mid is 1-based, so the loop runs from 1 to the length and keeps each character that
            ' is not a space.
            For nCtr = 1 To nLen
                If Not Mid(cVal.ToString, nCtr, 1) = " " Then
                    cNewStr = cNewStr.ToString & Mid(cVal.ToString, nCtr, 1)
                End If
            Next
            cVal = cNewStr.ToString.Trim
        End If
        RemoveSpaces = cVal.ToString
    End Function
    ''' <summary>
    ''' Checks the decal in TxtDecal against the DECINV table and creates or updates its record to
    ''' match the form, asking first where ownership differs or no record exists. The table is
    ''' opened here and closed at the end on every path.
    ''' </summary>
    Private Sub UpdateDecalNum()
        Dim cCust As String
        Dim cDecal As String
        Dim TDecInv_tbl As IVistaDBTable
        Dim cTempStr As String

        cCust = Me.TxtCust_Id.Text.ToString.Trim
        TDecInv_tbl = DBFOpen.OpenOneFile("DECINV")
        ' With a customer on the form, the user is asked before an owner change or a new record.
        ' Without one, the record is written silently.
        If cCust.ToString.Length > 0 Then
            cDecal = RemoveSpaces.ToString.Trim
            If cDecal.ToString.Length > 0 Then
                ' The customer id and decal go through SysFunc.FillInSpace at widths 20 and 15
                ' before the DECINV_DECAL index search.
                cCust = SysFunc.FillInSpace(cCust.ToString, 20)
                cDecal = SysFunc.FillInSpace(cDecal.ToString, 15)
                ' A found record is left positioned as the current row, which UpdateDecalRecord
                ' then locks and overwrites.
                If TDecInv_tbl.Find("DECAL:" & SysFunc.PrepareStr(cDecal.ToString), "DECINV_DECAL", False, False) Then
                    ' A record with no owner is claimed silently by this customer.
                    If DBFOpen.GetStrData(TDecInv_tbl, "Cust_Id").ToString.Trim.Length = 0 Then
                        UpdateDecalRecord(False, TDecInv_tbl)
                    ElseIf Not DBFOpen.GetStrData(TDecInv_tbl, "Cust_Id").ToString.Trim = cCust.ToString.Trim Then
                        If MsgBox("Decal Number registered under different owner. Change Owner and Truck Information on Decal Record?", vbYesNo, "Decal Number Validation") = vbYes Then
                            UpdateDecalRecord(False, TDecInv_tbl)
                        End If
                    End If
                Else
                    If MsgBox("Decal Not on File. Create Decal Record?", vbYesNo, "Decal Number Validation") = vbYes Then
                        UpdateDecalRecord(True, TDecInv_tbl)
                    End If
                End If
            End If
        Else

            ' The no-customer path uses the same search but writes without prompting, updating a
            ' found record or inserting a new one.
            cTempStr = RemoveSpaces.ToString.Trim
            If cTempStr.ToString.Length > 0 Then
                cTempStr = SysFunc.FillInSpace(cTempStr.ToString, 15)
                If TDecInv_tbl.Find("DECAL:" & SysFunc.PrepareStr(cTempStr.ToString), "DECINV_DECAL", False, False) Then
                    UpdateDecalRecord(False, TDecInv_tbl)
                Else
                    UpdateDecalRecord(True, TDecInv_tbl)
                End If
            End If
        End If

        ' Closing and disposing here releases the table opened at the top, whether or not anything
        ' was written.
        TDecInv_tbl.Close()
        TDecInv_tbl.Dispose()
        TDecInv_tbl = Nothing
    End Sub
    ''' <summary>
    ''' Writes the form's vehicle data into the DECINV current row. With lAdd it inserts a new row
    ''' first; otherwise it locks the found row and gives up silently if the lock fails. In that
    ''' case nothing is written and no editor opens.
    ''' </summary>
    Private Sub UpdateDecalRecord(ByVal lAdd As Boolean, ByVal TDINVTable As IVistaDBTable)
        If lAdd = True Then
            TDINVTable.Insert()
            ' OrderNum is set only on insert, so an existing record keeps its order number.
            TDINVTable.PutString("OrderNum", " ")
        Else
            If Not DBFOpen.LockRecord(TDINVTable, "Decal Record") Then Exit Sub
        End If
        ' Every write, new or update, resets Invoice, PayId, Notes, Confirmation and Emp_Id,
        ' clearing any earlier link to a payment.
        TDINVTable.PutInt64("Invoice", 0)
        TDINVTable.PutInt64("PayId", 0)
        TDINVTable.PutString("Cust_Id", Me.TxtCust_Id.Text.ToString.Trim.ToUpper)
        TDINVTable.PutString("Company", SysVar.iClientName.ToString)
        TDINVTable.PutString("PlateNo", Me.TxtPlateNo.Text.ToString.Trim)
        TDINVTable.PutString("UnitNo", Me.TxtUnitNo.Text.ToString.Trim)
        ' The decal is stored with spaces removed, matching the value searched for in
        ' UpdateDecalNum.
        TDINVTable.PutString("Decal", RemoveSpaces.ToString)
        TDINVTable.PutString("Notes", " ")
        TDINVTable.PutString("Confirmation", " ")
        TDINVTable.PutInt32("ModelYear", Me.C1NYear.Value)
        TDINVTable.PutString("Emp_Id", " ")
        TDINVTable.PutString("Make", Me.C1CMake.Text.ToString.Trim)
        TDINVTable.PutString("Model", Me.TxtModel.Text.ToString.Trim)
        TDINVTable.PutString("Veh_Id", Me.TxtVeh_Id.Text.ToString.Trim)
        TDINVTable.PutString("RegNo", Me.TxtRegNo.Text.ToString.Trim)
        TDINVTable.PutString("SixId", Me.TxtSixId.Text.ToString.Trim)
        TDINVTable.PutString("KmMp", Me.CmbKmMp.Text.ToString.Trim)
        TDINVTable.PutDouble("Mileage", Me.C1NMileage.Value)
        ' nTruckId is the form field last set by UpdateTruckInfo or UpdateInvTruckInfo, so the
        ' truck must be loaded before this write to link the right vehicle.
        TDINVTable.PutInt64("TruckId", nTruckId)
        TDINVTable.PutDateTime("InsDate", Now)
        ' An empty MV date picker is stored as a database null rather than a default date.
        If Not Me.C1DMVDate.ValueIsDbNull Then
            TDINVTable.PutDateTime("MvDate", C1DMVDate.Value)
        Else
            TDINVTable.PutNull("MvDate")
        End If
        TDINVTable.Post()
        ' The unlock uses the current row's id after Post, releasing the lock taken above;
        ' inserted rows are unlocked the same way.
        TDINVTable.Unlock(TDINVTable.CurrentRow.RowId)
        ' The decal editor only opens when SysFunc.ScrAccess(SysVar.DECAL_MAINTENANCE, "W") returns True. Otherwise the
        ' record is saved with no further prompt.
        If SysFunc.ScrAccess(SysVar.DECAL_MAINTENANCE, "W") = True Then
            Dim EditDec As New EditDecal(RemoveSpaces.ToString, "EDIT")
            EditDec.ShowDialog(Me)
            EditDec.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Loads one invoice by number and copies its data onto the form. If the invoice names a truck,
    ''' the truck load takes over. Otherwise the customer is looked up by id, or by phone as a
    ''' one-time customer.
    ''' </summary>
    Private Sub UpdateInvTruckInfo(ByVal nInv As Long)
        Dim cCust As String
        Dim cPhone As String
        Dim dData As DataSet
        Dim cSQLStr As String
        Dim lConn As Boolean, cFields As String
        Dim i As Integer

        cCust = ""
        cPhone = ""
        dData = New DataSet
        lConn = True
        cFields = "INVOICE.INVOICE, CUST_ID, PHONE, COMPANY, COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PSTNO, TRUCKID, INVOICE.YEAR, MAKE, MODEL, BODYSTYLE, PLATENO, UNITNO, VEH_ID, ENGINESERIAL, REGNO, SIXID, KMMP"
        ' The invoice number is a Long, so it is concatenated into the SQL as a plain number.
        cSQLStr = "SELECT " & cFields.ToString & " FROM INVOICE WHERE INVOICE.INVOICE = " & nInv
        ' The loop body runs once, because success sets lConn False and failure exits the sub
        ' after showing the error.
        Do While lConn = True
            Try
                Dim DataAdapt As New VistaDBDataAdapter
                DataAdapt.SelectCommand = New VistaDBCommand(cSQLStr.ToString, SysVar.TConn)
                DataAdapt.Fill(dData, "INVOICE")
                DataAdapt.Dispose()
                lConn = False

            Catch myerror As Exception
                MsgBox(myerror.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
                dData.Dispose()
                Exit Sub

            End Try
        Loop
        ' Normally at most one row comes back, but with several rows the last row's values win,
        ' including nTruckId.
        For i = 0 To dData.Tables("INVOICE").Rows.Count - 1
            cCust = dData.Tables("INVOICE").Rows(i).Item("CUST_ID").ToString.Trim
            ' Customer and vehicle fields are copied from the invoice only when it has no customer
            ' id; an account customer is reloaded from its own tables later.
            If cCust.ToString.Trim.Length = 0 Then
                Me.TxtCust_Id.Text = dData.Tables("INVOICE").Rows(i).Item("CUST_ID").ToString.Trim
                'This is a one-time customer
                Me.TdbPhone.Value = dData.Tables("INVOICE").Rows(i).Item("PHONE").ToString.Trim
                cPhone = dData.Tables("INVOICE").Rows(i).Item("PHONE").ToString.Trim
                Me.TxtCompany.Text = dData.Tables("INVOICE").Rows(i).Item("COMPANY").ToString.Trim
                Me.TxtComp2.Text = dData.Tables("INVOICE").Rows(i).Item("COMP2").ToString.Trim
                Me.TxtAddr1.Text = dData.Tables("INVOICE").Rows(i).Item("ADDR1").ToString.Trim
                Me.TxtAddr2.Text = dData.Tables("INVOICE").Rows(i).Item("ADDR2").ToString.Trim
                Me.TxtCity.Text = dData.Tables("INVOICE").Rows(i).Item("CITY").ToString.Trim
                Me.TxtProvince.Text = dData.Tables("INVOICE").Rows(i).Item("PROVINCE").ToString.Trim
                Me.TxtPostalCode.Text = dData.Tables("INVOICE").Rows(i).Item("POSTALCODE").ToString.Trim
                Me.TxtPstNo.Text = dData.Tables("INVOICE").Rows(i).Item("PSTNO").ToString.Trim
                ' The year is assigned straight from the row, with no DBNull check.
                Me.C1NYear.Value = dData.Tables("INVOICE").Rows(i).Item("YEAR")
                ' The make is upper-cased and matched with FindString, and the match sets the
                ' combo selection.
                Me.C1CMake.SelectedIndex = C1CMake.FindString(dData.Tables("INVOICE").Rows(i).Item("MAKE").ToString.Trim.ToUpper)
                Me.TxtModel.Text = dData.Tables("INVOICE").Rows(i).Item("MODEL").ToString.Trim
                Me.TxtBodyStyle.Text = dData.Tables("INVOICE").Rows(i).Item("BODYSTYLE").ToString.Trim
                Me.TxtPlateNo.Text = dData.Tables("INVOICE").Rows(i).Item("PLATENO").ToString.Trim
                Me.TxtUnitNo.Text = dData.Tables("INVOICE").Rows(i).Item("UNITNO").ToString.Trim
                Me.TxtVeh_Id.Text = dData.Tables("INVOICE").Rows(i).Item("VEH_ID").ToString.Trim
                Me.TxtEngineSerial.Text = dData.Tables("INVOICE").Rows(i).Item("ENGINESERIAL").ToString.Trim
                Me.TxtRegNo.Text = dData.Tables("INVOICE").Rows(i).Item("REGNO").ToString.Trim
                Me.TxtSixId.Text = dData.Tables("INVOICE").Rows(i).Item("SIXID").ToString.Trim
                ' "KM" selects index 0. Any other value, including blank, selects index 1.
                If dData.Tables("INVOICE").Rows(i).Item("KMMP").ToString.Trim = "KM" Then
                    Me.CmbKmMp.SelectedIndex = 0
                Else
                    Me.CmbKmMp.SelectedIndex = 1
                End If
            End If
            ' nTruckId is taken from every row whatever the customer branch, so the truck link is
            ' kept even for one-time customers.
            nTruckId = dData.Tables("INVOICE").Rows(i).Item("TRUCKID")
        Next i
        dData.Dispose()
        dData = Nothing
        ' A linked truck ends the method here; the customer-table lookups below run only when
        ' nTruckId is 0 or less.
        If nTruckId > 0 Then UpdateTruckInfo(nTruckId) : Exit Sub
        cCust = SysFunc.FillInSpace(cCust.ToString, 20)
        ' cCust holds the last row's customer id. If it is blank, the invoice phone finds a
        ' one-time customer in CASHCUST.
        If cCust.ToString.Trim.Length > 0 Then
            UpdateCustData("CUSTOMER", cCust.ToString, False)
        Else
            If cPhone.ToString.Trim.Length > 0 Then
                UpdateCustData("CASHCUST", cPhone.ToString, False)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Loads one truck by id into the vehicle, decal and MV-date fields. It loads the owning
    ''' customer only when the form has none yet. In ADD mode it also merges the truck's insurance
    ''' data.
    ''' </summary>
    Private Sub UpdateTruckInfo(ByVal nId As Long)
        Dim cCust As String
        Dim dData As DataSet
        Dim cSQLStr As String
        Dim cFields As String
        Dim i As Integer

        dData = New DataSet
        cFields = "TRUCKID, CUST_ID, INS_POLICY, INS_FROM, INSTO, MODELYEAR, MAKE, MODEL, PLATENO, UNITNO, VEH_ID, BODYSTYLE, ENGINESERIAL, ENGINETYPE, TRANSMISSIONTYPE, DECAL, MVDATE, REGNO, SIXID, KMMP"
        cSQLStr = "SELECT " & cFields.ToString & " FROM TRUCK WHERE TRUCKID = " & nId
        Try
            Dim DataAdapt As New VistaDBDataAdapter
            DataAdapt.SelectCommand = New VistaDBCommand(cSQLStr.ToString, SysVar.TConn)
            DataAdapt.Fill(dData, "TRUCK")
            DataAdapt.Dispose()

        Catch myerror As Exception
            MsgBox(myerror.Message, MsgBoxStyle.Critical, "Vehicle Database Connection - SQL Error")
            dData.Dispose()
            Exit Sub

        End Try
        For i = 0 To dData.Tables("TRUCK").Rows.Count - 1
            cCust = dData.Tables("TRUCK").Rows(i).Item("CUST_ID").ToString.Trim
            ' The owner is loaded only when the form's customer id is empty and the truck has one.
            ' A customer entered on the form is never replaced by the truck's owner.
            If Me.TxtCust_Id.Text.ToString.Trim.Length = 0 And
               cCust.ToString.Trim.Length > 0 Then
                ' cOldCustCode stops the same owner being reloaded on each truck load. lInsUpdate
                ' True lets UpdateCustData copy insurance even outside ADD mode.
                If cCust.ToString.Trim <> cOldCustCode.ToString.Trim Then
                    cOldCustCode = cCust.ToString.Trim
                    UpdateCustData("CUSTOMER", cCust.ToString, True)
                End If
            End If
            nTruckId = dData.Tables("TRUCK").Rows(i).Item("TRUCKID")
            Me.C1NYear.Value = dData.Tables("TRUCK").Rows(i).Item("MODELYEAR")
            Me.C1CMake.SelectedIndex = C1CMake.FindString(dData.Tables("TRUCK").Rows(i).Item("MAKE").ToString.Trim.ToUpper)
            Me.TxtModel.Text = dData.Tables("TRUCK").Rows(i).Item("MODEL").ToString.Trim
            Me.TxtPlateNo.Text = dData.Tables("TRUCK").Rows(i).Item("PLATENO").ToString.Trim
            Me.TxtUnitNo.Text = dData.Tables("TRUCK").Rows(i).Item("UNITNO").ToString.Trim
            Me.TxtVeh_Id.Text = dData.Tables("TRUCK").Rows(i).Item("VEH_ID").ToString.Trim
            Me.TxtBodyStyle.Text = dData.Tables("TRUCK").Rows(i).Item("BODYSTYLE").ToString.Trim
            Me.TxtEngineSerial.Text = dData.Tables("TRUCK").Rows(i).Item("ENGINESERIAL").ToString.Trim
            Me.TxtEngineType.Text = dData.Tables("TRUCK").Rows(i).Item("ENGINETYPE").ToString.Trim
            Me.TxtTransmissionType.Text = dData.Tables("TRUCK").Rows(i).Item("TRANSMISSIONTYPE").ToString.Trim

            Me.TxtDecal.Text = dData.Tables("TRUCK").Rows(i).Item("DECAL").ToString.Trim
            ' Clearing first ensures a null MVDATE leaves the picker empty instead of keeping the
            ' previous truck's date.
            Me.C1DMVDate.Clear()
            If Not IsDBNull(dData.Tables("TRUCK").Rows(i).Item("MVDATE")) Then
                Me.C1DMVDate.Value = dData.Tables("TRUCK").Rows(i).Item("MVDATE")
            End If
            ' Insurance is merged only in ADD mode. An existing policy number is kept, and the
            ' form keeps the later of its own date and the truck's.
            If cMode = "ADD" Then
                If Me.TxtIns_Policy.Text.ToString.Trim.Length = 0 Then Me.TxtIns_Policy.Text = (dData.Tables("TRUCK").Rows(i).Item("INS_POLICY").ToString.Trim)
                If Me.C1DIns_From.ValueIsDbNull Then
                    If Not IsDBNull(dData.Tables("TRUCK").Rows(i).Item("INS_FROM")) Then Me.C1DIns_From.Value = dData.Tables("TRUCK").Rows(i).Item("INS_FROM")
                Else
                    If Not IsDBNull(dData.Tables("TRUCK").Rows(i).Item("INS_FROM")) Then
                        ' Dates are compared by .Date, so times are ignored. If the form's date is
                        ' earlier, the truck's date replaces it; an equal or earlier truck date
                        ' changes nothing.
                        If CDate(dData.Tables("TRUCK").Rows(i).Item("INS_FROM")).Date > CDate(Me.C1DIns_From.Value).Date Then
                            Me.C1DIns_From.Value = dData.Tables("TRUCK").Rows(i).Item("INS_FROM")
                        End If
                    End If
                End If
                If Me.C1DInsTo.ValueIsDbNull Then
                    If Not IsDBNull(dData.Tables("TRUCK").Rows(i).Item("INSTO")) Then Me.C1DInsTo.Value = dData.Tables("TRUCK").Rows(i).Item("INSTO")
                Else
                    If Not IsDBNull(dData.Tables("TRUCK").Rows(i).Item("INSTO")) Then
                        If CDate(dData.Tables("TRUCK").Rows(i).Item("INSTO")).Date > CDate(Me.C1DInsTo.Value).Date Then
                            Me.C1DInsTo.Value = dData.Tables("TRUCK").Rows(i).Item("INSTO")
                        End If
                    End If
                End If
            End If
            Me.TxtRegNo.Text = dData.Tables("TRUCK").Rows(i).Item("REGNO").ToString.Trim
            Me.TxtSixId.Text = dData.Tables("TRUCK").Rows(i).Item("SIXID").ToString.Trim
            ' Same rule as the invoice load: "KM" selects 0 and anything else selects 1.
            If dData.Tables("TRUCK").Rows(i).Item("KMMP").ToString.Trim = "KM" Then
                Me.CmbKmMp.SelectedIndex = 0
            Else
                Me.CmbKmMp.SelectedIndex = 1
            End If

        Next i
        dData.Dispose()
        dData = Nothing
    End Sub
    ''' <summary>
    ''' Loads a customer into the form. cW "CUSTOMER" searches CUSTOMER by id; any other cW searches
    ''' CASHCUST by phone. lInsUpdate allows insurance to be copied even when not in ADD mode.
    ''' </summary>
    Private Sub UpdateCustData(ByVal cW As String, ByVal cSearch As String, ByVal lInsUpdate As Boolean)
        Dim cCust As String
        Dim dData As DataSet
        Dim cSQLStr As String
        Dim cFields As String
        Dim i As Integer

        ' The balance label is hidden and reset first, so it stays hidden when no row is found or
        ' when neither display condition below holds.
        Me.LblBal.Visible = False
        Me.LblBal.Text = "Total Outstanding:"
        If cW = "CUSTOMER" Then
            cCust = cSearch.ToString.Trim.ToUpper
            ' The id is upper-cased and passed through SysFunc.FillInSpace at width 20 before the
            ' query; SysFunc.PrepareStr prepares it for the SQL text.
            cCust = SysFunc.FillInSpace(cCust.ToString, 20)
            dData = New DataSet
            cFields = "CUST_ID, PHONE, COMPANY, COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, CONTACT, PSTNO, INS_POLICY, INS_EXPIRY, FLEETCUST, BALANCE"
            cSQLStr = "SELECT " & cFields.ToString & " FROM CUSTOMER WHERE CUST_ID = " & SysFunc.PrepareStr(cCust.ToString)
            Try
                Dim DataAdapt As New VistaDBDataAdapter
                DataAdapt.SelectCommand = New VistaDBCommand(cSQLStr.ToString, SysVar.TConn)
                DataAdapt.Fill(dData, "CUSTOMER")
                DataAdapt.Dispose()

            Catch myerror As Exception
                MsgBox(myerror.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                dData.Dispose()
                Exit Sub

            End Try
            For i = 0 To dData.Tables("CUSTOMER").Rows.Count - 1
                cCust = dData.Tables("CUSTOMER").Rows(i).Item("CUST_ID").ToString.Trim
                Me.TxtCust_Id.Text = cCust.ToString.Trim
                Me.TdbPhone.Value = dData.Tables("CUSTOMER").Rows(i).Item("PHONE").ToString.Trim
                Me.TxtCompany.Text = dData.Tables("CUSTOMER").Rows(i).Item("COMPANY").ToString.Trim
                Me.TxtComp2.Text = dData.Tables("CUSTOMER").Rows(i).Item("COMP2").ToString.Trim
                Me.TxtAddr1.Text = dData.Tables("CUSTOMER").Rows(i).Item("ADDR1").ToString.Trim
                Me.TxtAddr2.Text = dData.Tables("CUSTOMER").Rows(i).Item("ADDR2").ToString.Trim
                Me.TxtCity.Text = dData.Tables("CUSTOMER").Rows(i).Item("CITY").ToString.Trim
                Me.TxtProvince.Text = dData.Tables("CUSTOMER").Rows(i).Item("PROVINCE").ToString.Trim
                Me.TxtPostalCode.Text = dData.Tables("CUSTOMER").Rows(i).Item("POSTALCODE").ToString.Trim
                Me.TxtContact.Text = dData.Tables("CUSTOMER").Rows(i).Item("CONTACT").ToString.Trim
                ' Loading from CUSTOMER marks the form as an account customer; the CASHCUST branch
                ' clears the same box.
                Me.ChkAcct.Checked = True
                ' A customer with a PST number unchecks ChkChgPst and fills TxtPstNo only if it is
                ' empty. A customer without one checks ChkChgPst and leaves TxtPstNo as it is.
                If dData.Tables("CUSTOMER").Rows(i).Item("PSTNO").ToString.Trim.Length > 0 Then
                    Me.ChkChgPst.Checked = False
                    If Me.TxtPstNo.Text.ToString.Trim.Length = 0 Then Me.TxtPstNo.Text = dData.Tables("CUSTOMER").Rows(i).Item("PSTNO").ToString.Trim
                Else
                    Me.ChkChgPst.Checked = True
                End If
                ' Insurance is copied only when SysFunc.RetIsItUS is True and the form is in ADD
                ' mode or lInsUpdate is set. The policy fills only an empty field and INS_EXPIRY
                ' fills only an empty InsTo date.
                If SysFunc.RetIsItUS = True Then
                    If cMode = "ADD" Or lInsUpdate = True Then
                        If Me.TxtIns_Policy.Text.ToString.Trim.Length = 0 Then Me.TxtIns_Policy.Text = (dData.Tables("CUSTOMER").Rows(i).Item("INS_POLICY").ToString.Trim)
                        If Me.C1DInsTo.ValueIsDbNull Then
                            If Not IsDBNull(dData.Tables("CUSTOMER").Rows(i).Item("INS_EXPIRY")) Then Me.C1DInsTo.Value = (dData.Tables("CUSTOMER").Rows(i).Item("INS_EXPIRY"))
                        End If
                    End If
                End If
                ' FLEETCUST is compared with True directly, so the label shows only for a true
                ' value.
                If dData.Tables("CUSTOMER").Rows(i).Item("FLEETCUST") = True Then
                    Me.LblFleet.Text = "FLEET CUSTOMER"
                    Me.LblFleet.Visible = True
                Else
                    Me.LblFleet.Visible = False
                End If
                If SysVar.iDispCustBalance = True Then
                    Me.LblBal.Visible = True
                    ' The format gives two decimals with thousands separators, e.g. 1234.5 shows
                    ' as "$1,234.50".
                    Me.LblBal.Text = "Total Outstanding: " & Format(dData.Tables("CUSTOMER").Rows(i).Item("BALANCE"), "$##,###,##0.00")
                    Me.LblBal.Refresh()
                End If
                ' When the balance option is off, the label is still shown if the license code
                ' equals this fixed value.
                If Not Me.LblBal.Visible = True And SysVar.iLicCode.ToString.Trim = "W433FT65HK761252" Then
                    Me.LblBal.Visible = True
                    Me.LblBal.Text = "Total Outstanding: " & Format(dData.Tables("CUSTOMER").Rows(i).Item("BALANCE"), "$##,###,##0.00")
                End If
                ' SysFunc.CheckLeinHolder is called with the id from the returned row, once per
                ' row.
                SysFunc.CheckLeinHolder(cCust.ToString)
            Next
            dData.Dispose()
            dData = Nothing

        Else
            Dim cPhone As String
            cPhone = cSearch.ToString.Trim.ToUpper
            Dim dCData As New DataSet
            ' The phone is upper-cased and passed through SysFunc.FillInSpace at width 14 before
            ' the CASHCUST query.
            cPhone = SysFunc.FillInSpace(cPhone.ToString, 14)
            Dim cQueryStr As String = "SELECT * FROM CASHCUST WHERE PHONE = " & SysFunc.PrepareStr(cPhone.ToString)
            Try
                Dim DataAdapt As New VistaDBDataAdapter
                DataAdapt.SelectCommand = New VistaDBCommand(cQueryStr.ToString, SysVar.TConn)
                DataAdapt.Fill(dCData, "CASHCUST")
                DataAdapt.Dispose()

            Catch myerror As Exception
                MsgBox(myerror.Message, MsgBoxStyle.Critical, "One-Time Customer Database Connection - SQL Error")
                dCData.Dispose()
                Exit Sub

            End Try
            For i = 0 To dCData.Tables("CASHCUST").Rows.Count - 1
                Me.TdbPhone.Value = dCData.Tables("CASHCUST").Rows(i).Item("PHONE").ToString.Trim
                Me.TxtCompany.Text = dCData.Tables("CASHCUST").Rows(i).Item("COMPANY").ToString.Trim
                Me.TxtComp2.Text = dCData.Tables("CASHCUST").Rows(i).Item("COMP2").ToString.Trim
                Me.TxtAddr1.Text = dCData.Tables("CASHCUST").Rows(i).Item("ADDR1").ToString.Trim
                Me.TxtAddr2.Text = dCData.Tables("CASHCUST").Rows(i).Item("ADDR2").ToString.Trim
                Me.TxtCity.Text = dCData.Tables("CASHCUST").Rows(i).Item("CITY").ToString.Trim
                Me.TxtProvince.Text = dCData.Tables("CASHCUST").Rows(i).Item("PROVINCE").ToString.Trim
                Me.TxtPostalCode.Text = dCData.Tables("CASHCUST").Rows(i).Item("POSTALCODE").ToString.Trim
                Me.TxtContact.Text = dCData.Tables("CASHCUST").Rows(i).Item("CONTACT").ToString.Trim
                ' A one-time customer clears the account box and leaves TxtCust_Id untouched.
                Me.ChkAcct.Checked = False
                ' Unlike the CUSTOMER branch, the PST number is always overwritten here, even with
                ' a blank value.
                Me.TxtPstNo.Text = dCData.Tables("CASHCUST").Rows(i).Item("PSTNO").ToString.Trim

            Next
            dCData.Dispose()
            dCData = Nothing

        End If
    End Sub
End Class
