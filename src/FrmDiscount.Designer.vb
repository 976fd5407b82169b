<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDiscount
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDiscount))
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.C1NDispPer = New C1.Win.C1Input.C1NumericEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.C1NDiscount = New C1.Win.C1Input.C1NumericEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.C1NDispPer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NDiscount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.Color.LightGray
        Me.LblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMsg.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMsg.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblMsg.Location = New System.Drawing.Point(333, 14)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(191, 48)
        Me.LblMsg.TabIndex = 140
        Me.LblMsg.Text = "Discount Applies to Total Labour amount of the Invoice"
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'C1NDispPer
        '
        Me.C1NDispPer.DataType = GetType(Double)
        Me.C1NDispPer.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NDispPer.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NDispPer.Location = New System.Drawing.Point(155, 18)
        Me.C1NDispPer.Name = "C1NDispPer"
        Me.C1NDispPer.Size = New System.Drawing.Size(104, 18)
        Me.C1NDispPer.TabIndex = 0
        Me.C1NDispPer.Tag = "DISPPER"
        Me.C1NDispPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NDispPer.Value = 0R
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(139, 17)
        Me.Label3.TabIndex = 139
        Me.Label3.Text = "Discount:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NDiscount
        '
        Me.C1NDiscount.DataType = GetType(Double)
        Me.C1NDiscount.ForeColor = System.Drawing.Color.Red
        Me.C1NDiscount.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NDiscount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NDiscount.Location = New System.Drawing.Point(155, 42)
        Me.C1NDiscount.Name = "C1NDiscount"
        Me.C1NDiscount.Size = New System.Drawing.Size(134, 18)
        Me.C1NDiscount.TabIndex = 1
        Me.C1NDiscount.Tag = "DISCOUNT"
        Me.C1NDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NDiscount.Value = 0R
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 17)
        Me.Label1.TabIndex = 137
        Me.Label1.Text = "Discount %:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(147, 82)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 28)
        Me.BtnSave.TabIndex = 2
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
        Me.BtnCancel.Location = New System.Drawing.Point(296, 82)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 28)
        Me.BtnCancel.TabIndex = 3
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 74)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(536, 2)
        Me.GroupBox1.TabIndex = 135
        Me.GroupBox1.TabStop = False
        '
        'FrmDiscount
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(536, 123)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.C1NDispPer)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.C1NDiscount)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnSave)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDiscount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoice Labour Discount"
        CType(Me.C1NDispPer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NDiscount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents C1NDiscount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents C1NDispPer As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
End Class
