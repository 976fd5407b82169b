<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkFleetCust As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ChkFleetPst As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFleetGST As System.Windows.Forms.CheckBox
    Friend WithEvents LblLaborFleetCap As System.Windows.Forms.Label
    Friend WithEvents C1NFleetLabRate As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblBalance As System.Windows.Forms.Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents LlEMail As System.Windows.Forms.LinkLabel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TxtEMail2 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TxtEMail3 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents C1DBDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents LblChg As System.Windows.Forms.Label
    Friend WithEvents C1CCellProvider As C1.Win.C1List.C1Combo
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LblLabourCap2 As System.Windows.Forms.Label
    Friend WithEvents C1NLabRate2 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblLabourCap3 As System.Windows.Forms.Label
    Friend WithEvents C1NLabRate3 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents C1DIns_Expiry As C1.Win.C1Input.C1DateEdit
    Friend WithEvents TxtIns_Policy As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TxtDot_No As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TxtReferredBy As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents CmbSetPrice As System.Windows.Forms.ComboBox
    Private components As System.ComponentModel.IContainer
    Friend WithEvents LblFax As System.Windows.Forms.Label
    Friend WithEvents TdbFax As C1.Win.C1Input.C1TextBox
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents TxtCountry As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtEMail As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtContact As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtProvince As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtCompany As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtCust_Id As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtComp2 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TdbCellNo As C1.Win.C1Input.C1TextBox
    Friend WithEvents TxtWebSite As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ChkPst As System.Windows.Forms.CheckBox
    Friend WithEvents TxtPstNo As System.Windows.Forms.TextBox
    Friend WithEvents LblPstNo As System.Windows.Forms.Label
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ChkActive As System.Windows.Forms.CheckBox
    Friend WithEvents LblLabourCap As System.Windows.Forms.Label
    Friend WithEvents C1NLabRate As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents C1NDueDays As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents TxtDlNum As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtDLProv As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents C1DDlExp As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents C1NCrLimit As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label22 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustEdit))
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.C1NCrLimit = New C1.Win.C1Input.C1NumericEdit()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.C1DDlExp = New C1.Win.C1Input.C1DateEdit()
        Me.TxtDLProv = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtDlNum = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.C1NDueDays = New C1.Win.C1Input.C1NumericEdit()
        Me.LblLabourCap = New System.Windows.Forms.Label()
        Me.C1NLabRate = New C1.Win.C1Input.C1NumericEdit()
        Me.ChkActive = New System.Windows.Forms.CheckBox()
        Me.TxtPstNo = New System.Windows.Forms.TextBox()
        Me.LblPstNo = New System.Windows.Forms.Label()
        Me.TxtWebSite = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TdbCellNo = New C1.Win.C1Input.C1TextBox()
        Me.TxtComp2 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ChkPst = New System.Windows.Forms.CheckBox()
        Me.LblFax = New System.Windows.Forms.Label()
        Me.TdbFax = New C1.Win.C1Input.C1TextBox()
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.TxtCountry = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtEMail = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtContact = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtPostalCode = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtProvince = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtCity = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtAddr2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtAddr1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtCompany = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCust_Id = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ChkFleetCust = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ChkFleetPst = New System.Windows.Forms.CheckBox()
        Me.ChkFleetGST = New System.Windows.Forms.CheckBox()
        Me.LblLaborFleetCap = New System.Windows.Forms.Label()
        Me.C1NFleetLabRate = New C1.Win.C1Input.C1NumericEdit()
        Me.LblBalance = New System.Windows.Forms.Label()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.LlEMail = New System.Windows.Forms.LinkLabel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxtEMail2 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtEMail3 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.C1DBDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.CmbSetPrice = New System.Windows.Forms.ComboBox()
        Me.LblChg = New System.Windows.Forms.Label()
        Me.C1CCellProvider = New C1.Win.C1List.C1Combo()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LblLabourCap2 = New System.Windows.Forms.Label()
        Me.C1NLabRate2 = New C1.Win.C1Input.C1NumericEdit()
        Me.LblLabourCap3 = New System.Windows.Forms.Label()
        Me.C1NLabRate3 = New C1.Win.C1Input.C1NumericEdit()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.C1DIns_Expiry = New C1.Win.C1Input.C1DateEdit()
        Me.TxtIns_Policy = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtDot_No = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TxtReferredBy = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        CType(Me.C1NCrLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DDlExp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NDueDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLabRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbCellNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbFax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFleetLabRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DBDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CCellProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLabRate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLabRate3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DIns_Expiry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(762, 734)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(228, 25)
        Me.Label22.TabIndex = 194
        Me.Label22.Text = "Press F8 to print this window"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.Location = New System.Drawing.Point(754, 38)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(135, 18)
        Me.Label21.TabIndex = 192
        Me.Label21.Text = "Credit Limit:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCrLimit
        '
        Me.C1NCrLimit.BackColor = System.Drawing.Color.White
        Me.C1NCrLimit.DataType = GetType(Double)
        Me.C1NCrLimit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCrLimit.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NCrLimit.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCrLimit.Location = New System.Drawing.Point(890, 38)
        Me.C1NCrLimit.Name = "C1NCrLimit"
        Me.C1NCrLimit.Size = New System.Drawing.Size(153, 19)
        Me.C1NCrLimit.TabIndex = 19
        Me.C1NCrLimit.Tag = "CRLIMIT"
        Me.C1NCrLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(636, 444)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(142, 18)
        Me.Label20.TabIndex = 190
        Me.Label20.Text = "D/L - Expiry Date:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DDlExp
        '
        Me.C1DDlExp.BackColor = System.Drawing.Color.White
        Me.C1DDlExp.Calendar.DayNameLength = 1
        Me.C1DDlExp.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DDlExp.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DDlExp.EmptyAsNull = True
        Me.C1DDlExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DDlExp.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DDlExp.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DDlExp.Location = New System.Drawing.Point(779, 444)
        Me.C1DDlExp.Name = "C1DDlExp"
        Me.C1DDlExp.Size = New System.Drawing.Size(132, 18)
        Me.C1DDlExp.TabIndex = 29
        Me.C1DDlExp.Tag = "DLEXP"
        '
        'TxtDLProv
        '
        Me.TxtDLProv.BackColor = System.Drawing.Color.White
        Me.TxtDLProv.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDLProv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDLProv.Location = New System.Drawing.Point(549, 444)
        Me.TxtDLProv.MaxLength = 2
        Me.TxtDLProv.Name = "TxtDLProv"
        Me.TxtDLProv.Size = New System.Drawing.Size(47, 21)
        Me.TxtDLProv.TabIndex = 28
        Me.TxtDLProv.Tag = "DLPROV"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(381, 444)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(165, 18)
        Me.Label18.TabIndex = 188
        Me.Label18.Text = "D/L - Province / State:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDlNum
        '
        Me.TxtDlNum.BackColor = System.Drawing.Color.White
        Me.TxtDlNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDlNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDlNum.Location = New System.Drawing.Point(212, 444)
        Me.TxtDlNum.MaxLength = 15
        Me.TxtDlNum.Name = "TxtDlNum"
        Me.TxtDlNum.Size = New System.Drawing.Size(162, 21)
        Me.TxtDlNum.TabIndex = 27
        Me.TxtDlNum.Tag = "DLNUM"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(45, 444)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(165, 18)
        Me.Label17.TabIndex = 186
        Me.Label17.Text = "Drivers Licence #:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(754, 62)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(135, 18)
        Me.Label15.TabIndex = 184
        Me.Label15.Text = "Invoice Due Days:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NDueDays
        '
        Me.C1NDueDays.BackColor = System.Drawing.Color.White
        Me.C1NDueDays.DataType = GetType(Long)
        Me.C1NDueDays.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NDueDays.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.C1NDueDays.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NDueDays.Location = New System.Drawing.Point(890, 62)
        Me.C1NDueDays.Name = "C1NDueDays"
        Me.C1NDueDays.Size = New System.Drawing.Size(119, 19)
        Me.C1NDueDays.TabIndex = 20
        Me.C1NDueDays.Tag = "LABRATE"
        Me.C1NDueDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblLabourCap
        '
        Me.LblLabourCap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblLabourCap.Location = New System.Drawing.Point(33, 407)
        Me.LblLabourCap.Name = "LblLabourCap"
        Me.LblLabourCap.Size = New System.Drawing.Size(196, 18)
        Me.LblLabourCap.TabIndex = 182
        Me.LblLabourCap.Text = "Regular Labour Rate (Per/Hour):"
        Me.LblLabourCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NLabRate
        '
        Me.C1NLabRate.BackColor = System.Drawing.Color.White
        Me.C1NLabRate.DataType = GetType(Double)
        Me.C1NLabRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NLabRate.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NLabRate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLabRate.Location = New System.Drawing.Point(230, 407)
        Me.C1NLabRate.Name = "C1NLabRate"
        Me.C1NLabRate.Size = New System.Drawing.Size(120, 19)
        Me.C1NLabRate.TabIndex = 24
        Me.C1NLabRate.Tag = "LABRATE"
        Me.C1NLabRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkActive
        '
        Me.ChkActive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkActive.Location = New System.Drawing.Point(890, 14)
        Me.ChkActive.Name = "ChkActive"
        Me.ChkActive.Size = New System.Drawing.Size(180, 18)
        Me.ChkActive.TabIndex = 18
        Me.ChkActive.Tag = "ACTIVE"
        Me.ChkActive.Text = "Active Customer"
        '
        'TxtPstNo
        '
        Me.TxtPstNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPstNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPstNo.Location = New System.Drawing.Point(551, 381)
        Me.TxtPstNo.MaxLength = 15
        Me.TxtPstNo.Name = "TxtPstNo"
        Me.TxtPstNo.Size = New System.Drawing.Size(160, 21)
        Me.TxtPstNo.TabIndex = 23
        Me.TxtPstNo.Tag = "PSTNO"
        '
        'LblPstNo
        '
        Me.LblPstNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstNo.Location = New System.Drawing.Point(384, 381)
        Me.LblPstNo.Name = "LblPstNo"
        Me.LblPstNo.Size = New System.Drawing.Size(166, 18)
        Me.LblPstNo.TabIndex = 158
        Me.LblPstNo.Text = "PST #:"
        Me.LblPstNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtWebSite
        '
        Me.TxtWebSite.BackColor = System.Drawing.Color.White
        Me.TxtWebSite.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtWebSite.Location = New System.Drawing.Point(169, 345)
        Me.TxtWebSite.MaxLength = 80
        Me.TxtWebSite.Name = "TxtWebSite"
        Me.TxtWebSite.Size = New System.Drawing.Size(607, 21)
        Me.TxtWebSite.TabIndex = 17
        Me.TxtWebSite.Tag = "WEBSITE"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 345)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(160, 18)
        Me.Label19.TabIndex = 156
        Me.Label19.Text = "Web-Site Address:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 212)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 18)
        Me.Label8.TabIndex = 154
        Me.Label8.Text = "Cellular #:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbCellNo
        '
        Me.TdbCellNo.BackColor = System.Drawing.Color.White
        Me.TdbCellNo.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbCellNo.DisplayFormat.EmptyAsNull = False
        Me.TdbCellNo.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbCellNo.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbCellNo.EmptyAsNull = True
        Me.TdbCellNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbCellNo.Label = Me.Label8
        Me.TdbCellNo.Location = New System.Drawing.Point(169, 212)
        Me.TdbCellNo.Name = "TdbCellNo"
        Me.TdbCellNo.Size = New System.Drawing.Size(160, 19)
        Me.TdbCellNo.TabIndex = 11
        Me.TdbCellNo.Tag = "CELLNO"
        '
        'TxtComp2
        '
        Me.TxtComp2.BackColor = System.Drawing.Color.White
        Me.TxtComp2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtComp2.Location = New System.Drawing.Point(169, 61)
        Me.TxtComp2.MaxLength = 50
        Me.TxtComp2.Name = "TxtComp2"
        Me.TxtComp2.Size = New System.Drawing.Size(541, 21)
        Me.TxtComp2.TabIndex = 2
        Me.TxtComp2.Tag = "COMP2"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 61)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(160, 18)
        Me.Label16.TabIndex = 152
        Me.Label16.Text = "Customer Name Line 2:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkPst
        '
        Me.ChkPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkPst.Location = New System.Drawing.Point(230, 383)
        Me.ChkPst.Name = "ChkPst"
        Me.ChkPst.Size = New System.Drawing.Size(216, 18)
        Me.ChkPst.TabIndex = 22
        Me.ChkPst.Tag = "CHGPST"
        Me.ChkPst.Text = "Charge PST"
        '
        'LblFax
        '
        Me.LblFax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFax.Location = New System.Drawing.Point(375, 187)
        Me.LblFax.Name = "LblFax"
        Me.LblFax.Size = New System.Drawing.Size(80, 18)
        Me.LblFax.TabIndex = 132
        Me.LblFax.Text = "FAX:"
        Me.LblFax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbFax
        '
        Me.TdbFax.BackColor = System.Drawing.Color.White
        Me.TdbFax.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbFax.DisplayFormat.EmptyAsNull = False
        Me.TdbFax.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbFax.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbFax.EmptyAsNull = True
        Me.TdbFax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbFax.Label = Me.LblFax
        Me.TdbFax.Location = New System.Drawing.Point(456, 187)
        Me.TdbFax.Name = "TdbFax"
        Me.TdbFax.Size = New System.Drawing.Size(159, 19)
        Me.TdbFax.TabIndex = 10
        Me.TdbFax.Tag = "FAX"
        '
        'TdbPhone
        '
        Me.TdbPhone.BackColor = System.Drawing.Color.White
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.EmptyAsNull = False
        Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbPhone.EditFormat.EmptyAsNull = False
        Me.TdbPhone.EditFormat.Inherit = CType(462, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbPhone.EmptyAsNull = True
        Me.TdbPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbPhone.Label = Me.LblPhone
        Me.TdbPhone.Location = New System.Drawing.Point(169, 187)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(162, 19)
        Me.TdbPhone.TabIndex = 9
        Me.TdbPhone.Tag = "PHONE"
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhone.Location = New System.Drawing.Point(8, 187)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(160, 18)
        Me.LblPhone.TabIndex = 131
        Me.LblPhone.Text = "Telephone #:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCountry
        '
        Me.TxtCountry.BackColor = System.Drawing.Color.White
        Me.TxtCountry.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCountry.Location = New System.Drawing.Point(662, 160)
        Me.TxtCountry.MaxLength = 25
        Me.TxtCountry.Name = "TxtCountry"
        Me.TxtCountry.Size = New System.Drawing.Size(250, 21)
        Me.TxtCountry.TabIndex = 8
        Me.TxtCountry.Tag = "COUNTRY"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(549, 160)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(112, 18)
        Me.Label13.TabIndex = 137
        Me.Label13.Text = "Country:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNotes
        '
        Me.TxtNotes.BackColor = System.Drawing.Color.White
        Me.TxtNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNotes.Location = New System.Drawing.Point(212, 625)
        Me.TxtNotes.MaxLength = 200
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.Size = New System.Drawing.Size(700, 59)
        Me.TxtNotes.TabIndex = 38
        Me.TxtNotes.Tag = "NOTES"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(44, 641)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(167, 18)
        Me.Label12.TabIndex = 136
        Me.Label12.Text = "Notes:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(403, 734)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 40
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
        Me.BtnCancel.Location = New System.Drawing.Point(586, 734)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 41
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 718)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1123, 2)
        Me.GroupBox1.TabIndex = 135
        Me.GroupBox1.TabStop = False
        '
        'TxtEMail
        '
        Me.TxtEMail.BackColor = System.Drawing.Color.White
        Me.TxtEMail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEMail.Location = New System.Drawing.Point(169, 264)
        Me.TxtEMail.MaxLength = 60
        Me.TxtEMail.Name = "TxtEMail"
        Me.TxtEMail.Size = New System.Drawing.Size(493, 21)
        Me.TxtEMail.TabIndex = 14
        Me.TxtEMail.Tag = "EMAIL"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 264)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(160, 18)
        Me.Label11.TabIndex = 134
        Me.Label11.Text = "E-Mail Address:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtContact
        '
        Me.TxtContact.BackColor = System.Drawing.Color.White
        Me.TxtContact.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtContact.Location = New System.Drawing.Point(169, 237)
        Me.TxtContact.MaxLength = 30
        Me.TxtContact.Name = "TxtContact"
        Me.TxtContact.Size = New System.Drawing.Size(326, 21)
        Me.TxtContact.TabIndex = 13
        Me.TxtContact.Tag = "CONTACT"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 237)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(160, 18)
        Me.Label10.TabIndex = 133
        Me.Label10.Text = "Contact:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPostalCode
        '
        Me.TxtPostalCode.BackColor = System.Drawing.Color.White
        Me.TxtPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPostalCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPostalCode.Location = New System.Drawing.Point(394, 160)
        Me.TxtPostalCode.MaxLength = 11
        Me.TxtPostalCode.Name = "TxtPostalCode"
        Me.TxtPostalCode.Size = New System.Drawing.Size(143, 21)
        Me.TxtPostalCode.TabIndex = 7
        Me.TxtPostalCode.Tag = "POSTALCODE"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(227, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(166, 18)
        Me.Label7.TabIndex = 124
        Me.Label7.Text = "Postal /Zip Code:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtProvince
        '
        Me.TxtProvince.BackColor = System.Drawing.Color.White
        Me.TxtProvince.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProvince.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProvince.Location = New System.Drawing.Point(169, 160)
        Me.TxtProvince.MaxLength = 2
        Me.TxtProvince.Name = "TxtProvince"
        Me.TxtProvince.Size = New System.Drawing.Size(47, 21)
        Me.TxtProvince.TabIndex = 6
        Me.TxtProvince.Tag = "PROVINCE"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 18)
        Me.Label6.TabIndex = 130
        Me.Label6.Text = "Province / State:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCity
        '
        Me.TxtCity.BackColor = System.Drawing.Color.White
        Me.TxtCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCity.Location = New System.Drawing.Point(169, 136)
        Me.TxtCity.MaxLength = 25
        Me.TxtCity.Name = "TxtCity"
        Me.TxtCity.Size = New System.Drawing.Size(259, 21)
        Me.TxtCity.TabIndex = 5
        Me.TxtCity.Tag = "CITY"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 18)
        Me.Label5.TabIndex = 129
        Me.Label5.Text = "City:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtAddr2
        '
        Me.TxtAddr2.BackColor = System.Drawing.Color.White
        Me.TxtAddr2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddr2.Location = New System.Drawing.Point(169, 112)
        Me.TxtAddr2.MaxLength = 40
        Me.TxtAddr2.Name = "TxtAddr2"
        Me.TxtAddr2.Size = New System.Drawing.Size(402, 21)
        Me.TxtAddr2.TabIndex = 4
        Me.TxtAddr2.Tag = "ADDR2"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 18)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "Address Line 2:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtAddr1
        '
        Me.TxtAddr1.BackColor = System.Drawing.Color.White
        Me.TxtAddr1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddr1.Location = New System.Drawing.Point(169, 88)
        Me.TxtAddr1.MaxLength = 40
        Me.TxtAddr1.Name = "TxtAddr1"
        Me.TxtAddr1.Size = New System.Drawing.Size(402, 21)
        Me.TxtAddr1.TabIndex = 3
        Me.TxtAddr1.Tag = "ADDR1"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 18)
        Me.Label3.TabIndex = 127
        Me.Label3.Text = "Address Line 1:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCompany
        '
        Me.TxtCompany.BackColor = System.Drawing.Color.White
        Me.TxtCompany.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCompany.Location = New System.Drawing.Point(169, 36)
        Me.TxtCompany.MaxLength = 50
        Me.TxtCompany.Name = "TxtCompany"
        Me.TxtCompany.Size = New System.Drawing.Size(541, 21)
        Me.TxtCompany.TabIndex = 1
        Me.TxtCompany.Tag = "COMPANY"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 18)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Customer Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCust_Id
        '
        Me.TxtCust_Id.BackColor = System.Drawing.Color.White
        Me.TxtCust_Id.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCust_Id.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCust_Id.Location = New System.Drawing.Point(169, 12)
        Me.TxtCust_Id.MaxLength = 20
        Me.TxtCust_Id.Name = "TxtCust_Id"
        Me.TxtCust_Id.Size = New System.Drawing.Size(222, 21)
        Me.TxtCust_Id.TabIndex = 0
        Me.TxtCust_Id.Tag = "CUST_ID"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 18)
        Me.Label1.TabIndex = 125
        Me.Label1.Text = "Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 375)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1123, 2)
        Me.GroupBox2.TabIndex = 195
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 434)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1123, 2)
        Me.GroupBox3.TabIndex = 196
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(0, 495)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1123, 2)
        Me.GroupBox4.TabIndex = 197
        Me.GroupBox4.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(0, 615)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1123, 2)
        Me.GroupBox5.TabIndex = 198
        Me.GroupBox5.TabStop = False
        '
        'ChkFleetCust
        '
        Me.ChkFleetCust.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFleetCust.Location = New System.Drawing.Point(212, 559)
        Me.ChkFleetCust.Name = "ChkFleetCust"
        Me.ChkFleetCust.Size = New System.Drawing.Size(180, 18)
        Me.ChkFleetCust.TabIndex = 34
        Me.ChkFleetCust.Tag = "FLEETCUST"
        Me.ChkFleetCust.Text = "Fleet Customer"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Silver
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(371, 537)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(243, 19)
        Me.Label9.TabIndex = 200
        Me.Label9.Text = "Applies if Fleet Customer"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChkFleetPst
        '
        Me.ChkFleetPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFleetPst.Location = New System.Drawing.Point(405, 559)
        Me.ChkFleetPst.Name = "ChkFleetPst"
        Me.ChkFleetPst.Size = New System.Drawing.Size(258, 18)
        Me.ChkFleetPst.TabIndex = 35
        Me.ChkFleetPst.Tag = "FLEETPST"
        Me.ChkFleetPst.Text = "Fleet - Charge PST"
        '
        'ChkFleetGST
        '
        Me.ChkFleetGST.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFleetGST.Location = New System.Drawing.Point(682, 559)
        Me.ChkFleetGST.Name = "ChkFleetGST"
        Me.ChkFleetGST.Size = New System.Drawing.Size(228, 18)
        Me.ChkFleetGST.TabIndex = 36
        Me.ChkFleetGST.Tag = "FLEETGST"
        Me.ChkFleetGST.Text = "Fleet - Charge GST"
        '
        'LblLaborFleetCap
        '
        Me.LblLaborFleetCap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblLaborFleetCap.Location = New System.Drawing.Point(12, 583)
        Me.LblLaborFleetCap.Name = "LblLaborFleetCap"
        Me.LblLaborFleetCap.Size = New System.Drawing.Size(200, 18)
        Me.LblLaborFleetCap.TabIndex = 204
        Me.LblLaborFleetCap.Text = "Fleet Labour Rate (Per/Hour):"
        Me.LblLaborFleetCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NFleetLabRate
        '
        Me.C1NFleetLabRate.BackColor = System.Drawing.Color.White
        Me.C1NFleetLabRate.DataType = GetType(Double)
        Me.C1NFleetLabRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NFleetLabRate.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NFleetLabRate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFleetLabRate.Location = New System.Drawing.Point(212, 583)
        Me.C1NFleetLabRate.Name = "C1NFleetLabRate"
        Me.C1NFleetLabRate.Size = New System.Drawing.Size(120, 19)
        Me.C1NFleetLabRate.TabIndex = 37
        Me.C1NFleetLabRate.Tag = "FLEETLABRATE"
        Me.C1NFleetLabRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblBalance
        '
        Me.LblBalance.Location = New System.Drawing.Point(487, 13)
        Me.LblBalance.Name = "LblBalance"
        Me.LblBalance.Size = New System.Drawing.Size(398, 17)
        Me.LblBalance.TabIndex = 205
        Me.LblBalance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LlEMail
        '
        Me.LlEMail.Location = New System.Drawing.Point(503, 237)
        Me.LlEMail.Name = "LlEMail"
        Me.LlEMail.Size = New System.Drawing.Size(395, 18)
        Me.LlEMail.TabIndex = 206
        Me.LlEMail.TabStop = True
        Me.LlEMail.Text = "E-Mail"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(8, 291)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(160, 18)
        Me.Label24.TabIndex = 208
        Me.Label24.Text = "E-Mail Address (2):"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEMail2
        '
        Me.TxtEMail2.BackColor = System.Drawing.Color.White
        Me.TxtEMail2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEMail2.Location = New System.Drawing.Point(169, 291)
        Me.TxtEMail2.MaxLength = 60
        Me.TxtEMail2.Name = "TxtEMail2"
        Me.TxtEMail2.Size = New System.Drawing.Size(493, 21)
        Me.TxtEMail2.TabIndex = 15
        Me.TxtEMail2.Tag = "EMAIL2"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(8, 318)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(160, 18)
        Me.Label25.TabIndex = 210
        Me.Label25.Text = "E-Mail Address (3):"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEMail3
        '
        Me.TxtEMail3.BackColor = System.Drawing.Color.White
        Me.TxtEMail3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEMail3.Location = New System.Drawing.Point(169, 318)
        Me.TxtEMail3.MaxLength = 60
        Me.TxtEMail3.Name = "TxtEMail3"
        Me.TxtEMail3.Size = New System.Drawing.Size(493, 21)
        Me.TxtEMail3.TabIndex = 16
        Me.TxtEMail3.Tag = "EMAIL3"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(69, 469)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(142, 18)
        Me.Label26.TabIndex = 212
        Me.Label26.Text = "Birth Date:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DBDate
        '
        Me.C1DBDate.BackColor = System.Drawing.Color.White
        Me.C1DBDate.Calendar.DayNameLength = 1
        Me.C1DBDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DBDate.Calendar.MinDate = Date.MinValue
        Me.C1DBDate.EmptyAsNull = True
        Me.C1DBDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DBDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DBDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DBDate.Location = New System.Drawing.Point(212, 469)
        Me.C1DBDate.Name = "C1DBDate"
        Me.C1DBDate.Size = New System.Drawing.Size(141, 18)
        Me.C1DBDate.TabIndex = 30
        Me.C1DBDate.Tag = "BDATE"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label27.Location = New System.Drawing.Point(754, 88)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(135, 18)
        Me.Label27.TabIndex = 214
        Me.Label27.Text = "Parts Price Option:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbSetPrice
        '
        Me.CmbSetPrice.BackColor = System.Drawing.Color.White
        Me.CmbSetPrice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSetPrice.Items.AddRange(New Object() {"PRICE 1", "PRICE 2", "PRICE 3", "FLEET"})
        Me.CmbSetPrice.Location = New System.Drawing.Point(890, 86)
        Me.CmbSetPrice.Name = "CmbSetPrice"
        Me.CmbSetPrice.Size = New System.Drawing.Size(163, 23)
        Me.CmbSetPrice.TabIndex = 21
        '
        'LblChg
        '
        Me.LblChg.BackColor = System.Drawing.Color.Silver
        Me.LblChg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblChg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblChg.ForeColor = System.Drawing.Color.Navy
        Me.LblChg.Location = New System.Drawing.Point(736, 291)
        Me.LblChg.Name = "LblChg"
        Me.LblChg.Size = New System.Drawing.Size(370, 19)
        Me.LblChg.TabIndex = 410
        Me.LblChg.Text = "Updated by:"
        Me.LblChg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'C1CCellProvider
        '
        Me.C1CCellProvider.Caption = ""
        Me.C1CCellProvider.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.C1CCellProvider.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.C1CCellProvider.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.C1CCellProvider.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.C1CCellProvider.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1CCellProvider.Images.Add(CType(resources.GetObject("C1CCellProvider.Images"), System.Drawing.Image))
        Me.C1CCellProvider.Location = New System.Drawing.Point(456, 212)
        Me.C1CCellProvider.MatchEntryTimeout = CType(2000, Long)
        Me.C1CCellProvider.MaxDropDownItems = CType(5, Short)
        Me.C1CCellProvider.MaxLength = 32767
        Me.C1CCellProvider.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1CCellProvider.Name = "C1CCellProvider"
        Me.C1CCellProvider.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1CCellProvider.Size = New System.Drawing.Size(251, 21)
        Me.C1CCellProvider.TabIndex = 12
        Me.C1CCellProvider.PropBag = resources.GetString("C1CCellProvider.PropBag")
        '
        'Label28
        '
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label28.Location = New System.Drawing.Point(736, 194)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(295, 39)
        Me.Label28.TabIndex = 412
        Me.Label28.Text = "Cellular number + Cellular Provider Required to send SMS messages (Text messages)"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(336, 212)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(119, 18)
        Me.Label14.TabIndex = 411
        Me.Label14.Text = "Cellular Provider:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLabourCap2
        '
        Me.LblLabourCap2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblLabourCap2.Location = New System.Drawing.Point(354, 407)
        Me.LblLabourCap2.Name = "LblLabourCap2"
        Me.LblLabourCap2.Size = New System.Drawing.Size(196, 18)
        Me.LblLabourCap2.TabIndex = 414
        Me.LblLabourCap2.Text = "2nd Labour Rate (Per/Hour):"
        Me.LblLabourCap2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NLabRate2
        '
        Me.C1NLabRate2.BackColor = System.Drawing.Color.White
        Me.C1NLabRate2.DataType = GetType(Double)
        Me.C1NLabRate2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NLabRate2.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NLabRate2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLabRate2.Location = New System.Drawing.Point(551, 407)
        Me.C1NLabRate2.Name = "C1NLabRate2"
        Me.C1NLabRate2.Size = New System.Drawing.Size(120, 19)
        Me.C1NLabRate2.TabIndex = 25
        Me.C1NLabRate2.Tag = "LABRATE2"
        Me.C1NLabRate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblLabourCap3
        '
        Me.LblLabourCap3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblLabourCap3.Location = New System.Drawing.Point(693, 407)
        Me.LblLabourCap3.Name = "LblLabourCap3"
        Me.LblLabourCap3.Size = New System.Drawing.Size(196, 18)
        Me.LblLabourCap3.TabIndex = 416
        Me.LblLabourCap3.Text = "3rd Labour Rate (Per/Hour):"
        Me.LblLabourCap3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NLabRate3
        '
        Me.C1NLabRate3.BackColor = System.Drawing.Color.White
        Me.C1NLabRate3.DataType = GetType(Double)
        Me.C1NLabRate3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NLabRate3.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NLabRate3.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLabRate3.Location = New System.Drawing.Point(890, 407)
        Me.C1NLabRate3.Name = "C1NLabRate3"
        Me.C1NLabRate3.Size = New System.Drawing.Size(120, 19)
        Me.C1NLabRate3.TabIndex = 26
        Me.C1NLabRate3.Tag = "LABRATE3"
        Me.C1NLabRate3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Gray
        Me.GroupBox6.Location = New System.Drawing.Point(0, 532)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1123, 2)
        Me.GroupBox6.TabIndex = 417
        Me.GroupBox6.TabStop = False
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(437, 503)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(213, 18)
        Me.Label30.TabIndex = 419
        Me.Label30.Text = "Vehicle Insurance Expiry Date:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DIns_Expiry
        '
        Me.C1DIns_Expiry.BackColor = System.Drawing.Color.White
        Me.C1DIns_Expiry.Calendar.DayNameLength = 1
        Me.C1DIns_Expiry.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DIns_Expiry.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DIns_Expiry.EmptyAsNull = True
        Me.C1DIns_Expiry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DIns_Expiry.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DIns_Expiry.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DIns_Expiry.Location = New System.Drawing.Point(651, 503)
        Me.C1DIns_Expiry.Name = "C1DIns_Expiry"
        Me.C1DIns_Expiry.Size = New System.Drawing.Size(141, 18)
        Me.C1DIns_Expiry.TabIndex = 32
        Me.C1DIns_Expiry.Tag = "INS_EXPIRY"
        '
        'TxtIns_Policy
        '
        Me.TxtIns_Policy.BackColor = System.Drawing.Color.White
        Me.TxtIns_Policy.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtIns_Policy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIns_Policy.Location = New System.Drawing.Point(212, 503)
        Me.TxtIns_Policy.MaxLength = 20
        Me.TxtIns_Policy.Name = "TxtIns_Policy"
        Me.TxtIns_Policy.Size = New System.Drawing.Size(218, 21)
        Me.TxtIns_Policy.TabIndex = 31
        Me.TxtIns_Policy.Tag = "INS_POLICY"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(45, 503)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(165, 18)
        Me.Label31.TabIndex = 421
        Me.Label31.Text = "Vehicle Insurance Policy #:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDot_No
        '
        Me.TxtDot_No.BackColor = System.Drawing.Color.White
        Me.TxtDot_No.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDot_No.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDot_No.Location = New System.Drawing.Point(929, 503)
        Me.TxtDot_No.MaxLength = 15
        Me.TxtDot_No.Name = "TxtDot_No"
        Me.TxtDot_No.Size = New System.Drawing.Size(179, 21)
        Me.TxtDot_No.TabIndex = 33
        Me.TxtDot_No.Tag = "DOT_NO"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(846, 503)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(81, 18)
        Me.Label32.TabIndex = 423
        Me.Label32.Text = "DOT #:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtReferredBy
        '
        Me.TxtReferredBy.BackColor = System.Drawing.Color.White
        Me.TxtReferredBy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtReferredBy.Location = New System.Drawing.Point(212, 690)
        Me.TxtReferredBy.MaxLength = 30
        Me.TxtReferredBy.Name = "TxtReferredBy"
        Me.TxtReferredBy.Size = New System.Drawing.Size(326, 21)
        Me.TxtReferredBy.TabIndex = 39
        Me.TxtReferredBy.Tag = "REFERREDBY"
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(44, 690)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(167, 18)
        Me.Label33.TabIndex = 425
        Me.Label33.Text = "Referred By:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'CustEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1120, 773)
        Me.Controls.Add(Me.TxtReferredBy)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.TxtDot_No)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.TxtIns_Policy)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.C1DIns_Expiry)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.LblLabourCap3)
        Me.Controls.Add(Me.C1NLabRate3)
        Me.Controls.Add(Me.LblLabourCap2)
        Me.Controls.Add(Me.C1NLabRate2)
        Me.Controls.Add(Me.C1CCellProvider)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.LblChg)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.CmbSetPrice)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.C1DBDate)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.TxtEMail3)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.TxtEMail2)
        Me.Controls.Add(Me.LlEMail)
        Me.Controls.Add(Me.LblBalance)
        Me.Controls.Add(Me.LblLaborFleetCap)
        Me.Controls.Add(Me.C1NFleetLabRate)
        Me.Controls.Add(Me.ChkFleetGST)
        Me.Controls.Add(Me.ChkFleetPst)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ChkFleetCust)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.C1NCrLimit)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TdbCellNo)
        Me.Controls.Add(Me.TxtCust_Id)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.C1DDlExp)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtDLProv)
        Me.Controls.Add(Me.TxtCompany)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TxtDlNum)
        Me.Controls.Add(Me.TxtComp2)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TxtAddr1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.C1NDueDays)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblLabourCap)
        Me.Controls.Add(Me.TxtAddr2)
        Me.Controls.Add(Me.C1NLabRate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ChkActive)
        Me.Controls.Add(Me.TxtCity)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtPstNo)
        Me.Controls.Add(Me.TxtProvince)
        Me.Controls.Add(Me.LblPstNo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtPostalCode)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ChkPst)
        Me.Controls.Add(Me.TxtEMail)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.TxtWebSite)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.TxtCountry)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.TxtContact)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TdbFax)
        Me.Controls.Add(Me.LblFax)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CustEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer Information"
        CType(Me.C1NCrLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DDlExp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NDueDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLabRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbCellNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbFax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFleetLabRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DBDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CCellProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLabRate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLabRate3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DIns_Expiry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
