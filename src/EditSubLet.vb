' Edits one sublet job row of an invoice in the SUBLET table. Load opens the table, then
' LoadSubLetRec either fills the controls with defaults for a new row or copies them from the row
' found by sublet number; in VIEW mode the inputs are disabled and Save is hidden. CalcTaxes
' recomputes subtotal, GST, PST and total whenever a numeric field is validated or a tax box is
' toggled. Vendor validation sets lAddErr, which blocks saving. Save inserts a row with the next
' id, or locks and updates the found row, then posts, unlocks and hands the id back through
' SysVar.iRetVal with DialogResult OK; closing the form closes the table.
Option Compare Text
Imports System.ComponentModel
Imports C1.Win.C1Input
Imports C1.Win.C1Sizer
Imports VistaDB.DDA

Public Class EditSubLet
    Private nInvoice As Int64 'Passed Invoice Number
    Private nSubletId As Int64 'Passed Subletid
    Private cEditMode As String 'Passed EditMode
    ''' <summary>
    ''' True makes LoadSubLetRec show blank defaults and makes BtnSave_Click insert a new row
    ''' instead of finding and locking the existing one.
    ''' </summary>
    Private lNewRec As Boolean
    ''' <summary>
    ''' Set by TxtVendor_Validating when the vendor code is empty or not on file. BtnSave_Click
    ''' refuses to save while it is True, and LoadSubLetRec resets it.
    ''' </summary>
    Private lAddErr As Boolean
    ''' <summary>
    ''' Opened in EditSubLet_Load and closed in FormClosing. LoadSubLetRec and BtnSave_Click both
    ''' use it, so they only work after Load has run.
    ''' </summary>
    Private TSUBTable As IVistaDBTable
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Sets Needed Parameters for Invoice Sublet Job Detail (Details) Edit Screen
    ''' </summary>
    Public Sub New(ByVal nInv As Int64, ByVal nSub As Int64, ByVal lN As Boolean, ByVal cM As String)
        InitializeComponent()
        nInvoice = nInv
        nSubletId = nSub
        ' Trimmed and upper-cased so that a mode passed as "view " still matches "VIEW". A Nothing
        ' mode throws here, because ToString is called on it.
        cEditMode = cM.ToString.Trim.ToUpper
        lNewRec = lN
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Calls and Sets Return Value for Look Up Vendor Screen
    ''' </summary>
    Private Sub LookVendor()
        ' The lookup dialog writes its answer to this shared variable, so it is reset before the
        ' dialog opens; it is read back only when the dialog returns OK.
        SysVar.iStrData = " " 'Clear String Data for Answer from Look Vendor Screen
        ' The current contents of the box are passed in as the starting filter for the vendor
        ' list.
        Dim dlg As New LookVend(TxtVendor.Text.ToString) '<-set vendor filter
        If dlg.ShowDialog() = DialogResult.OK Then
            TxtVendor.Text = SysVar.iStrData.ToString
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        dlg.Dispose()
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Loads, Sets or Initiates Values for Screen
    ''' </summary>
    Private Sub LoadSubLetRec()
        Dim cVendor As String
        lAddErr = False
        LblVendor.ResetText()
        ' The tax labels are relabelled only when a tax name is configured; otherwise the designer
        ' text stays.
        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            ChkChgPst.Text = "Charge " + SysVar.iPstText.ToString
            lblPst.Text = SysVar.iPstText.ToString.Trim + ":"
        End If
        If SysVar.iGstText.ToString.Trim.Length > 0 Then
            ' The GST name is looked up for today's date here. For an existing row with a SubDate
            ' it is looked up again for that date further down.
            ChkChgGst.Text = "Charge " + SysFunc.GetTaxText("GST", Now.Date).ToString
            LblGst.Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim + ":"
        End If
        LblInvoice.Text = nInvoice
        ' In a new row GST is charged and PST is not. Switching the GST box on fires
        ' CheckedChanged, so CalcTaxes runs against zero amounts and leaves every total at 0.
        If lNewRec = True Then 'If Record is New
            txtVendorInv.Clear()
            TxtVendor.Clear()
            TxtJobDesc.Clear()
            C1DSubDate.Value = CDate(Now.Date)
            C1NHours.Value = 0
            C1NPerHour.Value = 0
            C1NTotal.Value = 0
            C1NSubTotal.Value = 0
            C1NGST.Value = 0
            C1NPst.Value = 0
            ChkChgPst.Checked = False
            ChkChgGst.Checked = True
            TxtVendor.Focus()
        Else 'If Record is no New
            ' Looks up the row by the SUBLET_SUBLETNO index. If it is not found, the controls keep
            ' their designer values, no focus is set and VIEW restrictions are not applied.
            If TSUBTable.Find("SUBLETNO:" + nSubletId.ToString, "SUBLET_SUBLETNO", False, False) = True Then
                TxtVendor.Text = DBFOpen.GetStrData(TSUBTable, "VENDOR").ToString.Trim
                txtVendorInv.Text = DBFOpen.GetStrData(TSUBTable, "VendorInv").ToString.Trim
                TxtJobDesc.Text = DBFOpen.GetStrData(TSUBTable, "JobDesc").ToString.Trim
                ' When either box changes state, CheckedChanged runs CalcTaxes. The boxes are set
                ' before the amounts, so the stored SubTotal, GST, PST and Total loaded below
                ' replace whatever that recompute gives.
                ChkChgPst.Checked = DBFOpen.GetBooleanData(TSUBTable, "CHGPST")
                ChkChgGst.Checked = DBFOpen.GetBooleanData(TSUBTable, "CHGGST")
                ' Assigning Value in code does not raise Validating, so the stored amounts are
                ' shown as saved and are not recalculated.
                C1NPerHour.Value = DBFOpen.GetDoubleData(TSUBTable, "PerHour")
                C1NHours.Value = DBFOpen.GetDoubleData(TSUBTable, "Hours")
                C1NSubTotal.Value = DBFOpen.GetDoubleData(TSUBTable, "SubTotal")
                C1NTotal.Value = DBFOpen.GetDoubleData(TSUBTable, "Total")
                C1NGST.Value = DBFOpen.GetDoubleData(TSUBTable, "GST")
                C1NPst.Value = DBFOpen.GetDoubleData(TSUBTable, "PST")
                ' A row with no SubDate is shown with today's date, and that date is written back
                ' on save.
                If TSUBTable.Get("SubDate").IsNull = True Then
                    C1DSubDate.Value = CDate(Now.Date)
                Else
                    C1DSubDate.Value = TSUBTable.Get("SubDate").Value
                    ' The GST name can depend on the job date, so the label and check box text are
                    ' rebuilt for the row's own date.
                    If SysVar.iGstText.ToString.Trim.Length > 0 Then
                        ChkChgGst.Text = "Charge " + SysFunc.GetTaxText("GST", CDate(TSUBTable.Get("SubDate").Value)).ToString
                        LblGst.Text = SysFunc.GetTaxText("GST", CDate(TSUBTable.Get("SubDate").Value)).ToString.Trim + ":"
                    End If
                End If
                'Display Vendor Name (Supplier - Desc)
                cVendor = DBFOpen.GetStrData(TSUBTable, "Vendor").ToString.Trim
                ' Codes are padded to 20 characters before the lookup, the same as in
                ' TxtVendor_Validating, so both lookups search for the same key form.
                cVendor = SysFunc.FillInSpace(cVendor.ToString, 20) 'Vendor Code Max Length is 20 Characters
                LblVendor.Text = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", cVendor.ToString, "NAME", "").ToString.Trim
                ' Parsed as (cEditMode = "VIEW") = True. VIEW applies only to an existing row that
                ' was found; a new row always opens editable.
                If cEditMode = "VIEW" = True Then
                    TxtVendor.Enabled = False
                    C1NHours.Enabled = False
                    C1NPerHour.Enabled = False
                    TxtJobDesc.Enabled = False
                    C1NTotal.Enabled = False
                    txtVendorInv.Enabled = False
                    C1DSubDate.Enabled = False
                    C1NGST.Enabled = False
                    C1NPst.Enabled = False
                    C1NSubTotal.Enabled = False

                    BtnSave.Visible = False
                    BtnCancel.Text = "E&xit"
                    ' With Save hidden, the single button is placed about the horizontal middle of
                    ' the form, offset 46 pixels to the left.
                    BtnCancel.Left = (Me.Size.Width / 2) - 46
                    ToolTip.SetToolTip(BtnCancel, "Exit Invoice Sublet Job Detail Screen")
                    BtnCancel.Focus()
                Else
                    TxtVendor.Focus()
                End If
            End If
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Release Needed Parameters for Invoice Sublet Job Detail (Details) Edit Screen
    ''' </summary>
    Private Sub EditSubLet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        nInvoice = Nothing 'Passed Invoice Number
        nSubletId = Nothing 'Passed Subletid
        cEditMode = Nothing 'Passed EditMode
        lNewRec = Nothing
        lAddErr = Nothing
        ' The table opened in Load is released here, once per form instance.
        TSUBTable.Close()
        TSUBTable.Dispose()
        GC.Collect()
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub EditSubLet_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus on like Tab. Suppressing the key press keeps the Enter from also
            ' reaching the focused control.
            SendKeys.Send("{Tab}")  ' Use "Tab" Instead of "Enter"!
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub EditSubLet_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Must come before LoadSubLetRec, which searches this table.
        TSUBTable = DBFOpen.OpenOneFile("SUBLET") 'Open Needed Files
        'Tool Tips
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor Code - Job Sublet To. Press F5 or Double Click to Browse.")
        ToolTip.SetToolTip(C1NPerHour, "Enter Per Hour charge by Vendor")
        ToolTip.SetToolTip(TxtJobDesc, "Enter Job Description - Work to be done by Vendor.")
        ToolTip.SetToolTip(C1NHours, "Enter Number of Hours allocated")
        ToolTip.SetToolTip(C1NTotal, "Enter Total amount to be billed back by the Vendor")
        ToolTip.SetToolTip(C1DSubDate, "Enter Sublet Job date")
        ToolTip.SetToolTip(C1NSubTotal, "Total before taxes")
        ToolTip.SetToolTip(C1NPst, "Calculated " + SysVar.iPstText.ToString.Trim)
        ToolTip.SetToolTip(C1NGST, "Calculated " + SysVar.iGstText.ToString.Trim)
        ToolTip.SetToolTip(ChkChgPst, "Check to Charge " + SysVar.iPstText.ToString.Trim)
        ToolTip.SetToolTip(ChkChgGst, "Check to Charge " + SysVar.iGstText.ToString.Trim)
        ToolTip.SetToolTip(txtVendorInv, "Enter Vendor Invoice Number")
        ToolTip.SetToolTip(BtnSave, "Save Invoice Sublet Job Detail Record")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Invoice Sublet Job Detail Screen")
        ' Vendor codes are upper-cased as they are typed, which matches the upper-casing applied
        ' again on validation and save.
        TxtVendor.CharacterCasing = CharacterCasing.Upper
        LoadSubLetRec()
        'to activate spelling checker
        C1SpellCheck.SetActiveSpellChecking(TxtJobDesc, True)
        Cursor.Current = Cursors.Default
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCancel.Click
        ' Clears the shared return value so the caller sees no sublet id after Cancel or Exit.
        SysVar.iRetVal = ""
        Me.DialogResult = DialogResult.No
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSave.Click
        Dim iTotal As Double
        Dim lSelMode As Boolean
        Dim nSubId As Int64
        ' Vendor validation failed last time it ran, so nothing is written.
        If lAddErr = True Then
            MsgBox("Error in Vendor Code.  Please Re-Enter Vendor Code", MsgBoxStyle.Critical, "Add Invoice Sublet Job Record")
            Exit Sub
        End If
        If lNewRec = True Then
            lSelMode = False
            ' A new row takes the next SUBLETNO from SysFunc and is tied to the invoice passed in.
            ' No lock is taken, so lSelMode stays False.
            nSubId = SysFunc.ReturnNextInt64Id("SUBLET", "SUBLETNO")
            TSUBTable.Insert()
            TSUBTable.PutInt64("SubLetNo", nSubId)
            TSUBTable.PutInt64("Invoice", nInvoice)
            nSubletId = nSubId
        Else 'Update Current Record
            ' The row is found again because the table's current row may have moved since loading.
            ' A failed find gets the same locked message as a failed lock.
            If TSUBTable.Find("SUBLETNO:" + nSubletId.ToString, "SUBLET_SUBLETNO", False, False) = False Then
                MsgBox("Invoice Sublet Job Detail Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Invoice Sublet Job Detail Record")
                Exit Sub
            End If
            'Lock Current Record
            lSelMode = DBFOpen.LockRecord(TSUBTable, "Invoice Sublet Job Detail Record")
            If lSelMode = False Then 'Could Not lock record
                MsgBox("Invoice Sublet Job Detail Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Invoice Sublet Job Detail Record")
                Exit Sub
            End If
        End If
        'PutData
        TSUBTable.PutString("Vendor", TxtVendor.Text.ToString.Trim.ToUpper)
        TSUBTable.PutDouble("Hours", C1NHours.Value)
        iTotal = C1NPerHour.Value
        TSUBTable.PutDouble("PerHour", iTotal)
        TSUBTable.PutString("JobDesc", TxtJobDesc.Text.ToString.Trim) 'Trim Text
        TSUBTable.PutString("VendorInv", txtVendorInv.Text.ToString.TrimEnd)
        iTotal = C1NSubTotal.Value
        TSUBTable.PutDouble("SubTotal", iTotal)
        iTotal = C1NTotal.Value
        TSUBTable.PutDouble("Total", iTotal)
        iTotal = C1NGST.Value
        TSUBTable.PutDouble("GST", iTotal)
        iTotal = C1NPst.Value
        TSUBTable.PutDouble("PST", iTotal)
        ' An empty date picker saves today's date, in the same way that CalcTaxes falls back to
        ' today.
        If C1DSubDate.ValueIsDbNull = False Then
            TSUBTable.PutDateTime("SubDate", CDate(C1DSubDate.Value))
        Else
            TSUBTable.PutDateTime("SubDate", Now.Date)
        End If
        TSUBTable.PutBoolean("ChgGst", ChkChgGst.Checked)
        TSUBTable.PutBoolean("ChgPst", ChkChgPst.Checked)
        ' Each save stamps the current user and the full date and time of the change.
        TSUBTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        TSUBTable.PutDateTime("ChgDate", Now)
        ' Post commits either the inserted row or the edits to the locked row.
        TSUBTable.Post()
        ' Releases the lock taken for an update. For a new row no lock was applied.
        TSUBTable.Unlock(TSUBTable.CurrentRow.RowId)  ' Release Lock If Applied
        ' Str puts a leading space before a positive number, so an id of 42 comes back as " 42";
        ' callers must trim before parsing.
        SysVar.iRetVal = Str(nSubletId)
        Me.DialogResult = DialogResult.OK
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Calculate Taxes and Totals if Applicable
    ''' </summary>
    Private Sub CalcTaxes()
        ' Overwrites SubTotal, GST, PST and Total from Hours times PerHour, so amounts typed
        ' straight into those four fields do not survive this call.
        Dim iPst, iGST As Double
        Dim iTotal, iHourSub As Double
        Dim dSubDate As Date
        iGST = 0.00
        iPst = 0.00
        ' Tax rates are looked up for the job date, or for today when the date is empty.
        If C1DSubDate.ValueIsDbNull = False Then
            dSubDate = CDate(C1DSubDate.Value)
        Else
            dSubDate = Now.Date
        End If
        ' Example: 2.5 hours at 40.00 gives a subtotal of 100.00. Math.Round uses banker's
        ' rounding, so an exact half goes to the even cent: 0.125 becomes 0.12.
        iTotal = C1NHours.Value * C1NPerHour.Value
        iTotal = Math.Round(iTotal, 2)
        C1NSubTotal.Value = iTotal
        If ChkChgGst.Checked = True Then 'Need to Apply GST
            ' The returned value is used directly as a multiplier. If it returns 0.05, a 100.00
            ' subtotal gets 5.00 GST.
            iHourSub = SysFunc.GetGSTPercent(dSubDate)
            iGST = iTotal * iHourSub
            iGST = Math.Round(iGST, 2)
        End If
        If ChkChgPst.Checked = True Then 'Need to Apply Pst
            ' Worked through: with a PST rate of 0.07, the 100.00 subtotal gets 7.00 PST, and the
            ' total below becomes 100.00 + 7.00 + 5.00 = 112.00.
            iHourSub = SysFunc.GetPSTPercent(dSubDate)
            iPst = iTotal * iHourSub
            iPst = Math.Round(iPst, 2)
        End If
        ' A tax whose box is unchecked stays at 0.00, because both values start at zero.
        C1NPst.Value = iPst
        C1NGST.Value = iGST
        iTotal = iTotal + iPst + iGST 'Add Taxes to Total
        iTotal = Math.Round(iTotal, 2)
        C1NTotal.Value = iTotal
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub C1NGST_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NGST.Validating
        ' Even the calculated fields trigger a recompute when they lose focus, so a GST typed by
        ' hand is replaced with the calculated one.
        CalcTaxes()
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub C1NHours_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NHours.Validating
        CalcTaxes()
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub C1NPerHour_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NPerHour.Validating
        CalcTaxes()
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub C1NPst_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NPst.Validating
        CalcTaxes()
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub C1NSubTotal_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NSubTotal.Validating
        CalcTaxes()
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub C1NTotal_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles C1NTotal.Validating
        ' A Total typed by hand is likewise replaced by subtotal plus taxes.
        CalcTaxes()
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ChkChgGst_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkChgGst.CheckedChanged
        ' Toggling either tax box recalculates at once, including when LoadSubLetRec sets the
        ' boxes in code.
        CalcTaxes()
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub ChkChgPst_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkChgPst.CheckedChanged
        CalcTaxes()
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub TxtVendor_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub TxtVendor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            ' Marks F5 as handled so the text box does not process it as well, then opens the
            ' vendor lookup.
            e.Handled = True
            LookVendor()
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub TxtVendor_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TxtVendor.Validating
        Dim cResponse, cVendor As String
        ' The typed code is upper-cased and trimmed before it is checked.
        cVendor = TxtVendor.Text.ToString.Trim.ToUpper
        ' Each validation starts from no error, so a corrected code clears an earlier failure.
        lAddErr = False
        LblVendor.ResetText()
        If cVendor.ToString.Length > 0 Then
            ' Padded to the 20-character stored code width before lookup.
            cVendor = SysFunc.FillInSpace(cVendor.ToString, 20) 'Vendor Code Max Length is 20 Characters
            cResponse = DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", cVendor.ToString, "NAME", "")
            If cResponse.ToString.Trim.Length > 0 Then
                LblVendor.Text = cResponse.ToString.Trim
            Else
                MsgBox("Vendor (Supplier) Code NOT on file!", MsgBoxStyle.Critical, "Vendor Code Validation")
                ' e.Cancel is never set, so focus still leaves the box. The cleared text and
                ' lAddErr are what stop a later save.
                TxtVendor.Clear()
                lAddErr = True
            End If
        Else
            ' An empty code also sets the error flag, so a row cannot be saved without a vendor.
            lAddErr = True
            MsgBox("Vendor Code Required!", MsgBoxStyle.Critical, "Vendor Code Validation")
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------
End Class
