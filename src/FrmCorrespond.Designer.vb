<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCorrespond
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCorrespond))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SL = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LblEMail3 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.LblEMail2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.LblEmail = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.LblContact = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LblCellProvider = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.LblCell = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LblPhone = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LblCustName = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.CmbMsgType = New System.Windows.Forms.ComboBox
        Me.LblChars = New System.Windows.Forms.Label
        Me.TxtTxtMsgCode = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.BtnSend = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.GBLine = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TxtMessage = New System.Windows.Forms.TextBox
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        CType(Me.C1SL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 174)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(866, 2)
        Me.GroupBox2.TabIndex = 460
        Me.GroupBox2.TabStop = False
        '
        'LblEMail3
        '
        Me.LblEMail3.BackColor = System.Drawing.Color.White
        Me.LblEMail3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEMail3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEMail3.Location = New System.Drawing.Point(175, 143)
        Me.LblEMail3.Name = "LblEMail3"
        Me.LblEMail3.Size = New System.Drawing.Size(364, 19)
        Me.LblEMail3.TabIndex = 459
        Me.LblEMail3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblEMail3.UseMnemonic = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 143)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(165, 18)
        Me.Label8.TabIndex = 458
        Me.Label8.Text = "E-Mail Address (3):"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblEMail2
        '
        Me.LblEMail2.BackColor = System.Drawing.Color.White
        Me.LblEMail2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEMail2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEMail2.Location = New System.Drawing.Point(175, 118)
        Me.LblEMail2.Name = "LblEMail2"
        Me.LblEMail2.Size = New System.Drawing.Size(364, 19)
        Me.LblEMail2.TabIndex = 457
        Me.LblEMail2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblEMail2.UseMnemonic = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 118)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(165, 18)
        Me.Label7.TabIndex = 456
        Me.Label7.Text = "E-Mail Address (2):"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblEmail
        '
        Me.LblEmail.BackColor = System.Drawing.Color.White
        Me.LblEmail.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEmail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEmail.Location = New System.Drawing.Point(175, 94)
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.Size = New System.Drawing.Size(364, 19)
        Me.LblEmail.TabIndex = 455
        Me.LblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblEmail.UseMnemonic = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(165, 18)
        Me.Label6.TabIndex = 454
        Me.Label6.Text = "E-Mail Address (1):"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblContact
        '
        Me.LblContact.BackColor = System.Drawing.Color.White
        Me.LblContact.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblContact.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblContact.Location = New System.Drawing.Point(175, 46)
        Me.LblContact.Name = "LblContact"
        Me.LblContact.Size = New System.Drawing.Size(287, 19)
        Me.LblContact.TabIndex = 453
        Me.LblContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(165, 18)
        Me.Label5.TabIndex = 452
        Me.Label5.Text = "Contact:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCellProvider
        '
        Me.LblCellProvider.BackColor = System.Drawing.Color.White
        Me.LblCellProvider.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCellProvider.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCellProvider.Location = New System.Drawing.Point(641, 70)
        Me.LblCellProvider.Name = "LblCellProvider"
        Me.LblCellProvider.Size = New System.Drawing.Size(203, 19)
        Me.LblCellProvider.TabIndex = 451
        Me.LblCellProvider.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(474, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(165, 18)
        Me.Label4.TabIndex = 450
        Me.Label4.Text = "Cellular Provider:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCell
        '
        Me.LblCell.BackColor = System.Drawing.Color.White
        Me.LblCell.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCell.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCell.Location = New System.Drawing.Point(642, 46)
        Me.LblCell.Name = "LblCell"
        Me.LblCell.Size = New System.Drawing.Size(165, 19)
        Me.LblCell.TabIndex = 449
        Me.LblCell.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(475, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(165, 18)
        Me.Label3.TabIndex = 448
        Me.Label3.Text = "Cellular Number:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPhone
        '
        Me.LblPhone.BackColor = System.Drawing.Color.White
        Me.LblPhone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhone.Location = New System.Drawing.Point(175, 70)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(165, 19)
        Me.LblPhone.TabIndex = 447
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 18)
        Me.Label1.TabIndex = 446
        Me.Label1.Text = "Telephone #:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCustName
        '
        Me.LblCustName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCustName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustName.Location = New System.Drawing.Point(124, 9)
        Me.LblCustName.Name = "LblCustName"
        Me.LblCustName.Size = New System.Drawing.Size(651, 25)
        Me.LblCustName.TabIndex = 445
        Me.LblCustName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label27.Location = New System.Drawing.Point(8, 184)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(165, 18)
        Me.Label27.TabIndex = 462
        Me.Label27.Text = "Correspondence Type:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbMsgType
        '
        Me.CmbMsgType.BackColor = System.Drawing.Color.White
        Me.CmbMsgType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMsgType.Items.AddRange(New Object() {"E-MAIL", "NOTES", "SMS TEXT"})
        Me.CmbMsgType.Location = New System.Drawing.Point(175, 182)
        Me.CmbMsgType.Name = "CmbMsgType"
        Me.CmbMsgType.Size = New System.Drawing.Size(163, 23)
        Me.CmbMsgType.TabIndex = 0
        '
        'LblChars
        '
        Me.LblChars.Location = New System.Drawing.Point(639, 416)
        Me.LblChars.Name = "LblChars"
        Me.LblChars.Size = New System.Drawing.Size(177, 27)
        Me.LblChars.TabIndex = 470
        Me.LblChars.Text = "# of Chars:"
        Me.LblChars.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtTxtMsgCode
        '
        Me.TxtTxtMsgCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtTxtMsgCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTxtMsgCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtTxtMsgCode.Location = New System.Drawing.Point(175, 226)
        Me.TxtTxtMsgCode.MaxLength = 20
        Me.TxtTxtMsgCode.Name = "TxtTxtMsgCode"
        Me.TxtTxtMsgCode.Size = New System.Drawing.Size(204, 21)
        Me.TxtTxtMsgCode.TabIndex = 1
        Me.TxtTxtMsgCode.Tag = "TXTMSGCODE"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(24, 226)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(148, 18)
        Me.Label2.TabIndex = 469
        Me.Label2.Text = "SMS Message ID:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSend
        '
        Me.BtnSend.AccessibleDescription = ""
        Me.BtnSend.AccessibleName = ""
        Me.BtnSend.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSend.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSend.Location = New System.Drawing.Point(284, 416)
        Me.BtnSend.Name = "BtnSend"
        Me.BtnSend.Size = New System.Drawing.Size(95, 28)
        Me.BtnSend.TabIndex = 3
        Me.BtnSend.Text = "&Send"
        Me.BtnSend.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(506, 416)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(95, 28)
        Me.BtnExit.TabIndex = 4
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GBLine
        '
        Me.GBLine.BackColor = System.Drawing.Color.Gray
        Me.GBLine.Location = New System.Drawing.Point(0, 408)
        Me.GBLine.Name = "GBLine"
        Me.GBLine.Size = New System.Drawing.Size(866, 2)
        Me.GBLine.TabIndex = 468
        Me.GBLine.TabStop = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(24, 297)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(148, 57)
        Me.Label9.TabIndex = 467
        Me.Label9.Text = "Message:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMessage
        '
        Me.TxtMessage.AcceptsReturn = True
        Me.TxtMessage.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtMessage.Location = New System.Drawing.Point(175, 252)
        Me.TxtMessage.MaxLength = 500
        Me.TxtMessage.Multiline = True
        Me.TxtMessage.Name = "TxtMessage"
        Me.TxtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtMessage.Size = New System.Drawing.Size(670, 150)
        Me.TxtMessage.TabIndex = 2
        '
        'FrmCorrespond
        '
        Me.C1SL.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 458)
        Me.Controls.Add(Me.LblChars)
        Me.Controls.Add(Me.TxtTxtMsgCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnSend)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GBLine)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtMessage)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.CmbMsgType)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LblEMail3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LblEMail2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LblEmail)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LblContact)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LblCellProvider)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblCell)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblCustName)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCorrespond"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer Correspondence Detail"
        CType(Me.C1SL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SL As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblEMail3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LblEMail2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LblEmail As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblContact As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblCellProvider As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblCell As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblCustName As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CmbMsgType As System.Windows.Forms.ComboBox
    Friend WithEvents LblChars As System.Windows.Forms.Label
    Friend WithEvents TxtTxtMsgCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnSend As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GBLine As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtMessage As System.Windows.Forms.TextBox
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
End Class
