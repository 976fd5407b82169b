<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PartsClear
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

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnProceed As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PartsClear))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BtnProceed = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 136)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(480, 2)
        Me.GroupBox3.TabIndex = 176
        Me.GroupBox3.TabStop = False
        '
        'BtnProceed
        '
        Me.BtnProceed.AccessibleDescription = ""
        Me.BtnProceed.AccessibleName = ""
        Me.BtnProceed.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnProceed.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnProceed.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnProceed.Location = New System.Drawing.Point(105, 152)
        Me.BtnProceed.Name = "BtnProceed"
        Me.BtnProceed.Size = New System.Drawing.Size(90, 28)
        Me.BtnProceed.TabIndex = 0
        Me.BtnProceed.Text = "&Proceed"
        Me.BtnProceed.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(254, 152)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(90, 28)
        Me.BtnExit.TabIndex = 1
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightGray
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(12, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(452, 58)
        Me.Label1.TabIndex = 177
        Me.Label1.Text = "This function will zero out the entire Inventory. It will create adjustment entri" &
    "es to zero out all Inventory Items. PLEASE BACKUP DATA BEFORE PROCEEDING. This op" &
    "tion cannot be reversed."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.Color.LightGray
        Me.LblMsg.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblMsg.Location = New System.Drawing.Point(34, 104)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(406, 17)
        Me.LblMsg.TabIndex = 178
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMsg.Visible = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PartsClear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(476, 191)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.BtnProceed)
        Me.Controls.Add(Me.BtnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PartsClear"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zero out Inventory Item Quantity"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
