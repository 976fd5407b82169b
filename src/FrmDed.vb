' Edits the insured-party and deductible fields of a single invoice record held in the shared
' table SysVar.TInvoiceTable. The constructor stores the invoice number and the mode. Load then
' sets tooltips and calls LoadInvHeadRec, which finds the record, fills the controls and switches
' to read-only VIEW mode when the invoice is closed. Save finds the same record again, locks it,
' writes every field, posts and unlocks, then returns OK; Cancel returns No. Option Compare Text
' makes string comparisons such as "CLOSED" and "VIEW" case-insensitive.
Option Compare Text

Public Class FrmDed

    ''' <summary>
    ''' Mode string, stored trimmed and upper-cased. "VIEW" disables editing, and LoadInvHeadRec can
    ''' overwrite any passed mode with "VIEW".
    ''' </summary>
    Private cMode As String
    ''' <summary>
    ''' Invoice number used to build the lookup key in both LoadInvHeadRec and BtnSave_Click.
    ''' </summary>
    Private nInvNo As Long

    Sub New()
        Me.InitializeComponent()

    End Sub

    ''' <summary>
    ''' cM must not be Nothing, because ToString is called on it. For example, " view " is stored as
    ''' "VIEW".
    ''' </summary>
    Friend Sub New(ByVal nInv As Long, ByVal cM As String)
        Me.New()
        Me.cMode = cM.ToString.Trim.ToUpper
        Me.nInvNo = nInv
    End Sub

    Private Sub LoadInvHeadRec()

        ' A MaxLength of 14 equals the length of the mask "(999) 999-9999".
        Me.TdbInsPhone.MaxLength = 14
        Me.TdbInsPhone.EditMask = "(999) 999-9999"
        Me.TdbInsPhone.MaskInfo.SaveLiterals = False
        '============ SET GST REG LABEL ACCORDING TO DATE =====================================
        If SysVar.iGstText.ToString.Trim.Length > 0 Then
            Me.ChkIncGst.Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " Registrant"
        Else
            Me.ChkIncGst.Text = "GST Registrant"
        End If
        '======================================================================================
        'SET PST TEXT
        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            Me.ChkIncPst.Text = "Include " & SysVar.iPstText.ToString.Trim
        Else
            Me.ChkIncPst.Text = "Include PST"
        End If

        ' Builds the key from the number, so invoice 1234 gives "INVOICE:1234" on index
        ' "INVOICE_INVOICE". If no record is found, the controls stay blank, but the mode is still
        ' applied below.
        If SysVar.TInvoiceTable.Find("INVOICE:" & Me.nInvNo, "INVOICE_INVOICE", False, False) = True Then

            ' A closed invoice forces VIEW whatever mode the caller passed.
            If DBFOpen.GetStrData(SysVar.TInvoiceTable, "InvStat").ToString.Trim = "CLOSED" Then
                Me.cMode = "VIEW"
            End If

            Me.TdbInsPhone.Value = DBFOpen.GetStrData(SysVar.TInvoiceTable, "InsPhone").ToString.Trim
            Me.TxtInsured.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Insured").ToString.Trim
            Me.TxtInsAddr1.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "InsAddr1").ToString.Trim
            Me.TxtInsAddr2.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "InsAddr2").ToString.Trim
            Me.TxtInsCity.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "InsCity").ToString.Trim
            Me.TxtInsProvince.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "InsProvince").ToString.Trim
            Me.TxtInsPostalCode.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "InsPostalCode").ToString.Trim
            Me.TxtClaimNo.Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "ClaimNo").ToString.Trim
            Me.ChkIncGst.Checked = DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "IncGst")
            Me.ChkIncPst.Checked = DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "IncPst")
            Me.C1NDeductible.Value = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Deductible")
            Me.LblInvoice.Text = DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "Invoice").ToString

        End If

        ' The checkboxes and claim number are not disabled here, but hiding Save means nothing in
        ' VIEW mode is ever written back.
        If Me.cMode = "VIEW" Then

            Me.TdbInsPhone.Enabled = False
            Me.TxtInsured.Enabled = False
            Me.TxtInsAddr1.Enabled = False
            Me.TxtInsAddr2.Enabled = False
            Me.TxtInsProvince.Enabled = False
            Me.TxtInsCity.Enabled = False
            Me.TxtInsPostalCode.Enabled = False
            Me.C1NDeductible.Enabled = False
            Me.BtnSave.Visible = False
            Me.BtnCancel.Text = "E&xit"
            Me.ToolTip.SetToolTip(BtnCancel, "Close and Exit Invoice Deductible Screen")

        Else

            ' In edit mode, input starts on the deductible amount.
            Me.C1NDeductible.Focus()

        End If

    End Sub

    Private Sub FrmDed_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Clears the invoice state when the form closes.
        Me.cMode = Nothing
        Me.nInvNo = Nothing
        GC.Collect()

    End Sub

    Private Sub FrmDed_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Turns Enter into Tab so the user moves to the next field. SuppressKeyPress keeps the
        ' Enter key from reaching the focused control.
        Select Case e.KeyCode
            Case Keys.Enter
                System.Windows.Forms.SendKeys.Send("{Tab}")
                e.SuppressKeyPress = True
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Tooltips are set before LoadInvHeadRec runs, so its VIEW branch can replace the Cancel
    ''' tooltip set here with the Exit wording. Reversing this order would leave the Cancel wording
    ''' on an Exit button.
    ''' </summary>
    Private Sub FrmDed_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(Me.TdbInsPhone, "Enter Insured Telephone Number.")
        ToolTip.SetToolTip(Me.TxtInsured, "Enter Insured Name. Deductible payer.")
        ToolTip.SetToolTip(Me.ChkIncGst, "Check if Insured is going to pay the " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim)
        ToolTip.SetToolTip(Me.ChkIncPst, "Check if Insured is going to pay the " & SysVar.iPstText.ToString.Trim)
        ToolTip.SetToolTip(Me.TxtInsAddr1, "Enter Insured Address Line 1")
        ToolTip.SetToolTip(Me.TxtInsAddr2, "Enter Insured Address Line 2")
        ToolTip.SetToolTip(Me.TxtInsCity, "Enter Insured Address - City")
        ToolTip.SetToolTip(Me.TxtInsProvince, "Enter Insured Address - Province")
        ToolTip.SetToolTip(Me.TxtInsPostalCode, "Enter Insured Address - Postal Code / Zip Code")
        ToolTip.SetToolTip(Me.TxtClaimNo, "Enter Insurance Claim Number")
        ToolTip.SetToolTip(Me.C1NDeductible, "Enter Deductible amount")
        ToolTip.SetToolTip(Me.BtnSave, "Save Invoice Deductible and Insured Information and Exit")
        ToolTip.SetToolTip(Me.BtnCancel, "Cancel and Exit Invoice Deductible and Insured Information - Changes and Additions will not be saved")

        ' Province and postal code are forced to upper case as they are typed, and so are saved in
        ' upper case.
        Me.TxtInsProvince.CharacterCasing = CharacterCasing.Upper
        Me.TxtInsPostalCode.CharacterCasing = CharacterCasing.Upper

        Call LoadInvHeadRec()

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click

        ' Setting DialogResult closes a form shown with ShowDialog and tells the caller nothing
        ' was saved.
        Me.DialogResult = Windows.Forms.DialogResult.No

    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        ' Finds the invoice again before writing, because the Put calls write to the shared
        ' table's current row.
        If SysVar.TInvoiceTable.Find("INVOICE:" & Me.nInvNo, "INVOICE_INVOICE", False, False) = False Then
            MsgBox("Invoice Deductible / Insured Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Invoice Deductible/Insured Record")
            Exit Sub
        End If

        ' The lock must succeed before any field is written; otherwise the save is abandoned with
        ' nothing changed.
        If DBFOpen.LockRecord(SysVar.TInvoiceTable, "Invoice Record") = False Then
            MsgBox("Invoice Deductible/Insured Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Invoice Deductible/Insured Record")
            Exit Sub
        End If

        ' Finally releases the lock even if a Put or Post throws. The exception then propagates,
        ' so DialogResult stays unset.
        Try
        SysVar.TInvoiceTable.PutString("InsPhone", Me.TdbInsPhone.Value.ToString.Trim)
        SysVar.TInvoiceTable.PutString("Insured", Me.TxtInsured.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("InsAddr1", Me.TxtInsAddr1.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("InsAddr2", Me.TxtInsAddr2.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("InsCity", Me.TxtInsCity.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("InsProvince", Me.TxtInsProvince.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("InsPostalCode", Me.TxtInsPostalCode.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutString("ClaimNo", Me.TxtClaimNo.Text.ToString.Trim)
        SysVar.TInvoiceTable.PutBoolean("IncGst", Me.ChkIncGst.Checked)
        SysVar.TInvoiceTable.PutBoolean("IncPst", Me.ChkIncPst.Checked)
        SysVar.TInvoiceTable.PutDouble("Deductible", CDbl(Me.C1NDeductible.Value))
        ' Stamps the record with the current user and the time of the change.
        SysVar.TInvoiceTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        SysVar.TInvoiceTable.PutDateTime("ChgDate", Now())

        SysVar.TInvoiceTable.Post()
        Finally
            SysVar.TInvoiceTable.Unlock(SysVar.TInvoiceTable.CurrentRow.RowId)
        End Try

        ' OK is returned only after Post has completed.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

End Class
