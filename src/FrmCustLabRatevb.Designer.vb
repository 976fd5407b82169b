<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCustLabRatevb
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCustCode = New System.Windows.Forms.TextBox()
        Me.ChkLabRate = New System.Windows.Forms.CheckBox()
        Me.NumLabRate = New System.Windows.Forms.NumericUpDown()
        Me.ChkLabRate2 = New System.Windows.Forms.CheckBox()
        Me.NumLabRate2 = New System.Windows.Forms.NumericUpDown()
        Me.ChkLabRate3 = New System.Windows.Forms.CheckBox()
        Me.NumLabRate3 = New System.Windows.Forms.NumericUpDown()
        Me.ChkFleetLabRate = New System.Windows.Forms.CheckBox()
        Me.NumFleetLabRate = New System.Windows.Forms.NumericUpDown()
        Me.BtnProceed = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        CType(Me.NumLabRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumLabRate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumLabRate3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumFleetLabRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(480, 30)
        Me.Label1.Text = "Please Backup your data file. Changes done here may not be reversible. Tick each rate to set; 0 means the customer uses the default rate."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Customer Code:"
        Me.Label2.AutoSize = True
        '
        'TxtCustCode
        '
        Me.TxtCustCode.Location = New System.Drawing.Point(270, 55)
        Me.TxtCustCode.Name = "TxtCustCode"
        Me.TxtCustCode.Size = New System.Drawing.Size(150, 20)
        Me.TxtCustCode.TabIndex = 0
        Me.TxtCustCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCustCode.MaxLength = 20
        '
        'ChkLabRate
        '
        Me.ChkLabRate.Location = New System.Drawing.Point(20, 95)
        Me.ChkLabRate.Name = "ChkLabRate"
        Me.ChkLabRate.Size = New System.Drawing.Size(240, 20)
        Me.ChkLabRate.TabIndex = 1
        Me.ChkLabRate.Text = "Regular Labour Rate (Per/Hour):"
        '
        'NumLabRate
        '
        Me.NumLabRate.Location = New System.Drawing.Point(270, 95)
        Me.NumLabRate.Name = "NumLabRate"
        Me.NumLabRate.Size = New System.Drawing.Size(110, 20)
        Me.NumLabRate.TabIndex = 2
        Me.NumLabRate.DecimalPlaces = 2
        Me.NumLabRate.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NumLabRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkLabRate2
        '
        Me.ChkLabRate2.Location = New System.Drawing.Point(20, 125)
        Me.ChkLabRate2.Name = "ChkLabRate2"
        Me.ChkLabRate2.Size = New System.Drawing.Size(240, 20)
        Me.ChkLabRate2.TabIndex = 3
        Me.ChkLabRate2.Text = "2nd Labour Rate (Per/Hour):"
        '
        'NumLabRate2
        '
        Me.NumLabRate2.Location = New System.Drawing.Point(270, 125)
        Me.NumLabRate2.Name = "NumLabRate2"
        Me.NumLabRate2.Size = New System.Drawing.Size(110, 20)
        Me.NumLabRate2.TabIndex = 4
        Me.NumLabRate2.DecimalPlaces = 2
        Me.NumLabRate2.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NumLabRate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkLabRate3
        '
        Me.ChkLabRate3.Location = New System.Drawing.Point(20, 155)
        Me.ChkLabRate3.Name = "ChkLabRate3"
        Me.ChkLabRate3.Size = New System.Drawing.Size(240, 20)
        Me.ChkLabRate3.TabIndex = 5
        Me.ChkLabRate3.Text = "3rd Labour Rate (Per/Hour):"
        '
        'NumLabRate3
        '
        Me.NumLabRate3.Location = New System.Drawing.Point(270, 155)
        Me.NumLabRate3.Name = "NumLabRate3"
        Me.NumLabRate3.Size = New System.Drawing.Size(110, 20)
        Me.NumLabRate3.TabIndex = 6
        Me.NumLabRate3.DecimalPlaces = 2
        Me.NumLabRate3.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NumLabRate3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkFleetLabRate
        '
        Me.ChkFleetLabRate.Location = New System.Drawing.Point(20, 185)
        Me.ChkFleetLabRate.Name = "ChkFleetLabRate"
        Me.ChkFleetLabRate.Size = New System.Drawing.Size(240, 20)
        Me.ChkFleetLabRate.TabIndex = 7
        Me.ChkFleetLabRate.Text = "Fleet Labour Rate (Per/Hour):"
        '
        'NumFleetLabRate
        '
        Me.NumFleetLabRate.Location = New System.Drawing.Point(270, 185)
        Me.NumFleetLabRate.Name = "NumFleetLabRate"
        Me.NumFleetLabRate.Size = New System.Drawing.Size(110, 20)
        Me.NumFleetLabRate.TabIndex = 8
        Me.NumFleetLabRate.DecimalPlaces = 2
        Me.NumFleetLabRate.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NumFleetLabRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnProceed
        '
        Me.BtnProceed.Location = New System.Drawing.Point(140, 245)
        Me.BtnProceed.Name = "BtnProceed"
        Me.BtnProceed.Size = New System.Drawing.Size(100, 27)
        Me.BtnProceed.TabIndex = 9
        Me.BtnProceed.Text = "&Proceed"
        Me.BtnProceed.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnProceed.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(280, 245)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 27)
        Me.BtnExit.TabIndex = 10
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'FrmCustLabRatevb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(520, 300)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtCustCode)
        Me.Controls.Add(Me.ChkLabRate)
        Me.Controls.Add(Me.NumLabRate)
        Me.Controls.Add(Me.ChkLabRate2)
        Me.Controls.Add(Me.NumLabRate2)
        Me.Controls.Add(Me.ChkLabRate3)
        Me.Controls.Add(Me.NumLabRate3)
        Me.Controls.Add(Me.ChkFleetLabRate)
        Me.Controls.Add(Me.NumFleetLabRate)
        Me.Controls.Add(Me.BtnProceed)
        Me.Controls.Add(Me.BtnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCustLabRatevb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Update Customer Labour Rates"
        CType(Me.NumLabRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumLabRate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumLabRate3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumFleetLabRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtCustCode As System.Windows.Forms.TextBox
    Friend WithEvents ChkLabRate As System.Windows.Forms.CheckBox
    Friend WithEvents NumLabRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChkLabRate2 As System.Windows.Forms.CheckBox
    Friend WithEvents NumLabRate2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChkLabRate3 As System.Windows.Forms.CheckBox
    Friend WithEvents NumLabRate3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChkFleetLabRate As System.Windows.Forms.CheckBox
    Friend WithEvents NumFleetLabRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents BtnProceed As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
End Class
