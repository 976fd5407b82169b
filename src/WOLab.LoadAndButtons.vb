' Drives the work-order labour entry form: it loads one labour detail line into the edit controls,
' switches the form between browsing and editing, and handles add, edit, delete, cancel and exit.
' WOLab_Load sets up captions, flags and the grid, and, outside VIEW mode, opens a WOTot window
' that FormClosing later disposes. Add and Edit set nDetId and lNewRec, call LoadWOLabRec and then
' BtnSet(True). Cancel and Delete reload through LoadWOLabRec and return to BtnSet(False). Much of
' the shared state (nDetId, lNewRec, cMode, tax flags) lives outside this file and is reset on
' close.
Option Compare Text
Imports System.Math
Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Input
Imports C1.Win.C1SpellChecker


Partial Public Class WOLab
    Inherits System.Windows.Forms.Form
    Private lIxsator As Boolean 'Set from SysFunc.IsItIxsator on load, as in InvLab

    ''' <summary>
    ''' Fills the edit controls for the current line: defaults for a new record, values read from
    ''' TWOLabTable by DETID for an existing one, or zeroed fields when that DETID is not found.
    ''' lCalc stays False until after StarDollars, so the fields are marked as loading, not as user
    ''' edits.
    ''' </summary>
    Private Sub LoadWOLabRec()
        ' nTotBill, nOldHours and nOldRate restart at zero here and are set again only when an
        ' existing record is found, keeping the stored price, hours and rate as a baseline.
        lCalc = False
        C1LPrice.Visible = False
        nTotBill = 0.0
        nOldHours = 0.0
        nOldRate = 0.0
        ' Tax captions change only when the matching tax name is non-blank, so an unused tax keeps
        ' its designer text.
        If iPstText.ToString.Trim.Length > 0 Then
            ChkChgPst.Text = "Charge " & iPstText.ToString
            LblPst.Text = iPstText.ToString.Trim & ":"
            LblPstAmt.Text = "Charge " & iPstText.ToString.Trim & " on Amount:"
        End If
        If iGstText.ToString.Trim.Length > 0 Then
            ' On load the GST checkbox caption comes from GetTaxText for today's date; an existing
            ' record later overwrites it with iGstText.
            ChkChgGst.Text = "Charge " & GetTaxText("GST", Now.Date).ToString.Trim
            LblGst.Text = iGstText.ToString.Trim & ":"
        End If
        If iOtherTax1Text.ToString.Trim.Length > 0 Then
            ChkChgOtherTax1.Text = "Charge " & iOtherTax1Text.ToString
            LblOtherTax1.Text = iOtherTax1Text.ToString.Trim & ":"
        End If
        If iOtherTax2Text.ToString.Trim.Length > 0 Then
            ChkChgOtherTax2.Text = "Charge " & iOtherTax2Text.ToString
            LblOtherTax2.Text = iOtherTax2Text.ToString.Trim & ":"
        End If
        If iOtherTax3Text.ToString.Trim.Length > 0 Then
            ChkChgOtherTax3.Text = "Charge " & iOtherTax3Text.ToString
            LblOtherTax3.Text = iOtherTax3Text.ToString.Trim & ":"
        End If
        If iOtherTax4Text.ToString.Trim.Length > 0 Then
            ChkChgOtherTax4.Text = "Charge " & iOtherTax4Text.ToString
            LblOtherTax4.Text = iOtherTax4Text.ToString.Trim & ":"
        End If
        lUserPst = False
        cOldLabNo = ""
        LblTime.ResetText()
        LblChg.Text = "Updated By: "
        'Load Initial Record
        If lNewRec = True Then
            C1NHours.Value = 0
            C1NEach.Value = 0
            ' A positive customer-specific labour rate takes priority; otherwise the default rate
            ' is used, chosen by whether this is a fleet work order.
            If nCustLabRate > 0.0 Then
                C1NEach.Value = nCustLabRate
            Else
                C1NEach.Value = ReturnDefLabDoll(lFleet)
            End If
            C1NLineTotal.Value = 0
            C1NPrice.Value = 0
            C1NPst.Value = 0
            C1NPstAmt.Value = 0
            C1NOtherTax1.Value = 0
            C1NOtherTax2.Value = 0
            C1NOtherTax3.Value = 0
            C1NOtherTax4.Value = 0
            C1NGST.Value = 0
            TxtDesc.Text = ""
            TxtLabNo.Text = ""
            ChkChgPst.Checked = lInvPst
            ' GST defaults to unchecked for US systems and checked otherwise; for fleet orders the
            ' fleet GST setting then overrides this default.
            ChkChgGst.Checked = IIf(RetIsItUS() = True, False, True)
            ChkChgOtherTax1.Checked = False
            ChkChgOtherTax2.Checked = False
            ChkChgOtherTax3.Checked = False
            ChkChgOtherTax4.Checked = False
            If lFleet = True Then
                ChkChgGst.Checked = lFleetGST
            End If
            ChkSupYn.Checked = False
            ' Shop supplies can be charged only when lShopSupplies is set. In that case a new line
            ' starts with the box enabled and checked.
            If lShopSupplies Then
                ChkSupYn.Enabled = True
                ChkSupYn.Checked = True
            Else
                ChkSupYn.Enabled = False
            End If
            C1DStartTime.ValueIsDbNull = True
            C1DEndTime.ValueIsDbNull = True
        Else
            ' Looks the line up by nDetId on the WOLAB_DETID index; the else branch handles a
            ' missing row, e.g. nDetId = 0 after the grid empties.
            If TWOLabTable.Find("DETID:" & nDetId, "WOLAB_DETID", False, False) = True Then
                TxtDesc.Text = GetStrData(TWOLabTable, "Descript").ToString.Trim
                C1NHours.Value = GetDoubleData(TWOLabTable, "Hours")
                C1NEach.Value = GetDoubleData(TWOLabTable, "Each")
                nOldHours = GetDoubleData(TWOLabTable, "Hours")
                nOldRate = GetDoubleData(TWOLabTable, "Each")
                C1NPrice.Value = GetDoubleData(TWOLabTable, "Price")
                nTotBill = GetDoubleData(TWOLabTable, "Price")
                C1NLineTotal.Value = GetDoubleData(TWOLabTable, "LineTotal")
                C1NOtherTax1.Value = GetDoubleData(TWOLabTable, "OtherTax1")
                C1NOtherTax2.Value = GetDoubleData(TWOLabTable, "OtherTax2")
                C1NOtherTax3.Value = GetDoubleData(TWOLabTable, "OtherTax3")
                C1NOtherTax4.Value = GetDoubleData(TWOLabTable, "OtherTax4")
                C1NGST.Value = GetDoubleData(TWOLabTable, "Gst")
                C1NPst.Value = GetDoubleData(TWOLabTable, "Pst")
                C1NPstAmt.Value = GetDoubleData(TWOLabTable, "PstAmt")
                TxtLabNo.Text = GetStrData(TWOLabTable, "LabNo").ToString.Trim
                cOldLabNo = GetStrData(TWOLabTable, "LabNo").ToString.Trim
                ChkChgPst.Checked = GetBooleanData(TWOLabTable, "ChgPst")
                ChkChgGst.Checked = GetBooleanData(TWOLabTable, "ChgGst")
                ChkChgOtherTax1.Checked = GetBooleanData(TWOLabTable, "ChgOtherTax1")
                ChkChgOtherTax2.Checked = GetBooleanData(TWOLabTable, "Chgothertax2")
                ChkChgOtherTax3.Checked = GetBooleanData(TWOLabTable, "Chgothertax3")
                ChkChgOtherTax4.Checked = GetBooleanData(TWOLabTable, "Chgothertax4")
                ChkSupYn.Checked = GetBooleanData(TWOLabTable, "SupYn")
                C1DStartTime.ValueIsDbNull = True
                ' Start and end times are cleared first and set only when the stored value is not
                ' null, so a null column leaves the picker empty.
                If TWOLabTable.Get("StartTime").IsNull = False Then
                    C1DStartTime.Value = TWOLabTable.Get("StartTime").Value
                End If
                C1DEndTime.ValueIsDbNull = True
                If TWOLabTable.Get("EndTime").IsNull = False Then
                    C1DEndTime.Value = TWOLabTable.Get("EndTime").Value
                    ' Elapsed hours appear only when both times exist: minutes between them
                    ' divided by 60, e.g. 08:00 to 09:30 is 90 / 60 = 1.50.
                    If TWOLabTable.Get("StartTime").IsNull = False Then LblTime.Text = Format(DateDiff(DateInterval.Minute, CDate(C1DStartTime.Value), CDate(C1DEndTime.Value)) / 60, "##,##0.00")
                End If
                If iGstText.ToString.Trim.Length > 0 Then
                    ChkChgGst.Text = "Charge " & iGstText.ToString.Trim
                    LblGst.Text = iGstText.ToString.Trim & ":"
                End If
                'Updated By Information
                If GetStrData(TWOLabTable, "UserId").ToString.Trim.Length > 0 Then
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " & GetStrData(TWOLabTable, "UserId").ToString.Trim
                End If
                If TWOLabTable.Get("ChgDate").IsNull = False Then
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " & Format(TWOLabTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
                End If
                'End Updated by 
            Else
                C1NHours.Value = 0
                C1NEach.Value = 0
                C1NLineTotal.Value = 0
                C1NPrice.Value = 0
                C1NPst.Value = 0
                C1NOtherTax1.Value = 0
                C1NOtherTax2.Value = 0
                C1NOtherTax3.Value = 0
                C1NOtherTax4.Value = 0
                C1NPstAmt.Value = 0
                C1NGST.Value = 0
                TxtDesc.Text = ""
                TxtLabNo.Text = ""
                C1DStartTime.ValueIsDbNull = True
                C1DEndTime.ValueIsDbNull = True
                ChkChgPst.Checked = lInvPst
                ChkChgGst.Checked = IIf(RetIsItUS() = True, False, True)
                ChkChgOtherTax1.Checked = False
                ChkChgOtherTax2.Checked = False
                ChkChgOtherTax3.Checked = False
                ChkChgOtherTax4.Checked = False
                ChkSupYn.Checked = False
            End If
            ' Only the existing-record path locks the fields in VIEW mode; BtnAdd refuses to start
            ' a new line in VIEW mode.
            If cMode.ToString.Trim = "VIEW" Then
                TxtDesc.Enabled = False
                C1NHours.Enabled = False
                C1NEach.Enabled = False
                C1NPrice.Enabled = False
                C1NLineTotal.Enabled = False
                C1NOtherTax1.Enabled = False
                C1NOtherTax2.Enabled = False
                C1NOtherTax3.Enabled = False
                C1NOtherTax4.Enabled = False
                ChkSupYn.Enabled = False
                C1NPst.Enabled = False
                C1NPstAmt.Enabled = False
                C1NGST.Enabled = False
                TxtLabNo.Enabled = False
                C1DStartTime.Enabled = False
                C1DEndTime.Enabled = False
            Else
                ' Outside VIEW mode, shop supplies are forced off and disabled when the feature is
                ' not turned on, even if the stored line had them checked.
                If Not lShopSupplies Then
                    ChkSupYn.Checked = False
                    ChkSupYn.Enabled = False
                End If
            End If
        End If
        StarDollars()
        lCalc = True
    End Sub
    ''' <summary>
    ''' Switches between browse mode (lSet False: grid and action buttons active, entry fields
    ''' locked) and edit mode (lSet True: Save/Cancel shown, entry fields open). The line total and
    ''' the GST and other-tax amounts stay disabled in both modes, while PST and the PST amount
    ''' follow lSet.
    ''' </summary>
    Private Sub BtnSet(lSet As Boolean)
        BtnEdit.Enabled = Not lSet
        BtnAdd.Enabled = Not lSet
        BtnDel.Enabled = Not lSet
        BtnHours.Enabled = Not lSet
        BtnParts.Enabled = Not lSet
        DbGWOLab.Enabled = Not lSet
        BtnSave.Visible = lSet
        BtnCancel.Visible = lSet
        TxtDesc.Enabled = lSet
        C1NHours.Enabled = lSet
        C1NEach.Enabled = lSet
        C1NPrice.Enabled = lSet
        C1DStartTime.Enabled = lSet
        C1DEndTime.Enabled = lSet
        C1NLineTotal.Enabled = False
        C1NOtherTax1.Enabled = False
        C1NOtherTax2.Enabled = False
        C1NOtherTax3.Enabled = False
        C1NOtherTax4.Enabled = False
        C1NGST.Enabled = False
        C1NPst.Enabled = lSet
        C1NPstAmt.Enabled = lSet
        TxtLabNo.Enabled = lSet
        ' Shop supplies follow the edit mode only when the feature is on; otherwise the box is
        ' cleared and locked in both modes.
        If lShopSupplies Then
            ChkSupYn.Enabled = lSet
        Else
            ChkSupYn.Checked = False
            ChkSupYn.Enabled = False
        End If
    End Sub
    Private Sub WOLab_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' lColChg marks a grid layout change during this session. Only when the user agrees is it
        ' saved to the user data path and recorded under "WOLAB".
        If lColChg = True Then
            If MsgBox("Grid Layout changed. Save Changes?", vbYesNo, "Save Changes To Grid Layout") = MsgBoxResult.Yes Then
                DbGWOLab.SaveLayout(ReturnUserDataPath.ToString & "WOLAB.TXT")
                SaveGridLayOut("WOLAB")
            End If
        End If
        ' fWOTot is created only outside VIEW mode (see WOLab_Load), so it is disposed only in
        ' that case before the reference is dropped.
        If cMode.ToString <> "VIEW" Then
            fWOTot.Dispose()
        End If
        fWOTot = Nothing
        ' Resets the form's state fields and flags to their starting values, so none carry over to
        ' a later opening of the form.
        nWONum = 0
        nDetId = 0
        lNewRec = False
        lFleet = False
        lDClick = False
        lInvPst = False
        lUserPst = False
        lColChg = False
        cMode = Nothing
        cOldLabNo = Nothing
        nTotBill = 0.0
        nCustLabRate = 0.0
        dWODate = Nothing
        lFleetGST = False
        lFleetPST = False
        nOldHours = 0.0
        nOldRate = 0.0
        lFirstTime = False
        lIxsator = False
        lShowDollars = False
        lDisplay = False
        lCalc = False
        lShopSupplies = False
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Turns Enter into a Tab move for every field, except that for the three listed licence codes,
    ''' Enter inside TxtDesc is left alone.
    ''' </summary>
    Private Sub WOLab_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not (iLicCode.ToString.Trim = "W466FT65HK761252" Or iLicCode.ToString.Trim = "H432DG65DG761266" Or iLicCode.ToString.Trim = "W478FT65HK761252") OrElse Me.ActiveControl.Name.ToString.ToUpper <> "TXTDESC" Then
                e.Handled = True
                ' With lIxsator set and a non-zero rate, Enter in TxtDesc jumps straight to Save.
                ' SuppressKeyPress is set only on the non-lIxsator path.
                If lIxsator = True Then
                    If C1NEach.Value <> 0 Then
                        If Me.ActiveControl.Name.ToString.Trim.ToUpper = "TXTDESC" Then
                            BtnSave.Focus()
                        Else
                            SendKeys.Send("{Tab}")
                        End If
                    Else
                        SendKeys.Send("{Tab}")
                    End If
                Else
                    SendKeys.Send("{Tab}")
                    e.SuppressKeyPress = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Order matters here. Flags are reset before CheckPstStat and LoadTaxDefaultValues,
    ''' BtnSet(False) puts the form in browse mode, and the saved grid layout is applied before
    ''' OpenDatabases fills the grid.
    ''' </summary>
    Private Sub WOLab_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' cLabSpell is used in every caption and tooltip below, giving "Labor" on US systems and
        ' "Labour" elsewhere.
        cLabSpell = "Labour"
        If RetIsItUS() = True Then cLabSpell = "Labor"
        lShowDollars = True
        lFirstTime = True
        'Tool Tips
        ToolTip.SetToolTip(C1NHours, "Number of hours.")
        ToolTip.SetToolTip(BtnAdd, "Add New " & cLabSpell.ToString & " Record")
        ToolTip.SetToolTip(BtnParts, "To Work Order Parts screen")

        ToolTip.SetToolTip(BtnEdit, "Edit Selected " & cLabSpell.ToString & " Record")
        ToolTip.SetToolTip(BtnDel, "Delete Selected " & cLabSpell.ToString & " Record")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Work Order " & cLabSpell.ToString & " Screen")
        ToolTip.SetToolTip(TxtDesc, "Enter " & cLabSpell.ToString & " Service Description")
        ToolTip.SetToolTip(TxtLabNo, "Enter " & cLabSpell.ToString & " Code. Press F5 or Double Click to Browse " & cLabSpell.ToString & " Code Table")
        ToolTip.SetToolTip(C1NEach, "Enter Price per Hour")
        ToolTip.SetToolTip(C1NPrice, "Total Price Calculated by Hours x Per Hour Rate.")
        ToolTip.SetToolTip(C1LPrice, "List of Rates on File. Double click to Select from list.")
        ToolTip.SetToolTip(C1NLineTotal, "Total including Taxes")
        ToolTip.SetToolTip(C1NPst, "Calculated " & iPstText.ToString().Trim() & " for this line")
        ToolTip.SetToolTip(C1NGST, "Calculated " & GetTaxText("GST", Now.Date).ToString().Trim() & " for this line")
        ToolTip.SetToolTip(C1NOtherTax1, "Calculated " & iOtherTax1Text.ToString().Trim() & " for this line")
        ToolTip.SetToolTip(C1NOtherTax2, "Calculated " & iOtherTax2Text.ToString().Trim() & " for this line")
        ToolTip.SetToolTip(C1NOtherTax3, "Calculated " & iOtherTax3Text.ToString().Trim() & " for this line")
        ToolTip.SetToolTip(C1NOtherTax4, "Calculated " & iOtherTax4Text.ToString().Trim() & " for this line")
        ToolTip.SetToolTip(ChkChgPst, "Check to Charge " & iPstText.ToString().Trim() & " for this line")
        ToolTip.SetToolTip(C1NPstAmt, "Enter Amount subject to " & iPstText.ToString().Trim() & " for this line")
        ToolTip.SetToolTip(ChkChgGst, "Check to Charge " & iGstText.ToString.Trim & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax1, "Check to Charge " & iOtherTax1Text.ToString().Trim() & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax2, "Check to Charge " & iOtherTax2Text.ToString().Trim() & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax3, "Check to Charge " & iOtherTax3Text.ToString().Trim() & " for this line")
        ToolTip.SetToolTip(ChkChgOtherTax4, "Check to Charge " & iOtherTax4Text.ToString().Trim() & " for this line")
        ToolTip.SetToolTip(C1DStartTime, "Enter Job Start Time")
        ToolTip.SetToolTip(C1DEndTime, "Enter Job End Time")
        ToolTip.SetToolTip(ChkSupYn, "Check to Charge Shop Supplies on this detail line amount")
        ToolTip.SetToolTip(BtnSave, "Save Changes / Addition to Work Order " & cLabSpell.ToString & " Record")
        ToolTip.SetToolTip(BtnCancel, "Cancel Addition / Changes")
        'End Tool Tips
        nDetId = 0
        nOldRate = 0.0
        nOldHours = 0.0
        iRetWOOpen = False
        cOldLabNo = ""
        lDClick = False
        lNewRec = False
        lUserPst = False

        lFleetGST = False
        lFleet = False
        lFleetPST = False
        lDisplay = True
        lShopSupplies = False
        lCalc = True
        ' lIxsator changes how Enter behaves in WOLab_KeyDown.
        lIxsator = IsItIxsator()
        LblInvoice.Text = Str(nWONum)
        CheckPstStat()
        LoadTaxDefaultValues()
        BtnSet(False)
        lColChg = False
        If ExistGridLayout("WOLAB") = True Then
            DbGWOLab.LoadLayout(ReturnUserDataPath.ToString & "WOLab.txt")
        End If
        ' In VIEW mode the add, edit and delete buttons are hidden and the remaining three are
        ' placed at quarter points of the form width. For a width of 800, loc is 200, so Parts,
        ' Hours and Exit sit at left 157, 357 and 557.
        If cMode.ToString = "VIEW" Then
            BtnAdd.Visible = False
            BtnEdit.Visible = False
            BtnDel.Visible = False
            BtnExit.Text = "E&xit"
            Dim loc As Integer = CInt(Me.Size.Width / 4)
            BtnParts.Left = loc - 43
            BtnHours.Left = loc * 2 - 43
            loc = loc * 3
            BtnExit.Left = loc - 43
        End If
        OpenDatabases()
        ' Column 0 and the grid captions are set after OpenDatabases has loaded the grid, using
        ' the regional spelling.
        DbGWOLab.Columns(0).Caption = cLabSpell.ToString & " Code"
        DbGWOLab.Caption = "Work Order " & cLabSpell.ToString & " Detail"
        DbGWOLab.Text = "Work Order " & cLabSpell.ToString & " Detail"
        LblLabCodeCap.Text = cLabSpell.ToString & " Code:"
        If cMode.ToString <> "VIEW" Then
            ' The totals window for this work order opens only in editable modes and is disposed
            ' in WOLab_FormClosing.
            fWOTot = New WOTot(nWONum)
            fWOTot.Show()
        End If
        C1SpellCheck.SetActiveSpellChecking(TxtDesc, True)
        lFirstTime = False
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Add is refused in VIEW mode or without write access to work order maintenance. BtnSet(True)
    ''' runs before LoadWOLabRec, so the new-record defaults for shop supplies set there are not
    ''' undone by BtnSet.
    ''' </summary>
    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        If cMode.ToString <> "VIEW" Then
            If ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") = True Then
                BtnSet(True)
                lNewRec = True
                ' Clearing lUserPst and then calling CheckPstStat after loading recomputes the PST
                ' state for the fresh line.
                lUserPst = False
                LoadWOLabRec()
                CheckPstStat()
                C1NHours.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Discards unsaved edits by reloading the line for the current nDetId from the table, or
    ''' zeroing it if none exists, then returns to browse mode.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        lNewRec = False
        LoadWOLabRec()
        BtnSet(False)
    End Sub
    ''' <summary>
    ''' Grid column 4 holds the line's DETID. After the delete, PostTots updates the work order
    ''' totals and OpenDatabases reloads the grid before the form shows the new current row.
    ''' </summary>
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        Dim nLabRec As Int64
        If cMode.ToString <> "VIEW" Then
            lNewRec = False
            If DbGWOLab.Bookmark >= 0 Then
                If ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") = True Then
                    If MsgBox("Delete Work Order " & cLabSpell.ToString & " Detail Record Selected?", MsgBoxStyle.YesNo, "Delete Work Order " & cLabSpell.ToString & " Detail Record") = MsgBoxResult.Yes Then
                        nLabRec = CLng(Val(DbGWOLab.Item(DbGWOLab.Bookmark, 4).ToString))
                        DeleteInt64RecordFromTable("WOLAB", "DETID", nLabRec)
                        PostTots()
                        OpenDatabases()
                        ' A negative bookmark after the reload means no rows remain, so nDetId
                        ' becomes 0 and LoadWOLabRec takes its not-found branch and clears the
                        ' fields.
                        If DbGWOLab.Bookmark < 0 Then
                            nDetId = 0
                            LoadWOLabRec()
                        Else
                            nDetId = CLng(Val(DbGWOLab.Item(DbGWOLab.Bookmark, 4)))
                            LoadWOLabRec()
                        End If
                        MsgBox(cLabSpell.ToString & " Detail Record Deleted!", MsgBoxStyle.Critical, "Delete Work Order " & cLabSpell.ToString & " Detail Record")
                    End If
                    ' Browse mode is restored whether or not the user confirmed the delete.
                    BtnSet(False)
                End If
            End If
        End If
    End Sub
    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        If cMode.ToString <> "VIEW" Then
            If DbGWOLab.Bookmark >= 0 Then
                ' nDetId is set from grid column 4 before the access check, so a denied edit still
                ' changes the selected line id.
                nDetId = CLng(Val(DbGWOLab.Item(DbGWOLab.Bookmark, 4).ToString))
                If ScrAccess(SysVar.WORKORDER_MAINTENANCE, "W") = True Then
                    lNewRec = False
                    lUserPst = False
                    ' lNewRec False makes LoadWOLabRec read the existing row. CheckPstStat then
                    ' runs on the loaded values before the fields are opened for editing.
                    LoadWOLabRec()
                    CheckPstStat()
                    BtnSet(True)
                    C1NHours.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Exit and Parts both close the form with OK. iRetWOOpen is the only difference: it is set
    ''' True here only by Parts and reset in WOLab_Load.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub BtnParts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnParts.Click
        iRetWOOpen = True
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
