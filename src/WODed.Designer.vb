<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WODed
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WODed))
        Me.ChkIncPst = New System.Windows.Forms.CheckBox
        Me.TxtClaimNo = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.ChkIncGst = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TdbInsPhone = New C1.Win.C1Input.C1TextBox
        Me.LblPhone = New System.Windows.Forms.Label
        Me.TxtInsured = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.C1NDeductible = New C1.Win.C1Input.C1NumericEdit
        Me.TxtInsAddr1 = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.LblOrdNum = New System.Windows.Forms.Label
        Me.TxtInsAddr2 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LblDeductible = New System.Windows.Forms.Label
        Me.TxtInsCity = New System.Windows.Forms.TextBox
        Me.BtnSave = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxtInsProvince = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtInsPostalCode = New System.Windows.Forms.TextBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.TdbInsPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NDeductible, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkIncPst
        '
        Me.ChkIncPst.Location = New System.Drawing.Point(539, 86)
        Me.ChkIncPst.Name = "ChkIncPst"
        Me.ChkIncPst.Size = New System.Drawing.Size(262, 20)
        Me.ChkIncPst.TabIndex = 2
        Me.ChkIncPst.Text = "Include PST"
        '
        'TxtClaimNo
        '
        Me.TxtClaimNo.BackColor = System.Drawing.Color.White
        Me.TxtClaimNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtClaimNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtClaimNo.Location = New System.Drawing.Point(539, 115)
        Me.TxtClaimNo.MaxLength = 15
        Me.TxtClaimNo.Name = "TxtClaimNo"
        Me.TxtClaimNo.Size = New System.Drawing.Size(125, 21)
        Me.TxtClaimNo.TabIndex = 3
        Me.TxtClaimNo.Tag = "CLAIMNO"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(411, 115)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 18)
        Me.Label1.TabIndex = 286
        Me.Label1.Text = "Claim Number:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(453, 275)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 12
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'ChkIncGst
        '
        Me.ChkIncGst.Location = New System.Drawing.Point(539, 60)
        Me.ChkIncGst.Name = "ChkIncGst"
        Me.ChkIncGst.Size = New System.Drawing.Size(262, 20)
        Me.ChkIncGst.TabIndex = 1
        Me.ChkIncGst.Text = "GST Registrant"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(27, 157)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 18)
        Me.Label2.TabIndex = 275
        Me.Label2.Text = "Insured Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbInsPhone
        '
        Me.TdbInsPhone.BackColor = System.Drawing.Color.White
        Me.TdbInsPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbInsPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbInsPhone.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbInsPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbInsPhone.Label = Me.LblPhone
        Me.TdbInsPhone.Location = New System.Drawing.Point(665, 229)
        Me.TdbInsPhone.Name = "TdbInsPhone"
        Me.TdbInsPhone.Size = New System.Drawing.Size(153, 19)
        Me.TdbInsPhone.TabIndex = 10
        Me.TdbInsPhone.Tag = "INSPHONE"
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhone.Location = New System.Drawing.Point(539, 229)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(125, 18)
        Me.LblPhone.TabIndex = 285
        Me.LblPhone.Text = "Telephone #:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtInsured
        '
        Me.TxtInsured.BackColor = System.Drawing.Color.White
        Me.TxtInsured.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtInsured.Location = New System.Drawing.Point(155, 157)
        Me.TxtInsured.MaxLength = 50
        Me.TxtInsured.Name = "TxtInsured"
        Me.TxtInsured.Size = New System.Drawing.Size(499, 21)
        Me.TxtInsured.TabIndex = 4
        Me.TxtInsured.Tag = "INSURED"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(27, 181)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 18)
        Me.Label3.TabIndex = 276
        Me.Label3.Text = "Address Line 1:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NDeductible
        '
        Me.C1NDeductible.BackColor = System.Drawing.Color.White
        Me.C1NDeductible.DataType = GetType(Double)
        Me.C1NDeductible.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NDeductible.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NDeductible.Location = New System.Drawing.Point(155, 60)
        Me.C1NDeductible.Name = "C1NDeductible"
        Me.C1NDeductible.Size = New System.Drawing.Size(150, 18)
        Me.C1NDeductible.TabIndex = 0
        Me.C1NDeductible.Tag = "DEDUCTIBLE"
        Me.C1NDeductible.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtInsAddr1
        '
        Me.TxtInsAddr1.BackColor = System.Drawing.Color.White
        Me.TxtInsAddr1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtInsAddr1.Location = New System.Drawing.Point(155, 181)
        Me.TxtInsAddr1.MaxLength = 40
        Me.TxtInsAddr1.Name = "TxtInsAddr1"
        Me.TxtInsAddr1.Size = New System.Drawing.Size(372, 21)
        Me.TxtInsAddr1.TabIndex = 5
        Me.TxtInsAddr1.Tag = "INSADDR1"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.DarkGray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 37)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(830, 2)
        Me.GroupBox2.TabIndex = 284
        Me.GroupBox2.TabStop = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(27, 205)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 18)
        Me.Label4.TabIndex = 277
        Me.Label4.Text = "Address Line 2:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOrdNum
        '
        Me.LblOrdNum.BackColor = System.Drawing.Color.LightGray
        Me.LblOrdNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOrdNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOrdNum.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblOrdNum.Location = New System.Drawing.Point(315, 5)
        Me.LblOrdNum.Name = "LblOrdNum"
        Me.LblOrdNum.Size = New System.Drawing.Size(152, 20)
        Me.LblOrdNum.TabIndex = 283
        Me.LblOrdNum.Text = "Invoice Number"
        Me.LblOrdNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtInsAddr2
        '
        Me.TxtInsAddr2.BackColor = System.Drawing.Color.White
        Me.TxtInsAddr2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtInsAddr2.Location = New System.Drawing.Point(155, 205)
        Me.TxtInsAddr2.MaxLength = 40
        Me.TxtInsAddr2.Name = "TxtInsAddr2"
        Me.TxtInsAddr2.Size = New System.Drawing.Size(372, 21)
        Me.TxtInsAddr2.TabIndex = 6
        Me.TxtInsAddr2.Tag = "INSADDR2"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.LightGray
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label12.Location = New System.Drawing.Point(155, 133)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(167, 20)
        Me.Label12.TabIndex = 282
        Me.Label12.Text = "Insured Information"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(27, 229)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 18)
        Me.Label5.TabIndex = 278
        Me.Label5.Text = "City:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDeductible
        '
        Me.LblDeductible.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDeductible.Location = New System.Drawing.Point(27, 60)
        Me.LblDeductible.Name = "LblDeductible"
        Me.LblDeductible.Size = New System.Drawing.Size(125, 18)
        Me.LblDeductible.TabIndex = 280
        Me.LblDeductible.Text = "Deductible Amount:"
        Me.LblDeductible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtInsCity
        '
        Me.TxtInsCity.BackColor = System.Drawing.Color.White
        Me.TxtInsCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtInsCity.Location = New System.Drawing.Point(155, 229)
        Me.TxtInsCity.MaxLength = 25
        Me.TxtInsCity.Name = "TxtInsCity"
        Me.TxtInsCity.Size = New System.Drawing.Size(238, 21)
        Me.TxtInsCity.TabIndex = 7
        Me.TxtInsCity.Tag = "INSCITY"
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(285, 275)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 11
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(539, 181)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 18)
        Me.Label6.TabIndex = 279
        Me.Label6.Text = "Province / State:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtInsProvince
        '
        Me.TxtInsProvince.BackColor = System.Drawing.Color.White
        Me.TxtInsProvince.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtInsProvince.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtInsProvince.Location = New System.Drawing.Point(665, 181)
        Me.TxtInsProvince.MaxLength = 2
        Me.TxtInsProvince.Name = "TxtInsProvince"
        Me.TxtInsProvince.Size = New System.Drawing.Size(46, 21)
        Me.TxtInsProvince.TabIndex = 8
        Me.TxtInsProvince.Tag = "INSPROVINCE"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 261)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(830, 2)
        Me.GroupBox1.TabIndex = 281
        Me.GroupBox1.TabStop = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(539, 205)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 18)
        Me.Label7.TabIndex = 274
        Me.Label7.Text = "Postal /Zip Code:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtInsPostalCode
        '
        Me.TxtInsPostalCode.BackColor = System.Drawing.Color.White
        Me.TxtInsPostalCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtInsPostalCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtInsPostalCode.Location = New System.Drawing.Point(665, 205)
        Me.TxtInsPostalCode.MaxLength = 11
        Me.TxtInsPostalCode.Name = "TxtInsPostalCode"
        Me.TxtInsPostalCode.Size = New System.Drawing.Size(136, 21)
        Me.TxtInsPostalCode.TabIndex = 9
        Me.TxtInsPostalCode.Tag = "POSTALCODE"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'WODed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(829, 314)
        Me.Controls.Add(Me.ChkIncPst)
        Me.Controls.Add(Me.TxtClaimNo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.ChkIncGst)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TdbInsPhone)
        Me.Controls.Add(Me.TxtInsured)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.C1NDeductible)
        Me.Controls.Add(Me.TxtInsAddr1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblOrdNum)
        Me.Controls.Add(Me.TxtInsAddr2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LblDeductible)
        Me.Controls.Add(Me.TxtInsCity)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtInsProvince)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtInsPostalCode)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WODed"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Insurance Deductible Information"
        CType(Me.TdbInsPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NDeductible, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChkIncPst As System.Windows.Forms.CheckBox
    Friend WithEvents TxtClaimNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents ChkIncGst As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TdbInsPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents TxtInsured As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents C1NDeductible As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents TxtInsAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblOrdNum As System.Windows.Forms.Label
    Friend WithEvents TxtInsAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblDeductible As System.Windows.Forms.Label
    Friend WithEvents TxtInsCity As System.Windows.Forms.TextBox
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtInsProvince As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtInsPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
End Class
