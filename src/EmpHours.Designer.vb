<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmpHours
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
        Me.LblDoc = New System.Windows.Forms.Label()
        Me.DbGEmpHours = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtEmpId = New System.Windows.Forms.TextBox()
        Me.LblEmpName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtpHourDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumHours = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumRate = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumTotal = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtServiceDesc = New System.Windows.Forms.TextBox()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        CType(Me.DbGEmpHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblDoc
        '
        Me.LblDoc.Location = New System.Drawing.Point(12, 10)
        Me.LblDoc.Name = "LblDoc"
        Me.LblDoc.Size = New System.Drawing.Size(736, 20)
        Me.LblDoc.ForeColor = System.Drawing.Color.Navy
        '
        'DbGEmpHours
        '
        Me.DbGEmpHours.Location = New System.Drawing.Point(12, 35)
        Me.DbGEmpHours.Name = "DbGEmpHours"
        Me.DbGEmpHours.Size = New System.Drawing.Size(736, 250)
        Me.DbGEmpHours.TabIndex = 0
        Me.DbGEmpHours.AllowUpdate = False
        Me.DbGEmpHours.Caption = "Technicians Hours"
        Me.DbGEmpHours.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 300)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Employee ID:"
        Me.Label1.AutoSize = True
        '
        'TxtEmpId
        '
        Me.TxtEmpId.Location = New System.Drawing.Point(130, 297)
        Me.TxtEmpId.Name = "TxtEmpId"
        Me.TxtEmpId.Size = New System.Drawing.Size(150, 20)
        Me.TxtEmpId.TabIndex = 1
        Me.TxtEmpId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEmpId.MaxLength = 20
        '
        'LblEmpName
        '
        Me.LblEmpName.Location = New System.Drawing.Point(290, 300)
        Me.LblEmpName.Name = "LblEmpName"
        Me.LblEmpName.Size = New System.Drawing.Size(300, 16)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 328)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Date:"
        Me.Label2.AutoSize = True
        '
        'DtpHourDate
        '
        Me.DtpHourDate.Location = New System.Drawing.Point(130, 325)
        Me.DtpHourDate.Name = "DtpHourDate"
        Me.DtpHourDate.Size = New System.Drawing.Size(150, 20)
        Me.DtpHourDate.TabIndex = 2
        Me.DtpHourDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 356)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Hours:"
        Me.Label3.AutoSize = True
        '
        'NumHours
        '
        Me.NumHours.Location = New System.Drawing.Point(130, 353)
        Me.NumHours.Name = "NumHours"
        Me.NumHours.Size = New System.Drawing.Size(100, 20)
        Me.NumHours.TabIndex = 3
        Me.NumHours.DecimalPlaces = 2
        Me.NumHours.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.NumHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(250, 356)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Rate:"
        Me.Label4.AutoSize = True
        '
        'NumRate
        '
        Me.NumRate.Location = New System.Drawing.Point(300, 353)
        Me.NumRate.Name = "NumRate"
        Me.NumRate.Size = New System.Drawing.Size(100, 20)
        Me.NumRate.TabIndex = 4
        Me.NumRate.DecimalPlaces = 2
        Me.NumRate.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.NumRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(420, 356)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Total:"
        Me.Label5.AutoSize = True
        '
        'NumTotal
        '
        Me.NumTotal.Location = New System.Drawing.Point(470, 353)
        Me.NumTotal.Name = "NumTotal"
        Me.NumTotal.Size = New System.Drawing.Size(120, 20)
        Me.NumTotal.TabIndex = 5
        Me.NumTotal.DecimalPlaces = 2
        Me.NumTotal.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.NumTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 384)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Service Description:"
        Me.Label6.AutoSize = True
        '
        'TxtServiceDesc
        '
        Me.TxtServiceDesc.Location = New System.Drawing.Point(130, 381)
        Me.TxtServiceDesc.Name = "TxtServiceDesc"
        Me.TxtServiceDesc.Size = New System.Drawing.Size(618, 50)
        Me.TxtServiceDesc.TabIndex = 6
        Me.TxtServiceDesc.Multiline = True
        Me.TxtServiceDesc.MaxLength = 250
        '
        'BtnAdd
        '
        Me.BtnAdd.Location = New System.Drawing.Point(40, 455)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(85, 27)
        Me.BtnAdd.TabIndex = 7
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.Location = New System.Drawing.Point(140, 455)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(85, 27)
        Me.BtnEdit.TabIndex = 8
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'BtnDel
        '
        Me.BtnDel.Location = New System.Drawing.Point(240, 455)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(85, 27)
        Me.BtnDel.TabIndex = 9
        Me.BtnDel.Text = "&Delete"
        Me.BtnDel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDel.UseVisualStyleBackColor = False
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(380, 455)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 10
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(480, 455)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 11
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(620, 455)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 12
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'EmpHours
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(760, 500)
        Me.Controls.Add(Me.LblDoc)
        Me.Controls.Add(Me.DbGEmpHours)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtEmpId)
        Me.Controls.Add(Me.LblEmpName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DtpHourDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NumHours)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumRate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NumTotal)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtServiceDesc)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EmpHours"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Technicians Labour Hours"
        CType(Me.DbGEmpHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumTotal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LblDoc As System.Windows.Forms.Label
    Friend WithEvents DbGEmpHours As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtEmpId As System.Windows.Forms.TextBox
    Friend WithEvents LblEmpName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DtpHourDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumHours As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumTotal As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtServiceDesc As System.Windows.Forms.TextBox
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
End Class
