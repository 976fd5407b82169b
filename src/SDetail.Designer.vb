<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SDetail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SDetail))
        Me.TpEnd = New System.Windows.Forms.DateTimePicker()
        Me.TpStart = New System.Windows.Forms.DateTimePicker()
        Me.DpEnd = New System.Windows.Forms.DateTimePicker()
        Me.DpStart = New System.Windows.Forms.DateTimePicker()
        Me.LblEnd = New System.Windows.Forms.Label()
        Me.LblStart = New System.Windows.Forms.Label()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtDescription = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCustId = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtUnitNo = New System.Windows.Forms.TextBox()
        Me.LblCustName = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TpEnd
        '
        Me.TpEnd.CustomFormat = "hh:mm:tt"
        Me.TpEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TpEnd.Location = New System.Drawing.Point(273, 39)
        Me.TpEnd.Name = "TpEnd"
        Me.TpEnd.ShowUpDown = True
        Me.TpEnd.Size = New System.Drawing.Size(88, 20)
        Me.TpEnd.TabIndex = 3
        Me.TpEnd.Value = New Date(2010, 11, 9, 0, 0, 0, 0)
        '
        'TpStart
        '
        Me.TpStart.CustomFormat = "hh:mm:tt"
        Me.TpStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TpStart.Location = New System.Drawing.Point(273, 12)
        Me.TpStart.Name = "TpStart"
        Me.TpStart.ShowUpDown = True
        Me.TpStart.Size = New System.Drawing.Size(88, 20)
        Me.TpStart.TabIndex = 1
        Me.TpStart.Value = New Date(2010, 11, 9, 0, 0, 0, 0)
        '
        'DpEnd
        '
        Me.DpEnd.CustomFormat = "MM/dd/yyy"
        Me.DpEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpEnd.Location = New System.Drawing.Point(116, 39)
        Me.DpEnd.Name = "DpEnd"
        Me.DpEnd.Size = New System.Drawing.Size(151, 20)
        Me.DpEnd.TabIndex = 2
        '
        'DpStart
        '
        Me.DpStart.CustomFormat = "MM/dd/yyy"
        Me.DpStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpStart.Location = New System.Drawing.Point(116, 12)
        Me.DpStart.Name = "DpStart"
        Me.DpStart.Size = New System.Drawing.Size(151, 20)
        Me.DpStart.TabIndex = 0
        '
        'LblEnd
        '
        Me.LblEnd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblEnd.Location = New System.Drawing.Point(30, 39)
        Me.LblEnd.Name = "LblEnd"
        Me.LblEnd.Size = New System.Drawing.Size(84, 18)
        Me.LblEnd.TabIndex = 9
        Me.LblEnd.Text = "End Time:"
        Me.LblEnd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblStart
        '
        Me.LblStart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblStart.Location = New System.Drawing.Point(30, 12)
        Me.LblStart.Name = "LblStart"
        Me.LblStart.Size = New System.Drawing.Size(84, 18)
        Me.LblStart.TabIndex = 6
        Me.LblStart.Text = "Start Time:"
        Me.LblStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 65)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(752, 2)
        Me.GbHorvRule.TabIndex = 77
        Me.GbHorvRule.TabStop = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 18)
        Me.Label4.TabIndex = 177
        Me.Label4.Text = "Description:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDescription
        '
        Me.TxtDescription.AcceptsReturn = True
        Me.TxtDescription.BackColor = System.Drawing.Color.White
        Me.TxtDescription.Location = New System.Drawing.Point(116, 73)
        Me.TxtDescription.MaxLength = 500
        Me.TxtDescription.Multiline = True
        Me.TxtDescription.Name = "TxtDescription"
        Me.TxtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtDescription.Size = New System.Drawing.Size(622, 182)
        Me.TxtDescription.TabIndex = 4
        Me.TxtDescription.Tag = "DESCRIPTION"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 271)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 18)
        Me.Label1.TabIndex = 181
        Me.Label1.Text = "Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCustId
        '
        Me.TxtCustId.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCustId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCustId.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCustId.Location = New System.Drawing.Point(116, 271)
        Me.TxtCustId.MaxLength = 20
        Me.TxtCustId.Name = "TxtCustId"
        Me.TxtCustId.Size = New System.Drawing.Size(208, 20)
        Me.TxtCustId.TabIndex = 5
        Me.TxtCustId.Tag = "CUSTID"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 297)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 18)
        Me.Label2.TabIndex = 183
        Me.Label2.Text = "Unit Number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUnitNo
        '
        Me.TxtUnitNo.BackColor = System.Drawing.Color.White
        Me.TxtUnitNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUnitNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUnitNo.Location = New System.Drawing.Point(116, 297)
        Me.TxtUnitNo.MaxLength = 15
        Me.TxtUnitNo.Name = "TxtUnitNo"
        Me.TxtUnitNo.Size = New System.Drawing.Size(151, 20)
        Me.TxtUnitNo.TabIndex = 6
        Me.TxtUnitNo.Tag = "UNITNO"
        '
        'LblCustName
        '
        Me.LblCustName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCustName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustName.Location = New System.Drawing.Point(330, 271)
        Me.LblCustName.Name = "LblCustName"
        Me.LblCustName.Size = New System.Drawing.Size(416, 20)
        Me.LblCustName.TabIndex = 202
        Me.LblCustName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCustName.UseMnemonic = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 323)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(752, 2)
        Me.GroupBox1.TabIndex = 203
        Me.GroupBox1.TabStop = False
        '
        'BtnDelete
        '
        Me.BtnDelete.AccessibleDescription = ""
        Me.BtnDelete.AccessibleName = ""
        Me.BtnDelete.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDelete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDelete.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDelete.Location = New System.Drawing.Point(342, 335)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(85, 27)
        Me.BtnDelete.TabIndex = 8
        Me.BtnDelete.Text = "&Delete"
        Me.BtnDelete.UseVisualStyleBackColor = False
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(142, 335)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 7
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(550, 335)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 9
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'SDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(750, 373)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblCustName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtUnitNo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtCustId)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtDescription)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.TpEnd)
        Me.Controls.Add(Me.TpStart)
        Me.Controls.Add(Me.DpEnd)
        Me.Controls.Add(Me.DpStart)
        Me.Controls.Add(Me.LblEnd)
        Me.Controls.Add(Me.LblStart)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "SDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Appointment Detail"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents TpEnd As System.Windows.Forms.DateTimePicker
    Private WithEvents TpStart As System.Windows.Forms.DateTimePicker
    Private WithEvents DpEnd As System.Windows.Forms.DateTimePicker
    Private WithEvents DpStart As System.Windows.Forms.DateTimePicker
    Private WithEvents LblEnd As System.Windows.Forms.Label
    Private WithEvents LblStart As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCustId As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtUnitNo As System.Windows.Forms.TextBox
    Friend WithEvents LblCustName As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
End Class
