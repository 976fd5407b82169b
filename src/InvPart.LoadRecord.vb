' Loads and shows one invoice's part lines, and sets the tax, fleet and price flags that the
' form's fields share. CheckPstStat reads the invoice header for nInvoice and then that invoice's
' customer. From them it sets lInvPst, lFleet, lFleetGST, lFleetPST, nDisPer, dInvoiceDate and
' cSetPrice. OpenDatabases binds the grid to the invoice's INVPART rows. LoadInvPartRec fills the
' edit controls for nDetId from TInvPartTable and TCoreAdjustTable, and BtnSet switches the form
' between browsing and editing. Both loaders clear lCalc on entry and set it only at the end, and
' FormClosing returns every shared field to its starting value.
Option Compare Text

Imports C1.Win.C1TrueDBGrid
Imports VistaDB.Provider
Imports System.Math

Partial Public Class InvPart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Defaults are set first and are kept whenever a query returns no rows. The customer lookup
    ''' needs CUST_ID from the header, so the invoice query must run before the customer query.
    ''' </summary>
    Private Sub CheckPstStat()
        Dim cCustomer As String
        Dim nCount As Integer
        Dim cSQLStr As String
        Dim xDataSet As DataSet
        Dim lDB_OK As Boolean

        cCustomer = ""
        lCalc = False
        dInvoiceDate = "MARCH 1, 1990"
        cSetPrice = "PRICE 1"
        lInvPst = False
        lFleet = False
        lFleetGST = False
        lFleetPST = False
        nDisPer = 0

        lDB_OK = True

        xDataSet = New DataSet

        ' nInvoice is joined into the SQL text as a bare number, without quotes.
        cSQLStr = "SELECT INVOICE, INVDATE, DISPPER, CHGPST, FLEETCUST, CUST_ID FROM INVOICE WHERE INVOICE = " & nInvoice

        ' Runs the query again until Fill returns or the user cancels. Each failure shows its
        ' message, and on Retry the same SQL is tried again.
        Do While lDB_OK
            Dim xAdapt As New VistaDBDataAdapter
            Try
                xAdapt.SelectCommand = New VistaDBCommand(cSQLStr.ToString, SysVar.TConn)
                With xAdapt
                    .Fill(xDataSet, "INVOICE")
                    ' The flag is cleared here after Fill returns, so a Fill that throws leaves it
                    ' True and the loop repeats unless the user cancels.
                    lDB_OK = False
                End With

            Catch SqlExcept As Exception
                ' On Cancel an empty INVOICE table is added, so the row loop below finds a table
                ' with zero rows and the defaults stay. On Retry lDB_OK stays True and the loop
                ' runs again with a new adapter.
                If MsgBox(SqlExcept.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Header Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lDB_OK = False
                    If Not xDataSet.Tables.Contains("INVOICE") Then xDataSet.Tables.Add("INVOICE")
                End If
            Finally
                ' This runs on every pass, success or failure, so each retry builds its own
                ' command and adapter.
                xAdapt.SelectCommand.Dispose() : xAdapt.Dispose()
            End Try
        Loop


        ' Every returned row is applied in turn, so if more than one comes back, the values of the
        ' last row win.
        For nCount = 0 To xDataSet.Tables("INVOICE").Rows.Count - 1
            cCustomer = xDataSet.Tables("INVOICE").Rows(nCount).Item("CUST_ID").ToString.Trim
            If Not IsDBNull(xDataSet.Tables("INVOICE").Rows(nCount).Item("INVDATE")) Then
                ' Only the date part is kept, and a null INVDATE falls back to today's date rather
                ' than to the default above.
                dInvoiceDate = CType(xDataSet.Tables("INVOICE").Rows(nCount).Item("INVDATE"), Date).Date
            Else
                dInvoiceDate = Now.Date
            End If
            lInvPst = CBool(xDataSet.Tables("INVOICE").Rows(nCount).Item("CHGPST"))
            lFleet = CBool(xDataSet.Tables("INVOICE").Rows(nCount).Item("FLEETCUST"))

            nDisPer = CDbl(xDataSet.Tables("INVOICE").Rows(nCount).Item("DISPPER"))
            ' A discount of 1 or more is read as a percentage and one below 1 as a fraction. For
            ' example, 15 becomes 0.15 and 0.15 stays 0.15, while a stored 1 becomes 0.01.
            If nDisPer >= 1 Then
                nDisPer /= 100
            End If
        Next nCount

        xDataSet.Dispose()

        ' The customer query runs only when the header gave a non-blank CUST_ID. The id goes
        ' through FillInSpace with width 20 and is then quoted by PrepareStr.
        If cCustomer.ToString.Trim.Length > 0 Then
            cCustomer = FillInSpace(cCustomer.ToString, 20)
            lDB_OK = True

            xDataSet = New DataSet()

            cSQLStr = "SELECT CUST_ID, FLEETCUST, FLEETGST, FLEETPST, SETPRICE FROM CUSTOMER " & _
                      "WHERE CUST_ID = " & PrepareStr(cCustomer.ToString)

            Do While lDB_OK
                Dim xAdapt As New VistaDBDataAdapter
                Try
                    xAdapt.SelectCommand = New VistaDBCommand(cSQLStr.ToString, SysVar.TConn)

                    With xAdapt
                        .Fill(xDataSet, "CUSTOMER")
                        lDB_OK = False
                    End With
                Catch SqlExcept As Exception
                    If MsgBox(SqlExcept.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lDB_OK = False
                        ' This follows the same pattern as the header query: Cancel leaves an
                        ' empty CUSTOMER table, so the loop below does nothing.
                        If Not xDataSet.Tables.Contains("CUSTOMER") Then xDataSet.Tables.Add("CUSTOMER")
                    End If
                Finally
                    xAdapt.SelectCommand.Dispose() : xAdapt.Dispose()
                End Try
            Loop

            For nCount = 0 To xDataSet.Tables("CUSTOMER").Rows.Count - 1
                ' The customer's FLEETCUST replaces the value read from the invoice header.
                ' FLEETGST and FLEETPST are read only for fleet customers; otherwise they stay
                ' False from the reset.
                lFleet = CBool(xDataSet.Tables("CUSTOMER").Rows(nCount).Item("FLEETCUST"))
                If lFleet = True Then
                    lFleetGST = CBool(xDataSet.Tables("CUSTOMER").Rows(nCount).Item("FLEETGST"))
                    lFleetPST = CBool(xDataSet.Tables("CUSTOMER").Rows(nCount).Item("FLEETPST"))
                End If

                ' A null SETPRICE turns into an empty string, which replaces the "PRICE 1"
                ' default.
                cSetPrice = xDataSet.Tables("CUSTOMER").Rows(nCount).Item("SETPRICE").ToString.Trim
            Next nCount

            xDataSet.Dispose()
        End If

        ' lCalc becomes True only after all header and customer values are in place.
        lCalc = True
    End Sub

    ''' <summary>
    ''' Loads the invoice's detail rows, ordered by DETID, into a new DataSet and binds the grid to
    ''' it.
    ''' </summary>
    Private Sub OpenDatabases()

        Dim xDataSet As DataSet
        Dim cColNames As String
        Dim lDB_OK As Boolean


        lDB_OK = True

        xDataSet = New DataSet

        cColNames = "DETID, INVOICE, DESCRIPT, PARTNO, EACH, TOTAL, QTY"

        Do While lDB_OK
            Dim xAdapt As New VistaDBDataAdapter
            Try

                xAdapt.SelectCommand = New VistaDBCommand("SELECT " & cColNames.ToString & " FROM INVPART " & _
                                                          "WHERE INVOICE = " & nInvoice & " ORDER BY DETID", SysVar.TConn)
                With xAdapt
                    .Fill(xDataSet, "INVPART")

                    ' Binding happens only after Fill succeeds; if the user cancels, the grid is
                    ' left unbound and no empty table is added.
                    DbGInvPart.SetDataBinding(xDataSet, "INVPART", True)
                    lDB_OK = False
                End With

            Catch SqlExcept As Exception
                ' Unlike the header queries, this message also shows the exception's stack trace.
                If MsgBox(SqlExcept.Message + " " + SqlExcept.StackTrace, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Detail - Part Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lDB_OK = False
                End If
            Finally
                xAdapt.SelectCommand.Dispose() : xAdapt.Dispose()
            End Try
        Loop


    End Sub

    ''' <summary>
    ''' Resets the line-level state and relabels the tax captions. It then fills the controls in one
    ''' of three ways: defaults for a new line, stored values when nDetId is found, or zeros when it
    ''' is not found. In VIEW mode it then locks the inputs.
    ''' </summary>
    Private Sub LoadInvPartRec()
        Dim cVendor As String

        lCalc = False
        lCorePart = False
        lCoreRet = False

        nCost = 0.0
        nBillTot = 0.0

        lUserPst = False
        LblVendor.ResetText()

        ' Each caption changes only when its SysVar text is non-blank; otherwise the caption
        ' already on the control stays. The PST, OtherTax1, OtherTax2, OtherTax3 and OtherTax4
        ' checkboxes use the untrimmed text, while their labels use the trimmed text.
        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            ChkChgPst.Text = "Charge " & SysVar.iPstText.ToString
            LblPst.Text = SysVar.iPstText.ToString.Trim & ":"
        End If

        If SysVar.iGstText.ToString.Trim.Length > 0 Then
            LblGst.Text = SysVar.iGstText.ToString.Trim & ":"
            ChkChgGST.Text = "Charge " & SysVar.iGstText.ToString.Trim
        End If

        If SysVar.iOtherTax1Text.ToString.Trim.Length > 0 Then
            ChkChgOtherTax1.Text = "Charge " & SysVar.iOtherTax1Text.ToString
            LblOtherTax1.Text = SysVar.iOtherTax1Text.ToString.Trim & ":"
        End If

        If SysVar.iOtherTax2Text.ToString.Trim.Length > 0 Then
            ChkChgOtherTax2.Text = "Charge " & SysVar.iOtherTax2Text.ToString
            LblOtherTax2.Text = SysVar.iOtherTax2Text.ToString.Trim & ":"
        End If

        If SysVar.iOtherTax3Text.ToString.Trim.Length > 0 Then
            ChkChgOtherTax3.Text = "Charge " & SysVar.iOtherTax3Text.ToString
            LblOtherTax3.Text = SysVar.iOtherTax3Text.ToString.Trim & ":"
        End If

        If SysVar.iOtherTax4Text.ToString.Trim.Length > 0 Then
            ChkChgOtherTax4.Text = "Charge " & SysVar.iOtherTax4Text.ToString
            LblOtherTax4.Text = SysVar.iOtherTax4Text.ToString.Trim & ":"
        End If

        cOldPartNo = ""
        nOldQty = 0
        LblChg.Text = "Updated By: "
        LblOnHand.Text = "Qty On Hand: 0"

        If lNewRec Then
            ' GST is checked by default unless RetIsItUS returns True. For fleet customers this is
            ' overridden further down.
            ChkChgGST.Checked = CBool(IIf(RetIsItUS(), False, True))
            C1NQty.Value = 1
            C1NCoreQty.Value = 0
            TxtVendor.Text = ""

            ' The date control is enabled just long enough to be cleared and then disabled again,
            ' so it ends in the same Enabled state it started in. The same pattern appears in both
            ' other branches.
            If C1DRetDate.Enabled = False Then
                C1DRetDate.Enabled = True
                C1DRetDate.Clear()
                C1DRetDate.Enabled = False
            Else
                C1DRetDate.Clear()
            End If

            C1NEach.Value = 0
            C1NTotal.Value = 0
            C1NPrice.Value = 0
            C1NPst.Value = 0
            C1NOtherTax1.Value = 0
            C1NOtherTax2.Value = 0
            C1NOtherTax3.Value = 0
            C1NOtherTax4.Value = 0

            C1NGST.Value = 0

            TxtDescript.Text = ""
            TxtPartNo.Text = ""

            ' The default PST check comes from the invoice's CHGPST flag, so CheckPstStat must run
            ' before this for the default to match the invoice.
            ChkChgPst.Checked = lInvPst
            ChkChgOtherTax1.Checked = False
            ChkChgOtherTax2.Checked = False
            ChkChgOtherTax3.Checked = False
            ChkChgOtherTax4.Checked = False
            C1NLevy.Value = 0

            C1NLevyEach.Value = 0
            C1NSubTot.Value = 0
            C1NCost.Value = 0

            ' For a fleet customer, only the GST checkbox is replaced, using the customer's fleet
            ' GST flag.
            If lFleet Then
                ChkChgGST.Checked = lFleetGST
            End If

            ChkWarrantyReplacement.Checked = False

            TxtPartGroup.Text = ""
            C1DWarrantyToDate.Clear()
        Else
            ' The line is looked up by its DETID in the INVPART_DETID index. If no match is found,
            ' the Else branch below zeros the controls.
            If TInvPartTable.Find("DETID:" & nDetId, "INVPART_DETID", False, False) = True Then
                TxtDescript.Text = GetStrData(TInvPartTable, "Descript").ToString.Trim
                C1NQty.Value = GetInt64Data(TInvPartTable, "Qty")
                C1NCoreQty.Value = GetInt64Data(TInvPartTable, "CoreQty")
                C1NEach.Value = GetDoubleData(TInvPartTable, "Each")
                C1NPrice.Value = GetDoubleData(TInvPartTable, "Price")
                ' The stored Price is also kept in nBillTot, apart from the control's value.
                nBillTot = GetDoubleData(TInvPartTable, "Price")
                ' The subtotal is rebuilt as levy plus price, rounded to 2 places. For example, a
                ' levy of 1.5 and a price of 10.25 give 11.75.
                C1NSubTot.Value = Round(GetDoubleData(TInvPartTable, "Levy") + GetDoubleData(TInvPartTable, "Price"), 2)
                C1NLevy.Value = GetDoubleData(TInvPartTable, "Levy")
                C1NLevyEach.Value = GetDoubleData(TInvPartTable, "LevyEach")

                C1NTotal.Value = GetDoubleData(TInvPartTable, "Total")
                TxtPartNo.Text = GetStrData(TInvPartTable, "PartNo").ToString.Trim
                ' cOldPartNo, and nOldQty further down, hold the part number and quantity exactly
                ' as loaded.
                cOldPartNo = GetStrData(TInvPartTable, "PartNo").ToString.Trim
                ChkChgPst.Checked = GetBooleanData(TInvPartTable, "ChgPst")
                ChkChgGST.Checked = GetBooleanData(TInvPartTable, "ChgGst")
                ChkChgOtherTax1.Checked = GetBooleanData(TInvPartTable, "ChgOtherTax1")
                ChkChgOtherTax2.Checked = GetBooleanData(TInvPartTable, "Chgothertax2")
                ChkChgOtherTax3.Checked = GetBooleanData(TInvPartTable, "Chgothertax3")
                ChkChgOtherTax4.Checked = GetBooleanData(TInvPartTable, "Chgothertax4")

                C1NOtherTax1.Value = GetDoubleData(TInvPartTable, "OtherTax1")
                C1NOtherTax2.Value = GetDoubleData(TInvPartTable, "OtherTax2")
                C1NOtherTax3.Value = GetDoubleData(TInvPartTable, "OtherTax3")
                C1NOtherTax4.Value = GetDoubleData(TInvPartTable, "OtherTax4")
                C1NGST.Value = GetDoubleData(TInvPartTable, "Gst")
                C1NPst.Value = GetDoubleData(TInvPartTable, "Pst")
                nOldQty = GetInt64Data(TInvPartTable, "Qty")
                nCost = GetDoubleData(TInvPartTable, "Cost")
                ChkWarrantyReplacement.Checked = GetBooleanData(TInvPartTable, "WarrantyReplaceMent")
                TxtPartGroup.Text = GetStrData(TInvPartTable, "PartGroup").ToString.Trim

                ' The control is cleared before the null check, so a line with no warranty date
                ' shows an empty field instead of the previous line's date.
                C1DWarrantyToDate.Clear()

                If TInvPartTable.Get("WarrantyToDate").IsNull = False Then
                    C1DWarrantyToDate.Value = TInvPartTable.Get("WarrantyToDate").Value
                End If

                If SysVar.iGstText.ToString.Trim.Length > 0 Then
                    LblGst.Text = SysVar.iGstText.ToString.Trim & ":"
                    ChkChgGST.Text = "Charge " & SysVar.iGstText.ToString.Trim
                End If

                ' LblChg is built from "Updated By:", then the user id, then the change date. Each
                ' piece is added only when present and is separated by two spaces. Trim removes
                ' the label's trailing space first.
                If GetStrData(TInvPartTable, "UserId").ToString.Trim.Length > 0 Then
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " & GetStrData(TInvPartTable, "UserId").ToString.Trim
                End If

                If TInvPartTable.Get("ChgDate").IsNull = False Then
                    ' The change date is shown as a month abbreviation, day and year, followed by
                    ' a 12-hour time with AM/PM.
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " & Format(TInvPartTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
                End If

                ' The on-hand quantity comes from RetPartQty and is shown with thousands
                ' separators and two decimals, so 1234.5 shows as "1,234.50".
                LblOnHand.Text = "Qty On Hand: " & Format(RetPartQty(GetStrData(TInvPartTable, "PartNo").ToString), "###,###,##0.00")
                TxtVendor.Text = ""
                LblVendor.ResetText()

                If C1DRetDate.Enabled = False Then
                    C1DRetDate.Enabled = True
                    C1DRetDate.Clear()
                    C1DRetDate.Enabled = False
                Else
                    C1DRetDate.Clear()
                End If

                ' The core fields are reset before the adjustment lookup, so a line with no core
                ' adjustment shows a blank vendor, an empty return date and zeros.
                C1NCoreQty.Value = 0
                C1NCost.Value = 0

                ' The core adjustment is found by the same DETID in COREADJ_DETID. The vendor id
                ' is padded to width 20 for the name lookup but shown trimmed in the text box.
                If TCoreAdjustTable.Find("DETID:" & nDetId, "COREADJ_DETID", False, False) = True Then
                    cVendor = GetStrData(TCoreAdjustTable, "Vendor").ToString.Trim
                    cVendor = FillInSpace(cVendor.ToString, 20)
                    TxtVendor.Text = cVendor.ToString.Trim
                    LblVendor.Text = ReturnNameOrDecription("VENDOR", "VENDOR", cVendor.ToString, "NAME", "").ToString.Trim
                    If TCoreAdjustTable.Get("AdjDate").IsNull = False Then

                        C1DRetDate.Value = TCoreAdjustTable.Get("AdjDate").Value
                    End If


                    C1NCoreQty.Value = GetInt64Data(TCoreAdjustTable, "Qty")
                    ' nOldCoreQty is set only when an adjustment record exists.
                    nOldCoreQty = GetInt64Data(TCoreAdjustTable, "Qty")
                    C1NCost.Value = GetDoubleData(TCoreAdjustTable, "Cost")

                    ' A Complete adjustment marks the core as returned through lCoreRet.
                    If GetBooleanData(TCoreAdjustTable, "Complete") Then
                        lCoreRet = True
                    End If
                End If

                ' lCorePart is checked only for a non-blank part number; otherwise it stays False
                ' from the reset at the top.
                If GetStrData(TInvPartTable, "PartNo").ToString.Trim.Length > 0 Then
                    lCorePart = CheckIfPartACorePart(GetStrData(TInvPartTable, "PartNo").ToString)
                End If
            Else
                ' When DETID is not found, the controls are cleared much as for a new line, but
                ' the quantity is 0 instead of 1 and the GST checkbox keeps its current state.
                C1NQty.Value = 0
                C1NCoreQty.Value = 0
                C1NEach.Value = 0
                C1NTotal.Value = 0
                C1NPrice.Value = 0
                C1NPst.Value = 0
                C1NSubTot.Value = 0
                C1NLevy.Value = 0

                C1NLevyEach.Value = 0
                C1NOtherTax1.Value = 0
                C1NOtherTax2.Value = 0
                C1NOtherTax3.Value = 0
                C1NOtherTax4.Value = 0
                C1NGST.Value = 0

                TxtDescript.Text = ""


                If C1DRetDate.Enabled = False Then
                    C1DRetDate.Enabled = True
                    C1DRetDate.Clear()
                    C1DRetDate.Enabled = False
                Else
                    C1DRetDate.Clear()
                End If

                TxtVendor.Text = ""
                TxtPartNo.Text = ""
                C1NCost.Value = 0
                ChkChgPst.Checked = lInvPst
                ChkChgOtherTax1.Checked = False
                ChkChgOtherTax2.Checked = False
                ChkChgOtherTax3.Checked = False
                ChkChgOtherTax4.Checked = False

                ChkWarrantyReplacement.Checked = False

                TxtPartGroup.Clear()
                C1DWarrantyToDate.Clear()

            End If
        End If

        ' Under Option Compare Text this match ignores case. The checkboxes are not in this list,
        ' so they keep whatever Enabled state they already have.
        If cMode.ToString.Trim = "VIEW" Then
            TxtDescript.Enabled = False
            C1NQty.Enabled = False
            C1NEach.Enabled = False
            C1NPrice.Enabled = False
            C1NTotal.Enabled = False
            C1NOtherTax1.Enabled = False
            C1NOtherTax2.Enabled = False
            C1NOtherTax3.Enabled = False
            C1NOtherTax4.Enabled = False
            C1NPst.Enabled = False
            C1NGST.Enabled = False
            C1NCoreQty.Enabled = False
            TxtPartNo.Enabled = False
            C1NSubTot.Enabled = False
            C1NLevy.Enabled = False

            C1NLevyEach.Enabled = False
            TxtVendor.Enabled = False
            C1DRetDate.Enabled = False
            C1NCost.Enabled = False
            TxtPartGroup.Enabled = False
            C1DWarrantyToDate.Enabled = False
        End If

        ' lCalc is set back to True only after every control has been filled.
        lCalc = True

    End Sub

    ''' <summary>
    ''' When lSet is True the form is in editing mode: the navigation buttons and grid are disabled,
    ''' Save and Cancel are shown, and the inputs are enabled. False reverses this. The total, GST,
    ''' OtherTax1, OtherTax2, OtherTax3, OtherTax4, subtotal and levy amount fields are disabled in
    ''' both cases.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)


        BtnEdit.Enabled = Not lSet
        BtnAdd.Enabled = Not lSet
        BtnDel.Enabled = Not lSet

        BtnLabour.Enabled = Not lSet

        DbGInvPart.Enabled = Not lSet

        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet
        TxtDescript.Enabled = lSet
        C1NQty.Enabled = lSet
        C1NEach.Enabled = lSet
        C1NPrice.Enabled = lSet
        C1NTotal.Enabled = False
        C1NOtherTax1.Enabled = False
        C1NOtherTax2.Enabled = False
        C1NOtherTax3.Enabled = False
        C1NOtherTax4.Enabled = False
        C1NGST.Enabled = False

        C1NPst.Enabled = lSet
        C1NLevyEach.Enabled = lSet
        C1NSubTot.Enabled = False
        C1NLevy.Enabled = False
        TxtPartNo.Enabled = lSet
        ChkChgGST.Enabled = lSet
        ChkChgPst.Enabled = lSet
        ChkChgOtherTax1.Enabled = lSet
        ChkChgOtherTax2.Enabled = lSet
        ChkChgOtherTax3.Enabled = lSet
        ChkChgOtherTax4.Enabled = lSet
        C1NCoreQty.Enabled = lSet
        TxtVendor.Enabled = lSet
        C1DRetDate.Enabled = lSet
        C1NCost.Enabled = lSet

        C1DWarrantyToDate.Enabled = lSet
        ChkWarrantyReplacement.Enabled = lSet

        TxtPartGroup.Enabled = lSet


    End Sub

    Private Sub InvPart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim nReply As Integer

        ' The grid layout is offered for saving only when lColChg is set. Yes writes INVPARTS.TXT
        ' under the user data path and also calls SaveGridLayOut.
        If lColChg = True Then
            nReply = MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout")

            If nReply = MsgBoxResult.Yes Then
                DbGInvPart.SaveLayout(ReturnUserDataPath.ToString & "INVPARTS.TXT")
                SaveGridLayOut("INVPARTS")
            End If
        End If

        ' fInvTot is disposed only outside VIEW mode, but the reference is cleared in every mode.
        If cMode.ToString <> "VIEW" Then
            fInvTot.Dispose()
        End If

        ' Every shared field goes back to its starting value, so the next invoice loads from a
        ' clean state.
        fInvTot = Nothing
        lFirstTime = False
        nInvoice = 0
        nDetId = 0
        nOldQty = 0
        nOldCoreQty = 0
        lNewRec = False
        lDClick = False
        lInvPst = False
        lUserPst = False
        cMode = Nothing
        cOldPartNo = Nothing
        nDisPer = 0
        nCost = 0
        nBillTot = 0
        dInvoiceDate = Nothing
        lFleetGST = False
        lFleetPST = False
        lFleet = False
        lColChg = False
        lCorePart = False
        lCoreRet = False
        lDisplay = False
        lCalc = False
        lIxsator = False


        ' The core adjustment table is closed and disposed when the form closes.
        TCoreAdjustTable.Close()
        TCoreAdjustTable.Dispose()

        System.GC.Collect()

    End Sub
    ''' <summary>
    ''' Only the Return key is handled; every other key passes through untouched.
    ''' </summary>
    Private Sub InvPart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode <> Keys.Return Then
            Exit Sub
        End If

        ' For these three license codes, Enter inside the description box exits before e.Handled
        ' is set, so the key reaches the text box unchanged.
        If SysVar.iLicCode.ToString.Trim = "LICENSE_CODE_1" Or SysVar.iLicCode.ToString.Trim = "LICENSE_CODE_2" Or SysVar.iLicCode.ToString.Trim = "LICENSE_CODE_3" Then
            If Me.ActiveControl.Name.ToString.ToUpper = "TXTDESCRIPT" Then Exit Sub
        End If

        ' In this mode, Enter in the description box jumps to Save once Each is non-zero; anywhere
        ' else, and whenever Each is zero, it acts as Tab. SuppressKeyPress is not set on this
        ' path.
        If lIxsator = True Then
            e.Handled = True

            If Not C1NEach.Value = 0 Then
                If Me.ActiveControl.Name.ToString.Trim.ToUpper = "TXTDESCRIPT" Then
                    BtnSave.Focus()
                Else
                    SendKeys.Send("{Tab}")
                End If
            Else
                SendKeys.Send("{Tab}")
            End If
        Else
            ' Otherwise Enter always acts as Tab, and SuppressKeyPress stops the original key
            ' press from reaching the control.
            e.Handled = True

            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
        End If


    End Sub

End Class
