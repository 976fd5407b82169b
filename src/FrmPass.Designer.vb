<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPass
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents TxtUserId As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnLogin As System.Windows.Forms.Button
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents C1DPostDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents PbIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPass))
        Me.TxtUserId = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtPassword = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnLogin = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Label20 = New System.Windows.Forms.Label()
        Me.C1DPostDate = New C1.Win.C1Input.C1DateEdit()
        Me.PbIcon = New System.Windows.Forms.PictureBox()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DPostDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PbIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtUserId
        '
        Me.TxtUserId.Location = New System.Drawing.Point(184, 22)
        Me.TxtUserId.MaxLength = 10
        Me.TxtUserId.Name = "TxtUserId"
        Me.TxtUserId.Size = New System.Drawing.Size(120, 21)
        Me.TxtUserId.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(178, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Login  ID:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPassword
        '
        Me.TxtPassword.Location = New System.Drawing.Point(184, 46)
        Me.TxtPassword.MaxLength = 12
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPassword.Size = New System.Drawing.Size(152, 21)
        Me.TxtPassword.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(178, 18)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Password:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 110)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(449, 2)
        Me.GbHorvRule.TabIndex = 37
        Me.GbHorvRule.TabStop = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(234, 119)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(80, 27)
        Me.BtnExit.TabIndex = 4
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnLogin
        '
        Me.BtnLogin.AccessibleDescription = ""
        Me.BtnLogin.AccessibleName = ""
        Me.BtnLogin.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnLogin.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnLogin.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnLogin.Location = New System.Drawing.Point(109, 119)
        Me.BtnLogin.Name = "BtnLogin"
        Me.BtnLogin.Size = New System.Drawing.Size(80, 27)
        Me.BtnLogin.TabIndex = 3
        Me.BtnLogin.Text = "&Login"
        Me.BtnLogin.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(5, 84)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(178, 18)
        Me.Label20.TabIndex = 194
        Me.Label20.Text = "Transaction Posting Date:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DPostDate
        '
        Me.C1DPostDate.BackColor = System.Drawing.Color.White
        Me.C1DPostDate.Calendar.DayNameLength = 1
        Me.C1DPostDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DPostDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DPostDate.EmptyAsNull = True
        Me.C1DPostDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DPostDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DPostDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DPostDate.Location = New System.Drawing.Point(184, 84)
        Me.C1DPostDate.Name = "C1DPostDate"
        Me.C1DPostDate.Size = New System.Drawing.Size(148, 19)
        Me.C1DPostDate.TabIndex = 2
        Me.C1DPostDate.Tag = "POSTDATE"
        '
        'PbIcon
        '
        Me.PbIcon.Image = CType(resources.GetObject("PbIcon.Image"), System.Drawing.Image)
        Me.PbIcon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PbIcon.InitialImage = CType(resources.GetObject("PbIcon.InitialImage"), System.Drawing.Image)
        Me.PbIcon.Location = New System.Drawing.Point(342, 12)
        Me.PbIcon.Name = "PbIcon"
        Me.PbIcon.Size = New System.Drawing.Size(96, 81)
        Me.PbIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PbIcon.TabIndex = 195
        Me.PbIcon.TabStop = False
        '
        'FrmPass
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(443, 158)
        Me.Controls.Add(Me.PbIcon)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.C1DPostDate)
        Me.Controls.Add(Me.BtnLogin)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtPassword)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtUserId)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPass"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Truck Repair Shop Invoicing System Login"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DPostDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub

End Class
