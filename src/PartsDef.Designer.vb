<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PartsDef
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PartsDef))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Label24 = New System.Windows.Forms.Label()
        Me.C1NRetNum = New C1.Win.C1Input.C1NumericEdit()
        Me.ChkPoToPayable = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.C1NPMarkup = New C1.Win.C1Input.C1NumericEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.C1NPONum = New C1.Win.C1Input.C1NumericEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1NPMarkup1 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1NPMarkup2 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.C1NPMarkup3 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NRetNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPMarkup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPONum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPMarkup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPMarkup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPMarkup3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(3, 106)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(260, 19)
        Me.Label24.TabIndex = 211
        Me.Label24.Text = "Next Parts Returns Request Number:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NRetNum
        '
        Me.C1NRetNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NRetNum.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NRetNum.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NRetNum.Location = New System.Drawing.Point(263, 106)
        Me.C1NRetNum.Name = "C1NRetNum"
        Me.C1NRetNum.Size = New System.Drawing.Size(136, 19)
        Me.C1NRetNum.TabIndex = 2
        Me.C1NRetNum.Tag = "RETNUM"
        Me.C1NRetNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NRetNum.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.C1NRetNum.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'ChkPoToPayable
        '
        Me.ChkPoToPayable.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkPoToPayable.Location = New System.Drawing.Point(263, 39)
        Me.ChkPoToPayable.Name = "ChkPoToPayable"
        Me.ChkPoToPayable.Size = New System.Drawing.Size(582, 19)
        Me.ChkPoToPayable.TabIndex = 0
        Me.ChkPoToPayable.Tag = "POTOPAYABLE"
        Me.ChkPoToPayable.Text = "Create Payable Invoice from Completed Purchase Order (PO), Parts Received and Part" &
    "s Returns"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 157)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(255, 19)
        Me.Label12.TabIndex = 210
        Me.Label12.Text = "Default Markup Rate on Parts - % (Fleet):"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPMarkup
        '
        Me.C1NPMarkup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPMarkup.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NPMarkup.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPMarkup.Location = New System.Drawing.Point(263, 157)
        Me.C1NPMarkup.Name = "C1NPMarkup"
        Me.C1NPMarkup.Size = New System.Drawing.Size(157, 19)
        Me.C1NPMarkup.TabIndex = 3
        Me.C1NPMarkup.Tag = "PMARKUP"
        Me.C1NPMarkup.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPMarkup.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(139, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 19)
        Me.Label3.TabIndex = 209
        Me.Label3.Text = "Next P.O Number:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPONum
        '
        Me.C1NPONum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPONum.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NPONum.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPONum.Location = New System.Drawing.Point(263, 79)
        Me.C1NPONum.Name = "C1NPONum"
        Me.C1NPONum.Size = New System.Drawing.Size(136, 19)
        Me.C1NPONum.TabIndex = 1
        Me.C1NPONum.Tag = "PONUM"
        Me.C1NPONum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPONum.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.C1NPONum.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.DropDown
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 195)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(255, 19)
        Me.Label1.TabIndex = 213
        Me.Label1.Text = "Default Markup Rate on Parts - % (PRICE 1):"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPMarkup1
        '
        Me.C1NPMarkup1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPMarkup1.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NPMarkup1.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPMarkup1.Location = New System.Drawing.Point(263, 195)
        Me.C1NPMarkup1.Name = "C1NPMarkup1"
        Me.C1NPMarkup1.Size = New System.Drawing.Size(157, 19)
        Me.C1NPMarkup1.TabIndex = 4
        Me.C1NPMarkup1.Tag = "PMARKUP1"
        Me.C1NPMarkup1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPMarkup1.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 222)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(255, 19)
        Me.Label2.TabIndex = 215
        Me.Label2.Text = "Default Markup Rate on Parts - % (PRICE 2):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPMarkup2
        '
        Me.C1NPMarkup2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPMarkup2.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NPMarkup2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPMarkup2.Location = New System.Drawing.Point(263, 222)
        Me.C1NPMarkup2.Name = "C1NPMarkup2"
        Me.C1NPMarkup2.Size = New System.Drawing.Size(157, 19)
        Me.C1NPMarkup2.TabIndex = 5
        Me.C1NPMarkup2.Tag = "PMARKUP2"
        Me.C1NPMarkup2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPMarkup2.Value = New Decimal(New Integer() {3, 0, 0, 65536})
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 249)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(255, 19)
        Me.Label4.TabIndex = 217
        Me.Label4.Text = "Default Markup Rate on Parts - % (PRICE 3):"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPMarkup3
        '
        Me.C1NPMarkup3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPMarkup3.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NPMarkup3.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPMarkup3.Location = New System.Drawing.Point(263, 249)
        Me.C1NPMarkup3.Name = "C1NPMarkup3"
        Me.C1NPMarkup3.Size = New System.Drawing.Size(157, 19)
        Me.C1NPMarkup3.TabIndex = 6
        Me.C1NPMarkup3.Tag = "PMARKUP3"
        Me.C1NPMarkup3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPMarkup3.Value = New Decimal(New Integer() {4, 0, 0, 65536})
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(441, 179)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(387, 35)
        Me.Label5.TabIndex = 218
        Me.Label5.Text = "Markup: Inventory Item COST Plus (% of Cost)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 285)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(855, 2)
        Me.GroupBox2.TabIndex = 219
        Me.GroupBox2.TabStop = False
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(470, 293)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 28)
        Me.BtnCancel.TabIndex = 8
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
        Me.BtnSave.Location = New System.Drawing.Point(259, 293)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 28)
        Me.BtnSave.TabIndex = 7
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'PartsDef
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(850, 328)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.C1NPMarkup3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C1NPMarkup2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.C1NPMarkup1)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.C1NRetNum)
        Me.Controls.Add(Me.ChkPoToPayable)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.C1NPMarkup)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.C1NPONum)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PartsDef"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parts Inventory Defaults"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NRetNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPMarkup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPONum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPMarkup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPMarkup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPMarkup3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Label24 As Label
    Friend WithEvents C1NRetNum As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkPoToPayable As CheckBox
    Friend WithEvents Label12 As Label
    Friend WithEvents C1NPMarkup As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label3 As Label
    Friend WithEvents C1NPONum As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label1 As Label
    Friend WithEvents C1NPMarkup1 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label2 As Label
    Friend WithEvents C1NPMarkup2 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label4 As Label
    Friend WithEvents C1NPMarkup3 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label5 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents BtnCancel As Button
    Friend WithEvents BtnSave As Button
End Class
