<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmailHTM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmailHTM))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxtCc1 = New System.Windows.Forms.TextBox
        Me.BtnEmail = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.GBLine = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtSubject = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtFrom = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtEMailTo = New System.Windows.Forms.TextBox
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(25, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 18)
        Me.Label6.TabIndex = 113
        Me.Label6.Text = "Cc:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCc1
        '
        Me.TxtCc1.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TxtCc1.Location = New System.Drawing.Point(177, 39)
        Me.TxtCc1.MaxLength = 200
        Me.TxtCc1.Multiline = True
        Me.TxtCc1.Name = "TxtCc1"
        Me.TxtCc1.Size = New System.Drawing.Size(606, 53)
        Me.TxtCc1.TabIndex = 1
        '
        'BtnEmail
        '
        Me.BtnEmail.AccessibleDescription = ""
        Me.BtnEmail.AccessibleName = ""
        Me.BtnEmail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEmail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEmail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEmail.Location = New System.Drawing.Point(259, 162)
        Me.BtnEmail.Name = "BtnEmail"
        Me.BtnEmail.Size = New System.Drawing.Size(85, 27)
        Me.BtnEmail.TabIndex = 8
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
        Me.BtnExit.Location = New System.Drawing.Point(462, 162)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 9
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GBLine
        '
        Me.GBLine.BackColor = System.Drawing.Color.Gray
        Me.GBLine.Location = New System.Drawing.Point(-1, 154)
        Me.GBLine.Name = "GBLine"
        Me.GBLine.Size = New System.Drawing.Size(810, 2)
        Me.GBLine.TabIndex = 112
        Me.GBLine.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(49, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 18)
        Me.Label3.TabIndex = 106
        Me.Label3.Text = "Subject:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSubject
        '
        Me.TxtSubject.Location = New System.Drawing.Point(177, 125)
        Me.TxtSubject.MaxLength = 100
        Me.TxtSubject.Name = "TxtSubject"
        Me.TxtSubject.Size = New System.Drawing.Size(520, 21)
        Me.TxtSubject.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(25, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 18)
        Me.Label2.TabIndex = 103
        Me.Label2.Text = "From E-Mail Address:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtFrom
        '
        Me.TxtFrom.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TxtFrom.Location = New System.Drawing.Point(177, 98)
        Me.TxtFrom.MaxLength = 80
        Me.TxtFrom.Name = "TxtFrom"
        Me.TxtFrom.Size = New System.Drawing.Size(400, 21)
        Me.TxtFrom.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(25, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 18)
        Me.Label1.TabIndex = 101
        Me.Label1.Text = "E-Mail To:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEMailTo
        '
        Me.TxtEMailTo.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TxtEMailTo.Location = New System.Drawing.Point(177, 12)
        Me.TxtEMailTo.MaxLength = 80
        Me.TxtEMailTo.Name = "TxtEMailTo"
        Me.TxtEMailTo.Size = New System.Drawing.Size(400, 21)
        Me.TxtEMailTo.TabIndex = 0
        '
        'EmailHTM
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(808, 203)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtCc1)
        Me.Controls.Add(Me.BtnEmail)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GBLine)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtSubject)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtFrom)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtEMailTo)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EmailHTM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E-Mail"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtCc1 As System.Windows.Forms.TextBox
    Friend WithEvents BtnEmail As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GBLine As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtEMailTo As System.Windows.Forms.TextBox
End Class
