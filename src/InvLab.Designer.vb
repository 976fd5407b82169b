<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvLab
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
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents LblInvoice As System.Windows.Forms.Label
    Friend WithEvents DbGInvLab As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents C1NHours As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents TxtLabNo As System.Windows.Forms.TextBox
    Friend WithEvents LblLabourCodeCap As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ChkChgOtherTax2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgOtherTax1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgPst As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents C1NEach As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents C1NPrice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblPst As System.Windows.Forms.Label
    Friend WithEvents C1NPst As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOtherTax1 As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax1 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOtherTax2 As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax2 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents C1NLineTotal As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1NGST As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblGst As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkChgGst As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvLab))
        Me.ChkChgGst = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LblGst = New System.Windows.Forms.Label
        Me.C1NGST = New C1.Win.C1Input.C1NumericEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.C1NLineTotal = New C1.Win.C1Input.C1NumericEdit
        Me.LblOtherTax2 = New System.Windows.Forms.Label
        Me.C1NOtherTax2 = New C1.Win.C1Input.C1NumericEdit
        Me.LblOtherTax1 = New System.Windows.Forms.Label
        Me.C1NOtherTax1 = New C1.Win.C1Input.C1NumericEdit
        Me.LblPst = New System.Windows.Forms.Label
        Me.C1NPst = New C1.Win.C1Input.C1NumericEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.C1NPrice = New C1.Win.C1Input.C1NumericEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.C1NEach = New C1.Win.C1Input.C1NumericEdit
        Me.ChkChgOtherTax2 = New System.Windows.Forms.CheckBox
        Me.ChkChgOtherTax1 = New System.Windows.Forms.CheckBox
        Me.ChkChgPst = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.LblLabourCodeCap = New System.Windows.Forms.Label
        Me.TxtLabNo = New System.Windows.Forms.TextBox
        Me.C1NHours = New C1.Win.C1Input.C1NumericEdit
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BtnSave = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblInvoice = New System.Windows.Forms.Label
        Me.BtnExit = New System.Windows.Forms.Button
        Me.BtnDel = New System.Windows.Forms.Button
        Me.BtnEdit = New System.Windows.Forms.Button
        Me.BtnAdd = New System.Windows.Forms.Button
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.BtnHours = New System.Windows.Forms.Button
        Me.DbGInvLab = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.BtnParts = New System.Windows.Forms.Button
        Me.LblChg = New System.Windows.Forms.Label
        Me.C1NPstAmt = New C1.Win.C1Input.C1NumericEdit
        Me.LblPstAmt = New System.Windows.Forms.Label
        Me.TxtDesc = New System.Windows.Forms.TextBox
        Me.C1LPrice = New C1.Win.C1List.C1List
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ChkChgOtherTax4 = New System.Windows.Forms.CheckBox
        Me.ChkChgOtherTax3 = New System.Windows.Forms.CheckBox
        Me.LblOtherTax4 = New System.Windows.Forms.Label
        Me.C1NOtherTax4 = New C1.Win.C1Input.C1NumericEdit
        Me.LblOtherTax3 = New System.Windows.Forms.Label
        Me.C1NOtherTax3 = New C1.Win.C1Input.C1NumericEdit
        Me.ChkSupYn = New System.Windows.Forms.CheckBox
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLineTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NEach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGInvLab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPstAmt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1LPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherTax3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkChgGst
        '
        Me.ChkChgGst.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgGst.Location = New System.Drawing.Point(190, 544)
        Me.ChkChgGst.Name = "ChkChgGst"
        Me.ChkChgGst.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgGst.TabIndex = 11
        Me.ChkChgGst.Text = "Charge GST"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 597)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1304, 2)
        Me.GroupBox2.TabIndex = 193
        Me.GroupBox2.TabStop = False
        '
        'LblGst
        '
        Me.LblGst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGst.Location = New System.Drawing.Point(393, 681)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(225, 18)
        Me.LblGst.TabIndex = 192
        Me.LblGst.Text = "GST:"
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NGST
        '
        Me.C1NGST.BackColor = System.Drawing.Color.White
        Me.C1NGST.DataType = GetType(Double)
        Me.C1NGST.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NGST.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NGST.Location = New System.Drawing.Point(621, 681)
        Me.C1NGST.Name = "C1NGST"
        Me.C1NGST.Size = New System.Drawing.Size(152, 19)
        Me.C1NGST.TabIndex = 21
        Me.C1NGST.Tag = "GST"
        Me.C1NGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NGST.Value = 0.0R
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(988, 717)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 18)
        Me.Label6.TabIndex = 190
        Me.Label6.Text = "Line Total:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NLineTotal
        '
        Me.C1NLineTotal.BackColor = System.Drawing.Color.White
        Me.C1NLineTotal.DataType = GetType(Double)
        Me.C1NLineTotal.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NLineTotal.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLineTotal.Location = New System.Drawing.Point(1062, 717)
        Me.C1NLineTotal.Name = "C1NLineTotal"
        Me.C1NLineTotal.Size = New System.Drawing.Size(148, 19)
        Me.C1NLineTotal.TabIndex = 26
        Me.C1NLineTotal.Tag = "LINETOTAL"
        Me.C1NLineTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NLineTotal.Value = 0.0R
        '
        'LblOtherTax2
        '
        Me.LblOtherTax2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2.Location = New System.Drawing.Point(837, 630)
        Me.LblOtherTax2.Name = "LblOtherTax2"
        Me.LblOtherTax2.Size = New System.Drawing.Size(225, 18)
        Me.LblOtherTax2.TabIndex = 188
        Me.LblOtherTax2.Text = "Other Tax / Fee 2:"
        Me.LblOtherTax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax2
        '
        Me.C1NOtherTax2.BackColor = System.Drawing.Color.White
        Me.C1NOtherTax2.DataType = GetType(Double)
        Me.C1NOtherTax2.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherTax2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax2.Location = New System.Drawing.Point(1062, 630)
        Me.C1NOtherTax2.Name = "C1NOtherTax2"
        Me.C1NOtherTax2.Size = New System.Drawing.Size(152, 19)
        Me.C1NOtherTax2.TabIndex = 23
        Me.C1NOtherTax2.Tag = "OTHERTAX2"
        Me.C1NOtherTax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherTax2.Value = 0.0R
        '
        'LblOtherTax1
        '
        Me.LblOtherTax1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1.Location = New System.Drawing.Point(837, 605)
        Me.LblOtherTax1.Name = "LblOtherTax1"
        Me.LblOtherTax1.Size = New System.Drawing.Size(225, 18)
        Me.LblOtherTax1.TabIndex = 186
        Me.LblOtherTax1.Text = "Other Tax / Fee 1:"
        Me.LblOtherTax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax1
        '
        Me.C1NOtherTax1.BackColor = System.Drawing.Color.White
        Me.C1NOtherTax1.DataType = GetType(Double)
        Me.C1NOtherTax1.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherTax1.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax1.Location = New System.Drawing.Point(1062, 605)
        Me.C1NOtherTax1.Name = "C1NOtherTax1"
        Me.C1NOtherTax1.Size = New System.Drawing.Size(152, 19)
        Me.C1NOtherTax1.TabIndex = 22
        Me.C1NOtherTax1.Tag = "OTHERTAX1"
        Me.C1NOtherTax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherTax1.Value = 0.0R
        '
        'LblPst
        '
        Me.LblPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPst.Location = New System.Drawing.Point(393, 656)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(225, 18)
        Me.LblPst.TabIndex = 184
        Me.LblPst.Text = "PST:"
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPst
        '
        Me.C1NPst.BackColor = System.Drawing.Color.White
        Me.C1NPst.DataType = GetType(Double)
        Me.C1NPst.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPst.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPst.Location = New System.Drawing.Point(621, 656)
        Me.C1NPst.Name = "C1NPst"
        Me.C1NPst.Size = New System.Drawing.Size(152, 19)
        Me.C1NPst.TabIndex = 20
        Me.C1NPst.Tag = "PST"
        Me.C1NPst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPst.Value = 0.0R
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(393, 604)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(225, 18)
        Me.Label5.TabIndex = 182
        Me.Label5.Text = "Sub-Total:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPrice
        '
        Me.C1NPrice.BackColor = System.Drawing.Color.White
        Me.C1NPrice.DataType = GetType(Double)
        Me.C1NPrice.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPrice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPrice.Location = New System.Drawing.Point(621, 604)
        Me.C1NPrice.Name = "C1NPrice"
        Me.C1NPrice.Size = New System.Drawing.Size(152, 19)
        Me.C1NPrice.TabIndex = 18
        Me.C1NPrice.Tag = "PRICE"
        Me.C1NPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPrice.Value = 0.0R
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 605)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(185, 18)
        Me.Label2.TabIndex = 180
        Me.Label2.Text = "Per Hour:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NEach
        '
        Me.C1NEach.BackColor = System.Drawing.Color.White
        Me.C1NEach.DataType = GetType(Double)
        Me.C1NEach.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NEach.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NEach.Location = New System.Drawing.Point(190, 605)
        Me.C1NEach.Name = "C1NEach"
        Me.C1NEach.Size = New System.Drawing.Size(148, 19)
        Me.C1NEach.TabIndex = 17
        Me.C1NEach.Tag = "EACH"
        Me.C1NEach.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NEach.Value = 0.0R
        '
        'ChkChgOtherTax2
        '
        Me.ChkChgOtherTax2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax2.Location = New System.Drawing.Point(583, 570)
        Me.ChkChgOtherTax2.Name = "ChkChgOtherTax2"
        Me.ChkChgOtherTax2.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgOtherTax2.TabIndex = 14
        Me.ChkChgOtherTax2.Text = "Charge Other Tax / Fee 2"
        '
        'ChkChgOtherTax1
        '
        Me.ChkChgOtherTax1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax1.Location = New System.Drawing.Point(583, 544)
        Me.ChkChgOtherTax1.Name = "ChkChgOtherTax1"
        Me.ChkChgOtherTax1.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgOtherTax1.TabIndex = 13
        Me.ChkChgOtherTax1.Text = "Charge Other Tax / Fee 1"
        '
        'ChkChgPst
        '
        Me.ChkChgPst.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgPst.Location = New System.Drawing.Point(190, 570)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgPst.TabIndex = 12
        Me.ChkChgPst.Text = "Charge PST"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 459)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 18)
        Me.Label4.TabIndex = 175
        Me.Label4.Text = "Description:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLabourCodeCap
        '
        Me.LblLabourCodeCap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLabourCodeCap.Location = New System.Drawing.Point(19, 384)
        Me.LblLabourCodeCap.Name = "LblLabourCodeCap"
        Me.LblLabourCodeCap.Size = New System.Drawing.Size(108, 18)
        Me.LblLabourCodeCap.TabIndex = 174
        Me.LblLabourCodeCap.Text = "Labour Code:"
        Me.LblLabourCodeCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLabNo
        '
        Me.TxtLabNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtLabNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLabNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtLabNo.Location = New System.Drawing.Point(128, 384)
        Me.TxtLabNo.MaxLength = 20
        Me.TxtLabNo.Name = "TxtLabNo"
        Me.TxtLabNo.Size = New System.Drawing.Size(208, 21)
        Me.TxtLabNo.TabIndex = 8
        Me.TxtLabNo.Tag = "LABNO"
        '
        'C1NHours
        '
        Me.C1NHours.BackColor = System.Drawing.Color.White
        Me.C1NHours.DataType = GetType(Double)
        Me.C1NHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NHours.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NHours.Location = New System.Drawing.Point(128, 358)
        Me.C1NHours.Name = "C1NHours"
        Me.C1NHours.Size = New System.Drawing.Size(136, 18)
        Me.C1NHours.TabIndex = 7
        Me.C1NHours.Tag = Nothing
        Me.C1NHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NHours.Value = 0.0R
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(804, 715)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 27)
        Me.BtnCancel.TabIndex = 28
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(686, 715)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 27)
        Me.BtnSave.TabIndex = 27
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 358)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 18)
        Me.Label1.TabIndex = 170
        Me.Label1.Text = "Hours:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 338)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1304, 2)
        Me.GroupBox1.TabIndex = 78
        Me.GroupBox1.TabStop = False
        '
        'LblInvoice
        '
        Me.LblInvoice.BackColor = System.Drawing.Color.LightGray
        Me.LblInvoice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvoice.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblInvoice.Location = New System.Drawing.Point(975, 378)
        Me.LblInvoice.Name = "LblInvoice"
        Me.LblInvoice.Size = New System.Drawing.Size(176, 24)
        Me.LblInvoice.TabIndex = 77
        Me.LblInvoice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(1062, 305)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 27)
        Me.BtnExit.TabIndex = 6
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnDel
        '
        Me.BtnDel.AccessibleDescription = ""
        Me.BtnDel.AccessibleName = ""
        Me.BtnDel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDel.Location = New System.Drawing.Point(517, 305)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(100, 27)
        Me.BtnDel.TabIndex = 3
        Me.BtnDel.Text = "&Delete"
        Me.BtnDel.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(128, 305)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(100, 27)
        Me.BtnEdit.TabIndex = 1
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(327, 305)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(100, 27)
        Me.BtnAdd.TabIndex = 2
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 298)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1304, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'BtnHours
        '
        Me.BtnHours.AccessibleDescription = ""
        Me.BtnHours.AccessibleName = ""
        Me.BtnHours.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnHours.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHours.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnHours.Location = New System.Drawing.Point(712, 305)
        Me.BtnHours.Name = "BtnHours"
        Me.BtnHours.Size = New System.Drawing.Size(100, 27)
        Me.BtnHours.TabIndex = 4
        Me.BtnHours.Text = "&Hours"
        Me.BtnHours.UseVisualStyleBackColor = False
        '
        'DbGInvLab
        '
        Me.DbGInvLab.AllowUpdate = False
        Me.DbGInvLab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGInvLab.Caption = "Invoice Labour Detail"
        Me.DbGInvLab.CaptionHeight = 17
        Me.DbGInvLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGInvLab.ForeColor = System.Drawing.Color.Red
        Me.DbGInvLab.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGInvLab.Images.Add(CType(resources.GetObject("DbGInvLab.Images"), System.Drawing.Image))
        Me.DbGInvLab.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGInvLab.Location = New System.Drawing.Point(9, 12)
        Me.DbGInvLab.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGInvLab.Name = "DbGInvLab"
        Me.DbGInvLab.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGInvLab.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGInvLab.PreviewInfo.ZoomFactor = 75
        Me.DbGInvLab.PrintInfo.MeasurementDevice = CType(1, C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum)
        Me.DbGInvLab.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGInvLab.RowHeight = 18
        Me.DbGInvLab.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGInvLab.Size = New System.Drawing.Size(1279, 275)
        Me.DbGInvLab.TabIndex = 0
        Me.DbGInvLab.Text = "Invoice Labour Detail"
        Me.DbGInvLab.UseCompatibleTextRendering = False
        Me.DbGInvLab.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGInvLab.PropBag = resources.GetString("DbGInvLab.PropBag")
        '
        'BtnParts
        '
        Me.BtnParts.AccessibleDescription = ""
        Me.BtnParts.AccessibleName = ""
        Me.BtnParts.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnParts.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnParts.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnParts.Location = New System.Drawing.Point(875, 305)
        Me.BtnParts.Name = "BtnParts"
        Me.BtnParts.Size = New System.Drawing.Size(100, 27)
        Me.BtnParts.TabIndex = 5
        Me.BtnParts.Text = "To &Parts"
        Me.BtnParts.UseVisualStyleBackColor = False
        '
        'LblChg
        '
        Me.LblChg.BackColor = System.Drawing.Color.Silver
        Me.LblChg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblChg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblChg.ForeColor = System.Drawing.Color.Navy
        Me.LblChg.Location = New System.Drawing.Point(477, 385)
        Me.LblChg.Name = "LblChg"
        Me.LblChg.Size = New System.Drawing.Size(458, 19)
        Me.LblChg.TabIndex = 413
        Me.LblChg.Text = "Updated by:"
        Me.LblChg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'C1NPstAmt
        '
        Me.C1NPstAmt.BackColor = System.Drawing.Color.White
        Me.C1NPstAmt.DataType = GetType(Double)
        Me.C1NPstAmt.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPstAmt.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPstAmt.Location = New System.Drawing.Point(621, 629)
        Me.C1NPstAmt.Name = "C1NPstAmt"
        Me.C1NPstAmt.Size = New System.Drawing.Size(152, 19)
        Me.C1NPstAmt.TabIndex = 19
        Me.C1NPstAmt.Tag = "PST"
        Me.C1NPstAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPstAmt.Value = 0.0R
        '
        'LblPstAmt
        '
        Me.LblPstAmt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstAmt.Location = New System.Drawing.Point(393, 629)
        Me.LblPstAmt.Name = "LblPstAmt"
        Me.LblPstAmt.Size = New System.Drawing.Size(225, 18)
        Me.LblPstAmt.TabIndex = 415
        Me.LblPstAmt.Text = "Charge PST on Amount:"
        Me.LblPstAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDesc
        '
        Me.TxtDesc.Location = New System.Drawing.Point(128, 411)
        Me.TxtDesc.MaxLength = 500
        Me.TxtDesc.Multiline = True
        Me.TxtDesc.Name = "TxtDesc"
        Me.TxtDesc.Size = New System.Drawing.Size(1023, 96)
        Me.TxtDesc.TabIndex = 9
        Me.TxtDesc.Tag = "DESC"
        '
        'C1LPrice
        '
        Me.C1LPrice.Caption = "Rate Per Hour"
        Me.C1LPrice.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.C1LPrice.DeadAreaBackColor = System.Drawing.SystemColors.ControlDark
        Me.C1LPrice.Images.Add(CType(resources.GetObject("C1LPrice.Images"), System.Drawing.Image))
        Me.C1LPrice.Location = New System.Drawing.Point(23, 630)
        Me.C1LPrice.MatchEntryTimeout = CType(2000, Long)
        Me.C1LPrice.Name = "C1LPrice"
        Me.C1LPrice.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.C1LPrice.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.C1LPrice.PreviewInfo.ZoomFactor = 75
        Me.C1LPrice.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1LPrice.Size = New System.Drawing.Size(324, 132)
        Me.C1LPrice.TabIndex = 417
        Me.C1LPrice.Text = "C1List1"
        Me.C1LPrice.PropBag = resources.GetString("C1LPrice.PropBag")
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 536)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1304, 2)
        Me.GroupBox3.TabIndex = 418
        Me.GroupBox3.TabStop = False
        '
        'ChkChgOtherTax4
        '
        Me.ChkChgOtherTax4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax4.Location = New System.Drawing.Point(938, 571)
        Me.ChkChgOtherTax4.Name = "ChkChgOtherTax4"
        Me.ChkChgOtherTax4.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgOtherTax4.TabIndex = 16
        Me.ChkChgOtherTax4.Text = "Charge Other Tax / Fee 4"
        '
        'ChkChgOtherTax3
        '
        Me.ChkChgOtherTax3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax3.Location = New System.Drawing.Point(938, 545)
        Me.ChkChgOtherTax3.Name = "ChkChgOtherTax3"
        Me.ChkChgOtherTax3.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgOtherTax3.TabIndex = 15
        Me.ChkChgOtherTax3.Text = "Charge Other Tax / Fee 3"
        '
        'LblOtherTax4
        '
        Me.LblOtherTax4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4.Location = New System.Drawing.Point(837, 680)
        Me.LblOtherTax4.Name = "LblOtherTax4"
        Me.LblOtherTax4.Size = New System.Drawing.Size(225, 18)
        Me.LblOtherTax4.TabIndex = 429
        Me.LblOtherTax4.Text = "Other Tax / Fee 4:"
        Me.LblOtherTax4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax4
        '
        Me.C1NOtherTax4.BackColor = System.Drawing.Color.White
        Me.C1NOtherTax4.DataType = GetType(Double)
        Me.C1NOtherTax4.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherTax4.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax4.Location = New System.Drawing.Point(1062, 680)
        Me.C1NOtherTax4.Name = "C1NOtherTax4"
        Me.C1NOtherTax4.Size = New System.Drawing.Size(152, 19)
        Me.C1NOtherTax4.TabIndex = 25
        Me.C1NOtherTax4.Tag = "OTHERTAX4"
        Me.C1NOtherTax4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherTax4.Value = 0.0R
        '
        'LblOtherTax3
        '
        Me.LblOtherTax3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3.Location = New System.Drawing.Point(837, 656)
        Me.LblOtherTax3.Name = "LblOtherTax3"
        Me.LblOtherTax3.Size = New System.Drawing.Size(225, 18)
        Me.LblOtherTax3.TabIndex = 428
        Me.LblOtherTax3.Text = "Other Tax / Fee 3:"
        Me.LblOtherTax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherTax3
        '
        Me.C1NOtherTax3.BackColor = System.Drawing.Color.White
        Me.C1NOtherTax3.DataType = GetType(Double)
        Me.C1NOtherTax3.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherTax3.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherTax3.Location = New System.Drawing.Point(1062, 656)
        Me.C1NOtherTax3.Name = "C1NOtherTax3"
        Me.C1NOtherTax3.Size = New System.Drawing.Size(152, 19)
        Me.C1NOtherTax3.TabIndex = 24
        Me.C1NOtherTax3.Tag = "OTHERTAX3"
        Me.C1NOtherTax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherTax3.Value = 0.0R
        '
        'ChkSupYn
        '
        Me.ChkSupYn.BackColor = System.Drawing.Color.Transparent
        Me.ChkSupYn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkSupYn.Location = New System.Drawing.Point(190, 511)
        Me.ChkSupYn.Name = "ChkSupYn"
        Me.ChkSupYn.Size = New System.Drawing.Size(272, 19)
        Me.ChkSupYn.TabIndex = 10
        Me.ChkSupYn.Tag = "SUPYN"
        Me.ChkSupYn.Text = "Charge Shop Supplies $$ On this Line "
        Me.ChkSupYn.UseVisualStyleBackColor = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'InvLab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(1300, 767)
        Me.Controls.Add(Me.ChkSupYn)
        Me.Controls.Add(Me.LblOtherTax4)
        Me.Controls.Add(Me.C1NOtherTax4)
        Me.Controls.Add(Me.LblOtherTax3)
        Me.Controls.Add(Me.C1NOtherTax3)
        Me.Controls.Add(Me.ChkChgOtherTax4)
        Me.Controls.Add(Me.ChkChgOtherTax3)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.C1LPrice)
        Me.Controls.Add(Me.TxtDesc)
        Me.Controls.Add(Me.C1NPstAmt)
        Me.Controls.Add(Me.LblPstAmt)
        Me.Controls.Add(Me.LblChg)
        Me.Controls.Add(Me.BtnParts)
        Me.Controls.Add(Me.BtnHours)
        Me.Controls.Add(Me.LblInvoice)
        Me.Controls.Add(Me.ChkChgGst)
        Me.Controls.Add(Me.DbGInvLab)
        Me.Controls.Add(Me.ChkChgOtherTax2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ChkChgOtherTax1)
        Me.Controls.Add(Me.C1NPrice)
        Me.Controls.Add(Me.ChkChgPst)
        Me.Controls.Add(Me.LblGst)
        Me.Controls.Add(Me.LblLabourCodeCap)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtLabNo)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.C1NHours)
        Me.Controls.Add(Me.C1NGST)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.C1NEach)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.C1NLineTotal)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.LblOtherTax2)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.C1NOtherTax2)
        Me.Controls.Add(Me.C1NPst)
        Me.Controls.Add(Me.LblOtherTax1)
        Me.Controls.Add(Me.LblPst)
        Me.Controls.Add(Me.C1NOtherTax1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InvLab"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Invoice Labour Detail"
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLineTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NEach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGInvLab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPstAmt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1LPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherTax3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnHours As System.Windows.Forms.Button
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents BtnParts As System.Windows.Forms.Button
    Friend WithEvents LblChg As System.Windows.Forms.Label
    Friend WithEvents C1NPstAmt As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblPstAmt As System.Windows.Forms.Label
    Friend WithEvents TxtDesc As System.Windows.Forms.TextBox
    Friend WithEvents C1LPrice As C1.Win.C1List.C1List
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkChgOtherTax4 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgOtherTax3 As System.Windows.Forms.CheckBox
    Friend WithEvents LblOtherTax4 As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax4 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOtherTax3 As System.Windows.Forms.Label
    Friend WithEvents C1NOtherTax3 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkSupYn As System.Windows.Forms.CheckBox
End Class
