' Loads and locks the invoice header form. LoadInvHeadRec either blanks every field for a new
' invoice or finds invoice nInvNo in SysVar.TInvoiceTable and copies its columns into the
' controls, switching to view mode when the stored status is CLOSED. View mode then disables
' editing. LoadGLCode and LoadMakeList fill the GL code and vehicle make combos, each with a blank
' first entry. LoadInvHeadRec selects entries in those lists by index and FindString, so the lists
' must already be filled when it runs. Option Compare Text makes every "=" string test here
' case-insensitive, so "add", "Closed" or "km" match like their upper-case forms.
Option Compare Text

Imports System.IO.Directory
Imports VB = Microsoft.VisualBasic
Imports VistaDB.DDA
Imports VistaDB.Provider
Imports System.Data
Imports System.Data.Common
Imports C1.Win.C1TrueDBGrid
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel

Partial Public Class InvHead
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the per-load flags and the phone mask before branching on cMode. If the mode is not
    ''' ADD and Find fails, no field is loaded: the controls keep their current contents and only
    ''' these reset values and the labels change.
    ''' </summary>
    Private Sub LoadInvHeadRec()
        lAddErr = False
        lUpdateInvData = False
        nTruckId = 0
        LblFleet.Visible = False
        LblWONUM.Visible = False
        cOldCustCode = ""
        cOldPhone = ""
        ' The mask "(999) 999-9999" is 14 characters long, matching MaxLength. With SaveLiterals
        ' off, the parentheses, space and dash are shown but left out of the stored value, so
        ' typing 5551234567 displays as (555) 123-4567.
        TdbPhone.MaxLength = 14
        TdbPhone.EditMask = "(999) 999-9999"
        TdbPhone.MaskInfo.SaveLiterals = False

        ' The provincial/state tax label follows the configured tax text. For example, a text of
        ' "QST" gives "Charge QST" and "QST #:". A blank text falls back to the generic wording.
        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            ChkChgPst.Text = "Charge " & SysVar.iPstText.ToString.Trim
            LblPstNo.Text = SysVar.iPstText.ToString.Trim & " #:"
        Else
            ChkChgPst.Text = "Charge Prov/State Tax"
            LblPstNo.Text = "Prov/State Tax #:"
        End If
        ' New invoice: every field is cleared or set to its default, the date is set to now, and
        ' the invoice label reads NEW/OPEN.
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
            TxtPostalCode.Clear()
            TxtContact.Clear()
            TxtBodyStyle.Clear()
            TxtModel.Clear()
            C1DInvDate.Value = Now
            C1DDueDate.Clear()
            C1DMVDate.Clear()
            C1DWarrantyDate.Clear()
            C1DServiceDue.Clear()
            ' Index 0 is the entry the load path pairs with "KM". US installations therefore
            ' default to the second entry, both here and for the due reading below.
            CmbKmMp.SelectedIndex = If(SysFunc.RetIsItUS(), 1, 0)
            LblInvoice.Text = "NEW"
            LblInvStat.Text = "OPEN"
            ChkAcct.Checked = False
            ChkChgPst.Checked = False
            ' Whether the supply box starts ticked comes from the CHKSUPPLY system setting, not
            ' from any record.
            If DBFOpen.ReturnSysValueBoolean("CHKSUPPLY") Then
                ChkSupYn.Checked = True
            Else
                ChkSupYn.Checked = False
            End If
            ' Index 0 is the blank row that LoadGLCode and LoadMakeList insert first, so it means
            ' "none chosen".
            C1CGLCode.SelectedIndex = 0
            TxtPlateNo.Clear()
            TxtUnitNo.Clear()
            TxtDecal.Clear()
            C1NYear.Value = 0
            TxtVeh_Id.Clear()
            C1CMake.SelectedIndex = 0
            TxtSixId.Clear()
            TxtRemarks.Clear()
            TxtMech.Clear()
            TxtPstNo.Clear()
            TxtCustRef.Clear()
            TxtEngineSerial.Clear()
            C1NMileage.Value = 0
            C1NHours.Value = 0
            C1NHoursDue.Value = 0
            ChkInsInv.Checked = False
            TxtRegNo.Clear()
            TxtPoNum.Clear()
            TxtCostCenter.Clear()
            C1NMileageDue.Value = 0
            C1DIns_From.Clear()
            TxtIns_Policy.Text = ""
            C1DInsTo.Clear()
            C1DInspection_Date.Clear()
            TxtInspection_No.Text = ""
            TxtClaimNo.Text = ""
            TxtUserWO.Text = ""
            CmbKmMpDue.SelectedIndex = If(SysFunc.RetIsItUS(), 1, 0)
        ElseIf SysVar.TInvoiceTable.Find("INVOICE:" & nInvNo, "INVOICE_INVOICE", False, False) Then
            ' These hold the customer id and phone exactly as stored, before the user edits
            ' anything.
            cOldCustCode = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString.Trim
            cOldPhone = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Phone").ToString.Trim
            ' A closed invoice is forced into VIEW mode, so the lock-down block at the end runs
            ' even if the caller asked to edit.
            If DBFOpen.GetStrData(SysVar.TInvoiceTable, "InvStat").ToString.Trim() = "CLOSED" Then
                cMode = "VIEW"
            End If
            ' Contact details come from the customer record when a customer id exists. Otherwise
            ' they come from the phone number as a cash customer. When both are blank, no contact
            ' lookup happens.
            If cOldCustCode.ToString.Trim.Length > 0 Then
                LoadContactInfo("CUSTOMER", cOldCustCode.ToString)
            Else
                Dim cCustomPhone As String = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Phone").ToString.Trim
                If cCustomPhone.ToString.Length > 0 Then
                    LoadContactInfo("CASHCUST", cCustomPhone.ToString)
                End If
            End If

            ' The work order label appears only when ORDERNUM is above zero; otherwise it stays
            ' hidden from the reset at the top.
            If DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "ORDERNUM") > 0 Then
                LblWONUM.Text = "Work Order #: " & DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "ORDERNUM")
                LblWONUM.Visible = True
            End If
            TdbPhone.Value = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Phone").ToString.Trim()
            TxtCust_Id.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString.Trim()

            ' Any stored value other than "KM", including blank, selects index 1.
            CmbKmMp.SelectedIndex = 0
            If DBFOpen.GetStrData(SysVar.TInvoiceTable, "KmMp").ToString.Trim() = "KM" Then
                CmbKmMp.SelectedIndex = 0
            Else
                CmbKmMp.SelectedIndex = 1
            End If

            ' Each nullable date follows the same rule: a null column empties the picker through
            ' ValueIsDbNull, and otherwise the stored value is copied in.
            If SysVar.TInvoiceTable.Get("InvDate").IsNull Then
                C1DInvDate.ValueIsDbNull = True
            Else
                C1DInvDate.Value = SysVar.TInvoiceTable.Get("InvDate").Value
            End If

            If SysVar.TInvoiceTable.Get("DueDate").IsNull Then
                C1DDueDate.ValueIsDbNull = True
            Else
                C1DDueDate.Value = SysVar.TInvoiceTable.Get("DueDate").Value
            End If

            If SysVar.TInvoiceTable.Get("MVDate").IsNull Then
                C1DMVDate.ValueIsDbNull = True
            Else
                C1DMVDate.Value = SysVar.TInvoiceTable.Get("MvDate").Value
            End If

            If SysVar.TInvoiceTable.Get("ServiceDue").IsNull Then
                C1DServiceDue.ValueIsDbNull = True
            Else
                C1DServiceDue.Value = SysVar.TInvoiceTable.Get("ServiceDue").Value
            End If

            If SysVar.TInvoiceTable.Get("WarrantyDate").IsNull Then
                C1DWarrantyDate.ValueIsDbNull = True
            Else
                C1DWarrantyDate.Value = SysVar.TInvoiceTable.Get("WarrantyDate").Value
            End If

            ' This gives the same KM test for the due reading, with one extra rule. A blank value
            ' first selects index 1 and is then reset to 0 by the length check, so a record with
            ' no unit shows index 0.
            If DBFOpen.GetStrData(SysVar.TInvoiceTable, "KmMpDue") = "KM" Then
                CmbKmMpDue.SelectedIndex = 0
            Else
                CmbKmMpDue.SelectedIndex = 1
            End If
            If DBFOpen.GetStrData(SysVar.TInvoiceTable, "KmmpDue").ToString.Trim.Length = 0 Then
                CmbKmMpDue.SelectedIndex = 0
            End If

            C1NMileageDue.Value = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "MileageDue")

            If SysVar.TInvoiceTable.Get("Inspection_Date").IsNull Then
                C1DInspection_Date.ValueIsDbNull = True
            Else
                C1DInspection_Date.Value = SysVar.TInvoiceTable.Get("Inspection_Date").Value
            End If

            TxtInspection_No.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Inspection_No").ToString.Trim()

            If SysVar.TInvoiceTable.Get("INS_From").IsNull Then
                C1DIns_From.ValueIsDbNull = True
            Else
                C1DIns_From.Value = SysVar.TInvoiceTable.Get("INS_From").Value
            End If

            If SysVar.TInvoiceTable.Get("INSTO").IsNull Then
                C1DInsTo.ValueIsDbNull = True
            Else
                C1DInsTo.Value = SysVar.TInvoiceTable.Get("INSTO").Value
            End If

            TxtIns_Policy.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Ins_Policy").ToString.Trim()
            TxtModel.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Model").ToString.Trim()
            TxtEngineSerial.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "EngineSerial").ToString.Trim()
            TxtCompany.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Company").ToString.Trim()
            TxtComp2.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Comp2").ToString.Trim()
            TxtAddr1.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Addr1").ToString.Trim()
            TxtAddr2.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Addr2").ToString.Trim()
            TxtCity.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "City").ToString.Trim()
            TxtProvince.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Province").ToString.Trim()
            TxtPostalCode.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "PostalCode").ToString.Trim()
            ChkAcct.Checked = DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "Acct")
            ChkChgPst.Checked = DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "ChgPst")
            ChkSupYn.Checked = DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "SupYn")
            ChkInsInv.Checked = DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "InsInv")
            TxtClaimNo.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "ClaimNo").ToString.Trim
            ' FindString selects the entry whose text begins with the stored code. This needs
            ' LoadGLCode to have filled the list beforehand. The make is upper-cased before its
            ' search.
            C1CGLCode.SelectedIndex = C1CGLCode.FindString(DBFOpen.GetStrData(SysVar.TInvoiceTable, "GlCode").ToString.Trim())
            C1CMake.SelectedIndex = C1CMake.FindString(DBFOpen.GetStrData(SysVar.TInvoiceTable, "Make").ToString.Trim.ToUpper)
            TxtPlateNo.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "PlateNo").ToString.Trim()
            TxtUnitNo.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "UnitNo").ToString.Trim()
            TxtDecal.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Decal").ToString.Trim()
            C1NYear.Value = DBFOpen.GetInt32Data(SysVar.TInvoiceTable, "Year")
            C1NMileage.Value = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Mileage")
            C1NHours.Value = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Hours")
            C1NHoursDue.Value = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "HoursDue")
            TxtBodyStyle.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "BodyStyle").ToString.Trim()
            TxtRemarks.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Remarks").ToString.Trim()
            TxtMech.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Mech").ToString.Trim()
            TxtVeh_Id.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Veh_Id").ToString.Trim()
            TxtRegNo.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "RegNo").ToString.Trim()
            TxtSixId.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "SixId").ToString.Trim()
            TxtEngineSerial.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "EngineSerial").ToString.Trim()
            TxtBodyStyle.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "BodyStyle").ToString.Trim()
            TxtPoNum.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "PoNum").ToString.Trim()
            TxtPstNo.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "PstNo").ToString.Trim()
            TxtCustRef.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Custref").ToString.Trim()
            TxtCostCenter.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "CostCenter").ToString.Trim()
            TxtUserWO.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "UserWo").ToString.Trim()
            ' The label shows the stored invoice number, replacing the "NEW" text used when
            ' adding.
            LblInvoice.Text = DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "Invoice").ToString
            LblInvStat.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "InvStat").ToString.Trim()
            ' The record's truck id is kept in form state; it is zero when adding.
            nTruckId = DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "TRUCKID")
        End If

        ' View mode disables every data control, hides the Make and Save buttons, and turns Cancel
        ' into a centred Exit button.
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
            C1DInvDate.Enabled = False
            C1DMVDate.Enabled = False
            TxtModel.Enabled = False
            CmbKmMp.Enabled = False
            TxtPlateNo.Enabled = False
            TxtUnitNo.Enabled = False
            TxtDecal.Enabled = False
            C1NYear.Enabled = False
            TxtVeh_Id.Enabled = False
            C1CMake.Enabled = False
            TxtSixId.Enabled = False
            TxtRemarks.Enabled = False
            TxtMech.Enabled = False
            TxtBodyStyle.Enabled = False
            TxtEngineSerial.Enabled = False
            TxtPstNo.Enabled = False
            C1NMileage.Enabled = False
            C1NHours.Enabled = False
            C1NHoursDue.Enabled = False
            TxtRegNo.Enabled = False
            TxtPoNum.Enabled = False
            TxtCustRef.Enabled = False
            C1DServiceDue.Enabled = False
            C1DDueDate.Enabled = False
            C1NMileageDue.Enabled = False
            CmbKmMpDue.Enabled = False
            C1CGLCode.Enabled = False
            TxtCostCenter.Enabled = False
            C1DInspection_Date.Enabled = False
            TxtInspection_No.Enabled = False
            C1DInsTo.Enabled = False
            C1DIns_From.Enabled = False
            TxtClaimNo.Enabled = False
            TxtIns_Policy.Enabled = False
            TxtUserWO.Enabled = False
            BtnMake.Visible = False
            BtnSave.Visible = False
            ' Size.Width / 2 is a Double, and it is rounded when stored in the Integer Left. A
            ' width of 801 gives 400.5 - 46 = 354.5, which rounds to the even value 354.
            BtnCancel.Left = (Size.Width / 2) - 46
            BtnCancel.Text = "E&xit"
            ToolTip.SetToolTip(BtnCancel, "Close and Exit Invoice Header")
        Else
            ' In editable modes, the cursor starts on the phone field, which is the first stop in
            ' the Enter-key chain below.
            TdbPhone.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Builds a two-column GL code list: code 100 wide, description 225 wide. The blank first row
    ''' lets index 0 mean "no code".
    ''' </summary>
    Private Sub LoadGLCode()
        C1CGLCode.AddItemTitles("GL CODE;DESCRIPTION")
        C1CGLCode.Splits(0).DisplayColumns(0).Width = 100
        C1CGLCode.Splits(0).DisplayColumns(1).Width = 225
        ' This blank row has 10 and 40 spaces on each side of the column separator.
        C1CGLCode.AddItem(Space(10) & ";" & Space(40))
        Dim lOpenTable As Boolean = True
        Dim k As Integer
        Dim GLCodeTable As New DataSet
        ' The loop ends once Fill succeeds or the user cancels; each failure shows the SQL error
        ' and, on Retry, tries again.
        While lOpenTable
            Dim VistaDBCode As New VistaDBDataAdapter
            Try
                VistaDBCode.SelectCommand = New VistaDBCommand("SELECT * FROM GCODE ORDER BY GLCODE", SysVar.TConn)
                VistaDBCode.Fill(GLCodeTable, "GCODE")
                lOpenTable = False
                VistaDBCode.Dispose()
            Catch ex As Exception
                VistaDBCode.Dispose()
                ' Retry loops back with a fresh adapter. Cancel adds an empty GCODE table, so the
                ' fill loop below sees zero rows instead of failing on a missing table.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "GL Code Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOpenTable = False
                    If Not GLCodeTable.Tables.Contains("GCODE") Then GLCodeTable.Tables.Add("GCODE")
                End If
            End Try
        End While
        ' Each row is added as "code;description"; the semicolon splits it into the two columns
        ' set by AddItemTitles.
        For k = 0 To GLCodeTable.Tables("GCODE").Rows.Count - 1
            C1CGLCode.AddItem(GLCodeTable.Tables("GCODE").Rows(k).Item("GLCODE").ToString.Trim & ";" & GLCodeTable.Tables("GCODE").Rows(k).Item("DESCRIPT").ToString.Trim)
        Next k
        GLCodeTable.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds the single-column vehicle make list. ClearItems empties it first, so calling this
    ''' again does not duplicate makes; a blank entry stays at index 0.
    ''' </summary>
    Private Sub LoadMakeList()
        Dim k As Integer
        Dim GLCodeTable As New DataSet
        C1CMake.AddItemTitles("Vehicle Make")
        C1CMake.Splits(0).DisplayColumns(0).Width = 190
        C1CMake.ClearItems()
        C1CMake.AddItem(Space(20))
        Dim lOpenTable As Boolean = True
        ' Retries until Fill succeeds or the user cancels, showing the error each time.
        While lOpenTable
            Dim VistaDBCode As New VistaDBDataAdapter
            Try
                ' Only the MAKE column is used, sorted alphabetically by the query.
                VistaDBCode.SelectCommand = New VistaDBCommand("SELECT * FROM TRMAKE ORDER BY MAKE", SysVar.TConn)
                VistaDBCode.Fill(GLCodeTable, "TRMAKE")
                lOpenTable = False
                VistaDBCode.Dispose()
            Catch ex As Exception
                VistaDBCode.Dispose()
                ' As with the GL codes, Cancel leaves an empty TRMAKE table so that the loop below
                ' adds nothing.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Vehicle Make Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lOpenTable = False
                    If Not GLCodeTable.Tables.Contains("TRMAKE") Then GLCodeTable.Tables.Add("TRMAKE")
                End If
            End Try
        End While
        For k = 0 To GLCodeTable.Tables("TRMAKE").Rows.Count - 1
            C1CMake.AddItem(GLCodeTable.Tables("TRMAKE").Rows(k).Item("MAKE").ToString.Trim)
        Next k
        GLCodeTable.Dispose()
    End Sub

    ''' <summary>
    ''' Assigning Nothing resets each form-level variable to its type's default (zero, False or a
    ''' null reference) before the form closes. A garbage collection is then requested.
    ''' </summary>
    Private Sub InvHead_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        lAddErr = Nothing
        cMode = Nothing
        nInvNo = Nothing
        cOldCustCode = Nothing
        cOldPhone = Nothing
        nTruckId = Nothing
        nCustDueDays = Nothing
        lIxsator = Nothing
        lUpdateInvData = Nothing
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Makes Enter act as field navigation. For this form-level handler to see keys typed into
    ''' child controls, the form's KeyPreview must be on.
    ''' </summary>
    Private Sub InvHead_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Controls named with the C1D prefix are the date pickers. For them, Enter is only
            ' marked handled, and focus does not move.
            If Mid(Me.ActiveControl.Name.ToString.ToUpper, 1, 3) = "C1D" Then
                e.Handled = True
            Else
                e.Handled = True
                ' When lIxsator is set, Enter in the unit number field jumps to Remarks.
                If lIxsator Then
                    If Me.ActiveControl.Name.ToString.Trim.ToUpper = "TXTUNITNO" Then
                        TxtRemarks.Focus()
                        e.SuppressKeyPress = True
                        Exit Sub
                    End If
                End If
                ' Any other control moves to the next tab stop through a simulated Tab. The Enter
                ' key press is suppressed so the control itself never receives it.
                If (Not Me.ActiveControl.Name.ToString.Trim.ToUpper = "TXTCUST_ID") And (Not Me.ActiveControl.Name.ToString.Trim.ToUpper = "TDBPHONE") Then
                    SendKeys.Send("{Tab}")
                    e.SuppressKeyPress = True
                Else
                    ' From the customer id, a filled id jumps to the plate number and skips the
                    ' address fields, which come from the customer. An empty id goes to the
                    ' company name for manual entry.
                    If Me.ActiveControl.Name.ToString.Trim.ToUpper = "TXTCUST_ID" Then
                        If TxtCust_Id.Text.ToString.Trim.Length > 0 Then
                            TxtPlateNo.Focus()
                        Else
                            TxtCompany.Focus()
                        End If
                    End If
                    ' From the phone field, Enter always moves to the customer id.
                    If Me.ActiveControl.Name.ToString.Trim.ToUpper = "TDBPHONE" Then
                        TxtCust_Id.Focus()
                    End If
                End If
            End If
        End If
    End Sub

End Class
