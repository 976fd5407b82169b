' Option Compare Text makes every string "=" and "<>" in this file case-insensitive, so the checks
' against "VIEW" and "TXTDESCRIPT" match any casing. The work-order part form fills its entry
' controls from one part line and switches between browsing and editing. On load it opens the
' core-adjust table, sets tooltips and flags, restores the grid layout and calls LoadWOPartRec for
' the grid's current row. LoadWOPartRec either blanks the controls for a new line or copies the
' stored part row, plus any matching core-adjustment row, into them. BtnAdd and BtnCancel pair
' BtnSet with LoadWOPartRec, and closing the form resets the shared fields and closes the table.
Option Compare Text
Imports C1.Win.C1Input
Imports System.ComponentModel
Imports C1.C1Report


Partial Public Class WOPart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the controls for the line identified by nDetId, or with defaults when lNewRec is True.
    ''' lCalc stays False for the whole fill and becomes True only after StarDollars, so it is False
    ''' exactly while the controls are being filled. lCorePart, lCoreRet, nCost and nBillTot are
    ''' cleared first, so a line without core data never keeps values from the previously shown
    ''' line.
    ''' </summary>
    Private Sub LoadWOPartRec()
        lCalc = False
        lCorePart = False
        lCoreRet = False
        nCost = 0
        nBillTot = 0
        lUserPst = False
        LblVendor.ResetText()

        ' Each tax caption is replaced only when its configured text is non-blank. Otherwise the
        ' label and checkbox keep whatever text they already had.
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


        ' These defaults apply to both branches below. Only a found record overwrites them.
        LblOnHand.Text = "Qty On Hand: 0"
        cOldPartNo = ""
        nOldQty = 0
        LblChg.Text = "Updated By: "
        ' A new line starts with quantity 1. GST charging starts as the opposite of RetIsItUS(),
        ' and for a fleet the lFleetGST value replaces that further down.
        If lNewRec = True Then
            ChkChgGST.Checked = IIf(RetIsItUS(), False, True)
            C1NQty.Value = 1
            C1NCoreQty.Value = 0
            TxtVendor.Text = ""
            ' Briefly enabling a disabled date box around Clear leaves it in its original disabled
            ' state. An enabled box is simply cleared.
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
            C1NCost.Value = 0
            C1NLevy.Value = 0
            C1NLevyEach.Value = 0
            C1NSubTot.Value = 0
            ' The PST checkbox default comes from lInvPst. The other four tax checkboxes always
            ' start unchecked.
            ChkChgPst.Checked = lInvPst
            ChkChgOtherTax1.Checked = False
            ChkChgOtherTax2.Checked = False
            ChkChgOtherTax3.Checked = False
            ChkChgOtherTax4.Checked = False
            If lFleet = True Then
                ChkChgGST.Checked = lFleetGST
            End If
            ChkWarrantyReplacement.Checked = False
            TxtPartGroup.Text = ""
            C1DWarrantyToDate.Clear()
        Else
            ' The lookup key is the literal prefix plus the id on the WOPART_DETID index. For
            ' example, nDetId 57 searches for "DETID:57".
            If SysVar.TWOPartTable.Find("DETID:" & nDetId, "WOPART_DETID", False, False) Then
                TxtDescript.Text = DBFOpen.GetStrData(SysVar.TWOPartTable, "Descript").ToString.Trim
                C1NQty.Value = DBFOpen.GetInt64Data(SysVar.TWOPartTable, "Qty")
                C1NEach.Value = DBFOpen.GetDoubleData(SysVar.TWOPartTable, "Each")
                C1NPrice.Value = DBFOpen.GetDoubleData(SysVar.TWOPartTable, "Price")
                ' nBillTot keeps the stored price apart from the editable C1NPrice control.
                nBillTot = DBFOpen.GetDoubleData(SysVar.TWOPartTable, "Price")
                ' The subtotal is levy plus price, rounded to two places. For example, levy 1.5
                ' and price 24.999 give 26.499, which displays as 26.5.
                C1NSubTot.Value = System.Math.Round(DBFOpen.GetDoubleData(SysVar.TWOPartTable, "Levy") + DBFOpen.GetDoubleData(SysVar.TWOPartTable, "Price"), 2)
                C1NLevy.Value = DBFOpen.GetDoubleData(SysVar.TWOPartTable, "Levy")
                C1NLevyEach.Value = DBFOpen.GetDoubleData(SysVar.TWOPartTable, "LevyEach")
                C1NTotal.Value = DBFOpen.GetDoubleData(SysVar.TWOPartTable, "Total")
                C1NOtherTax1.Value = DBFOpen.GetDoubleData(SysVar.TWOPartTable, "OtherTax1")
                C1NOtherTax2.Value = DBFOpen.GetDoubleData(SysVar.TWOPartTable, "OtherTax2")
                C1NOtherTax3.Value = DBFOpen.GetDoubleData(SysVar.TWOPartTable, "OtherTax3")
                C1NOtherTax4.Value = DBFOpen.GetDoubleData(SysVar.TWOPartTable, "OtherTax4")
                C1NGST.Value = DBFOpen.GetDoubleData(SysVar.TWOPartTable, "Gst")
                C1NPst.Value = DBFOpen.GetDoubleData(SysVar.TWOPartTable, "Pst")
                TxtPartNo.Text = DBFOpen.GetStrData(SysVar.TWOPartTable, "PartNo").ToString.Trim
                ' cOldPartNo, and nOldQty further down, keep the part number and quantity as
                ' loaded, separate from the controls the user can change.
                cOldPartNo = DBFOpen.GetStrData(SysVar.TWOPartTable, "PartNo").ToString.Trim
                ChkChgPst.Checked = DBFOpen.GetBooleanData(SysVar.TWOPartTable, "ChgPst")
                ChkChgGST.Checked = DBFOpen.GetBooleanData(SysVar.TWOPartTable, "ChgGst")
                ChkChgOtherTax1.Checked = DBFOpen.GetBooleanData(SysVar.TWOPartTable, "ChgOtherTax1")
                ChkChgOtherTax2.Checked = DBFOpen.GetBooleanData(SysVar.TWOPartTable, "Chgothertax2")
                ChkChgOtherTax3.Checked = DBFOpen.GetBooleanData(SysVar.TWOPartTable, "Chgothertax3")
                ChkChgOtherTax4.Checked = DBFOpen.GetBooleanData(SysVar.TWOPartTable, "Chgothertax4")
                ChkWarrantyReplacement.Checked = DBFOpen.GetBooleanData(SysVar.TWOPartTable, "WarrantyReplaceMent")
                TxtPartGroup.Text = DBFOpen.GetStrData(SysVar.TWOPartTable, "PartGroup").ToString.Trim
                C1DWarrantyToDate.Clear()
                ' A null warranty date leaves the control cleared by the line above.
                If Not SysVar.TWOPartTable.Get("WarrantyToDate").IsNull Then
                    C1DWarrantyToDate.Value = SysVar.TWOPartTable.Get("WarrantyToDate").Value
                End If
                nOldQty = DBFOpen.GetInt64Data(SysVar.TWOPartTable, "Qty")
                nCost = DBFOpen.GetDoubleData(SysVar.TWOPartTable, "Cost")
                If SysVar.iGstText.ToString.Trim.Length > 0 Then
                    LblGst.Text = SysVar.iGstText.ToString.Trim & ":"
                    ChkChgGST.Text = "Charge " & SysVar.iGstText.ToString.Trim
                End If
                ' LblChg was set to "Updated By: " earlier. Trim drops its trailing space before
                ' two spaces and the user id are appended, giving for example "Updated By:
                ' ADMIN". The change timestamp is appended the same way when it is not null.
                If DBFOpen.GetStrData(SysVar.TWOPartTable, "UserId").ToString.Trim.Length > 0 Then
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " & DBFOpen.GetStrData(SysVar.TWOPartTable, "UserId").ToString.Trim
                End If
                If Not SysVar.TWOPartTable.Get("ChgDate").IsNull Then
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " & Format$(SysVar.TWOPartTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
                End If
                ' On-hand quantity uses thousands separators and two decimals. For example, 1234.5
                ' displays as "1,234.50".
                LblOnHand.Text = "Qty On Hand: " & Format$(RetPartQty(DBFOpen.GetStrData(SysVar.TWOPartTable, "PartNo").ToString), "###,###,##0.00")
                ' The core fields are blanked before the core-adjustment lookup, so a line with no
                ' core row shows empty core values.
                TxtVendor.Text = ""
                LblVendor.ResetText()

                If C1DRetDate.Enabled = False Then
                    C1DRetDate.Enabled = True
                    C1DRetDate.Clear()
                    C1DRetDate.Enabled = False
                Else
                    C1DRetDate.Clear()
                End If
                C1NCoreQty.Value = 0
                C1NCost.Value = 0

                ' The core-adjustment row is keyed by the same "DETID:" value, on the
                ' COREADJ_DETID index.
                If TCoreAdjustTable.Find("DETID:" & nDetId, "COREADJ_DETID", False, False) Then
                    Dim cEnt As String = DBFOpen.GetStrData(TCoreAdjustTable, "Vendor").ToString.Trim
                    ' The vendor code is padded by FillInSpace to 20 characters for the name
                    ' lookup. The text box gets the trimmed form.
                    cEnt = FillInSpace(cEnt.ToString, 20)
                    TxtVendor.Text = cEnt.ToString.Trim
                    LblVendor.Text = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", cEnt.ToString, "NAME", "").ToString.Trim
                    If Not TCoreAdjustTable.Get("AdjDate").IsNull Then
                        C1DRetDate.Value = TCoreAdjustTable.Get("AdjDate").Value
                    End If
                    C1NCoreQty.Value = DBFOpen.GetInt64Data(TCoreAdjustTable, "Qty")
                    ' nOldCoreQty keeps the core quantity as loaded, the same way nOldQty does for
                    ' the part quantity.
                    nOldCoreQty = DBFOpen.GetInt64Data(TCoreAdjustTable, "Qty")
                    C1NCost.Value = DBFOpen.GetDoubleData(TCoreAdjustTable, "Cost")
                    ' lCoreRet is set True only here, when the core row is marked complete.
                    ' Otherwise it keeps the False set at the top.
                    If DBFOpen.GetBooleanData(TCoreAdjustTable, "Complete") = True Then
                        lCoreRet = True
                    End If
                End If
                ' The core-part check runs only for a non-blank part number, so a blank part
                ' number keeps lCorePart False.
                If DBFOpen.GetStrData(SysVar.TWOPartTable, "PartNo").ToString.Trim.Length > 0 Then
                    lCorePart = DBFOpen.CheckIfPartACorePart(DBFOpen.GetStrData(SysVar.TWOPartTable, "PartNo").ToString)
                End If
            Else
                ' When no row matches, the controls are blanked much as for a new line, but
                ' quantity is 0 instead of 1. The GST checkbox is left as it was, and the
                ' return-date box always ends disabled.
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
                TxtPartNo.Text = ""
                C1DRetDate.Enabled = True
                C1DRetDate.Clear()
                C1DRetDate.Enabled = False
                TxtVendor.Text = ""
                C1NCost.Value = 0
                ChkChgPst.Checked = lInvPst
                ChkChgOtherTax1.Checked = False
                ChkChgOtherTax2.Checked = False
                ChkChgOtherTax3.Checked = False
                ChkChgOtherTax4.Checked = False
                ChkWarrantyReplacement.Checked = False
                TxtPartGroup.Text = ""
                C1DWarrantyToDate.Clear()
            End If
        End If
        ' In VIEW mode every input is disabled after each fill. This matters because BtnSet(False)
        ' leaves several inputs enabled.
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
        ' StarDollars runs while lCalc is still False.
        StarDollars()
        lCalc = True
    End Sub
    ''' <summary>
    ''' lSet True is the editing state: the navigation buttons and grid are disabled, Save and
    ''' Cancel appear, and the entry fields open. Total, subtotal, levy and the GST and other-tax
    ''' amounts stay disabled in both states. C1NPst and C1NLevyEach follow lSet.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnEdit.Enabled = Not (lSet)
        BtnAdd.Enabled = Not (lSet)
        BtnDel.Enabled = Not (lSet)
        BtnLabour.Enabled = Not (lSet)
        DbGWOPart.Enabled = Not (lSet)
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
        TxtPartNo.Enabled = lSet
        C1NSubTot.Enabled = False
        C1NLevy.Enabled = False
        C1NLevyEach.Enabled = lSet
        C1NCoreQty.Enabled = lSet
        C1NCost.Enabled = lSet
        TxtVendor.Enabled = lSet
        C1DRetDate.Enabled = lSet
        C1DWarrantyToDate.Enabled = lSet
        TxtPartGroup.Enabled = lSet
    End Sub
    ''' <summary>
    ''' The layout prompt appears only when lColChg is True. Answering Yes writes the layout file
    ''' and also calls SaveGridLayOut.
    ''' </summary>
    Private Sub WOPart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", MsgBoxStyle.YesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                DbGWOPart.SaveLayout(ReturnUserDataPath.ToString & "WOPARTS.TXT")
                SaveGridLayOut("WOPARTS")
            End If
        End If
        ' fWOTot is created in Load only outside VIEW mode, so it is disposed only then. The
        ' reference is cleared in every mode.
        If cMode.ToString <> "VIEW" Then
            fWOTot.Dispose()
        End If

        fWOTot = Nothing
        dsWOPart.Dispose()
        ' Every form-level field returns to its starting value, so the next opening of the form
        ' does not inherit this session's state.
        nOrdNum = 0
        nDetId = 0
        nOldQty = 0
        nOldCoreQty = 0
        lNewRec = False
        lDClick = False
        lInvPst = False
        lUserPst = False
        cMode = Nothing
        cOldPartNo = Nothing
        lCoreRet = False
        nCost = 0
        nBillTot = 0
        dOrdDate = Nothing
        lFleetGST = False
        lFleetPST = False
        lFleet = False
        lColChg = False
        lCorePart = False
        lFirstTime = False
        lShowDollars = False
        lDisplay = False
        lCalc = False
        lIxsator = False
        ' The core-adjust table opened in WOPart_Load is closed and disposed here.
        TCoreAdjustTable.Close()
        TCoreAdjustTable.Dispose()
        GC.Collect()

    End Sub

    ''' <summary>
    ''' Only Enter is handled. Enter passes through unchanged only when SysVar.iLicCode matches one
    ''' of the three listed codes and the description box has focus. In every other case it is
    ''' marked handled and turned into navigation.
    ''' </summary>
    Private Sub WOPart_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not (SysVar.iLicCode.ToString.Trim = "W466FT65HK761252" Or SysVar.iLicCode.ToString.Trim = "H432DG65DG761266" Or SysVar.iLicCode.ToString.Trim = "W478FT65HK761252") OrElse Not (Me.ActiveControl.Name.ToString.ToUpper = "TXTDESCRIPT") Then
                e.Handled = True
                ' With lIxsator set and a non-zero each price, Enter in the description box jumps
                ' straight to Save. Every other field moves on with a Tab.
                If lIxsator Then
                    ' C1NEach.Value is compared with 0, so a zero each price always moves on with
                    ' Tab, even from the description box.
                    If Not (C1NEach.Value = 0) Then
                        If Me.ActiveControl.Name.ToString.Trim.ToUpper = "TXTDESCRIPT" Then
                            BtnSave.Focus()
                        Else
                            SendKeys.Send("{Tab}")
                        End If
                    Else
                        SendKeys.Send("{Tab}")
                    End If
                Else
                    ' Only this branch also suppresses the key press. The lIxsator branch only
                    ' marks the event handled.
                    SendKeys.Send("{Tab}")
                    e.SuppressKeyPress = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The order of steps matters. The core-adjust table must be open before LoadWOPartRec searches
    ''' it, and OpenDatabases must run before the grid bookmark is read. lFirstTime stays True until
    ''' the end of this handler.
    ''' </summary>
    Private Sub WOPart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TCoreAdjustTable = DBFOpen.OpenOneFile("COREADJ")
        lFirstTime = True
        lShowDollars = True
        ToolTip.SetToolTip(C1NQty, "Part Quantity")
        ToolTip.SetToolTip(C1NCoreQty, "Part Core Quantity returned from customer")
        ToolTip.SetToolTip(C1NCost, "Cost per Core (Return price)")
        ToolTip.SetToolTip(C1DRetDate, "Date Part Core Quantity returned on from customer")
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor to Return Part Core to. Press F5 or Double Click to browse Vendor List")
        ToolTip.SetToolTip(BtnAdd, "Add New Part Work Order Parts Detail Record")
        ToolTip.SetToolTip(BtnLabour, "Open Work Order Labour Screen")
        ToolTip.SetToolTip(BtnEdit, "Edit Selected Work Order Parts Detail Part Record")
        ToolTip.SetToolTip(BtnDel, "Delete Selected Work Order Parts Detail Part Record")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Work Order Parts Detail Part Screen")
        ToolTip.SetToolTip(TxtDescript, "Enter Part Description")
        ToolTip.SetToolTip(TxtPartNo, "Enter Part Code. Press F5 or Double Click to Browse Part Code Table")
        ToolTip.SetToolTip(C1NEach, "Enter each Part Price")
        ToolTip.SetToolTip(C1NPrice, "Total Price Calculated by Quantity x Each Part Price.")
        ToolTip.SetToolTip(C1NTotal, "Total including Taxes")
        ToolTip.SetToolTip(C1NLevyEach, "Enter Environment Handling charges for each item")

        ToolTip.SetToolTip(C1NPst, "Calculated " & SysVar.iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NGST, "Calculated " & SysVar.iGstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NOtherTax1, "Calculated " & SysVar.iOtherTax1Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NOtherTax2, "Calculated " & SysVar.iOtherTax2Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NOtherTax3, "Calculated " & SysVar.iOtherTax3Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(C1NOtherTax4, "Calculated " & SysVar.iOtherTax4Text.ToString.Trim & " for this line")

        ToolTip.SetToolTip(ChkChgPst, "Check to Charge " & SysVar.iPstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgGST, "Check to Charge " & SysVar.iGstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax1, "Check to Charge " & SysVar.iOtherTax1Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax2, "Check to Charge " & SysVar.iOtherTax2Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax3, "Check to Charge " & SysVar.iOtherTax3Text.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax4, "Check to Charge " & SysVar.iOtherTax4Text.ToString.Trim & " for this line")

        ToolTip.SetToolTip(ChkWarrantyReplacement, "Check if this part is a Warranty replacement.")
        ToolTip.SetToolTip(TxtPartGroup, "Enter you own Parts grouping code or text to group Parts by on this work order.")
        ToolTip.SetToolTip(C1DWarrantyToDate, "Enter date when warranty on this part expires. If Warranty applies to this part.")

        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Work Order Parts Detail Part Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")
        ' These resets repeat the closing reset, so the form starts clean even if it was never
        ' closed normally.
        SysVar.iRetWOOpen = False
        lCorePart = False
        lCoreRet = False
        lColChg = False
        nDetId = 0
        cOldPartNo = ""
        nOldCoreQty = 0
        lDClick = False
        lNewRec = False
        nBillTot = 0
        lUserPst = False
        lFleetGST = False
        lFleet = False
        lFleetPST = False
        lDisplay = True
        ' CheckPstStat and LoadTaxDefaultValues run before lCalc is set True and before the first
        ' record is loaded.
        CheckPstStat()
        LoadTaxDefaultValues()
        lCalc = True
        ' lIxsator decides which Enter behaviour WOPart_KeyDown uses.
        lIxsator = IsItIxsator()
        LblOrderNum.Text = Str$(nOrdNum)
        lColChg = False
        ' The saved layout is loaded only when ExistGridLayout reports one for "WOPARTS".
        If ExistGridLayout("WOPARTS") = True Then
            DbGWOPart.LoadLayout(ReturnUserDataPath.ToString & "WOParts.txt")
        End If
        ' Part group and part number are forced to upper case as they are typed.
        TxtPartGroup.CharacterCasing = CharacterCasing.Upper
        TxtPartNo.CharacterCasing = CharacterCasing.Upper
        ' The form always opens in the browsing state.
        BtnSet(False)
        If cMode.ToString = "VIEW" Then
            BtnAdd.Visible = False
            BtnEdit.Visible = False
            BtnDel.Visible = False
            Dim s As Double
            ' In VIEW mode Labour and Exit are placed near the first and second thirds of the form
            ' width. For example, a width of 900 gives s = 300, so Labour sits at 255 and Exit at
            ' 555.
            s = Me.Size.Width / 3
            BtnLabour.Left = s - 45
            BtnExit.Left = (s * 2) - 45
        End If
        OpenDatabases()
        ' A bookmark of 0 or more means the grid has a current row. Its column 4 text is converted
        ' with Val to get the detail id. With no current row, the form loads with nDetId 0.
        If DbGWOPart.Bookmark >= 0 Then
            nDetId = Val(DbGWOPart.Item(DbGWOPart.Bookmark, 4))
            LoadWOPartRec()
        Else
            nDetId = 0
            LoadWOPartRec()
        End If
        ' The totals window is created for nOrdNum and shown beside this form only when the form
        ' is not in VIEW mode.
        If cMode.ToString <> "VIEW" Then
            fWOTot = New WOTot(nOrdNum)
            fWOTot.Show()
        End If

        ' Spell checking as the user types is turned on only for the description box.
        C1SpellCheck.SetActiveSpellChecking(TxtDescript, True)

        lFirstTime = False
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Add does nothing in VIEW mode.
    ''' </summary>
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        If cMode.ToString <> "VIEW" Then
            ' Adding only goes ahead when ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") returns True.
            If ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") = True Then
                ' BtnSet(True) runs before the fill. Setting lNewRec True makes LoadWOPartRec use
                ' the new-line defaults, and focus then goes to quantity.
                BtnSet(True)
                nBillTot = 0
                lUserPst = False
                lNewRec = True
                LoadWOPartRec()
                C1NQty.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' lNewRec is cleared first so the reload reads the stored row for the current nDetId and
    ''' discards unsaved edits. After a cancelled add, that is the line that was selected before Add
    ''' was pressed.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        lNewRec = False
        LoadWOPartRec()
        BtnSet(False)
    End Sub
End Class
