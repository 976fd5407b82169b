<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PODetail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PODetail))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.TxtUserPoNum = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LblVin = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtPartsDesc = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1NQtyOut = New C1.Win.C1Input.C1NumericEdit()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1NQtyRec = New C1.Win.C1Input.C1NumericEdit()
        Me.TxtPartNo = New System.Windows.Forms.TextBox()
        Me.LblPoNum = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.C1DDelDate = New C1.Win.C1Input.C1DateEdit()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.C1NTotal = New C1.Win.C1Input.C1NumericEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.C1DPODate = New C1.Win.C1Input.C1DateEdit()
        Me.C1NQty = New C1.Win.C1Input.C1NumericEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LblVendor = New System.Windows.Forms.Label()
        Me.C1NPRICE = New C1.Win.C1Input.C1NumericEdit()
        Me.TxtVendor = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblPart = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NQtyOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NQtyRec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DDelDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DPODate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPRICE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtUserPoNum
        '
        Me.TxtUserPoNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUserPoNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtUserPoNum.Location = New System.Drawing.Point(743, 266)
        Me.TxtUserPoNum.MaxLength = 15
        Me.TxtUserPoNum.Name = "TxtUserPoNum"
        Me.TxtUserPoNum.Size = New System.Drawing.Size(173, 21)
        Me.TxtUserPoNum.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(595, 266)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(146, 18)
        Me.Label11.TabIndex = 225
        Me.Label11.Text = "In-House P.O Number:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblVin
        '
        Me.LblVin.BackColor = System.Drawing.Color.Silver
        Me.LblVin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblVin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVin.ForeColor = System.Drawing.Color.Navy
        Me.LblVin.Location = New System.Drawing.Point(247, 298)
        Me.LblVin.Name = "LblVin"
        Me.LblVin.Size = New System.Drawing.Size(454, 222)
        Me.LblVin.TabIndex = 223
        Me.LblVin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 166)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(127, 18)
        Me.Label10.TabIndex = 222
        Me.Label10.Text = "Description:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPartsDesc
        '
        Me.TxtPartsDesc.BackColor = System.Drawing.Color.White
        Me.TxtPartsDesc.Location = New System.Drawing.Point(135, 166)
        Me.TxtPartsDesc.MaxLength = 80
        Me.TxtPartsDesc.Name = "TxtPartsDesc"
        Me.TxtPartsDesc.Size = New System.Drawing.Size(674, 21)
        Me.TxtPartsDesc.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(311, 266)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(135, 18)
        Me.Label8.TabIndex = 221
        Me.Label8.Text = "Quantity Outstanding:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NQtyOut
        '
        Me.C1NQtyOut.BackColor = System.Drawing.Color.White
        Me.C1NQtyOut.DataType = GetType(Double)
        Me.C1NQtyOut.Enabled = False
        Me.C1NQtyOut.FormatType = C1.Win.C1Input.FormatTypeEnum.UserDefinedFormat
        Me.C1NQtyOut.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NQtyOut.Location = New System.Drawing.Point(447, 266)
        Me.C1NQtyOut.Name = "C1NQtyOut"
        Me.C1NQtyOut.Size = New System.Drawing.Size(142, 19)
        Me.C1NQtyOut.TabIndex = 10
        Me.C1NQtyOut.Tag = Nothing
        Me.C1NQtyOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NQtyOut.Value = 0.0R
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(474, 539)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(100, 28)
        Me.BtnCancel.TabIndex = 13
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 266)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(127, 18)
        Me.Label7.TabIndex = 220
        Me.Label7.Text = "Quantity Received:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 139)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 18)
        Me.Label2.TabIndex = 207
        Me.Label2.Text = "Part Code:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NQtyRec
        '
        Me.C1NQtyRec.BackColor = System.Drawing.Color.White
        Me.C1NQtyRec.DataType = GetType(Double)
        Me.C1NQtyRec.Enabled = False
        Me.C1NQtyRec.FormatType = C1.Win.C1Input.FormatTypeEnum.UserDefinedFormat
        Me.C1NQtyRec.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NQtyRec.Location = New System.Drawing.Point(135, 266)
        Me.C1NQtyRec.Name = "C1NQtyRec"
        Me.C1NQtyRec.Size = New System.Drawing.Size(142, 19)
        Me.C1NQtyRec.TabIndex = 9
        Me.C1NQtyRec.Tag = Nothing
        Me.C1NQtyRec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NQtyRec.Value = 0.0R
        '
        'TxtPartNo
        '
        Me.TxtPartNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPartNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPartNo.Location = New System.Drawing.Point(135, 139)
        Me.TxtPartNo.MaxLength = 20
        Me.TxtPartNo.Name = "TxtPartNo"
        Me.TxtPartNo.Size = New System.Drawing.Size(229, 21)
        Me.TxtPartNo.TabIndex = 3
        Me.TxtPartNo.Tag = "PARTNO"
        '
        'LblPoNum
        '
        Me.LblPoNum.BackColor = System.Drawing.Color.Ivory
        Me.LblPoNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPoNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPoNum.ForeColor = System.Drawing.Color.Red
        Me.LblPoNum.Location = New System.Drawing.Point(396, 9)
        Me.LblPoNum.Name = "LblPoNum"
        Me.LblPoNum.Size = New System.Drawing.Size(168, 24)
        Me.LblPoNum.TabIndex = 219
        Me.LblPoNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 523)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(939, 2)
        Me.GroupBox1.TabIndex = 208
        Me.GroupBox1.TabStop = False
        '
        'C1DDelDate
        '
        Me.C1DDelDate.BackColor = System.Drawing.Color.White
        Me.C1DDelDate.Calendar.DayNameLength = 1
        Me.C1DDelDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DDelDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DDelDate.EmptyAsNull = True
        Me.C1DDelDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DDelDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DDelDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DDelDate.Location = New System.Drawing.Point(450, 85)
        Me.C1DDelDate.Name = "C1DDelDate"
        Me.C1DDelDate.ReadOnly = True
        Me.C1DDelDate.Size = New System.Drawing.Size(153, 19)
        Me.C1DDelDate.TabIndex = 2
        Me.C1DDelDate.Tag = "DELDATE"
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(314, 539)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(100, 28)
        Me.BtnSave.TabIndex = 12
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(322, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(127, 18)
        Me.Label6.TabIndex = 218
        Me.Label6.Text = "Delivery Date:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NTotal
        '
        Me.C1NTotal.BackColor = System.Drawing.Color.White
        Me.C1NTotal.DataType = GetType(Double)
        Me.C1NTotal.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NTotal.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NTotal.Location = New System.Drawing.Point(743, 202)
        Me.C1NTotal.Name = "C1NTotal"
        Me.C1NTotal.Size = New System.Drawing.Size(142, 19)
        Me.C1NTotal.TabIndex = 7
        Me.C1NTotal.Tag = "TOTAL"
        Me.C1NTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NTotal.Value = 0.0R
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 234)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 18)
        Me.Label5.TabIndex = 217
        Me.Label5.Text = "Notes:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(639, 202)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 18)
        Me.Label3.TabIndex = 209
        Me.Label3.Text = "Total Cost:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNotes
        '
        Me.TxtNotes.BackColor = System.Drawing.Color.White
        Me.TxtNotes.Location = New System.Drawing.Point(135, 234)
        Me.TxtNotes.MaxLength = 80
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.Size = New System.Drawing.Size(674, 21)
        Me.TxtNotes.TabIndex = 8
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 123)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(939, 2)
        Me.GroupBox2.TabIndex = 210
        Me.GroupBox2.TabStop = False
        '
        'C1DPODate
        '
        Me.C1DPODate.BackColor = System.Drawing.Color.White
        Me.C1DPODate.Calendar.DayNameLength = 1
        Me.C1DPODate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DPODate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DPODate.EmptyAsNull = True
        Me.C1DPODate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DPODate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DPODate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DPODate.Location = New System.Drawing.Point(135, 84)
        Me.C1DPODate.Name = "C1DPODate"
        Me.C1DPODate.ReadOnly = True
        Me.C1DPODate.Size = New System.Drawing.Size(153, 19)
        Me.C1DPODate.TabIndex = 1
        Me.C1DPODate.Tag = "PODATE"
        '
        'C1NQty
        '
        Me.C1NQty.BackColor = System.Drawing.Color.White
        Me.C1NQty.DataType = GetType(Double)
        Me.C1NQty.FormatType = C1.Win.C1Input.FormatTypeEnum.UserDefinedFormat
        Me.C1NQty.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NQty.Location = New System.Drawing.Point(135, 202)
        Me.C1NQty.Name = "C1NQty"
        Me.C1NQty.Size = New System.Drawing.Size(142, 19)
        Me.C1NQty.TabIndex = 5
        Me.C1NQty.Tag = Nothing
        Me.C1NQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NQty.Value = 0.0R
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 18)
        Me.Label1.TabIndex = 216
        Me.Label1.Text = "P.O  Date:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(7, 202)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 18)
        Me.Label9.TabIndex = 211
        Me.Label9.Text = "Quantity Ordered:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblVendor
        '
        Me.LblVendor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor.Location = New System.Drawing.Point(370, 61)
        Me.LblVendor.Name = "LblVendor"
        Me.LblVendor.Size = New System.Drawing.Size(518, 20)
        Me.LblVendor.TabIndex = 215
        '
        'C1NPRICE
        '
        Me.C1NPRICE.BackColor = System.Drawing.Color.White
        Me.C1NPRICE.DataType = GetType(Double)
        Me.C1NPRICE.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPRICE.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPRICE.Location = New System.Drawing.Point(447, 202)
        Me.C1NPRICE.Name = "C1NPRICE"
        Me.C1NPRICE.Size = New System.Drawing.Size(149, 19)
        Me.C1NPRICE.TabIndex = 6
        Me.C1NPRICE.Tag = "PRICE"
        Me.C1NPRICE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPRICE.Value = 0.0R
        '
        'TxtVendor
        '
        Me.TxtVendor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVendor.Location = New System.Drawing.Point(135, 60)
        Me.TxtVendor.MaxLength = 20
        Me.TxtVendor.Name = "TxtVendor"
        Me.TxtVendor.ReadOnly = True
        Me.TxtVendor.Size = New System.Drawing.Size(229, 21)
        Me.TxtVendor.TabIndex = 0
        Me.TxtVendor.Tag = "VENDOR"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(319, 202)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(127, 18)
        Me.Label13.TabIndex = 212
        Me.Label13.Text = "Cost Per Unit:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 18)
        Me.Label4.TabIndex = 214
        Me.Label4.Text = "Vendor Code:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPart
        '
        Me.LblPart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPart.Location = New System.Drawing.Point(367, 139)
        Me.LblPart.Name = "LblPart"
        Me.LblPart.Size = New System.Drawing.Size(518, 20)
        Me.LblPart.TabIndex = 213
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 293)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(939, 2)
        Me.GroupBox3.TabIndex = 226
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(0, 52)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(939, 2)
        Me.GroupBox4.TabIndex = 227
        Me.GroupBox4.TabStop = False
        '
        'PODetail
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(938, 578)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.TxtUserPoNum)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LblVin)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtPartsDesc)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.C1NQtyOut)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C1NQtyRec)
        Me.Controls.Add(Me.TxtPartNo)
        Me.Controls.Add(Me.LblPoNum)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.C1DDelDate)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.C1NTotal)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.C1DPODate)
        Me.Controls.Add(Me.C1NQty)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LblVendor)
        Me.Controls.Add(Me.C1NPRICE)
        Me.Controls.Add(Me.TxtVendor)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblPart)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PODetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Purchase Order (P/O) Detail"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NQtyOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NQtyRec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DDelDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DPODate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPRICE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents TxtUserPoNum As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LblVin As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtPartsDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents C1NQtyOut As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents C1NQtyRec As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents TxtPartNo As System.Windows.Forms.TextBox
    Friend WithEvents LblPoNum As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents C1DDelDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents C1NTotal As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents C1DPODate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents C1NQty As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LblVendor As System.Windows.Forms.Label
    Friend WithEvents C1NPRICE As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents TxtVendor As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblPart As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
End Class
