<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SysValue
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCompany As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCity As System.Windows.Forms.TextBox
    Friend WithEvents TxtProvince As System.Windows.Forms.TextBox
    Friend WithEvents TxtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents TdbFax As C1.Win.C1Input.C1TextBox
    Friend WithEvents TxtWebSite As System.Windows.Forms.TextBox
    Friend WithEvents TxtEMail As System.Windows.Forms.TextBox
    Friend WithEvents C1NInvoice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ChkSupply As System.Windows.Forms.CheckBox
    Friend WithEvents TxtCountry As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents C1NSupRate As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents C1NMaxSup As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents C1NIntRate As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblLabDefRateCap As System.Windows.Forms.Label
    Friend WithEvents C1NLabRate As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents TxtTerms As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ChkOffCopy As System.Windows.Forms.CheckBox
    Friend WithEvents ChkArCopy As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBalance As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtLegalInv As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents C1NDueDays As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkPartsDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents ChkLabourDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents LblDefFleetLabCap As System.Windows.Forms.Label
    Friend WithEvents C1NFleetLabRate As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ChkOpenHours As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents C1NDecalDays As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents TxtComp2 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ChkOpenHelp As System.Windows.Forms.CheckBox
    Friend WithEvents ChkShowDollarsWO As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPrCustIDOnInvoice As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSupplyLabour As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents C1NLabRate2 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents C1NLabRate3 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents TxtPif_No As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtInvTextBold As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtInvHead As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
    Friend WithEvents ChkCC_ReqEmail As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SysValue))
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ChkPartsDiscount = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.C1NDueDays = New C1.Win.C1Input.C1NumericEdit()
        Me.TxtLegalInv = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ChkBalance = New System.Windows.Forms.CheckBox()
        Me.ChkArCopy = New System.Windows.Forms.CheckBox()
        Me.ChkOffCopy = New System.Windows.Forms.CheckBox()
        Me.TxtTerms = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblLabDefRateCap = New System.Windows.Forms.Label()
        Me.C1NLabRate = New C1.Win.C1Input.C1NumericEdit()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.C1NIntRate = New C1.Win.C1Input.C1NumericEdit()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.C1NMaxSup = New C1.Win.C1Input.C1NumericEdit()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.C1NSupRate = New C1.Win.C1Input.C1NumericEdit()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxtCountry = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ChkSupply = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtEMail = New System.Windows.Forms.TextBox()
        Me.TdbFax = New C1.Win.C1Input.C1TextBox()
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox()
        Me.TxtPostalCode = New System.Windows.Forms.TextBox()
        Me.TxtProvince = New System.Windows.Forms.TextBox()
        Me.TxtCity = New System.Windows.Forms.TextBox()
        Me.TxtAddr2 = New System.Windows.Forms.TextBox()
        Me.TxtAddr1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1NInvoice = New C1.Win.C1Input.C1NumericEdit()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.TxtWebSite = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtCompany = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ChkLabourDiscount = New System.Windows.Forms.CheckBox()
        Me.LblDefFleetLabCap = New System.Windows.Forms.Label()
        Me.C1NFleetLabRate = New C1.Win.C1Input.C1NumericEdit()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ChkOpenHours = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.C1NDecalDays = New C1.Win.C1Input.C1NumericEdit()
        Me.TxtComp2 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ChkOpenHelp = New System.Windows.Forms.CheckBox()
        Me.ChkShowDollarsWO = New System.Windows.Forms.CheckBox()
        Me.ChkPrCustIDOnInvoice = New System.Windows.Forms.CheckBox()
        Me.ChkSupplyLabour = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.C1NLabRate2 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.C1NLabRate3 = New C1.Win.C1Input.C1NumericEdit()
        Me.TxtPif_No = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtInvTextBold = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TxtInvHead = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        Me.ChkCC_ReqEmail = New System.Windows.Forms.CheckBox()
        CType(Me.C1NDueDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLabRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NIntRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NMaxSup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSupRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbFax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFleetLabRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NDecalDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLabRate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLabRate3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(0, 512)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1282, 2)
        Me.GroupBox5.TabIndex = 198
        Me.GroupBox5.TabStop = False
        '
        'ChkPartsDiscount
        '
        Me.ChkPartsDiscount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkPartsDiscount.Location = New System.Drawing.Point(428, 210)
        Me.ChkPartsDiscount.Name = "ChkPartsDiscount"
        Me.ChkPartsDiscount.Size = New System.Drawing.Size(226, 19)
        Me.ChkPartsDiscount.TabIndex = 14
        Me.ChkPartsDiscount.Tag = "PARTSDISCOUNT"
        Me.ChkPartsDiscount.Text = "Invoice - Apply Discount on Parts"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.Location = New System.Drawing.Point(959, 210)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(128, 18)
        Me.Label16.TabIndex = 195
        Me.Label16.Text = "Invoice Due Days:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NDueDays
        '
        Me.C1NDueDays.BackColor = System.Drawing.Color.White
        Me.C1NDueDays.DataType = GetType(Long)
        Me.C1NDueDays.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NDueDays.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.C1NDueDays.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NDueDays.Location = New System.Drawing.Point(1088, 210)
        Me.C1NDueDays.Name = "C1NDueDays"
        Me.C1NDueDays.Size = New System.Drawing.Size(116, 19)
        Me.C1NDueDays.TabIndex = 16
        Me.C1NDueDays.Tag = "DUEDAYS"
        Me.C1NDueDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NDueDays.Value = CType(0, Long)
        '
        'TxtLegalInv
        '
        Me.TxtLegalInv.BackColor = System.Drawing.Color.White
        Me.TxtLegalInv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLegalInv.Location = New System.Drawing.Point(136, 553)
        Me.TxtLegalInv.MaxLength = 1700
        Me.TxtLegalInv.Multiline = True
        Me.TxtLegalInv.Name = "TxtLegalInv"
        Me.TxtLegalInv.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtLegalInv.Size = New System.Drawing.Size(997, 157)
        Me.TxtLegalInv.TabIndex = 37
        Me.TxtLegalInv.Tag = "LEGALINV"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(3, 583)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(131, 52)
        Me.Label20.TabIndex = 186
        Me.Label20.Text = "Invoice Legal Text (Fine Print):"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 477)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1282, 2)
        Me.GroupBox3.TabIndex = 184
        Me.GroupBox3.TabStop = False
        '
        'ChkBalance
        '
        Me.ChkBalance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkBalance.Location = New System.Drawing.Point(125, 417)
        Me.ChkBalance.Name = "ChkBalance"
        Me.ChkBalance.Size = New System.Drawing.Size(351, 19)
        Me.ChkBalance.TabIndex = 28
        Me.ChkBalance.Tag = "CHKBALANCE"
        Me.ChkBalance.Text = "Print Total Outstanding balance by Customer on Invoice"
        '
        'ChkArCopy
        '
        Me.ChkArCopy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkArCopy.Location = New System.Drawing.Point(500, 392)
        Me.ChkArCopy.Name = "ChkArCopy"
        Me.ChkArCopy.Size = New System.Drawing.Size(314, 19)
        Me.ChkArCopy.TabIndex = 27
        Me.ChkArCopy.Tag = "ARCOPY"
        Me.ChkArCopy.Text = "Print Invoice - Default Check - Accounting Copy"
        '
        'ChkOffCopy
        '
        Me.ChkOffCopy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkOffCopy.Location = New System.Drawing.Point(125, 392)
        Me.ChkOffCopy.Name = "ChkOffCopy"
        Me.ChkOffCopy.Size = New System.Drawing.Size(280, 19)
        Me.ChkOffCopy.TabIndex = 26
        Me.ChkOffCopy.Tag = "OFFCOPY"
        Me.ChkOffCopy.Text = "Print Invoice - Default Check - OFFICE Copy"
        '
        'TxtTerms
        '
        Me.TxtTerms.BackColor = System.Drawing.Color.White
        Me.TxtTerms.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTerms.Location = New System.Drawing.Point(136, 526)
        Me.TxtTerms.MaxLength = 30
        Me.TxtTerms.Name = "TxtTerms"
        Me.TxtTerms.Size = New System.Drawing.Size(288, 21)
        Me.TxtTerms.TabIndex = 36
        Me.TxtTerms.Tag = "TERMS"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 526)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(131, 18)
        Me.Label7.TabIndex = 180
        Me.Label7.Text = "Invoice Terms Text:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLabDefRateCap
        '
        Me.LblLabDefRateCap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLabDefRateCap.Location = New System.Drawing.Point(51, 312)
        Me.LblLabDefRateCap.Name = "LblLabDefRateCap"
        Me.LblLabDefRateCap.Size = New System.Drawing.Size(189, 18)
        Me.LblLabDefRateCap.TabIndex = 178
        Me.LblLabDefRateCap.Text = "Default Regular Labour Rate $$:"
        Me.LblLabDefRateCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NLabRate
        '
        Me.C1NLabRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NLabRate.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NLabRate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLabRate.Location = New System.Drawing.Point(241, 312)
        Me.C1NLabRate.Name = "C1NLabRate"
        Me.C1NLabRate.Size = New System.Drawing.Size(142, 19)
        Me.C1NLabRate.TabIndex = 21
        Me.C1NLabRate.Tag = "LABRATE"
        Me.C1NLabRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NLabRate.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.C1NLabRate.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(605, 361)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(165, 18)
        Me.Label18.TabIndex = 176
        Me.Label18.Text = "Overdue Interest Rate %:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NIntRate
        '
        Me.C1NIntRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NIntRate.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NIntRate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NIntRate.Location = New System.Drawing.Point(771, 361)
        Me.C1NIntRate.Name = "C1NIntRate"
        Me.C1NIntRate.Size = New System.Drawing.Size(130, 19)
        Me.C1NIntRate.TabIndex = 25
        Me.C1NIntRate.Tag = "INTRATE"
        Me.C1NIntRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(527, 273)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(243, 18)
        Me.Label17.TabIndex = 174
        Me.Label17.Text = "Maximum Shop Supplies Amount ($$):"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NMaxSup
        '
        Me.C1NMaxSup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NMaxSup.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NMaxSup.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NMaxSup.Location = New System.Drawing.Point(771, 273)
        Me.C1NMaxSup.Name = "C1NMaxSup"
        Me.C1NMaxSup.Size = New System.Drawing.Size(157, 19)
        Me.C1NMaxSup.TabIndex = 20
        Me.C1NMaxSup.Tag = "MAXSUP"
        Me.C1NMaxSup.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NMaxSup.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.C1NMaxSup.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(628, 246)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(142, 18)
        Me.Label15.TabIndex = 172
        Me.Label15.Text = "Shop Supplies Rate %:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NSupRate
        '
        Me.C1NSupRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NSupRate.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NSupRate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSupRate.Location = New System.Drawing.Point(771, 246)
        Me.C1NSupRate.Name = "C1NSupRate"
        Me.C1NSupRate.Size = New System.Drawing.Size(130, 19)
        Me.C1NSupRate.TabIndex = 18
        Me.C1NSupRate.Tag = "SUPRATE"
        Me.C1NSupRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NSupRate.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 202)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1282, 2)
        Me.GroupBox2.TabIndex = 168
        Me.GroupBox2.TabStop = False
        '
        'TxtCountry
        '
        Me.TxtCountry.BackColor = System.Drawing.Color.White
        Me.TxtCountry.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCountry.Location = New System.Drawing.Point(984, 83)
        Me.TxtCountry.MaxLength = 25
        Me.TxtCountry.Name = "TxtCountry"
        Me.TxtCountry.Size = New System.Drawing.Size(210, 21)
        Me.TxtCountry.TabIndex = 7
        Me.TxtCountry.Tag = "COUNTRY"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(880, 83)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 18)
        Me.Label8.TabIndex = 167
        Me.Label8.Text = "Country:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkSupply
        '
        Me.ChkSupply.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkSupply.Location = New System.Drawing.Point(216, 248)
        Me.ChkSupply.Name = "ChkSupply"
        Me.ChkSupply.Size = New System.Drawing.Size(334, 19)
        Me.ChkSupply.TabIndex = 17
        Me.ChkSupply.Tag = "CHKSUPPLY"
        Me.ChkSupply.Text = "Charge Shop Supplies"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(50, 210)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(165, 18)
        Me.Label5.TabIndex = 162
        Me.Label5.Text = "Next Invoice Number:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEMail
        '
        Me.TxtEMail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEMail.Location = New System.Drawing.Point(216, 110)
        Me.TxtEMail.MaxLength = 40
        Me.TxtEMail.Name = "TxtEMail"
        Me.TxtEMail.Size = New System.Drawing.Size(454, 21)
        Me.TxtEMail.TabIndex = 10
        Me.TxtEMail.Tag = "EMAIL"
        '
        'TdbFax
        '
        Me.TdbFax.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbFax.DisplayFormat.EmptyAsNull = False
        Me.TdbFax.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbFax.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbFax.EmptyAsNull = True
        Me.TdbFax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbFax.Location = New System.Drawing.Point(984, 110)
        Me.TdbFax.Name = "TdbFax"
        Me.TdbFax.Size = New System.Drawing.Size(160, 19)
        Me.TdbFax.TabIndex = 8
        Me.TdbFax.Tag = "FAX"
        '
        'TdbPhone
        '
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.EmptyAsNull = False
        Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbPhone.EmptyAsNull = True
        Me.TdbPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbPhone.Location = New System.Drawing.Point(984, 135)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(160, 19)
        Me.TdbPhone.TabIndex = 9
        Me.TdbPhone.Tag = "PHONE"
        '
        'TxtPostalCode
        '
        Me.TxtPostalCode.BackColor = System.Drawing.Color.White
        Me.TxtPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPostalCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPostalCode.Location = New System.Drawing.Point(984, 57)
        Me.TxtPostalCode.MaxLength = 11
        Me.TxtPostalCode.Name = "TxtPostalCode"
        Me.TxtPostalCode.Size = New System.Drawing.Size(142, 21)
        Me.TxtPostalCode.TabIndex = 6
        Me.TxtPostalCode.Tag = "POSTALCODE"
        '
        'TxtProvince
        '
        Me.TxtProvince.BackColor = System.Drawing.Color.White
        Me.TxtProvince.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProvince.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProvince.Location = New System.Drawing.Point(984, 30)
        Me.TxtProvince.MaxLength = 2
        Me.TxtProvince.Name = "TxtProvince"
        Me.TxtProvince.Size = New System.Drawing.Size(63, 21)
        Me.TxtProvince.TabIndex = 5
        Me.TxtProvince.Tag = "PROVINCE"
        '
        'TxtCity
        '
        Me.TxtCity.BackColor = System.Drawing.Color.White
        Me.TxtCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCity.Location = New System.Drawing.Point(984, 3)
        Me.TxtCity.MaxLength = 20
        Me.TxtCity.Name = "TxtCity"
        Me.TxtCity.Size = New System.Drawing.Size(280, 21)
        Me.TxtCity.TabIndex = 4
        Me.TxtCity.Tag = "CITY"
        '
        'TxtAddr2
        '
        Me.TxtAddr2.BackColor = System.Drawing.Color.White
        Me.TxtAddr2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddr2.Location = New System.Drawing.Point(216, 83)
        Me.TxtAddr2.MaxLength = 40
        Me.TxtAddr2.Name = "TxtAddr2"
        Me.TxtAddr2.Size = New System.Drawing.Size(482, 21)
        Me.TxtAddr2.TabIndex = 3
        Me.TxtAddr2.Tag = "ADDR2"
        '
        'TxtAddr1
        '
        Me.TxtAddr1.BackColor = System.Drawing.Color.White
        Me.TxtAddr1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddr1.Location = New System.Drawing.Point(216, 57)
        Me.TxtAddr1.MaxLength = 40
        Me.TxtAddr1.Name = "TxtAddr1"
        Me.TxtAddr1.Size = New System.Drawing.Size(482, 21)
        Me.TxtAddr1.TabIndex = 2
        Me.TxtAddr1.Tag = "ADDR1"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(892, 110)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 18)
        Me.Label2.TabIndex = 151
        Me.Label2.Text = "FAX Number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NInvoice
        '
        Me.C1NInvoice.DataType = GetType(Long)
        Me.C1NInvoice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NInvoice.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.C1NInvoice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NInvoice.Location = New System.Drawing.Point(216, 210)
        Me.C1NInvoice.Name = "C1NInvoice"
        Me.C1NInvoice.Size = New System.Drawing.Size(140, 19)
        Me.C1NInvoice.TabIndex = 13
        Me.C1NInvoice.Tag = "INVOICE"
        Me.C1NInvoice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NInvoice.Value = CType(0, Long)
        Me.C1NInvoice.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(41, 110)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(174, 18)
        Me.Label14.TabIndex = 143
        Me.Label14.Text = "Company E-Mail Address:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(818, 135)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(165, 18)
        Me.Label9.TabIndex = 142
        Me.Label9.Text = "Telephone Number:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhone.Location = New System.Drawing.Point(818, 30)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(165, 18)
        Me.LblPhone.TabIndex = 131
        Me.LblPhone.Text = "Province/State:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(818, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(165, 18)
        Me.Label13.TabIndex = 137
        Me.Label13.Text = "City:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(1165, 620)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(80, 27)
        Me.BtnSave.TabIndex = 39
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(1165, 684)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(80, 27)
        Me.BtnCancel.TabIndex = 40
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'TxtWebSite
        '
        Me.TxtWebSite.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtWebSite.Location = New System.Drawing.Point(216, 135)
        Me.TxtWebSite.MaxLength = 50
        Me.TxtWebSite.Name = "TxtWebSite"
        Me.TxtWebSite.Size = New System.Drawing.Size(543, 21)
        Me.TxtWebSite.TabIndex = 11
        Me.TxtWebSite.Tag = "WEBSITE"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(818, 57)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(165, 18)
        Me.Label11.TabIndex = 134
        Me.Label11.Text = "Postal Code / ZIP Code:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(24, 135)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(191, 18)
        Me.Label10.TabIndex = 133
        Me.Label10.Text = "Company Web-Site Address:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(50, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(165, 18)
        Me.Label6.TabIndex = 130
        Me.Label6.Text = "Address Line 2:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(50, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(165, 18)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "Address Line 1:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCompany
        '
        Me.TxtCompany.BackColor = System.Drawing.Color.White
        Me.TxtCompany.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCompany.Location = New System.Drawing.Point(216, 3)
        Me.TxtCompany.MaxLength = 50
        Me.TxtCompany.Name = "TxtCompany"
        Me.TxtCompany.Size = New System.Drawing.Size(587, 21)
        Me.TxtCompany.TabIndex = 0
        Me.TxtCompany.Tag = "COMPANY"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 18)
        Me.Label1.TabIndex = 125
        Me.Label1.Text = "Company Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkLabourDiscount
        '
        Me.ChkLabourDiscount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkLabourDiscount.Location = New System.Drawing.Point(699, 210)
        Me.ChkLabourDiscount.Name = "ChkLabourDiscount"
        Me.ChkLabourDiscount.Size = New System.Drawing.Size(235, 19)
        Me.ChkLabourDiscount.TabIndex = 15
        Me.ChkLabourDiscount.Tag = "LABOURDISCOUNT"
        Me.ChkLabourDiscount.Text = "Invoice - Apply Discount on Labour"
        '
        'LblDefFleetLabCap
        '
        Me.LblDefFleetLabCap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDefFleetLabCap.Location = New System.Drawing.Point(581, 312)
        Me.LblDefFleetLabCap.Name = "LblDefFleetLabCap"
        Me.LblDefFleetLabCap.Size = New System.Drawing.Size(189, 18)
        Me.LblDefFleetLabCap.TabIndex = 201
        Me.LblDefFleetLabCap.Text = "Default Fleet Labour Rate $$:"
        Me.LblDefFleetLabCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NFleetLabRate
        '
        Me.C1NFleetLabRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NFleetLabRate.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NFleetLabRate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFleetLabRate.Location = New System.Drawing.Point(771, 312)
        Me.C1NFleetLabRate.Name = "C1NFleetLabRate"
        Me.C1NFleetLabRate.Size = New System.Drawing.Size(157, 19)
        Me.C1NFleetLabRate.TabIndex = 24
        Me.C1NFleetLabRate.Tag = "FLEETLABRATE"
        Me.C1NFleetLabRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFleetLabRate.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.C1NFleetLabRate.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'ChkOpenHours
        '
        Me.ChkOpenHours.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkOpenHours.Location = New System.Drawing.Point(500, 417)
        Me.ChkOpenHours.Name = "ChkOpenHours"
        Me.ChkOpenHours.Size = New System.Drawing.Size(431, 19)
        Me.ChkOpenHours.TabIndex = 29
        Me.ChkOpenHours.Tag = "OPENHOURS"
        Me.ChkOpenHours.Text = "Open Technicians Hours screen after each Invoice Labour line entry"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label25.Location = New System.Drawing.Point(10, 489)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(276, 18)
        Me.Label25.TabIndex = 205
        Me.Label25.Text = "List Units - # of Days before Decal Expiry:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NDecalDays
        '
        Me.C1NDecalDays.BackColor = System.Drawing.Color.White
        Me.C1NDecalDays.DataType = GetType(Long)
        Me.C1NDecalDays.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NDecalDays.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.C1NDecalDays.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NDecalDays.Location = New System.Drawing.Point(289, 489)
        Me.C1NDecalDays.Name = "C1NDecalDays"
        Me.C1NDecalDays.Size = New System.Drawing.Size(116, 19)
        Me.C1NDecalDays.TabIndex = 33
        Me.C1NDecalDays.Tag = "DECALDAYS"
        Me.C1NDecalDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NDecalDays.Value = CType(0, Long)
        '
        'TxtComp2
        '
        Me.TxtComp2.BackColor = System.Drawing.Color.White
        Me.TxtComp2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtComp2.Location = New System.Drawing.Point(216, 30)
        Me.TxtComp2.MaxLength = 50
        Me.TxtComp2.Name = "TxtComp2"
        Me.TxtComp2.Size = New System.Drawing.Size(587, 21)
        Me.TxtComp2.TabIndex = 1
        Me.TxtComp2.Tag = "1"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(50, 30)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(165, 18)
        Me.Label26.TabIndex = 207
        Me.Label26.Text = "Company Name Line 2:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkOpenHelp
        '
        Me.ChkOpenHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkOpenHelp.Location = New System.Drawing.Point(493, 489)
        Me.ChkOpenHelp.Name = "ChkOpenHelp"
        Me.ChkOpenHelp.Size = New System.Drawing.Size(314, 19)
        Me.ChkOpenHelp.TabIndex = 34
        Me.ChkOpenHelp.Tag = "OPENHELP"
        Me.ChkOpenHelp.Text = "Open - Startup window next time you log in"
        '
        'ChkShowDollarsWO
        '
        Me.ChkShowDollarsWO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkShowDollarsWO.Location = New System.Drawing.Point(125, 451)
        Me.ChkShowDollarsWO.Name = "ChkShowDollarsWO"
        Me.ChkShowDollarsWO.Size = New System.Drawing.Size(351, 19)
        Me.ChkShowDollarsWO.TabIndex = 30
        Me.ChkShowDollarsWO.Tag = "SHOWDOLLARSWO"
        Me.ChkShowDollarsWO.Text = "Show Amounts $$ on Work Order Screens"
        '
        'ChkPrCustIDOnInvoice
        '
        Me.ChkPrCustIDOnInvoice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkPrCustIDOnInvoice.Location = New System.Drawing.Point(500, 451)
        Me.ChkPrCustIDOnInvoice.Name = "ChkPrCustIDOnInvoice"
        Me.ChkPrCustIDOnInvoice.Size = New System.Drawing.Size(351, 19)
        Me.ChkPrCustIDOnInvoice.TabIndex = 31
        Me.ChkPrCustIDOnInvoice.Tag = "PRCUSTIDONINVOICE"
        Me.ChkPrCustIDOnInvoice.Text = "Print Customer Code on Invoice and Work Orders"
        '
        'ChkSupplyLabour
        '
        Me.ChkSupplyLabour.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkSupplyLabour.Location = New System.Drawing.Point(216, 275)
        Me.ChkSupplyLabour.Name = "ChkSupplyLabour"
        Me.ChkSupplyLabour.Size = New System.Drawing.Size(305, 19)
        Me.ChkSupplyLabour.TabIndex = 19
        Me.ChkSupplyLabour.Tag = "SUPPLYLABOUR"
        Me.ChkSupplyLabour.Text = "Charge Shop Supplies on Labour only"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 304)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1282, 2)
        Me.GroupBox1.TabIndex = 209
        Me.GroupBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(0, 237)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1282, 2)
        Me.GroupBox4.TabIndex = 210
        Me.GroupBox4.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Gray
        Me.GroupBox6.Location = New System.Drawing.Point(0, 384)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1282, 2)
        Me.GroupBox6.TabIndex = 211
        Me.GroupBox6.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(51, 337)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(189, 18)
        Me.Label3.TabIndex = 213
        Me.Label3.Text = "Default Labour Rate 2:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NLabRate2
        '
        Me.C1NLabRate2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NLabRate2.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NLabRate2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLabRate2.Location = New System.Drawing.Point(241, 337)
        Me.C1NLabRate2.Name = "C1NLabRate2"
        Me.C1NLabRate2.Size = New System.Drawing.Size(142, 19)
        Me.C1NLabRate2.TabIndex = 22
        Me.C1NLabRate2.Tag = "LABRATE2"
        Me.C1NLabRate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NLabRate2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.C1NLabRate2.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(51, 362)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(189, 18)
        Me.Label12.TabIndex = 215
        Me.Label12.Text = "Default Labour Rate 3:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NLabRate3
        '
        Me.C1NLabRate3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NLabRate3.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NLabRate3.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLabRate3.Location = New System.Drawing.Point(241, 362)
        Me.C1NLabRate3.Name = "C1NLabRate3"
        Me.C1NLabRate3.Size = New System.Drawing.Size(142, 19)
        Me.C1NLabRate3.TabIndex = 23
        Me.C1NLabRate3.Tag = "LABRATE"
        Me.C1NLabRate3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NLabRate3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.C1NLabRate3.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'TxtPif_No
        '
        Me.TxtPif_No.BackColor = System.Drawing.Color.White
        Me.TxtPif_No.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPif_No.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPif_No.Location = New System.Drawing.Point(984, 489)
        Me.TxtPif_No.MaxLength = 15
        Me.TxtPif_No.Name = "TxtPif_No"
        Me.TxtPif_No.Size = New System.Drawing.Size(210, 21)
        Me.TxtPif_No.TabIndex = 35
        Me.TxtPif_No.Tag = "COUNTRY"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(880, 489)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(103, 18)
        Me.Label19.TabIndex = 217
        Me.Label19.Text = "PIF License #:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtInvTextBold
        '
        Me.TxtInvTextBold.BackColor = System.Drawing.Color.White
        Me.TxtInvTextBold.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtInvTextBold.Location = New System.Drawing.Point(136, 716)
        Me.TxtInvTextBold.MaxLength = 200
        Me.TxtInvTextBold.Multiline = True
        Me.TxtInvTextBold.Name = "TxtInvTextBold"
        Me.TxtInvTextBold.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtInvTextBold.Size = New System.Drawing.Size(997, 42)
        Me.TxtInvTextBold.TabIndex = 38
        Me.TxtInvTextBold.Tag = "INVTEXTBOLD"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(3, 716)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(131, 44)
        Me.Label21.TabIndex = 219
        Me.Label21.Text = "Invoice Legal Text (BOLD Print):"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Gray
        Me.GroupBox7.Location = New System.Drawing.Point(0, 162)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(1282, 2)
        Me.GroupBox7.TabIndex = 220
        Me.GroupBox7.TabStop = False
        '
        'TxtInvHead
        '
        Me.TxtInvHead.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtInvHead.Location = New System.Drawing.Point(216, 170)
        Me.TxtInvHead.MaxLength = 100
        Me.TxtInvHead.Name = "TxtInvHead"
        Me.TxtInvHead.Size = New System.Drawing.Size(928, 21)
        Me.TxtInvHead.TabIndex = 12
        Me.TxtInvHead.Tag = "INVHEAD"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(6, 170)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(209, 18)
        Me.Label22.TabIndex = 222
        Me.Label22.Text = "Info to Print under Company Name:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkCC_ReqEmail
        '
        Me.ChkCC_ReqEmail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkCC_ReqEmail.Location = New System.Drawing.Point(867, 451)
        Me.ChkCC_ReqEmail.Name = "ChkCC_ReqEmail"
        Me.ChkCC_ReqEmail.Size = New System.Drawing.Size(397, 19)
        Me.ChkCC_ReqEmail.TabIndex = 32
        Me.ChkCC_ReqEmail.Tag = "CC_REGEMAIL"
        Me.ChkCC_ReqEmail.Text = "CC Copy of Email to sender ( Copy Email sent to Senders email)"
        '
        'SysValue
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1278, 768)
        Me.Controls.Add(Me.ChkCC_ReqEmail)
        Me.Controls.Add(Me.TxtInvHead)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.TxtInvTextBold)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TxtPif_No)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.C1NLabRate3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.C1NLabRate2)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ChkSupplyLabour)
        Me.Controls.Add(Me.ChkPrCustIDOnInvoice)
        Me.Controls.Add(Me.ChkShowDollarsWO)
        Me.Controls.Add(Me.ChkOpenHelp)
        Me.Controls.Add(Me.TxtComp2)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.C1NDecalDays)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.ChkOpenHours)
        Me.Controls.Add(Me.LblDefFleetLabCap)
        Me.Controls.Add(Me.C1NFleetLabRate)
        Me.Controls.Add(Me.ChkLabourDiscount)
        Me.Controls.Add(Me.TxtAddr1)
        Me.Controls.Add(Me.TdbFax)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtCountry)
        Me.Controls.Add(Me.TxtCompany)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtProvince)
        Me.Controls.Add(Me.ChkPartsDiscount)
        Me.Controls.Add(Me.TxtCity)
        Me.Controls.Add(Me.TxtEMail)
        Me.Controls.Add(Me.TxtAddr2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.TxtPostalCode)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.C1NMaxSup)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.C1NSupRate)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.TxtWebSite)
        Me.Controls.Add(Me.ChkSupply)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LblLabDefRateCap)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.C1NLabRate)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.C1NIntRate)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.C1NDueDays)
        Me.Controls.Add(Me.C1NInvoice)
        Me.Controls.Add(Me.TxtLegalInv)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.ChkArCopy)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ChkBalance)
        Me.Controls.Add(Me.TxtTerms)
        Me.Controls.Add(Me.ChkOffCopy)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SysValue"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "System Defaults"
        CType(Me.C1NDueDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLabRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NIntRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NMaxSup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSupRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbFax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFleetLabRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NDecalDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLabRate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLabRate3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
