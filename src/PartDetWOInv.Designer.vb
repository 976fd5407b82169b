<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PartDetWOInv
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PartDetWOInv))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtPartNo = New System.Windows.Forms.TextBox
        Me.LblPart = New System.Windows.Forms.Label
        Me.LblVendor = New System.Windows.Forms.Label
        Me.TxtVendor = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.C1DDateRec = New C1.Win.C1Input.C1DateEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.C1NQty = New C1.Win.C1Input.C1NumericEdit
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TxtInvoiceNum = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.C1NCost = New C1.Win.C1Input.C1NumericEdit
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblWorkOrderNum = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LblWOCustId = New System.Windows.Forms.Label
        Me.LblWOCompany = New System.Windows.Forms.Label
        Me.LblWoDate = New System.Windows.Forms.Label
        Me.LblInvDate = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.LblInvCustId = New System.Windows.Forms.Label
        Me.LblInvCompany = New System.Windows.Forms.Label
        Me.LblInvoice = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.BtnExit = New System.Windows.Forms.Button
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DDateRec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(31, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 18)
        Me.Label2.TabIndex = 208
        Me.Label2.Text = "Part Code:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPartNo
        '
        Me.TxtPartNo.BackColor = System.Drawing.Color.White
        Me.TxtPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPartNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPartNo.Location = New System.Drawing.Point(150, 12)
        Me.TxtPartNo.MaxLength = 20
        Me.TxtPartNo.Name = "TxtPartNo"
        Me.TxtPartNo.ReadOnly = True
        Me.TxtPartNo.Size = New System.Drawing.Size(212, 21)
        Me.TxtPartNo.TabIndex = 207
        Me.TxtPartNo.Tag = "PARTNO"
        '
        'LblPart
        '
        Me.LblPart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPart.Location = New System.Drawing.Point(368, 12)
        Me.LblPart.Name = "LblPart"
        Me.LblPart.Size = New System.Drawing.Size(480, 20)
        Me.LblPart.TabIndex = 209
        Me.LblPart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblVendor
        '
        Me.LblVendor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor.Location = New System.Drawing.Point(368, 39)
        Me.LblVendor.Name = "LblVendor"
        Me.LblVendor.Size = New System.Drawing.Size(356, 20)
        Me.LblVendor.TabIndex = 212
        Me.LblVendor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtVendor
        '
        Me.TxtVendor.BackColor = System.Drawing.Color.White
        Me.TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVendor.Location = New System.Drawing.Point(150, 39)
        Me.TxtVendor.MaxLength = 20
        Me.TxtVendor.Name = "TxtVendor"
        Me.TxtVendor.ReadOnly = True
        Me.TxtVendor.Size = New System.Drawing.Size(212, 21)
        Me.TxtVendor.TabIndex = 210
        Me.TxtVendor.Tag = "VENDOR"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(34, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 18)
        Me.Label4.TabIndex = 211
        Me.Label4.Text = "Vendor Code:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DDateRec
        '
        Me.C1DDateRec.BackColor = System.Drawing.Color.White
        Me.C1DDateRec.Calendar.DayNameLength = 1
        Me.C1DDateRec.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DDateRec.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DDateRec.EmptyAsNull = True
        Me.C1DDateRec.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DDateRec.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DDateRec.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DDateRec.Location = New System.Drawing.Point(150, 106)
        Me.C1DDateRec.Name = "C1DDateRec"
        Me.C1DDateRec.ReadOnly = True
        Me.C1DDateRec.Size = New System.Drawing.Size(141, 19)
        Me.C1DDateRec.TabIndex = 225
        Me.C1DDateRec.Tag = "DATEREC"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 18)
        Me.Label1.TabIndex = 226
        Me.Label1.Text = "Date Rec Received:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NQty
        '
        Me.C1NQty.BackColor = System.Drawing.Color.White
        Me.C1NQty.DataType = GetType(Double)
        Me.C1NQty.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NQty.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NQty.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NQty.Location = New System.Drawing.Point(435, 106)
        Me.C1NQty.Name = "C1NQty"
        Me.C1NQty.ReadOnly = True
        Me.C1NQty.Size = New System.Drawing.Size(131, 19)
        Me.C1NQty.TabIndex = 227
        Me.C1NQty.Tag = Nothing
        Me.C1NQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(316, 106)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(118, 18)
        Me.Label10.TabIndex = 228
        Me.Label10.Text = "Quantity Received:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(9, 66)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 18)
        Me.Label9.TabIndex = 230
        Me.Label9.Text = "Vendor Invoice #:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtInvoiceNum
        '
        Me.TxtInvoiceNum.BackColor = System.Drawing.Color.White
        Me.TxtInvoiceNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtInvoiceNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtInvoiceNum.Location = New System.Drawing.Point(150, 66)
        Me.TxtInvoiceNum.MaxLength = 20
        Me.TxtInvoiceNum.Name = "TxtInvoiceNum"
        Me.TxtInvoiceNum.Size = New System.Drawing.Size(212, 21)
        Me.TxtInvoiceNum.TabIndex = 229
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(590, 106)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(119, 18)
        Me.Label13.TabIndex = 232
        Me.Label13.Text = "Cost Per Unit:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCost
        '
        Me.C1NCost.DataType = GetType(Double)
        Me.C1NCost.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCost.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NCost.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCost.Location = New System.Drawing.Point(710, 106)
        Me.C1NCost.Name = "C1NCost"
        Me.C1NCost.ReadOnly = True
        Me.C1NCost.Size = New System.Drawing.Size(138, 19)
        Me.C1NCost.TabIndex = 231
        Me.C1NCost.Tag = "COST"
        Me.C1NCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 131)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(937, 2)
        Me.GroupBox1.TabIndex = 233
        Me.GroupBox1.TabStop = False
        '
        'LblWorkOrderNum
        '
        Me.LblWorkOrderNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblWorkOrderNum.Location = New System.Drawing.Point(267, 148)
        Me.LblWorkOrderNum.Name = "LblWorkOrderNum"
        Me.LblWorkOrderNum.Size = New System.Drawing.Size(277, 20)
        Me.LblWorkOrderNum.TabIndex = 234
        Me.LblWorkOrderNum.Text = "WORK ORDER #:"
        Me.LblWorkOrderNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(73, 177)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 18)
        Me.Label3.TabIndex = 235
        Me.Label3.Text = "Customer Code:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(73, 198)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 18)
        Me.Label5.TabIndex = 236
        Me.Label5.Text = "Customer Name:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblWOCustId
        '
        Me.LblWOCustId.BackColor = System.Drawing.Color.White
        Me.LblWOCustId.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblWOCustId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblWOCustId.ForeColor = System.Drawing.Color.Black
        Me.LblWOCustId.Location = New System.Drawing.Point(178, 177)
        Me.LblWOCustId.Name = "LblWOCustId"
        Me.LblWOCustId.Size = New System.Drawing.Size(235, 18)
        Me.LblWOCustId.TabIndex = 237
        Me.LblWOCustId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblWOCustId.UseMnemonic = False
        '
        'LblWOCompany
        '
        Me.LblWOCompany.BackColor = System.Drawing.Color.White
        Me.LblWOCompany.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblWOCompany.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblWOCompany.ForeColor = System.Drawing.Color.Black
        Me.LblWOCompany.Location = New System.Drawing.Point(178, 198)
        Me.LblWOCompany.Name = "LblWOCompany"
        Me.LblWOCompany.Size = New System.Drawing.Size(483, 18)
        Me.LblWOCompany.TabIndex = 238
        Me.LblWOCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblWOCompany.UseMnemonic = False
        '
        'LblWoDate
        '
        Me.LblWoDate.BackColor = System.Drawing.Color.White
        Me.LblWoDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblWoDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblWoDate.ForeColor = System.Drawing.Color.Black
        Me.LblWoDate.Location = New System.Drawing.Point(435, 176)
        Me.LblWoDate.Name = "LblWoDate"
        Me.LblWoDate.Size = New System.Drawing.Size(347, 19)
        Me.LblWoDate.TabIndex = 240
        Me.LblWoDate.Text = "Work Order Date:"
        Me.LblWoDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblInvDate
        '
        Me.LblInvDate.BackColor = System.Drawing.Color.White
        Me.LblInvDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblInvDate.ForeColor = System.Drawing.Color.Black
        Me.LblInvDate.Location = New System.Drawing.Point(435, 278)
        Me.LblInvDate.Name = "LblInvDate"
        Me.LblInvDate.Size = New System.Drawing.Size(347, 19)
        Me.LblInvDate.TabIndex = 247
        Me.LblInvDate.Text = "Invoice Date:"
        Me.LblInvDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(73, 279)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 18)
        Me.Label7.TabIndex = 243
        Me.Label7.Text = "Customer Code:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(73, 300)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 18)
        Me.Label8.TabIndex = 244
        Me.Label8.Text = "Customer Name:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblInvCustId
        '
        Me.LblInvCustId.BackColor = System.Drawing.Color.White
        Me.LblInvCustId.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvCustId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblInvCustId.ForeColor = System.Drawing.Color.Black
        Me.LblInvCustId.Location = New System.Drawing.Point(178, 279)
        Me.LblInvCustId.Name = "LblInvCustId"
        Me.LblInvCustId.Size = New System.Drawing.Size(235, 18)
        Me.LblInvCustId.TabIndex = 245
        Me.LblInvCustId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblInvCustId.UseMnemonic = False
        '
        'LblInvCompany
        '
        Me.LblInvCompany.BackColor = System.Drawing.Color.White
        Me.LblInvCompany.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvCompany.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblInvCompany.ForeColor = System.Drawing.Color.Black
        Me.LblInvCompany.Location = New System.Drawing.Point(178, 300)
        Me.LblInvCompany.Name = "LblInvCompany"
        Me.LblInvCompany.Size = New System.Drawing.Size(483, 18)
        Me.LblInvCompany.TabIndex = 246
        Me.LblInvCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblInvCompany.UseMnemonic = False
        '
        'LblInvoice
        '
        Me.LblInvoice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblInvoice.Location = New System.Drawing.Point(267, 250)
        Me.LblInvoice.Name = "LblInvoice"
        Me.LblInvoice.Size = New System.Drawing.Size(277, 20)
        Me.LblInvoice.TabIndex = 242
        Me.LblInvoice.Text = "INVOICE #:"
        Me.LblInvoice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 233)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(937, 2)
        Me.GroupBox2.TabIndex = 241
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 330)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(937, 2)
        Me.GroupBox3.TabIndex = 248
        Me.GroupBox3.TabStop = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(358, 347)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(159, 27)
        Me.BtnExit.TabIndex = 0
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'PartDetWOInv
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(933, 386)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.LblInvDate)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LblInvCustId)
        Me.Controls.Add(Me.LblInvCompany)
        Me.Controls.Add(Me.LblInvoice)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LblWoDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LblWOCustId)
        Me.Controls.Add(Me.LblWOCompany)
        Me.Controls.Add(Me.LblWorkOrderNum)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.C1NCost)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtInvoiceNum)
        Me.Controls.Add(Me.C1NQty)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.C1DDateRec)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblVendor)
        Me.Controls.Add(Me.TxtVendor)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtPartNo)
        Me.Controls.Add(Me.LblPart)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PartDetWOInv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parts - Moved to Work Order / Invoice"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DDateRec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtPartNo As System.Windows.Forms.TextBox
    Friend WithEvents LblPart As System.Windows.Forms.Label
    Friend WithEvents LblVendor As System.Windows.Forms.Label
    Friend WithEvents TxtVendor As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents C1DDateRec As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents C1NQty As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtInvoiceNum As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents C1NCost As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblWorkOrderNum As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblWOCustId As System.Windows.Forms.Label
    Friend WithEvents LblWOCompany As System.Windows.Forms.Label
    Friend WithEvents LblWoDate As System.Windows.Forms.Label
    Friend WithEvents LblInvDate As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LblInvCustId As System.Windows.Forms.Label
    Friend WithEvents LblInvCompany As System.Windows.Forms.Label
    Friend WithEvents LblInvoice As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
End Class
