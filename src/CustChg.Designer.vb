<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustChg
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
	Friend WithEvents TxtToCustCode As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents TxtFromCustCode As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents LblFromCustName As System.Windows.Forms.Label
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustChg))
        Me.LblMsg = New System.Windows.Forms.Label
        Me.BtnMerge = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.TxtToCustCode = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtFromCustCode = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.LblFromCustName = New System.Windows.Forms.Label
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
        Me.LblMsg.Location = New System.Drawing.Point(504, 48)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(280, 24)
        Me.LblMsg.TabIndex = 219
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
        Me.BtnMerge.Location = New System.Drawing.Point(214, 100)
        Me.BtnMerge.Name = "BtnMerge"
        Me.BtnMerge.Size = New System.Drawing.Size(170, 27)
        Me.BtnMerge.TabIndex = 2
        Me.BtnMerge.Text = "&Change Customer Code"
        Me.BtnMerge.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(446, 100)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(170, 27)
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
        Me.GbHorvRule.TabIndex = 218
        Me.GbHorvRule.TabStop = False
        '
        'TxtToCustCode
        '
        Me.TxtToCustCode.BackColor = System.Drawing.Color.White
        Me.TxtToCustCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtToCustCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtToCustCode.Location = New System.Drawing.Point(200, 48)
        Me.TxtToCustCode.MaxLength = 20
        Me.TxtToCustCode.Name = "TxtToCustCode"
        Me.TxtToCustCode.Size = New System.Drawing.Size(224, 21)
        Me.TxtToCustCode.TabIndex = 1
        Me.TxtToCustCode.Tag = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 18)
        Me.Label1.TabIndex = 217
        Me.Label1.Text = "To Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtFromCustCode
        '
        Me.TxtFromCustCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtFromCustCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFromCustCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFromCustCode.Location = New System.Drawing.Point(200, 16)
        Me.TxtFromCustCode.MaxLength = 20
        Me.TxtFromCustCode.Name = "TxtFromCustCode"
        Me.TxtFromCustCode.Size = New System.Drawing.Size(224, 21)
        Me.TxtFromCustCode.TabIndex = 0
        Me.TxtFromCustCode.Tag = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 18)
        Me.Label3.TabIndex = 215
        Me.Label3.Text = "From Customer Code:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFromCustName
        '
        Me.LblFromCustName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblFromCustName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFromCustName.Location = New System.Drawing.Point(432, 16)
        Me.LblFromCustName.Name = "LblFromCustName"
        Me.LblFromCustName.Size = New System.Drawing.Size(416, 20)
        Me.LblFromCustName.TabIndex = 214
        Me.LblFromCustName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblFromCustName.UseMnemonic = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'CustChg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(858, 141)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.BtnMerge)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.TxtToCustCode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtFromCustCode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblFromCustName)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CustChg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Customer Code"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
