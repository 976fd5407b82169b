<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MergeUnitNo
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
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCustCode = New System.Windows.Forms.TextBox()
        Me.LblCustName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtFromUnit = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtToUnit = New System.Windows.Forms.TextBox()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.BtnMerge = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Customer Code:"
        Me.Label1.AutoSize = True
        '
        'TxtCustCode
        '
        Me.TxtCustCode.Location = New System.Drawing.Point(160, 20)
        Me.TxtCustCode.Name = "TxtCustCode"
        Me.TxtCustCode.Size = New System.Drawing.Size(160, 20)
        Me.TxtCustCode.TabIndex = 0
        Me.TxtCustCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCustCode.MaxLength = 20
        '
        'LblCustName
        '
        Me.LblCustName.Location = New System.Drawing.Point(330, 23)
        Me.LblCustName.Name = "LblCustName"
        Me.LblCustName.Size = New System.Drawing.Size(220, 16)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Merge FROM Unit #:"
        Me.Label2.AutoSize = True
        '
        'TxtFromUnit
        '
        Me.TxtFromUnit.Location = New System.Drawing.Point(160, 50)
        Me.TxtFromUnit.Name = "TxtFromUnit"
        Me.TxtFromUnit.Size = New System.Drawing.Size(160, 20)
        Me.TxtFromUnit.TabIndex = 1
        Me.TxtFromUnit.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFromUnit.MaxLength = 15
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Merge TO Unit #:"
        Me.Label3.AutoSize = True
        '
        'TxtToUnit
        '
        Me.TxtToUnit.Location = New System.Drawing.Point(160, 80)
        Me.TxtToUnit.Name = "TxtToUnit"
        Me.TxtToUnit.Size = New System.Drawing.Size(160, 20)
        Me.TxtToUnit.TabIndex = 2
        Me.TxtToUnit.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtToUnit.MaxLength = 15
        '
        'LblMsg
        '
        Me.LblMsg.Location = New System.Drawing.Point(20, 120)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(520, 18)
        Me.LblMsg.ForeColor = System.Drawing.Color.Red
        Me.LblMsg.Visible = False
        '
        'BtnMerge
        '
        Me.BtnMerge.Location = New System.Drawing.Point(160, 170)
        Me.BtnMerge.Name = "BtnMerge"
        Me.BtnMerge.Size = New System.Drawing.Size(100, 27)
        Me.BtnMerge.TabIndex = 3
        Me.BtnMerge.Text = "&Merge"
        Me.BtnMerge.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnMerge.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(300, 170)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 27)
        Me.BtnExit.TabIndex = 4
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'MergeUnitNo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(560, 220)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtCustCode)
        Me.Controls.Add(Me.LblCustName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtFromUnit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtToUnit)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.BtnMerge)
        Me.Controls.Add(Me.BtnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MergeUnitNo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Merge Vehicle Unit Numbers"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCustCode As System.Windows.Forms.TextBox
    Friend WithEvents LblCustName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtFromUnit As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtToUnit As System.Windows.Forms.TextBox
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents BtnMerge As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
End Class
