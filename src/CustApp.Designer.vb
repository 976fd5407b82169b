<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustApp
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustApp))
    Me.CustTab = New System.Windows.Forms.TabControl
    Me.CustTabCredit = New System.Windows.Forms.TabPage
    Me.C1NCrLimit = New C1.Win.C1Input.C1NumericEdit
    Me.Label20 = New System.Windows.Forms.Label
    Me.BtnPrint1 = New System.Windows.Forms.Button
    Me.BtnSave = New System.Windows.Forms.Button
    Me.BtnCancel = New System.Windows.Forms.Button
    Me.GroupBox3 = New System.Windows.Forms.GroupBox
    Me.Label18 = New System.Windows.Forms.Label
    Me.C1DAppDate = New C1.Win.C1Input.C1DateEdit
    Me.Label14 = New System.Windows.Forms.Label
    Me.TxtPurchaseName = New System.Windows.Forms.TextBox
    Me.TxtGstNo = New System.Windows.Forms.TextBox
    Me.lblGstNo = New System.Windows.Forms.Label
    Me.GroupBox6 = New System.Windows.Forms.GroupBox
    Me.Label43 = New System.Windows.Forms.Label
    Me.TxtBankAcc = New System.Windows.Forms.TextBox
    Me.Label36 = New System.Windows.Forms.Label
    Me.C1TBankPhone = New C1.Win.C1Input.C1TextBox
    Me.TxtBankAddr1 = New System.Windows.Forms.TextBox
    Me.Label37 = New System.Windows.Forms.Label
    Me.Label38 = New System.Windows.Forms.Label
    Me.TxtBankAddr2 = New System.Windows.Forms.TextBox
    Me.Label39 = New System.Windows.Forms.Label
    Me.TxtBankCity = New System.Windows.Forms.TextBox
    Me.Label40 = New System.Windows.Forms.Label
    Me.TxtBankProvince = New System.Windows.Forms.TextBox
    Me.Label41 = New System.Windows.Forms.Label
    Me.TxtBankPostalCode = New System.Windows.Forms.TextBox
    Me.TxtBank = New System.Windows.Forms.TextBox
    Me.Label42 = New System.Windows.Forms.Label
    Me.GroupBox5 = New System.Windows.Forms.GroupBox
    Me.Label19 = New System.Windows.Forms.Label
    Me.C1TTrade3Phone = New C1.Win.C1Input.C1TextBox
    Me.TxtTradeName3 = New System.Windows.Forms.TextBox
    Me.Label35 = New System.Windows.Forms.Label
    Me.Label33 = New System.Windows.Forms.Label
    Me.C1TTrade2Phone = New C1.Win.C1Input.C1TextBox
    Me.TxtTradeName2 = New System.Windows.Forms.TextBox
    Me.Label34 = New System.Windows.Forms.Label
    Me.Label31 = New System.Windows.Forms.Label
    Me.Label29 = New System.Windows.Forms.Label
    Me.C1TTrade1Phone = New C1.Win.C1Input.C1TextBox
    Me.TxtTradeName1 = New System.Windows.Forms.TextBox
    Me.Label30 = New System.Windows.Forms.Label
    Me.GroupBox4 = New System.Windows.Forms.GroupBox
    Me.Label23 = New System.Windows.Forms.Label
    Me.C1TEmployerPhone = New C1.Win.C1Input.C1TextBox
    Me.TxtEmployerAddr1 = New System.Windows.Forms.TextBox
    Me.Label24 = New System.Windows.Forms.Label
    Me.Label25 = New System.Windows.Forms.Label
    Me.TxtEmployerAddr2 = New System.Windows.Forms.TextBox
    Me.Label26 = New System.Windows.Forms.Label
    Me.TxtEmployerCity = New System.Windows.Forms.TextBox
    Me.Label27 = New System.Windows.Forms.Label
    Me.TxtEmployerProvince = New System.Windows.Forms.TextBox
    Me.Label28 = New System.Windows.Forms.Label
    Me.TxtEmployerPostalCode = New System.Windows.Forms.TextBox
    Me.TxtEmployer = New System.Windows.Forms.TextBox
    Me.Label32 = New System.Windows.Forms.Label
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.Label22 = New System.Windows.Forms.Label
    Me.C1TPrincipalPhone = New C1.Win.C1Input.C1TextBox
    Me.TxtPrincipalAddr1 = New System.Windows.Forms.TextBox
    Me.Label12 = New System.Windows.Forms.Label
    Me.Label13 = New System.Windows.Forms.Label
    Me.TxtPrincipalAddr2 = New System.Windows.Forms.TextBox
    Me.Label15 = New System.Windows.Forms.Label
    Me.TxtPrincipalCity = New System.Windows.Forms.TextBox
    Me.Label16 = New System.Windows.Forms.Label
    Me.TxtPrincipalProvince = New System.Windows.Forms.TextBox
    Me.Label21 = New System.Windows.Forms.Label
    Me.TxtPrincipalPostalCode = New System.Windows.Forms.TextBox
    Me.C1TSinNo = New C1.Win.C1Input.C1TextBox
    Me.Label9 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.C1DDOB = New C1.Win.C1Input.C1DateEdit
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.Label8 = New System.Windows.Forms.Label
    Me.TdbCellNo = New C1.Win.C1Input.C1TextBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.TxtCompany = New System.Windows.Forms.TextBox
    Me.TxtDlNum = New System.Windows.Forms.TextBox
    Me.Label17 = New System.Windows.Forms.Label
    Me.TxtAddr1 = New System.Windows.Forms.TextBox
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.TxtAddr2 = New System.Windows.Forms.TextBox
    Me.Label5 = New System.Windows.Forms.Label
    Me.ChkPORequired = New System.Windows.Forms.CheckBox
    Me.TxtCity = New System.Windows.Forms.TextBox
    Me.Label6 = New System.Windows.Forms.Label
    Me.TxtPstNo = New System.Windows.Forms.TextBox
    Me.TxtProvince = New System.Windows.Forms.TextBox
    Me.lblPstNo = New System.Windows.Forms.Label
    Me.Label7 = New System.Windows.Forms.Label
    Me.TxtPostalCode = New System.Windows.Forms.TextBox
    Me.Label11 = New System.Windows.Forms.Label
    Me.ChkPstExempt = New System.Windows.Forms.CheckBox
    Me.TxtEMail = New System.Windows.Forms.TextBox
    Me.lblPhone = New System.Windows.Forms.Label
    Me.TxtPrincipalName = New System.Windows.Forms.TextBox
    Me.TdbPhone = New C1.Win.C1Input.C1TextBox
    Me.Label10 = New System.Windows.Forms.Label
    Me.TdbFax = New C1.Win.C1Input.C1TextBox
    Me.lblFax = New System.Windows.Forms.Label
    Me.CustTabLegal = New System.Windows.Forms.TabPage
    Me.BtnPrint2 = New System.Windows.Forms.Button
    Me.BtnFont = New System.Windows.Forms.Button
    Me.BtnSave1 = New System.Windows.Forms.Button
    Me.BtnCancel1 = New System.Windows.Forms.Button
    Me.RichLegalText = New System.Windows.Forms.RichTextBox
    Me.FontDialog = New System.Windows.Forms.FontDialog
    Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
    Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
    Me.CustTab.SuspendLayout()
    Me.CustTabCredit.SuspendLayout()
    CType(Me.C1NCrLimit, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1DAppDate, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1TBankPhone, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1TTrade3Phone, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1TTrade2Phone, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1TTrade1Phone, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1TEmployerPhone, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1TPrincipalPhone, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1TSinNo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1DDOB, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TdbCellNo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.TdbFax, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.CustTabLegal.SuspendLayout()
    CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'CustTab
    '
    Me.CustTab.Controls.Add(Me.CustTabCredit)
    Me.CustTab.Controls.Add(Me.CustTabLegal)
    Me.CustTab.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.CustTab.Location = New System.Drawing.Point(4, 12)
    Me.CustTab.Name = "CustTab"
    Me.CustTab.SelectedIndex = 0
    Me.CustTab.Size = New System.Drawing.Size(1131, 693)
    Me.CustTab.TabIndex = 0
    '
    'CustTabCredit
    '
    Me.CustTabCredit.BackColor = System.Drawing.SystemColors.Control
    Me.CustTabCredit.Controls.Add(Me.C1NCrLimit)
    Me.CustTabCredit.Controls.Add(Me.Label20)
    Me.CustTabCredit.Controls.Add(Me.BtnPrint1)
    Me.CustTabCredit.Controls.Add(Me.BtnSave)
    Me.CustTabCredit.Controls.Add(Me.BtnCancel)
    Me.CustTabCredit.Controls.Add(Me.GroupBox3)
    Me.CustTabCredit.Controls.Add(Me.Label18)
    Me.CustTabCredit.Controls.Add(Me.C1DAppDate)
    Me.CustTabCredit.Controls.Add(Me.Label14)
    Me.CustTabCredit.Controls.Add(Me.TxtPurchaseName)
    Me.CustTabCredit.Controls.Add(Me.TxtGstNo)
    Me.CustTabCredit.Controls.Add(Me.lblGstNo)
    Me.CustTabCredit.Controls.Add(Me.GroupBox6)
    Me.CustTabCredit.Controls.Add(Me.Label43)
    Me.CustTabCredit.Controls.Add(Me.TxtBankAcc)
    Me.CustTabCredit.Controls.Add(Me.Label36)
    Me.CustTabCredit.Controls.Add(Me.C1TBankPhone)
    Me.CustTabCredit.Controls.Add(Me.TxtBankAddr1)
    Me.CustTabCredit.Controls.Add(Me.Label37)
    Me.CustTabCredit.Controls.Add(Me.Label38)
    Me.CustTabCredit.Controls.Add(Me.TxtBankAddr2)
    Me.CustTabCredit.Controls.Add(Me.Label39)
    Me.CustTabCredit.Controls.Add(Me.TxtBankCity)
    Me.CustTabCredit.Controls.Add(Me.Label40)
    Me.CustTabCredit.Controls.Add(Me.TxtBankProvince)
    Me.CustTabCredit.Controls.Add(Me.Label41)
    Me.CustTabCredit.Controls.Add(Me.TxtBankPostalCode)
    Me.CustTabCredit.Controls.Add(Me.TxtBank)
    Me.CustTabCredit.Controls.Add(Me.Label42)
    Me.CustTabCredit.Controls.Add(Me.GroupBox5)
    Me.CustTabCredit.Controls.Add(Me.Label19)
    Me.CustTabCredit.Controls.Add(Me.C1TTrade3Phone)
    Me.CustTabCredit.Controls.Add(Me.TxtTradeName3)
    Me.CustTabCredit.Controls.Add(Me.Label35)
    Me.CustTabCredit.Controls.Add(Me.Label33)
    Me.CustTabCredit.Controls.Add(Me.C1TTrade2Phone)
    Me.CustTabCredit.Controls.Add(Me.TxtTradeName2)
    Me.CustTabCredit.Controls.Add(Me.Label34)
    Me.CustTabCredit.Controls.Add(Me.Label31)
    Me.CustTabCredit.Controls.Add(Me.Label29)
    Me.CustTabCredit.Controls.Add(Me.C1TTrade1Phone)
    Me.CustTabCredit.Controls.Add(Me.TxtTradeName1)
    Me.CustTabCredit.Controls.Add(Me.Label30)
    Me.CustTabCredit.Controls.Add(Me.GroupBox4)
    Me.CustTabCredit.Controls.Add(Me.Label23)
    Me.CustTabCredit.Controls.Add(Me.C1TEmployerPhone)
    Me.CustTabCredit.Controls.Add(Me.TxtEmployerAddr1)
    Me.CustTabCredit.Controls.Add(Me.Label24)
    Me.CustTabCredit.Controls.Add(Me.Label25)
    Me.CustTabCredit.Controls.Add(Me.TxtEmployerAddr2)
    Me.CustTabCredit.Controls.Add(Me.Label26)
    Me.CustTabCredit.Controls.Add(Me.TxtEmployerCity)
    Me.CustTabCredit.Controls.Add(Me.Label27)
    Me.CustTabCredit.Controls.Add(Me.TxtEmployerProvince)
    Me.CustTabCredit.Controls.Add(Me.Label28)
    Me.CustTabCredit.Controls.Add(Me.TxtEmployerPostalCode)
    Me.CustTabCredit.Controls.Add(Me.TxtEmployer)
    Me.CustTabCredit.Controls.Add(Me.Label32)
    Me.CustTabCredit.Controls.Add(Me.GroupBox1)
    Me.CustTabCredit.Controls.Add(Me.Label22)
    Me.CustTabCredit.Controls.Add(Me.C1TPrincipalPhone)
    Me.CustTabCredit.Controls.Add(Me.TxtPrincipalAddr1)
    Me.CustTabCredit.Controls.Add(Me.Label12)
    Me.CustTabCredit.Controls.Add(Me.Label13)
    Me.CustTabCredit.Controls.Add(Me.TxtPrincipalAddr2)
    Me.CustTabCredit.Controls.Add(Me.Label15)
    Me.CustTabCredit.Controls.Add(Me.TxtPrincipalCity)
    Me.CustTabCredit.Controls.Add(Me.Label16)
    Me.CustTabCredit.Controls.Add(Me.TxtPrincipalProvince)
    Me.CustTabCredit.Controls.Add(Me.Label21)
    Me.CustTabCredit.Controls.Add(Me.TxtPrincipalPostalCode)
    Me.CustTabCredit.Controls.Add(Me.C1TSinNo)
    Me.CustTabCredit.Controls.Add(Me.Label9)
    Me.CustTabCredit.Controls.Add(Me.Label1)
    Me.CustTabCredit.Controls.Add(Me.C1DDOB)
    Me.CustTabCredit.Controls.Add(Me.GroupBox2)
    Me.CustTabCredit.Controls.Add(Me.Label8)
    Me.CustTabCredit.Controls.Add(Me.TdbCellNo)
    Me.CustTabCredit.Controls.Add(Me.Label2)
    Me.CustTabCredit.Controls.Add(Me.TxtCompany)
    Me.CustTabCredit.Controls.Add(Me.TxtDlNum)
    Me.CustTabCredit.Controls.Add(Me.Label17)
    Me.CustTabCredit.Controls.Add(Me.TxtAddr1)
    Me.CustTabCredit.Controls.Add(Me.Label3)
    Me.CustTabCredit.Controls.Add(Me.Label4)
    Me.CustTabCredit.Controls.Add(Me.TxtAddr2)
    Me.CustTabCredit.Controls.Add(Me.Label5)
    Me.CustTabCredit.Controls.Add(Me.ChkPORequired)
    Me.CustTabCredit.Controls.Add(Me.TxtCity)
    Me.CustTabCredit.Controls.Add(Me.Label6)
    Me.CustTabCredit.Controls.Add(Me.TxtPstNo)
    Me.CustTabCredit.Controls.Add(Me.TxtProvince)
    Me.CustTabCredit.Controls.Add(Me.lblPstNo)
    Me.CustTabCredit.Controls.Add(Me.Label7)
    Me.CustTabCredit.Controls.Add(Me.TxtPostalCode)
    Me.CustTabCredit.Controls.Add(Me.Label11)
    Me.CustTabCredit.Controls.Add(Me.ChkPstExempt)
    Me.CustTabCredit.Controls.Add(Me.TxtEMail)
    Me.CustTabCredit.Controls.Add(Me.lblPhone)
    Me.CustTabCredit.Controls.Add(Me.TxtPrincipalName)
    Me.CustTabCredit.Controls.Add(Me.TdbPhone)
    Me.CustTabCredit.Controls.Add(Me.Label10)
    Me.CustTabCredit.Controls.Add(Me.TdbFax)
    Me.CustTabCredit.Controls.Add(Me.lblFax)
    Me.CustTabCredit.Location = New System.Drawing.Point(4, 24)
    Me.CustTabCredit.Name = "CustTabCredit"
    Me.CustTabCredit.Padding = New System.Windows.Forms.Padding(3)
    Me.CustTabCredit.Size = New System.Drawing.Size(1123, 665)
    Me.CustTabCredit.TabIndex = 0
    Me.CustTabCredit.Text = "Credit Information"
    '
    'C1NCrLimit
    '
    Me.C1NCrLimit.BackColor = System.Drawing.Color.White
    Me.C1NCrLimit.DataType = GetType(Double)
    Me.C1NCrLimit.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
    Me.C1NCrLimit.ImagePadding = New System.Windows.Forms.Padding(0)
    Me.C1NCrLimit.Location = New System.Drawing.Point(748, 513)
    Me.C1NCrLimit.Name = "C1NCrLimit"
    Me.C1NCrLimit.Size = New System.Drawing.Size(159, 19)
    Me.C1NCrLimit.TabIndex = 43
    Me.C1NCrLimit.Tag = "CRLIMIT"
    Me.C1NCrLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label20
    '
    Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label20.Location = New System.Drawing.Point(562, 513)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(185, 18)
    Me.Label20.TabIndex = 337
    Me.Label20.Text = "Credit Limit:"
    Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'BtnPrint1
    '
    Me.BtnPrint1.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.BtnPrint1.Enabled = False
    Me.BtnPrint1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.BtnPrint1.Location = New System.Drawing.Point(786, 626)
    Me.BtnPrint1.Name = "BtnPrint1"
    Me.BtnPrint1.Size = New System.Drawing.Size(85, 26)
    Me.BtnPrint1.TabIndex = 51
    Me.BtnPrint1.Text = "&Print"
    Me.BtnPrint1.UseVisualStyleBackColor = False
    '
    'BtnSave
    '
    Me.BtnSave.AccessibleDescription = ""
    Me.BtnSave.AccessibleName = ""
    Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.BtnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.BtnSave.Location = New System.Drawing.Point(421, 626)
    Me.BtnSave.Name = "BtnSave"
    Me.BtnSave.Size = New System.Drawing.Size(85, 26)
    Me.BtnSave.TabIndex = 49
    Me.BtnSave.Text = "&Save"
    Me.BtnSave.UseVisualStyleBackColor = False
    '
    'BtnCancel
    '
    Me.BtnCancel.AccessibleDescription = ""
    Me.BtnCancel.AccessibleName = ""
    Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.BtnCancel.Location = New System.Drawing.Point(597, 626)
    Me.BtnCancel.Name = "BtnCancel"
    Me.BtnCancel.Size = New System.Drawing.Size(85, 26)
    Me.BtnCancel.TabIndex = 50
    Me.BtnCancel.Text = "E&xit"
    Me.BtnCancel.UseVisualStyleBackColor = False
    '
    'GroupBox3
    '
    Me.GroupBox3.BackColor = System.Drawing.Color.Gray
    Me.GroupBox3.Location = New System.Drawing.Point(0, 606)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(1122, 2)
    Me.GroupBox3.TabIndex = 332
    Me.GroupBox3.TabStop = False
    '
    'Label18
    '
    Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label18.Location = New System.Drawing.Point(858, 7)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(113, 18)
    Me.Label18.TabIndex = 331
    Me.Label18.Text = "Application Date:"
    Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'C1DAppDate
    '
    Me.C1DAppDate.BackColor = System.Drawing.Color.White
    Me.C1DAppDate.Calendar.DayNameLength = 1
    Me.C1DAppDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.C1DAppDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
    Me.C1DAppDate.EmptyAsNull = True
    Me.C1DAppDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
    Me.C1DAppDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
    Me.C1DAppDate.ImagePadding = New System.Windows.Forms.Padding(0)
    Me.C1DAppDate.Location = New System.Drawing.Point(972, 7)
    Me.C1DAppDate.Name = "C1DAppDate"
    Me.C1DAppDate.Size = New System.Drawing.Size(132, 18)
    Me.C1DAppDate.TabIndex = 2
    Me.C1DAppDate.Tag = "APPDATE"
    '
    'Label14
    '
    Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label14.Location = New System.Drawing.Point(418, 579)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(272, 18)
    Me.Label14.TabIndex = 329
    Me.Label14.Text = "Persons authorized to make purchase:"
    Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtPurchaseName
    '
    Me.TxtPurchaseName.BackColor = System.Drawing.Color.White
    Me.TxtPurchaseName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtPurchaseName.Location = New System.Drawing.Point(691, 579)
    Me.TxtPurchaseName.MaxLength = 40
    Me.TxtPurchaseName.Name = "TxtPurchaseName"
    Me.TxtPurchaseName.Size = New System.Drawing.Size(402, 21)
    Me.TxtPurchaseName.TabIndex = 48
    Me.TxtPurchaseName.Tag = "PURCHASENAME"
    '
    'TxtGstNo
    '
    Me.TxtGstNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.TxtGstNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtGstNo.Location = New System.Drawing.Point(172, 579)
    Me.TxtGstNo.MaxLength = 20
    Me.TxtGstNo.Name = "TxtGstNo"
    Me.TxtGstNo.Size = New System.Drawing.Size(240, 21)
    Me.TxtGstNo.TabIndex = 47
    Me.TxtGstNo.Tag = "GSTNO"
    '
    'lblGstNo
    '
    Me.lblGstNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblGstNo.Location = New System.Drawing.Point(5, 579)
    Me.lblGstNo.Name = "lblGstNo"
    Me.lblGstNo.Size = New System.Drawing.Size(166, 18)
    Me.lblGstNo.TabIndex = 327
    Me.lblGstNo.Text = "GST #:"
    Me.lblGstNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'GroupBox6
    '
    Me.GroupBox6.BackColor = System.Drawing.Color.Gray
    Me.GroupBox6.Location = New System.Drawing.Point(1, 543)
    Me.GroupBox6.Name = "GroupBox6"
    Me.GroupBox6.Size = New System.Drawing.Size(1122, 2)
    Me.GroupBox6.TabIndex = 325
    Me.GroupBox6.TabStop = False
    '
    'Label43
    '
    Me.Label43.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label43.Location = New System.Drawing.Point(6, 516)
    Me.Label43.Name = "Label43"
    Me.Label43.Size = New System.Drawing.Size(165, 18)
    Me.Label43.TabIndex = 324
    Me.Label43.Text = "Account Number:"
    Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtBankAcc
    '
    Me.TxtBankAcc.BackColor = System.Drawing.Color.White
    Me.TxtBankAcc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtBankAcc.Location = New System.Drawing.Point(172, 516)
    Me.TxtBankAcc.MaxLength = 25
    Me.TxtBankAcc.Name = "TxtBankAcc"
    Me.TxtBankAcc.Size = New System.Drawing.Size(240, 21)
    Me.TxtBankAcc.TabIndex = 42
    Me.TxtBankAcc.Tag = "BANKACC"
    '
    'Label36
    '
    Me.Label36.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label36.Location = New System.Drawing.Point(874, 432)
    Me.Label36.Name = "Label36"
    Me.Label36.Size = New System.Drawing.Size(96, 18)
    Me.Label36.TabIndex = 322
    Me.Label36.Text = "Telephone #:"
    Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'C1TBankPhone
    '
    Me.C1TBankPhone.BackColor = System.Drawing.Color.White
    Me.C1TBankPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
    Me.C1TBankPhone.DisplayFormat.EmptyAsNull = False
    Me.C1TBankPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
    Me.C1TBankPhone.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
    Me.C1TBankPhone.EmptyAsNull = True
    Me.C1TBankPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.C1TBankPhone.Label = Me.Label36
    Me.C1TBankPhone.Location = New System.Drawing.Point(971, 432)
    Me.C1TBankPhone.Name = "C1TBankPhone"
    Me.C1TBankPhone.Size = New System.Drawing.Size(146, 19)
    Me.C1TBankPhone.TabIndex = 36
    Me.C1TBankPhone.Tag = "BANKPHONE"
    '
    'TxtBankAddr1
    '
    Me.TxtBankAddr1.BackColor = System.Drawing.Color.White
    Me.TxtBankAddr1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtBankAddr1.Location = New System.Drawing.Point(172, 459)
    Me.TxtBankAddr1.MaxLength = 40
    Me.TxtBankAddr1.Name = "TxtBankAddr1"
    Me.TxtBankAddr1.Size = New System.Drawing.Size(402, 21)
    Me.TxtBankAddr1.TabIndex = 37
    Me.TxtBankAddr1.Tag = "BANKADDR1"
    '
    'Label37
    '
    Me.Label37.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label37.Location = New System.Drawing.Point(6, 459)
    Me.Label37.Name = "Label37"
    Me.Label37.Size = New System.Drawing.Size(165, 18)
    Me.Label37.TabIndex = 317
    Me.Label37.Text = "Address Line 1:"
    Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label38
    '
    Me.Label38.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label38.Location = New System.Drawing.Point(6, 483)
    Me.Label38.Name = "Label38"
    Me.Label38.Size = New System.Drawing.Size(165, 18)
    Me.Label38.TabIndex = 318
    Me.Label38.Text = "Address Line 2:"
    Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtBankAddr2
    '
    Me.TxtBankAddr2.BackColor = System.Drawing.Color.White
    Me.TxtBankAddr2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtBankAddr2.Location = New System.Drawing.Point(172, 483)
    Me.TxtBankAddr2.MaxLength = 40
    Me.TxtBankAddr2.Name = "TxtBankAddr2"
    Me.TxtBankAddr2.Size = New System.Drawing.Size(402, 21)
    Me.TxtBankAddr2.TabIndex = 38
    Me.TxtBankAddr2.Tag = "BANKADDR2"
    '
    'Label39
    '
    Me.Label39.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label39.Location = New System.Drawing.Point(582, 458)
    Me.Label39.Name = "Label39"
    Me.Label39.Size = New System.Drawing.Size(165, 18)
    Me.Label39.TabIndex = 319
    Me.Label39.Text = "City:"
    Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtBankCity
    '
    Me.TxtBankCity.BackColor = System.Drawing.Color.White
    Me.TxtBankCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtBankCity.Location = New System.Drawing.Point(748, 458)
    Me.TxtBankCity.MaxLength = 25
    Me.TxtBankCity.Name = "TxtBankCity"
    Me.TxtBankCity.Size = New System.Drawing.Size(259, 21)
    Me.TxtBankCity.TabIndex = 39
    Me.TxtBankCity.Tag = "BANKCITY"
    '
    'Label40
    '
    Me.Label40.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label40.Location = New System.Drawing.Point(582, 482)
    Me.Label40.Name = "Label40"
    Me.Label40.Size = New System.Drawing.Size(165, 18)
    Me.Label40.TabIndex = 320
    Me.Label40.Text = "Province / State:"
    Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtBankProvince
    '
    Me.TxtBankProvince.BackColor = System.Drawing.Color.White
    Me.TxtBankProvince.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.TxtBankProvince.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtBankProvince.Location = New System.Drawing.Point(748, 482)
    Me.TxtBankProvince.MaxLength = 2
    Me.TxtBankProvince.Name = "TxtBankProvince"
    Me.TxtBankProvince.Size = New System.Drawing.Size(47, 21)
    Me.TxtBankProvince.TabIndex = 40
    Me.TxtBankProvince.Tag = "BANKPROVINCE"
    '
    'Label41
    '
    Me.Label41.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label41.Location = New System.Drawing.Point(804, 482)
    Me.Label41.Name = "Label41"
    Me.Label41.Size = New System.Drawing.Size(166, 18)
    Me.Label41.TabIndex = 316
    Me.Label41.Text = "Postal /Zip Code:"
    Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtBankPostalCode
    '
    Me.TxtBankPostalCode.BackColor = System.Drawing.Color.White
    Me.TxtBankPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.TxtBankPostalCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtBankPostalCode.Location = New System.Drawing.Point(971, 482)
    Me.TxtBankPostalCode.MaxLength = 11
    Me.TxtBankPostalCode.Name = "TxtBankPostalCode"
    Me.TxtBankPostalCode.Size = New System.Drawing.Size(143, 21)
    Me.TxtBankPostalCode.TabIndex = 41
    Me.TxtBankPostalCode.Tag = "BANKPOSTALCODE"
    '
    'TxtBank
    '
    Me.TxtBank.BackColor = System.Drawing.Color.White
    Me.TxtBank.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtBank.Location = New System.Drawing.Point(171, 432)
    Me.TxtBank.MaxLength = 70
    Me.TxtBank.Name = "TxtBank"
    Me.TxtBank.Size = New System.Drawing.Size(681, 21)
    Me.TxtBank.TabIndex = 35
    Me.TxtBank.Tag = "BANK"
    '
    'Label42
    '
    Me.Label42.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label42.Location = New System.Drawing.Point(3, 432)
    Me.Label42.Name = "Label42"
    Me.Label42.Size = New System.Drawing.Size(167, 18)
    Me.Label42.TabIndex = 310
    Me.Label42.Text = "Bank:"
    Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'GroupBox5
    '
    Me.GroupBox5.BackColor = System.Drawing.Color.Gray
    Me.GroupBox5.Location = New System.Drawing.Point(0, 423)
    Me.GroupBox5.Name = "GroupBox5"
    Me.GroupBox5.Size = New System.Drawing.Size(1122, 2)
    Me.GroupBox5.TabIndex = 308
    Me.GroupBox5.TabStop = False
    '
    'Label19
    '
    Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label19.Location = New System.Drawing.Point(875, 396)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(96, 18)
    Me.Label19.TabIndex = 307
    Me.Label19.Text = "Telephone #:"
    Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'C1TTrade3Phone
    '
    Me.C1TTrade3Phone.BackColor = System.Drawing.Color.White
    Me.C1TTrade3Phone.DisplayFormat.CustomFormat = "(999) 999-9999"
    Me.C1TTrade3Phone.DisplayFormat.EmptyAsNull = False
    Me.C1TTrade3Phone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
    Me.C1TTrade3Phone.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
    Me.C1TTrade3Phone.EmptyAsNull = True
    Me.C1TTrade3Phone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.C1TTrade3Phone.Label = Me.Label19
    Me.C1TTrade3Phone.Location = New System.Drawing.Point(972, 396)
    Me.C1TTrade3Phone.Name = "C1TTrade3Phone"
    Me.C1TTrade3Phone.Size = New System.Drawing.Size(146, 19)
    Me.C1TTrade3Phone.TabIndex = 34
    Me.C1TTrade3Phone.Tag = "TRADE3PHONE"
    '
    'TxtTradeName3
    '
    Me.TxtTradeName3.BackColor = System.Drawing.Color.White
    Me.TxtTradeName3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtTradeName3.Location = New System.Drawing.Point(172, 396)
    Me.TxtTradeName3.MaxLength = 70
    Me.TxtTradeName3.Name = "TxtTradeName3"
    Me.TxtTradeName3.Size = New System.Drawing.Size(681, 21)
    Me.TxtTradeName3.TabIndex = 33
    Me.TxtTradeName3.Tag = "TRADENAME3"
    '
    'Label35
    '
    Me.Label35.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label35.Location = New System.Drawing.Point(4, 396)
    Me.Label35.Name = "Label35"
    Me.Label35.Size = New System.Drawing.Size(167, 18)
    Me.Label35.TabIndex = 305
    Me.Label35.Text = "Name:"
    Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label33
    '
    Me.Label33.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label33.Location = New System.Drawing.Point(875, 369)
    Me.Label33.Name = "Label33"
    Me.Label33.Size = New System.Drawing.Size(96, 18)
    Me.Label33.TabIndex = 303
    Me.Label33.Text = "Telephone #:"
    Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'C1TTrade2Phone
    '
    Me.C1TTrade2Phone.BackColor = System.Drawing.Color.White
    Me.C1TTrade2Phone.DisplayFormat.CustomFormat = "(999) 999-9999"
    Me.C1TTrade2Phone.DisplayFormat.EmptyAsNull = False
    Me.C1TTrade2Phone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
    Me.C1TTrade2Phone.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
    Me.C1TTrade2Phone.EmptyAsNull = True
    Me.C1TTrade2Phone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.C1TTrade2Phone.Label = Me.Label33
    Me.C1TTrade2Phone.Location = New System.Drawing.Point(972, 369)
    Me.C1TTrade2Phone.Name = "C1TTrade2Phone"
    Me.C1TTrade2Phone.Size = New System.Drawing.Size(146, 19)
    Me.C1TTrade2Phone.TabIndex = 32
    Me.C1TTrade2Phone.Tag = "TRADE2PHONE"
    '
    'TxtTradeName2
    '
    Me.TxtTradeName2.BackColor = System.Drawing.Color.White
    Me.TxtTradeName2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtTradeName2.Location = New System.Drawing.Point(172, 369)
    Me.TxtTradeName2.MaxLength = 70
    Me.TxtTradeName2.Name = "TxtTradeName2"
    Me.TxtTradeName2.Size = New System.Drawing.Size(681, 21)
    Me.TxtTradeName2.TabIndex = 31
    Me.TxtTradeName2.Tag = "TRADENAME2"
    '
    'Label34
    '
    Me.Label34.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label34.Location = New System.Drawing.Point(4, 369)
    Me.Label34.Name = "Label34"
    Me.Label34.Size = New System.Drawing.Size(167, 18)
    Me.Label34.TabIndex = 301
    Me.Label34.Text = "Name:"
    Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label31
    '
    Me.Label31.Location = New System.Drawing.Point(169, 315)
    Me.Label31.Name = "Label31"
    Me.Label31.Size = New System.Drawing.Size(179, 20)
    Me.Label31.TabIndex = 299
    Me.Label31.Text = "TRADE REFERENCE"
    Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label29
    '
    Me.Label29.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label29.Location = New System.Drawing.Point(875, 342)
    Me.Label29.Name = "Label29"
    Me.Label29.Size = New System.Drawing.Size(96, 18)
    Me.Label29.TabIndex = 298
    Me.Label29.Text = "Telephone #:"
    Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'C1TTrade1Phone
    '
    Me.C1TTrade1Phone.BackColor = System.Drawing.Color.White
    Me.C1TTrade1Phone.DisplayFormat.CustomFormat = "(999) 999-9999"
    Me.C1TTrade1Phone.DisplayFormat.EmptyAsNull = False
    Me.C1TTrade1Phone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
    Me.C1TTrade1Phone.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
    Me.C1TTrade1Phone.EmptyAsNull = True
    Me.C1TTrade1Phone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.C1TTrade1Phone.Label = Me.Label29
    Me.C1TTrade1Phone.Location = New System.Drawing.Point(972, 342)
    Me.C1TTrade1Phone.Name = "C1TTrade1Phone"
    Me.C1TTrade1Phone.Size = New System.Drawing.Size(146, 19)
    Me.C1TTrade1Phone.TabIndex = 30
    Me.C1TTrade1Phone.Tag = "TRADE1PHONE"
    '
    'TxtTradeName1
    '
    Me.TxtTradeName1.BackColor = System.Drawing.Color.White
    Me.TxtTradeName1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtTradeName1.Location = New System.Drawing.Point(172, 342)
    Me.TxtTradeName1.MaxLength = 70
    Me.TxtTradeName1.Name = "TxtTradeName1"
    Me.TxtTradeName1.Size = New System.Drawing.Size(681, 21)
    Me.TxtTradeName1.TabIndex = 29
    Me.TxtTradeName1.Tag = "TRADENAME1"
    '
    'Label30
    '
    Me.Label30.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label30.Location = New System.Drawing.Point(4, 342)
    Me.Label30.Name = "Label30"
    Me.Label30.Size = New System.Drawing.Size(167, 18)
    Me.Label30.TabIndex = 296
    Me.Label30.Text = "Name:"
    Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'GroupBox4
    '
    Me.GroupBox4.BackColor = System.Drawing.Color.Gray
    Me.GroupBox4.Location = New System.Drawing.Point(0, 310)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(1122, 2)
    Me.GroupBox4.TabIndex = 294
    Me.GroupBox4.TabStop = False
    '
    'Label23
    '
    Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label23.Location = New System.Drawing.Point(874, 232)
    Me.Label23.Name = "Label23"
    Me.Label23.Size = New System.Drawing.Size(96, 18)
    Me.Label23.TabIndex = 293
    Me.Label23.Text = "Telephone #:"
    Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'C1TEmployerPhone
    '
    Me.C1TEmployerPhone.BackColor = System.Drawing.Color.White
    Me.C1TEmployerPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
    Me.C1TEmployerPhone.DisplayFormat.EmptyAsNull = False
    Me.C1TEmployerPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
    Me.C1TEmployerPhone.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
    Me.C1TEmployerPhone.EmptyAsNull = True
    Me.C1TEmployerPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.C1TEmployerPhone.Label = Me.Label23
    Me.C1TEmployerPhone.Location = New System.Drawing.Point(971, 232)
    Me.C1TEmployerPhone.Name = "C1TEmployerPhone"
    Me.C1TEmployerPhone.Size = New System.Drawing.Size(146, 19)
    Me.C1TEmployerPhone.TabIndex = 23
    Me.C1TEmployerPhone.Tag = "EMPLOYERPHONE"
    '
    'TxtEmployerAddr1
    '
    Me.TxtEmployerAddr1.BackColor = System.Drawing.Color.White
    Me.TxtEmployerAddr1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtEmployerAddr1.Location = New System.Drawing.Point(172, 259)
    Me.TxtEmployerAddr1.MaxLength = 40
    Me.TxtEmployerAddr1.Name = "TxtEmployerAddr1"
    Me.TxtEmployerAddr1.Size = New System.Drawing.Size(402, 21)
    Me.TxtEmployerAddr1.TabIndex = 24
    Me.TxtEmployerAddr1.Tag = "EMPLOYERADDR1"
    '
    'Label24
    '
    Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label24.Location = New System.Drawing.Point(6, 259)
    Me.Label24.Name = "Label24"
    Me.Label24.Size = New System.Drawing.Size(165, 18)
    Me.Label24.TabIndex = 288
    Me.Label24.Text = "Address Line 1:"
    Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label25
    '
    Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label25.Location = New System.Drawing.Point(6, 283)
    Me.Label25.Name = "Label25"
    Me.Label25.Size = New System.Drawing.Size(165, 18)
    Me.Label25.TabIndex = 289
    Me.Label25.Text = "Address Line 2:"
    Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtEmployerAddr2
    '
    Me.TxtEmployerAddr2.BackColor = System.Drawing.Color.White
    Me.TxtEmployerAddr2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtEmployerAddr2.Location = New System.Drawing.Point(172, 283)
    Me.TxtEmployerAddr2.MaxLength = 40
    Me.TxtEmployerAddr2.Name = "TxtEmployerAddr2"
    Me.TxtEmployerAddr2.Size = New System.Drawing.Size(402, 21)
    Me.TxtEmployerAddr2.TabIndex = 25
    Me.TxtEmployerAddr2.Tag = "EMPLOYERADDR2"
    '
    'Label26
    '
    Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label26.Location = New System.Drawing.Point(582, 258)
    Me.Label26.Name = "Label26"
    Me.Label26.Size = New System.Drawing.Size(165, 18)
    Me.Label26.TabIndex = 290
    Me.Label26.Text = "City:"
    Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtEmployerCity
    '
    Me.TxtEmployerCity.BackColor = System.Drawing.Color.White
    Me.TxtEmployerCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtEmployerCity.Location = New System.Drawing.Point(748, 258)
    Me.TxtEmployerCity.MaxLength = 25
    Me.TxtEmployerCity.Name = "TxtEmployerCity"
    Me.TxtEmployerCity.Size = New System.Drawing.Size(259, 21)
    Me.TxtEmployerCity.TabIndex = 26
    Me.TxtEmployerCity.Tag = "EMPLOYERCITY"
    '
    'Label27
    '
    Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label27.Location = New System.Drawing.Point(582, 282)
    Me.Label27.Name = "Label27"
    Me.Label27.Size = New System.Drawing.Size(165, 18)
    Me.Label27.TabIndex = 291
    Me.Label27.Text = "Province / State:"
    Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtEmployerProvince
    '
    Me.TxtEmployerProvince.BackColor = System.Drawing.Color.White
    Me.TxtEmployerProvince.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.TxtEmployerProvince.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtEmployerProvince.Location = New System.Drawing.Point(748, 282)
    Me.TxtEmployerProvince.MaxLength = 2
    Me.TxtEmployerProvince.Name = "TxtEmployerProvince"
    Me.TxtEmployerProvince.Size = New System.Drawing.Size(47, 21)
    Me.TxtEmployerProvince.TabIndex = 27
    Me.TxtEmployerProvince.Tag = "EMPLOYERPROVINCE"
    '
    'Label28
    '
    Me.Label28.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label28.Location = New System.Drawing.Point(804, 282)
    Me.Label28.Name = "Label28"
    Me.Label28.Size = New System.Drawing.Size(166, 18)
    Me.Label28.TabIndex = 287
    Me.Label28.Text = "Postal /Zip Code:"
    Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtEmployerPostalCode
    '
    Me.TxtEmployerPostalCode.BackColor = System.Drawing.Color.White
    Me.TxtEmployerPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.TxtEmployerPostalCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtEmployerPostalCode.Location = New System.Drawing.Point(971, 282)
    Me.TxtEmployerPostalCode.MaxLength = 11
    Me.TxtEmployerPostalCode.Name = "TxtEmployerPostalCode"
    Me.TxtEmployerPostalCode.Size = New System.Drawing.Size(143, 21)
    Me.TxtEmployerPostalCode.TabIndex = 28
    Me.TxtEmployerPostalCode.Tag = "EMPLOYERPOSTALCODE"
    '
    'TxtEmployer
    '
    Me.TxtEmployer.BackColor = System.Drawing.Color.White
    Me.TxtEmployer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtEmployer.Location = New System.Drawing.Point(171, 232)
    Me.TxtEmployer.MaxLength = 70
    Me.TxtEmployer.Name = "TxtEmployer"
    Me.TxtEmployer.Size = New System.Drawing.Size(681, 21)
    Me.TxtEmployer.TabIndex = 22
    Me.TxtEmployer.Tag = "EMPLOYER"
    '
    'Label32
    '
    Me.Label32.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label32.Location = New System.Drawing.Point(3, 232)
    Me.Label32.Name = "Label32"
    Me.Label32.Size = New System.Drawing.Size(167, 18)
    Me.Label32.TabIndex = 276
    Me.Label32.Text = "Employer/Contracted To:"
    Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'GroupBox1
    '
    Me.GroupBox1.BackColor = System.Drawing.Color.Gray
    Me.GroupBox1.Location = New System.Drawing.Point(0, 224)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(1122, 2)
    Me.GroupBox1.TabIndex = 273
    Me.GroupBox1.TabStop = False
    '
    'Label22
    '
    Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label22.Location = New System.Drawing.Point(618, 146)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(129, 18)
    Me.Label22.TabIndex = 272
    Me.Label22.Text = "Telephone #:"
    Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'C1TPrincipalPhone
    '
    Me.C1TPrincipalPhone.BackColor = System.Drawing.Color.White
    Me.C1TPrincipalPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
    Me.C1TPrincipalPhone.DisplayFormat.EmptyAsNull = False
    Me.C1TPrincipalPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
    Me.C1TPrincipalPhone.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
    Me.C1TPrincipalPhone.EmptyAsNull = True
    Me.C1TPrincipalPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.C1TPrincipalPhone.Label = Me.Label22
    Me.C1TPrincipalPhone.Location = New System.Drawing.Point(748, 146)
    Me.C1TPrincipalPhone.Name = "C1TPrincipalPhone"
    Me.C1TPrincipalPhone.Size = New System.Drawing.Size(138, 19)
    Me.C1TPrincipalPhone.TabIndex = 15
    Me.C1TPrincipalPhone.Tag = "PRINCIPALPHONE"
    '
    'TxtPrincipalAddr1
    '
    Me.TxtPrincipalAddr1.BackColor = System.Drawing.Color.White
    Me.TxtPrincipalAddr1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtPrincipalAddr1.Location = New System.Drawing.Point(172, 173)
    Me.TxtPrincipalAddr1.MaxLength = 40
    Me.TxtPrincipalAddr1.Name = "TxtPrincipalAddr1"
    Me.TxtPrincipalAddr1.Size = New System.Drawing.Size(402, 21)
    Me.TxtPrincipalAddr1.TabIndex = 17
    Me.TxtPrincipalAddr1.Tag = "PRINCIPALADDR1"
    '
    'Label12
    '
    Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label12.Location = New System.Drawing.Point(6, 173)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(165, 18)
    Me.Label12.TabIndex = 267
    Me.Label12.Text = "Address Line 1:"
    Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label13
    '
    Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label13.Location = New System.Drawing.Point(6, 197)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(165, 18)
    Me.Label13.TabIndex = 268
    Me.Label13.Text = "Address Line 2:"
    Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtPrincipalAddr2
    '
    Me.TxtPrincipalAddr2.BackColor = System.Drawing.Color.White
    Me.TxtPrincipalAddr2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtPrincipalAddr2.Location = New System.Drawing.Point(172, 197)
    Me.TxtPrincipalAddr2.MaxLength = 40
    Me.TxtPrincipalAddr2.Name = "TxtPrincipalAddr2"
    Me.TxtPrincipalAddr2.Size = New System.Drawing.Size(402, 21)
    Me.TxtPrincipalAddr2.TabIndex = 18
    Me.TxtPrincipalAddr2.Tag = "PRINCIPALADDR2"
    '
    'Label15
    '
    Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label15.Location = New System.Drawing.Point(582, 172)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(165, 18)
    Me.Label15.TabIndex = 269
    Me.Label15.Text = "City:"
    Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtPrincipalCity
    '
    Me.TxtPrincipalCity.BackColor = System.Drawing.Color.White
    Me.TxtPrincipalCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtPrincipalCity.Location = New System.Drawing.Point(748, 172)
    Me.TxtPrincipalCity.MaxLength = 25
    Me.TxtPrincipalCity.Name = "TxtPrincipalCity"
    Me.TxtPrincipalCity.Size = New System.Drawing.Size(259, 21)
    Me.TxtPrincipalCity.TabIndex = 19
    Me.TxtPrincipalCity.Tag = "PRINCIPALCITY"
    '
    'Label16
    '
    Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label16.Location = New System.Drawing.Point(582, 196)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(165, 18)
    Me.Label16.TabIndex = 270
    Me.Label16.Text = "Province / State:"
    Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtPrincipalProvince
    '
    Me.TxtPrincipalProvince.BackColor = System.Drawing.Color.White
    Me.TxtPrincipalProvince.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.TxtPrincipalProvince.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtPrincipalProvince.Location = New System.Drawing.Point(748, 196)
    Me.TxtPrincipalProvince.MaxLength = 2
    Me.TxtPrincipalProvince.Name = "TxtPrincipalProvince"
    Me.TxtPrincipalProvince.Size = New System.Drawing.Size(47, 21)
    Me.TxtPrincipalProvince.TabIndex = 20
    Me.TxtPrincipalProvince.Tag = "PRINCIPALPROVINCE"
    '
    'Label21
    '
    Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label21.Location = New System.Drawing.Point(804, 196)
    Me.Label21.Name = "Label21"
    Me.Label21.Size = New System.Drawing.Size(166, 18)
    Me.Label21.TabIndex = 266
    Me.Label21.Text = "Postal /Zip Code:"
    Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtPrincipalPostalCode
    '
    Me.TxtPrincipalPostalCode.BackColor = System.Drawing.Color.White
    Me.TxtPrincipalPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.TxtPrincipalPostalCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtPrincipalPostalCode.Location = New System.Drawing.Point(971, 196)
    Me.TxtPrincipalPostalCode.MaxLength = 11
    Me.TxtPrincipalPostalCode.Name = "TxtPrincipalPostalCode"
    Me.TxtPrincipalPostalCode.Size = New System.Drawing.Size(143, 21)
    Me.TxtPrincipalPostalCode.TabIndex = 21
    Me.TxtPrincipalPostalCode.Tag = "PRINCIPALPOSTALCODE"
    '
    'C1TSinNo
    '
    Me.C1TSinNo.BackColor = System.Drawing.Color.White
    Me.C1TSinNo.DisplayFormat.CustomFormat = "999-999-999"
    Me.C1TSinNo.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
    Me.C1TSinNo.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
    Me.C1TSinNo.EditFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
    Me.C1TSinNo.EditFormat.Inherit = CType(220, C1.Win.C1Input.FormatInfoInheritFlags)
    Me.C1TSinNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.C1TSinNo.Label = Me.Label9
    Me.C1TSinNo.Location = New System.Drawing.Point(971, 120)
    Me.C1TSinNo.Name = "C1TSinNo"
    Me.C1TSinNo.Size = New System.Drawing.Size(146, 19)
    Me.C1TSinNo.TabIndex = 13
    Me.C1TSinNo.Tag = "SINNO"
    '
    'Label9
    '
    Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label9.Location = New System.Drawing.Point(899, 120)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(71, 18)
    Me.Label9.TabIndex = 260
    Me.Label9.Text = "S.I.N:"
    Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label1
    '
    Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(605, 120)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(142, 18)
    Me.Label1.TabIndex = 258
    Me.Label1.Text = "D.O.B (Date of Birth):"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'C1DDOB
    '
    Me.C1DDOB.BackColor = System.Drawing.Color.White
    Me.C1DDOB.Calendar.DayNameLength = 1
    Me.C1DDOB.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.C1DDOB.Calendar.MinDate = Date.MinValue
    Me.C1DDOB.EmptyAsNull = True
    Me.C1DDOB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
    Me.C1DDOB.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
    Me.C1DDOB.ImagePadding = New System.Windows.Forms.Padding(0)
    Me.C1DDOB.Location = New System.Drawing.Point(748, 120)
    Me.C1DDOB.Name = "C1DDOB"
    Me.C1DDOB.Size = New System.Drawing.Size(132, 18)
    Me.C1DDOB.TabIndex = 12
    Me.C1DDOB.Tag = "DOB"
    '
    'GroupBox2
    '
    Me.GroupBox2.BackColor = System.Drawing.Color.Gray
    Me.GroupBox2.Location = New System.Drawing.Point(0, 111)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(1122, 2)
    Me.GroupBox2.TabIndex = 253
    Me.GroupBox2.TabStop = False
    '
    'Label8
    '
    Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.Location = New System.Drawing.Point(6, 84)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(165, 18)
    Me.Label8.TabIndex = 244
    Me.Label8.Text = "Cellular #:"
    Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TdbCellNo
    '
    Me.TdbCellNo.BackColor = System.Drawing.Color.White
    Me.TdbCellNo.DisplayFormat.CustomFormat = "(999) 999-9999"
    Me.TdbCellNo.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
    Me.TdbCellNo.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
    Me.TdbCellNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TdbCellNo.Label = Me.Label8
    Me.TdbCellNo.Location = New System.Drawing.Point(172, 84)
    Me.TdbCellNo.Name = "TdbCellNo"
    Me.TdbCellNo.Size = New System.Drawing.Size(160, 19)
    Me.TdbCellNo.TabIndex = 8
    Me.TdbCellNo.Tag = "CELLNO"
    '
    'Label2
    '
    Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(5, 6)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(165, 18)
    Me.Label2.TabIndex = 233
    Me.Label2.Text = "Legal Business Name:"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtCompany
    '
    Me.TxtCompany.BackColor = System.Drawing.Color.White
    Me.TxtCompany.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtCompany.Location = New System.Drawing.Point(171, 6)
    Me.TxtCompany.MaxLength = 70
    Me.TxtCompany.Name = "TxtCompany"
    Me.TxtCompany.Size = New System.Drawing.Size(681, 21)
    Me.TxtCompany.TabIndex = 1
    Me.TxtCompany.Tag = "COMPANY"
    '
    'TxtDlNum
    '
    Me.TxtDlNum.BackColor = System.Drawing.Color.White
    Me.TxtDlNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.TxtDlNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtDlNum.Location = New System.Drawing.Point(971, 147)
    Me.TxtDlNum.MaxLength = 15
    Me.TxtDlNum.Name = "TxtDlNum"
    Me.TxtDlNum.Size = New System.Drawing.Size(146, 21)
    Me.TxtDlNum.TabIndex = 16
    Me.TxtDlNum.Tag = "DLNUM"
    '
    'Label17
    '
    Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label17.Location = New System.Drawing.Point(904, 147)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(66, 18)
    Me.Label17.TabIndex = 249
    Me.Label17.Text = "D/L #:"
    Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtAddr1
    '
    Me.TxtAddr1.BackColor = System.Drawing.Color.White
    Me.TxtAddr1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtAddr1.Location = New System.Drawing.Point(172, 33)
    Me.TxtAddr1.MaxLength = 40
    Me.TxtAddr1.Name = "TxtAddr1"
    Me.TxtAddr1.Size = New System.Drawing.Size(402, 21)
    Me.TxtAddr1.TabIndex = 3
    Me.TxtAddr1.Tag = "ADDR1"
    '
    'Label3
    '
    Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(6, 33)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(165, 18)
    Me.Label3.TabIndex = 234
    Me.Label3.Text = "Address Line 1:"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label4
    '
    Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.Location = New System.Drawing.Point(6, 57)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(165, 18)
    Me.Label4.TabIndex = 235
    Me.Label4.Text = "Address Line 2:"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtAddr2
    '
    Me.TxtAddr2.BackColor = System.Drawing.Color.White
    Me.TxtAddr2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtAddr2.Location = New System.Drawing.Point(172, 57)
    Me.TxtAddr2.MaxLength = 40
    Me.TxtAddr2.Name = "TxtAddr2"
    Me.TxtAddr2.Size = New System.Drawing.Size(402, 21)
    Me.TxtAddr2.TabIndex = 4
    Me.TxtAddr2.Tag = "ADDR2"
    '
    'Label5
    '
    Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.Location = New System.Drawing.Point(582, 32)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(165, 18)
    Me.Label5.TabIndex = 236
    Me.Label5.Text = "City:"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'ChkPORequired
    '
    Me.ChkPORequired.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ChkPORequired.Location = New System.Drawing.Point(691, 554)
    Me.ChkPORequired.Name = "ChkPORequired"
    Me.ChkPORequired.Size = New System.Drawing.Size(180, 18)
    Me.ChkPORequired.TabIndex = 46
    Me.ChkPORequired.Tag = "POREQUIRED"
    Me.ChkPORequired.Text = "P.O. Required"
    '
    'TxtCity
    '
    Me.TxtCity.BackColor = System.Drawing.Color.White
    Me.TxtCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtCity.Location = New System.Drawing.Point(748, 32)
    Me.TxtCity.MaxLength = 25
    Me.TxtCity.Name = "TxtCity"
    Me.TxtCity.Size = New System.Drawing.Size(259, 21)
    Me.TxtCity.TabIndex = 5
    Me.TxtCity.Tag = "CITY"
    '
    'Label6
    '
    Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.Location = New System.Drawing.Point(582, 56)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(165, 18)
    Me.Label6.TabIndex = 237
    Me.Label6.Text = "Province / State:"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtPstNo
    '
    Me.TxtPstNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.TxtPstNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtPstNo.Location = New System.Drawing.Point(172, 552)
    Me.TxtPstNo.MaxLength = 15
    Me.TxtPstNo.Name = "TxtPstNo"
    Me.TxtPstNo.Size = New System.Drawing.Size(160, 21)
    Me.TxtPstNo.TabIndex = 44
    Me.TxtPstNo.Tag = "PSTNO"
    '
    'TxtProvince
    '
    Me.TxtProvince.BackColor = System.Drawing.Color.White
    Me.TxtProvince.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.TxtProvince.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtProvince.Location = New System.Drawing.Point(748, 56)
    Me.TxtProvince.MaxLength = 2
    Me.TxtProvince.Name = "TxtProvince"
    Me.TxtProvince.Size = New System.Drawing.Size(47, 21)
    Me.TxtProvince.TabIndex = 6
    Me.TxtProvince.Tag = "PROVINCE"
    '
    'lblPstNo
    '
    Me.lblPstNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblPstNo.Location = New System.Drawing.Point(5, 552)
    Me.lblPstNo.Name = "lblPstNo"
    Me.lblPstNo.Size = New System.Drawing.Size(166, 18)
    Me.lblPstNo.TabIndex = 246
    Me.lblPstNo.Text = "PST #:"
    Me.lblPstNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label7
    '
    Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.Location = New System.Drawing.Point(804, 56)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(166, 18)
    Me.Label7.TabIndex = 231
    Me.Label7.Text = "Postal /Zip Code:"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtPostalCode
    '
    Me.TxtPostalCode.BackColor = System.Drawing.Color.White
    Me.TxtPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.TxtPostalCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtPostalCode.Location = New System.Drawing.Point(971, 56)
    Me.TxtPostalCode.MaxLength = 11
    Me.TxtPostalCode.Name = "TxtPostalCode"
    Me.TxtPostalCode.Size = New System.Drawing.Size(143, 21)
    Me.TxtPostalCode.TabIndex = 7
    Me.TxtPostalCode.Tag = "POSTALCODE"
    '
    'Label11
    '
    Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label11.Location = New System.Drawing.Point(6, 146)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(165, 18)
    Me.Label11.TabIndex = 241
    Me.Label11.Text = "E-Mail Address:"
    Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'ChkPstExempt
    '
    Me.ChkPstExempt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ChkPstExempt.Location = New System.Drawing.Point(377, 555)
    Me.ChkPstExempt.Name = "ChkPstExempt"
    Me.ChkPstExempt.Size = New System.Drawing.Size(216, 18)
    Me.ChkPstExempt.TabIndex = 45
    Me.ChkPstExempt.Tag = "PSTEXEMPT"
    Me.ChkPstExempt.Text = "PST EXEMPT"
    '
    'TxtEMail
    '
    Me.TxtEMail.BackColor = System.Drawing.Color.White
    Me.TxtEMail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtEMail.Location = New System.Drawing.Point(172, 146)
    Me.TxtEMail.MaxLength = 40
    Me.TxtEMail.Name = "TxtEMail"
    Me.TxtEMail.Size = New System.Drawing.Size(440, 21)
    Me.TxtEMail.TabIndex = 14
    Me.TxtEMail.Tag = "EMAIL"
    '
    'lblPhone
    '
    Me.lblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblPhone.Location = New System.Drawing.Point(353, 84)
    Me.lblPhone.Name = "lblPhone"
    Me.lblPhone.Size = New System.Drawing.Size(138, 18)
    Me.lblPhone.TabIndex = 238
    Me.lblPhone.Text = "Telephone #:"
    Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtPrincipalName
    '
    Me.TxtPrincipalName.BackColor = System.Drawing.Color.White
    Me.TxtPrincipalName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TxtPrincipalName.Location = New System.Drawing.Point(171, 119)
    Me.TxtPrincipalName.MaxLength = 40
    Me.TxtPrincipalName.Name = "TxtPrincipalName"
    Me.TxtPrincipalName.Size = New System.Drawing.Size(403, 21)
    Me.TxtPrincipalName.TabIndex = 11
    Me.TxtPrincipalName.Tag = "PRINCIPALNAME"
    '
    'TdbPhone
    '
    Me.TdbPhone.BackColor = System.Drawing.Color.White
    Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
    Me.TdbPhone.DisplayFormat.EmptyAsNull = False
    Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
    Me.TdbPhone.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
    Me.TdbPhone.EmptyAsNull = True
    Me.TdbPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TdbPhone.Label = Me.lblPhone
    Me.TdbPhone.Location = New System.Drawing.Point(492, 84)
    Me.TdbPhone.Name = "TdbPhone"
    Me.TdbPhone.Size = New System.Drawing.Size(162, 19)
    Me.TdbPhone.TabIndex = 9
    Me.TdbPhone.Tag = "PHONE"
    '
    'Label10
    '
    Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label10.Location = New System.Drawing.Point(3, 119)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(167, 18)
    Me.Label10.TabIndex = 240
    Me.Label10.Text = "Principal's Name:"
    Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TdbFax
    '
    Me.TdbFax.BackColor = System.Drawing.Color.White
    Me.TdbFax.DisplayFormat.CustomFormat = "(999) 999-9999"
    Me.TdbFax.DisplayFormat.EmptyAsNull = False
    Me.TdbFax.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
    Me.TdbFax.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
    Me.TdbFax.EmptyAsNull = True
    Me.TdbFax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TdbFax.Label = Me.lblFax
    Me.TdbFax.Location = New System.Drawing.Point(748, 84)
    Me.TdbFax.Name = "TdbFax"
    Me.TdbFax.Size = New System.Drawing.Size(159, 19)
    Me.TdbFax.TabIndex = 10
    Me.TdbFax.Tag = "FAX"
    '
    'lblFax
    '
    Me.lblFax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblFax.Location = New System.Drawing.Point(667, 84)
    Me.lblFax.Name = "lblFax"
    Me.lblFax.Size = New System.Drawing.Size(80, 18)
    Me.lblFax.TabIndex = 239
    Me.lblFax.Text = "FAX:"
    Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'CustTabLegal
    '
    Me.CustTabLegal.BackColor = System.Drawing.SystemColors.Control
    Me.CustTabLegal.Controls.Add(Me.BtnPrint2)
    Me.CustTabLegal.Controls.Add(Me.BtnFont)
    Me.CustTabLegal.Controls.Add(Me.BtnSave1)
    Me.CustTabLegal.Controls.Add(Me.BtnCancel1)
    Me.CustTabLegal.Controls.Add(Me.RichLegalText)
    Me.CustTabLegal.Location = New System.Drawing.Point(4, 24)
    Me.CustTabLegal.Name = "CustTabLegal"
    Me.CustTabLegal.Padding = New System.Windows.Forms.Padding(3)
    Me.CustTabLegal.Size = New System.Drawing.Size(1123, 665)
    Me.CustTabLegal.TabIndex = 1
    Me.CustTabLegal.Text = "Legal Text"
    '
    'BtnPrint2
    '
    Me.BtnPrint2.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.BtnPrint2.Enabled = False
    Me.BtnPrint2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.BtnPrint2.Location = New System.Drawing.Point(824, 624)
    Me.BtnPrint2.Name = "BtnPrint2"
    Me.BtnPrint2.Size = New System.Drawing.Size(80, 27)
    Me.BtnPrint2.TabIndex = 55
    Me.BtnPrint2.Text = "&Print"
    Me.BtnPrint2.UseVisualStyleBackColor = False
    '
    'BtnFont
    '
    Me.BtnFont.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
    Me.BtnFont.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.BtnFont.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.BtnFont.Location = New System.Drawing.Point(501, 3)
    Me.BtnFont.Name = "BtnFont"
    Me.BtnFont.Size = New System.Drawing.Size(62, 26)
    Me.BtnFont.TabIndex = 337
    Me.BtnFont.Text = "&Font"
    Me.BtnFont.UseVisualStyleBackColor = True
    '
    'BtnSave1
    '
    Me.BtnSave1.AccessibleDescription = ""
    Me.BtnSave1.AccessibleName = ""
    Me.BtnSave1.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.BtnSave1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.BtnSave1.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.BtnSave1.Location = New System.Drawing.Point(435, 624)
    Me.BtnSave1.Name = "BtnSave1"
    Me.BtnSave1.Size = New System.Drawing.Size(80, 27)
    Me.BtnSave1.TabIndex = 53
    Me.BtnSave1.Text = "&Save"
    Me.BtnSave1.UseVisualStyleBackColor = False
    '
    'BtnCancel1
    '
    Me.BtnCancel1.AccessibleDescription = ""
    Me.BtnCancel1.AccessibleName = ""
    Me.BtnCancel1.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.BtnCancel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.BtnCancel1.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.BtnCancel1.Location = New System.Drawing.Point(611, 624)
    Me.BtnCancel1.Name = "BtnCancel1"
    Me.BtnCancel1.Size = New System.Drawing.Size(80, 27)
    Me.BtnCancel1.TabIndex = 54
    Me.BtnCancel1.Text = "E&xit"
    Me.BtnCancel1.UseVisualStyleBackColor = False
    '
    'RichLegalText
    '
    Me.RichLegalText.AcceptsTab = True
    Me.RichLegalText.Location = New System.Drawing.Point(6, 33)
    Me.RichLegalText.Name = "RichLegalText"
    Me.RichLegalText.Size = New System.Drawing.Size(1111, 574)
    Me.RichLegalText.TabIndex = 52
    Me.RichLegalText.Text = ""
    '
    'C1SLight
    '
    Me.C1SLight.SetAutoResize(Me, True)
    '
    'CustApp
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1139, 717)
    Me.Controls.Add(Me.CustTab)
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "CustApp"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Customer Credit Application"
    Me.CustTab.ResumeLayout(False)
    Me.CustTabCredit.ResumeLayout(False)
    Me.CustTabCredit.PerformLayout()
    CType(Me.C1NCrLimit, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1DAppDate, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1TBankPhone, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1TTrade3Phone, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1TTrade2Phone, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1TTrade1Phone, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1TEmployerPhone, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1TPrincipalPhone, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1TSinNo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1DDOB, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TdbCellNo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.TdbFax, System.ComponentModel.ISupportInitialize).EndInit()
    Me.CustTabLegal.ResumeLayout(False)
    CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents CustTab As System.Windows.Forms.TabControl
  Friend WithEvents CustTabCredit As System.Windows.Forms.TabPage
  Friend WithEvents CustTabLegal As System.Windows.Forms.TabPage
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents TdbCellNo As C1.Win.C1Input.C1TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents TxtCompany As System.Windows.Forms.TextBox
  Friend WithEvents TxtDlNum As System.Windows.Forms.TextBox
  Friend WithEvents Label17 As System.Windows.Forms.Label
  Friend WithEvents TxtAddr1 As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents TxtAddr2 As System.Windows.Forms.TextBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents ChkPORequired As System.Windows.Forms.CheckBox
  Friend WithEvents TxtCity As System.Windows.Forms.TextBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents TxtPstNo As System.Windows.Forms.TextBox
  Friend WithEvents TxtProvince As System.Windows.Forms.TextBox
  Friend WithEvents lblPstNo As System.Windows.Forms.Label
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents TxtPostalCode As System.Windows.Forms.TextBox
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents ChkPstExempt As System.Windows.Forms.CheckBox
  Friend WithEvents TxtEMail As System.Windows.Forms.TextBox
  Friend WithEvents lblPhone As System.Windows.Forms.Label
  Friend WithEvents TxtPrincipalName As System.Windows.Forms.TextBox
  Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents TdbFax As C1.Win.C1Input.C1TextBox
  Friend WithEvents lblFax As System.Windows.Forms.Label
  Friend WithEvents C1TSinNo As C1.Win.C1Input.C1TextBox
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents C1DDOB As C1.Win.C1Input.C1DateEdit
  Friend WithEvents Label22 As System.Windows.Forms.Label
  Friend WithEvents C1TPrincipalPhone As C1.Win.C1Input.C1TextBox
  Friend WithEvents TxtPrincipalAddr1 As System.Windows.Forms.TextBox
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents Label13 As System.Windows.Forms.Label
  Friend WithEvents TxtPrincipalAddr2 As System.Windows.Forms.TextBox
  Friend WithEvents Label15 As System.Windows.Forms.Label
  Friend WithEvents TxtPrincipalCity As System.Windows.Forms.TextBox
  Friend WithEvents Label16 As System.Windows.Forms.Label
  Friend WithEvents TxtPrincipalProvince As System.Windows.Forms.TextBox
  Friend WithEvents Label21 As System.Windows.Forms.Label
  Friend WithEvents TxtPrincipalPostalCode As System.Windows.Forms.TextBox
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents Label23 As System.Windows.Forms.Label
  Friend WithEvents C1TEmployerPhone As C1.Win.C1Input.C1TextBox
  Friend WithEvents TxtEmployerAddr1 As System.Windows.Forms.TextBox
  Friend WithEvents Label24 As System.Windows.Forms.Label
  Friend WithEvents Label25 As System.Windows.Forms.Label
  Friend WithEvents TxtEmployerAddr2 As System.Windows.Forms.TextBox
  Friend WithEvents Label26 As System.Windows.Forms.Label
  Friend WithEvents TxtEmployerCity As System.Windows.Forms.TextBox
  Friend WithEvents Label27 As System.Windows.Forms.Label
  Friend WithEvents TxtEmployerProvince As System.Windows.Forms.TextBox
  Friend WithEvents Label28 As System.Windows.Forms.Label
  Friend WithEvents TxtEmployerPostalCode As System.Windows.Forms.TextBox
  Friend WithEvents TxtEmployer As System.Windows.Forms.TextBox
  Friend WithEvents Label32 As System.Windows.Forms.Label
  Friend WithEvents Label31 As System.Windows.Forms.Label
  Friend WithEvents Label29 As System.Windows.Forms.Label
  Friend WithEvents C1TTrade1Phone As C1.Win.C1Input.C1TextBox
  Friend WithEvents TxtTradeName1 As System.Windows.Forms.TextBox
  Friend WithEvents Label30 As System.Windows.Forms.Label
  Friend WithEvents Label19 As System.Windows.Forms.Label
  Friend WithEvents C1TTrade3Phone As C1.Win.C1Input.C1TextBox
  Friend WithEvents TxtTradeName3 As System.Windows.Forms.TextBox
  Friend WithEvents Label35 As System.Windows.Forms.Label
  Friend WithEvents Label33 As System.Windows.Forms.Label
  Friend WithEvents C1TTrade2Phone As C1.Win.C1Input.C1TextBox
  Friend WithEvents TxtTradeName2 As System.Windows.Forms.TextBox
  Friend WithEvents Label34 As System.Windows.Forms.Label
  Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
  Friend WithEvents Label36 As System.Windows.Forms.Label
  Friend WithEvents C1TBankPhone As C1.Win.C1Input.C1TextBox
  Friend WithEvents TxtBankAddr1 As System.Windows.Forms.TextBox
  Friend WithEvents Label37 As System.Windows.Forms.Label
  Friend WithEvents Label38 As System.Windows.Forms.Label
  Friend WithEvents TxtBankAddr2 As System.Windows.Forms.TextBox
  Friend WithEvents Label39 As System.Windows.Forms.Label
  Friend WithEvents TxtBankCity As System.Windows.Forms.TextBox
  Friend WithEvents Label40 As System.Windows.Forms.Label
  Friend WithEvents TxtBankProvince As System.Windows.Forms.TextBox
  Friend WithEvents Label41 As System.Windows.Forms.Label
  Friend WithEvents TxtBankPostalCode As System.Windows.Forms.TextBox
  Friend WithEvents TxtBank As System.Windows.Forms.TextBox
  Friend WithEvents Label42 As System.Windows.Forms.Label
  Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
  Friend WithEvents Label43 As System.Windows.Forms.Label
  Friend WithEvents TxtBankAcc As System.Windows.Forms.TextBox
  Friend WithEvents Label18 As System.Windows.Forms.Label
  Friend WithEvents C1DAppDate As C1.Win.C1Input.C1DateEdit
  Friend WithEvents Label14 As System.Windows.Forms.Label
  Friend WithEvents TxtPurchaseName As System.Windows.Forms.TextBox
  Friend WithEvents TxtGstNo As System.Windows.Forms.TextBox
  Friend WithEvents lblGstNo As System.Windows.Forms.Label
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents BtnSave As System.Windows.Forms.Button
  Friend WithEvents BtnCancel As System.Windows.Forms.Button
  Friend WithEvents RichLegalText As System.Windows.Forms.RichTextBox
  Friend WithEvents BtnSave1 As System.Windows.Forms.Button
  Friend WithEvents BtnCancel1 As System.Windows.Forms.Button
  Friend WithEvents FontDialog As System.Windows.Forms.FontDialog
  Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
  Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
  Friend WithEvents BtnFont As System.Windows.Forms.Button
  Friend WithEvents BtnPrint1 As System.Windows.Forms.Button
  Friend WithEvents BtnPrint2 As System.Windows.Forms.Button
  Friend WithEvents C1NCrLimit As C1.Win.C1Input.C1NumericEdit
  Friend WithEvents Label20 As System.Windows.Forms.Label
End Class
