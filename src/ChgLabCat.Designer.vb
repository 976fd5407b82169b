<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChgLabCat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChgLabCat))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.BtnMerge = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.TxtToLabCat = New System.Windows.Forms.TextBox()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.LblCatCode = New System.Windows.Forms.Label()
        Me.TxtCatCode = New System.Windows.Forms.TextBox()
        Me.lblFrom = New System.Windows.Forms.Label()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.Color.Silver
        Me.LblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMsg.ForeColor = System.Drawing.Color.Navy
        Me.LblMsg.Location = New System.Drawing.Point(444, 56)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(416, 24)
        Me.LblMsg.TabIndex = 243
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMsg.Visible = False
        '
        'BtnMerge
        '
        Me.BtnMerge.AccessibleDescription = ""
        Me.BtnMerge.AccessibleName = ""
        Me.BtnMerge.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnMerge.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnMerge.Location = New System.Drawing.Point(202, 103)
        Me.BtnMerge.Name = "BtnMerge"
        Me.BtnMerge.Size = New System.Drawing.Size(209, 28)
        Me.BtnMerge.TabIndex = 237
        Me.BtnMerge.Text = "&Change Labour Category Code"
        Me.BtnMerge.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(516, 103)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(209, 28)
        Me.BtnExit.TabIndex = 238
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 88)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(903, 2)
        Me.GbHorvRule.TabIndex = 242
        Me.GbHorvRule.TabStop = False
        '
        'TxtToLabCat
        '
        Me.TxtToLabCat.BackColor = System.Drawing.Color.White
        Me.TxtToLabCat.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtToLabCat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtToLabCat.Location = New System.Drawing.Point(236, 56)
        Me.TxtToLabCat.MaxLength = 20
        Me.TxtToLabCat.Name = "TxtToLabCat"
        Me.TxtToLabCat.Size = New System.Drawing.Size(202, 21)
        Me.TxtToLabCat.TabIndex = 236
        Me.TxtToLabCat.Tag = ""
        '
        'lblTo
        '
        Me.lblTo.Location = New System.Drawing.Point(15, 56)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(221, 18)
        Me.lblTo.TabIndex = 241
        Me.lblTo.Text = "To Labour Category Code:"
        Me.lblTo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCatCode
        '
        Me.LblCatCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCatCode.Location = New System.Drawing.Point(444, 31)
        Me.LblCatCode.Name = "LblCatCode"
        Me.LblCatCode.Size = New System.Drawing.Size(427, 18)
        Me.LblCatCode.TabIndex = 240
        '
        'TxtCatCode
        '
        Me.TxtCatCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCatCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCatCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCatCode.Location = New System.Drawing.Point(236, 29)
        Me.TxtCatCode.MaxLength = 20
        Me.TxtCatCode.Name = "TxtCatCode"
        Me.TxtCatCode.Size = New System.Drawing.Size(202, 21)
        Me.TxtCatCode.TabIndex = 235
        Me.TxtCatCode.Tag = "CATCODE"
        '
        'lblFrom
        '
        Me.lblFrom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.Location = New System.Drawing.Point(12, 29)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(223, 18)
        Me.lblFrom.TabIndex = 239
        Me.lblFrom.Text = "Current Labour Category Code:"
        Me.lblFrom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'ChgLabCat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 147)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.BtnMerge)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.TxtToLabCat)
        Me.Controls.Add(Me.lblTo)
        Me.Controls.Add(Me.LblCatCode)
        Me.Controls.Add(Me.TxtCatCode)
        Me.Controls.Add(Me.lblFrom)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChgLabCat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Labour Category Code"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents LblMsg As Label
    Friend WithEvents BtnMerge As Button
    Friend WithEvents BtnExit As Button
    Friend WithEvents GbHorvRule As GroupBox
    Friend WithEvents TxtToLabCat As TextBox
    Friend WithEvents lblTo As Label
    Friend WithEvents LblCatCode As Label
    Friend WithEvents TxtCatCode As TextBox
    Friend WithEvents lblFrom As Label
End Class
