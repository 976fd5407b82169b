Imports C1.Win.C1Sizer
Imports C1.Win.C1Input
Imports C1.Win.C1SpellChecker

Partial Class LabEdit
    Inherits System.Windows.Forms.Form

    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents C1NFleetPrice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkChgGST As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOverRideTax As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents C1NHours As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblChg As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LblHourPst As System.Windows.Forms.Label
    Friend WithEvents C1NPstAmt As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblFleetPst As System.Windows.Forms.Label
    Friend WithEvents C1NFleetPstAmt As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents C1NPrice2 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents C1NPrice3 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblHourPst2 As System.Windows.Forms.Label
    Friend WithEvents C1NPstAmt2 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblHourPst3 As System.Windows.Forms.Label
    Friend WithEvents C1NPstAmt3 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents LblCatCode As System.Windows.Forms.Label
    Friend WithEvents TxtCatCode As System.Windows.Forms.TextBox
    Friend WithEvents LblCatCap As System.Windows.Forms.Label
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
    Friend WithEvents ChkChgOtherTax3 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgOtherTax4 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkNoSupYn As System.Windows.Forms.CheckBox
    Private components As System.ComponentModel.IContainer
    Friend WithEvents TxtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtLabNo As System.Windows.Forms.TextBox
    Friend WithEvents LblLabNo As System.Windows.Forms.Label
    Friend WithEvents C1NPrice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ChkChgPst As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgOtherTax1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkChgOtherTax2 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LabEdit))
        Me.ChkChgOtherTax2 = New System.Windows.Forms.CheckBox()
        Me.ChkChgOtherTax1 = New System.Windows.Forms.CheckBox()
        Me.ChkChgPst = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.C1NPrice = New C1.Win.C1Input.C1NumericEdit()
        Me.TxtDescription = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtLabNo = New System.Windows.Forms.TextBox()
        Me.LblLabNo = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.C1NFleetPrice = New C1.Win.C1Input.C1NumericEdit()
        Me.ChkChgGST = New System.Windows.Forms.CheckBox()
        Me.ChkOverRideTax = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.C1NHours = New C1.Win.C1Input.C1NumericEdit()
        Me.LblChg = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LblHourPst = New System.Windows.Forms.Label()
        Me.C1NPstAmt = New C1.Win.C1Input.C1NumericEdit()
        Me.LblFleetPst = New System.Windows.Forms.Label()
        Me.C1NFleetPstAmt = New C1.Win.C1Input.C1NumericEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.C1NPrice2 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.C1NPrice3 = New C1.Win.C1Input.C1NumericEdit()
        Me.LblHourPst2 = New System.Windows.Forms.Label()
        Me.C1NPstAmt2 = New C1.Win.C1Input.C1NumericEdit()
        Me.LblHourPst3 = New System.Windows.Forms.Label()
        Me.C1NPstAmt3 = New C1.Win.C1Input.C1NumericEdit()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.LblCatCode = New System.Windows.Forms.Label()
        Me.TxtCatCode = New System.Windows.Forms.TextBox()
        Me.LblCatCap = New System.Windows.Forms.Label()
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        Me.ChkChgOtherTax3 = New System.Windows.Forms.CheckBox()
        Me.ChkChgOtherTax4 = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.ChkNoSupYn = New System.Windows.Forms.CheckBox()
        CType(Me.C1NPrice,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.C1SLight,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.C1NFleetPrice,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.C1NHours,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.C1NPstAmt,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.C1NFleetPstAmt,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.C1NPrice2,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.C1NPrice3,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.C1NPstAmt2,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.C1NPstAmt3,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.C1SpellCheck,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'ChkChgOtherTax2
        '
        Me.ChkChgOtherTax2.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax2.Location = New System.Drawing.Point(594, 402)
        Me.ChkChgOtherTax2.Name = "ChkChgOtherTax2"
        Me.ChkChgOtherTax2.Size = New System.Drawing.Size(265, 19)
        Me.ChkChgOtherTax2.TabIndex = 15
        Me.ChkChgOtherTax2.Text = "Charge Other Tax 2"
        '
        'ChkChgOtherTax1
        '
        Me.ChkChgOtherTax1.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax1.Location = New System.Drawing.Point(594, 377)
        Me.ChkChgOtherTax1.Name = "ChkChgOtherTax1"
        Me.ChkChgOtherTax1.Size = New System.Drawing.Size(265, 19)
        Me.ChkChgOtherTax1.TabIndex = 14
        Me.ChkChgOtherTax1.Text = "Charge Other Tax 1"
        '
        'ChkChgPst
        '
        Me.ChkChgPst.Checked = true
        Me.ChkChgPst.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkChgPst.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.ChkChgPst.Location = New System.Drawing.Point(188, 412)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(271, 19)
        Me.ChkChgPst.TabIndex = 13
        Me.ChkChgPst.Text = "Charge PST"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.Location = New System.Drawing.Point(38, 231)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 18)
        Me.Label3.TabIndex = 139
        Me.Label3.Text = "Regular Rate Per Hour:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPrice
        '
        Me.C1NPrice.DataType = GetType(Double)
        Me.C1NPrice.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NPrice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPrice.Location = New System.Drawing.Point(188, 231)
        Me.C1NPrice.Name = "C1NPrice"
        Me.C1NPrice.Size = New System.Drawing.Size(143, 19)
        Me.C1NPrice.TabIndex = 4
        Me.C1NPrice.Tag = Nothing
        Me.C1NPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPrice.Value = 0R
        '
        'TxtDescription
        '
        Me.TxtDescription.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TxtDescription.Location = New System.Drawing.Point(188, 81)
        Me.TxtDescription.MaxLength = 500
        Me.TxtDescription.Multiline = true
        Me.TxtDescription.Name = "TxtDescription"
        Me.TxtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtDescription.Size = New System.Drawing.Size(696, 92)
        Me.TxtDescription.TabIndex = 2
        Me.TxtDescription.Tag = "DESCRIPT"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(38, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 18)
        Me.Label1.TabIndex = 137
        Me.Label1.Text = "Description:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(331, 573)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 20
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = false
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(475, 573)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 21
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = false
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 520)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(896, 2)
        Me.GroupBox1.TabIndex = 135
        Me.GroupBox1.TabStop = false
        '
        'TxtLabNo
        '
        Me.TxtLabNo.BackColor = System.Drawing.Color.White
        Me.TxtLabNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLabNo.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TxtLabNo.Location = New System.Drawing.Point(188, 19)
        Me.TxtLabNo.MaxLength = 20
        Me.TxtLabNo.Name = "TxtLabNo"
        Me.TxtLabNo.Size = New System.Drawing.Size(231, 21)
        Me.TxtLabNo.TabIndex = 0
        Me.TxtLabNo.Tag = "LABNO"
        '
        'LblLabNo
        '
        Me.LblLabNo.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LblLabNo.Location = New System.Drawing.Point(38, 19)
        Me.LblLabNo.Name = "LblLabNo"
        Me.LblLabNo.Size = New System.Drawing.Size(150, 18)
        Me.LblLabNo.TabIndex = 126
        Me.LblLabNo.Text = "Labour Rate Code:"
        Me.LblLabNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 179)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(896, 2)
        Me.GroupBox2.TabIndex = 140
        Me.GroupBox2.TabStop = false
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 343)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(183, 18)
        Me.Label4.TabIndex = 142
        Me.Label4.Text = "Fleet - Price Per Hour:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NFleetPrice
        '
        Me.C1NFleetPrice.DataType = GetType(Double)
        Me.C1NFleetPrice.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NFleetPrice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFleetPrice.Location = New System.Drawing.Point(188, 343)
        Me.C1NFleetPrice.Name = "C1NFleetPrice"
        Me.C1NFleetPrice.Size = New System.Drawing.Size(143, 19)
        Me.C1NFleetPrice.TabIndex = 10
        Me.C1NFleetPrice.Tag = "FLEETPRICE"
        Me.C1NFleetPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFleetPrice.Value = 0R
        '
        'ChkChgGST
        '
        Me.ChkChgGST.Checked = true
        Me.ChkChgGST.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkChgGST.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.ChkChgGST.Location = New System.Drawing.Point(188, 382)
        Me.ChkChgGST.Name = "ChkChgGST"
        Me.ChkChgGST.Size = New System.Drawing.Size(271, 19)
        Me.ChkChgGST.TabIndex = 12
        Me.ChkChgGST.Text = "Charge GST"
        '
        'ChkOverRideTax
        '
        Me.ChkOverRideTax.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.ChkOverRideTax.Location = New System.Drawing.Point(227, 490)
        Me.ChkOverRideTax.Name = "ChkOverRideTax"
        Me.ChkOverRideTax.Size = New System.Drawing.Size(574, 19)
        Me.ChkOverRideTax.TabIndex = 18
        Me.ChkOverRideTax.Text = "Charge ALL Sales Tax checked - Over-ride all other exemptions / settings "
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 368)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(896, 2)
        Me.GroupBox3.TabIndex = 187
        Me.GroupBox3.TabStop = false
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.Location = New System.Drawing.Point(38, 201)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 18)
        Me.Label5.TabIndex = 189
        Me.Label5.Text = "# of Hours:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NHours
        '
        Me.C1NHours.DataType = GetType(Double)
        Me.C1NHours.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NHours.Location = New System.Drawing.Point(188, 201)
        Me.C1NHours.Name = "C1NHours"
        Me.C1NHours.Size = New System.Drawing.Size(143, 19)
        Me.C1NHours.TabIndex = 3
        Me.C1NHours.Tag = Nothing
        Me.C1NHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NHours.Value = 0R
        '
        'LblChg
        '
        Me.LblChg.BackColor = System.Drawing.Color.Silver
        Me.LblChg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblChg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LblChg.ForeColor = System.Drawing.Color.Navy
        Me.LblChg.Location = New System.Drawing.Point(514, 18)
        Me.LblChg.Name = "LblChg"
        Me.LblChg.Size = New System.Drawing.Size(370, 19)
        Me.LblChg.TabIndex = 411
        Me.LblChg.Text = "Updated by:"
        Me.LblChg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(0, 223)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(896, 2)
        Me.GroupBox4.TabIndex = 412
        Me.GroupBox4.TabStop = false
        '
        'LblHourPst
        '
        Me.LblHourPst.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LblHourPst.Location = New System.Drawing.Point(345, 231)
        Me.LblHourPst.Name = "LblHourPst"
        Me.LblHourPst.Size = New System.Drawing.Size(352, 18)
        Me.LblHourPst.TabIndex = 414
        Me.LblHourPst.Text = "Charge PST  on Amount -  Regular Rate Per Hour:"
        Me.LblHourPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPstAmt
        '
        Me.C1NPstAmt.DataType = GetType(Double)
        Me.C1NPstAmt.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NPstAmt.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPstAmt.Location = New System.Drawing.Point(697, 231)
        Me.C1NPstAmt.Name = "C1NPstAmt"
        Me.C1NPstAmt.Size = New System.Drawing.Size(143, 19)
        Me.C1NPstAmt.TabIndex = 5
        Me.C1NPstAmt.Tag = "PSTAMT"
        Me.C1NPstAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPstAmt.Value = 0R
        '
        'LblFleetPst
        '
        Me.LblFleetPst.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LblFleetPst.Location = New System.Drawing.Point(342, 343)
        Me.LblFleetPst.Name = "LblFleetPst"
        Me.LblFleetPst.Size = New System.Drawing.Size(355, 18)
        Me.LblFleetPst.TabIndex = 416
        Me.LblFleetPst.Text = "Charge PST  on Amount -  Fleet Price Per Hour:"
        Me.LblFleetPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NFleetPstAmt
        '
        Me.C1NFleetPstAmt.DataType = GetType(Double)
        Me.C1NFleetPstAmt.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NFleetPstAmt.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFleetPstAmt.Location = New System.Drawing.Point(697, 343)
        Me.C1NFleetPstAmt.Name = "C1NFleetPstAmt"
        Me.C1NFleetPstAmt.Size = New System.Drawing.Size(143, 19)
        Me.C1NFleetPstAmt.TabIndex = 11
        Me.C1NFleetPstAmt.Tag = "FLEETPSTAMT"
        Me.C1NFleetPstAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFleetPstAmt.Value = 0R
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.Location = New System.Drawing.Point(38, 271)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 18)
        Me.Label6.TabIndex = 418
        Me.Label6.Text = "2nd Rate Per Hour:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPrice2
        '
        Me.C1NPrice2.DataType = GetType(Double)
        Me.C1NPrice2.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NPrice2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPrice2.Location = New System.Drawing.Point(188, 271)
        Me.C1NPrice2.Name = "C1NPrice2"
        Me.C1NPrice2.Size = New System.Drawing.Size(143, 19)
        Me.C1NPrice2.TabIndex = 6
        Me.C1NPrice2.Tag = Nothing
        Me.C1NPrice2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPrice2.Value = 0R
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.Location = New System.Drawing.Point(38, 307)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 18)
        Me.Label7.TabIndex = 420
        Me.Label7.Text = "3rd Rate Per Hour:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPrice3
        '
        Me.C1NPrice3.DataType = GetType(Double)
        Me.C1NPrice3.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NPrice3.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPrice3.Location = New System.Drawing.Point(188, 307)
        Me.C1NPrice3.Name = "C1NPrice3"
        Me.C1NPrice3.Size = New System.Drawing.Size(143, 19)
        Me.C1NPrice3.TabIndex = 8
        Me.C1NPrice3.Tag = Nothing
        Me.C1NPrice3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPrice3.Value = 0R
        '
        'LblHourPst2
        '
        Me.LblHourPst2.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LblHourPst2.Location = New System.Drawing.Point(345, 271)
        Me.LblHourPst2.Name = "LblHourPst2"
        Me.LblHourPst2.Size = New System.Drawing.Size(352, 18)
        Me.LblHourPst2.TabIndex = 422
        Me.LblHourPst2.Text = "Charge PST  on Amount -  2nd Rate Per Hour:"
        Me.LblHourPst2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPstAmt2
        '
        Me.C1NPstAmt2.DataType = GetType(Double)
        Me.C1NPstAmt2.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NPstAmt2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPstAmt2.Location = New System.Drawing.Point(697, 271)
        Me.C1NPstAmt2.Name = "C1NPstAmt2"
        Me.C1NPstAmt2.Size = New System.Drawing.Size(143, 19)
        Me.C1NPstAmt2.TabIndex = 7
        Me.C1NPstAmt2.Tag = "PSTAMT2"
        Me.C1NPstAmt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPstAmt2.Value = 0R
        '
        'LblHourPst3
        '
        Me.LblHourPst3.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LblHourPst3.Location = New System.Drawing.Point(345, 307)
        Me.LblHourPst3.Name = "LblHourPst3"
        Me.LblHourPst3.Size = New System.Drawing.Size(352, 18)
        Me.LblHourPst3.TabIndex = 424
        Me.LblHourPst3.Text = "Charge PST  on Amount -  3rd Rate Per Hour:"
        Me.LblHourPst3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPstAmt3
        '
        Me.C1NPstAmt3.DataType = GetType(Double)
        Me.C1NPstAmt3.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NPstAmt3.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPstAmt3.Location = New System.Drawing.Point(697, 307)
        Me.C1NPstAmt3.Name = "C1NPstAmt3"
        Me.C1NPstAmt3.Size = New System.Drawing.Size(143, 19)
        Me.C1NPstAmt3.TabIndex = 9
        Me.C1NPstAmt3.Tag = "PSTAMT3"
        Me.C1NPstAmt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPstAmt3.Value = 0R
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(0, 256)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(896, 2)
        Me.GroupBox5.TabIndex = 425
        Me.GroupBox5.TabStop = false
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Gray
        Me.GroupBox6.Location = New System.Drawing.Point(0, 297)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(896, 2)
        Me.GroupBox6.TabIndex = 426
        Me.GroupBox6.TabStop = false
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Gray
        Me.GroupBox7.Location = New System.Drawing.Point(0, 332)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(896, 2)
        Me.GroupBox7.TabIndex = 427
        Me.GroupBox7.TabStop = false
        '
        'LblCatCode
        '
        Me.LblCatCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCatCode.Location = New System.Drawing.Point(406, 46)
        Me.LblCatCode.Name = "LblCatCode"
        Me.LblCatCode.Size = New System.Drawing.Size(480, 20)
        Me.LblCatCode.TabIndex = 430
        '
        'TxtCatCode
        '
        Me.TxtCatCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.TxtCatCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCatCode.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TxtCatCode.Location = New System.Drawing.Point(188, 46)
        Me.TxtCatCode.MaxLength = 20
        Me.TxtCatCode.Name = "TxtCatCode"
        Me.TxtCatCode.Size = New System.Drawing.Size(212, 21)
        Me.TxtCatCode.TabIndex = 1
        Me.TxtCatCode.Tag = "CATCODE"
        '
        'LblCatCap
        '
        Me.LblCatCap.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LblCatCap.Location = New System.Drawing.Point(38, 46)
        Me.LblCatCap.Name = "LblCatCap"
        Me.LblCatCap.Size = New System.Drawing.Size(150, 18)
        Me.LblCatCap.TabIndex = 429
        Me.LblCatCap.Text = "Labour Category Code:"
        Me.LblCatCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkChgOtherTax3
        '
        Me.ChkChgOtherTax3.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax3.Location = New System.Drawing.Point(594, 427)
        Me.ChkChgOtherTax3.Name = "ChkChgOtherTax3"
        Me.ChkChgOtherTax3.Size = New System.Drawing.Size(265, 19)
        Me.ChkChgOtherTax3.TabIndex = 16
        Me.ChkChgOtherTax3.Text = "Charge Other Tax 3"
        '
        'ChkChgOtherTax4
        '
        Me.ChkChgOtherTax4.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.ChkChgOtherTax4.Location = New System.Drawing.Point(594, 452)
        Me.ChkChgOtherTax4.Name = "ChkChgOtherTax4"
        Me.ChkChgOtherTax4.Size = New System.Drawing.Size(265, 19)
        Me.ChkChgOtherTax4.TabIndex = 17
        Me.ChkChgOtherTax4.Text = "Charge Other Tax 4"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Gray
        Me.GroupBox8.Location = New System.Drawing.Point(0, 555)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(896, 2)
        Me.GroupBox8.TabIndex = 431
        Me.GroupBox8.TabStop = false
        '
        'ChkNoSupYn
        '
        Me.ChkNoSupYn.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.ChkNoSupYn.Location = New System.Drawing.Point(227, 530)
        Me.ChkNoSupYn.Name = "ChkNoSupYn"
        Me.ChkNoSupYn.Size = New System.Drawing.Size(574, 19)
        Me.ChkNoSupYn.TabIndex = 19
        Me.ChkNoSupYn.Text = "DO NOT Charge Shop Supplies"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, true)
        '
        'LabEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 15!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(896, 612)
        Me.Controls.Add(Me.ChkNoSupYn)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.ChkChgOtherTax4)
        Me.Controls.Add(Me.ChkChgOtherTax3)
        Me.Controls.Add(Me.LblCatCode)
        Me.Controls.Add(Me.TxtCatCode)
        Me.Controls.Add(Me.LblCatCap)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.LblHourPst3)
        Me.Controls.Add(Me.C1NPstAmt3)
        Me.Controls.Add(Me.LblHourPst2)
        Me.Controls.Add(Me.C1NPstAmt2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.C1NPrice3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.C1NPrice2)
        Me.Controls.Add(Me.LblFleetPst)
        Me.Controls.Add(Me.C1NFleetPstAmt)
        Me.Controls.Add(Me.LblHourPst)
        Me.Controls.Add(Me.C1NPstAmt)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.LblChg)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.C1NHours)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ChkOverRideTax)
        Me.Controls.Add(Me.ChkChgGST)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.C1NFleetPrice)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ChkChgOtherTax2)
        Me.Controls.Add(Me.ChkChgOtherTax1)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.ChkChgPst)
        Me.Controls.Add(Me.LblLabNo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtLabNo)
        Me.Controls.Add(Me.C1NPrice)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtDescription)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "LabEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Labour Rates Code "
        CType(Me.C1NPrice,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.C1SLight,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.C1NFleetPrice,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.C1NHours,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.C1NPstAmt,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.C1NFleetPstAmt,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.C1NPrice2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.C1NPrice3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.C1NPstAmt2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.C1NPstAmt3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.C1SpellCheck,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

End Class
