<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSMTP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSMTP))
        Me.TxtEMailServer = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtSMTPPass = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtSMTPUser = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ChkSmtpSSL = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.C1NSmTpPort = New C1.Win.C1Input.C1NumericEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtEmailAddress = New System.Windows.Forms.TextBox()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSmTpPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtEMailServer
        '
        Me.TxtEMailServer.BackColor = System.Drawing.Color.White
        Me.TxtEMailServer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEMailServer.Location = New System.Drawing.Point(191, 12)
        Me.TxtEMailServer.MaxLength = 50
        Me.TxtEMailServer.Name = "TxtEMailServer"
        Me.TxtEMailServer.Size = New System.Drawing.Size(612, 21)
        Me.TxtEMailServer.TabIndex = 0
        Me.TxtEMailServer.Tag = "MAILSERVER"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(8, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(182, 18)
        Me.Label22.TabIndex = 199
        Me.Label22.Text = "E-Mail Server / SMTP Address:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(5, 112)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(185, 18)
        Me.Label16.TabIndex = 207
        Me.Label16.Text = "E-Mail (SMTP) Password:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSMTPPass
        '
        Me.TxtSMTPPass.BackColor = System.Drawing.Color.White
        Me.TxtSMTPPass.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSMTPPass.Location = New System.Drawing.Point(191, 112)
        Me.TxtSMTPPass.MaxLength = 30
        Me.TxtSMTPPass.Name = "TxtSMTPPass"
        Me.TxtSMTPPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtSMTPPass.Size = New System.Drawing.Size(337, 21)
        Me.TxtSMTPPass.TabIndex = 2
        Me.TxtSMTPPass.Tag = "SMTPPASS"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(5, 85)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(185, 18)
        Me.Label15.TabIndex = 206
        Me.Label15.Text = "E-Mail (SMTP) User Name:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSMTPUser
        '
        Me.TxtSMTPUser.BackColor = System.Drawing.Color.White
        Me.TxtSMTPUser.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TxtSMTPUser.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSMTPUser.Location = New System.Drawing.Point(191, 85)
        Me.TxtSMTPUser.MaxLength = 40
        Me.TxtSMTPUser.Name = "TxtSMTPUser"
        Me.TxtSMTPUser.Size = New System.Drawing.Size(443, 21)
        Me.TxtSMTPUser.TabIndex = 1
        Me.TxtSMTPUser.Tag = "SMTPUSER"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(188, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(556, 37)
        Me.Label3.TabIndex = 205
        Me.Label3.Text = "Enter both User and Password to your SMTP server - if your server requires authen" & _
            "tication.  Leave both blank if you dont require User Name and Password to send e" & _
            "-mails."
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 234)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(870, 2)
        Me.GroupBox1.TabIndex = 204
        Me.GroupBox1.TabStop = False
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(443, 242)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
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
        Me.BtnSave.Location = New System.Drawing.Point(308, 242)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 6
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 199)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(870, 2)
        Me.GroupBox2.TabIndex = 223
        Me.GroupBox2.TabStop = False
        '
        'ChkSmtpSSL
        '
        Me.ChkSmtpSSL.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkSmtpSSL.Location = New System.Drawing.Point(191, 174)
        Me.ChkSmtpSSL.Name = "ChkSmtpSSL"
        Me.ChkSmtpSSL.Size = New System.Drawing.Size(255, 19)
        Me.ChkSmtpSSL.TabIndex = 4
        Me.ChkSmtpSSL.Tag = "SMTPSSL"
        Me.ChkSmtpSSL.Text = "SSL Authentication Required"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(100, 139)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(90, 18)
        Me.Label23.TabIndex = 210
        Me.Label23.Text = "SMTP Port #: "
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NSmTpPort
        '
        Me.C1NSmTpPort.DataType = GetType(Integer)
        Me.C1NSmTpPort.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NSmTpPort.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NSmTpPort.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSmTpPort.Location = New System.Drawing.Point(191, 139)
        Me.C1NSmTpPort.Name = "C1NSmTpPort"
        Me.C1NSmTpPort.Size = New System.Drawing.Size(134, 19)
        Me.C1NSmTpPort.TabIndex = 3
        Me.C1NSmTpPort.Tag = "SMTPPORT"
        Me.C1NSmTpPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NSmTpPort.Value = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 207)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 18)
        Me.Label1.TabIndex = 222
        Me.Label1.Text = "Texting E-Mail Address:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEmailAddress
        '
        Me.TxtEmailAddress.BackColor = System.Drawing.Color.White
        Me.TxtEmailAddress.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmailAddress.Location = New System.Drawing.Point(191, 207)
        Me.TxtEmailAddress.MaxLength = 50
        Me.TxtEmailAddress.Name = "TxtEmailAddress"
        Me.TxtEmailAddress.Size = New System.Drawing.Size(443, 21)
        Me.TxtEmailAddress.TabIndex = 5
        Me.TxtEmailAddress.Tag = "TXTEMAILADDRESS"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'FrmSMTP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(869, 279)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtEmailAddress)
        Me.Controls.Add(Me.ChkSmtpSSL)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.C1NSmTpPort)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TxtSMTPPass)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TxtSMTPUser)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.TxtEMailServer)
        Me.Controls.Add(Me.Label22)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSMTP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E-Mail SMTP - Server Settings"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSmTpPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtEMailServer As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtSMTPPass As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtSMTPUser As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ChkSmtpSSL As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As Label
    Friend WithEvents C1NSmTpPort As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtEmailAddress As TextBox
    Friend WithEvents GroupBox2 As GroupBox
End Class
