Partial Class InAdj
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents C1NCoreQty As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents C1NCoreCost As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents TxtUserPoNum As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents C1NCost As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents C1NQty As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents C1NPrice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtPartNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblPart As System.Windows.Forms.Label
    Friend WithEvents LblVendor As System.Windows.Forms.Label
    Friend WithEvents TxtVendor As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1DDateRec As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents C1NPoNum As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InAdj))
        Me.C1NPoNum = New C1.Win.C1Input.C1NumericEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.C1DDateRec = New C1.Win.C1Input.C1DateEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblVendor = New System.Windows.Forms.Label()
        Me.TxtVendor = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblPart = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.C1NCost = New C1.Win.C1Input.C1NumericEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.C1NQty = New C1.Win.C1Input.C1NumericEdit()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.C1NPrice = New C1.Win.C1Input.C1NumericEdit()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtPartNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.C1NCoreQty = New C1.Win.C1Input.C1NumericEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1NCoreCost = New C1.Win.C1Input.C1NumericEdit()
        Me.TxtUserPoNum = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        CType(Me.C1NPoNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DDateRec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCoreQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCoreCost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1NPoNum
        '
        Me.C1NPoNum.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.C1NPoNum.DataType = GetType(Long)
        Me.C1NPoNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NPoNum.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NPoNum.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPoNum.Location = New System.Drawing.Point(127, 70)
        Me.C1NPoNum.Name = "C1NPoNum"
        Me.C1NPoNum.Size = New System.Drawing.Size(141, 19)
        Me.C1NPoNum.TabIndex = 2
        Me.C1NPoNum.Tag = Nothing
        Me.C1NPoNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPoNum.Value = 0L
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(8, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(118, 18)
        Me.Label6.TabIndex = 172
        Me.Label6.Text = "System PO #:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 175)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 18)
        Me.Label5.TabIndex = 170
        Me.Label5.Text = "Notes:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNotes
        '
        Me.TxtNotes.Location = New System.Drawing.Point(127, 175)
        Me.TxtNotes.MaxLength = 60
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.Size = New System.Drawing.Size(624, 21)
        Me.TxtNotes.TabIndex = 8
        '
        'C1DDateRec
        '
        Me.C1DDateRec.BackColor = System.Drawing.Color.White
        Me.C1DDateRec.Calendar.DayNameLength = 1
        Me.C1DDateRec.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DDateRec.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DDateRec.EmptyAsNull = True
        Me.C1DDateRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DDateRec.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DDateRec.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DDateRec.Location = New System.Drawing.Point(127, 95)
        Me.C1DDateRec.Name = "C1DDateRec"
        Me.C1DDateRec.Size = New System.Drawing.Size(141, 19)
        Me.C1DDateRec.TabIndex = 4
        Me.C1DDateRec.Tag = "DATEREC"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 18)
        Me.Label1.TabIndex = 168
        Me.Label1.Text = "Date Rec./Adj.:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblVendor
        '
        Me.LblVendor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor.Location = New System.Drawing.Point(345, 38)
        Me.LblVendor.Name = "LblVendor"
        Me.LblVendor.Size = New System.Drawing.Size(480, 20)
        Me.LblVendor.TabIndex = 166
        '
        'TxtVendor
        '
        Me.TxtVendor.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVendor.Location = New System.Drawing.Point(127, 38)
        Me.TxtVendor.MaxLength = 20
        Me.TxtVendor.Name = "TxtVendor"
        Me.TxtVendor.Size = New System.Drawing.Size(212, 21)
        Me.TxtVendor.TabIndex = 1
        Me.TxtVendor.Tag = "VENDOR"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 18)
        Me.Label4.TabIndex = 165
        Me.Label4.Text = "Vendor Code:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPart
        '
        Me.LblPart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPart.Location = New System.Drawing.Point(345, 13)
        Me.LblPart.Name = "LblPart"
        Me.LblPart.Size = New System.Drawing.Size(480, 20)
        Me.LblPart.TabIndex = 163
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(273, 143)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(119, 18)
        Me.Label13.TabIndex = 160
        Me.Label13.Text = "Cost Per Unit:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCost
        '
        Me.C1NCost.DataType = GetType(Double)
        Me.C1NCost.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NCost.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCost.Location = New System.Drawing.Point(393, 143)
        Me.C1NCost.Name = "C1NCost"
        Me.C1NCost.Size = New System.Drawing.Size(138, 19)
        Me.C1NCost.TabIndex = 6
        Me.C1NCost.Tag = "COST"
        Me.C1NCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCost.Value = 0R
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 143)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(118, 18)
        Me.Label9.TabIndex = 152
        Me.Label9.Text = "Part Quantity:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NQty
        '
        Me.C1NQty.BackColor = System.Drawing.Color.White
        Me.C1NQty.DataType = GetType(Double)
        Me.C1NQty.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NQty.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NQty.Location = New System.Drawing.Point(127, 143)
        Me.C1NQty.Name = "C1NQty"
        Me.C1NQty.Size = New System.Drawing.Size(131, 19)
        Me.C1NQty.TabIndex = 5
        Me.C1NQty.Tag = Nothing
        Me.C1NQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NQty.Value = 0R
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 127)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(836, 2)
        Me.GroupBox2.TabIndex = 150
        Me.GroupBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(543, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 18)
        Me.Label3.TabIndex = 139
        Me.Label3.Text = "Selling Price Per Unit:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPrice
        '
        Me.C1NPrice.DataType = GetType(Double)
        Me.C1NPrice.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NPrice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPrice.Location = New System.Drawing.Point(688, 143)
        Me.C1NPrice.Name = "C1NPrice"
        Me.C1NPrice.Size = New System.Drawing.Size(132, 19)
        Me.C1NPrice.TabIndex = 7
        Me.C1NPrice.Tag = "PRICE"
        Me.C1NPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPrice.Value = 0R
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(297, 262)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(95, 28)
        Me.BtnSave.TabIndex = 11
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
        Me.BtnCancel.Location = New System.Drawing.Point(446, 262)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(95, 28)
        Me.BtnCancel.TabIndex = 12
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 207)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(836, 2)
        Me.GroupBox1.TabIndex = 135
        Me.GroupBox1.TabStop = False
        '
        'TxtPartNo
        '
        Me.TxtPartNo.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
        Me.TxtPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPartNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPartNo.Location = New System.Drawing.Point(127, 13)
        Me.TxtPartNo.MaxLength = 20
        Me.TxtPartNo.Name = "TxtPartNo"
        Me.TxtPartNo.Size = New System.Drawing.Size(212, 21)
        Me.TxtPartNo.TabIndex = 0
        Me.TxtPartNo.Tag = "PARTNO"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 18)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Part Code:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 254)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(836, 2)
        Me.GroupBox3.TabIndex = 173
        Me.GroupBox3.TabStop = False
        '
        'C1NCoreQty
        '
        Me.C1NCoreQty.BackColor = System.Drawing.Color.White
        Me.C1NCoreQty.DataType = GetType(Double)
        Me.C1NCoreQty.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NCoreQty.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCoreQty.Location = New System.Drawing.Point(127, 227)
        Me.C1NCoreQty.Name = "C1NCoreQty"
        Me.C1NCoreQty.Size = New System.Drawing.Size(131, 19)
        Me.C1NCoreQty.TabIndex = 9
        Me.C1NCoreQty.Tag = Nothing
        Me.C1NCoreQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCoreQty.Value = 0R
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(273, 227)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 18)
        Me.Label7.TabIndex = 177
        Me.Label7.Text = "Core Cost Per Unit:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 227)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(118, 18)
        Me.Label8.TabIndex = 176
        Me.Label8.Text = "Core Quantity:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCoreCost
        '
        Me.C1NCoreCost.DataType = GetType(Double)
        Me.C1NCoreCost.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NCoreCost.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCoreCost.Location = New System.Drawing.Point(393, 227)
        Me.C1NCoreCost.Name = "C1NCoreCost"
        Me.C1NCoreCost.Size = New System.Drawing.Size(138, 19)
        Me.C1NCoreCost.TabIndex = 10
        Me.C1NCoreCost.Tag = "COST"
        Me.C1NCoreCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCoreCost.Value = 0R
        '
        'TxtUserPoNum
        '
        Me.TxtUserPoNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUserPoNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtUserPoNum.Location = New System.Drawing.Point(470, 70)
        Me.TxtUserPoNum.MaxLength = 15
        Me.TxtUserPoNum.Name = "TxtUserPoNum"
        Me.TxtUserPoNum.Size = New System.Drawing.Size(173, 21)
        Me.TxtUserPoNum.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(283, 70)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(185, 18)
        Me.Label11.TabIndex = 234
        Me.Label11.Text = "In-House P.O Number:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'InAdj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(833, 301)
        Me.Controls.Add(Me.TxtUserPoNum)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.C1NCoreQty)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.C1NCoreCost)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.C1NPoNum)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.TxtPartNo)
        Me.Controls.Add(Me.C1DDateRec)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.LblVendor)
        Me.Controls.Add(Me.C1NPrice)
        Me.Controls.Add(Me.TxtVendor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LblPart)
        Me.Controls.Add(Me.C1NQty)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.C1NCost)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InAdj"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Receive Parts Inventory Items"
        CType(Me.C1NPoNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DDateRec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCoreQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCoreCost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
