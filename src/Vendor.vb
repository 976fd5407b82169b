' A dialog that adds a new vendor record or edits an existing one in the VENDOR table. Vendor_Load
' opens the table, sets tooltips and calls LoadVendRec, which either blanks every field for a new
' vendor or finds the record by its normalized code and copies its columns into the controls. For
' a new code, TxtVendor_Validating checks that the code is not blank and not already on file,
' recording the result in lAddErr, and BtnSave_Click refuses to save while that flag is set.
' Saving either inserts a row or re-finds and locks the existing one, writes every field plus the
' user and time, posts and unlocks, then hands the code back through SysVar.iRetVal with
' DialogResult OK. Cancel clears iRetVal and returns No, and FormClosing closes and disposes the
' table, so the table handle is valid only between Load and closing.
Option Strict Off
Option Explicit On

Public Class Vendor
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Vendor code supplied by the caller for edit mode; before each lookup it is trimmed,
    ''' upper-cased and passed through SysFunc.FillInSpace with width 20.
    ''' </summary>
    Dim cVendCode As String
    ''' <summary>
    ''' True puts the form in add mode: blank fields on load and Insert on save. False means load by
    ''' code, then re-find and lock on save.
    ''' </summary>
    Dim lNewVendCode As Boolean
    ''' <summary>
    ''' Error flag raised by TxtVendor_Validating for a blank or duplicate code and cleared at the
    ''' start of LoadVendRec; BtnSave_Click will not write while it is True.
    ''' </summary>
    Dim lAddErr As Boolean
    ''' <summary>
    ''' VENDOR table handle opened in Vendor_Load and closed in Vendor_FormClosing; each Find on it
    ''' moves its current row, which later Put calls write to.
    ''' </summary>
    Dim TVENTable As VistaDB.DDA.IVistaDBTable

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Constructor for callers; cCode must not be Nothing because ToString is called on it. When
    ''' lNew is True, LoadVendRec never reads the code.
    ''' </summary>
    Friend Sub New(ByVal cCode As String, ByVal lNew As Boolean)
        Me.New()

        cVendCode = cCode.ToString
        lNewVendCode = lNew
    End Sub
    ''' <summary>
    ''' Called only from Vendor_Load after TVENTable is opened, since the edit branch searches the
    ''' table.
    ''' </summary>
    Private Sub LoadVendRec()
        lAddErr = False
        ' Every phone, fax and cell control gets the same mask. MaxLength 14 matches the 14
        ' characters of "(999) 999-9999", and SaveLiterals False keeps the mask literals out of
        ' Value, so a number shown as (416) 555-1234 is held as 4165551234.
        With TdbPhone
            .MaxLength = 14
            .EditMask = "(999) 999-9999"
            .MaskInfo.SaveLiterals = False
        End With

        With TdbFax
            .MaxLength = 14
            .EditMask = "(999) 999-9999"
            .MaskInfo.SaveLiterals = False
        End With

        With TdbCellNo
            .MaxLength = 14
            .EditMask = "(999) 999-9999"
            .MaskInfo.SaveLiterals = False
        End With
        With TdbContPhone
            .MaxLength = 14
            .EditMask = "(999) 999-9999"
            .MaskInfo.SaveLiterals = False
        End With
        With TdbPhone2
            .MaxLength = 14
            .EditMask = "(999) 999-9999"
            .MaskInfo.SaveLiterals = False
        End With
        With TdbPhone3
            .MaxLength = 14
            .EditMask = "(999) 999-9999"
            .MaskInfo.SaveLiterals = False
        End With
        With TdbFax2
            .MaxLength = 14
            .EditMask = "(999) 999-9999"
            .MaskInfo.SaveLiterals = False
        End With
        With TdbFax3
            .MaxLength = 14
            .EditMask = "(999) 999-9999"
            .MaskInfo.SaveLiterals = False
        End With
        With TdbCellNo2
            .MaxLength = 14
            .EditMask = "(999) 999-9999"
            .MaskInfo.SaveLiterals = False
        End With
        With TdbCellNo3
            .MaxLength = 14
            .EditMask = "(999) 999-9999"
            .MaskInfo.SaveLiterals = False
        End With


        ' Add mode: every field is cleared, the country takes the client default, the tax controls
        ' are set up and focus goes to the code box.
        If lNewVendCode Then
            TxtVendor.Clear()

            TxtName.Clear()
            TxtAddr1.Clear()
            TxtAddr2.Clear()
            TxtCity.Clear()
            TxtProvince.Clear()
            TxtPostalCode.Clear()
            TxtCountry.Text = SysFunc.RetClientDefault("COUNTRY")
            TxtAccNo.Clear()
            TxtContact.Clear()
            TxtPstNo.Clear()
            TxtEMail.Clear()
            TxtWebSite.Clear()
            TdbPhone.Value = ""
            TdbPhone2.Value = ""
            TdbPhone3.Value = ""
            TdbContPhone.Value = ""
            TdbFax.Value = ""
            TdbFax2.Value = ""
            TdbFax3.Value = ""
            TdbCellNo.Value = ""
            TdbCellNo2.Value = ""
            TdbCellNo3.Value = ""
            TxtNotes.Clear()
            TxtEmail2.Clear()
            TxtEmail3.Clear()
            TxtContact2.Clear()
            TxtContact3.Clear()
            ' The PST checkbox is shown only when a provincial tax label is configured, and that
            ' label names both the checkbox and LblPstNo; otherwise a generic label is used.
            If SysVar.iPstText.ToString.Trim.Length > 0 Then
                ChkChgPst.Visible = True
                ChkChgPst.Text = "Apply " + SysVar.iPstText.ToString
                LblPstNo.Text = SysVar.iPstText.ToString.Trim + " #:"
            Else
                ChkChgPst.Visible = False
                LblPstNo.Text = "Provincial/State Tax #:"
            End If
            ' iGstText only decides visibility; the caption comes from SysFunc.GetTaxText for
            ' today's date.
            If SysVar.iGstText.ToString.Trim.Length > 0 Then
                ChkChgGst.Visible = True
                ChkChgGst.Text = "Apply " & SysFunc.GetTaxText("GST", Now.Date).ToString()
            Else
                ChkChgGst.Visible = False
            End If
            TxtVendor.Focus()
            ' Leaves before the table lookup below, which add mode must not run.
            Exit Sub
        End If

        ' Same normalization as in TxtVendor_Validating and BtnSave_Click, so all three build an
        ' identical search key for the VENDOR_VENDOR index.
        cVendCode = cVendCode.ToString.Trim.ToUpper

        cVendCode = SysFunc.FillInSpace(cVendCode.ToString, 20)

        ' If no record matches, nothing is filled in and TxtVendor stays enabled.
        If TVENTable.Find("VENDOR:" + SysFunc.PrepareStr(cVendCode.ToString), "VENDOR_VENDOR", False, False) Then
            TxtVendor.Text = DBFOpen.GetStrData(TVENTable, "Vendor").ToString.Trim
            TxtName.Text = DBFOpen.GetStrData(TVENTable, "Name").ToString.Trim
            TxtAddr1.Text = DBFOpen.GetStrData(TVENTable, "Addr1").ToString.Trim
            TxtAddr2.Text = DBFOpen.GetStrData(TVENTable, "Addr2").ToString.Trim
            TxtCity.Text = DBFOpen.GetStrData(TVENTable, "City").ToString.Trim
            TxtProvince.Text = DBFOpen.GetStrData(TVENTable, "Province").ToString.Trim
            TxtPostalCode.Text = DBFOpen.GetStrData(TVENTable, "PostalCode").ToString.Trim
            TxtCountry.Text = DBFOpen.GetStrData(TVENTable, "Country").ToString.Trim
            TxtAccNo.Text = DBFOpen.GetStrData(TVENTable, "AccNo").ToString.Trim
            TxtWebSite.Text = DBFOpen.GetStrData(TVENTable, "WebSite").ToString.Trim
            TxtContact.Text = DBFOpen.GetStrData(TVENTable, "Contact").ToString.Trim
            TxtEMail.Text = DBFOpen.GetStrData(TVENTable, "EMail").ToString.Trim
            TdbPhone.Value = DBFOpen.GetStrData(TVENTable, "Phone").ToString.Trim
            TdbFax.Value = DBFOpen.GetStrData(TVENTable, "Fax").ToString.Trim
            TdbCellNo.Value = DBFOpen.GetStrData(TVENTable, "CellNo").ToString.Trim
            TdbPhone2.Value = DBFOpen.GetStrData(TVENTable, "Phone2").ToString.Trim
            TdbPhone3.Value = DBFOpen.GetStrData(TVENTable, "Phone3").ToString.Trim
            TdbContPhone.Value = DBFOpen.GetStrData(TVENTable, "ContPhone").ToString.Trim
            TdbFax2.Value = DBFOpen.GetStrData(TVENTable, "Fax2").ToString.Trim
            TdbFax3.Value = DBFOpen.GetStrData(TVENTable, "Fax3").ToString.Trim
            TdbCellNo2.Value = DBFOpen.GetStrData(TVENTable, "CellNo2").ToString.Trim
            TdbCellNo3.Value = DBFOpen.GetStrData(TVENTable, "CellNo3").ToString.Trim
            TxtEmail2.Text = DBFOpen.GetStrData(TVENTable, "EMail2").ToString.Trim
            TxtEmail3.Text = DBFOpen.GetStrData(TVENTable, "EMail3").ToString.Trim
            TxtContact2.Text = DBFOpen.GetStrData(TVENTable, "Contact2").ToString.Trim
            TxtContact3.Text = DBFOpen.GetStrData(TVENTable, "Contact3").ToString.Trim
            TxtNotes.Text = DBFOpen.GetStrData(TVENTable, "Notes").ToString.Trim
            TxtPstNo.Text = DBFOpen.GetStrData(TVENTable, "PstNo").ToString.Trim
            ' The two tax checkboxes take their state from the record's boolean columns.
            ChkChgPst.Checked = DBFOpen.GetBooleanData(TVENTable, "ChgPst")
            ChkChgGst.Checked = DBFOpen.GetBooleanData(TVENTable, "ChgGst")
            ' Same tax-label setup as the add-mode branch, repeated here because that branch exits
            ' early.
            If SysVar.iPstText.ToString.Trim.Length > 0 Then
                ChkChgPst.Visible = True
                ChkChgPst.Text = "Apply " + SysVar.iPstText.ToString
                LblPstNo.Text = SysVar.iPstText.ToString.Trim + " #:"
            Else
                ChkChgPst.Visible = False
                LblPstNo.Text = "Provincial/State Tax #:"
            End If
            If SysVar.iGstText.ToString.Trim.Length > 0 Then
                ChkChgGst.Visible = True
                ChkChgGst.Text = "Apply " & SysFunc.GetTaxText("GST", Now.Date).ToString()
            Else
                ChkChgGst.Visible = False
            End If

            ' Appends the last user, then the change time (month name, day, year, 12-hour time
            ' with AM/PM), each after two spaces, to LblChg's designer text.
            If DBFOpen.GetStrData(TVENTable, "UserId").ToString.Trim.Length > 0 Then
                LblChg.Text = LblChg.Text.ToString.Trim + "  " + DBFOpen.GetStrData(TVENTable, "UserId").ToString.Trim
            End If
            If Not (TVENTable.Get("ChgDate").IsNull) Then
                LblChg.Text = LblChg.Text.ToString.Trim + "  " + Format(TVENTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
            End If

            ' The code is the record key, so it cannot be edited here; a disabled box cannot take
            ' focus, so its duplicate check does not run against the record's own code.
            TxtVendor.Enabled = False
            TxtName.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Resets the form state and releases the table opened in Vendor_Load; GC.Collect then forces a
    ''' collection.
    ''' </summary>
    Private Sub Vendor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        cVendCode = Nothing
        lAddErr = False
        lNewVendCode = False
        TVENTable.Close()
        TVENTable.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter works like Tab to move to the next control. SuppressKeyPress keeps the Enter key from
    ''' also reaching the focused control.
    ''' </summary>
    Private Sub Vendor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub Vendor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Opened before anything else because LoadVendRec and TxtVendor_Validating both search
        ' this table.
        TVENTable = DBFOpen.OpenOneFile("VENDOR")

        ToolTip.SetToolTip(TxtVendor, "Enter a Unique Vendor (Supplier) Code")
        ToolTip.SetToolTip(TxtName, "Enter Vendor (Supplier) Name")
        ToolTip.SetToolTip(TxtAddr1, "Enter Vendor Address Line 1")
        ToolTip.SetToolTip(TxtAddr2, "Enter Vendor Address Line 2")
        ToolTip.SetToolTip(TxtCity, "Enter Vendor Address - City")
        ToolTip.SetToolTip(TxtProvince, "Enter Vendor Address - Province/State")
        ToolTip.SetToolTip(TxtPostalCode, "Enter Vendor Address - Postal Code / Zip Code")
        ToolTip.SetToolTip(TxtCountry, "Enter Vendor Address - Country")
        ToolTip.SetToolTip(TxtAccNo, "Enter Account Number Assigned by Vendor")
        ToolTip.SetToolTip(TxtWebSite, "Enter Vendor Web-Site Address")
        ToolTip.SetToolTip(TxtEMail, "Enter Vendor Contact E-Mail Address")
        ToolTip.SetToolTip(TxtContact, "Enter Vendor Contact Name")
        ToolTip.SetToolTip(TdbPhone, "Enter Vendor Telephone Number")
        ToolTip.SetToolTip(TdbContPhone, "Enter Vendor Contact Telephone Number")
        ToolTip.SetToolTip(TxtPstNo, "Enter " & SysVar.iPstText.ToString.Trim & " number assigned to Vendor")
        ToolTip.SetToolTip(TdbFax, "Enter Vendor FAX Number")
        ToolTip.SetToolTip(TdbCellNo, "Enter Vendor Contact Cellular Number")
        ToolTip.SetToolTip(TxtContact2, "Enter Vendor Accounts Contact Name")
        ToolTip.SetToolTip(TdbPhone2, "Enter Vendor Accounts Telephone Number")
        ToolTip.SetToolTip(TxtEmail2, "Enter Vendor Accounts Contact E-Mail address")
        ToolTip.SetToolTip(TdbCellNo2, "Enter Vendor Contact Cellular Number")
        ToolTip.SetToolTip(TxtContact3, "Enter Vendor Other Contact Name")
        ToolTip.SetToolTip(TdbPhone3, "Enter Vendor Other Telephone Number")
        ToolTip.SetToolTip(TxtEmail3, "Enter Vendor Other Contact E-Mail address")
        ToolTip.SetToolTip(TdbCellNo3, "Enter Vendor Other Cellular Number")
        ToolTip.SetToolTip(TdbFax2, "Enter Vendor FAX Number 2")
        ToolTip.SetToolTip(TdbFax3, "Enter Vendor FAX Number 3")
        ToolTip.SetToolTip(TxtNotes, "Enter Notes or Comments for this Vendor")
        ToolTip.SetToolTip(ChkChgPst, "Check If " & SysVar.iPstText.ToString & " applies from Vendor Purchases")
        ToolTip.SetToolTip(ChkChgGst, "Check If " & SysFunc.GetTaxText("GST", Now.Date).ToString() & " applies from Vendor Purchases")
        ToolTip.SetToolTip(BtnSave, "Save Vendor (Supplier) Code Record and Exit")
        ToolTip.SetToolTip(BtnCancel, "Close and Exit Vendor (Supplier) Code Edit Screen")
        ' Codes are upper-cased as they are typed, matching the ToUpper applied before every
        ' lookup and on save.
        TxtVendor.CharacterCasing = CharacterCasing.Upper
        LoadVendRec()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' An empty iRetVal and DialogResult No tell the caller nothing was saved; setting
        ' DialogResult closes a modal form.
        SysVar.iRetVal = ""
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' lAddErr reflects the last run of TxtVendor_Validating, so a blank or duplicate code
        ' entered in add mode blocks the whole save.
        If lAddErr Then
            MsgBox("Error in Vendor Code Entered.  Please Re-Enter Vendor Code", MsgBoxStyle.Critical, "Add New Vendor Record")
            Exit Sub
        End If

        If lNewVendCode Then
            ' Add mode starts a new row; the Put calls below fill it and Post writes it.
            TVENTable.Insert()
        Else
            ' Edit mode first re-positions the table on the vendor by its key, then locks that
            ' row, so the writes go to the right record.
            cVendCode = cVendCode.ToString.Trim.ToUpper
            cVendCode = SysFunc.FillInSpace(cVendCode.ToString, 20)

            ' If the key is no longer found, the save stops with a message and nothing is written.
            If Not TVENTable.Find("VENDOR:" + SysFunc.PrepareStr(cVendCode.ToString), "VENDOR_VENDOR", False, False) Then
                MsgBox("Vendor Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Vendor Code Record")
                Exit Sub
            End If

            ' If DBFOpen.LockRecord fails, the save also stops before any field is changed.
            If Not DBFOpen.LockRecord(TVENTable, "Vendor Record") Then
                MsgBox("Vendor Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Vendor Record")
                Exit Sub
            End If
        End If

        ' The code is stored trimmed and upper-cased; e-mails, notes and the tax number are
        ' trimmed, and the other text fields are stored as typed.
        TVENTable.PutString("Vendor", TxtVendor.Text.ToString.Trim.ToUpper)
        TVENTable.PutString("Name", TxtName.Text.ToString)
        TVENTable.PutString("Addr1", TxtAddr1.Text.ToString)
        TVENTable.PutString("Addr2", TxtAddr2.Text.ToString)
        TVENTable.PutString("City", TxtCity.Text.ToString)
        TVENTable.PutString("Province", TxtProvince.Text.ToString)
        TVENTable.PutString("PostalCode", TxtPostalCode.Text.ToString)
        TVENTable.PutString("Country", TxtCountry.Text.ToString)
        TVENTable.PutString("EMail", TxtEMail.Text.ToString.Trim)
        TVENTable.PutString("WebSite", TxtWebSite.Text.ToString)
        TVENTable.PutString("AccNo", TxtAccNo.Text.ToString)
        TVENTable.PutString("Contact", TxtContact.Text.ToString)
        TVENTable.PutString("Contact2", TxtContact2.Text.ToString)
        TVENTable.PutString("Contact3", TxtContact3.Text.ToString)
        TVENTable.PutString("EMail2", TxtEmail2.Text.ToString.Trim)
        TVENTable.PutString("EMail3", TxtEmail3.Text.ToString.Trim)
        TVENTable.PutString("Notes", TxtNotes.Text.ToString.Trim)
        TVENTable.PutString("PstNo", TxtPstNo.Text.ToString.Trim)
        ' Each masked number is written as its digits-only string, or as a null column when the
        ' control holds DBNull.
        If Not TdbContPhone.ValueIsDbNull Then
            TVENTable.PutString("ContPhone", CStr(TdbContPhone.Value))
        Else
            TVENTable.PutNull("ContPhone")
        End If
        If Not TdbPhone.ValueIsDbNull Then
            TVENTable.PutString("Phone", CStr(TdbPhone.Value))
        Else
            TVENTable.PutNull("Phone")
        End If
        If Not TdbPhone2.ValueIsDbNull Then
            TVENTable.PutString("Phone2", CStr(TdbPhone2.Value))
        Else
            TVENTable.PutNull("Phone2")
        End If
        If Not TdbPhone3.ValueIsDbNull Then
            TVENTable.PutString("Phone3", CStr(TdbPhone3.Value))
        Else
            TVENTable.PutNull("Phone3")
        End If
        If Not TdbFax.ValueIsDbNull Then
            TVENTable.PutString("Fax", CStr(TdbFax.Value))
        Else
            TVENTable.PutNull("Fax")
        End If
        If Not TdbFax2.ValueIsDbNull Then
            TVENTable.PutString("Fax2", CStr(TdbFax2.Value))
        Else
            TVENTable.PutNull("Fax2")
        End If
        If Not TdbFax3.ValueIsDbNull Then
            TVENTable.PutString("Fax3", CStr(TdbFax3.Value))
        Else
            TVENTable.PutNull("Fax3")
        End If
        If Not TdbCellNo.ValueIsDbNull Then
            TVENTable.PutString("CellNo", CStr(TdbCellNo.Value))
        Else
            TVENTable.PutNull("CellNo")
        End If
        If Not TdbCellNo2.ValueIsDbNull Then
            TVENTable.PutString("CellNo2", CStr(TdbCellNo2.Value))
        Else
            TVENTable.PutNull("CellNo2")
        End If
        If Not TdbCellNo3.ValueIsDbNull Then
            TVENTable.PutString("CellNo3", CStr(TdbCellNo3.Value))
        Else
            TVENTable.PutNull("CellNo3")
        End If
        TVENTable.PutBoolean("ChgPst", ChkChgPst.Checked)
        TVENTable.PutBoolean("ChgGst", ChkChgGst.Checked)
        ' Stamps the saving user and the current time, which LoadVendRec later shows in LblChg.
        TVENTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        TVENTable.PutDateTime("ChgDate", Now)
        ' Post commits the row; Unlock then releases the current row by its RowId in both add and
        ' edit mode.
        TVENTable.Post()
        TVENTable.Unlock(TVENTable.CurrentRow.RowId)
        ' The saved code goes back to the caller through SysVar.iRetVal together with DialogResult
        ' OK.
        SysVar.iRetVal = TxtVendor.Text.ToString
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub


    ''' <summary>
    ''' Duplicate and blank check for a new code; its result is left in lAddErr for BtnSave_Click.
    ''' </summary>
    Private Sub TxtVendor_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
        Dim cVenCode As String
        cVenCode = TxtVendor.Text.ToString.Trim.ToUpper

        lAddErr = False 'Initialize error flag
        If cVenCode.ToString.Length > 0 Then
            ' The key is built the same way as in LoadVendRec, so an existing code is found
            ' whatever case or padding was typed.
            cVenCode = SysFunc.FillInSpace(cVenCode.ToString, 20)
            If TVENTable.Find("VENDOR:" + SysFunc.PrepareStr(cVenCode.ToString), "VENDOR_VENDOR", False, False) Then
                ' A duplicate raises the flag, clears the box and cancels validation, which keeps
                ' focus in the code box until a new code is entered.
                lAddErr = True 'set error flag
                MsgBox("Vendor (Supplier) Code Already on File. Please Enter a Unique Vendor (Supplier) Code!", MsgBoxStyle.Critical, "Vendor Code Validation")
                TxtVendor.Clear()
                e.Cancel = True
                Exit Sub
            End If
        Else
            ' A blank code raises the flag and warns but does not cancel, so focus can move on;
            ' the save is still refused.
            MsgBox("Blank Vendor Code. Please Enter a Unique Vendor Code!", MsgBoxStyle.Critical, "Vendor Code Validation")
            lAddErr = True 'set error flag
        End If
    End Sub

End Class
