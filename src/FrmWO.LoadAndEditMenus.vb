' Shows one work order from the shared order table on a read-only form, and runs the menu actions
' that open dialogs to create, edit, search or step through orders. LoadWORec copies the table's
' current row into the labels, so the table cursor is the state everything shares. After a dialog
' returns OK, the edit and search handlers move that cursor back onto an order with Find on
' WORDER_ORDERNUM and call LoadWORec again. The form-level cIndex names the index used for
' browsing, and nOrderNum holds the order number last shown, which the handlers pass to the
' dialogs. GetWorkOrderStatus opens cancelled or invoiced orders in "VIEW" mode instead of "EDIT",
' and Option Compare Text makes string comparisons in this file ignore case.
Option Compare Text

Partial Public Class FrmWO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form from whatever row SysVar.TWOrderTable is on. Tax captions are set before the
    ''' row check, so they appear even when no order is shown. nOrderNum is set to 0 first, so with
    ''' no current row the handlers that test nWo &gt; 0 open no dialog.
    ''' </summary>
    Private Sub LoadWORec()
        Dim dWODate As Date
        Dim cString As String, cData As String
        dWODate = Now.Date
        ' The contact, phone, email, fleet and balance labels are cleared or hidden up front
        ' because the customer lookup below fills them only on a match. Without this, values from
        ' the previous order would stay on screen.
        LlEMail.Visible = False
        LblContact.ResetText()
        LblPhone.ResetText()
        LblCellNo.ResetText()
        LblFax.ResetText()
        LblFleet.Visible = False
        LblCustBal.Visible = False
        ' The "Updated By:" caption is rebuilt on every load, so the user id and change date added
        ' later never pile up across records.
        LblChg.Text = "Updated By:"
        ' A configured caption replaces the label text only when it is non-blank. A blank setting
        ' keeps whatever text the label already had.
        If SysVar.iGstText.ToString.Trim.Length > 0 Then
            LblGstText.Text = SysVar.iGstText.ToString.Trim & ":"
        End If
        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            ChkChgPst.Text = "Charge " & SysVar.iPstText.ToString.Trim
            LblPstNoText.Text = SysVar.iPstText.ToString.Trim & " No.:"
            LblPstText.Text = SysVar.iPstText.ToString.Trim & ":"
        End If
        If SysVar.iOtherTax1Text.ToString.Trim.Length > 0 Then
            LblOtherTax1Text.Text = SysVar.iOtherTax1Text.ToString.Trim & ":"
        End If
        If SysVar.iOtherTax2Text.ToString.Trim.Length > 0 Then
            LblOtherTax2Text.Text = SysVar.iOtherTax2Text.ToString.Trim & ":"
        End If
        If SysVar.iOtherTax3Text.ToString.Trim.Length > 0 Then
            LblOtherTax3Text.Text = SysVar.iOtherTax3Text.ToString.Trim & ":"
        End If
        If SysVar.iOtherTax4Text.ToString.Trim.Length > 0 Then
            LblOtherTax4Text.Text = SysVar.iOtherTax4Text.ToString.Trim & ":"
        End If

        nOrderNum = 0
        ' With the cursor past either end there is no row to read. Only the order-number label is
        ' cleared, so the other labels keep their earlier text.
        If SysVar.TWOrderTable.EndOfTable Or SysVar.TWOrderTable.StartOfTable Then
            LblOrderNum.ResetText()
        Else
            'load values
            SysVar.twOrderTable.ActiveIndex = cIndex.ToString
            nOrderNum = DBFOpen.GetInt64Data(SysVar.twOrderTable, "OrderNum")
            'got to find Cash or Cust otherwise display Cash phonenumber in contact
            cData = DBFOpen.GetStrData(SysVar.twOrderTable, "Cust_Id").ToString.Trim.ToUpper
            ' Customer ids are brought to the 20-character key width before the CUSTOMER_CUSTID
            ' lookup. An id of more than 20 characters skips the customer table and takes the
            ' cash-customer path below.
            If cData.ToString.Length <= 20 Then
                cData = SysFunc.FillInSpace(cData.ToString, 20)
                ' A hit in the customer table takes the cell, contact, fax and email from the
                ' customer record rather than from the order. EMAIL is shown only when it is
                ' non-blank.
                If SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(cData.ToString), "CUSTOMER_CUSTID", False, False) Then
                    LblCellNo.ResetText()
                    LblContact.ResetText()
                    LblFax.ResetText()
                    LblCellNo.Text = SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TCustomerTable, "CELLNO").ToString).ToString.Trim
                    LblContact.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "CONTACT").ToString.Trim
                    LblFax.Text = SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TCustomerTable, "FAX").ToString).ToString
                    If DBFOpen.GetStrData(SysVar.TCustomerTable, "EMAIL").ToString.Trim.Length > 0 Then
                        LlEMail.Visible = True
                        LlEMail.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "EMAIL").ToString.Trim
                    End If
                    ' The balance appears only when it is positive and the iDispCustBalance
                    ' setting is on. For example, a BALANCE of 1234.5 is shown as "Customer
                    ' Outstanding Balance: $1,234.50".
                    If DBFOpen.GetDoubleData(SysVar.TCustomerTable, "BALANCE") > 0 And SysVar.iDispCustBalance Then
                        LblCustBal.Visible = True
                        LblCustBal.Text = "Customer Outstanding Balance: " & Format(DBFOpen.GetDoubleData(SysVar.TCustomerTable, "BALANCE"), "$###,###,##0.00")
                    End If
                    ' Second way to show the balance. When iLicCode equals the fixed code in the
                    ' condition, a positive balance is shown even with iDispCustBalance off.
                    If Not LblCustBal.Visible Then
                        If SysVar.iLicCode.ToString.Trim = "LICENSE-CODE-PLACEHOLDER" And DBFOpen.GetDoubleData(SysVar.TCustomerTable, "BALANCE") > 0 Then
                            LblCustBal.Visible = True
                            LblCustBal.Text = "Customer Outstanding Balance: " & Format(DBFOpen.GetDoubleData(SysVar.TCustomerTable, "BALANCE"), "$###,###,##0.00")
                            LblCustBal.Refresh()
                        End If
                    End If
                Else
                    ' No customer match: the contact name is taken from the CASHCUST table, keyed
                    ' by the order's phone. A phone whose trimmed length is under 14 is brought to
                    ' 14 characters to fit the key width, and an empty phone leaves the contact
                    ' blank.
                    cData = DBFOpen.GetStrData(SysVar.twOrderTable, "Phone").ToString
                    If cData.ToString.Trim.Length > 0 Then
                        If cData.ToString.Trim.Length < 14 Then
                            cData = SysFunc.FillInSpace(cData.ToString, 14)
                        End If
                        ' Looks up the PHONE key in CASHCUST and returns its CONTACT field. The
                        ' last argument, "", is the default when nothing is found.
                        LblContact.Text = DBFOpen.ReturnNameOrDecription("CASHCUST", "PHONE", cData.ToString, "CONTACT", "").ToString.Trim
                    End If
                End If
            Else
                ' Customer id longer than the key width: same cash-customer contact lookup by
                ' phone as in the no-match branch above.
                cData = DBFOpen.GetStrData(SysVar.twOrderTable, "Phone").ToString
                If cData.ToString.Trim.Length > 0 Then
                    If cData.ToString.Trim.Length < 14 Then
                        cData = SysFunc.FillInSpace(cData.ToString, 14)
                    End If
                    LblContact.Text = DBFOpen.ReturnNameOrDecription("CASHCUST", "PHONE", cData.ToString, "CONTACT", "").ToString.Trim
                End If
            End If
            ' Shows the order's own Cust_Id, trimmed and in its stored case. It is not the
            ' upper-cased, padded key used for the lookup.
            LblCust_Id.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "Cust_Id").ToString.Trim
            LblCompany.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "Company").ToString.Trim
            LblAddr1.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "Addr1").ToString.Trim
            LblAddr2.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "Addr2").ToString.Trim
            LblCity.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "City").ToString.Trim
            LblProvince.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "Province").ToString.Trim

            LblPostalCode.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "PostalCode").ToString.Trim
            LblPhone.Text = SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.twOrderTable, "Phone").ToString)

            ChkAcct.Checked = DBFOpen.GetBooleanData(SysVar.twOrderTable, "Acct")
            ChkChgPst.Checked = DBFOpen.GetBooleanData(SysVar.twOrderTable, "ChgPst")
            ChkSupYn.Checked = DBFOpen.GetBooleanData(SysVar.twOrderTable, "SupYn")
            ' Adds the user id and then the change date to the caption, each after two spaces,
            ' giving "Updated By:  <user>  <date and time>". Either part is left out when it is
            ' blank or null.
            If DBFOpen.GetStrData(SysVar.twOrderTable, "UserId").ToString.Trim.Length > 0 Then
                LblChg.Text = LblChg.Text.ToString.Trim & "  " & DBFOpen.GetStrData(SysVar.twOrderTable, "UserId").ToString.Trim
            End If
            If Not SysVar.twOrderTable.Get("ChgDate").IsNull Then
                LblChg.Text = LblChg.Text.ToString.Trim & "  " & Format(SysVar.twOrderTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
            End If
            If DBFOpen.GetBooleanData(SysVar.twOrderTable, "FLEETCUST") Then
                LblFleet.Visible = True
                LblFleet.Text = "FLEET CUSTOMER"
            Else
                LblFleet.Visible = False
            End If
            ' Numeric fields are given to Text directly and become strings through Visual Basic's
            ' implicit conversion.
            LblYear.Text = DBFOpen.GetInt32Data(SysVar.twOrderTable, "Year")
            LblOrderNum.Text = DBFOpen.GetInt64Data(SysVar.twOrderTable, "OrderNum")
            nOrderNum = DBFOpen.GetInt64Data(SysVar.twOrderTable, "OrderNum")
            LblDecal.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "Decal").ToString.Trim

            ' LblConf is cleared first, so an order with no decal shows no confirmation. Otherwise
            ' the decal is brought to 15 characters and its CONFIRMATION value is read from
            ' DECINV.
            LblConf.ResetText()
            cString = DBFOpen.GetStrData(SysVar.twOrderTable, "Decal").ToString.Trim
            If cString.ToString.Trim.Length > 0 Then
                cString = SysFunc.FillInSpace(cString.ToString, 15)
                LblConf.Text = DBFOpen.ReturnNameOrDecription("DECINV", "DECAL", cString.ToString, "CONFIRMATION", "").ToString.Trim
            End If
            'Finished getting the confirmation field
            LblModel.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "MODEL").ToString.Trim
            LblSixId.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "SIXID").ToString.Trim
            LblMake.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "Make").ToString.Trim
            LblUnitNo.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "UnitNo").ToString.Trim
            LblVeh_Id.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "Veh_Id").ToString.Trim
            LblMileage.Text = DBFOpen.GetDoubleData(SysVar.twOrderTable, "Mileage")
            LblKmMp.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "KmMp").ToString.Trim
            LblPoNum.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "PoNum").ToString.Trim
            LblRegNo.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "RegNo").ToString.Trim
            LblEngineSerial.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "EngineSerial").ToString.Trim
            LblEngineType.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "EngineType").ToString.Trim
            LblTransmissionType.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "TransmissionType").ToString.Trim
            LblRemarks.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "Remarks").ToString.Trim
            LblMech.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "Mech").ToString.Trim

            LblBodyStyle.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "BodyStyle").ToString.Trim
            LblPlateNo.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "PlateNo").ToString.Trim
            LblCustRef.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "CustRef").ToString.Trim
            LblPstNo.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "PstNo").ToString.Trim
            LblGlCode.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "GLCode").ToString.Trim
            LblCostCenter.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "CostCenter").ToString.Trim
            LblClaimNo.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "ClaimNo").ToString.Trim

            LblAssignedUser.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "AssignedUser").ToString.Trim

            LblUserWO.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "UserWo").ToString.Trim
            ' Each date field is tested for null before formatting. A null date clears its label
            ' instead of showing a formatted empty value.
            If SysVar.twOrderTable.Get("MVDate").IsNull Then
                LblMVDate.ResetText()
            Else
                LblMVDate.Text = Format(SysVar.twOrderTable.Get("MvDate").Value, "MMM dd, yyyy")
            End If
            If SysVar.twOrderTable.Get("PickupDate").IsNull Then
                LblPickUpDate.ResetText()
            Else
                ' The pickup date also shows the time of day. The other dates show the day only.
                LblPickUpDate.Text = Format(SysVar.twOrderTable.Get("PickUpDate").Value, "MMM dd, yyyy  hh:mm tt")
            End If
            If SysVar.twOrderTable.Get("Inspection_Date").IsNull Then
                LblInspection_date.ResetText()
            Else
                LblInspection_date.Text = Format(SysVar.twOrderTable.Get("Inspection_date").Value, "MMM dd, yyyy")
            End If

            LblInspection_No.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "Inspection_No").ToString.Trim

            If SysVar.twOrderTable.Get("Ins_From").IsNull Then
                LblIns_From.ResetText()
            Else
                LblIns_From.Text = Format(SysVar.twOrderTable.Get("Ins_From").Value, "MMM dd, yyyy")
            End If
            If SysVar.twOrderTable.Get("InsTo").IsNull Then
                LblInsTo.ResetText()
            Else
                LblInsTo.Text = Format(SysVar.twOrderTable.Get("InsTo").Value, "MMM dd, yyyy")
            End If
            LblIns_Policy.Text = DBFOpen.GetStrData(SysVar.twOrderTable, "Ins_Policy").ToString.Trim

            LblHours.Text = DBFOpen.GetDoubleData(SysVar.twOrderTable, "Hours")

            ' Status text: any invoice number above 0 gives "INVOICED", otherwise "OPEN". The
            ' cancelled flag is checked after that, so a cancelled order reads "CANCELLED" even
            ' when it carries an invoice number. These are the same two conditions that make
            ' GetWorkOrderStatus return "VIEW".
            LblInvoiced.Text = IIf(DBFOpen.GetInt64Data(SysVar.twOrderTable, "Invoice") > 0, "INVOICED", "OPEN")
            LblInvoice.Text = DBFOpen.GetInt64Data(SysVar.twOrderTable, "Invoice")
            If DBFOpen.GetBooleanData(SysVar.twOrderTable, "CancelledWo") Then
                LblInvoiced.Text = "CANCELLED"
            End If
            ' Money values are formatted with a literal dollar sign and thousands grouping. For
            ' example, 12.5 is shown as "$12.50" and 1234567.891 as "$1,234,567.89".
            LblParts.Text = Format(DBFOpen.GetDoubleData(SysVar.twOrderTable, "Parts"), "$###,###,##0.00")
            LblLabour.Text = Format(DBFOpen.GetDoubleData(SysVar.twOrderTable, "Labour"), "$###,###,##0.00")
            LblSupplies.Text = Format(DBFOpen.GetDoubleData(SysVar.twOrderTable, "Supplies"), "$###,###,##0.00")
            LblSubTot.Text = Format(DBFOpen.GetDoubleData(SysVar.twOrderTable, "SubTot"), "$###,###,##0.00")
            LblGst.Text = Format(DBFOpen.GetDoubleData(SysVar.twOrderTable, "Gst"), "$#,###,##0.00")
            LblPst.Text = Format(DBFOpen.GetDoubleData(SysVar.twOrderTable, "Pst"), "$#,###,##0.00")
            LblLevy.Text = Format(DBFOpen.GetDoubleData(SysVar.twOrderTable, "Levy"), "$###,###,##0.00")
            LblOtherTax1.Text = Format(DBFOpen.GetDoubleData(SysVar.twOrderTable, "OtherTax1"), "$#,###,##0.00")
            LblOtherTax2.Text = Format(DBFOpen.GetDoubleData(SysVar.twOrderTable, "OtherTax2"), "$#,###,##0.00")
            LblOtherTax3.Text = Format(DBFOpen.GetDoubleData(SysVar.twOrderTable, "OtherTax3"), "$#,###,##0.00")
            LblOtherTax4.Text = Format(DBFOpen.GetDoubleData(SysVar.twOrderTable, "OtherTax4"), "$#,###,##0.00")
            LblTotal.Text = Format(DBFOpen.GetDoubleData(SysVar.twOrderTable, "Total"), "$###,###,##0.00")
            ' A null order date leaves only the caption. Otherwise dWODate is replaced by the
            ' order date, instead of today's date.
            If SysVar.twOrderTable.Get("OrdDate").IsNull Then
                LblOrdDate.Text = "Work Order Date: "
            Else
                LblOrdDate.Text = "Work Order Date: " & Format(SysVar.twOrderTable.Get("OrdDate").Value, "MMM dd, yyyy")
                dWODate = SysVar.twOrderTable.Get("OrdDate").Value
            End If
            ' The tax captions are set again after the record is loaded. The PST branch here
            ' changes the checkbox and PST-number captions but leaves LblPstText as it was set at
            ' the top.
            If SysVar.iGstText.ToString.Trim.Length > 0 Then
                LblGstText.Text = SysVar.iGstText.ToString.Trim & ":"
            End If
            If SysVar.iPstText.ToString.Trim.Length > 0 Then
                ChkChgPst.Text = "Charge " & SysVar.iPstText.ToString.Trim
                LblPstNoText.Text = SysVar.iPstText.ToString.Trim & " No.:"

            End If
            If SysVar.iOtherTax1Text.ToString.Trim.Length > 0 Then
                LblOtherTax1Text.Text = SysVar.iOtherTax1Text.ToString.Trim & ":"
            End If
            If SysVar.iOtherTax2Text.ToString.Trim.Length > 0 Then
                LblOtherTax2Text.Text = SysVar.iOtherTax2Text.ToString.Trim & ":"
            End If
            If SysVar.iOtherTax3Text.ToString.Trim.Length > 0 Then
                LblOtherTax3Text.Text = SysVar.iOtherTax3Text.ToString.Trim & ":"
            End If
            If SysVar.iOtherTax4Text.ToString.Trim.Length > 0 Then
                LblOtherTax4Text.Text = SysVar.iOtherTax4Text.ToString.Trim & ":"
            End If

        End If

        ' Runs on both paths, empty table or loaded row, after every label has been set.
        StarDollars()
    End Sub

    ''' <summary>
    ''' Returns "VIEW" when the order is cancelled or has an invoice number above 0. It returns
    ''' "EDIT" otherwise, and also when the order is not found, as with order 0. The Find moves the
    ''' shared table cursor onto that order, so callers set the cursor again before they reload.
    ''' </summary>
    Private Function GetWorkOrderStatus(ByVal nWo As Int64) As String
        GetWorkOrderStatus = "EDIT"
        If SysVar.TWOrderTable.Find("ORDERNUM:" & nWo, "WORDER_ORDERNUM", False, False) Then
            If DBFOpen.GetBooleanData(SysVar.TWOrderTable, "CancelledWo") Then
                GetWorkOrderStatus = "VIEW"
            End If
            If DBFOpen.GetInt64Data(SysVar.TWOrderTable, "Invoice") > 0 Then
                GetWorkOrderStatus = "VIEW"
            End If
        End If
    End Function

    Private Sub FrmWO_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Clears the index name and the start order number that FrmWO_Load reads when it chooses where
    ''' to begin.
    ''' </summary>
    Private Sub FrmWO_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cIndex = Nothing
        nStartWO = 0
        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' The form is shown before the record loads, so it is visible while the table is positioned.
    ''' </summary>
    Private Sub FrmWO_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Show()
        'set the default open Order number index
        Dim cData As String
        cIndex = "WORDER_ORDERNUM"
        ' Users limited to their own assigned orders browse by the assigned-user index. Everyone
        ' else browses by order number.
        If Not SysFunc.AssignedWOUser() Then
            cIndex = "WORDER_ASSIGNEDUSER"
        End If
        Try
            SysVar.twOrderTable.ActiveIndex = cIndex.ToString
            ' A start order number above 0 jumps straight to that order by order number, while
            ' cIndex stays as the index used for browsing.
            If nStartWO > 0 Then
                SysVar.twOrderTable.Find("ORDERNUM:" & nStartWO, "WORDER_ORDERNUM", False, False)
            Else
                If Not SysFunc.AssignedWOUser() Then
                    ' The user id is upper-cased and brought to 10 characters to fit the
                    ' ASSIGNEDUSER key width before it is searched.
                    cData = SysVar.iUserId.ToString.Trim.ToUpper
                    cData = SysFunc.FillInSpace(cData.ToString, 10)
                    If Not SysVar.twOrderTable.Find("ASSIGNEDUSER:" & SysFunc.PrepareStr(cData.ToString), "WORDER_ASSIGNEDUSER", True, False) Then
                        ' No order is assigned to this user, so the cursor falls back to the last
                        ' row of the active index.
                        SysVar.twOrderTable.Last()
                    End If
                    cData = Nothing
                Else
                    SysVar.twOrderTable.Last()
                End If
            End If
            'load values
            LoadWORec()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Work Order Database Connection - SQL Error")
        End Try

        ' When SysFunc.RetIsItUS returns true, the "Labour" menu, toolbar and label captions are
        ' switched to the "Labor" spelling.
        If SysFunc.RetIsItUS() Then
            MnuWOEditWOLabourDetail.Text = "Work Order &Labor Detail"
            MnuWOLabour.Text = "&Labor"
            MnuWOViewLabourDetail.Text = "&Labor Detail"
            TSLabour.Text = "Labor"
            TSLabour.ToolTipText = "Work Order Labor"
            LblLabCap.Text = " Labor:"
        End If
        MSWOMenu.CanOverflow = True
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' The search dialog gets the current order number and index name. On OK it hands back the
    ''' chosen order in SysVar.iWorkOrderNum and an index name in SysVar.iRetData. cIndex takes that
    ''' name, so Next then steps through the order the user searched by.
    ''' </summary>
    Private Sub MnuWOFindWOSch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuWOFindWOSch.Click
        Dim nWO As Int64 = nOrderNum

        Dim DialogForm As WorkOrder

        DialogForm = New WorkOrder(nWO, cIndex.ToString)

        If DialogForm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            nWO = SysVar.iWorkOrderNum
            SysVar.TWOrderTable.Find("ORDERNUM:" & nWO, "WORDER_ORDERNUM", False, False)
            cIndex = SysVar.iRetData.ToString
            LoadWORec()
        End If
        DialogForm.Dispose()
    End Sub

    ''' <summary>
    ''' Quick search works the same way, but cIndex is left as it was, so browsing order does not
    ''' change.
    ''' </summary>
    Private Sub MnuWOFindQuickSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuWOFindQuickSearch.Click
        Dim nWo As Int64 = nOrderNum

        Dim DialogForm As WOQSch = New WOQSch(nWo)
        If DialogForm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            nWo = SysVar.iWorkOrderNum
            SysVar.TWOrderTable.Find("ORDERNUM:" & nWo, "WORDER_ORDERNUM", False, False)
            LoadWORec()
        End If
        DialogForm.Dispose()
    End Sub

    ''' <summary>
    ''' Needs write access to work-order maintenance. An unlicensed system with more than 20 order
    ''' rows gets a message, a web page opens, and nothing is added. A table with exactly 20 rows
    ''' can still take one more.
    ''' </summary>
    Private Sub MnuWONew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuWONew.Click
        If SysFunc.ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") Then
            If SysVar.iLicense = False Then
                If SysVar.TWOrderTable.RowCount > 20 Then
                    MsgBox("Truck Repair Shop Invoicing System Maximum Work Orders reached.  DEMO SYSTEM.  Please Register system with Sample Vendor Ltd.", MsgBoxStyle.Critical, "License Required")
                    Process.Start("http://www.sample-vendor.example")
                    Exit Sub
                End If
            End If

            Dim DialogForm As EditWD

            ' Order number 0 with "ADD" opens an empty header. On OK the new number is read from
            ' SysVar.iWorkOrderNum, and the form moves to that order.
            DialogForm = New EditWD(0, "ADD")

            If DialogForm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

                SysVar.TWOrderTable.Find("ORDERNUM:" & SysVar.iWorkOrderNum, "WORDER_ORDERNUM", False, False)
                LoadWORec()

            End If
            DialogForm.Dispose()
        End If
    End Sub

    Private Sub MnuWOEditWOHeader_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuWOEditWOHeader.Click
        Dim cOpen As String
        Dim nWo As Int64

        If SysFunc.ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") Then
            nWo = nOrderNum

            ' The status is looked up before the nWo > 0 test. The dialog opens in "VIEW" mode for
            ' cancelled or invoiced orders and in "EDIT" mode otherwise.
            cOpen = GetWorkOrderStatus(nWo)

            If nWo > 0 Then
                Dim DialogForm As EditWD

                DialogForm = New EditWD(nWo, cOpen.ToString)
                If DialogForm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

                    ' LoadWORec reads whatever row is current, so the cursor is put back on this
                    ' order before the form is refreshed.
                    SysVar.TWOrderTable.Find("ORDERNUM:" & nWo, "WORDER_ORDERNUM", False, False)
                    LoadWORec()
                End If
                DialogForm.Dispose()
            End If
        End If

    End Sub

    Private Sub MnuWOEditWORequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuWOEditWORequest.Click
        MnuWOService_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Alternates the parts and labour dialogs for the same order while SysVar.iRetWOOpen stays
    ''' True. Nothing in this handler sets it False, so the loop ends only when a dialog clears it.
    ''' </summary>
    Private Sub MnuWOEditWOPartsDetail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuWOEditWOPartsDetail.Click
        Dim cOpen As String
        Dim nWo As Int64

        If SysFunc.ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") Then
            nWo = nOrderNum
            If nWo > 0 Then
                cOpen = GetWorkOrderStatus(nWo)

                ' Must be set True before the loop, or a value left False by an earlier cycle
                ' would skip both dialogs.
                SysVar.iRetWOOpen = True
                Do While SysVar.iRetWOOpen
                    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                    Dim DialogForm As WOPart

                    DialogForm = New WOPart(nWo, cOpen.ToString)
                    If DialogForm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

                        SysVar.TWOrderTable.Find("ORDERNUM:" & nWo, "WORDER_ORDERNUM", False, False)
                        LoadWORec()
                    End If
                    DialogForm.Dispose()
                    ' Checked again between the dialogs, so a parts dialog that clears the flag
                    ' ends the cycle without opening labour.
                    If SysVar.iRetWOOpen Then

                        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                        Dim DialogLab As WOLab

                        DialogLab = New WOLab(nWo, cOpen.ToString)
                        If DialogLab.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                            SysVar.TWOrderTable.Find("ORDERNUM:" & nWo, "WORDER_ORDERNUM", False, False)
                            LoadWORec()
                        End If
                        DialogLab.Dispose()
                    End If
                    Cursor.Current = System.Windows.Forms.Cursors.Default
                Loop

            End If
        End If
    End Sub


    ''' <summary>
    ''' Same alternating cycle as the parts handler, but it starts with the labour dialog and
    ''' follows with parts.
    ''' </summary>
    Private Sub MnuWOEditWOLabourDetail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuWOEditWOLabourDetail.Click
        Dim cOpen As String
        Dim nWo As Int64

        If SysFunc.ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") Then
            System.Windows.Forms.Application.DoEvents()
            nWo = nOrderNum
            If nWo > 0 Then
                cOpen = GetWorkOrderStatus(nWo)

                SysVar.iRetWOOpen = True
                Do While SysVar.iRetWOOpen
                    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                    Dim DialogLab As WOLab

                    DialogLab = New WOLab(nWo, cOpen.ToString)
                    If DialogLab.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                        SysVar.TWOrderTable.Find("ORDERNUM:" & nWo, "WORDER_ORDERNUM", False, False)
                        LoadWORec()
                    End If
                    DialogLab.Dispose()
                    System.GC.Collect()
                    If SysVar.iRetWOOpen Then

                        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                        Dim DialogForm As WOPart

                        DialogForm = New WOPart(nWo, cOpen.ToString)
                        If DialogForm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

                            SysVar.TWOrderTable.Find("ORDERNUM:" & nWo, "WORDER_ORDERNUM", False, False)
                            LoadWORec()
                        End If

                        DialogForm.Dispose()
                    End If
                    Cursor.Current = System.Windows.Forms.Cursors.Default

                Loop

            End If
        End If

    End Sub

    Private Sub MnuWOEditShopSupplies_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuWOEditShopSupplies.Click
        ' When automatic shop supplies is checked (the order's SupYn field), manual entry is
        ' refused before the access check runs.
        If ChkSupYn.Checked Then
            MsgBox("Automatic calculation of Shop Supplies CHECKED. Remove Check Mark to enter Shop Supplies Amount Manually.", MsgBoxStyle.Critical, "Shop Supplies")
            Exit Sub
        End If
        If SysFunc.ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") Then
            Dim cOpen As String, nWo As Int64
            ' This handler has no nWo > 0 test. With no order loaded it passes 0, and
            ' GetWorkOrderStatus then returns "EDIT".
            nWo = nOrderNum

            cOpen = GetWorkOrderStatus(nWo)

            Dim DialogForm As WOSup = New WOSup(nWo, cOpen.ToString)
            If DialogForm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

                SysVar.TWOrderTable.Find("ORDERNUM:" & nWo, "WORDER_ORDERNUM", False, False)
                LoadWORec()
            End If
            DialogForm.Dispose()
        End If
    End Sub

    Private Sub MnuWOEditCustomer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuWOEditCustomer.Click
        ' The customer id comes from the label filled by LoadWORec. An empty id opens nothing.
        Dim cCustId As String = LblCust_Id.Text.ToString.Trim

        If cCustId.ToString.Length > 0 Then
            If SysFunc.ScrAccess(SysVar.CUSTOMER_MAINTENANCE, "W") Then
                Dim nWo As Int64 = nOrderNum
                Dim DialogForm As CustEdit

                DialogForm = New CustEdit(cCustId.ToString, False, "EDIT")
                ' On OK the order is reloaded so the contact, email and balance labels show the
                ' edited customer.
                If DialogForm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

                    SysVar.TWOrderTable.Find("ORDERNUM:" & nWo, "WORDER_ORDERNUM", False, False)
                    LoadWORec()
                End If
                DialogForm.Dispose()
            End If
        End If
    End Sub

    Private Sub MnuWOParts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuWOParts.Click
        MnuWOEditWOPartsDetail_Click(sender, e)
    End Sub

    Private Sub MnuWOLabour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuWOLabour.Click
        MnuWOEditWOLabourDetail_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the parts order for this work order, with 0 as the first argument. The dialog result
    ''' is not checked and the form is not reloaded afterwards.
    ''' </summary>
    Private Sub MnuWOPartPO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuWOPartPO.Click
        'Bring Up Parts Order, if no order number was created for the current Work Order create one
        Dim nWo As Int64, nInv As Int64
        nWo = nOrderNum
        nInv = Val(LblInvoice.Text.ToString)

        If SysFunc.ScrAccess(SysVar.PARTS_MAINTENANCE, "W") Then
            If nWo > 0 Then
                Dim DialogForm As POHeader

                DialogForm = New POHeader(0, nWo)

                DialogForm.ShowDialog(Me)
                DialogForm.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Steps one row along cIndex. Past the end it steps back, so the cursor stays on the last row.
    ''' </summary>
    Private Sub MnuWONext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuWONext.Click
        SysVar.TWOrderTable.ActiveIndex = cIndex.ToString
        SysVar.TWOrderTable.MoveBy(1)
        If SysVar.twOrderTable.EndOfTable Then
            SysVar.twOrderTable.MoveBy(-1)
        Else
            ' Users limited to their own orders cannot step onto another user's order. If the next
            ' row's assigned user differs, ignoring case under Option Compare Text, the cursor
            ' steps back. For example, on rows A, A, B, user A on the second A stays there.
            If Not SysFunc.AssignedWOUser() Then
                If Not DBFOpen.GetStrData(SysVar.twOrderTable, "Assigneduser").ToString.Trim = SysVar.iUserId.ToString.Trim Then
                    SysVar.twOrderTable.MoveBy(-1)
                End If
            End If
        End If
        ' Reloads in every case, so the form shows whichever row the cursor ends on, even when it
        ' did not move.
        LoadWORec()
    End Sub

End Class
