<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EMail
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtCc1 As System.Windows.Forms.TextBox
    Friend WithEvents BtnAtt As System.Windows.Forms.Button
    Friend WithEvents LstAtt As System.Windows.Forms.ListBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents OfDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
    Friend WithEvents ChkReceipt As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EMail))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TxtEMailTo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtFrom = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtSubject = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtMessage = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtAttach = New System.Windows.Forms.TextBox()
        Me.BtnEmail = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GBLine = New System.Windows.Forms.GroupBox()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtCc1 = New System.Windows.Forms.TextBox()
        Me.BtnAtt = New System.Windows.Forms.Button()
        Me.LstAtt = New System.Windows.Forms.ListBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.OfDialog = New System.Windows.Forms.OpenFileDialog()
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        Me.ChkReceipt = New System.Windows.Forms.CheckBox()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtEMailTo
        '
        Me.TxtEMailTo.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TxtEMailTo.Location = New System.Drawing.Point(176, 16)
        Me.TxtEMailTo.MaxLength = 80
        Me.TxtEMailTo.Name = "TxtEMailTo"
        Me.TxtEMailTo.Size = New System.Drawing.Size(400, 21)
        Me.TxtEMailTo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(24, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "E-Mail To:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(24, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "From E-Mail Address:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtFrom
        '
        Me.TxtFrom.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TxtFrom.Location = New System.Drawing.Point(176, 102)
        Me.TxtFrom.MaxLength = 80
        Me.TxtFrom.Name = "TxtFrom"
        Me.TxtFrom.Size = New System.Drawing.Size(400, 21)
        Me.TxtFrom.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(48, 380)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 18)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Subject:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSubject
        '
        Me.TxtSubject.Location = New System.Drawing.Point(176, 380)
        Me.TxtSubject.MaxLength = 100
        Me.TxtSubject.Name = "TxtSubject"
        Me.TxtSubject.Size = New System.Drawing.Size(520, 21)
        Me.TxtSubject.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(48, 412)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Message:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMessage
        '
        Me.TxtMessage.AcceptsReturn = True
        Me.TxtMessage.Location = New System.Drawing.Point(176, 412)
        Me.TxtMessage.Multiline = True
        Me.TxtMessage.Name = "TxtMessage"
        Me.TxtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtMessage.Size = New System.Drawing.Size(608, 280)
        Me.TxtMessage.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(24, 169)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 18)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Attachment:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtAttach
        '
        Me.TxtAttach.BackColor = System.Drawing.Color.White
        Me.TxtAttach.Location = New System.Drawing.Point(176, 169)
        Me.TxtAttach.MaxLength = 80
        Me.TxtAttach.Name = "TxtAttach"
        Me.TxtAttach.ReadOnly = True
        Me.TxtAttach.Size = New System.Drawing.Size(400, 21)
        Me.TxtAttach.TabIndex = 4
        '
        'BtnEmail
        '
        Me.BtnEmail.AccessibleDescription = ""
        Me.BtnEmail.AccessibleName = ""
        Me.BtnEmail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEmail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEmail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEmail.Location = New System.Drawing.Point(259, 708)
        Me.BtnEmail.Name = "BtnEmail"
        Me.BtnEmail.Size = New System.Drawing.Size(85, 27)
        Me.BtnEmail.TabIndex = 7
        Me.BtnEmail.Text = "&Send"
        Me.BtnEmail.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(462, 708)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 8
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GBLine
        '
        Me.GBLine.BackColor = System.Drawing.Color.Gray
        Me.GBLine.Location = New System.Drawing.Point(0, 700)
        Me.GBLine.Name = "GBLine"
        Me.GBLine.Size = New System.Drawing.Size(818, 2)
        Me.GBLine.TabIndex = 93
        Me.GBLine.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(24, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 18)
        Me.Label6.TabIndex = 95
        Me.Label6.Text = "Cc:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCc1
        '
        Me.TxtCc1.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TxtCc1.Location = New System.Drawing.Point(176, 43)
        Me.TxtCc1.MaxLength = 200
        Me.TxtCc1.Multiline = True
        Me.TxtCc1.Name = "TxtCc1"
        Me.TxtCc1.Size = New System.Drawing.Size(606, 53)
        Me.TxtCc1.TabIndex = 1
        '
        'BtnAtt
        '
        Me.BtnAtt.AccessibleDescription = ""
        Me.BtnAtt.AccessibleName = ""
        Me.BtnAtt.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAtt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAtt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAtt.Location = New System.Drawing.Point(670, 242)
        Me.BtnAtt.Name = "BtnAtt"
        Me.BtnAtt.Size = New System.Drawing.Size(114, 27)
        Me.BtnAtt.TabIndex = 97
        Me.BtnAtt.Text = "&Attach Files"
        Me.BtnAtt.UseVisualStyleBackColor = False
        '
        'LstAtt
        '
        Me.LstAtt.FormattingEnabled = True
        Me.LstAtt.ItemHeight = 15
        Me.LstAtt.Location = New System.Drawing.Point(176, 212)
        Me.LstAtt.Name = "LstAtt"
        Me.LstAtt.Size = New System.Drawing.Size(486, 139)
        Me.LstAtt.TabIndex = 96
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(2, 212)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(173, 18)
        Me.Label7.TabIndex = 98
        Me.Label7.Text = "Additional Attachment:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkReceipt
        '
        Me.ChkReceipt.AutoSize = True
        Me.ChkReceipt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkReceipt.Location = New System.Drawing.Point(176, 129)
        Me.ChkReceipt.Name = "ChkReceipt"
        Me.ChkReceipt.Size = New System.Drawing.Size(151, 19)
        Me.ChkReceipt.TabIndex = 3
        Me.ChkReceipt.Text = "Send Receipt Request"
        Me.ChkReceipt.UseVisualStyleBackColor = True
        '
        'EMail
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(812, 745)
        Me.Controls.Add(Me.ChkReceipt)
        Me.Controls.Add(Me.BtnAtt)
        Me.Controls.Add(Me.LstAtt)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtCc1)
        Me.Controls.Add(Me.BtnEmail)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GBLine)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtAttach)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtMessage)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtSubject)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtFrom)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtEMailTo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EMail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E-Mail"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TxtEMailTo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtAttach As System.Windows.Forms.TextBox
    Friend WithEvents BtnEmail As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GBLine As System.Windows.Forms.GroupBox
    Friend WithEvents TxtMessage As System.Windows.Forms.TextBox
End Class
