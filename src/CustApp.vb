' Edits one customer's credit application, a single row in the CUSTAPP table keyed by customer id.
' On Load the form opens that table, sets tooltips, input masks and tax captions, then pads the id
' and looks the row up. A found row is copied into the controls by LoadCustApp; otherwise the
' fields are seeded from the shared customer table and from an RTF legal-text template in the
' startup folder. Either save button runs SaveRec, which inserts a new row or locks the existing
' one, writes every control back, posts and unlocks it, then enables printing. Printing shows a
' preview form for the same id and closes this dialog with OK, and FormClosing releases the table
' however the dialog ends.
Imports System.IO

Public Class CustApp

  ''' <summary>
  ''' Customer id passed to the constructor. Load trims it and runs it through FillInSpace with
  ''' width 20, and from then on every Find and the CUST_ID written on insert use that form, so the
  ''' lookup in SaveRec matches the one made in Load.
  ''' </summary>
  Private cCustId As String
  ''' <summary>
  ''' Assigned in Load and closed in FormClosing. LoadCustApp reads its current row and SaveRec
  ''' writes it, so both rely on a preceding Find having positioned the table on this customer's
  ''' row.
  ''' </summary>
  Private TAPPTable As VistaDB.DDA.IVistaDBTable

  ''' <summary>
  ''' Only stores the id; no table is touched until Load. The argument must not be Nothing, because
  ''' ToString is called on it.
  ''' </summary>
  Public Sub New(ByVal cCust As String)
    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    cCustId = cCust.ToString()
  End Sub

  ''' <summary>
  ''' Copies the current CUSTAPP row into the controls; Load calls it only after its Find succeeded.
  ''' TrimEnd drops trailing padding from the stored text, and the two date fields are tested with
  ''' IsNull so an empty date shows as blank instead of a default date.
  ''' </summary>
  Private Sub LoadCustApp()
    'Fill related Records
    TxtCompany.Text = DBFOpen.GetStrData(TAPPTable, "COMPANY").ToString.TrimEnd()
    TxtAddr1.Text = DBFOpen.GetStrData(TAPPTable, "Addr1").ToString.TrimEnd()
    TxtAddr2.Text = DBFOpen.GetStrData(TAPPTable, "ADDR2").ToString.TrimEnd()
    TxtCity.Text = DBFOpen.GetStrData(TAPPTable, "CITY").ToString.TrimEnd()
    TxtProvince.Text = DBFOpen.GetStrData(TAPPTable, "PROVINCE").ToString.TrimEnd()
    TxtPostalCode.Text = DBFOpen.GetStrData(TAPPTable, "POSTALCODE").ToString.TrimEnd()
    ' Phone masks keep no literals, so the stored value is digits only and the mask re-adds the
    ' punctuation, e.g. stored 4165551234 displays as (416) 555-1234.
    TdbPhone.Value = DBFOpen.GetStrData(TAPPTable, "PHONE").ToString.TrimEnd()
    TdbCellNo.Value = DBFOpen.GetStrData(TAPPTable, "CELLNO").ToString.TrimEnd()
    TdbFax.Value = DBFOpen.GetStrData(TAPPTable, "FAX").ToString.TrimEnd()
    'APPDATE
    If TAPPTable.Get("APPDATE").IsNull Then
      C1DAppDate.ValueIsDbNull = True
    Else
      C1DAppDate.Value = TAPPTable.Get("APPDATE").Value
    End If
    'DOB
    If TAPPTable.Get("DOB").IsNull Then
      C1DDOB.ValueIsDbNull = True
    Else
      C1DDOB.Value = TAPPTable.Get("DOB").Value
    End If
    TxtPrincipalName.Text = DBFOpen.GetStrData(TAPPTable, "PRINCIPALNAME").ToString.TrimEnd()
    TxtPrincipalAddr1.Text = DBFOpen.GetStrData(TAPPTable, "PRINCIPALADDR1").ToString.TrimEnd()
    TxtPrincipalAddr2.Text = DBFOpen.GetStrData(TAPPTable, "PRINCIPALADDR2").ToString.TrimEnd()
    TxtPrincipalCity.Text = DBFOpen.GetStrData(TAPPTable, "PRINCIPALCITY").ToString.TrimEnd()
    TxtPrincipalProvince.Text = DBFOpen.GetStrData(TAPPTable, "PRINCIPALPROVINCE").ToString.TrimEnd()
    TxtPrincipalPostalCode.Text = DBFOpen.GetStrData(TAPPTable, "PRINCIPALPOSTALCODE").ToString.TrimEnd()
    C1TPrincipalPhone.Value = DBFOpen.GetStrData(TAPPTable, "PRINCIPALPHONE").ToString.TrimEnd()
    TxtEMail.Text = DBFOpen.GetStrData(TAPPTable, "EMAIL").ToString.TrimEnd()
    C1TSinNo.Value = DBFOpen.GetStrData(TAPPTable, "SINNO").ToString.TrimEnd()
    TxtEmployer.Text = DBFOpen.GetStrData(TAPPTable, "EMPLOYER").ToString.TrimEnd()
    TxtEmployerAddr1.Text = DBFOpen.GetStrData(TAPPTable, "EMPLOYERADDR1").ToString.TrimEnd()
    TxtEmployerAddr2.Text = DBFOpen.GetStrData(TAPPTable, "EMPLOYERADDR2").ToString.TrimEnd()
    TxtEmployerCity.Text = DBFOpen.GetStrData(TAPPTable, "EMPLOYERCITY").ToString.TrimEnd()
    TxtEmployerProvince.Text = DBFOpen.GetStrData(TAPPTable, "EMPLOYERPROVINCE").ToString.TrimEnd()
    TxtEmployerPostalCode.Text = DBFOpen.GetStrData(TAPPTable, "EMPLOYERPOSTALCODE").ToString.TrimEnd()
    C1TEmployerPhone.Value = DBFOpen.GetStrData(TAPPTable, "EMPLOYERPHONE").ToString.TrimEnd()
    TxtTradeName1.Text = DBFOpen.GetStrData(TAPPTable, "TradeName1").ToString.TrimEnd()
    TxtTradeName2.Text = DBFOpen.GetStrData(TAPPTable, "TradeName2").ToString.TrimEnd()
    TxtTradeName3.Text = DBFOpen.GetStrData(TAPPTable, "TradeName3").ToString.TrimEnd()
    C1TTrade1Phone.Value = DBFOpen.GetStrData(TAPPTable, "Trade1Phone").ToString.TrimEnd()
    C1TTrade2Phone.Value = DBFOpen.GetStrData(TAPPTable, "Trade2Phone").ToString.TrimEnd()
    C1TTrade3Phone.Value = DBFOpen.GetStrData(TAPPTable, "Trade3Phone").ToString.TrimEnd()
    TxtBank.Text = DBFOpen.GetStrData(TAPPTable, "BANK").ToString.TrimEnd()
    TxtBankAddr1.Text = DBFOpen.GetStrData(TAPPTable, "BANKADDR1").ToString.TrimEnd()
    TxtBankAddr2.Text = DBFOpen.GetStrData(TAPPTable, "BANKADDR2").ToString.TrimEnd()
    TxtBankCity.Text = DBFOpen.GetStrData(TAPPTable, "BANKCITY").ToString.TrimEnd()
    TxtBankProvince.Text = DBFOpen.GetStrData(TAPPTable, "BANKPROVINCE").ToString.TrimEnd()
    TxtBankPostalCode.Text = DBFOpen.GetStrData(TAPPTable, "BANKPOSTALCODE").ToString.TrimEnd()
    C1TBankPhone.Value = DBFOpen.GetStrData(TAPPTable, "BANKPHONE").ToString.TrimEnd()
    TxtBankAcc.Text = DBFOpen.GetStrData(TAPPTable, "BANKACC").ToString.TrimEnd()
    TxtPstNo.Text = DBFOpen.GetStrData(TAPPTable, "PSTNO").ToString.TrimEnd()
    TxtGstNo.Text = DBFOpen.GetStrData(TAPPTable, "GSTNO").ToString.TrimEnd()
    TxtPurchaseName.Text = DBFOpen.GetStrData(TAPPTable, "PURCHASENAME").ToString.TrimEnd()
    TxtDlNum.Text = DBFOpen.GetStrData(TAPPTable, "DLNUM").ToString.TrimEnd()
    ' Flags and the credit limit come through the typed helpers rather than GetStrData, so they
    ' land in the check boxes and numeric control as Boolean and Double.
    ChkPstExempt.Checked = DBFOpen.GetBooleanData(TAPPTable, "PSTEXEMPT")
    ChkPORequired.Checked = DBFOpen.GetBooleanData(TAPPTable, "POREQUIRED")
    C1NCrLimit.Value = DBFOpen.GetDoubleData(TAPPTable, "CrLimit")
    ' Not trimmed: the stored value is RTF markup and is assigned whole to the Rtf property, so it
    ' has to be valid RTF.
    RichLegalText.Rtf = DBFOpen.GetStrData(TAPPTable, "LEGALTEXT").ToString()
  End Sub

  ''' <summary>
  ''' Runs however the dialog ends, whether by cancel, print or window close. It clears the id and
  ''' closes and disposes the table that Load opened.
  ''' </summary>
  Private Sub CustApp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    cCustId = vbNullString

    Me.TAPPTable.Close()
    Me.TAPPTable.Dispose()
    GC.Collect()

  End Sub

  ''' <summary>
  ''' Enter moves focus to the next control as Tab would. SuppressKeyPress keeps the focused control
  ''' from also acting on the Enter key.
  ''' </summary>
  Private Sub CustApp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    '' Convert keydown into keytab when enter is pressed
    If e.KeyCode = Keys.Enter Then
      Windows.Forms.SendKeys.Send("{Tab}")
      e.SuppressKeyPress = True
      e.Handled = True
    End If
  End Sub

  ''' <summary>
  ''' The table must be opened first, because the Find further down and LoadCustApp both read from
  ''' it.
  ''' </summary>
  Private Sub CustApp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    '' Open the necessary Tables
    TAPPTable = DBFOpen.OpenOneFile("CUSTAPP")

    'Setup Tooltip on Fields
    ToolTip.SetToolTip(TxtCompany, "Customer Legal Name")
    ToolTip.SetToolTip(TxtAddr1, "Customer legal Address Line 1")
    ToolTip.SetToolTip(TxtAddr2, "Customer legal Address Line 2")
    ToolTip.SetToolTip(TxtCity, "Customer legal Address - City")
    ToolTip.SetToolTip(TxtProvince, "Customer legal Address - Province")
    ToolTip.SetToolTip(TxtPostalCode, "Customer legal Address - Postal Code / ZIP Code")
    ToolTip.SetToolTip(TdbPhone, "Customer Telephone Number")
    ToolTip.SetToolTip(TdbFax, "Customer FAX Number")
    ToolTip.SetToolTip(TxtEMail, "Customer - E-Mail Address")
    'Credit Application Values
    ToolTip.SetToolTip(C1DAppDate, "Application Date")
    '
    ToolTip.SetToolTip(TxtPrincipalName, "Principal's Name")
    ToolTip.SetToolTip(TdbCellNo, "Customer - Cellular Number")
    ToolTip.SetToolTip(TxtPrincipalAddr1, "Principal Address Line 1")
    ToolTip.SetToolTip(TxtPrincipalAddr2, "Principal Address Line 2")
    ToolTip.SetToolTip(TxtPrincipalCity, "Principal Address - City")
    ToolTip.SetToolTip(TxtPrincipalProvince, "Principal Address - Province")
    ToolTip.SetToolTip(TxtPrincipalPostalCode, "Principal Address - Postal Code / ZIP Code")
    ToolTip.SetToolTip(C1TPrincipalPhone, "Principal Telephone Number")
    ToolTip.SetToolTip(C1TSinNo, "Principal - SIN Number")
    ToolTip.SetToolTip(C1DDOB, "Principal - D.O.B - Date of Birth")
    ToolTip.SetToolTip(TxtEmployer, "Employer or Contract to Name")
    ToolTip.SetToolTip(TxtEmployerAddr1, "Employer or Contract to - Address Line 1")
    ToolTip.SetToolTip(TxtEmployerAddr2, "Employer or Contract to - Address Line 2")
    ToolTip.SetToolTip(TxtEmployerCity, "Employer or Contract to - Address - City")
    ToolTip.SetToolTip(TxtEmployerProvince, "Employer or Contract to - Address - Province")
    ToolTip.SetToolTip(TxtEmployerPostalCode, "Employer or Contract to Address - Postal Code / ZIP Code")
    ToolTip.SetToolTip(C1TEmployerPhone, "Employer or Contract to Telephone Number")
    '
    ToolTip.SetToolTip(TxtTradeName1, "Trade Reference Name 1")
    ToolTip.SetToolTip(C1TTrade1Phone, "Trade Reference 1 - Telephone Number")
    ToolTip.SetToolTip(TxtTradeName2, "Trade Reference Name 2")
    ToolTip.SetToolTip(C1TTrade2Phone, "Trade Reference 2 - Telephone Number")
    ToolTip.SetToolTip(TxtTradeName3, "Trade Reference Name 3")
    ToolTip.SetToolTip(C1TTrade3Phone, "Trade Reference 3 - Telephone Number")
    '
    ToolTip.SetToolTip(TxtBank, "Bank Name")
    ToolTip.SetToolTip(TxtBankAddr1, "Bank - Address Line 1")
    ToolTip.SetToolTip(TxtBankAddr2, "Bank - Address Line 2")
    ToolTip.SetToolTip(TxtBankCity, "Bank - Address - City")
    ToolTip.SetToolTip(TxtBankProvince, "Bank - Address - Province")
    ToolTip.SetToolTip(TxtBankPostalCode, "Bank Address - Postal Code / ZIP Code")
    ToolTip.SetToolTip(C1TBankPhone, "Bank Telephone Number")
    ToolTip.SetToolTip(TxtBankAcc, "Bank Account Number")

    ' The tax tooltips use the configured provincial tax name and the federal tax text returned by
    ' GetTaxText for today's date, so the wording follows the system configuration.
    ToolTip.SetToolTip(TxtPstNo, "Enter " & SysVar.iPstText.ToString.Trim & " number assigned to customer")
    ToolTip.SetToolTip(TxtGstNo, "Enter " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " number assigned to customer")
    ToolTip.SetToolTip(ChkPstExempt, "Check if " & SysVar.iPstText.ToString.Trim & " exempt")
    ToolTip.SetToolTip(ChkPORequired, "Check if P.O is required")
    ToolTip.SetToolTip(TxtPurchaseName, "Enter Persons authorized to make purchases")
    ToolTip.SetToolTip(TxtDlNum, "Enter Driver License Number")
    ToolTip.SetToolTip(C1NCrLimit, "Enter Credit Limit allowed for this customer")
    '
    ToolTip.SetToolTip(BtnSave, "Save Customer Credit Application data and Exit")
    ToolTip.SetToolTip(BtnCancel, "Close and Exit Customer Credit Application Edit Screen")
    ToolTip.SetToolTip(BtnSave1, "Save Customer Credit Application data and Exit")
    ToolTip.SetToolTip(BtnCancel1, "Close and Exit Customer Credit Application Edit Screen")

    'Setup Mask for Telephone value entry
    TdbPhone.MaxLength = 14
    TdbPhone.EditMask = "(999) 999-9999"
    TdbPhone.MaskInfo.SaveLiterals = False
    '
    TdbFax.MaxLength = 14
    TdbFax.EditMask = "(999) 999-9999"
    TdbFax.MaskInfo.SaveLiterals = False
    '
    TdbCellNo.MaxLength = 14
    TdbCellNo.EditMask = "(999) 999-9999"
    TdbCellNo.MaskInfo.SaveLiterals = False
    '
    C1TPrincipalPhone.MaxLength = 14
    C1TPrincipalPhone.EditMask = "(999) 999-9999"
    C1TPrincipalPhone.MaskInfo.SaveLiterals = False
    '
    C1TEmployerPhone.MaxLength = 14
    C1TEmployerPhone.EditMask = "(999) 999-9999"
    C1TEmployerPhone.MaskInfo.SaveLiterals = False
    '
    C1TTrade1Phone.MaxLength = 14
    C1TTrade1Phone.EditMask = "(999) 999-9999"
    C1TTrade1Phone.MaskInfo.SaveLiterals = False
    C1TTrade2Phone.MaxLength = 14
    C1TTrade2Phone.EditMask = "(999) 999-9999"
    C1TTrade2Phone.MaskInfo.SaveLiterals = False
    C1TTrade3Phone.MaxLength = 14
    C1TTrade3Phone.EditMask = "(999) 999-9999"
    C1TTrade3Phone.MaskInfo.SaveLiterals = False
    '
    C1TBankPhone.MaxLength = 14
    C1TBankPhone.EditMask = "(999) 999-9999"
    C1TBankPhone.MaskInfo.SaveLiterals = False
    '
    'Setup Mask for SIN Number value entry
    C1TSinNo.MaxLength = 11
    C1TSinNo.EditMask = "999-999-999"
    C1TSinNo.MaskInfo.SaveLiterals = False
    'If PST & GST Text is entered in System Configuration, Change section captions
    If SysVar.iPstText.ToString.Trim.Length > 0 Then
      ChkPstExempt.Text = SysVar.iPstText.ToString.TrimEnd() & " Exempt"
      lblPstNo.Text = SysVar.iPstText.ToString.Trim() & " #:"
    Else
      ChkPstExempt.Text = "Provincial/State Tax Exempt"
      lblPstNo.Text = "Provincial/State Tax #:"
    End If
    ' The test reads iGstText, but the caption text itself comes from GetTaxText for today's date,
    ' the same source the GST tooltip uses.
    If SysVar.iGstText.ToString.Trim.Length > 0 Then
      lblGstNo.Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & " #:"
    Else
      lblGstNo.Text = "Federal Sales Tax #:"
    End If
    '
    cCustId = cCustId.ToString.Trim
    cCustId = SysFunc.FillInSpace(cCustId.ToString(), 20)

    ''Search for Customer Credit Application Record
    If Not TAPPTable.Find("CUST_ID:" & SysFunc.PrepareStr(cCustId.ToString), "CUSTAPP_CUSTID", False, False) Then
      '' Record Not Found, Fill these values and Call Insert
      '' Search Customer For the record
      If (SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(cCustId.ToString), "CUSTOMER_CUSTID", False, False)) Then
        ' No application row exists yet, so the contact details are seeded from the customer's
        ' master record. The application date is set to today only on this branch; if the customer
        ' is not found either, these controls keep whatever they already held.
        TxtCompany.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString().Trim
        TxtAddr1.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Addr1").ToString().Trim
        TxtAddr2.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Addr2").ToString().Trim
        TxtCity.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "City").ToString().Trim
        TxtProvince.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Province").ToString().Trim
        TxtPostalCode.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "PostalCode").ToString().Trim
        TdbPhone.Value = DBFOpen.GetStrData(SysVar.TCustomerTable, "Phone").ToString().Trim
        TdbFax.Value = DBFOpen.GetStrData(SysVar.TCustomerTable, "Fax").ToString().Trim
        TdbCellNo.Value = DBFOpen.GetStrData(SysVar.TCustomerTable, "CellNo").ToString().Trim
        TxtDlNum.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "DlNum").ToString().Trim
        TxtEMail.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "EMail").ToString().Trim
        TxtPstNo.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "PstNo").ToString().Trim
        TxtPrincipalName.Text = DBFOpen.GetStrData(SysVar.TCustomerTable, "Contact").ToString().Trim
        C1DAppDate.Value = Now.Date
      End If
      ' Runs whether or not the customer record was found. It blanks the principal, employer, bank
      ' and trade sections, which the customer table does not supply.
      TxtPrincipalAddr1.Clear()
      TxtPrincipalAddr2.Clear()
      TxtPrincipalCity.Clear()
      TxtPrincipalProvince.Clear()
      TxtPrincipalPostalCode.Clear()
      C1TPrincipalPhone.Clear()
      C1TSinNo.Clear()

      TxtEmployerAddr1.Clear()
      TxtEmployerAddr2.Clear()
      TxtEmployerCity.Clear()
      TxtEmployerProvince.Clear()
      TxtEmployerPostalCode.Clear()
      C1TEmployerPhone.Clear()

      TxtBankAddr1.Clear()
      TxtBankAddr2.Clear()
      TxtBankCity.Clear()
      TxtBankProvince.Clear()
      TxtBankPostalCode.Clear()
      C1TBankPhone.Clear()
      ' A new application starts with a credit limit of zero.
      C1NCrLimit.Value = 0

      C1DDOB.Clear()

      TxtTradeName1.Clear()
      C1TTrade1Phone.Clear()
      TxtTradeName2.Clear()
      C1TTrade2Phone.Clear()
      TxtTradeName3.Clear()
      C1TTrade3Phone.Clear()
      TxtPstNo.Clear()
      TxtGstNo.Clear()
      TxtPurchaseName.Clear()
      ChkPORequired.Checked = False
      ChkPstExempt.Checked = False
      ' The legal text comes from CREDITAPP.RTF in the startup folder. The placeholders are
      ' replaced in the raw RTF markup, so each one is matched only where it appears as one
      ' unbroken run of text in that markup.
      If File.Exists(System.Windows.Forms.Application.StartupPath & "\CREDITAPP.RTF") Then
        RichLegalText.LoadFile(System.Windows.Forms.Application.StartupPath & "\CREDITAPP.RTF")
        RichLegalText.Rtf = RichLegalText.Rtf.ToString.Replace("COMPANY NAME", SysVar.iClientName.ToString.Trim())
        Dim cInit As String = SysFunc.GetCompInit()
        RichLegalText.Rtf = RichLegalText.Rtf.ToString.Replace("COMPANY INITIALS", cInit.ToString.Trim)
      Else
        ' With no template file the legal text starts empty; SaveRec still stores whatever RTF the
        ' box holds.
        RichLegalText.Clear()
      End If
    Else
      ' An existing application was found and the table is positioned on it, which is what
      ' LoadCustApp requires.
      LoadCustApp()
    End If

    '' Set Cursor After loading
    TxtCompany.Focus()
  End Sub

  ''' <summary>
  ''' Setting DialogResult closes the modal form without saving, and FormClosing then releases the
  ''' table.
  ''' </summary>
  Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
    DialogResult = System.Windows.Forms.DialogResult.Cancel
  End Sub

  ''' <summary>
  ''' The chosen font applies only to the current selection in the legal text. Focus then returns to
  ''' the text box so editing can continue.
  ''' </summary>
  Private Sub BtnFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFont.Click
    If FontDialog.ShowDialog() = DialogResult.OK Then
      RichLegalText.SelectionFont = FontDialog.Font
    End If
    RichLegalText.Show()
    RichLegalText.Focus()
  End Sub

  ''' <summary>
  ''' Both save buttons share SaveRec, so a change to the save logic covers both.
  ''' </summary>
  Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
    SaveRec()
  End Sub

  Private Sub BtnSave1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave1.Click
    SaveRec()
  End Sub
  Private Sub BtnCancel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel1.Click
    DialogResult = System.Windows.Forms.DialogResult.Cancel
  End Sub

  ''' <summary>
  ''' Find runs again to position the table on this customer's row before writing. A missing row is
  ''' inserted with CUST_ID set, and an existing row must be locked first. If the lock fails the
  ''' method returns before any field is written. After the writes, Post commits the row and Unlock
  ''' releases it by RowId. The form stays open afterwards.
  ''' </summary>
  Private Sub SaveRec()
    '' Search for Customer Credit Application Record
    If Not TAPPTable.Find("CUST_ID:" & SysFunc.PrepareStr(cCustId.ToString), "CUSTAPP_CUSTID", False, False) Then
      '' Record Not Found, Fill these values and Call Insert
      Me.TAPPTable.Insert()
      ' The padded id goes into CUST_ID, so later Finds that use the same padded value locate this
      ' row.
      TAPPTable.PutString("CUST_ID", cCustId.ToString())
    Else
      '' Record Found - Prepare Record for update
      If Not DBFOpen.LockRecord(TAPPTable, "Customer Credit Application record") Then
        ' The user is told the record is locked and nothing is written, so the form keeps its
        ' edits and the user can try saving again.
        MsgBox("Customer Credit Application Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Customer Credit Application Record")
        Return
      End If

    End If

    '' Save Fields
    Me.TAPPTable.PutString("Company", Me.TxtCompany.Text.ToString())
    Me.TAPPTable.PutString("Addr1", TxtAddr1.Text.ToString())
    Me.TAPPTable.PutString("Addr2", Me.TxtAddr2.Text.ToString())
    Me.TAPPTable.PutString("City", Me.TxtCity.Text.ToString())
    Me.TAPPTable.PutString("Province", Me.TxtProvince.Text.ToString())
    Me.TAPPTable.PutString("PostalCode", Me.TxtPostalCode.Text.ToString())

    ' A picker left DbNull is stored as null rather than as a date, and LoadCustApp shows null as
    ' blank again.
    If Not C1DAppDate.ValueIsDbNull Then
      Me.TAPPTable.PutDateTime("AppDate", CDate(C1DAppDate.Value))
    Else
      Me.TAPPTable.PutNull("AppDate")
    End If
    If Not C1DDOB.ValueIsDbNull Then
      Me.TAPPTable.PutDateTime("DOB", CDate(C1DDOB.Value))
    Else
      Me.TAPPTable.PutNull("DOB")
    End If
    ' Written without a null check; with SaveLiterals off this is the bare digits, or whatever
    ' remains after the validator cleared it.
    Me.TAPPTable.PutString("SINNO", C1TSinNo.Value.ToString)

    ' Each masked phone field follows the same rule: a DbNull control becomes a null column,
    ' otherwise the unpunctuated digits are stored as text.
    If Not TdbPhone.ValueIsDbNull Then
      Me.TAPPTable.PutString("Phone", CStr(TdbPhone.Value))
    Else
      Me.TAPPTable.PutNull("Phone")
    End If

    If Not TdbCellNo.ValueIsDbNull Then
      Me.TAPPTable.PutString("CellNo", CStr(TdbCellNo.Value))
    Else
      Me.TAPPTable.PutNull("CellNo")
    End If

    If Not TdbFax.ValueIsDbNull Then
      Me.TAPPTable.PutString("Fax", CStr(TdbFax.Value))
    Else
      Me.TAPPTable.PutNull("Fax")
    End If

    If Not C1TPrincipalPhone.ValueIsDbNull Then
      Me.TAPPTable.PutString("PrincipalPhone", CStr(C1TPrincipalPhone.Value))
    Else
      Me.TAPPTable.PutNull("PrincipalPhone")
    End If

    If Not C1TEmployerPhone.ValueIsDbNull Then
      Me.TAPPTable.PutString("EmployerPhone", CStr(C1TEmployerPhone.Value))
    Else
      Me.TAPPTable.PutNull("EmployerPhone")
    End If

    If Not C1TBankPhone.ValueIsDbNull Then
      Me.TAPPTable.PutString("BankPhone", CStr(C1TBankPhone.Value))
    Else
      Me.TAPPTable.PutNull("BankPhone")
    End If

    ' Trade names are fully trimmed before storing, unlike most other text fields, which are
    ' written as typed.
    Me.TAPPTable.PutString("TradeName1", Me.TxtTradeName1.Text.ToString().Trim)
    Me.TAPPTable.PutString("TradeName2", Me.TxtTradeName2.Text.ToString().Trim)
    Me.TAPPTable.PutString("TradeName3", Me.TxtTradeName3.Text.ToString().Trim)

    If Not C1TTrade1Phone.ValueIsDbNull Then
      Me.TAPPTable.PutString("Trade1Phone", CStr(C1TTrade1Phone.Value))
    Else
      Me.TAPPTable.PutNull("Trade1Phone")
    End If

    If Not C1TTrade2Phone.ValueIsDbNull Then
      Me.TAPPTable.PutString("Trade2Phone", CStr(C1TTrade2Phone.Value))
    Else
      Me.TAPPTable.PutNull("Trade2Phone")
    End If

    If Not C1TTrade3Phone.ValueIsDbNull Then
      Me.TAPPTable.PutString("Trade3Phone", CStr(C1TTrade3Phone.Value))
    Else
      Me.TAPPTable.PutNull("Trade3Phone")
    End If

    Me.TAPPTable.PutString("DLNUM", Me.TxtDlNum.Text.ToString())
    Me.TAPPTable.PutString("EMail", Me.TxtEMail.Text.ToString.TrimEnd())
    TAPPTable.PutString("PSTNO", TxtPstNo.Text.ToString())
    TAPPTable.PutString("GSTNO", TxtGstNo.Text.ToString())
    TAPPTable.PutString("PURCHASENAME", TxtPurchaseName.Text.ToString())
    TAPPTable.PutString("BANKACC", TxtBankAcc.Text.ToString())
    Me.TAPPTable.PutBoolean("PSTEXEMPT", ChkPstExempt.Checked)
    TAPPTable.PutBoolean("PORequired", ChkPORequired.Checked)
    '

    Me.TAPPTable.PutString("PrincipalName", Me.TxtPrincipalName.Text.ToString())
    Me.TAPPTable.PutString("PrincipalAddr1", Me.TxtPrincipalAddr1.Text.ToString())
    Me.TAPPTable.PutString("PrincipalAddr2", Me.TxtPrincipalAddr2.Text.ToString())
    Me.TAPPTable.PutString("PrincipalCity", Me.TxtPrincipalCity.Text.ToString())
    Me.TAPPTable.PutString("PrincipalProvince", Me.TxtPrincipalProvince.Text.ToString())
    Me.TAPPTable.PutString("PrincipalPostalCode", Me.TxtPrincipalPostalCode.Text.ToString())

    Me.TAPPTable.PutString("Employer", Me.TxtEmployer.Text.ToString())
    Me.TAPPTable.PutString("EmployerAddr1", Me.TxtEmployerAddr1.Text.ToString())
    Me.TAPPTable.PutString("EmployerAddr2", Me.TxtEmployerAddr2.Text.ToString())
    Me.TAPPTable.PutString("EmployerCity", Me.TxtEmployerCity.Text.ToString())
    Me.TAPPTable.PutString("EmployerProvince", Me.TxtEmployerProvince.Text.ToString())
    Me.TAPPTable.PutString("EmployerPostalCode", Me.TxtEmployerPostalCode.Text.ToString())

    Me.TAPPTable.PutString("Bank", Me.TxtBank.Text.ToString())
    Me.TAPPTable.PutString("BankAddr1", Me.TxtBankAddr1.Text.ToString())
    Me.TAPPTable.PutString("BankAddr2", Me.TxtBankAddr2.Text.ToString())
    Me.TAPPTable.PutString("BankCity", Me.TxtBankCity.Text.ToString())
    Me.TAPPTable.PutString("BankProvince", Me.TxtBankProvince.Text.ToString())
    Me.TAPPTable.PutString("BankPostalCode", Me.TxtBankPostalCode.Text.ToString())
    ' CDbl converts the numeric control's value for the Double column.
    Me.TAPPTable.PutDouble("CrLimit", CDbl(C1NCrLimit.Value))
    ' The whole RTF markup is stored, fonts included, and LoadCustApp assigns it back to Rtf
    ' unchanged.
    Me.TAPPTable.PutString("LegalText", RichLegalText.Rtf.ToString())

    ' Every save stamps the current user id and the time of the change.
    Me.TAPPTable.PutString("UserId", SysVar.iUserId.ToString.Trim())
    Me.TAPPTable.PutDateTime("ChgDate", Now)
    '' POST Changes
    Me.TAPPTable.Post()

    '' UnLock Record
    Me.TAPPTable.Unlock(TAPPTable.CurrentRow.RowId)
    ' Printing is enabled only after a successful post; the lock-failure path returns before
    ' reaching this line.
    BtnPrint1.Enabled = True
    BtnPrint2.Enabled = True
  End Sub

  ''' <summary>
  ''' A nonblank SIN is checked by SinCheck. A failing value is cleared, and Cancel stays False so
  ''' focus can still leave the field; a bad entry is discarded rather than blocking the user.
  ''' </summary>
  Private Sub C1TSinNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles C1TSinNo.Validating
    '' Validate SIN Number
    If C1TSinNo.Value.ToString.Trim.Length > 0 Then
      If Not SysFunc.SinCheck(C1TSinNo.Value.ToString) Then
        e.Cancel = False
        C1TSinNo.Value = ""
        C1TSinNo.Clear()
      End If
    End If
  End Sub

  ''' <summary>
  ''' Both print buttons share PrintCustApp.
  ''' </summary>
  Private Sub BtnPrint1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint1.Click
    PrintCustApp()
  End Sub

  Private Sub BtnPrint2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint2.Click
    PrintCustApp()
  End Sub

  ''' <summary>
  ''' Shows the credit application preview for the padded id, passing False as its second argument,
  ''' as a modal child of this form. After it closes, the preview is disposed and DialogResult is
  ''' set to OK, which closes this dialog as well.
  ''' </summary>
  Private Sub PrintCustApp()
    Dim PreForm As New PrCreditApp(Me.cCustId.ToString, False)
    PreForm.ShowDialog(Me)
    PreForm.Dispose()
    GC.Collect()
    DialogResult = System.Windows.Forms.DialogResult.OK
  End Sub

End Class
