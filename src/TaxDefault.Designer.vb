<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaxDefault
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TaxDefault))
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.C1NOldPstRate = New C1.Win.C1Input.C1NumericEdit()
        Me.C1DPstDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.C1NOldGstRate = New C1.Win.C1Input.C1NumericEdit()
        Me.C1DGstDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblOtherTax2Amt = New System.Windows.Forms.Label()
        Me.C1NOtherTax2Amt = New C1.Win.C1Input.C1NumericEdit()
        Me.LblOtherTax1Amt = New System.Windows.Forms.Label()
        Me.C1NOtherTax1Amt = New C1.Win.C1Input.C1NumericEdit()
        Me.LblOtherTax2 = New System.Windows.Forms.Label()
        Me.C1NOtherTax2 = New C1.Win.C1Input.C1NumericEdit()
        Me.LblOtherTax1 = New System.Windows.Forms.Label()
        Me.C1NOtherTax1 = New C1.Win.C1Input.C1NumericEdit()
        Me.TxtFedGSTText = New System.Windows.Forms.TextBox()
        Me.LblGst = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LblPstRate = New System.Windows.Forms.Label()
        Me.C1NPSTRate = New C1.Win.C1Input.C1NumericEdit()
        Me.LblGstRate = New System.Windows.Forms.Label()
        Me.C1NGstRate = New C1.Win.C1Input.C1NumericEdit()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxtOtherTax2Text = New System.Windows.Forms.TextBox()
        Me.TxtOtherTax1Text = New System.Windows.Forms.TextBox()
        Me.TxtProvPstText = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtGstNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ChkGSTOnTax1 = New System.Windows.Forms.CheckBox()
        Me.ChkPSTOnTax1 = New System.Windows.Forms.CheckBox()
        Me.ChkPSTOnTax2 = New System.Windows.Forms.CheckBox()
        Me.ChkGSTOnTax2 = New System.Windows.Forms.CheckBox()
        Me.ChkPSTOnTax3 = New System.Windows.Forms.CheckBox()
        Me.ChkGSTOnTax3 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtOtherTax3Text = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.C1NOtherTax3 = New C1.Win.C1Input.C1NumericEdit()
        Me.LblOtherTax3Amt = New System.Windows.Forms.Label()
        Me.LblOtherTax3 = New System.Windows.Forms.Label()
        Me.C1NOtherTax3Amt = New C1.Win.C1Input.C1NumericEdit()
        Me.ChkPSTOnTax4 = New System.Windows.Forms.CheckBox()
        Me.ChkGSTOnTax4 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtOtherTax4Text = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.C1NOtherTax4 = New C1.Win.C1Input.C1NumericEdit()
        Me.LblOtherTax4Amt = New System.Windows.Forms.Label()
        Me.LblOtherTax4 = New System.Windows.Forms.Label()
        Me.C1NOtherTax4Amt = New C1.Win.C1Input.C1NumericEdit()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.ChkPstOnLevy = New System.Windows.Forms.CheckBox()
        Me.ChkGstOnLevy = New System.Windows.Forms.CheckBox()
        CType(Me.C1NOldPstRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DPstDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOldGstRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DGstDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax2Amt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax1Amt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPSTRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NGstRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax3Amt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax4Amt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(534, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(195, 18)
        Me.Label7.TabIndex = 207
        Me.Label7.Text = "Effective  Date:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(534, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(195, 18)
        Me.Label5.TabIndex = 206
        Me.Label5.Text = "Old Rate %:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOldPstRate
        '
        Me.C1NOldPstRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NOldPstRate.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NOldPstRate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOldPstRate.Location = New System.Drawing.Point(730, 126)
        Me.C1NOldPstRate.Name = "C1NOldPstRate"
        Me.C1NOldPstRate.Size = New System.Drawing.Size(111, 19)
        Me.C1NOldPstRate.TabIndex = 8
        Me.C1NOldPstRate.Tag = "OLDPSTRATE"
        Me.C1NOldPstRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C1DPstDate
        '
        Me.C1DPstDate.BackColor = System.Drawing.Color.White
        Me.C1DPstDate.Calendar.DayNameLength = 1
        Me.C1DPstDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DPstDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DPstDate.EmptyAsNull = True
        Me.C1DPstDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DPstDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DPstDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DPstDate.Location = New System.Drawing.Point(730, 102)
        Me.C1DPstDate.Name = "C1DPstDate"
        Me.C1DPstDate.Size = New System.Drawing.Size(119, 19)
        Me.C1DPstDate.TabIndex = 7
        Me.C1DPstDate.Tag = "PSTDATE"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(618, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 18)
        Me.Label3.TabIndex = 203
        Me.Label3.Text = "Old Rate %:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOldGstRate
        '
        Me.C1NOldGstRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NOldGstRate.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NOldGstRate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOldGstRate.Location = New System.Drawing.Point(730, 36)
        Me.C1NOldGstRate.Name = "C1NOldGstRate"
        Me.C1NOldGstRate.Size = New System.Drawing.Size(111, 19)
        Me.C1NOldGstRate.TabIndex = 4
        Me.C1NOldGstRate.Tag = "OLDGSTRATE"
        Me.C1NOldGstRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C1DGstDate
        '
        Me.C1DGstDate.BackColor = System.Drawing.Color.White
        Me.C1DGstDate.Calendar.DayNameLength = 1
        Me.C1DGstDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DGstDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DGstDate.EmptyAsNull = True
        Me.C1DGstDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DGstDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DGstDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DGstDate.Location = New System.Drawing.Point(492, 36)
        Me.C1DGstDate.Name = "C1DGstDate"
        Me.C1DGstDate.Size = New System.Drawing.Size(119, 19)
        Me.C1DGstDate.TabIndex = 3
        Me.C1DGstDate.Tag = "GSTDATE"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(385, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 18)
        Me.Label2.TabIndex = 201
        Me.Label2.Text = "Effective  Date:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax2Amt
        '
        Me.LblOtherTax2Amt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2Amt.Location = New System.Drawing.Point(534, 297)
        Me.LblOtherTax2Amt.Name = "LblOtherTax2Amt"
        Me.LblOtherTax2Amt.Size = New System.Drawing.Size(195, 18)
        Me.LblOtherTax2Amt.TabIndex = 199
        Me.LblOtherTax2Amt.Text = "Other Tax  / Fee 2 $$ Each:"
        Me.LblOtherTax2Amt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax2Amt
        '
        Me.C1NOtherTax2Amt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NOtherTax2Amt.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherTax2Amt.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax2Amt.Location = New System.Drawing.Point(730, 297)
        Me.C1NOtherTax2Amt.Name = "C1NOtherTax2Amt"
        Me.C1NOtherTax2Amt.Size = New System.Drawing.Size(111, 19)
        Me.C1NOtherTax2Amt.TabIndex = 16
        Me.C1NOtherTax2Amt.Tag = "OTHERTAX2AMT"
        Me.C1NOtherTax2Amt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblOtherTax1Amt
        '
        Me.LblOtherTax1Amt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1Amt.Location = New System.Drawing.Point(534, 205)
        Me.LblOtherTax1Amt.Name = "LblOtherTax1Amt"
        Me.LblOtherTax1Amt.Size = New System.Drawing.Size(195, 18)
        Me.LblOtherTax1Amt.TabIndex = 197
        Me.LblOtherTax1Amt.Text = "Other Tax / Fee 1 $$ Each:"
        Me.LblOtherTax1Amt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax1Amt
        '
        Me.C1NOtherTax1Amt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NOtherTax1Amt.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherTax1Amt.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax1Amt.Location = New System.Drawing.Point(730, 205)
        Me.C1NOtherTax1Amt.Name = "C1NOtherTax1Amt"
        Me.C1NOtherTax1Amt.Size = New System.Drawing.Size(111, 19)
        Me.C1NOtherTax1Amt.TabIndex = 11
        Me.C1NOtherTax1Amt.Tag = "OTHERTAX1AMT"
        Me.C1NOtherTax1Amt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblOtherTax2
        '
        Me.LblOtherTax2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2.Location = New System.Drawing.Point(534, 265)
        Me.LblOtherTax2.Name = "LblOtherTax2"
        Me.LblOtherTax2.Size = New System.Drawing.Size(195, 18)
        Me.LblOtherTax2.TabIndex = 195
        Me.LblOtherTax2.Text = "Other Tax / Fee 2 Rate %:"
        Me.LblOtherTax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax2
        '
        Me.C1NOtherTax2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NOtherTax2.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NOtherTax2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax2.Location = New System.Drawing.Point(730, 265)
        Me.C1NOtherTax2.Name = "C1NOtherTax2"
        Me.C1NOtherTax2.Size = New System.Drawing.Size(111, 19)
        Me.C1NOtherTax2.TabIndex = 15
        Me.C1NOtherTax2.Tag = "OTHERTAX2"
        Me.C1NOtherTax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblOtherTax1
        '
        Me.LblOtherTax1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1.Location = New System.Drawing.Point(534, 173)
        Me.LblOtherTax1.Name = "LblOtherTax1"
        Me.LblOtherTax1.Size = New System.Drawing.Size(195, 18)
        Me.LblOtherTax1.TabIndex = 193
        Me.LblOtherTax1.Text = "Other Tax / Fee 1 Rate %:"
        Me.LblOtherTax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax1
        '
        Me.C1NOtherTax1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NOtherTax1.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NOtherTax1.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax1.Location = New System.Drawing.Point(730, 173)
        Me.C1NOtherTax1.Name = "C1NOtherTax1"
        Me.C1NOtherTax1.Size = New System.Drawing.Size(111, 19)
        Me.C1NOtherTax1.TabIndex = 10
        Me.C1NOtherTax1.Tag = "OTHERTAX1"
        Me.C1NOtherTax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtFedGSTText
        '
        Me.TxtFedGSTText.BackColor = System.Drawing.Color.White
        Me.TxtFedGSTText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFedGSTText.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFedGSTText.Location = New System.Drawing.Point(268, 12)
        Me.TxtFedGSTText.MaxLength = 16
        Me.TxtFedGSTText.Name = "TxtFedGSTText"
        Me.TxtFedGSTText.Size = New System.Drawing.Size(176, 21)
        Me.TxtFedGSTText.TabIndex = 0
        Me.TxtFedGSTText.Tag = "FEDGSTTEXT"
        '
        'LblGst
        '
        Me.LblGst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGst.Location = New System.Drawing.Point(513, 12)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(216, 18)
        Me.LblGst.TabIndex = 191
        Me.LblGst.Text = "GST Registration #:"
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(0, 552)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(949, 2)
        Me.GroupBox4.TabIndex = 189
        Me.GroupBox4.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 257)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(949, 2)
        Me.GroupBox3.TabIndex = 184
        Me.GroupBox3.TabStop = False
        '
        'LblPstRate
        '
        Me.LblPstRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstRate.Location = New System.Drawing.Point(534, 78)
        Me.LblPstRate.Name = "LblPstRate"
        Me.LblPstRate.Size = New System.Drawing.Size(195, 18)
        Me.LblPstRate.TabIndex = 176
        Me.LblPstRate.Text = "PST Rate %:"
        Me.LblPstRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPSTRate
        '
        Me.C1NPSTRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPSTRate.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NPSTRate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPSTRate.Location = New System.Drawing.Point(730, 78)
        Me.C1NPSTRate.Name = "C1NPSTRate"
        Me.C1NPSTRate.Size = New System.Drawing.Size(111, 19)
        Me.C1NPSTRate.TabIndex = 6
        Me.C1NPSTRate.Tag = "PSTRATE"
        Me.C1NPSTRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblGstRate
        '
        Me.LblGstRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGstRate.Location = New System.Drawing.Point(42, 36)
        Me.LblGstRate.Name = "LblGstRate"
        Me.LblGstRate.Size = New System.Drawing.Size(225, 18)
        Me.LblGstRate.TabIndex = 172
        Me.LblGstRate.Text = "GST Rate %:"
        Me.LblGstRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NGstRate
        '
        Me.C1NGstRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NGstRate.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NGstRate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NGstRate.Location = New System.Drawing.Point(268, 36)
        Me.C1NGstRate.Name = "C1NGstRate"
        Me.C1NGstRate.Size = New System.Drawing.Size(111, 19)
        Me.C1NGstRate.TabIndex = 2
        Me.C1NGstRate.Tag = "GSTRATE"
        Me.C1NGstRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(949, 2)
        Me.GroupBox2.TabIndex = 168
        Me.GroupBox2.TabStop = False
        '
        'TxtOtherTax2Text
        '
        Me.TxtOtherTax2Text.BackColor = System.Drawing.Color.White
        Me.TxtOtherTax2Text.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtOtherTax2Text.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOtherTax2Text.Location = New System.Drawing.Point(268, 265)
        Me.TxtOtherTax2Text.MaxLength = 16
        Me.TxtOtherTax2Text.Name = "TxtOtherTax2Text"
        Me.TxtOtherTax2Text.Size = New System.Drawing.Size(176, 21)
        Me.TxtOtherTax2Text.TabIndex = 14
        Me.TxtOtherTax2Text.Tag = "OTHERTAX2TEXT"
        '
        'TxtOtherTax1Text
        '
        Me.TxtOtherTax1Text.BackColor = System.Drawing.Color.White
        Me.TxtOtherTax1Text.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtOtherTax1Text.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOtherTax1Text.Location = New System.Drawing.Point(268, 171)
        Me.TxtOtherTax1Text.MaxLength = 16
        Me.TxtOtherTax1Text.Name = "TxtOtherTax1Text"
        Me.TxtOtherTax1Text.Size = New System.Drawing.Size(176, 21)
        Me.TxtOtherTax1Text.TabIndex = 9
        Me.TxtOtherTax1Text.Tag = "OTHERTAX1TEXT"
        '
        'TxtProvPstText
        '
        Me.TxtProvPstText.BackColor = System.Drawing.Color.White
        Me.TxtProvPstText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProvPstText.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProvPstText.Location = New System.Drawing.Point(268, 78)
        Me.TxtProvPstText.MaxLength = 16
        Me.TxtProvPstText.Name = "TxtProvPstText"
        Me.TxtProvPstText.Size = New System.Drawing.Size(176, 21)
        Me.TxtProvPstText.TabIndex = 5
        Me.TxtProvPstText.Tag = "PROVPSTTEXT"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(42, 265)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(225, 18)
        Me.Label13.TabIndex = 137
        Me.Label13.Text = "Other Sales Tax / Fee 2:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(334, 636)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(95, 29)
        Me.BtnSave.TabIndex = 31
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
        Me.BtnCancel.Location = New System.Drawing.Point(510, 636)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(95, 29)
        Me.BtnCancel.TabIndex = 32
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 157)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(949, 2)
        Me.GroupBox1.TabIndex = 135
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(42, 171)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(225, 18)
        Me.Label6.TabIndex = 130
        Me.Label6.Text = "Other Sales Tax / Fee 1:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(42, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(225, 18)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "Provincial/State Sales Tax:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtGstNo
        '
        Me.TxtGstNo.BackColor = System.Drawing.Color.White
        Me.TxtGstNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtGstNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtGstNo.Location = New System.Drawing.Point(730, 12)
        Me.TxtGstNo.MaxLength = 15
        Me.TxtGstNo.Name = "TxtGstNo"
        Me.TxtGstNo.Size = New System.Drawing.Size(187, 21)
        Me.TxtGstNo.TabIndex = 1
        Me.TxtGstNo.Tag = "GSTNO"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(42, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(225, 18)
        Me.Label1.TabIndex = 125
        Me.Label1.Text = "Federal Sales Tax:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkGSTOnTax1
        '
        Me.ChkGSTOnTax1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkGSTOnTax1.Location = New System.Drawing.Point(268, 203)
        Me.ChkGSTOnTax1.Name = "ChkGSTOnTax1"
        Me.ChkGSTOnTax1.Size = New System.Drawing.Size(255, 20)
        Me.ChkGSTOnTax1.TabIndex = 12
        Me.ChkGSTOnTax1.Text = "Apply GST on Tax/Fee 1"
        Me.ChkGSTOnTax1.UseVisualStyleBackColor = True
        '
        'ChkPSTOnTax1
        '
        Me.ChkPSTOnTax1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkPSTOnTax1.Location = New System.Drawing.Point(268, 229)
        Me.ChkPSTOnTax1.Name = "ChkPSTOnTax1"
        Me.ChkPSTOnTax1.Size = New System.Drawing.Size(255, 20)
        Me.ChkPSTOnTax1.TabIndex = 13
        Me.ChkPSTOnTax1.Text = "Apply PST on Tax/Fee 1"
        Me.ChkPSTOnTax1.UseVisualStyleBackColor = True
        '
        'ChkPSTOnTax2
        '
        Me.ChkPSTOnTax2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkPSTOnTax2.Location = New System.Drawing.Point(268, 324)
        Me.ChkPSTOnTax2.Name = "ChkPSTOnTax2"
        Me.ChkPSTOnTax2.Size = New System.Drawing.Size(255, 20)
        Me.ChkPSTOnTax2.TabIndex = 18
        Me.ChkPSTOnTax2.Text = "Apply PST on Tax/Fee 2"
        Me.ChkPSTOnTax2.UseVisualStyleBackColor = True
        '
        'ChkGSTOnTax2
        '
        Me.ChkGSTOnTax2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkGSTOnTax2.Location = New System.Drawing.Point(268, 298)
        Me.ChkGSTOnTax2.Name = "ChkGSTOnTax2"
        Me.ChkGSTOnTax2.Size = New System.Drawing.Size(255, 20)
        Me.ChkGSTOnTax2.TabIndex = 17
        Me.ChkGSTOnTax2.Text = "Apply GST on Tax/Fee 2"
        Me.ChkGSTOnTax2.UseVisualStyleBackColor = True
        '
        'ChkPSTOnTax3
        '
        Me.ChkPSTOnTax3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkPSTOnTax3.Location = New System.Drawing.Point(268, 422)
        Me.ChkPSTOnTax3.Name = "ChkPSTOnTax3"
        Me.ChkPSTOnTax3.Size = New System.Drawing.Size(255, 20)
        Me.ChkPSTOnTax3.TabIndex = 23
        Me.ChkPSTOnTax3.Text = "Apply PST on Tax/Fee 3"
        Me.ChkPSTOnTax3.UseVisualStyleBackColor = True
        '
        'ChkGSTOnTax3
        '
        Me.ChkGSTOnTax3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkGSTOnTax3.Location = New System.Drawing.Point(268, 396)
        Me.ChkGSTOnTax3.Name = "ChkGSTOnTax3"
        Me.ChkGSTOnTax3.Size = New System.Drawing.Size(255, 20)
        Me.ChkGSTOnTax3.TabIndex = 22
        Me.ChkGSTOnTax3.Text = "Apply GST on Tax/Fee 3"
        Me.ChkGSTOnTax3.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(42, 364)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(225, 18)
        Me.Label8.TabIndex = 213
        Me.Label8.Text = "Other Sales Tax / Fee 3:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtOtherTax3Text
        '
        Me.TxtOtherTax3Text.BackColor = System.Drawing.Color.White
        Me.TxtOtherTax3Text.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtOtherTax3Text.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOtherTax3Text.Location = New System.Drawing.Point(268, 364)
        Me.TxtOtherTax3Text.MaxLength = 16
        Me.TxtOtherTax3Text.Name = "TxtOtherTax3Text"
        Me.TxtOtherTax3Text.Size = New System.Drawing.Size(176, 21)
        Me.TxtOtherTax3Text.TabIndex = 19
        Me.TxtOtherTax3Text.Tag = "OTHERTAX3TEXT"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(-2, 356)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(949, 2)
        Me.GroupBox5.TabIndex = 214
        Me.GroupBox5.TabStop = False
        '
        'C1NOtherTax3
        '
        Me.C1NOtherTax3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NOtherTax3.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NOtherTax3.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax3.Location = New System.Drawing.Point(730, 364)
        Me.C1NOtherTax3.Name = "C1NOtherTax3"
        Me.C1NOtherTax3.Size = New System.Drawing.Size(111, 19)
        Me.C1NOtherTax3.TabIndex = 20
        Me.C1NOtherTax3.Tag = "OTHERTAX3"
        Me.C1NOtherTax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblOtherTax3Amt
        '
        Me.LblOtherTax3Amt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3Amt.Location = New System.Drawing.Point(534, 396)
        Me.LblOtherTax3Amt.Name = "LblOtherTax3Amt"
        Me.LblOtherTax3Amt.Size = New System.Drawing.Size(195, 18)
        Me.LblOtherTax3Amt.TabIndex = 216
        Me.LblOtherTax3Amt.Text = "Other Tax  / Fee 3 $$ Each:"
        Me.LblOtherTax3Amt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax3
        '
        Me.LblOtherTax3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3.Location = New System.Drawing.Point(534, 364)
        Me.LblOtherTax3.Name = "LblOtherTax3"
        Me.LblOtherTax3.Size = New System.Drawing.Size(195, 18)
        Me.LblOtherTax3.TabIndex = 215
        Me.LblOtherTax3.Text = "Other Tax / Fee 3 Rate %:"
        Me.LblOtherTax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax3Amt
        '
        Me.C1NOtherTax3Amt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NOtherTax3Amt.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherTax3Amt.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax3Amt.Location = New System.Drawing.Point(730, 396)
        Me.C1NOtherTax3Amt.Name = "C1NOtherTax3Amt"
        Me.C1NOtherTax3Amt.Size = New System.Drawing.Size(111, 19)
        Me.C1NOtherTax3Amt.TabIndex = 21
        Me.C1NOtherTax3Amt.Tag = "OTHERTAX3AMT"
        Me.C1NOtherTax3Amt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkPSTOnTax4
        '
        Me.ChkPSTOnTax4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkPSTOnTax4.Location = New System.Drawing.Point(268, 523)
        Me.ChkPSTOnTax4.Name = "ChkPSTOnTax4"
        Me.ChkPSTOnTax4.Size = New System.Drawing.Size(255, 20)
        Me.ChkPSTOnTax4.TabIndex = 28
        Me.ChkPSTOnTax4.Text = "Apply PST on Tax/Fee 4"
        Me.ChkPSTOnTax4.UseVisualStyleBackColor = True
        '
        'ChkGSTOnTax4
        '
        Me.ChkGSTOnTax4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkGSTOnTax4.Location = New System.Drawing.Point(268, 497)
        Me.ChkGSTOnTax4.Name = "ChkGSTOnTax4"
        Me.ChkGSTOnTax4.Size = New System.Drawing.Size(255, 20)
        Me.ChkGSTOnTax4.TabIndex = 27
        Me.ChkGSTOnTax4.Text = "Apply GST on Tax/Fee 4"
        Me.ChkGSTOnTax4.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(42, 464)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(225, 18)
        Me.Label11.TabIndex = 222
        Me.Label11.Text = "Other Sales Tax / Fee 4:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtOtherTax4Text
        '
        Me.TxtOtherTax4Text.BackColor = System.Drawing.Color.White
        Me.TxtOtherTax4Text.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtOtherTax4Text.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOtherTax4Text.Location = New System.Drawing.Point(268, 464)
        Me.TxtOtherTax4Text.MaxLength = 16
        Me.TxtOtherTax4Text.Name = "TxtOtherTax4Text"
        Me.TxtOtherTax4Text.Size = New System.Drawing.Size(176, 21)
        Me.TxtOtherTax4Text.TabIndex = 24
        Me.TxtOtherTax4Text.Tag = "OTHERTAX4TEXT"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Gray
        Me.GroupBox6.Location = New System.Drawing.Point(-4, 456)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(949, 2)
        Me.GroupBox6.TabIndex = 223
        Me.GroupBox6.TabStop = False
        '
        'C1NOtherTax4
        '
        Me.C1NOtherTax4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NOtherTax4.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NOtherTax4.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax4.Location = New System.Drawing.Point(730, 464)
        Me.C1NOtherTax4.Name = "C1NOtherTax4"
        Me.C1NOtherTax4.Size = New System.Drawing.Size(111, 19)
        Me.C1NOtherTax4.TabIndex = 25
        Me.C1NOtherTax4.Tag = "OTHERTAX4"
        Me.C1NOtherTax4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblOtherTax4Amt
        '
        Me.LblOtherTax4Amt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4Amt.Location = New System.Drawing.Point(534, 496)
        Me.LblOtherTax4Amt.Name = "LblOtherTax4Amt"
        Me.LblOtherTax4Amt.Size = New System.Drawing.Size(195, 18)
        Me.LblOtherTax4Amt.TabIndex = 225
        Me.LblOtherTax4Amt.Text = "Other Tax  / Fee 4 $$ Each:"
        Me.LblOtherTax4Amt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax4
        '
        Me.LblOtherTax4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4.Location = New System.Drawing.Point(534, 464)
        Me.LblOtherTax4.Name = "LblOtherTax4"
        Me.LblOtherTax4.Size = New System.Drawing.Size(195, 18)
        Me.LblOtherTax4.TabIndex = 224
        Me.LblOtherTax4.Text = "Other Tax / Fee 4 Rate %:"
        Me.LblOtherTax4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax4Amt
        '
        Me.C1NOtherTax4Amt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NOtherTax4Amt.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherTax4Amt.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax4Amt.Location = New System.Drawing.Point(730, 496)
        Me.C1NOtherTax4Amt.Name = "C1NOtherTax4Amt"
        Me.C1NOtherTax4Amt.Size = New System.Drawing.Size(111, 19)
        Me.C1NOtherTax4Amt.TabIndex = 26
        Me.C1NOtherTax4Amt.Tag = "OTHERTAX4AMT"
        Me.C1NOtherTax4Amt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Gray
        Me.GroupBox7.Location = New System.Drawing.Point(0, 619)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(949, 2)
        Me.GroupBox7.TabIndex = 226
        Me.GroupBox7.TabStop = False
        '
        'ChkPstOnLevy
        '
        Me.ChkPstOnLevy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkPstOnLevy.Location = New System.Drawing.Point(268, 586)
        Me.ChkPstOnLevy.Name = "ChkPstOnLevy"
        Me.ChkPstOnLevy.Size = New System.Drawing.Size(331, 20)
        Me.ChkPstOnLevy.TabIndex = 30
        Me.ChkPstOnLevy.Text = "Apply PST on Environment Handling Levy/Fee"
        Me.ChkPstOnLevy.UseVisualStyleBackColor = True
        '
        'ChkGstOnLevy
        '
        Me.ChkGstOnLevy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkGstOnLevy.Location = New System.Drawing.Point(268, 560)
        Me.ChkGstOnLevy.Name = "ChkGstOnLevy"
        Me.ChkGstOnLevy.Size = New System.Drawing.Size(439, 20)
        Me.ChkGstOnLevy.TabIndex = 29
        Me.ChkGstOnLevy.Text = "Apply GST on Environment Handling Levy/Fee"
        Me.ChkGstOnLevy.UseVisualStyleBackColor = True
        '
        'TaxDefault
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(945, 683)
        Me.Controls.Add(Me.ChkPstOnLevy)
        Me.Controls.Add(Me.ChkGstOnLevy)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.ChkPSTOnTax4)
        Me.Controls.Add(Me.ChkGSTOnTax4)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtOtherTax4Text)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.C1NOtherTax4)
        Me.Controls.Add(Me.LblOtherTax4Amt)
        Me.Controls.Add(Me.LblOtherTax4)
        Me.Controls.Add(Me.C1NOtherTax4Amt)
        Me.Controls.Add(Me.ChkPSTOnTax3)
        Me.Controls.Add(Me.ChkGSTOnTax3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtOtherTax3Text)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.C1NOtherTax3)
        Me.Controls.Add(Me.LblOtherTax3Amt)
        Me.Controls.Add(Me.LblOtherTax3)
        Me.Controls.Add(Me.C1NOtherTax3Amt)
        Me.Controls.Add(Me.ChkPSTOnTax2)
        Me.Controls.Add(Me.ChkGSTOnTax2)
        Me.Controls.Add(Me.ChkPSTOnTax1)
        Me.Controls.Add(Me.ChkGSTOnTax1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.C1NOldGstRate)
        Me.Controls.Add(Me.C1DGstDate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.TxtFedGSTText)
        Me.Controls.Add(Me.C1NOldPstRate)
        Me.Controls.Add(Me.LblGst)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.LblGstRate)
        Me.Controls.Add(Me.C1DPstDate)
        Me.Controls.Add(Me.C1NGstRate)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TxtGstNo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtOtherTax2Text)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.C1NOtherTax2)
        Me.Controls.Add(Me.LblOtherTax1Amt)
        Me.Controls.Add(Me.LblOtherTax2Amt)
        Me.Controls.Add(Me.C1NOtherTax1Amt)
        Me.Controls.Add(Me.LblOtherTax2)
        Me.Controls.Add(Me.LblOtherTax1)
        Me.Controls.Add(Me.C1NOtherTax2Amt)
        Me.Controls.Add(Me.C1NOtherTax1)
        Me.Controls.Add(Me.TxtProvPstText)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LblPstRate)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.C1NPSTRate)
        Me.Controls.Add(Me.TxtOtherTax1Text)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TaxDefault"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sales Tax Defaults"
        CType(Me.C1NOldPstRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DPstDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOldGstRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DGstDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax2Amt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax1Amt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPSTRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NGstRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax3Amt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax4Amt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LblPstRate As System.Windows.Forms.Label
    Friend WithEvents C1NPSTRate As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblGstRate As System.Windows.Forms.Label
    Friend WithEvents C1NGstRate As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtOtherTax2Text As System.Windows.Forms.TextBox
    Friend WithEvents TxtOtherTax1Text As System.Windows.Forms.TextBox
    Friend WithEvents TxtProvPstText As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtGstNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtFedGSTText As System.Windows.Forms.TextBox
    Friend WithEvents LblGst As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax1 As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax1 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOtherTax2 As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax2 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LblOtherTax1Amt As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax1Amt As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NOtherTax2Amt As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOtherTax2Amt As System.Windows.Forms.Label
    Friend WithEvents C1DGstDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents C1NOldGstRate As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents C1NOldPstRate As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1DPstDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ChkGSTOnTax1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPSTOnTax1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPSTOnTax2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkGSTOnTax2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPSTOnTax3 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkGSTOnTax3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtOtherTax3Text As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents C1NOtherTax3 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOtherTax3Amt As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax3 As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax3Amt As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkPSTOnTax4 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkGSTOnTax4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtOtherTax4Text As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents C1NOtherTax4 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOtherTax4Amt As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax4 As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax4Amt As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkPstOnLevy As System.Windows.Forms.CheckBox
    Friend WithEvents ChkGstOnLevy As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
