<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Backup
    Inherits System.Windows.Forms.Form

    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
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

    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtPath As System.Windows.Forms.TextBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBackup As System.Windows.Forms.Button
    Friend WithEvents FDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Backup))
        Me.BtnBrowse = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtPath = New System.Windows.Forms.TextBox
        Me.BtnBackup = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.FDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LblMsg = New System.Windows.Forms.Label
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(718, 40)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(75, 25)
        Me.BtnBrowse.TabIndex = 3
        Me.BtnBrowse.Text = "&Browse"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(194, 18)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Backup To Drive / Folder:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPath
        '
        Me.TxtPath.BackColor = System.Drawing.Color.White
        Me.TxtPath.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPath.Location = New System.Drawing.Point(208, 40)
        Me.TxtPath.MaxLength = 80
        Me.TxtPath.Name = "TxtPath"
        Me.TxtPath.Size = New System.Drawing.Size(504, 21)
        Me.TxtPath.TabIndex = 0
        '
        'BtnBackup
        '
        Me.BtnBackup.AccessibleDescription = ""
        Me.BtnBackup.AccessibleName = ""
        Me.BtnBackup.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBackup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBackup.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBackup.Location = New System.Drawing.Point(248, 84)
        Me.BtnBackup.Name = "BtnBackup"
        Me.BtnBackup.Size = New System.Drawing.Size(80, 26)
        Me.BtnBackup.TabIndex = 1
        Me.BtnBackup.Text = "&Backup"
        Me.BtnBackup.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(432, 84)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(80, 26)
        Me.BtnExit.TabIndex = 2
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 72)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(804, 2)
        Me.GbHorvRule.TabIndex = 49
        Me.GbHorvRule.TabStop = False
        '
        'LblMsg
        '
        Me.LblMsg.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMsg.ForeColor = System.Drawing.Color.Black
        Me.LblMsg.Location = New System.Drawing.Point(240, 8)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(336, 24)
        Me.LblMsg.TabIndex = 50
        Me.LblMsg.Text = "Select Drive and Folder to Backup DRALEVO Data file to"
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'Backup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 122)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.BtnBackup)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtPath)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Backup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Backup Database"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
