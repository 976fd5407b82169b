<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EstHead
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents TxtSixId As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtModel As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents LblFleet As System.Windows.Forms.Label
    Friend WithEvents TxtClaimNo As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtPoNum As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtPstNo As System.Windows.Forms.TextBox
    Friend WithEvents LblPstNo As System.Windows.Forms.Label
    Friend WithEvents ChkRoadOfficer As System.Windows.Forms.CheckBox
    Friend WithEvents TxtOfficerName As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtBadgeNo As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnMake As System.Windows.Forms.Button
    Friend WithEvents C1CMake As C1.Win.C1List.C1Combo
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Private components As System.ComponentModel.IContainer
    Friend WithEvents TxtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CmbKmMp As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents C1NMileage As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents TxtRegNo As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtVeh_Id As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents C1NYear As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkChgPst As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblEstimate As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtUnitNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtPlateNo As System.Windows.Forms.TextBox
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
    Friend WithEvents C1DEstDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ChkSupYn As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EstHead))
        Me.ChkSupYn = New System.Windows.Forms.CheckBox()
        Me.TxtRemarks = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CmbKmMp = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.C1NMileage = New C1.Win.C1Input.C1NumericEdit()
        Me.TxtRegNo = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtVeh_Id = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.C1NYear = New C1.Win.C1Input.C1NumericEdit()
        Me.ChkChgPst = New System.Windows.Forms.CheckBox()
        Me.C1DEstDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblEstimate = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtUnitNo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtPlateNo = New System.Windows.Forms.TextBox()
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
        Me.TxtSixId = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtModel = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.LblFleet = New System.Windows.Forms.Label()
        Me.TxtClaimNo = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtPoNum = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtPstNo = New System.Windows.Forms.TextBox()
        Me.LblPstNo = New System.Windows.Forms.Label()
        Me.ChkRoadOfficer = New System.Windows.Forms.CheckBox()
        Me.TxtOfficerName = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtBadgeNo = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.C1CMake = New C1.Win.C1List.C1Combo()
        Me.BtnMake = New System.Windows.Forms.Button()
        CType(Me.C1NMileage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DEstDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CMake, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkSupYn
        '
        Me.ChkSupYn.BackColor = System.Drawing.Color.Transparent
        Me.ChkSupYn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSupYn.Location = New System.Drawing.Point(619, 210)
        Me.ChkSupYn.Name = "ChkSupYn"
        Me.ChkSupYn.Size = New System.Drawing.Size(293, 20)
        Me.ChkSupYn.TabIndex = 11
        Me.ChkSupYn.Tag = "SUPYN"
        Me.ChkSupYn.Text = "Calculate Shop Supplies $$ Automatically"
        Me.ChkSupYn.UseVisualStyleBackColor = False
        '
        'TxtRemarks
        '
        Me.TxtRemarks.BackColor = System.Drawing.Color.White
        Me.TxtRemarks.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRemarks.Location = New System.Drawing.Point(151, 467)
        Me.TxtRemarks.MaxLength = 10
        Me.TxtRemarks.Name = "TxtRemarks"
        Me.TxtRemarks.Size = New System.Drawing.Size(647, 21)
        Me.TxtRemarks.TabIndex = 28
        Me.TxtRemarks.Tag = "REMARKS"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(23, 467)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(125, 18)
        Me.Label25.TabIndex = 251
        Me.Label25.Text = "Remarks:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(690, 323)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(84, 18)
        Me.Label24.TabIndex = 249
        Me.Label24.Text = "KM/Miles:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbKmMp
        '
        Me.CmbKmMp.BackColor = System.Drawing.Color.White
        Me.CmbKmMp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKmMp.Items.AddRange(New Object() {"KM", "M"})
        Me.CmbKmMp.Location = New System.Drawing.Point(775, 323)
        Me.CmbKmMp.Name = "CmbKmMp"
        Me.CmbKmMp.Size = New System.Drawing.Size(85, 21)
        Me.CmbKmMp.TabIndex = 21
        Me.CmbKmMp.Tag = "KMMP"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(394, 324)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(125, 18)
        Me.Label22.TabIndex = 245
        Me.Label22.Text = "Mileage:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NMileage
        '
        Me.C1NMileage.BackColor = System.Drawing.Color.White
        Me.C1NMileage.DataType = GetType(Double)
        Me.C1NMileage.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NMileage.Location = New System.Drawing.Point(522, 324)
        Me.C1NMileage.Name = "C1NMileage"
        Me.C1NMileage.Size = New System.Drawing.Size(149, 18)
        Me.C1NMileage.TabIndex = 20
        Me.C1NMileage.Tag = "MILEAGE"
        '
        'TxtRegNo
        '
        Me.TxtRegNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtRegNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRegNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRegNo.Location = New System.Drawing.Point(152, 324)
        Me.TxtRegNo.MaxLength = 15
        Me.TxtRegNo.Name = "TxtRegNo"
        Me.TxtRegNo.Size = New System.Drawing.Size(147, 21)
        Me.TxtRegNo.TabIndex = 15
        Me.TxtRegNo.Tag = "REGNO"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(24, 324)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(124, 18)
        Me.Label20.TabIndex = 241
        Me.Label20.Text = "Reg. Number:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVeh_Id
        '
        Me.TxtVeh_Id.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVeh_Id.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVeh_Id.Location = New System.Drawing.Point(152, 299)
        Me.TxtVeh_Id.MaxLength = 20
        Me.TxtVeh_Id.Name = "TxtVeh_Id"
        Me.TxtVeh_Id.Size = New System.Drawing.Size(234, 21)
        Me.TxtVeh_Id.TabIndex = 14
        Me.TxtVeh_Id.Tag = "VEH_ID"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(24, 299)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(124, 18)
        Me.Label17.TabIndex = 237
        Me.Label17.Text = "Vehicle ID (VIN):"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(394, 249)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 18)
        Me.Label15.TabIndex = 235
        Me.Label15.Text = "Make:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(394, 300)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(125, 18)
        Me.Label13.TabIndex = 231
        Me.Label13.Text = "Model Year:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NYear
        '
        Me.C1NYear.BackColor = System.Drawing.Color.White
        Me.C1NYear.DataType = GetType(Integer)
        Me.C1NYear.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.C1NYear.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NYear.Location = New System.Drawing.Point(522, 300)
        Me.C1NYear.Name = "C1NYear"
        Me.C1NYear.Size = New System.Drawing.Size(102, 18)
        Me.C1NYear.TabIndex = 19
        Me.C1NYear.Tag = "YEAR"
        '
        'ChkChgPst
        '
        Me.ChkChgPst.BackColor = System.Drawing.Color.Transparent
        Me.ChkChgPst.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkChgPst.Location = New System.Drawing.Point(397, 208)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(172, 20)
        Me.ChkChgPst.TabIndex = 10
        Me.ChkChgPst.Tag = "CHGPST"
        Me.ChkChgPst.Text = "Charge PST"
        Me.ChkChgPst.UseVisualStyleBackColor = False
        '
        'C1DEstDate
        '
        Me.C1DEstDate.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.C1DEstDate.Calendar.DayNameLength = 1
        Me.C1DEstDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DEstDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DEstDate.EmptyAsNull = True
        Me.C1DEstDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DEstDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DEstDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DEstDate.Location = New System.Drawing.Point(152, 210)
        Me.C1DEstDate.Name = "C1DEstDate"
        Me.C1DEstDate.Size = New System.Drawing.Size(138, 19)
        Me.C1DEstDate.TabIndex = 9
        Me.C1DEstDate.Tag = "ESTDATE"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(24, 210)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 18)
        Me.Label8.TabIndex = 170
        Me.Label8.Text = "Estimate Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBox4.Location = New System.Drawing.Point(0, 234)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(934, 3)
        Me.GroupBox4.TabIndex = 166
        Me.GroupBox4.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(0, 194)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(934, 3)
        Me.GroupBox3.TabIndex = 165
        Me.GroupBox3.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(0, 43)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(934, 4)
        Me.GroupBox2.TabIndex = 163
        Me.GroupBox2.TabStop = False
        '
        'LblEstimate
        '
        Me.LblEstimate.BackColor = System.Drawing.Color.Silver
        Me.LblEstimate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEstimate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEstimate.ForeColor = System.Drawing.Color.Navy
        Me.LblEstimate.Location = New System.Drawing.Point(446, 21)
        Me.LblEstimate.Name = "LblEstimate"
        Me.LblEstimate.Size = New System.Drawing.Size(149, 19)
        Me.LblEstimate.TabIndex = 162
        Me.LblEstimate.Text = "Estimate Number"
        Me.LblEstimate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Silver
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(144, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(164, 19)
        Me.Label12.TabIndex = 161
        Me.Label12.Text = "Estimate For"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtUnitNo
        '
        Me.TxtUnitNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtUnitNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUnitNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUnitNo.Location = New System.Drawing.Point(152, 274)
        Me.TxtUnitNo.MaxLength = 15
        Me.TxtUnitNo.Name = "TxtUnitNo"
        Me.TxtUnitNo.Size = New System.Drawing.Size(146, 21)
        Me.TxtUnitNo.TabIndex = 13
        Me.TxtUnitNo.Tag = "UNITNO"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(24, 274)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 18)
        Me.Label9.TabIndex = 160
        Me.Label9.Text = "UNIT Number:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbPhone
        '
        Me.TdbPhone.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.EmptyAsNull = False
        Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbPhone.EmptyAsNull = True
        Me.TdbPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbPhone.Label = Me.LblPhone
        Me.TdbPhone.Location = New System.Drawing.Point(144, 62)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(146, 19)
        Me.TdbPhone.TabIndex = 0
        Me.TdbPhone.Tag = "PHONE"
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhone.Location = New System.Drawing.Point(16, 62)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(125, 18)
        Me.LblPhone.TabIndex = 131
        Me.LblPhone.Text = "Telephone #:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(333, 507)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 29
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
        Me.BtnCancel.Location = New System.Drawing.Point(493, 507)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 30
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 494)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(934, 2)
        Me.GroupBox1.TabIndex = 135
        Me.GroupBox1.TabStop = False
        '
        'TxtPlateNo
        '
        Me.TxtPlateNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtPlateNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPlateNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPlateNo.Location = New System.Drawing.Point(152, 250)
        Me.TxtPlateNo.MaxLength = 15
        Me.TxtPlateNo.Name = "TxtPlateNo"
        Me.TxtPlateNo.Size = New System.Drawing.Size(146, 21)
        Me.TxtPlateNo.TabIndex = 12
        Me.TxtPlateNo.Tag = "MAKE"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(24, 250)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(125, 18)
        Me.Label11.TabIndex = 134
        Me.Label11.Text = "Plate Number:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtContact
        '
        Me.TxtContact.BackColor = System.Drawing.Color.White
        Me.TxtContact.Enabled = False
        Me.TxtContact.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtContact.Location = New System.Drawing.Point(504, 158)
        Me.TxtContact.MaxLength = 30
        Me.TxtContact.Name = "TxtContact"
        Me.TxtContact.Size = New System.Drawing.Size(296, 21)
        Me.TxtContact.TabIndex = 8
        Me.TxtContact.Tag = "CONTACT"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(384, 158)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 18)
        Me.Label10.TabIndex = 133
        Me.Label10.Text = "Contact:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPostalCode
        '
        Me.TxtPostalCode.BackColor = System.Drawing.Color.White
        Me.TxtPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPostalCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPostalCode.Location = New System.Drawing.Point(760, 135)
        Me.TxtPostalCode.MaxLength = 11
        Me.TxtPostalCode.Name = "TxtPostalCode"
        Me.TxtPostalCode.Size = New System.Drawing.Size(131, 21)
        Me.TxtPostalCode.TabIndex = 7
        Me.TxtPostalCode.Tag = "POSTALCODE"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(632, 135)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(124, 18)
        Me.Label7.TabIndex = 124
        Me.Label7.Text = "Postal /Zip Code:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtProvince
        '
        Me.TxtProvince.BackColor = System.Drawing.Color.White
        Me.TxtProvince.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProvince.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProvince.Location = New System.Drawing.Point(760, 111)
        Me.TxtProvince.MaxLength = 2
        Me.TxtProvince.Name = "TxtProvince"
        Me.TxtProvince.Size = New System.Drawing.Size(42, 21)
        Me.TxtProvince.TabIndex = 6
        Me.TxtProvince.Tag = "PROVINCE"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(632, 111)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 18)
        Me.Label6.TabIndex = 130
        Me.Label6.Text = "Province / State:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCity
        '
        Me.TxtCity.BackColor = System.Drawing.Color.White
        Me.TxtCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCity.Location = New System.Drawing.Point(144, 158)
        Me.TxtCity.MaxLength = 25
        Me.TxtCity.Name = "TxtCity"
        Me.TxtCity.Size = New System.Drawing.Size(234, 21)
        Me.TxtCity.TabIndex = 5
        Me.TxtCity.Tag = "CITY"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 158)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 18)
        Me.Label5.TabIndex = 129
        Me.Label5.Text = "City:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtAddr2
        '
        Me.TxtAddr2.BackColor = System.Drawing.Color.White
        Me.TxtAddr2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddr2.Location = New System.Drawing.Point(144, 135)
        Me.TxtAddr2.MaxLength = 40
        Me.TxtAddr2.Name = "TxtAddr2"
        Me.TxtAddr2.Size = New System.Drawing.Size(365, 21)
        Me.TxtAddr2.TabIndex = 4
        Me.TxtAddr2.Tag = "ADDR2"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 18)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "Address Line 2:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtAddr1
        '
        Me.TxtAddr1.BackColor = System.Drawing.Color.White
        Me.TxtAddr1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAddr1.Location = New System.Drawing.Point(144, 111)
        Me.TxtAddr1.MaxLength = 40
        Me.TxtAddr1.Name = "TxtAddr1"
        Me.TxtAddr1.Size = New System.Drawing.Size(365, 21)
        Me.TxtAddr1.TabIndex = 3
        Me.TxtAddr1.Tag = "ADDR1"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 18)
        Me.Label3.TabIndex = 127
        Me.Label3.Text = "Address Line 1:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCompany
        '
        Me.TxtCompany.BackColor = System.Drawing.Color.White
        Me.TxtCompany.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCompany.Location = New System.Drawing.Point(144, 87)
        Me.TxtCompany.MaxLength = 50
        Me.TxtCompany.Name = "TxtCompany"
        Me.TxtCompany.Size = New System.Drawing.Size(490, 21)
        Me.TxtCompany.TabIndex = 2
        Me.TxtCompany.Tag = "COMPANY"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 18)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Customer Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCust_Id
        '
        Me.TxtCust_Id.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCust_Id.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCust_Id.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCust_Id.Location = New System.Drawing.Point(507, 62)
        Me.TxtCust_Id.MaxLength = 20
        Me.TxtCust_Id.Name = "TxtCust_Id"
        Me.TxtCust_Id.Size = New System.Drawing.Size(200, 21)
        Me.TxtCust_Id.TabIndex = 1
        Me.TxtCust_Id.Tag = "CUST_ID"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(355, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(151, 18)
        Me.Label1.TabIndex = 125
        Me.Label1.Text = "Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSixId
        '
        Me.TxtSixId.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSixId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSixId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSixId.Location = New System.Drawing.Point(152, 349)
        Me.TxtSixId.MaxLength = 8
        Me.TxtSixId.Name = "TxtSixId"
        Me.TxtSixId.Size = New System.Drawing.Size(106, 21)
        Me.TxtSixId.TabIndex = 16
        Me.TxtSixId.Tag = "SIXID"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(25, 349)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(126, 18)
        Me.Label21.TabIndex = 253
        Me.Label21.Text = "Last 8 Digits of VIN:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtModel
        '
        Me.TxtModel.BackColor = System.Drawing.Color.White
        Me.TxtModel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtModel.Location = New System.Drawing.Point(522, 274)
        Me.TxtModel.MaxLength = 20
        Me.TxtModel.Name = "TxtModel"
        Me.TxtModel.Size = New System.Drawing.Size(234, 21)
        Me.TxtModel.TabIndex = 18
        Me.TxtModel.Tag = "MODEL"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(395, 274)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(126, 18)
        Me.Label27.TabIndex = 275
        Me.Label27.Text = "Model:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFleet
        '
        Me.LblFleet.BackColor = System.Drawing.Color.Silver
        Me.LblFleet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFleet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFleet.ForeColor = System.Drawing.Color.Navy
        Me.LblFleet.Location = New System.Drawing.Point(760, 64)
        Me.LblFleet.Name = "LblFleet"
        Me.LblFleet.Size = New System.Drawing.Size(152, 19)
        Me.LblFleet.TabIndex = 277
        Me.LblFleet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtClaimNo
        '
        Me.TxtClaimNo.BackColor = System.Drawing.Color.White
        Me.TxtClaimNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtClaimNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtClaimNo.Location = New System.Drawing.Point(522, 350)
        Me.TxtClaimNo.MaxLength = 9
        Me.TxtClaimNo.Name = "TxtClaimNo"
        Me.TxtClaimNo.Size = New System.Drawing.Size(165, 21)
        Me.TxtClaimNo.TabIndex = 22
        Me.TxtClaimNo.Tag = "CLAIMNO"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(336, 350)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(184, 18)
        Me.Label14.TabIndex = 279
        Me.Label14.Text = "Insurance Claim Number:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPoNum
        '
        Me.TxtPoNum.BackColor = System.Drawing.Color.White
        Me.TxtPoNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPoNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPoNum.Location = New System.Drawing.Point(775, 350)
        Me.TxtPoNum.MaxLength = 15
        Me.TxtPoNum.Name = "TxtPoNum"
        Me.TxtPoNum.Size = New System.Drawing.Size(153, 21)
        Me.TxtPoNum.TabIndex = 23
        Me.TxtPoNum.Tag = "PONUM"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(712, 350)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(62, 18)
        Me.Label23.TabIndex = 281
        Me.Label23.Text = "P.O. #:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPstNo
        '
        Me.TxtPstNo.BackColor = System.Drawing.Color.White
        Me.TxtPstNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPstNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPstNo.Location = New System.Drawing.Point(522, 377)
        Me.TxtPstNo.MaxLength = 15
        Me.TxtPstNo.Name = "TxtPstNo"
        Me.TxtPstNo.Size = New System.Drawing.Size(153, 21)
        Me.TxtPstNo.TabIndex = 24
        Me.TxtPstNo.Tag = "PSTNO"
        '
        'LblPstNo
        '
        Me.LblPstNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstNo.Location = New System.Drawing.Point(352, 377)
        Me.LblPstNo.Name = "LblPstNo"
        Me.LblPstNo.Size = New System.Drawing.Size(166, 18)
        Me.LblPstNo.TabIndex = 283
        Me.LblPstNo.Text = "PST #:"
        Me.LblPstNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkRoadOfficer
        '
        Me.ChkRoadOfficer.BackColor = System.Drawing.Color.Transparent
        Me.ChkRoadOfficer.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkRoadOfficer.Location = New System.Drawing.Point(151, 415)
        Me.ChkRoadOfficer.Name = "ChkRoadOfficer"
        Me.ChkRoadOfficer.Size = New System.Drawing.Size(226, 20)
        Me.ChkRoadOfficer.TabIndex = 25
        Me.ChkRoadOfficer.Tag = "ROADOFFICER"
        Me.ChkRoadOfficer.Text = "Insurance Road Officer"
        Me.ChkRoadOfficer.UseVisualStyleBackColor = False
        '
        'TxtOfficerName
        '
        Me.TxtOfficerName.BackColor = System.Drawing.Color.White
        Me.TxtOfficerName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOfficerName.Location = New System.Drawing.Point(151, 441)
        Me.TxtOfficerName.MaxLength = 30
        Me.TxtOfficerName.Name = "TxtOfficerName"
        Me.TxtOfficerName.Size = New System.Drawing.Size(310, 21)
        Me.TxtOfficerName.TabIndex = 26
        Me.TxtOfficerName.Tag = "OFFICERNAME"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(23, 441)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(125, 18)
        Me.Label16.TabIndex = 286
        Me.Label16.Text = "Officer Name:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtBadgeNo
        '
        Me.TxtBadgeNo.BackColor = System.Drawing.Color.White
        Me.TxtBadgeNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBadgeNo.Location = New System.Drawing.Point(596, 440)
        Me.TxtBadgeNo.MaxLength = 12
        Me.TxtBadgeNo.Name = "TxtBadgeNo"
        Me.TxtBadgeNo.Size = New System.Drawing.Size(145, 21)
        Me.TxtBadgeNo.TabIndex = 27
        Me.TxtBadgeNo.Tag = "BADGENO"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(468, 440)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(125, 18)
        Me.Label18.TabIndex = 288
        Me.Label18.Text = "Officer Badge #:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBox5.Location = New System.Drawing.Point(2, 401)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(934, 3)
        Me.GroupBox5.TabIndex = 289
        Me.GroupBox5.TabStop = False
        '
        'C1CMake
        '
        Me.C1CMake.Caption = ""
        Me.C1CMake.CaptionHeight = 17
        Me.C1CMake.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.C1CMake.ColumnCaptionHeight = 17
        Me.C1CMake.ColumnFooterHeight = 17
        Me.C1CMake.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.C1CMake.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.C1CMake.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.C1CMake.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1CMake.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1CMake.Images.Add(CType(resources.GetObject("C1CMake.Images"), System.Drawing.Image))
        Me.C1CMake.ItemHeight = 15
        Me.C1CMake.Location = New System.Drawing.Point(522, 250)
        Me.C1CMake.MatchEntryTimeout = CType(2000, Long)
        Me.C1CMake.MaxDropDownItems = CType(5, Short)
        Me.C1CMake.MaxLength = 32767
        Me.C1CMake.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1CMake.Name = "C1CMake"
        Me.C1CMake.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1CMake.Size = New System.Drawing.Size(202, 21)
        Me.C1CMake.TabIndex = 17
        Me.C1CMake.PropBag = resources.GetString("C1CMake.PropBag")
        '
        'BtnMake
        '
        Me.BtnMake.AccessibleDescription = ""
        Me.BtnMake.AccessibleName = ""
        Me.BtnMake.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnMake.Image = CType(resources.GetObject("BtnMake.Image"), System.Drawing.Image)
        Me.BtnMake.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnMake.Location = New System.Drawing.Point(730, 250)
        Me.BtnMake.Name = "BtnMake"
        Me.BtnMake.Size = New System.Drawing.Size(28, 22)
        Me.BtnMake.TabIndex = 450
        Me.BtnMake.UseVisualStyleBackColor = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'EstHead
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(935, 543)
        Me.Controls.Add(Me.BtnMake)
        Me.Controls.Add(Me.C1CMake)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.TxtBadgeNo)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TxtOfficerName)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.ChkRoadOfficer)
        Me.Controls.Add(Me.TxtPstNo)
        Me.Controls.Add(Me.LblPstNo)
        Me.Controls.Add(Me.TxtPoNum)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.TxtClaimNo)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.LblFleet)
        Me.Controls.Add(Me.TxtModel)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TxtSixId)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ChkSupYn)
        Me.Controls.Add(Me.LblEstimate)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.TxtRemarks)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.TxtContact)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtPostalCode)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtPlateNo)
        Me.Controls.Add(Me.TxtProvince)
        Me.Controls.Add(Me.CmbKmMp)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtCity)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.TxtAddr2)
        Me.Controls.Add(Me.C1NMileage)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtAddr1)
        Me.Controls.Add(Me.TxtRegNo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtUnitNo)
        Me.Controls.Add(Me.TxtCompany)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.TxtCust_Id)
        Me.Controls.Add(Me.TxtVeh_Id)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.C1DEstDate)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.ChkChgPst)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.C1NYear)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EstHead"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Estimate Header"
        CType(Me.C1NMileage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DEstDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CMake, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
