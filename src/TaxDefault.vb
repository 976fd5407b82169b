' Edits the sales tax defaults kept in the first row of the shared system values table. These
' cover two main taxes, each with a current rate, a previous rate and an effective date, plus four
' extra taxes or fees, each with a percent rate or a per-unit amount, and flags for taxing them
' and the levy. On Load, LoadSysRec copies the row into the controls and builds captions from the
' stored tax names. Validating handlers keep those captions current and fill in blank names.
' BtnSave locks the row, writes every control back, posts, unlocks and reloads the program
' defaults.
Option Compare Text

Imports C1.Win.C1Input

''' <summary>
''' Dialog form: BtnSave sets DialogResult to OK only after a successful write, and BtnCancel sets
''' it to Cancel, so the caller can tell whether the tax settings changed.
''' </summary>
Public Class TaxDefault

    ''' <summary>
    ''' Fills every input from the first row of SysVar.TSysValueTable and derives the label and
    ''' checkbox captions from the stored names; called once from TaxDefault_Load after the tooltips
    ''' are set.
    ''' </summary>
    Private Sub LoadSysRec()

        ' An empty table gets one blank row inserted and posted here, so that First() below and
        ' the lock and Put calls in BtnSave always have a row to work on.
        If SysVar.TSysValueTable.RowCount = 0 Then
            SysVar.TSysValueTable.Insert()
            SysVar.TSysValueTable.Post()
        End If

        ' All reads here, and all writes in BtnSave, use the first row only; any further rows in
        ' the table are ignored by this form.
        SysVar.TSysValueTable.First()

        ' Numbers come through DBFOpen.GetDoubleData and text through GetStrData; the text is
        ' trimmed on read because BtnSave stores the box text exactly as typed.
        C1NGstRate.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "GstRate")
        TxtFedGSTText.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "FedGstText").ToString.Trim
        TxtGstNo.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "GstNo").ToString.Trim
        TxtProvPstText.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "ProvPstText").ToString.Trim
        TxtOtherTax1Text.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "OtherTax1Text").ToString.Trim
        TxtOtherTax2Text.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "OtherTax2Text").ToString.Trim
        TxtOtherTax3Text.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "OtherTax3Text").ToString.Trim
        TxtOtherTax4Text.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "OtherTax4Text").ToString.Trim

        ' The date controls cannot show a null field, so a null GstDate or PstDate is shown as the
        ' same fixed fallback date that BtnSave writes when a date box is left empty.
        If SysVar.TSysValueTable.Get("GstDate").IsNull Then
            C1DGstDate.Value = CDate("JANUARY 1, 1980")
        Else
            C1DGstDate.Value = SysVar.TSysValueTable.Get("GstDate").Value
        End If

        If SysVar.TSysValueTable.Get("PstDate").IsNull Then
            C1DPstDate.Value = CDate("JANUARY 1, 1980")
        Else
            C1DPstDate.Value = SysVar.TSysValueTable.Get("PstDate").Value
        End If
        ' Each of the four extra taxes has both a percent field (OtherTaxN) and a per-unit amount
        ' field (OtherTaxNAmt); the Validating handlers at the end of the class zero one of the
        ' pair when the other is set positive.
        C1NOldPstRate.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "OldPstRate")
        C1NOldGstRate.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "OldGstRate")
        C1NPSTRate.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "PstRate")
        C1NOtherTax1.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "OtherTax1")
        C1NOtherTax2.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "OtherTax2")
        C1NOtherTax3.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "OtherTax3")
        C1NOtherTax4.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "OtherTax4")
        C1NOtherTax1Amt.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "OtherTax1Amt")
        C1NOtherTax2Amt.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "OtherTax2Amt")
        C1NOtherTax3Amt.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "OtherTax3Amt")
        C1NOtherTax4Amt.Value = DBFOpen.GetDoubleData(SysVar.TSysValueTable, "OtherTax4Amt")

        ' These ten flags pair each main tax with each extra tax, plus the levy, and are stored by
        ' BtnSave under the same field names.
        ChkGSTOnTax1.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "GstOnTax1")
        ChkGSTOnTax2.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "GstOnTax2")
        ChkPSTOnTax1.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "PstOnTax1")
        ChkPSTOnTax2.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "PstOnTax2")
        ChkPSTOnTax3.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "PstOnTax3")
        ChkPSTOnTax4.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "PstOnTax4")
        ChkGSTOnTax3.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "GstOnTax3")
        ChkGSTOnTax4.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "GstOnTax4")
        ChkGstOnLevy.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "GstOnLevy")
        ChkPstOnLevy.Checked = DBFOpen.GetBooleanData(SysVar.TSysValueTable, "PstOnLevy")

        ' A label is renamed only when the stored name is non-blank; a blank name leaves the
        ' caption set at design time. For example, FedGstText "HST" gives "HST Rate %:" and "HST
        ' Registration #:".
        If DBFOpen.GetStrData(SysVar.TSysValueTable, "FedGstText").ToString.Trim.Length > 0 Then
            LblGstRate.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "FedGstText").ToString.Trim + " Rate %:"
            LblGst.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "FedGstText").ToString.Trim + " Registration #:"
        End If

        If DBFOpen.GetStrData(SysVar.TSysValueTable, "ProvPstText").ToString.Trim.Length > 0 Then
            LblPstRate.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "ProvPstText").ToString.Trim + " Rate %:"
        End If

        ' Each extra tax names two labels, one for its rate and one for its per-unit amount, so a
        ' stored name of "Eco Fee" gives "Eco Fee Rate %:" and "Eco Fee $$$ Per:".
        If DBFOpen.GetStrData(SysVar.TSysValueTable, "OtherTax1Text").ToString.Trim.Length > 0 Then
            LblOtherTax1.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "OtherTax1Text").ToString.Trim + " Rate %:"
            LblOtherTax1Amt.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "OtherTax1Text").ToString.Trim + " $$$ Per:"
        End If

        If DBFOpen.GetStrData(SysVar.TSysValueTable, "OtherTax2Text").ToString.Trim.Length > 0 Then
            LblOtherTax2.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "OtherTax2Text").ToString.Trim + " Rate %:"
            LblOtherTax2Amt.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "OtherTax2Text").ToString.Trim + " $$$ Per:"
        End If

        If DBFOpen.GetStrData(SysVar.TSysValueTable, "OtherTax3Text").ToString.Trim.Length > 0 Then
            LblOtherTax3.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "OtherTax3Text").ToString.Trim + " Rate %:"
            LblOtherTax3Amt.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "OtherTax3Text").ToString.Trim + " $$$ Per:"
        End If

        If DBFOpen.GetStrData(SysVar.TSysValueTable, "OtherTax4Text").ToString.Trim.Length > 0 Then
            LblOtherTax4.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "OtherTax4Text").ToString.Trim + " Rate %:"
            LblOtherTax4Amt.Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "OtherTax4Text").ToString.Trim + " $$$ Per:"
        End If

        ' Checkbox captions are built from the text boxes filled above, so they use the trimmed
        ' names even when blank. With "PST" and "Eco Fee" the first line gives "Apply PST on Eco
        ' Fee", and two blank names give "Apply  on ".
        ChkPSTOnTax1.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " on " + TxtOtherTax1Text.Text.ToString.Trim
        ChkGSTOnTax1.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " on " + TxtOtherTax1Text.Text.ToString.Trim
        ChkPSTOnTax2.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " on " + TxtOtherTax2Text.Text.ToString.Trim
        ChkGSTOnTax2.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " on " + TxtOtherTax2Text.Text.ToString.Trim
        ChkPSTOnTax3.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " on " + TxtOtherTax3Text.Text.ToString.Trim
        ChkGSTOnTax3.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " on " + TxtOtherTax3Text.Text.ToString.Trim
        ChkPSTOnTax4.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " on " + TxtOtherTax4Text.Text.ToString.Trim
        ChkGSTOnTax4.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " on " + TxtOtherTax4Text.Text.ToString.Trim
        ChkPstOnLevy.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " on Environment Handling Levy/Fee"
        ChkGstOnLevy.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " on Environment Handling Levy/Fee"

        ' Focus starts on the federal name box, so leaving it raises its Validating handler, which
        ' fills in a blank name and rebuilds the captions.
        TxtFedGSTText.Focus()

    End Sub

    Private Sub TaxDefault_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Makes Enter act like Tab on this form, moving focus to the next control in tab order.
    ''' </summary>
    Private Sub TaxDefault_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' SendKeys queues a Tab keystroke, so focus moves just after this handler returns.
            SendKeys.Send("{Tab}")
            ' Suppressing the key press stops the original Enter from also reaching the focused
            ' control, so a button with focus is not clicked by it.
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Tooltips are set before LoadSysRec runs; every time the form loads, it shows the values now
    ''' stored in the table, not any values left from an earlier showing.
    ''' </summary>
    Private Sub TaxDefault_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(C1NGstRate, "Enter Federal Sales Tax Rate %")
        ToolTip.SetToolTip(C1DGstDate, "Enter Effective date of Current Federal Sales Tax Rate")
        ToolTip.SetToolTip(C1NOldGstRate, "Enter Federal Sales Tax Rate % before effective date")
        ToolTip.SetToolTip(C1NPSTRate, "Enter Provincial/State Sales Tax Rate %")
        ToolTip.SetToolTip(C1DPstDate, "Enter Effective Date of Current Provincial/State Sales Tax Rate")
        ToolTip.SetToolTip(C1NOldPstRate, "Enter Provincial/State Sales Tax Rate % before effective Date")

        ToolTip.SetToolTip(C1NOtherTax1, "Enter Other Tax / Fee 1 Rate % - Based on Selling Price")
        ToolTip.SetToolTip(C1NOtherTax2, "Enter Other Tax / Fee 2 Rate % - Based on Selling Price")
        ToolTip.SetToolTip(C1NOtherTax3, "Enter Other Tax / Fee 3 Rate % - Based on Selling Price")
        ToolTip.SetToolTip(C1NOtherTax4, "Enter Other Tax / Fee 4 Rate % - Based on Selling Price")

        ToolTip.SetToolTip(ChkGSTOnTax1, "Check if Federal Tax is to be applied Other Tax / Fee 1")
        ToolTip.SetToolTip(ChkGSTOnTax2, "Check if Federal Tax is to be applied Other Tax / Fee 2")
        ToolTip.SetToolTip(ChkGSTOnTax3, "Check if Federal Tax is to be applied Other Tax / Fee 3")
        ToolTip.SetToolTip(ChkGSTOnTax4, "Check if Federal Tax is to be applied Other Tax / Fee 4")

        ToolTip.SetToolTip(ChkPSTOnTax1, "Check if Provincial/State Tax is to be applied Other Tax / Fee 1")
        ToolTip.SetToolTip(ChkPSTOnTax2, "Check if Provincial/State Tax is to be applied Other Tax / Fee 2")
        ToolTip.SetToolTip(ChkPSTOnTax3, "Check if Provincial/State Tax is to be applied Other Tax / Fee 3")
        ToolTip.SetToolTip(ChkPSTOnTax4, "Check if Provincial/State Tax is to be applied Other Tax / Fee 4")

        ToolTip.SetToolTip(TxtOtherTax1Text, "Define Other Sales Tax / Fee")
        ToolTip.SetToolTip(TxtOtherTax2Text, "Define Other Sales Tax / Fee")
        ToolTip.SetToolTip(TxtOtherTax3Text, "Define Other Sales Tax / Fee")
        ToolTip.SetToolTip(TxtOtherTax4Text, "Define Other Sales Tax / Fee")
        ToolTip.SetToolTip(TxtFedGSTText, "Define Federal Sales Tax")
        ToolTip.SetToolTip(TxtProvPstText, "Define Provincial / State Sales Tax")

        ToolTip.SetToolTip(C1NOtherTax1Amt, "Enter Amount to charge per unit instead of % of selling price")
        ToolTip.SetToolTip(C1NOtherTax2Amt, "Enter Amount to charge per unit instead of % of selling price")
        ToolTip.SetToolTip(C1NOtherTax3Amt, "Enter Amount to charge per unit instead of % of selling price")
        ToolTip.SetToolTip(C1NOtherTax4Amt, "Enter Amount to charge per unit instead of % of selling price")

        ToolTip.SetToolTip(TxtGstNo, "Enter Federal Sales Tax Registration Number")

        ToolTip.SetToolTip(ChkGstOnLevy, "Check if Federal Tax is to be applied to Environment Handling Levy/Fee")
        ToolTip.SetToolTip(ChkPstOnLevy, "Check if Provincial/State Tax is to be applied Environment Handling Levy/Fee")

        ToolTip.SetToolTip(BtnSave, "Save Sales Tax Defaults and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Sales Tax Defaults Screen")

        ' LoadSysRec sets focus to the federal name box, which should be its last step in Load so
        ' nothing set afterward moves focus elsewhere.
        LoadSysRec()

    End Sub

    ''' <summary>
    ''' Setting DialogResult on a form shown modally closes it; nothing is written to the table on
    ''' this path.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Writes every control into the first table row while that row is locked, then reloads the
    ''' program-wide defaults with SysFunc.LoadDefaults so the new rates are used without a restart.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click

        ' This positions on the same first row that LoadSysRec read, so the lock, the Put calls
        ' and the Unlock by CurrentRow.RowId all refer to one record.
        SysVar.TSysValueTable.First()

        ' Every write below depends on this lock. When LockRecord returns False nothing is stored,
        ' yet LoadDefaults still runs; the dialog stays open.
        If DBFOpen.LockRecord(SysVar.TSysValueTable, "System Tax Defaults Record") Then
            ' Numeric control values are written as doubles. A rate and its per-unit amount are
            ' both saved as shown, even when both are non-zero, because the pair is cleared only
            ' when the user leaves one of the two fields.
            SysVar.TSysValueTable.PutDouble("GstRate", C1NGstRate.Value)
            SysVar.TSysValueTable.PutDouble("OldGstRate", C1NOldGstRate.Value)
            SysVar.TSysValueTable.PutDouble("PstRate", C1NPSTRate.Value)
            SysVar.TSysValueTable.PutDouble("OldPstRate", C1NOldPstRate.Value)
            SysVar.TSysValueTable.PutDouble("OtherTax1", C1NOtherTax1.Value)
            SysVar.TSysValueTable.PutDouble("OtherTax2", C1NOtherTax2.Value)
            SysVar.TSysValueTable.PutDouble("OtherTax3", C1NOtherTax3.Value)
            SysVar.TSysValueTable.PutDouble("OtherTax4", C1NOtherTax4.Value)
            SysVar.TSysValueTable.PutDouble("OtherTax2Amt", C1NOtherTax2Amt.Value)
            SysVar.TSysValueTable.PutDouble("OtherTax1Amt", C1NOtherTax1Amt.Value)
            SysVar.TSysValueTable.PutDouble("OtherTax3Amt", C1NOtherTax3Amt.Value)
            SysVar.TSysValueTable.PutDouble("OtherTax4Amt", C1NOtherTax4Amt.Value)
            ' Names are stored untrimmed. LoadSysRec trims them on read, so leading or trailing
            ' spaces never reach the captions.
            SysVar.TSysValueTable.PutString("GstNo", TxtGstNo.Text.ToString)
            SysVar.TSysValueTable.PutString("OtherTax1Text", TxtOtherTax1Text.Text.ToString)
            SysVar.TSysValueTable.PutString("OtherTax2Text", TxtOtherTax2Text.Text.ToString)
            SysVar.TSysValueTable.PutString("OtherTax3Text", TxtOtherTax3Text.Text.ToString)
            SysVar.TSysValueTable.PutString("OtherTax4Text", TxtOtherTax4Text.Text.ToString)
            SysVar.TSysValueTable.PutString("FedGstText", TxtFedGSTText.Text.ToString)
            SysVar.TSysValueTable.PutString("ProvPstText", TxtProvPstText.Text.ToString)
            ' Each checkbox maps one-to-one to the field LoadSysRec read it from, so the two lists
            ' must stay in step when a flag is added or renamed.
            SysVar.TSysValueTable.PutBoolean("GstOnTax1", ChkGSTOnTax1.Checked)
            SysVar.TSysValueTable.PutBoolean("PstOnTax1", ChkPSTOnTax1.Checked)
            SysVar.TSysValueTable.PutBoolean("GstOnTax2", ChkGSTOnTax2.Checked)
            SysVar.TSysValueTable.PutBoolean("PstOnTax2", ChkPSTOnTax2.Checked)
            SysVar.TSysValueTable.PutBoolean("GstOnTax3", ChkGSTOnTax3.Checked)
            SysVar.TSysValueTable.PutBoolean("PstOnTax3", ChkPSTOnTax3.Checked)
            SysVar.TSysValueTable.PutBoolean("GstOnTax4", ChkGSTOnTax4.Checked)
            SysVar.TSysValueTable.PutBoolean("PstOnTax4", ChkPSTOnTax4.Checked)
            SysVar.TSysValueTable.PutBoolean("GstOnLevy", ChkGstOnLevy.Checked)
            SysVar.TSysValueTable.PutBoolean("PstOnLevy", ChkPstOnLevy.Checked)

            ' The fallback date mirrors the null handling in LoadSysRec, so this form never stores
            ' a null GstDate or PstDate.
            If C1DGstDate.ValueIsDbNull = False Then
                SysVar.TSysValueTable.PutDateTime("GstDate", C1DGstDate.Value)
            Else
                SysVar.TSysValueTable.PutDateTime("GstDate", CDate("JANUARY 1, 1980"))
            End If
            If C1DPstDate.ValueIsDbNull = False Then
                SysVar.TSysValueTable.PutDateTime("PstDate", C1DPstDate.Value)
            Else
                SysVar.TSysValueTable.PutDateTime("PstDate", CDate("JANUARY 1, 1980"))
            End If
            ' Post commits the edits while the row is still locked; unlocking first would let
            ' another user lock and change the row between the edits and the commit.
            SysVar.TSysValueTable.Post()

            ' The lock is released by the current row's RowId, which is still the first row
            ' positioned before LockRecord.
            SysVar.TSysValueTable.Unlock(SysVar.TSysValueTable.CurrentRow.RowId)
            ' DialogResult is set to OK only on the locked path, so the modal form closes after a
            ' successful save; when the lock fails, the form stays open and DialogResult is never
            ' set.
            DialogResult = Windows.Forms.DialogResult.OK

        End If

        ' This runs whether or not the write happened, so the defaults in memory are reloaded from
        ' whatever the table now holds.
        SysFunc.LoadDefaults()

    End Sub

    ''' <summary>
    ''' Runs when focus leaves the federal name box. A blank name is replaced by "GST", and every
    ''' caption that shows the federal name is rebuilt, so labels and checkboxes never show an empty
    ''' tax name after this box is left.
    ''' </summary>
    Private Sub TxtFedGSTText_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtFedGSTText.Validating

        ' The trim is only for the blank test and for the captions; the box itself keeps any
        ' surrounding spaces, which BtnSave then stores as typed.
        If TxtFedGSTText.Text.ToString.Trim.Length > 0 Then
            LblGstRate.Text = TxtFedGSTText.Text.ToString.Trim + " " + "Rate %:"
            LblGst.Text = TxtFedGSTText.Text.ToString.Trim + " " + "Registration #:"
            ChkGSTOnTax1.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on Tax/Fee 1:"
            ChkGSTOnTax2.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on Tax/Fee 2:"
            ChkGSTOnTax3.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on Tax/Fee 3:"
            ChkGSTOnTax4.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on Tax/Fee 4:"
        Else
            ' Writing the default into the box also means BtnSave stores "GST" rather than a blank
            ' name.
            TxtFedGSTText.Text = "GST"
            LblGstRate.Text = TxtFedGSTText.Text.ToString.Trim + " " + "Rate %:"
            LblGst.Text = TxtFedGSTText.Text.ToString.Trim + " " + "Registration #:"
            ChkGSTOnTax1.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on Tax/Fee 1:"
            ChkGSTOnTax2.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on Tax/Fee 2:"
            ChkGSTOnTax3.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on Tax/Fee 3:"
            ChkGSTOnTax4.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on Tax/Fee 4:"
        End If

        ' The final checkbox captions pair both main tax names with the current extra-tax names.
        ' With "HST" and "Eco Fee" in the boxes, ChkGSTOnTax2 reads "Apply HST on Eco Fee".
        ChkPSTOnTax2.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on " + TxtOtherTax2Text.Text.ToString.Trim
        ChkGSTOnTax2.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on " + TxtOtherTax2Text.Text.ToString.Trim
        ChkPSTOnTax1.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on " + TxtOtherTax1Text.Text.ToString.Trim
        ChkGSTOnTax1.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on " + TxtOtherTax1Text.Text.ToString.Trim
        ChkPSTOnTax3.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on " + TxtOtherTax3Text.Text.ToString.Trim
        ChkGSTOnTax3.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on " + TxtOtherTax3Text.Text.ToString.Trim
        ChkPSTOnTax4.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on " + TxtOtherTax4Text.Text.ToString.Trim
        ChkGSTOnTax4.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on " + TxtOtherTax4Text.Text.ToString.Trim
        ChkPstOnLevy.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on Environment Handling Levy/Fee"
        ChkGstOnLevy.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on Environment Handling Levy/Fee"

    End Sub

    ''' <summary>
    ''' This mirrors the federal handler for the provincial/state name: a blank becomes "PST", and
    ''' LblPstRate and every checkbox caption that uses the name are rebuilt.
    ''' </summary>
    Private Sub TxtProvPstText_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtProvPstText.Validating

        If TxtProvPstText.Text.ToString.Trim.Length > 0 Then
            LblPstRate.Text = TxtProvPstText.Text.ToString.Trim + " " + "Rate %:"
            ChkPSTOnTax1.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on Tax/Fee 1"
            ChkPSTOnTax2.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on Tax/Fee 2"
            ChkPSTOnTax3.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on Tax/Fee 3"
            ChkPSTOnTax4.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on Tax/Fee 4"
        Else
            ' The default is written into the box itself, so it is shown at once and saved by
            ' BtnSave.
            TxtProvPstText.Text = "PST"
            LblPstRate.Text = TxtProvPstText.Text.ToString.Trim + " " + "Rate %:"
            ChkPSTOnTax1.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on Tax/Fee 1"
            ChkPSTOnTax2.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on Tax/Fee 2"
            ChkPSTOnTax3.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on Tax/Fee 3"
            ChkPSTOnTax4.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on Tax/Fee 3"
        End If

        ' These are the captions left on the checkboxes when this handler ends; they combine the
        ' current provincial and federal names with each extra tax's name.
        ChkPSTOnTax2.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on " + TxtOtherTax2Text.Text.ToString.Trim
        ChkGSTOnTax2.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on " + TxtOtherTax2Text.Text.ToString.Trim
        ChkPSTOnTax1.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on " + TxtOtherTax1Text.Text.ToString.Trim
        ChkGSTOnTax1.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on " + TxtOtherTax1Text.Text.ToString.Trim
        ChkPSTOnTax3.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on " + TxtOtherTax3Text.Text.ToString.Trim
        ChkGSTOnTax3.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on " + TxtOtherTax3Text.Text.ToString.Trim
        ChkPSTOnTax4.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on " + TxtOtherTax4Text.Text.ToString.Trim
        ChkGSTOnTax4.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on " + TxtOtherTax4Text.Text.ToString.Trim
        ChkPstOnLevy.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on Environment Handling Levy/Fee"
        ChkGstOnLevy.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on Environment Handling Levy/Fee"

    End Sub

    ''' <summary>
    ''' A blank extra-tax name becomes "Other Tax 1". Its two labels and the two checkboxes for
    ''' taxing this fee are rebuilt; the other three fees are left alone.
    ''' </summary>
    Private Sub TxtOtherTax1Text_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtOtherTax1Text.Validating
        If TxtOtherTax1Text.Text.ToString.Trim.Length > 0 Then
            LblOtherTax1.Text = TxtOtherTax1Text.Text.ToString.Trim + " " + "Rate %:"
            LblOtherTax1Amt.Text = TxtOtherTax1Text.Text.ToString.Trim + " " + "$$$ Per:"
        Else
            ' Putting the default into the box keeps the captions from reading "Apply GST on " and
            ' makes BtnSave store a readable name.
            TxtOtherTax1Text.Text = "Other Tax 1"
            LblOtherTax1.Text = TxtOtherTax1Text.Text.ToString.Trim + " " + "Rate %:"
            LblOtherTax1Amt.Text = TxtOtherTax1Text.Text.ToString.Trim + " " + "$$$ Per:"
        End If
        ' Only this fee's pair of checkboxes is refreshed, using whatever main tax names are now
        ' in their boxes.
        ChkPSTOnTax1.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on " + TxtOtherTax1Text.Text.ToString.Trim
        ChkGSTOnTax1.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on " + TxtOtherTax1Text.Text.ToString.Trim
    End Sub

    ''' <summary>
    ''' Same as the fee 1 handler but for fee 2, with "Other Tax 2" as the default name.
    ''' </summary>
    Private Sub TxtOtherTax2Text_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtOtherTax2Text.Validating
        If TxtOtherTax2Text.Text.ToString.Trim.Length > 0 Then
            LblOtherTax2.Text = TxtOtherTax2Text.Text.ToString.Trim + " " + "Rate %:"
            LblOtherTax2Amt.Text = TxtOtherTax2Text.Text.ToString.Trim + " " + "$$$ Per:"
        Else
            TxtOtherTax2Text.Text = "Other Tax 2"
            LblOtherTax2.Text = TxtOtherTax2Text.Text.ToString.Trim + " " + "Rate %:"
            LblOtherTax2Amt.Text = TxtOtherTax2Text.Text.ToString.Trim + " " + "$$$ Per:"
        End If
        ChkPSTOnTax2.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on " + TxtOtherTax2Text.Text.ToString.Trim
        ChkGSTOnTax2.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on " + TxtOtherTax2Text.Text.ToString.Trim
    End Sub

    ''' <summary>
    ''' Same as the fee 1 handler but for fee 3, with "Other Tax 3" as the default name.
    ''' </summary>
    Private Sub TxtOtherTax3Text_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtOtherTax3Text.Validating
        If TxtOtherTax3Text.Text.ToString.Trim.Length > 0 Then
            LblOtherTax3.Text = TxtOtherTax3Text.Text.ToString.Trim + " " + "Rate %:"
            LblOtherTax3Amt.Text = TxtOtherTax3Text.Text.ToString.Trim + " " + "$$$ Per:"
        Else
            TxtOtherTax3Text.Text = "Other Tax 3"
            LblOtherTax3.Text = TxtOtherTax3Text.Text.ToString.Trim + " " + "Rate %:"
            LblOtherTax3Amt.Text = TxtOtherTax3Text.Text.ToString.Trim + " " + "$$$ Per:"
        End If
        ChkPSTOnTax3.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on " + TxtOtherTax3Text.Text.ToString.Trim
        ChkGSTOnTax3.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on " + TxtOtherTax3Text.Text.ToString.Trim
    End Sub

    ''' <summary>
    ''' Same as the fee 1 handler but for fee 4, with "Other Tax 4" as the default name.
    ''' </summary>
    Private Sub TxtOtherTax4Text_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtOtherTax4Text.Validating
        If TxtOtherTax4Text.Text.ToString.Trim.Length > 0 Then
            LblOtherTax4.Text = TxtOtherTax4Text.Text.ToString.Trim + " " + "Rate %:"
            LblOtherTax4Amt.Text = TxtOtherTax4Text.Text.ToString.Trim + " " + "$$$ Per:"
        Else
            TxtOtherTax4Text.Text = "Other Tax 4"
            LblOtherTax4.Text = TxtOtherTax4Text.Text.ToString.Trim + " " + "Rate %:"
            LblOtherTax4Amt.Text = TxtOtherTax4Text.Text.ToString.Trim + " " + "$$$ Per:"
        End If
        ChkPSTOnTax4.Text = "Apply " + TxtProvPstText.Text.ToString.Trim + " " + "on " + TxtOtherTax4Text.Text.ToString.Trim
        ChkGSTOnTax4.Text = "Apply " + TxtFedGSTText.Text.ToString.Trim + " " + "on " + TxtOtherTax4Text.Text.ToString.Trim
    End Sub

    ''' <summary>
    ''' A fee is charged either as a percent of selling price or as a per-unit amount. Leaving the
    ''' rate field with a positive value zeroes the matching amount, so a rate of 2.5 clears an
    ''' amount of 0.50.
    ''' </summary>
    Private Sub C1NOtherTax2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NOtherTax2.Validating
        ' A zero or negative rate leaves the amount alone, so clearing the rate keeps any per-unit
        ' amount already entered.
        If C1NOtherTax2.Value > 0 Then
            C1NOtherTax2Amt.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Fee 1 counterpart of the rate rule above: a positive percent rate zeroes OtherTax1Amt.
    ''' </summary>
    Private Sub C1NOtherTax1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NOtherTax1.Validating
        If C1NOtherTax1.Value > 0 Then
            C1NOtherTax1Amt.Value = 0
        End If
    End Sub

    Private Sub C1NOtherTax3_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NOtherTax3.Validating
        If C1NOtherTax3.Value > 0 Then
            C1NOtherTax3Amt.Value = 0
        End If
    End Sub

    Private Sub C1NOtherTax4_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NOtherTax4.Validating
        If C1NOtherTax4.Value > 0 Then
            C1NOtherTax4Amt.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' This is the reverse direction: a positive per-unit amount zeroes the percent rate for the
    ''' same fee, so whichever field was left last with a positive value wins.
    ''' </summary>
    Private Sub C1NOtherTax1Amt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NOtherTax1Amt.Validating
        If C1NOtherTax1Amt.Value > 0 Then
            C1NOtherTax1.Value = 0
        End If
    End Sub

    Private Sub C1NOtherTax2Amt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NOtherTax2Amt.Validating
        If C1NOtherTax2Amt.Value > 0 Then
            C1NOtherTax2.Value = 0
        End If
    End Sub

    Private Sub C1NOtherTax3Amt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NOtherTax3Amt.Validating
        If C1NOtherTax3Amt.Value > 0 Then
            C1NOtherTax3.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' This handler and its three siblings complete the pairing for all four fees; the rule is
    ''' applied only when the user leaves a field, not when LoadSysRec fills the controls.
    ''' </summary>
    Private Sub C1NOtherTax4Amt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1NOtherTax4Amt.Validating
        If C1NOtherTax4Amt.Value > 0 Then
            C1NOtherTax4.Value = 0
        End If
    End Sub

End Class
