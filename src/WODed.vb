' Edits the insurance, claim and deductible details of one work order in the shared
' SysVar.TWOrderTable. The constructor stores the order number and mode. Load sets tooltips and
' then calls LoadWoInsRec, which finds the order, fills the controls and switches to read-only
' view when the order is already invoiced. Save finds the same row again, locks it, writes every
' field, posts, and unlocks it in a Finally block. The caller reads DialogResult: OK after a
' successful post, No on cancel or exit. Under Option Compare Text, string tests such as cMode =
' "VIEW" ignore case.
Option Compare Text
Imports C1.Win.C1Sizer
Imports C1.Win.FlexReport

Public Class WODed

#Region "Class Variables/Methods"
    ''' <summary>
    ''' cMode is "VIEW" when editing is off, and nWONum is the order number that builds the lookup
    ''' key on both load and save.
    ''' </summary>
    Private cMode As String, nWONum As Long
    Public Sub New(ByVal nWo As Long, ByVal cM As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cMode = cM.ToString.Trim.ToUpper
        nWONum = nWo
    End Sub
    ''' <summary>
    ''' Fills the controls from the order row and then applies the mode, so an invoiced order found
    ''' here is always shown read-only.
    ''' </summary>
    Private Sub LoadWoInsRec()

        TdbInsPhone.MaxLength = 14
        TdbInsPhone.EditMask = "(999) 999-9999"
        ' With SaveLiterals off, the phone value read back on save leaves out the mask's brackets,
        ' space and dash.
        TdbInsPhone.MaskInfo.SaveLiterals = False

        ' The test reads SysVar.iGstText, but the label takes today's text from GetTaxText; the
        ' fixed "GST Registrant" is used only when the variable is blank.
        If SysVar.iGstText.ToString.Trim.Length > 0 Then
            ChkIncGst.Text = SysFunc.GetTaxText("GST", Now().Date).ToString.Trim & " Registrant"
        Else
            ChkIncGst.Text = "GST Registrant"
        End If
        If SysVar.iPstText.ToString.Trim.Length > 0 Then
            ChkIncPst.Text = "Include " & SysVar.iPstText.ToString.Trim
        Else
            ChkIncPst.Text = "Include PST"

        End If

        ' The key joins the prefix and the number, so order 1234 searches "ORDERNUM:1234" on index
        ' WORDER_ORDERNUM. If nothing is found, the controls stay blank and the mode is unchanged.
        If SysVar.TWOrderTable.Find("ORDERNUM:" & nWONum, "WORDER_ORDERNUM", False, False) Then
            ' Any positive Invoice number overrides the mode passed to the constructor and forces
            ' VIEW.
            If DBFOpen.GetInt64Data(SysVar.TWOrderTable, "Invoice") > 0 Then
                cMode = "VIEW"
            End If

            TdbInsPhone.Value = DBFOpen.GetStrData(SysVar.TWOrderTable, "InsPhone").ToString.Trim
            TxtInsured.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "Insured").ToString.Trim
            TxtInsAddr1.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "InsAddr1").ToString.Trim
            TxtInsAddr2.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "InsAddr2").ToString.Trim
            TxtInsCity.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "InsCity").ToString.Trim
            TxtInsProvince.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "InsProvince").ToString.Trim
            TxtInsPostalCode.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "InsPostalCode").ToString.Trim
            TxtClaimNo.Text = DBFOpen.GetStrData(SysVar.TWOrderTable, "ClaimNo").ToString.Trim
            ChkIncGst.Checked = DBFOpen.GetBooleanData(SysVar.TWOrderTable, "IncGst")
            ChkIncPst.Checked = DBFOpen.GetBooleanData(SysVar.TWOrderTable, "IncPst")
            C1NDeductible.Value = DBFOpen.GetDoubleData(SysVar.TWOrderTable, "Deductible")
            LblOrdNum.Text = DBFOpen.GetInt64Data(SysVar.TWOrderTable, "OrderNum").ToString
        End If

        ' View mode disables the entry fields, hides Save and turns Cancel into Exit with its own
        ' tooltip.
        If cMode = "VIEW" Then
            TdbInsPhone.Enabled = False
            TxtInsured.Enabled = False
            TxtInsAddr1.Enabled = False
            TxtInsAddr2.Enabled = False
            TxtInsProvince.Enabled = False
            TxtInsCity.Enabled = False
            TxtInsPostalCode.Enabled = False
            C1NDeductible.Enabled = False
            BtnSave.Visible = False
            BtnCancel.Text = "E&xit"
            ToolTip.SetToolTip(BtnCancel, "Close and Exit Work Order Insurance Deductible Screen")
        Else
            C1NDeductible.Focus()
        End If

    End Sub
