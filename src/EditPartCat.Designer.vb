<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditPartCat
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditPartCat))
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.C1NPMarkup3 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1NPMarkup2 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1NPMarkup1 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.C1NPMarkup = New C1.Win.C1Input.C1NumericEdit()
        Me.TxtCatDesc = New System.Windows.Forms.TextBox()
        Me.TxtCatCode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.C1NPMarkup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPMarkup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPMarkup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPMarkup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(485, 220)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 28)
        Me.BtnCancel.TabIndex = 7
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
        Me.BtnSave.Location = New System.Drawing.Point(263, 220)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 28)
        Me.BtnSave.TabIndex = 6
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 212)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(845, 2)
        Me.GroupBox2.TabIndex = 231
        Me.GroupBox2.TabStop = False
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(441, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(387, 35)
        Me.Label5.TabIndex = 230
        Me.Label5.Text = "Markup: Inventory Item COST Plus (% of Cost)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(255, 19)
        Me.Label4.TabIndex = 229
        Me.Label4.Text = "Default Markup Rate on Parts - % (PRICE 3):"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPMarkup3
        '
        Me.C1NPMarkup3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPMarkup3.FormatType = CType(7, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NPMarkup3.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPMarkup3.Location = New System.Drawing.Point(263, 176)
        Me.C1NPMarkup3.Name = "C1NPMarkup3"
        Me.C1NPMarkup3.Size = New System.Drawing.Size(157, 19)
        Me.C1NPMarkup3.TabIndex = 5
        Me.C1NPMarkup3.Tag = "PMARKUP3"
        Me.C1NPMarkup3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(255, 19)
        Me.Label2.TabIndex = 228
        Me.Label2.Text = "Default Markup Rate on Parts - % (PRICE 2):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPMarkup2
        '
        Me.C1NPMarkup2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPMarkup2.FormatType = CType(7, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NPMarkup2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPMarkup2.Location = New System.Drawing.Point(263, 149)
        Me.C1NPMarkup2.Name = "C1NPMarkup2"
        Me.C1NPMarkup2.Size = New System.Drawing.Size(157, 19)
        Me.C1NPMarkup2.TabIndex = 4
        Me.C1NPMarkup2.Tag = "PMARKUP2"
        Me.C1NPMarkup2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 122)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(255, 19)
        Me.Label1.TabIndex = 227
        Me.Label1.Text = "Default Markup Rate on Parts - % (PRICE 1):"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPMarkup1
        '
        Me.C1NPMarkup1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPMarkup1.FormatType = CType(7, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NPMarkup1.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPMarkup1.Location = New System.Drawing.Point(263, 122)
        Me.C1NPMarkup1.Name = "C1NPMarkup1"
        Me.C1NPMarkup1.Size = New System.Drawing.Size(157, 19)
        Me.C1NPMarkup1.TabIndex = 3
        Me.C1NPMarkup1.Tag = "PMARKUP1"
        Me.C1NPMarkup1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 84)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(255, 19)
        Me.Label12.TabIndex = 226
        Me.Label12.Text = "Default Markup Rate on Parts - % (Fleet):"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPMarkup
        '
        Me.C1NPMarkup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPMarkup.FormatType = CType(7, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NPMarkup.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPMarkup.Location = New System.Drawing.Point(263, 84)
        Me.C1NPMarkup.Name = "C1NPMarkup"
        Me.C1NPMarkup.Size = New System.Drawing.Size(157, 19)
        Me.C1NPMarkup.TabIndex = 2
        Me.C1NPMarkup.Tag = "PMARKUP"
        Me.C1NPMarkup.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtCatDesc
        '
        Me.TxtCatDesc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCatDesc.Location = New System.Drawing.Point(263, 38)
        Me.TxtCatDesc.MaxLength = 40
        Me.TxtCatDesc.Name = "TxtCatDesc"
        Me.TxtCatDesc.Size = New System.Drawing.Size(368, 21)
        Me.TxtCatDesc.TabIndex = 1
        Me.TxtCatDesc.Tag = "DESCRIPTION"
        '
        'TxtCatCode
        '
        Me.TxtCatCode.BackColor = System.Drawing.Color.White
        Me.TxtCatCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCatCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCatCode.Location = New System.Drawing.Point(263, 12)
        Me.TxtCatCode.MaxLength = 20
        Me.TxtCatCode.Name = "TxtCatCode"
        Me.TxtCatCode.Size = New System.Drawing.Size(224, 21)
        Me.TxtCatCode.TabIndex = 0
        Me.TxtCatCode.Tag = "CATCODE"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(116, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(146, 18)
        Me.Label3.TabIndex = 235
        Me.Label3.Text = "Description:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(116, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(146, 18)
        Me.Label6.TabIndex = 234
        Me.Label6.Text = "Part Category Code:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 65)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(845, 2)
        Me.GroupBox1.TabIndex = 236
        Me.GroupBox1.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'EditPartCat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(844, 258)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtCatDesc)
        Me.Controls.Add(Me.TxtCatCode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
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
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.C1NPMarkup)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditPartCat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parts Category"
        CType(Me.C1NPMarkup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPMarkup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPMarkup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPMarkup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents C1NPMarkup3 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents C1NPMarkup2 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents C1NPMarkup1 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents C1NPMarkup As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents TxtCatDesc As System.Windows.Forms.TextBox
    Friend WithEvents TxtCatCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight

End Class
