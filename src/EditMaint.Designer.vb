<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditMaint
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditMaint))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.C1DSchDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtMaintDesc = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CmbKmMp = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.C1NMileage = New C1.Win.C1Input.C1NumericEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1DMaintDate = New C1.Win.C1Input.C1DateEdit()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ChkCompleted = New System.Windows.Forms.CheckBox()
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DSchDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NMileage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DMaintDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(291, 250)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 28)
        Me.BtnSave.TabIndex = 6
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(467, 250)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 28)
        Me.BtnCancel.TabIndex = 7
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(-1, 242)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(890, 2)
        Me.GroupBox1.TabIndex = 210
        Me.GroupBox1.TabStop = False
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(12, 28)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(219, 18)
        Me.Label20.TabIndex = 208
        Me.Label20.Text = "Next Maintenance Schedule Date:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DSchDate
        '
        Me.C1DSchDate.BackColor = System.Drawing.Color.White
        Me.C1DSchDate.Calendar.DayNameLength = 1
        Me.C1DSchDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DSchDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DSchDate.EmptyAsNull = True
        Me.C1DSchDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DSchDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DSchDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DSchDate.Location = New System.Drawing.Point(232, 28)
        Me.C1DSchDate.Name = "C1DSchDate"
        Me.C1DSchDate.Size = New System.Drawing.Size(148, 18)
        Me.C1DSchDate.TabIndex = 0
        Me.C1DSchDate.Tag = "SCHDATE"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(66, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(165, 18)
        Me.Label2.TabIndex = 206
        Me.Label2.Text = "Maintenance Description:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMaintDesc
        '
        Me.TxtMaintDesc.BackColor = System.Drawing.Color.White
        Me.TxtMaintDesc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMaintDesc.Location = New System.Drawing.Point(232, 80)
        Me.TxtMaintDesc.MaxLength = 500
        Me.TxtMaintDesc.Multiline = True
        Me.TxtMaintDesc.Name = "TxtMaintDesc"
        Me.TxtMaintDesc.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtMaintDesc.Size = New System.Drawing.Size(642, 92)
        Me.TxtMaintDesc.TabIndex = 3
        Me.TxtMaintDesc.Tag = "MAINTDESC"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(387, 55)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(77, 18)
        Me.Label24.TabIndex = 253
        Me.Label24.Text = "KM/Miles:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbKmMp
        '
        Me.CmbKmMp.BackColor = System.Drawing.Color.White
        Me.CmbKmMp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKmMp.Items.AddRange(New Object() {"KM", "MILE"})
        Me.CmbKmMp.Location = New System.Drawing.Point(464, 52)
        Me.CmbKmMp.Name = "CmbKmMp"
        Me.CmbKmMp.Size = New System.Drawing.Size(88, 21)
        Me.CmbKmMp.TabIndex = 2
        Me.CmbKmMp.Tag = "KMMP"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(105, 54)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(126, 18)
        Me.Label22.TabIndex = 252
        Me.Label22.Text = "Mileage:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NMileage
        '
        Me.C1NMileage.BackColor = System.Drawing.Color.White
        Me.C1NMileage.DataType = GetType(Double)
        Me.C1NMileage.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NMileage.Location = New System.Drawing.Point(232, 54)
        Me.C1NMileage.Name = "C1NMileage"
        Me.C1NMileage.Size = New System.Drawing.Size(154, 18)
        Me.C1NMileage.TabIndex = 1
        Me.C1NMileage.Tag = "MILEAGE"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 207)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(199, 18)
        Me.Label1.TabIndex = 255
        Me.Label1.Text = "Date Maintenance Completed:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DMaintDate
        '
        Me.C1DMaintDate.BackColor = System.Drawing.Color.White
        Me.C1DMaintDate.Calendar.DayNameLength = 1
        Me.C1DMaintDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DMaintDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DMaintDate.EmptyAsNull = True
        Me.C1DMaintDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DMaintDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DMaintDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DMaintDate.Location = New System.Drawing.Point(232, 207)
        Me.C1DMaintDate.Name = "C1DMaintDate"
        Me.C1DMaintDate.Size = New System.Drawing.Size(148, 18)
        Me.C1DMaintDate.TabIndex = 4
        Me.C1DMaintDate.Tag = "MAINTDATE"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 178)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(890, 2)
        Me.GroupBox2.TabIndex = 256
        Me.GroupBox2.TabStop = False
        '
        'ChkCompleted
        '
        Me.ChkCompleted.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkCompleted.Location = New System.Drawing.Point(499, 208)
        Me.ChkCompleted.Name = "ChkCompleted"
        Me.ChkCompleted.Size = New System.Drawing.Size(257, 16)
        Me.ChkCompleted.TabIndex = 5
        Me.ChkCompleted.Text = "Scheduled Maintenance completed"
        Me.ChkCompleted.UseVisualStyleBackColor = True
        '
        'EditMaint
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(886, 296)
        Me.Controls.Add(Me.ChkCompleted)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.C1DMaintDate)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.CmbKmMp)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.C1NMileage)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.C1DSchDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtMaintDesc)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditMaint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Maintenance Schedule Record"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DSchDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NMileage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DMaintDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents C1DSchDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtMaintDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CmbKmMp As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents C1NMileage As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents C1DMaintDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkCompleted As System.Windows.Forms.CheckBox
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
End Class
