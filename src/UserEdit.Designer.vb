<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserEdit))
        Me.TxtLoginId = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtUserName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPassword = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Cmb1 = New System.Windows.Forms.ComboBox()
        Me.Cmb2 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Cmb3 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Cmb4 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Cmb5 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Cmb6 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Cmb7 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cmb8 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Cmb9 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Cmb10 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtEmailAddress = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Cmb11 = New System.Windows.Forms.ComboBox()
        Me.Cmb12 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Cmb13 = New System.Windows.Forms.ComboBox()
        Me.ChkDisDueList = New System.Windows.Forms.CheckBox()
        Me.ChkShow = New System.Windows.Forms.CheckBox()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtLoginId
        '
        Me.TxtLoginId.Location = New System.Drawing.Point(176, 16)
        Me.TxtLoginId.MaxLength = 10
        Me.TxtLoginId.Name = "TxtLoginId"
        Me.TxtLoginId.Size = New System.Drawing.Size(144, 21)
        Me.TxtLoginId.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(23, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 20)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "User Login ID:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUserName
        '
        Me.TxtUserName.Location = New System.Drawing.Point(176, 40)
        Me.TxtUserName.MaxLength = 40
        Me.TxtUserName.Name = "TxtUserName"
        Me.TxtUserName.Size = New System.Drawing.Size(360, 21)
        Me.TxtUserName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(23, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 20)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "User Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPassword
        '
        Me.TxtPassword.Location = New System.Drawing.Point(176, 64)
        Me.TxtPassword.MaxLength = 12
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPassword.Size = New System.Drawing.Size(152, 21)
        Me.TxtPassword.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(23, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 20)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "Password:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 176)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(580, 2)
        Me.GbHorvRule.TabIndex = 47
        Me.GbHorvRule.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(57, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(280, 20)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Supervisor Rights:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Cmb1
        '
        Me.Cmb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb1.Items.AddRange(New Object() {"SUPERVISOR", "USER LEVEL", ""})
        Me.Cmb1.Location = New System.Drawing.Point(345, 200)
        Me.Cmb1.Name = "Cmb1"
        Me.Cmb1.Size = New System.Drawing.Size(144, 23)
        Me.Cmb1.TabIndex = 6
        '
        'Cmb2
        '
        Me.Cmb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb2.Items.AddRange(New Object() {"FULL ACCESS", "VIEW ONLY", "NO ACCESS"})
        Me.Cmb2.Location = New System.Drawing.Point(345, 232)
        Me.Cmb2.Name = "Cmb2"
        Me.Cmb2.Size = New System.Drawing.Size(144, 23)
        Me.Cmb2.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(57, 232)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(280, 20)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "Table Data:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Cmb3
        '
        Me.Cmb3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb3.Items.AddRange(New Object() {"FULL ACCESS", "VIEW ONLY", "NO ACCESS"})
        Me.Cmb3.Location = New System.Drawing.Point(345, 264)
        Me.Cmb3.Name = "Cmb3"
        Me.Cmb3.Size = New System.Drawing.Size(144, 23)
        Me.Cmb3.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(57, 264)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(280, 20)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "Parts Inventory:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Cmb4
        '
        Me.Cmb4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb4.Items.AddRange(New Object() {"FULL ACCESS", "VIEW ONLY", "NO ACCESS"})
        Me.Cmb4.Location = New System.Drawing.Point(345, 296)
        Me.Cmb4.Name = "Cmb4"
        Me.Cmb4.Size = New System.Drawing.Size(144, 23)
        Me.Cmb4.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(57, 296)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(280, 20)
        Me.Label7.TabIndex = 54
        Me.Label7.Text = "Customer:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Cmb5
        '
        Me.Cmb5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb5.Items.AddRange(New Object() {"FULL ACCESS", "VIEW ONLY", "NO ACCESS"})
        Me.Cmb5.Location = New System.Drawing.Point(345, 328)
        Me.Cmb5.Name = "Cmb5"
        Me.Cmb5.Size = New System.Drawing.Size(144, 23)
        Me.Cmb5.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(57, 328)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(280, 20)
        Me.Label8.TabIndex = 56
        Me.Label8.Text = "A/R Adjustments and Receipts:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Cmb6
        '
        Me.Cmb6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb6.Items.AddRange(New Object() {"FULL ACCESS", "VIEW ONLY", "NO ACCESS"})
        Me.Cmb6.Location = New System.Drawing.Point(345, 360)
        Me.Cmb6.Name = "Cmb6"
        Me.Cmb6.Size = New System.Drawing.Size(144, 23)
        Me.Cmb6.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(57, 360)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(280, 20)
        Me.Label9.TabIndex = 58
        Me.Label9.Text = "Invoicing:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Cmb7
        '
        Me.Cmb7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb7.Items.AddRange(New Object() {"FULL ACCESS", "VIEW ONLY", "NO ACCESS"})
        Me.Cmb7.Location = New System.Drawing.Point(345, 394)
        Me.Cmb7.Name = "Cmb7"
        Me.Cmb7.Size = New System.Drawing.Size(144, 23)
        Me.Cmb7.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(57, 425)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(280, 20)
        Me.Label10.TabIndex = 60
        Me.Label10.Text = "Invoice Reports:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 631)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(580, 2)
        Me.GroupBox1.TabIndex = 62
        Me.GroupBox1.TabStop = False
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(174, 639)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 18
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
        Me.BtnCancel.Location = New System.Drawing.Point(326, 639)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 19
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'Cmb8
        '
        Me.Cmb8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb8.Items.AddRange(New Object() {"FULL ACCESS", "VIEW ONLY", "NO ACCESS"})
        Me.Cmb8.Location = New System.Drawing.Point(345, 424)
        Me.Cmb8.Name = "Cmb8"
        Me.Cmb8.Size = New System.Drawing.Size(144, 23)
        Me.Cmb8.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(57, 457)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(280, 20)
        Me.Label11.TabIndex = 66
        Me.Label11.Text = "Accounts Payable:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Cmb9
        '
        Me.Cmb9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb9.Items.AddRange(New Object() {"FULL ACCESS", "VIEW ONLY", "NO ACCESS"})
        Me.Cmb9.Location = New System.Drawing.Point(345, 456)
        Me.Cmb9.Name = "Cmb9"
        Me.Cmb9.Size = New System.Drawing.Size(144, 23)
        Me.Cmb9.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(57, 489)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(280, 20)
        Me.Label12.TabIndex = 68
        Me.Label12.Text = "Work Order:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Cmb10
        '
        Me.Cmb10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb10.Items.AddRange(New Object() {"FULL ACCESS", "VIEW ONLY", "NO ACCESS"})
        Me.Cmb10.Location = New System.Drawing.Point(345, 489)
        Me.Cmb10.Name = "Cmb10"
        Me.Cmb10.Size = New System.Drawing.Size(144, 23)
        Me.Cmb10.TabIndex = 15
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(57, 521)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(280, 20)
        Me.Label13.TabIndex = 70
        Me.Label13.Text = "Decal Purchase and Maintenance:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEmailAddress
        '
        Me.TxtEmailAddress.Location = New System.Drawing.Point(176, 88)
        Me.TxtEmailAddress.MaxLength = 50
        Me.TxtEmailAddress.Name = "TxtEmailAddress"
        Me.TxtEmailAddress.Size = New System.Drawing.Size(360, 21)
        Me.TxtEmailAddress.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(23, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(152, 20)
        Me.Label14.TabIndex = 72
        Me.Label14.Text = "User E-Mail Address:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(57, 553)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(280, 20)
        Me.Label15.TabIndex = 73
        Me.Label15.Text = "Customer Collection Letters:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Cmb11
        '
        Me.Cmb11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb11.Items.AddRange(New Object() {"FULL ACCESS", "VIEW ONLY", "NO ACCESS"})
        Me.Cmb11.Location = New System.Drawing.Point(345, 520)
        Me.Cmb11.Name = "Cmb11"
        Me.Cmb11.Size = New System.Drawing.Size(144, 23)
        Me.Cmb11.TabIndex = 16
        '
        'Cmb12
        '
        Me.Cmb12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb12.Items.AddRange(New Object() {"FULL ACCESS", "VIEW ONLY", "NO ACCESS"})
        Me.Cmb12.Location = New System.Drawing.Point(345, 552)
        Me.Cmb12.Name = "Cmb12"
        Me.Cmb12.Size = New System.Drawing.Size(144, 23)
        Me.Cmb12.TabIndex = 17
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(57, 587)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(280, 20)
        Me.Label16.TabIndex = 75
        Me.Label16.Text = "System Files:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(57, 394)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(280, 20)
        Me.Label17.TabIndex = 76
        Me.Label17.Text = "Re-Open Closed Invoice:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Cmb13
        '
        Me.Cmb13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmb13.Items.AddRange(New Object() {"FULL ACCESS", "VIEW ONLY", "NO ACCESS"})
        Me.Cmb13.Location = New System.Drawing.Point(345, 586)
        Me.Cmb13.Name = "Cmb13"
        Me.Cmb13.Size = New System.Drawing.Size(144, 23)
        Me.Cmb13.TabIndex = 18
        '
        'ChkDisDueList
        '
        Me.ChkDisDueList.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkDisDueList.Location = New System.Drawing.Point(174, 115)
        Me.ChkDisDueList.Name = "ChkDisDueList"
        Me.ChkDisDueList.Size = New System.Drawing.Size(392, 55)
        Me.ChkDisDueList.TabIndex = 5
        Me.ChkDisDueList.Tag = "DISDUELIST"
        Me.ChkDisDueList.Text = "Show Customer Outstanding List on main screen and Total Outstanding on Invoice and Work Orders"
        '
        'ChkShow
        '
        Me.ChkShow.AutoSize = True
        Me.ChkShow.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkShow.Location = New System.Drawing.Point(336, 66)
        Me.ChkShow.Name = "ChkShow"
        Me.ChkShow.Size = New System.Drawing.Size(186, 19)
        Me.ChkShow.TabIndex = 3
        Me.ChkShow.Text = "Show Password Characters"
        Me.ChkShow.UseVisualStyleBackColor = True
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'UserEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(578, 678)
        Me.Controls.Add(Me.ChkDisDueList)
        Me.Controls.Add(Me.Cmb13)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.ChkShow)
        Me.Controls.Add(Me.Cmb12)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Cmb11)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TxtEmailAddress)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Cmb10)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Cmb9)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Cmb8)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Cmb7)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Cmb6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Cmb5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Cmb4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Cmb3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Cmb2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Cmb1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.TxtPassword)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtUserName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtLoginId)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UserEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User Maintenance"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Cmb1 As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Cmb3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Cmb4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Cmb5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Cmb6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Cmb7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TxtLoginId As System.Windows.Forms.TextBox
    Friend WithEvents TxtUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Cmb8 As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb9 As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb10 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Cmb11 As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb12 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Cmb13 As System.Windows.Forms.ComboBox
    Friend WithEvents ChkDisDueList As System.Windows.Forms.CheckBox
    Friend WithEvents ChkShow As CheckBox
End Class
