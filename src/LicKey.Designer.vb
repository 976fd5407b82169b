<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicKey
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

    Friend WithEvents TxtLic1 As System.Windows.Forms.TextBox
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TxtLic2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtLic3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtLic4 As System.Windows.Forms.TextBox
    Friend WithEvents LblLic As System.Windows.Forms.Label
    Friend WithEvents LblKey As System.Windows.Forms.Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents LblCode As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicKey))
        Me.TxtLic1 = New System.Windows.Forms.TextBox()
        Me.TxtLic2 = New System.Windows.Forms.TextBox()
        Me.TxtLic3 = New System.Windows.Forms.TextBox()
        Me.TxtLic4 = New System.Windows.Forms.TextBox()
        Me.LblCode = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LblLic = New System.Windows.Forms.Label()
        Me.LblKey = New System.Windows.Forms.Label()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtLic1
        '
        Me.TxtLic1.BackColor = System.Drawing.Color.White
        Me.TxtLic1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLic1.Location = New System.Drawing.Point(120, 80)
        Me.TxtLic1.MaxLength = 4
        Me.TxtLic1.Name = "TxtLic1"
        Me.TxtLic1.Size = New System.Drawing.Size(72, 20)
        Me.TxtLic1.TabIndex = 0
        '
        'TxtLic2
        '
        Me.TxtLic2.BackColor = System.Drawing.Color.White
        Me.TxtLic2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLic2.Location = New System.Drawing.Point(200, 80)
        Me.TxtLic2.MaxLength = 4
        Me.TxtLic2.Name = "TxtLic2"
        Me.TxtLic2.Size = New System.Drawing.Size(72, 20)
        Me.TxtLic2.TabIndex = 1
        '
        'TxtLic3
        '
        Me.TxtLic3.BackColor = System.Drawing.Color.White
        Me.TxtLic3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLic3.Location = New System.Drawing.Point(280, 80)
        Me.TxtLic3.MaxLength = 4
        Me.TxtLic3.Name = "TxtLic3"
        Me.TxtLic3.Size = New System.Drawing.Size(72, 20)
        Me.TxtLic3.TabIndex = 2
        '
        'TxtLic4
        '
        Me.TxtLic4.BackColor = System.Drawing.Color.White
        Me.TxtLic4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLic4.Location = New System.Drawing.Point(360, 80)
        Me.TxtLic4.MaxLength = 4
        Me.TxtLic4.Name = "TxtLic4"
        Me.TxtLic4.Size = New System.Drawing.Size(72, 20)
        Me.TxtLic4.TabIndex = 3
        '
        'LblCode
        '
        Me.LblCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCode.Location = New System.Drawing.Point(0, 80)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(120, 16)
        Me.LblCode.TabIndex = 4
        Me.LblCode.Text = "License Key Code:"
        Me.LblCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(105, 115)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 4
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(289, 115)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 5
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 104)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(480, 2)
        Me.GbHorvRule.TabIndex = 39
        Me.GbHorvRule.TabStop = False
        '
        'LblLic
        '
        Me.LblLic.BackColor = System.Drawing.Color.LightGray
        Me.LblLic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLic.Font = New System.Drawing.Font("Garamond", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLic.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblLic.Location = New System.Drawing.Point(16, 8)
        Me.LblLic.Name = "LblLic"
        Me.LblLic.Size = New System.Drawing.Size(456, 56)
        Me.LblLic.TabIndex = 40
        Me.LblLic.Text = "License"
        Me.LblLic.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblLic.UseMnemonic = False
        '
        'LblKey
        '
        Me.LblKey.BackColor = System.Drawing.Color.LightGray
        Me.LblKey.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblKey.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblKey.Location = New System.Drawing.Point(144, 72)
        Me.LblKey.Name = "LblKey"
        Me.LblKey.Size = New System.Drawing.Size(224, 24)
        Me.LblKey.TabIndex = 41
        Me.LblKey.Text = "Licensed Product"
        Me.LblKey.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblKey.UseMnemonic = False
        Me.LblKey.Visible = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'LicKey
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 154)
        Me.Controls.Add(Me.LblKey)
        Me.Controls.Add(Me.LblLic)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.LblCode)
        Me.Controls.Add(Me.TxtLic4)
        Me.Controls.Add(Me.TxtLic3)
        Me.Controls.Add(Me.TxtLic2)
        Me.Controls.Add(Me.TxtLic1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "LicKey"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "License Key"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
