<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WODefault
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub
  Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WODefault))
    Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
    Me.GroupBox4 = New System.Windows.Forms.GroupBox()
    Me.Label20 = New System.Windows.Forms.Label()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.C1NOrderNum = New C1.Win.C1Input.C1NumericEdit()
    Me.BtnSave = New System.Windows.Forms.Button()
    Me.BtnCancel = New System.Windows.Forms.Button()
    Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
    Me.Label21 = New System.Windows.Forms.Label()
    Me.ChkWoAssignedUser = New System.Windows.Forms.CheckBox()
    Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.Label27 = New System.Windows.Forms.Label()
    Me.CmbWoFormat = New System.Windows.Forms.ComboBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.C1NWoLines = New C1.Win.C1Input.C1NumericEdit()
    Me.C1TLegalWo = New C1.Win.C1Input.C1TextBox()
    Me.C1TWOTextBold = New C1.Win.C1Input.C1TextBox()
    Me.ChkWOHorizontal = New System.Windows.Forms.CheckBox()
    Me.ChkWoReq_Modify = New System.Windows.Forms.CheckBox()
    Me.ChkPrintNameOnWorkOrder = New System.Windows.Forms.CheckBox()
    CType(Me.C1NOrderNum, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1NWoLines, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1TLegalWo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1TWOTextBold, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'GroupBox4
    '
    Me.GroupBox4.BackColor = System.Drawing.Color.Gray
    Me.GroupBox4.Location = New System.Drawing.Point(0, 558)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(868, 2)
    Me.GroupBox4.TabIndex = 189
    Me.GroupBox4.TabStop = False
    '
    'Label20
    '
    Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label20.Location = New System.Drawing.Point(17, 143)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(153, 55)
    Me.Label20.TabIndex = 186
    Me.Label20.Text = "Work Order Legal Text (Fine Print):"
    Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label12
    '
    Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label12.Location = New System.Drawing.Point(12, 18)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(158, 16)
    Me.Label12.TabIndex = 170
    Me.Label12.Text = "Next Work Order Number:"
    Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'C1NOrderNum
    '
    Me.C1NOrderNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.C1NOrderNum.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
    Me.C1NOrderNum.ImagePadding = New System.Windows.Forms.Padding(0)
    Me.C1NOrderNum.Location = New System.Drawing.Point(171, 18)
    Me.C1NOrderNum.Name = "C1NOrderNum"
    Me.C1NOrderNum.Size = New System.Drawing.Size(139, 19)
    Me.C1NOrderNum.TabIndex = 0
    Me.C1NOrderNum.Tag = "ORDERNUM"
    Me.C1NOrderNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.C1NOrderNum.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.UpDown
    '
    'BtnSave
    '
    Me.BtnSave.AccessibleDescription = ""
    Me.BtnSave.AccessibleName = ""
    Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.BtnSave.Location = New System.Drawing.Point(301, 566)
    Me.BtnSave.Name = "BtnSave"
    Me.BtnSave.Size = New System.Drawing.Size(85, 28)
    Me.BtnSave.TabIndex = 9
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
    Me.BtnCancel.Location = New System.Drawing.Point(472, 566)
    Me.BtnCancel.Name = "BtnCancel"
    Me.BtnCancel.Size = New System.Drawing.Size(85, 28)
    Me.BtnCancel.TabIndex = 10
    Me.BtnCancel.Text = "&Cancel"
    Me.BtnCancel.UseVisualStyleBackColor = False
    '
    'Label21
    '
    Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label21.Location = New System.Drawing.Point(15, 323)
    Me.Label21.Name = "Label21"
    Me.Label21.Size = New System.Drawing.Size(154, 44)
    Me.Label21.TabIndex = 221
    Me.Label21.Text = "Work Order Legal Text (BOLD Print):"
    Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'ChkWoAssignedUser
    '
    Me.ChkWoAssignedUser.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.ChkWoAssignedUser.Location = New System.Drawing.Point(171, 55)
    Me.ChkWoAssignedUser.Name = "ChkWoAssignedUser"
    Me.ChkWoAssignedUser.Size = New System.Drawing.Size(314, 19)
    Me.ChkWoAssignedUser.TabIndex = 1
    Me.ChkWoAssignedUser.Tag = "WOASSIGNEDUSER"
    Me.ChkWoAssignedUser.Text = "Users to View/Edit their own Work Orders only"
    '
    'GroupBox1
    '
    Me.GroupBox1.BackColor = System.Drawing.Color.Gray
    Me.GroupBox1.Location = New System.Drawing.Point(0, 404)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(868, 2)
    Me.GroupBox1.TabIndex = 222
    Me.GroupBox1.TabStop = False
    '
    'Label27
    '
    Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.Label27.Location = New System.Drawing.Point(144, 426)
    Me.Label27.Name = "Label27"
    Me.Label27.Size = New System.Drawing.Size(232, 18)
    Me.Label27.TabIndex = 224
    Me.Label27.Text = "Work Order Request Print Format:"
    Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'CmbWoFormat
    '
    Me.CmbWoFormat.BackColor = System.Drawing.Color.White
    Me.CmbWoFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CmbWoFormat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.CmbWoFormat.Items.AddRange(New Object() {"FORMAT 1", "FORMAT 2", "FORMAT 3", "FORMAT 4"})
    Me.CmbWoFormat.Location = New System.Drawing.Point(377, 424)
    Me.CmbWoFormat.Name = "CmbWoFormat"
    Me.CmbWoFormat.Size = New System.Drawing.Size(208, 23)
    Me.CmbWoFormat.TabIndex = 5
    '
    'Label1
    '
    Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(74, 453)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(302, 16)
    Me.Label1.TabIndex = 226
    Me.Label1.Text = "Number of Lines to print on Work Order Request:"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'C1NWoLines
    '
    Me.C1NWoLines.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.C1NWoLines.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
    Me.C1NWoLines.ImagePadding = New System.Windows.Forms.Padding(0)
    Me.C1NWoLines.Location = New System.Drawing.Point(377, 453)
    Me.C1NWoLines.Name = "C1NWoLines"
    Me.C1NWoLines.Size = New System.Drawing.Size(139, 19)
    Me.C1NWoLines.TabIndex = 6
    Me.C1NWoLines.Tag = "WOLINES"
    Me.C1NWoLines.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.C1NWoLines.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.UpDown
    '
    'C1TLegalWo
    '
    Me.C1TLegalWo.Location = New System.Drawing.Point(171, 107)
    Me.C1TLegalWo.MaxLength = 1700
    Me.C1TLegalWo.Multiline = True
    Me.C1TLegalWo.Name = "C1TLegalWo"
    Me.C1TLegalWo.ScrollBars = System.Windows.Forms.ScrollBars.Both
    Me.C1TLegalWo.Size = New System.Drawing.Size(678, 210)
    Me.C1TLegalWo.TabIndex = 3
    Me.C1TLegalWo.Tag = Nothing
    '
    'C1TWOTextBold
    '
    Me.C1TWOTextBold.Location = New System.Drawing.Point(171, 323)
    Me.C1TWOTextBold.MaxLength = 200
    Me.C1TWOTextBold.Multiline = True
    Me.C1TWOTextBold.Name = "C1TWOTextBold"
    Me.C1TWOTextBold.ScrollBars = System.Windows.Forms.ScrollBars.Both
    Me.C1TWOTextBold.Size = New System.Drawing.Size(678, 75)
    Me.C1TWOTextBold.TabIndex = 4
    Me.C1TWOTextBold.Tag = Nothing
    '
    'ChkWOHorizontal
    '
    Me.ChkWOHorizontal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.ChkWOHorizontal.Location = New System.Drawing.Point(377, 489)
    Me.ChkWOHorizontal.Name = "ChkWOHorizontal"
    Me.ChkWOHorizontal.Size = New System.Drawing.Size(407, 19)
    Me.ChkWOHorizontal.TabIndex = 7
    Me.ChkWOHorizontal.Tag = "CHKWOHORIZONTAL"
    Me.ChkWOHorizontal.Text = "Print Horizontal lines on Work Order and Work Order Request Printout"
    '
    'ChkWoReq_Modify
    '
    Me.ChkWoReq_Modify.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.ChkWoReq_Modify.Location = New System.Drawing.Point(171, 80)
    Me.ChkWoReq_Modify.Name = "ChkWoReq_Modify"
    Me.ChkWoReq_Modify.Size = New System.Drawing.Size(534, 19)
    Me.ChkWoReq_Modify.TabIndex = 2
    Me.ChkWoReq_Modify.Tag = "WORE_MODIFY"
    Me.ChkWoReq_Modify.Text = "Allow Changes / Modification of Work Order Request after Work Order is Invoiced"
    '
    'ChkPrintNameOnWorkOrder
    '
    Me.ChkPrintNameOnWorkOrder.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.ChkPrintNameOnWorkOrder.Location = New System.Drawing.Point(377, 526)
    Me.ChkPrintNameOnWorkOrder.Name = "ChkPrintNameOnWorkOrder"
    Me.ChkPrintNameOnWorkOrder.Size = New System.Drawing.Size(334, 19)
    Me.ChkPrintNameOnWorkOrder.TabIndex = 8
    Me.ChkPrintNameOnWorkOrder.Tag = "PRINTNAMEONWORKORDER"
    Me.ChkPrintNameOnWorkOrder.Text = "Print Your Company Name on Work Order "
    '
    'WODefault
    '
    Me.C1SLight.SetAutoResize(Me, True)
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.LightGray
    Me.ClientSize = New System.Drawing.Size(864, 606)
    Me.Controls.Add(Me.ChkPrintNameOnWorkOrder)
    Me.Controls.Add(Me.ChkWoReq_Modify)
    Me.Controls.Add(Me.ChkWOHorizontal)
    Me.Controls.Add(Me.C1TWOTextBold)
    Me.Controls.Add(Me.C1TLegalWo)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.C1NWoLines)
    Me.Controls.Add(Me.Label27)
    Me.Controls.Add(Me.CmbWoFormat)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.ChkWoAssignedUser)
    Me.Controls.Add(Me.Label21)
    Me.Controls.Add(Me.Label20)
    Me.Controls.Add(Me.Label12)
    Me.Controls.Add(Me.GroupBox4)
    Me.Controls.Add(Me.C1NOrderNum)
    Me.Controls.Add(Me.BtnCancel)
    Me.Controls.Add(Me.BtnSave)
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "WODefault"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Work Order Default"
    CType(Me.C1NOrderNum, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1NWoLines, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1TLegalWo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1TWOTextBold, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents Label20 As System.Windows.Forms.Label
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents C1NOrderNum As C1.Win.C1Input.C1NumericEdit
  Friend WithEvents BtnSave As System.Windows.Forms.Button
  Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
  Friend WithEvents Label21 As System.Windows.Forms.Label
  Friend WithEvents ChkWoAssignedUser As System.Windows.Forms.CheckBox
  Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents Label27 As System.Windows.Forms.Label
  Friend WithEvents CmbWoFormat As System.Windows.Forms.ComboBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents C1NWoLines As C1.Win.C1Input.C1NumericEdit
  Friend WithEvents C1TLegalWo As C1.Win.C1Input.C1TextBox
  Friend WithEvents C1TWOTextBold As C1.Win.C1Input.C1TextBox
  Friend WithEvents ChkWOHorizontal As System.Windows.Forms.CheckBox
  Friend WithEvents ChkWoReq_Modify As System.Windows.Forms.CheckBox
  Friend WithEvents ChkPrintNameOnWorkOrder As System.Windows.Forms.CheckBox
  Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
