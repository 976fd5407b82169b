<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DedPay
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DedPay))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtPaidBy = New System.Windows.Forms.TextBox()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblOwe = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.C1NAmount = New C1.Win.C1Input.C1NumericEdit()
        Me.C1DTransDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.C1DChequeDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbPayType = New System.Windows.Forms.ComboBox()
        Me.LblCompany = New System.Windows.Forms.Label()
        Me.TxtCheqNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbYear = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CmbMonth = New System.Windows.Forms.ComboBox()
        Me.TxtCCNumber = New System.Windows.Forms.TextBox()
        Me.BtnCard = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1CCardList = New C1.Win.C1List.C1Combo()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DTransDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DChequeDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CCardList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(4, 221)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 18)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "Paid By:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPaidBy
        '
        Me.TxtPaidBy.BackColor = System.Drawing.Color.White
        Me.TxtPaidBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtPaidBy.ForeColor = System.Drawing.Color.Black
        Me.TxtPaidBy.Location = New System.Drawing.Point(139, 221)
        Me.TxtPaidBy.MaxLength = 40
        Me.TxtPaidBy.Multiline = True
        Me.TxtPaidBy.Name = "TxtPaidBy"
        Me.TxtPaidBy.Size = New System.Drawing.Size(455, 21)
        Me.TxtPaidBy.TabIndex = 9
        Me.TxtPaidBy.Tag = "PAIDBY"
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(329, 297)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 28)
        Me.BtnSave.TabIndex = 11
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 288)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(972, 2)
        Me.GroupBox1.TabIndex = 102
        Me.GroupBox1.TabStop = False
        '
        'LblOwe
        '
        Me.LblOwe.BackColor = System.Drawing.Color.LightGray
        Me.LblOwe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOwe.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOwe.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblOwe.Location = New System.Drawing.Point(435, 57)
        Me.LblOwe.Name = "LblOwe"
        Me.LblOwe.Size = New System.Drawing.Size(503, 20)
        Me.LblOwe.TabIndex = 92
        Me.LblOwe.Text = "Total Outstanding:"
        Me.LblOwe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(4, 252)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 18)
        Me.Label7.TabIndex = 91
        Me.Label7.Text = "Notes:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNotes
        '
        Me.TxtNotes.BackColor = System.Drawing.Color.White
        Me.TxtNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtNotes.ForeColor = System.Drawing.Color.Black
        Me.TxtNotes.Location = New System.Drawing.Point(139, 252)
        Me.TxtNotes.MaxLength = 60
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.Size = New System.Drawing.Size(728, 21)
        Me.TxtNotes.TabIndex = 10
        Me.TxtNotes.Tag = "DESCRIPT"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(4, 195)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(135, 18)
        Me.Label6.TabIndex = 89
        Me.Label6.Text = "Payment Amount:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NAmount
        '
        Me.C1NAmount.BackColor = System.Drawing.Color.White
        Me.C1NAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1NAmount.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NAmount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NAmount.Location = New System.Drawing.Point(139, 195)
        Me.C1NAmount.Name = "C1NAmount"
        Me.C1NAmount.Size = New System.Drawing.Size(170, 18)
        Me.C1NAmount.TabIndex = 8
        Me.C1NAmount.Tag = "AMOUNT"
        Me.C1NAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C1DTransDate
        '
        Me.C1DTransDate.BackColor = System.Drawing.Color.White
        Me.C1DTransDate.Calendar.DayNameLength = 1
        Me.C1DTransDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DTransDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DTransDate.EmptyAsNull = True
        Me.C1DTransDate.Enabled = False
        Me.C1DTransDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DTransDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DTransDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DTransDate.Location = New System.Drawing.Point(435, 169)
        Me.C1DTransDate.Name = "C1DTransDate"
        Me.C1DTransDate.Size = New System.Drawing.Size(146, 18)
        Me.C1DTransDate.TabIndex = 7
        Me.C1DTransDate.Tag = Nothing
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(4, 169)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 18)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "Cheque Date:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(4, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 18)
        Me.Label4.TabIndex = 85
        Me.Label4.Text = "Cheque / Ref. #:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DChequeDate
        '
        Me.C1DChequeDate.BackColor = System.Drawing.Color.White
        Me.C1DChequeDate.Calendar.DayNameLength = 1
        Me.C1DChequeDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DChequeDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DChequeDate.EmptyAsNull = True
        Me.C1DChequeDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DChequeDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DChequeDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DChequeDate.Location = New System.Drawing.Point(139, 169)
        Me.C1DChequeDate.Name = "C1DChequeDate"
        Me.C1DChequeDate.Size = New System.Drawing.Size(140, 18)
        Me.C1DChequeDate.TabIndex = 6
        Me.C1DChequeDate.Tag = Nothing
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(4, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(135, 18)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "Payment Type:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbPayType
        '
        Me.CmbPayType.BackColor = System.Drawing.Color.White
        Me.CmbPayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPayType.Location = New System.Drawing.Point(139, 57)
        Me.CmbPayType.Name = "CmbPayType"
        Me.CmbPayType.Size = New System.Drawing.Size(280, 23)
        Me.CmbPayType.TabIndex = 0
        '
        'LblCompany
        '
        Me.LblCompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCompany.Location = New System.Drawing.Point(166, 24)
        Me.LblCompany.Name = "LblCompany"
        Me.LblCompany.Size = New System.Drawing.Size(606, 19)
        Me.LblCompany.TabIndex = 81
        Me.LblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtCheqNo
        '
        Me.TxtCheqNo.BackColor = System.Drawing.Color.White
        Me.TxtCheqNo.Location = New System.Drawing.Point(139, 83)
        Me.TxtCheqNo.MaxLength = 20
        Me.TxtCheqNo.Name = "TxtCheqNo"
        Me.TxtCheqNo.Size = New System.Drawing.Size(198, 21)
        Me.TxtCheqNo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(313, 169)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 18)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "Transaction Date:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(528, 297)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 28)
        Me.BtnCancel.TabIndex = 12
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(4, 135)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(135, 18)
        Me.Label13.TabIndex = 149
        Me.Label13.Text = "Card Number:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(604, 135)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 18)
        Me.Label10.TabIndex = 148
        Me.Label10.Text = "Expiry Date: YYYY:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbYear
        '
        Me.CmbYear.BackColor = System.Drawing.Color.White
        Me.CmbYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbYear.Location = New System.Drawing.Point(724, 135)
        Me.CmbYear.Name = "CmbYear"
        Me.CmbYear.Size = New System.Drawing.Size(93, 23)
        Me.CmbYear.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(408, 135)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 18)
        Me.Label12.TabIndex = 147
        Me.Label12.Text = "Expiry Date: MM:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbMonth
        '
        Me.CmbMonth.BackColor = System.Drawing.Color.White
        Me.CmbMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMonth.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.CmbMonth.Location = New System.Drawing.Point(528, 135)
        Me.CmbMonth.Name = "CmbMonth"
        Me.CmbMonth.Size = New System.Drawing.Size(63, 23)
        Me.CmbMonth.TabIndex = 4
        '
        'TxtCCNumber
        '
        Me.TxtCCNumber.BackColor = System.Drawing.Color.White
        Me.TxtCCNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCCNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtCCNumber.ForeColor = System.Drawing.Color.Black
        Me.TxtCCNumber.Location = New System.Drawing.Point(139, 135)
        Me.TxtCCNumber.MaxLength = 20
        Me.TxtCCNumber.Multiline = True
        Me.TxtCCNumber.Name = "TxtCCNumber"
        Me.TxtCCNumber.Size = New System.Drawing.Size(257, 21)
        Me.TxtCCNumber.TabIndex = 3
        Me.TxtCCNumber.Tag = "CCNUMBER"
        '
        'BtnCard
        '
        Me.BtnCard.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCard.Location = New System.Drawing.Point(499, 105)
        Me.BtnCard.Name = "BtnCard"
        Me.BtnCard.Size = New System.Drawing.Size(85, 23)
        Me.BtnCard.TabIndex = 103
        Me.BtnCard.Text = "&Add Card #"
        Me.BtnCard.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(4, 108)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(135, 18)
        Me.Label8.TabIndex = 145
        Me.Label8.Text = "Customer Cards List:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1CCardList
        '
        Me.C1CCardList.Caption = ""
        Me.C1CCardList.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.C1CCardList.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.C1CCardList.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.C1CCardList.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.C1CCardList.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1CCardList.Images.Add(CType(resources.GetObject("C1CCardList.Images"), System.Drawing.Image))
        Me.C1CCardList.Location = New System.Drawing.Point(139, 108)
        Me.C1CCardList.MatchEntryTimeout = CType(2000, Long)
        Me.C1CCardList.MaxDropDownItems = CType(5, Short)
        Me.C1CCardList.MaxLength = 32767
        Me.C1CCardList.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1CCardList.Name = "C1CCardList"
        Me.C1CCardList.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1CCardList.Size = New System.Drawing.Size(348, 21)
        Me.C1CCardList.TabIndex = 2
        Me.C1CCardList.PropBag = resources.GetString("C1CCardList.PropBag")
        '
        'DedPay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(970, 337)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.CmbYear)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.CmbMonth)
        Me.Controls.Add(Me.TxtCCNumber)
        Me.Controls.Add(Me.BtnCard)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.C1CCardList)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtPaidBy)
        Me.Controls.Add(Me.C1NAmount)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblOwe)
        Me.Controls.Add(Me.TxtCheqNo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LblCompany)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.CmbPayType)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.C1DChequeDate)
        Me.Controls.Add(Me.C1DTransDate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DedPay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Deductible Payment"
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DTransDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DChequeDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CCardList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtPaidBy As System.Windows.Forms.TextBox
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblOwe As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents C1NAmount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1DTransDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents C1DChequeDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbPayType As System.Windows.Forms.ComboBox
    Friend WithEvents LblCompany As System.Windows.Forms.Label
    Friend WithEvents TxtCheqNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CmbMonth As System.Windows.Forms.ComboBox
    Friend WithEvents TxtCCNumber As System.Windows.Forms.TextBox
    Friend WithEvents BtnCard As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents C1CCardList As C1.Win.C1List.C1Combo
End Class
