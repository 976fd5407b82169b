<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrPayAge
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents LblCode As System.Windows.Forms.Label
    Friend WithEvents LblTo As System.Windows.Forms.Label
    Friend WithEvents C1DToDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GbLine As System.Windows.Forms.GroupBox
    Friend WithEvents TxtVendor As System.Windows.Forms.TextBox
    Friend WithEvents Pdoc As C1.C1Preview.C1PrintDocument
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents C1NCol3From As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents C1NCol3To As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents C1NCol2From As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents C1NCol2To As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents C1NCol1Zero As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents C1NCol1To As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkSummary As System.Windows.Forms.CheckBox
    Friend WithEvents LblVendName As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrPayAge))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.TxtVendor = New System.Windows.Forms.TextBox()
        Me.LblCode = New System.Windows.Forms.Label()
        Me.LblVendName = New System.Windows.Forms.Label()
        Me.LblTo = New System.Windows.Forms.Label()
        Me.C1DToDate = New C1.Win.C1Input.C1DateEdit()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GbLine = New System.Windows.Forms.GroupBox()
        Me.Pdoc = New C1.C1Preview.C1PrintDocument()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.C1NCol3From = New C1.Win.C1Input.C1NumericEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1NCol3To = New C1.Win.C1Input.C1NumericEdit()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.C1NCol2From = New C1.Win.C1Input.C1NumericEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.C1NCol2To = New C1.Win.C1Input.C1NumericEdit()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1NCol1Zero = New C1.Win.C1Input.C1NumericEdit()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.C1NCol1To = New C1.Win.C1Input.C1NumericEdit()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkSummary = New System.Windows.Forms.CheckBox()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCol3From, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCol3To, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCol2From, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCol2To, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCol1Zero, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCol1To, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(377, 240)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(85, 27)
        Me.BtnPrint.TabIndex = 7
        Me.BtnPrint.Text = "&Print"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.Color.Silver
        Me.LblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMsg.ForeColor = System.Drawing.Color.Navy
        Me.LblMsg.Location = New System.Drawing.Point(352, 16)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(280, 22)
        Me.LblMsg.TabIndex = 203
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMsg.Visible = False
        '
        'TxtVendor
        '
        Me.TxtVendor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVendor.Location = New System.Drawing.Point(208, 48)
        Me.TxtVendor.MaxLength = 20
        Me.TxtVendor.Name = "TxtVendor"
        Me.TxtVendor.Size = New System.Drawing.Size(224, 21)
        Me.TxtVendor.TabIndex = 1
        Me.TxtVendor.Tag = ""
        '
        'LblCode
        '
        Me.LblCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblCode.Location = New System.Drawing.Point(10, 48)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(196, 18)
        Me.LblCode.TabIndex = 202
        Me.LblCode.Text = "Vendor Code:"
        Me.LblCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblVendName
        '
        Me.LblVendName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVendName.Location = New System.Drawing.Point(440, 48)
        Me.LblVendName.Name = "LblVendName"
        Me.LblVendName.Size = New System.Drawing.Size(416, 20)
        Me.LblVendName.TabIndex = 201
        Me.LblVendName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblVendName.UseMnemonic = False
        '
        'LblTo
        '
        Me.LblTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblTo.Location = New System.Drawing.Point(10, 16)
        Me.LblTo.Name = "LblTo"
        Me.LblTo.Size = New System.Drawing.Size(196, 18)
        Me.LblTo.TabIndex = 200
        Me.LblTo.Text = "Aging TO Invoice Date:"
        Me.LblTo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DToDate
        '
        Me.C1DToDate.Calendar.DayNameLength = 1
        Me.C1DToDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DToDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DToDate.EmptyAsNull = True
        Me.C1DToDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DToDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DToDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DToDate.Location = New System.Drawing.Point(208, 16)
        Me.C1DToDate.Name = "C1DToDate"
        Me.C1DToDate.Size = New System.Drawing.Size(136, 19)
        Me.C1DToDate.TabIndex = 0
        Me.C1DToDate.Tag = Nothing
        '
        'BtnPreview
        '
        Me.BtnPreview.AccessibleDescription = ""
        Me.BtnPreview.AccessibleName = ""
        Me.BtnPreview.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPreview.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPreview.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPreview.Location = New System.Drawing.Point(177, 240)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Size = New System.Drawing.Size(85, 27)
        Me.BtnPreview.TabIndex = 6
        Me.BtnPreview.Text = "P&review"
        Me.BtnPreview.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(585, 240)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 8
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbLine
        '
        Me.GbLine.BackColor = System.Drawing.Color.Gray
        Me.GbLine.Location = New System.Drawing.Point(0, 232)
        Me.GbLine.Name = "GbLine"
        Me.GbLine.Size = New System.Drawing.Size(873, 2)
        Me.GbLine.TabIndex = 199
        Me.GbLine.TabStop = False
        '
        'Pdoc
        '
        Me.Pdoc.DocumentInfo.Creator = "C1Reports Engine version 2.6.20112.54408"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(97, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 18)
        Me.Label6.TabIndex = 230
        Me.Label6.Text = "Column 3:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(418, 156)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 18)
        Me.Label7.TabIndex = 229
        Me.Label7.Text = "To:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCol3From
        '
        Me.C1NCol3From.BackColor = System.Drawing.Color.White
        Me.C1NCol3From.DataType = GetType(Long)
        Me.C1NCol3From.Enabled = False
        Me.C1NCol3From.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCol3From.FormatType = C1.Win.C1Input.FormatTypeEnum.NonNegativeInteger
        Me.C1NCol3From.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCol3From.Location = New System.Drawing.Point(305, 156)
        Me.C1NCol3From.Name = "C1NCol3From"
        Me.C1NCol3From.Size = New System.Drawing.Size(84, 19)
        Me.C1NCol3From.TabIndex = 228
        Me.C1NCol3From.Tag = Nothing
        Me.C1NCol3From.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCol3From.Value = CType(46, Long)
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(186, 156)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(119, 18)
        Me.Label8.TabIndex = 227
        Me.Label8.Text = "Aging Days:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCol3To
        '
        Me.C1NCol3To.BackColor = System.Drawing.Color.White
        Me.C1NCol3To.DataType = GetType(Long)
        Me.C1NCol3To.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCol3To.FormatType = C1.Win.C1Input.FormatTypeEnum.NonNegativeInteger
        Me.C1NCol3To.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCol3To.Location = New System.Drawing.Point(482, 156)
        Me.C1NCol3To.Name = "C1NCol3To"
        Me.C1NCol3To.Size = New System.Drawing.Size(85, 19)
        Me.C1NCol3To.TabIndex = 4
        Me.C1NCol3To.Tag = Nothing
        Me.C1NCol3To.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCol3To.Value = CType(60, Long)
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(0, 148)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(873, 2)
        Me.GroupBox4.TabIndex = 226
        Me.GroupBox4.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(97, 123)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 18)
        Me.Label3.TabIndex = 225
        Me.Label3.Text = "Column 2:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(418, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 18)
        Me.Label4.TabIndex = 224
        Me.Label4.Text = "To:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCol2From
        '
        Me.C1NCol2From.BackColor = System.Drawing.Color.White
        Me.C1NCol2From.DataType = GetType(Long)
        Me.C1NCol2From.Enabled = False
        Me.C1NCol2From.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCol2From.FormatType = C1.Win.C1Input.FormatTypeEnum.NonNegativeInteger
        Me.C1NCol2From.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCol2From.Location = New System.Drawing.Point(305, 123)
        Me.C1NCol2From.Name = "C1NCol2From"
        Me.C1NCol2From.Size = New System.Drawing.Size(84, 19)
        Me.C1NCol2From.TabIndex = 223
        Me.C1NCol2From.Tag = Nothing
        Me.C1NCol2From.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCol2From.Value = CType(31, Long)
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(186, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 18)
        Me.Label5.TabIndex = 222
        Me.Label5.Text = "Aging Days:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCol2To
        '
        Me.C1NCol2To.BackColor = System.Drawing.Color.White
        Me.C1NCol2To.DataType = GetType(Long)
        Me.C1NCol2To.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCol2To.FormatType = C1.Win.C1Input.FormatTypeEnum.NonNegativeInteger
        Me.C1NCol2To.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCol2To.Location = New System.Drawing.Point(482, 123)
        Me.C1NCol2To.Name = "C1NCol2To"
        Me.C1NCol2To.Size = New System.Drawing.Size(85, 19)
        Me.C1NCol2To.TabIndex = 3
        Me.C1NCol2To.Tag = Nothing
        Me.C1NCol2To.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCol2To.Value = CType(45, Long)
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 115)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(873, 2)
        Me.GroupBox3.TabIndex = 221
        Me.GroupBox3.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(97, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 18)
        Me.Label2.TabIndex = 220
        Me.Label2.Text = "Column 1:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(418, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 18)
        Me.Label1.TabIndex = 219
        Me.Label1.Text = "To:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCol1Zero
        '
        Me.C1NCol1Zero.BackColor = System.Drawing.Color.White
        Me.C1NCol1Zero.DataType = GetType(Long)
        Me.C1NCol1Zero.Enabled = False
        Me.C1NCol1Zero.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCol1Zero.FormatType = C1.Win.C1Input.FormatTypeEnum.NonNegativeInteger
        Me.C1NCol1Zero.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCol1Zero.Location = New System.Drawing.Point(305, 90)
        Me.C1NCol1Zero.Name = "C1NCol1Zero"
        Me.C1NCol1Zero.Size = New System.Drawing.Size(84, 19)
        Me.C1NCol1Zero.TabIndex = 218
        Me.C1NCol1Zero.Tag = Nothing
        Me.C1NCol1Zero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCol1Zero.Value = CType(0, Long)
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(186, 90)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(119, 18)
        Me.Label15.TabIndex = 217
        Me.Label15.Text = "Aging Days:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCol1To
        '
        Me.C1NCol1To.BackColor = System.Drawing.Color.White
        Me.C1NCol1To.DataType = GetType(Long)
        Me.C1NCol1To.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCol1To.FormatType = C1.Win.C1Input.FormatTypeEnum.NonNegativeInteger
        Me.C1NCol1To.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCol1To.Location = New System.Drawing.Point(482, 90)
        Me.C1NCol1To.Name = "C1NCol1To"
        Me.C1NCol1To.Size = New System.Drawing.Size(85, 19)
        Me.C1NCol1To.TabIndex = 2
        Me.C1NCol1To.Tag = Nothing
        Me.C1NCol1To.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCol1To.Value = CType(30, Long)
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 181)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(873, 2)
        Me.GroupBox2.TabIndex = 216
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 81)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(873, 2)
        Me.GroupBox1.TabIndex = 215
        Me.GroupBox1.TabStop = False
        '
        'ChkSummary
        '
        Me.ChkSummary.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSummary.Location = New System.Drawing.Point(305, 200)
        Me.ChkSummary.Name = "ChkSummary"
        Me.ChkSummary.Size = New System.Drawing.Size(224, 24)
        Me.ChkSummary.TabIndex = 5
        Me.ChkSummary.Text = "Print Payable Aging Summary"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PrPayAge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(869, 274)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.C1NCol3From)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.C1NCol3To)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.C1NCol2From)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.C1NCol2To)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.C1NCol1Zero)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.C1NCol1To)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ChkSummary)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.TxtVendor)
        Me.Controls.Add(Me.LblCode)
        Me.Controls.Add(Me.LblVendName)
        Me.Controls.Add(Me.LblTo)
        Me.Controls.Add(Me.C1DToDate)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbLine)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrPayAge"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payable Aging List"
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCol3From, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCol3To, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCol2From, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCol2To, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCol1Zero, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCol1To, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