#End Region
#Region "Events"
    ''' <summary>
    ''' Nothing is written back on close; only the form's fields are cleared before a forced
    ''' collection.
    ''' </summary>
    Private Sub WODed_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cMode = Nothing
        nWONum = Nothing
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Enter becomes a Tab keystroke, and suppressing the key stops the focused control from also
    ''' acting on Enter.
    ''' </summary>
    Private Sub WODed_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Tooltips are set before LoadWoInsRec on purpose, because view mode then replaces the
    ''' BtnCancel tooltip set here.
    ''' </summary>
    Private Sub WODed_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(TdbInsPhone, "Enter Insured Telephone Number.")
        ToolTip.SetToolTip(TxtInsured, "Enter Insured Name. Deductible payer.")
        ToolTip.SetToolTip(ChkIncGst, "Check if Insured is going to pay the " & SysFunc.GetTaxText("GST", Now().Date).ToString.Trim)
        ToolTip.SetToolTip(ChkIncPst, "Check if Insured is going to pay the " & SysVar.iPstText.ToString.Trim)
        ToolTip.SetToolTip(TxtInsAddr1, "Enter Insured Address Line 1")
        ToolTip.SetToolTip(TxtInsAddr2, "Enter Insured Address Line 2")
        ToolTip.SetToolTip(TxtInsCity, "Enter Insured Address - City")
        ToolTip.SetToolTip(TxtInsProvince, "Enter Insured Address - Province")
        ToolTip.SetToolTip(TxtInsPostalCode, "Enter Insured Address - Postal Code / Zip Code")
        ToolTip.SetToolTip(TxtClaimNo, "Enter Insurance Claim Number")
        ToolTip.SetToolTip(C1NDeductible, "Enter Deductible amount")
        ToolTip.SetToolTip(BtnSave, "Save Work Order Deductible and Insured Information and Exit")
        ToolTip.SetToolTip(BtnCancel, "Cancel and Exit Work Order Deductible and Insured Information - Changes and Additions will not be saved")
        TxtInsProvince.CharacterCasing = Windows.Forms.CharacterCasing.Upper
        TxtInsPostalCode.CharacterCasing = Windows.Forms.CharacterCasing.Upper

        LoadWoInsRec()
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Setting DialogResult closes a modal form without writing anything.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub
    ''' <summary>
    ''' The row is found again because the shared table's current row may have moved since load. The
    ''' same lock message is shown whether the find or the lock fails.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        If Not SysVar.TWOrderTable.Find("ORDERNUM:" & nWONum, "WORDER_ORDERNUM", False, False) Then
            MsgBox("Work Order Deductible / Insured Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Work Order Deductible/Insured Record")
            Exit Sub
        Else
            If Not DBFOpen.LockRecord(SysVar.TWOrderTable, "Work Order Record") Then
                MsgBox("Work Order Deductible/Insured Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Work Order Deductible/Insured Record")
                Exit Sub
            End If
        End If

        ' The Finally block releases the lock on the current row even if a Put or Post throws. OK
        ' is set only after Post returns, so a failed write never reports success.
        With SysVar.TWOrderTable
            Try
            .PutString("InsPhone", TdbInsPhone.Value.ToString.Trim)
            .PutString("Insured", TxtInsured.Text.ToString.Trim)
            .PutString("InsAddr1", TxtInsAddr1.Text.ToString.Trim)
            .PutString("InsAddr2", TxtInsAddr2.Text.ToString.Trim)
            .PutString("InsCity", TxtInsCity.Text.ToString.Trim)
            .PutString("InsProvince", TxtInsProvince.Text.ToString.Trim)
            .PutString("InsPostalCode", TxtInsPostalCode.Text.ToString.Trim)
            .PutString("ClaimNo", TxtClaimNo.Text.ToString.Trim)
            .PutBoolean("IncGst", ChkIncGst.Checked)
            .PutBoolean("IncPst", ChkIncPst.Checked)
            .PutDouble("Deductible", CDbl(C1NDeductible.Value))

            .Post()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Finally
                .Unlock(.CurrentRow.RowId)
            End Try

        End With
    End Sub
#End Region

End Class
