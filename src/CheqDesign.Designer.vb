<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheqDesign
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
        Me.LblFile = New System.Windows.Forms.Label()
        Me.TxtLayout = New System.Windows.Forms.TextBox()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnReload = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblFile
        '
        Me.LblFile.Location = New System.Drawing.Point(12, 10)
        Me.LblFile.Name = "LblFile"
        Me.LblFile.Size = New System.Drawing.Size(876, 18)
        Me.LblFile.ForeColor = System.Drawing.Color.Navy
        '
        'TxtLayout
        '
        Me.TxtLayout.Location = New System.Drawing.Point(12, 32)
        Me.TxtLayout.Name = "TxtLayout"
        Me.TxtLayout.Size = New System.Drawing.Size(876, 530)
        Me.TxtLayout.TabIndex = 0
        Me.TxtLayout.Multiline = True
        Me.TxtLayout.AcceptsReturn = True
        Me.TxtLayout.AcceptsTab = True
        Me.TxtLayout.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtLayout.WordWrap = False
        Me.TxtLayout.MaxLength = 0
        Me.TxtLayout.Font = New System.Drawing.Font("Courier New", 9.0!)
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(250, 575)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(100, 27)
        Me.BtnSave.TabIndex = 1
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnReload
        '
        Me.BtnReload.Location = New System.Drawing.Point(400, 575)
        Me.BtnReload.Name = "BtnReload"
        Me.BtnReload.Size = New System.Drawing.Size(100, 27)
        Me.BtnReload.TabIndex = 2
        Me.BtnReload.Text = "&Reload"
        Me.BtnReload.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnReload.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(550, 575)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 27)
        Me.BtnExit.TabIndex = 3
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'CheqDesign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(900, 620)
        Me.Controls.Add(Me.LblFile)
        Me.Controls.Add(Me.TxtLayout)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnReload)
        Me.Controls.Add(Me.BtnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CheqDesign"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cheque Layout Designer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LblFile As System.Windows.Forms.Label
    Friend WithEvents TxtLayout As System.Windows.Forms.TextBox
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnReload As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
End Class
