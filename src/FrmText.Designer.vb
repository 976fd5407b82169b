<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmText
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
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmText))
    Me.BtnSend = New System.Windows.Forms.Button
    Me.BtnExit = New System.Windows.Forms.Button
    Me.GBLine = New System.Windows.Forms.GroupBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.TxtMessage = New System.Windows.Forms.TextBox
    Me.TxtTxtMsgCode = New System.Windows.Forms.TextBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
    Me.C1SL = New C1.Win.C1Sizer.C1SizerLight(Me.components)
    Me.LblChars = New System.Windows.Forms.Label
    Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
    CType(Me.C1SL, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'BtnSend
    '
    Me.BtnSend.AccessibleDescription = ""
    Me.BtnSend.AccessibleName = ""
    Me.BtnSend.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.BtnSend.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.BtnSend.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.BtnSend.Location = New System.Drawing.Point(302, 224)
    Me.BtnSend.Name = "BtnSend"
    Me.BtnSend.Size = New System.Drawing.Size(85, 27)
    Me.BtnSend.TabIndex = 2
    Me.BtnSend.Text = "&Send"
    Me.BtnSend.UseVisualStyleBackColor = False
    '
    'BtnExit
    '
    Me.BtnExit.AccessibleDescription = ""
    Me.BtnExit.AccessibleName = ""
    Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.BtnExit.Location = New System.Drawing.Point(524, 224)
    Me.BtnExit.Name = "BtnExit"
    Me.BtnExit.Size = New System.Drawing.Size(85, 27)
    Me.BtnExit.TabIndex = 3
    Me.BtnExit.Text = "E&xit"
    Me.BtnExit.UseVisualStyleBackColor = False
    '
    'GBLine
    '
    Me.GBLine.BackColor = System.Drawing.Color.Gray
    Me.GBLine.Location = New System.Drawing.Point(0, 216)
    Me.GBLine.Name = "GBLine"
    Me.GBLine.Size = New System.Drawing.Size(866, 2)
    Me.GBLine.TabIndex = 114
    Me.GBLine.TabStop = False
    '
    'Label4
    '
    Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.Location = New System.Drawing.Point(29, 105)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(148, 57)
    Me.Label4.TabIndex = 110
    Me.Label4.Text = "Message:"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtMessage
    '
    Me.TxtMessage.AcceptsReturn = True
    Me.TxtMessage.Location = New System.Drawing.Point(180, 60)
    Me.TxtMessage.MaxLength = 1000
    Me.TxtMessage.Multiline = True
    Me.TxtMessage.Name = "TxtMessage"
    Me.TxtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Both
    Me.TxtMessage.Size = New System.Drawing.Size(670, 150)
    Me.TxtMessage.TabIndex = 1
    '
    'TxtTxtMsgCode
    '
    Me.TxtTxtMsgCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.TxtTxtMsgCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.TxtTxtMsgCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
    Me.TxtTxtMsgCode.Location = New System.Drawing.Point(180, 34)
    Me.TxtTxtMsgCode.MaxLength = 20
    Me.TxtTxtMsgCode.Name = "TxtTxtMsgCode"
    Me.TxtTxtMsgCode.Size = New System.Drawing.Size(204, 20)
    Me.TxtTxtMsgCode.TabIndex = 0
    Me.TxtTxtMsgCode.Tag = "TXTMSGCODE"
    '
    'Label1
    '
    Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(29, 34)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(148, 18)
    Me.Label1.TabIndex = 217
    Me.Label1.Text = "SMS Message ID:"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'C1SL
    '
    Me.C1SL.SetAutoResize(Me, True)
    '
    'LblChars
    '
    Me.LblChars.Location = New System.Drawing.Point(644, 224)
    Me.LblChars.Name = "LblChars"
    Me.LblChars.Size = New System.Drawing.Size(177, 27)
    Me.LblChars.TabIndex = 219
    Me.LblChars.Text = "# of Chars:"
    Me.LblChars.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'C1SpellCheck
    '
    '
    'FrmText
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(862, 265)
    Me.Controls.Add(Me.LblChars)
    Me.Controls.Add(Me.TxtTxtMsgCode)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.BtnSend)
    Me.Controls.Add(Me.BtnExit)
    Me.Controls.Add(Me.GBLine)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.TxtMessage)
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FrmText"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Text to Customer"
    CType(Me.C1SL, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents BtnSend As System.Windows.Forms.Button
  Friend WithEvents BtnExit As System.Windows.Forms.Button
  Friend WithEvents GBLine As System.Windows.Forms.GroupBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents TxtMessage As System.Windows.Forms.TextBox
  Friend WithEvents TxtTxtMsgCode As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
  Friend WithEvents C1SL As C1.Win.C1Sizer.C1SizerLight
  Friend WithEvents LblChars As System.Windows.Forms.Label
  Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
End Class
