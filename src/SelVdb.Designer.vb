<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelVdb
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents ChkSample As System.Windows.Forms.CheckBox
    Friend WithEvents LstFile As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ChkExisting As System.Windows.Forms.CheckBox
    Friend WithEvents ChkNew As System.Windows.Forms.CheckBox
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelVdb))
        Me.ChkExisting = New System.Windows.Forms.CheckBox()
        Me.ChkNew = New System.Windows.Forms.CheckBox()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ChkCurr = New System.Windows.Forms.CheckBox()
        Me.LblPath = New System.Windows.Forms.Label()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ChkSample = New System.Windows.Forms.CheckBox()
        Me.LstFile = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkExisting
        '
        Me.ChkExisting.BackColor = System.Drawing.Color.Transparent
        Me.ChkExisting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkExisting.ForeColor = System.Drawing.Color.Azure
        Me.ChkExisting.Location = New System.Drawing.Point(196, 85)
        Me.ChkExisting.Name = "ChkExisting"
        Me.ChkExisting.Size = New System.Drawing.Size(416, 20)
        Me.ChkExisting.TabIndex = 1
        Me.ChkExisting.Text = "Select an Existing Company Data File"
        Me.ChkExisting.UseVisualStyleBackColor = False
        '
        'ChkNew
        '
        Me.ChkNew.BackColor = System.Drawing.Color.Transparent
        Me.ChkNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkNew.ForeColor = System.Drawing.Color.Azure
        Me.ChkNew.Location = New System.Drawing.Point(196, 117)
        Me.ChkNew.Name = "ChkNew"
        Me.ChkNew.Size = New System.Drawing.Size(382, 20)
        Me.ChkNew.TabIndex = 2
        Me.ChkNew.Text = "Create a New Company Data File"
        Me.ChkNew.UseVisualStyleBackColor = False
        '
        'BtnNext
        '
        Me.BtnNext.AccessibleDescription = ""
        Me.BtnNext.AccessibleName = ""
        Me.BtnNext.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnNext.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnNext.Location = New System.Drawing.Point(198, 222)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(90, 27)
        Me.BtnNext.TabIndex = 4
        Me.BtnNext.Text = "&OK"
        Me.BtnNext.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(390, 222)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(90, 27)
        Me.BtnExit.TabIndex = 5
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 203)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(681, 2)
        Me.GroupBox1.TabIndex = 139
        Me.GroupBox1.TabStop = False
        '
        'ChkCurr
        '
        Me.ChkCurr.BackColor = System.Drawing.Color.Transparent
        Me.ChkCurr.Checked = True
        Me.ChkCurr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkCurr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCurr.ForeColor = System.Drawing.Color.Azure
        Me.ChkCurr.Location = New System.Drawing.Point(196, 21)
        Me.ChkCurr.Name = "ChkCurr"
        Me.ChkCurr.Size = New System.Drawing.Size(456, 20)
        Me.ChkCurr.TabIndex = 0
        Me.ChkCurr.Text = "Open the Last Company Data File you worked on"
        Me.ChkCurr.UseVisualStyleBackColor = False
        '
        'LblPath
        '
        Me.LblPath.BackColor = System.Drawing.Color.Transparent
        Me.LblPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPath.ForeColor = System.Drawing.Color.Azure
        Me.LblPath.Location = New System.Drawing.Point(204, 45)
        Me.LblPath.Name = "LblPath"
        Me.LblPath.Size = New System.Drawing.Size(471, 24)
        Me.LblPath.TabIndex = 141
        Me.LblPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkSample
        '
        Me.ChkSample.BackColor = System.Drawing.Color.Transparent
        Me.ChkSample.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSample.ForeColor = System.Drawing.Color.Azure
        Me.ChkSample.Location = New System.Drawing.Point(196, 157)
        Me.ChkSample.Name = "ChkSample"
        Me.ChkSample.Size = New System.Drawing.Size(360, 20)
        Me.ChkSample.TabIndex = 3
        Me.ChkSample.Text = "Sample Data File"
        Me.ChkSample.UseVisualStyleBackColor = False
        '
        'LstFile
        '
        Me.LstFile.FormattingEnabled = True
        Me.LstFile.Location = New System.Drawing.Point(0, 27)
        Me.LstFile.Name = "LstFile"
        Me.LstFile.Size = New System.Drawing.Size(173, 173)
        Me.LstFile.TabIndex = 142
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 143
        Me.Label1.Text = "Select from List"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'SelVdb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(681, 263)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LstFile)
        Me.Controls.Add(Me.ChkSample)
        Me.Controls.Add(Me.LblPath)
        Me.Controls.Add(Me.ChkCurr)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ChkNew)
        Me.Controls.Add(Me.ChkExisting)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelVdb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select / Create Company Data File"
        Me.TransparencyKey = System.Drawing.Color.WhiteSmoke
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LblPath As System.Windows.Forms.Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ChkCurr As System.Windows.Forms.CheckBox
End Class
