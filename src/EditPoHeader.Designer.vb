<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditPoHeader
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
  Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditPoHeader))
  Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
  Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
  Me.TxtUserPoNum = New System.Windows.Forms.TextBox()
  Me.Label3 = New System.Windows.Forms.Label()
  Me.Label2 = New System.Windows.Forms.Label()
  Me.C1CTypeCode = New C1.Win.C1List.C1Combo()
  Me.C1DDelDate = New C1.Win.C1Input.C1DateEdit()
  Me.Label6 = New System.Windows.Forms.Label()
  Me.Label5 = New System.Windows.Forms.Label()
  Me.TxtNotes = New System.Windows.Forms.TextBox()
  Me.C1DPODate = New C1.Win.C1Input.C1DateEdit()
  Me.Label1 = New System.Windows.Forms.Label()
  Me.LblVendor = New System.Windows.Forms.Label()
  Me.TxtVendor = New System.Windows.Forms.TextBox()
  Me.Label4 = New System.Windows.Forms.Label()
  Me.BtnSave = New System.Windows.Forms.Button()
  Me.BtnCancel = New System.Windows.Forms.Button()
  Me.GroupBox1 = New System.Windows.Forms.GroupBox()
  Me.LstInvoice = New System.Windows.Forms.ListBox()
  Me.LblCity = New System.Windows.Forms.Label()
  Me.C1NInvoice = New C1.Win.C1Input.C1NumericEdit()
  Me.C1NWorkOrderNumber = New C1.Win.C1Input.C1NumericEdit()
  Me.LstWONum = New System.Windows.Forms.ListBox()
  Me.Label7 = New System.Windows.Forms.Label()
  Me.GroupBox2 = New System.Windows.Forms.GroupBox()
  Me.Label8 = New System.Windows.Forms.Label()
  Me.LblPoNum = New System.Windows.Forms.Label()
  CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
  CType(Me.C1CTypeCode, System.ComponentModel.ISupportInitialize).BeginInit()
  CType(Me.C1DDelDate, System.ComponentModel.ISupportInitialize).BeginInit()
  CType(Me.C1DPODate, System.ComponentModel.ISupportInitialize).BeginInit()
  CType(Me.C1NInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
  CType(Me.C1NWorkOrderNumber, System.ComponentModel.ISupportInitialize).BeginInit()
  Me.SuspendLayout()
  '
  'TxtUserPoNum
  '
  Me.TxtUserPoNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
  Me.TxtUserPoNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
  Me.TxtUserPoNum.Location = New System.Drawing.Point(709, 61)
  Me.TxtUserPoNum.MaxLength = 15
  Me.TxtUserPoNum.Name = "TxtUserPoNum"
  Me.TxtUserPoNum.Size = New System.Drawing.Size(173, 21)
  Me.TxtUserPoNum.TabIndex = 4
  '
  'Label3
  '
  Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
  Me.Label3.Location = New System.Drawing.Point(522, 61)
  Me.Label3.Name = "Label3"
  Me.Label3.Size = New System.Drawing.Size(185, 18)
  Me.Label3.TabIndex = 206
  Me.Label3.Text = "In-House P.O Number:"
  Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
  '
  'Label2
  '
  Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label2.Location = New System.Drawing.Point(6, 61)
  Me.Label2.Name = "Label2"
  Me.Label2.Size = New System.Drawing.Size(127, 18)
  Me.Label2.TabIndex = 205
  Me.Label2.Text = "PO Type:"
  Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
  '
  'C1CTypeCode
  '
  Me.C1CTypeCode.Caption = ""
  Me.C1CTypeCode.CaptionHeight = 17
  Me.C1CTypeCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
  Me.C1CTypeCode.ColumnCaptionHeight = 17
  Me.C1CTypeCode.ColumnFooterHeight = 17
  Me.C1CTypeCode.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
  Me.C1CTypeCode.DataMode = C1.Win.C1List.DataModeEnum.AddItem
  Me.C1CTypeCode.DeadAreaBackColor = System.Drawing.Color.Empty
  Me.C1CTypeCode.EditorBackColor = System.Drawing.SystemColors.Window
  Me.C1CTypeCode.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.C1CTypeCode.ExtendRightColumn = True
  Me.C1CTypeCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
  Me.C1CTypeCode.Images.Add(CType(resources.GetObject("C1CTypeCode.Images"), System.Drawing.Image))
  Me.C1CTypeCode.ItemHeight = 15
  Me.C1CTypeCode.Location = New System.Drawing.Point(134, 61)
  Me.C1CTypeCode.MatchEntryTimeout = CType(2000, Long)
  Me.C1CTypeCode.MaxDropDownItems = CType(15, Short)
  Me.C1CTypeCode.MaxLength = 32767
  Me.C1CTypeCode.MouseCursor = System.Windows.Forms.Cursors.Default
  Me.C1CTypeCode.Name = "C1CTypeCode"
  Me.C1CTypeCode.RowSubDividerColor = System.Drawing.Color.DarkGray
  Me.C1CTypeCode.Size = New System.Drawing.Size(352, 21)
  Me.C1CTypeCode.TabIndex = 3
  Me.C1CTypeCode.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
  Me.C1CTypeCode.PropBag = resources.GetString("C1CTypeCode.PropBag")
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
  Me.C1DDelDate.Location = New System.Drawing.Point(454, 36)
  Me.C1DDelDate.Name = "C1DDelDate"
  Me.C1DDelDate.Size = New System.Drawing.Size(153, 19)
  Me.C1DDelDate.TabIndex = 2
  Me.C1DDelDate.Tag = "DELDATE"
  '
  'Label6
  '
  Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label6.Location = New System.Drawing.Point(326, 36)
  Me.Label6.Name = "Label6"
  Me.Label6.Size = New System.Drawing.Size(127, 18)
  Me.Label6.TabIndex = 204
  Me.Label6.Text = "Delivery Date:"
  Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
  '
  'Label5
  '
  Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label5.Location = New System.Drawing.Point(6, 89)
  Me.Label5.Name = "Label5"
  Me.Label5.Size = New System.Drawing.Size(127, 18)
  Me.Label5.TabIndex = 203
  Me.Label5.Text = "Notes:"
  Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
  '
  'TxtNotes
  '
  Me.TxtNotes.BackColor = System.Drawing.Color.White
  Me.TxtNotes.Location = New System.Drawing.Point(134, 89)
  Me.TxtNotes.MaxLength = 80
  Me.TxtNotes.Name = "TxtNotes"
  Me.TxtNotes.Size = New System.Drawing.Size(674, 21)
  Me.TxtNotes.TabIndex = 5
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
  Me.C1DPODate.Location = New System.Drawing.Point(134, 36)
  Me.C1DPODate.Name = "C1DPODate"
  Me.C1DPODate.Size = New System.Drawing.Size(153, 19)
  Me.C1DPODate.TabIndex = 1
  Me.C1DPODate.Tag = "PODATE"
  '
  'Label1
  '
  Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label1.Location = New System.Drawing.Point(6, 36)
  Me.Label1.Name = "Label1"
  Me.Label1.Size = New System.Drawing.Size(127, 18)
  Me.Label1.TabIndex = 202
  Me.Label1.Text = "P.O  Date:"
  Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
  '
  'LblVendor
  '
  Me.LblVendor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
  Me.LblVendor.Location = New System.Drawing.Point(374, 12)
  Me.LblVendor.Name = "LblVendor"
  Me.LblVendor.Size = New System.Drawing.Size(518, 20)
  Me.LblVendor.TabIndex = 201
  '
  'TxtVendor
  '
  Me.TxtVendor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
  Me.TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
  Me.TxtVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.TxtVendor.Location = New System.Drawing.Point(134, 12)
  Me.TxtVendor.MaxLength = 20
  Me.TxtVendor.Name = "TxtVendor"
  Me.TxtVendor.Size = New System.Drawing.Size(229, 21)
  Me.TxtVendor.TabIndex = 0
  Me.TxtVendor.Tag = "VENDOR"
  '
  'Label4
  '
  Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label4.Location = New System.Drawing.Point(6, 12)
  Me.Label4.Name = "Label4"
  Me.Label4.Size = New System.Drawing.Size(127, 18)
  Me.Label4.TabIndex = 200
  Me.Label4.Text = "Vendor Code:"
  Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
  '
  'BtnSave
  '
  Me.BtnSave.AccessibleDescription = ""
  Me.BtnSave.AccessibleName = ""
  Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
  Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
  Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
  Me.BtnSave.Location = New System.Drawing.Point(288, 399)
  Me.BtnSave.Name = "BtnSave"
  Me.BtnSave.Size = New System.Drawing.Size(90, 26)
  Me.BtnSave.TabIndex = 9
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
  Me.BtnCancel.Location = New System.Drawing.Point(517, 399)
  Me.BtnCancel.Name = "BtnCancel"
  Me.BtnCancel.Size = New System.Drawing.Size(90, 26)
  Me.BtnCancel.TabIndex = 10
  Me.BtnCancel.Text = "&Cancel"
  Me.BtnCancel.UseVisualStyleBackColor = False
  '
  'GroupBox1
  '
  Me.GroupBox1.BackColor = System.Drawing.Color.Gray
  Me.GroupBox1.Location = New System.Drawing.Point(0, 116)
  Me.GroupBox1.Name = "GroupBox1"
  Me.GroupBox1.Size = New System.Drawing.Size(912, 2)
  Me.GroupBox1.TabIndex = 207
  Me.GroupBox1.TabStop = False
  '
  'LstInvoice
  '
  Me.LstInvoice.FormattingEnabled = True
  Me.LstInvoice.ItemHeight = 15
  Me.LstInvoice.Location = New System.Drawing.Point(192, 186)
  Me.LstInvoice.Name = "LstInvoice"
  Me.LstInvoice.Size = New System.Drawing.Size(130, 199)
  Me.LstInvoice.TabIndex = 1165
  '
  'LblCity
  '
  Me.LblCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.LblCity.Location = New System.Drawing.Point(10, 159)
  Me.LblCity.Name = "LblCity"
  Me.LblCity.Size = New System.Drawing.Size(181, 18)
  Me.LblCity.TabIndex = 1166
  Me.LblCity.Text = "A/R Invoice Number:"
  Me.LblCity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
  '
  'C1NInvoice
  '
  Me.C1NInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
  Me.C1NInvoice.DataType = GetType(Long)
  Me.C1NInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.C1NInvoice.FormatType = C1.Win.C1Input.FormatTypeEnum.Integer
  Me.C1NInvoice.ImagePadding = New System.Windows.Forms.Padding(0)
  Me.C1NInvoice.Location = New System.Drawing.Point(192, 159)
  Me.C1NInvoice.Name = "C1NInvoice"
  Me.C1NInvoice.Size = New System.Drawing.Size(136, 19)
  Me.C1NInvoice.TabIndex = 6
  Me.C1NInvoice.Tag = Nothing
  Me.C1NInvoice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
  Me.C1NInvoice.Value = 0L
  '
  'C1NWorkOrderNumber
  '
  Me.C1NWorkOrderNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
  Me.C1NWorkOrderNumber.DataType = GetType(Long)
  Me.C1NWorkOrderNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.C1NWorkOrderNumber.FormatType = C1.Win.C1Input.FormatTypeEnum.Integer
  Me.C1NWorkOrderNumber.ImagePadding = New System.Windows.Forms.Padding(0)
  Me.C1NWorkOrderNumber.Location = New System.Drawing.Point(571, 159)
  Me.C1NWorkOrderNumber.Name = "C1NWorkOrderNumber"
  Me.C1NWorkOrderNumber.Size = New System.Drawing.Size(136, 19)
  Me.C1NWorkOrderNumber.TabIndex = 7
  Me.C1NWorkOrderNumber.Tag = Nothing
  Me.C1NWorkOrderNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
  Me.C1NWorkOrderNumber.Value = 0L
  '
  'LstWONum
  '
  Me.LstWONum.FormattingEnabled = True
  Me.LstWONum.ItemHeight = 15
  Me.LstWONum.Location = New System.Drawing.Point(571, 186)
  Me.LstWONum.Name = "LstWONum"
  Me.LstWONum.Size = New System.Drawing.Size(130, 199)
  Me.LstWONum.TabIndex = 8
  '
  'Label7
  '
  Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label7.Location = New System.Drawing.Point(389, 159)
  Me.Label7.Name = "Label7"
  Me.Label7.Size = New System.Drawing.Size(181, 18)
  Me.Label7.TabIndex = 1169
  Me.Label7.Text = "Work Order Number:"
  Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
  '
  'GroupBox2
  '
  Me.GroupBox2.BackColor = System.Drawing.Color.Gray
  Me.GroupBox2.Location = New System.Drawing.Point(0, 391)
  Me.GroupBox2.Name = "GroupBox2"
  Me.GroupBox2.Size = New System.Drawing.Size(912, 2)
  Me.GroupBox2.TabIndex = 1171
  Me.GroupBox2.TabStop = False
  '
  'Label8
  '
  Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label8.Location = New System.Drawing.Point(71, 121)
  Me.Label8.Name = "Label8"
  Me.Label8.Size = New System.Drawing.Size(724, 25)
  Me.Label8.TabIndex = 1172
  Me.Label8.Text = "Invoice, Work Order Numbers linked to this Purchase Order Number"
  Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
  '
  'LblPoNum
  '
  Me.LblPoNum.BackColor = System.Drawing.Color.Ivory
  Me.LblPoNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
  Me.LblPoNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.LblPoNum.ForeColor = System.Drawing.Color.Red
  Me.LblPoNum.Location = New System.Drawing.Point(688, 400)
  Me.LblPoNum.Name = "LblPoNum"
  Me.LblPoNum.Size = New System.Drawing.Size(168, 24)
  Me.LblPoNum.TabIndex = 1173
  Me.LblPoNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
  '
  'C1SLight
  '
  Me.C1SLight.SetAutoResize(Me, True)
  '
  'EditPoHeader
  '
  Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
  Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
  Me.BackColor = System.Drawing.Color.LightSteelBlue
  Me.ClientSize = New System.Drawing.Size(911, 437)
  Me.Controls.Add(Me.LblPoNum)
  Me.Controls.Add(Me.Label8)
  Me.Controls.Add(Me.GroupBox2)
  Me.Controls.Add(Me.C1NWorkOrderNumber)
  Me.Controls.Add(Me.LstWONum)
  Me.Controls.Add(Me.Label7)
  Me.Controls.Add(Me.C1NInvoice)
  Me.Controls.Add(Me.LstInvoice)
  Me.Controls.Add(Me.LblCity)
  Me.Controls.Add(Me.GroupBox1)
  Me.Controls.Add(Me.TxtUserPoNum)
  Me.Controls.Add(Me.Label3)
  Me.Controls.Add(Me.Label2)
  Me.Controls.Add(Me.C1CTypeCode)
  Me.Controls.Add(Me.C1DDelDate)
  Me.Controls.Add(Me.Label6)
  Me.Controls.Add(Me.Label5)
  Me.Controls.Add(Me.TxtNotes)
  Me.Controls.Add(Me.C1DPODate)
  Me.Controls.Add(Me.Label1)
  Me.Controls.Add(Me.LblVendor)
  Me.Controls.Add(Me.TxtVendor)
  Me.Controls.Add(Me.Label4)
  Me.Controls.Add(Me.BtnSave)
  Me.Controls.Add(Me.BtnCancel)
  Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
  Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
  Me.KeyPreview = True
  Me.MaximizeBox = False
  Me.MinimizeBox = False
  Me.Name = "EditPoHeader"
  Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
  Me.Text = "Purchase Orders (P/O) Header"
  CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
  CType(Me.C1CTypeCode, System.ComponentModel.ISupportInitialize).EndInit()
  CType(Me.C1DDelDate, System.ComponentModel.ISupportInitialize).EndInit()
  CType(Me.C1DPODate, System.ComponentModel.ISupportInitialize).EndInit()
  CType(Me.C1NInvoice, System.ComponentModel.ISupportInitialize).EndInit()
  CType(Me.C1NWorkOrderNumber, System.ComponentModel.ISupportInitialize).EndInit()
  Me.ResumeLayout(False)
  Me.PerformLayout()

 End Sub
 Friend WithEvents ToolTip As ToolTip
 Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
 Friend WithEvents TxtUserPoNum As TextBox
 Friend WithEvents Label3 As Label
 Friend WithEvents Label2 As Label
 Friend WithEvents C1CTypeCode As C1.Win.C1List.C1Combo
 Friend WithEvents C1DDelDate As C1.Win.C1Input.C1DateEdit
 Friend WithEvents Label6 As Label
 Friend WithEvents Label5 As Label
 Friend WithEvents TxtNotes As TextBox
 Friend WithEvents C1DPODate As C1.Win.C1Input.C1DateEdit
 Friend WithEvents Label1 As Label
 Friend WithEvents LblVendor As Label
 Friend WithEvents TxtVendor As TextBox
 Friend WithEvents Label4 As Label
 Friend WithEvents BtnSave As Button
 Friend WithEvents BtnCancel As Button
 Friend WithEvents GroupBox1 As GroupBox
 Friend WithEvents LstInvoice As ListBox
 Friend WithEvents LblCity As Label
 Friend WithEvents C1NInvoice As C1.Win.C1Input.C1NumericEdit
 Friend WithEvents C1NWorkOrderNumber As C1.Win.C1Input.C1NumericEdit
 Friend WithEvents LstWONum As ListBox
 Friend WithEvents Label7 As Label
 Friend WithEvents GroupBox2 As GroupBox
 Friend WithEvents Label8 As Label
 Friend WithEvents LblPoNum As Label
End Class
