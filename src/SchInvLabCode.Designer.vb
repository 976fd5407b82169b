Imports C1.Win.C1Input

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SchInvLabCode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SchInvLabCode))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.BtnBoth = New System.Windows.Forms.Button
        Me.BtnViewLabour = New System.Windows.Forms.Button
        Me.BtnViewParts = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.TxtClaimNo = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TxtVeh_Id = New System.Windows.Forms.TextBox
        Me.BtnExit = New System.Windows.Forms.Button
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.BtnSelect = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtnSearch = New System.Windows.Forms.Button
        Me.TxtSchName = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtSchId = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.LblPhone = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox
        Me.TxtSixId = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtRegNo = New System.Windows.Forms.TextBox
        Me.C1DFromDate = New C1.Win.C1Input.C1DateEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.C1DToDate = New C1.Win.C1Input.C1DateEdit
        Me.TxtUnitNo = New System.Windows.Forms.TextBox
        Me.TxtPlateNo = New System.Windows.Forms.TextBox
        Me.LblLabCodeCap = New System.Windows.Forms.Label
        Me.TxtLabNo = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LblLabCode = New System.Windows.Forms.Label
        Me.DbGInv = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.Label14 = New System.Windows.Forms.Label
        Me.TxtEngineSerial = New System.Windows.Forms.TextBox
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGInv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnBoth
        '
        Me.BtnBoth.AccessibleDescription = ""
        Me.BtnBoth.AccessibleName = ""
        Me.BtnBoth.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBoth.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBoth.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBoth.Location = New System.Drawing.Point(148, 647)
        Me.BtnBoth.Name = "BtnBoth"
        Me.BtnBoth.Size = New System.Drawing.Size(100, 27)
        Me.BtnBoth.TabIndex = 15
        Me.BtnBoth.Text = "La&bour/Parts"
        Me.BtnBoth.UseVisualStyleBackColor = False
        '
        'BtnViewLabour
        '
        Me.BtnViewLabour.AccessibleDescription = ""
        Me.BtnViewLabour.AccessibleName = ""
        Me.BtnViewLabour.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnViewLabour.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnViewLabour.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnViewLabour.Location = New System.Drawing.Point(531, 647)
        Me.BtnViewLabour.Name = "BtnViewLabour"
        Me.BtnViewLabour.Size = New System.Drawing.Size(100, 27)
        Me.BtnViewLabour.TabIndex = 17
        Me.BtnViewLabour.Text = "View &Labour"
        Me.BtnViewLabour.UseVisualStyleBackColor = False
        '
        'BtnViewParts
        '
        Me.BtnViewParts.AccessibleDescription = ""
        Me.BtnViewParts.AccessibleName = ""
        Me.BtnViewParts.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnViewParts.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnViewParts.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnViewParts.Location = New System.Drawing.Point(349, 647)
        Me.BtnViewParts.Name = "BtnViewParts"
        Me.BtnViewParts.Size = New System.Drawing.Size(100, 27)
        Me.BtnViewParts.TabIndex = 16
        Me.BtnViewParts.Text = "View &Parts"
        Me.BtnViewParts.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(755, 205)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(124, 18)
        Me.Label9.TabIndex = 231
        Me.Label9.Text = "Claim Number:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtClaimNo
        '
        Me.TxtClaimNo.BackColor = System.Drawing.Color.White
        Me.TxtClaimNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtClaimNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtClaimNo.Location = New System.Drawing.Point(879, 205)
        Me.TxtClaimNo.MaxLength = 15
        Me.TxtClaimNo.Name = "TxtClaimNo"
        Me.TxtClaimNo.Size = New System.Drawing.Size(142, 20)
        Me.TxtClaimNo.TabIndex = 12
        Me.TxtClaimNo.Tag = "CLAIMNO"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(184, 184)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(124, 18)
        Me.Label11.TabIndex = 230
        Me.Label11.Text = "Vehicle ID (VIN):"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVeh_Id
        '
        Me.TxtVeh_Id.BackColor = System.Drawing.Color.White
        Me.TxtVeh_Id.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVeh_Id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtVeh_Id.Location = New System.Drawing.Point(308, 184)
        Me.TxtVeh_Id.MaxLength = 20
        Me.TxtVeh_Id.Name = "TxtVeh_Id"
        Me.TxtVeh_Id.Size = New System.Drawing.Size(200, 20)
        Me.TxtVeh_Id.TabIndex = 6
        Me.TxtVeh_Id.Tag = "VEH_ID"
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(1172, 647)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 27)
        Me.BtnExit.TabIndex = 19
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 639)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1449, 2)
        Me.GbHorvRule.TabIndex = 217
        Me.GbHorvRule.TabStop = False
        '
        'BtnSelect
        '
        Me.BtnSelect.AccessibleDescription = ""
        Me.BtnSelect.AccessibleName = ""
        Me.BtnSelect.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSelect.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSelect.Location = New System.Drawing.Point(812, 647)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(140, 27)
        Me.BtnSelect.TabIndex = 18
        Me.BtnSelect.Text = "&Select  Highlighted"
        Me.BtnSelect.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Silver
        Me.GroupBox2.Location = New System.Drawing.Point(0, 131)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1449, 2)
        Me.GroupBox2.TabIndex = 228
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(0, 282)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1449, 2)
        Me.GroupBox1.TabIndex = 221
        Me.GroupBox1.TabStop = False
        '
        'BtnSearch
        '
        Me.BtnSearch.AccessibleDescription = ""
        Me.BtnSearch.AccessibleName = ""
        Me.BtnSearch.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSearch.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSearch.Location = New System.Drawing.Point(1159, 184)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(95, 28)
        Me.BtnSearch.TabIndex = 13
        Me.BtnSearch.Text = "&Search"
        Me.BtnSearch.UseVisualStyleBackColor = False
        '
        'TxtSchName
        '
        Me.TxtSchName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSchName.Location = New System.Drawing.Point(308, 102)
        Me.TxtSchName.MaxLength = 50
        Me.TxtSchName.Name = "TxtSchName"
        Me.TxtSchName.Size = New System.Drawing.Size(493, 21)
        Me.TxtSchName.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(763, 161)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 18)
        Me.Label8.TabIndex = 227
        Me.Label8.Text = "To Invoice Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(184, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 18)
        Me.Label1.TabIndex = 218
        Me.Label1.Text = "Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(763, 139)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 18)
        Me.Label7.TabIndex = 226
        Me.Label7.Text = "From Invoice Date:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSchId
        '
        Me.TxtSchId.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSchId.Location = New System.Drawing.Point(308, 80)
        Me.TxtSchId.MaxLength = 20
        Me.TxtSchId.Name = "TxtSchId"
        Me.TxtSchId.Size = New System.Drawing.Size(220, 21)
        Me.TxtSchId.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(184, 161)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 18)
        Me.Label6.TabIndex = 225
        Me.Label6.Text = "Plate Number:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPhone.Location = New System.Drawing.Point(184, 58)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(124, 18)
        Me.LblPhone.TabIndex = 219
        Me.LblPhone.Text = "Telephone #:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(184, 207)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 18)
        Me.Label5.TabIndex = 224
        Me.Label5.Text = "Last 8 Digits of VIN:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbPhone
        '
        Me.TdbPhone.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.EmptyAsNull = False
        Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbPhone.EmptyAsNull = True
        Me.TdbPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TdbPhone.Location = New System.Drawing.Point(308, 58)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(148, 18)
        Me.TdbPhone.TabIndex = 1
        Me.TdbPhone.Tag = Nothing
        '
        'TxtSixId
        '
        Me.TxtSixId.BackColor = System.Drawing.Color.White
        Me.TxtSixId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSixId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtSixId.Location = New System.Drawing.Point(308, 207)
        Me.TxtSixId.MaxLength = 8
        Me.TxtSixId.Name = "TxtSixId"
        Me.TxtSixId.Size = New System.Drawing.Size(120, 20)
        Me.TxtSixId.TabIndex = 7
        Me.TxtSixId.Tag = "SIXID"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(184, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 18)
        Me.Label3.TabIndex = 220
        Me.Label3.Text = "Customer Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(184, 233)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 18)
        Me.Label4.TabIndex = 223
        Me.Label4.Text = "Registration #:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRegNo
        '
        Me.TxtRegNo.BackColor = System.Drawing.Color.White
        Me.TxtRegNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtRegNo.Location = New System.Drawing.Point(308, 233)
        Me.TxtRegNo.MaxLength = 15
        Me.TxtRegNo.Name = "TxtRegNo"
        Me.TxtRegNo.Size = New System.Drawing.Size(168, 20)
        Me.TxtRegNo.TabIndex = 8
        Me.TxtRegNo.Tag = "REGNO"
        '
        'C1DFromDate
        '
        Me.C1DFromDate.BackColor = System.Drawing.Color.White
        Me.C1DFromDate.Calendar.DayNameLength = 1
        Me.C1DFromDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DFromDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DFromDate.EmptyAsNull = True
        Me.C1DFromDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DFromDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DFromDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DFromDate.Location = New System.Drawing.Point(879, 139)
        Me.C1DFromDate.Name = "C1DFromDate"
        Me.C1DFromDate.Size = New System.Drawing.Size(142, 18)
        Me.C1DFromDate.TabIndex = 10
        Me.C1DFromDate.Tag = Nothing
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(184, 139)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 18)
        Me.Label2.TabIndex = 222
        Me.Label2.Text = "Unit Number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DToDate
        '
        Me.C1DToDate.BackColor = System.Drawing.Color.White
        Me.C1DToDate.Calendar.DayNameLength = 1
        Me.C1DToDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DToDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DToDate.EmptyAsNull = True
        Me.C1DToDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DToDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DToDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DToDate.Location = New System.Drawing.Point(879, 161)
        Me.C1DToDate.Name = "C1DToDate"
        Me.C1DToDate.Size = New System.Drawing.Size(142, 18)
        Me.C1DToDate.TabIndex = 11
        Me.C1DToDate.Tag = Nothing
        '
        'TxtUnitNo
        '
        Me.TxtUnitNo.BackColor = System.Drawing.Color.White
        Me.TxtUnitNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUnitNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtUnitNo.Location = New System.Drawing.Point(308, 139)
        Me.TxtUnitNo.MaxLength = 15
        Me.TxtUnitNo.Name = "TxtUnitNo"
        Me.TxtUnitNo.Size = New System.Drawing.Size(168, 20)
        Me.TxtUnitNo.TabIndex = 4
        Me.TxtUnitNo.Tag = "UNITNO"
        '
        'TxtPlateNo
        '
        Me.TxtPlateNo.BackColor = System.Drawing.Color.White
        Me.TxtPlateNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPlateNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtPlateNo.Location = New System.Drawing.Point(308, 161)
        Me.TxtPlateNo.MaxLength = 15
        Me.TxtPlateNo.Name = "TxtPlateNo"
        Me.TxtPlateNo.Size = New System.Drawing.Size(148, 20)
        Me.TxtPlateNo.TabIndex = 5
        Me.TxtPlateNo.Tag = "MAKE"
        '
        'LblLabCodeCap
        '
        Me.LblLabCodeCap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLabCodeCap.Location = New System.Drawing.Point(199, 12)
        Me.LblLabCodeCap.Name = "LblLabCodeCap"
        Me.LblLabCodeCap.Size = New System.Drawing.Size(108, 18)
        Me.LblLabCodeCap.TabIndex = 233
        Me.LblLabCodeCap.Text = "Labour Code:"
        Me.LblLabCodeCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLabNo
        '
        Me.TxtLabNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtLabNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLabNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLabNo.Location = New System.Drawing.Point(308, 12)
        Me.TxtLabNo.MaxLength = 20
        Me.TxtLabNo.Name = "TxtLabNo"
        Me.TxtLabNo.Size = New System.Drawing.Size(220, 20)
        Me.TxtLabNo.TabIndex = 0
        Me.TxtLabNo.Tag = "LABNO"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Silver
        Me.GroupBox3.Location = New System.Drawing.Point(0, 38)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1449, 2)
        Me.GroupBox3.TabIndex = 234
        Me.GroupBox3.TabStop = False
        '
        'LblLabCode
        '
        Me.LblLabCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblLabCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLabCode.Location = New System.Drawing.Point(547, 12)
        Me.LblLabCode.Name = "LblLabCode"
        Me.LblLabCode.Size = New System.Drawing.Size(523, 20)
        Me.LblLabCode.TabIndex = 235
        Me.LblLabCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblLabCode.UseMnemonic = False
        '
        'DbGInv
        '
        Me.DbGInv.AllowUpdate = False
        Me.DbGInv.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGInv.Caption = "Invoice List by Labour Code"
        Me.DbGInv.CaptionHeight = 17
        Me.DbGInv.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGInv.ForeColor = System.Drawing.Color.Red
        Me.DbGInv.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGInv.Images.Add(CType(resources.GetObject("DbGInv.Images"), System.Drawing.Image))
        Me.DbGInv.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGInv.Location = New System.Drawing.Point(4, 290)
        Me.DbGInv.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGInv.Name = "DbGInv"
        Me.DbGInv.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGInv.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGInv.PreviewInfo.ZoomFactor = 75
        Me.DbGInv.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGInv.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGInv.RowHeight = 18
        Me.DbGInv.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGInv.Size = New System.Drawing.Size(1436, 335)
        Me.DbGInv.TabIndex = 14
        Me.DbGInv.Text = "Invoice List by Labour Code"
        Me.DbGInv.UseCompatibleTextRendering = False
        Me.DbGInv.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGInv.PropBag = resources.GetString("DbGInv.PropBag")
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(184, 256)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(124, 18)
        Me.Label14.TabIndex = 237
        Me.Label14.Text = "Engine Serial #:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEngineSerial
        '
        Me.TxtEngineSerial.BackColor = System.Drawing.Color.White
        Me.TxtEngineSerial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEngineSerial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtEngineSerial.Location = New System.Drawing.Point(308, 256)
        Me.TxtEngineSerial.MaxLength = 20
        Me.TxtEngineSerial.Name = "TxtEngineSerial"
        Me.TxtEngineSerial.Size = New System.Drawing.Size(200, 20)
        Me.TxtEngineSerial.TabIndex = 9
        Me.TxtEngineSerial.Tag = "ENGINESERIAL"
        '
        'SchInvLabCode
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1445, 689)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtEngineSerial)
        Me.Controls.Add(Me.DbGInv)
        Me.Controls.Add(Me.LblLabCode)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.LblLabCodeCap)
        Me.Controls.Add(Me.TxtLabNo)
        Me.Controls.Add(Me.BtnBoth)
        Me.Controls.Add(Me.BtnViewLabour)
        Me.Controls.Add(Me.BtnViewParts)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtClaimNo)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtVeh_Id)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.BtnSelect)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnSearch)
        Me.Controls.Add(Me.TxtSchName)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtSchId)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.TxtSixId)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtRegNo)
        Me.Controls.Add(Me.C1DFromDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C1DToDate)
        Me.Controls.Add(Me.TxtUnitNo)
        Me.Controls.Add(Me.TxtPlateNo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SchInvLabCode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Invoice by Labour Code"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGInv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents BtnBoth As System.Windows.Forms.Button
    Friend WithEvents BtnViewLabour As System.Windows.Forms.Button
    Friend WithEvents BtnViewParts As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtClaimNo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtVeh_Id As System.Windows.Forms.TextBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSelect As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents TxtSchName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtSchId As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents TxtSixId As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtRegNo As System.Windows.Forms.TextBox
    Friend WithEvents C1DFromDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents C1DToDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents TxtUnitNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtPlateNo As System.Windows.Forms.TextBox
    Friend WithEvents LblLabCodeCap As System.Windows.Forms.Label
    Friend WithEvents TxtLabNo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LblLabCode As System.Windows.Forms.Label
    Friend WithEvents DbGInv As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtEngineSerial As System.Windows.Forms.TextBox
End Class
