<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CoreAdj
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CoreAdj))
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.TxtPartNo = New System.Windows.Forms.TextBox()
        Me.C1DAdjDate = New C1.Win.C1Input.C1DateEdit()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblPart = New System.Windows.Forms.Label()
        Me.C1NQty = New C1.Win.C1Input.C1NumericEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.LblVendor = New System.Windows.Forms.Label()
        Me.TxtVendor = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.C1NCost = New C1.Win.C1Input.C1NumericEdit()
        CType(Me.C1DAdjDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(275, 197)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(93, 27)
        Me.BtnSave.TabIndex = 5
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 18)
        Me.Label5.TabIndex = 195
        Me.Label5.Text = "Notes:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 18)
        Me.Label2.TabIndex = 184
        Me.Label2.Text = "Part Code:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNotes
        '
        Me.TxtNotes.Location = New System.Drawing.Point(128, 138)
        Me.TxtNotes.MaxLength = 60
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.Size = New System.Drawing.Size(624, 21)
        Me.TxtNotes.TabIndex = 4
        '
        'TxtPartNo
        '
        Me.TxtPartNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPartNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPartNo.Location = New System.Drawing.Point(127, 12)
        Me.TxtPartNo.MaxLength = 20
        Me.TxtPartNo.Name = "TxtPartNo"
        Me.TxtPartNo.Size = New System.Drawing.Size(212, 21)
        Me.TxtPartNo.TabIndex = 173
        Me.TxtPartNo.Tag = "PARTNO"
        '
        'C1DAdjDate
        '
        Me.C1DAdjDate.BackColor = System.Drawing.Color.White
        Me.C1DAdjDate.Calendar.DayNameLength = 1
        Me.C1DAdjDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DAdjDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DAdjDate.EmptyAsNull = True
        Me.C1DAdjDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DAdjDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DAdjDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DAdjDate.Location = New System.Drawing.Point(128, 84)
        Me.C1DAdjDate.Name = "C1DAdjDate"
        Me.C1DAdjDate.Size = New System.Drawing.Size(141, 19)
        Me.C1DAdjDate.TabIndex = 1
        Me.C1DAdjDate.Tag = "ADJDATE"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 177)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(833, 2)
        Me.GroupBox1.TabIndex = 185
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 18)
        Me.Label1.TabIndex = 194
        Me.Label1.Text = "Date Rec./Adj.:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(424, 197)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 6
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 48)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(833, 2)
        Me.GroupBox2.TabIndex = 187
        Me.GroupBox2.TabStop = False
        '
        'LblPart
        '
        Me.LblPart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPart.Location = New System.Drawing.Point(345, 12)
        Me.LblPart.Name = "LblPart"
        Me.LblPart.Size = New System.Drawing.Size(480, 20)
        Me.LblPart.TabIndex = 191
        '
        'C1NQty
        '
        Me.C1NQty.BackColor = System.Drawing.Color.White
        Me.C1NQty.DataType = GetType(Double)
        Me.C1NQty.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NQty.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NQty.Location = New System.Drawing.Point(128, 111)
        Me.C1NQty.Name = "C1NQty"
        Me.C1NQty.Size = New System.Drawing.Size(131, 19)
        Me.C1NQty.TabIndex = 2
        Me.C1NQty.Tag = Nothing
        Me.C1NQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(9, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(118, 18)
        Me.Label9.TabIndex = 188
        Me.Label9.Text = "Quantity:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'LblVendor
        '
        Me.LblVendor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor.Location = New System.Drawing.Point(346, 57)
        Me.LblVendor.Name = "LblVendor"
        Me.LblVendor.Size = New System.Drawing.Size(480, 20)
        Me.LblVendor.TabIndex = 198
        '
        'TxtVendor
        '
        Me.TxtVendor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVendor.Location = New System.Drawing.Point(128, 57)
        Me.TxtVendor.MaxLength = 20
        Me.TxtVendor.Name = "TxtVendor"
        Me.TxtVendor.Size = New System.Drawing.Size(212, 21)
        Me.TxtVendor.TabIndex = 0
        Me.TxtVendor.Tag = "VENDOR"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 18)
        Me.Label4.TabIndex = 197
        Me.Label4.Text = "Vendor Code:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(286, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 18)
        Me.Label7.TabIndex = 200
        Me.Label7.Text = "Core Cost Per Unit:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCost
        '
        Me.C1NCost.DataType = GetType(Double)
        Me.C1NCost.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NCost.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCost.Location = New System.Drawing.Point(406, 108)
        Me.C1NCost.Name = "C1NCost"
        Me.C1NCost.Size = New System.Drawing.Size(138, 19)
        Me.C1NCost.TabIndex = 3
        Me.C1NCost.Tag = "COST"
        Me.C1NCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CoreAdj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(830, 236)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.C1NCost)
        Me.Controls.Add(Me.LblVendor)
        Me.Controls.Add(Me.TxtVendor)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.TxtPartNo)
        Me.Controls.Add(Me.C1DAdjDate)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LblPart)
        Me.Controls.Add(Me.C1NQty)
        Me.Controls.Add(Me.Label9)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CoreAdj"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Part Core Adjustments"
        CType(Me.C1DAdjDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnSave As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtNotes As TextBox
    Friend WithEvents TxtPartNo As TextBox
    Friend WithEvents C1DAdjDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents BtnCancel As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents LblPart As Label
    Friend WithEvents C1NQty As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label9 As Label
    Friend WithEvents ToolTip As ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents LblVendor As Label
    Friend WithEvents TxtVendor As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents C1NCost As C1.Win.C1Input.C1NumericEdit
End Class
