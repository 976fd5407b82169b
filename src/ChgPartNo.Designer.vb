<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChgPartNo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents BtnMerge As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents TxtToPartNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtFromPartNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblFromPartNo As System.Windows.Forms.Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChgPartNo))
        Me.LblMsg = New System.Windows.Forms.Label
        Me.BtnMerge = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.TxtToPartNo = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtFromPartNo = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.LblFromPartNo = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.Color.Silver
        Me.LblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMsg.ForeColor = System.Drawing.Color.Navy
        Me.LblMsg.Location = New System.Drawing.Point(432, 48)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(416, 24)
        Me.LblMsg.TabIndex = 228
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMsg.Visible = False
        '
        'BtnMerge
        '
        Me.BtnMerge.AccessibleDescription = ""
        Me.BtnMerge.AccessibleName = ""
        Me.BtnMerge.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnMerge.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnMerge.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnMerge.Location = New System.Drawing.Point(248, 95)
        Me.BtnMerge.Name = "BtnMerge"
        Me.BtnMerge.Size = New System.Drawing.Size(140, 27)
        Me.BtnMerge.TabIndex = 2
        Me.BtnMerge.Text = "&Change Part Code"
        Me.BtnMerge.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(480, 95)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(140, 27)
        Me.BtnExit.TabIndex = 3
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 80)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(860, 2)
        Me.GbHorvRule.TabIndex = 227
        Me.GbHorvRule.TabStop = False
        '
        'TxtToPartNo
        '
        Me.TxtToPartNo.BackColor = System.Drawing.Color.White
        Me.TxtToPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtToPartNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtToPartNo.Location = New System.Drawing.Point(200, 48)
        Me.TxtToPartNo.MaxLength = 20
        Me.TxtToPartNo.Name = "TxtToPartNo"
        Me.TxtToPartNo.Size = New System.Drawing.Size(224, 21)
        Me.TxtToPartNo.TabIndex = 1
        Me.TxtToPartNo.Tag = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(24, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 18)
        Me.Label1.TabIndex = 226
        Me.Label1.Text = "To Part Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtFromPartNo
        '
        Me.TxtFromPartNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtFromPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFromPartNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFromPartNo.Location = New System.Drawing.Point(200, 16)
        Me.TxtFromPartNo.MaxLength = 20
        Me.TxtFromPartNo.Name = "TxtFromPartNo"
        Me.TxtFromPartNo.Size = New System.Drawing.Size(224, 21)
        Me.TxtFromPartNo.TabIndex = 0
        Me.TxtFromPartNo.Tag = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(24, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 18)
        Me.Label3.TabIndex = 225
        Me.Label3.Text = "From Part Code:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFromPartNo
        '
        Me.LblFromPartNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblFromPartNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFromPartNo.Location = New System.Drawing.Point(432, 16)
        Me.LblFromPartNo.Name = "LblFromPartNo"
        Me.LblFromPartNo.Size = New System.Drawing.Size(416, 20)
        Me.LblFromPartNo.TabIndex = 224
        Me.LblFromPartNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblFromPartNo.UseMnemonic = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(CType(Me, System.Windows.Forms.Form), True)
        '
        'ChgPartNo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(858, 135)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.BtnMerge)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.TxtToPartNo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtFromPartNo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblFromPartNo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChgPartNo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Parts Part Code"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
