Partial Class AgedAr
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AgedAr))
        Me.TxtCust_Code = New System.Windows.Forms.TextBox
        Me.LblCode = New System.Windows.Forms.Label
        Me.LblCustName = New System.Windows.Forms.Label
        Me.LblTo = New System.Windows.Forms.Label
        Me.C1DToDate = New C1.Win.C1Input.C1DateEdit
        Me.BtnPreview = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.GbLine = New System.Windows.Forms.GroupBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LblMsg = New System.Windows.Forms.Label
        Me.ChkOver45 = New System.Windows.Forms.CheckBox
        Me.BtnPrint = New System.Windows.Forms.Button
        Me.ChkBadDebt = New System.Windows.Forms.CheckBox
        Me.ChkSummary = New System.Windows.Forms.CheckBox
        Me.BtnEMail = New System.Windows.Forms.Button
        Me.Pdoc = New C1.C1Preview.C1PrintDocument
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.C1NCol1To = New C1.Win.C1Input.C1NumericEdit
        Me.C1NCol1Zero = New C1.Win.C1Input.C1NumericEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.C1NCol2From = New C1.Win.C1Input.C1NumericEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.C1NCol2To = New C1.Win.C1Input.C1NumericEdit
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.C1NCol3From = New C1.Win.C1Input.C1NumericEdit
        Me.Label8 = New System.Windows.Forms.Label
        Me.C1NCol3To = New C1.Win.C1Input.C1NumericEdit
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCol1To, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCol1Zero, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCol2From, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCol2To, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCol3From, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCol3To, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtCust_Code
        '
        Me.TxtCust_Code.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCust_Code.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCust_Code.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCust_Code.Location = New System.Drawing.Point(208, 48)
        Me.TxtCust_Code.MaxLength = 20
        Me.TxtCust_Code.Name = "TxtCust_Code"
        Me.TxtCust_Code.Size = New System.Drawing.Size(224, 21)
        Me.TxtCust_Code.TabIndex = 1
        Me.TxtCust_Code.Tag = ""
        '
        'LblCode
        '
        Me.LblCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCode.Location = New System.Drawing.Point(56, 48)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(152, 18)
        Me.LblCode.TabIndex = 188
        Me.LblCode.Text = "Customer Code:"
        Me.LblCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCustName
        '
        Me.LblCustName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCustName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustName.Location = New System.Drawing.Point(440, 48)
        Me.LblCustName.Name = "LblCustName"
        Me.LblCustName.Size = New System.Drawing.Size(416, 20)
        Me.LblCustName.TabIndex = 187
        Me.LblCustName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCustName.UseMnemonic = False
        '
        'LblTo
        '
        Me.LblTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTo.Location = New System.Drawing.Point(56, 16)
        Me.LblTo.Name = "LblTo"
        Me.LblTo.Size = New System.Drawing.Size(152, 18)
        Me.LblTo.TabIndex = 185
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
        Me.BtnPreview.Location = New System.Drawing.Point(107, 276)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Size = New System.Drawing.Size(85, 25)
        Me.BtnPreview.TabIndex = 8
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
        Me.BtnExit.Location = New System.Drawing.Point(679, 276)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 25)
        Me.BtnExit.TabIndex = 11
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbLine
        '
        Me.GbLine.BackColor = System.Drawing.Color.Gray
        Me.GbLine.Location = New System.Drawing.Point(0, 260)
        Me.GbLine.Name = "GbLine"
        Me.GbLine.Size = New System.Drawing.Size(870, 2)
        Me.GbLine.TabIndex = 184
        Me.GbLine.TabStop = False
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
        Me.LblMsg.TabIndex = 189
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMsg.Visible = False
        '
        'ChkOver45
        '
        Me.ChkOver45.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkOver45.Location = New System.Drawing.Point(208, 228)
        Me.ChkOver45.Name = "ChkOver45"
        Me.ChkOver45.Size = New System.Drawing.Size(224, 24)
        Me.ChkOver45.TabIndex = 6
        Me.ChkOver45.Text = "Print Over 60 Days Only"
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(279, 276)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(85, 25)
        Me.BtnPrint.TabIndex = 9
        Me.BtnPrint.Text = "&Print"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'ChkBadDebt
        '
        Me.ChkBadDebt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkBadDebt.Location = New System.Drawing.Point(463, 228)
        Me.ChkBadDebt.Name = "ChkBadDebt"
        Me.ChkBadDebt.Size = New System.Drawing.Size(301, 24)
        Me.ChkBadDebt.TabIndex = 7
        Me.ChkBadDebt.Text = "Include Invoices Marked as Bad Debt"
        '
        'ChkSummary
        '
        Me.ChkSummary.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSummary.Location = New System.Drawing.Point(208, 196)
        Me.ChkSummary.Name = "ChkSummary"
        Me.ChkSummary.Size = New System.Drawing.Size(224, 24)
        Me.ChkSummary.TabIndex = 5
        Me.ChkSummary.Text = "Print Aging Summary"
        '
        'BtnEMail
        '
        Me.BtnEMail.AccessibleDescription = ""
        Me.BtnEMail.AccessibleName = ""
        Me.BtnEMail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEMail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEMail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEMail.Location = New System.Drawing.Point(484, 276)
        Me.BtnEMail.Name = "BtnEMail"
        Me.BtnEMail.Size = New System.Drawing.Size(85, 25)
        Me.BtnEMail.TabIndex = 10
        Me.BtnEMail.Text = "E-&Mail"
        Me.BtnEMail.UseVisualStyleBackColor = False
        '
        'Pdoc
        '
        Me.Pdoc.DocumentInfo.Creator = "C1Reports Engine version 2.6.20111.54306"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 75)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(870, 2)
        Me.GroupBox1.TabIndex = 190
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 175)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(870, 2)
        Me.GroupBox2.TabIndex = 191
        Me.GroupBox2.TabStop = False
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(189, 84)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(119, 18)
        Me.Label15.TabIndex = 193
        Me.Label15.Text = "Aging Days:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCol1To
        '
        Me.C1NCol1To.BackColor = System.Drawing.Color.White
        Me.C1NCol1To.DataType = GetType(Long)
        Me.C1NCol1To.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCol1To.FormatType = C1.Win.C1Input.FormatTypeEnum.NumericFixed
        Me.C1NCol1To.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCol1To.Location = New System.Drawing.Point(485, 84)
        Me.C1NCol1To.Name = "C1NCol1To"
        Me.C1NCol1To.Size = New System.Drawing.Size(85, 19)
        Me.C1NCol1To.TabIndex = 2
        Me.C1NCol1To.Tag = Nothing
        Me.C1NCol1To.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCol1To.Value = CType(30, Long)
        '
        'C1NCol1Zero
        '
        Me.C1NCol1Zero.BackColor = System.Drawing.Color.White
        Me.C1NCol1Zero.DataType = GetType(Long)
        Me.C1NCol1Zero.Enabled = False
        Me.C1NCol1Zero.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCol1Zero.FormatType = C1.Win.C1Input.FormatTypeEnum.NumericFixed
        Me.C1NCol1Zero.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCol1Zero.Location = New System.Drawing.Point(308, 84)
        Me.C1NCol1Zero.Name = "C1NCol1Zero"
        Me.C1NCol1Zero.Size = New System.Drawing.Size(84, 19)
        Me.C1NCol1Zero.TabIndex = 194
        Me.C1NCol1Zero.Tag = Nothing
        Me.C1NCol1Zero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCol1Zero.Value = CType(0, Long)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(421, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 18)
        Me.Label1.TabIndex = 195
        Me.Label1.Text = "To:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(100, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 18)
        Me.Label2.TabIndex = 196
        Me.Label2.Text = "Column 1:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 109)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(870, 2)
        Me.GroupBox3.TabIndex = 197
        Me.GroupBox3.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(100, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 18)
        Me.Label3.TabIndex = 202
        Me.Label3.Text = "Column 2:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(421, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 18)
        Me.Label4.TabIndex = 201
        Me.Label4.Text = "To:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCol2From
        '
        Me.C1NCol2From.BackColor = System.Drawing.Color.White
        Me.C1NCol2From.DataType = GetType(Long)
        Me.C1NCol2From.Enabled = False
        Me.C1NCol2From.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCol2From.FormatType = C1.Win.C1Input.FormatTypeEnum.NumericFixed
        Me.C1NCol2From.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCol2From.Location = New System.Drawing.Point(308, 117)
        Me.C1NCol2From.Name = "C1NCol2From"
        Me.C1NCol2From.Size = New System.Drawing.Size(84, 19)
        Me.C1NCol2From.TabIndex = 200
        Me.C1NCol2From.Tag = Nothing
        Me.C1NCol2From.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCol2From.Value = CType(31, Long)
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(189, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(119, 18)
        Me.Label5.TabIndex = 199
        Me.Label5.Text = "Aging Days:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCol2To
        '
        Me.C1NCol2To.BackColor = System.Drawing.Color.White
        Me.C1NCol2To.DataType = GetType(Long)
        Me.C1NCol2To.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCol2To.FormatType = C1.Win.C1Input.FormatTypeEnum.NumericFixed
        Me.C1NCol2To.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCol2To.Location = New System.Drawing.Point(485, 117)
        Me.C1NCol2To.Name = "C1NCol2To"
        Me.C1NCol2To.Size = New System.Drawing.Size(85, 19)
        Me.C1NCol2To.TabIndex = 3
        Me.C1NCol2To.Tag = Nothing
        Me.C1NCol2To.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCol2To.Value = CType(45, Long)
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(0, 142)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(870, 2)
        Me.GroupBox4.TabIndex = 203
        Me.GroupBox4.TabStop = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(100, 150)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 18)
        Me.Label6.TabIndex = 208
        Me.Label6.Text = "Column 3:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(421, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 18)
        Me.Label7.TabIndex = 207
        Me.Label7.Text = "To:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCol3From
        '
        Me.C1NCol3From.BackColor = System.Drawing.Color.White
        Me.C1NCol3From.DataType = GetType(Long)
        Me.C1NCol3From.Enabled = False
        Me.C1NCol3From.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCol3From.FormatType = C1.Win.C1Input.FormatTypeEnum.NumericFixed
        Me.C1NCol3From.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCol3From.Location = New System.Drawing.Point(308, 150)
        Me.C1NCol3From.Name = "C1NCol3From"
        Me.C1NCol3From.Size = New System.Drawing.Size(84, 19)
        Me.C1NCol3From.TabIndex = 206
        Me.C1NCol3From.Tag = Nothing
        Me.C1NCol3From.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCol3From.Value = CType(46, Long)
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(189, 150)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(119, 18)
        Me.Label8.TabIndex = 205
        Me.Label8.Text = "Aging Days:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCol3To
        '
        Me.C1NCol3To.BackColor = System.Drawing.Color.White
        Me.C1NCol3To.DataType = GetType(Long)
        Me.C1NCol3To.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCol3To.FormatType = C1.Win.C1Input.FormatTypeEnum.NumericFixed
        Me.C1NCol3To.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCol3To.Location = New System.Drawing.Point(485, 150)
        Me.C1NCol3To.Name = "C1NCol3To"
        Me.C1NCol3To.Size = New System.Drawing.Size(85, 19)
        Me.C1NCol3To.TabIndex = 4
        Me.C1NCol3To.Tag = Nothing
        Me.C1NCol3To.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCol3To.Value = CType(60, Long)
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'AgedAr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(866, 312)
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
        Me.Controls.Add(Me.BtnEMail)
        Me.Controls.Add(Me.ChkSummary)
        Me.Controls.Add(Me.ChkBadDebt)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.ChkOver45)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.TxtCust_Code)
        Me.Controls.Add(Me.LblCode)
        Me.Controls.Add(Me.LblCustName)
        Me.Controls.Add(Me.LblTo)
        Me.Controls.Add(Me.C1DToDate)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbLine)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AgedAr"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "A/R Aging List"
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCol1To, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCol1Zero, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCol2From, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCol2To, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCol3From, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCol3To, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents C1NCol1To As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NCol1Zero As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents C1NCol2From As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents C1NCol2To As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents C1NCol3From As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents C1NCol3To As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents TxtCust_Code As System.Windows.Forms.TextBox
    Friend WithEvents LblCustName As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents C1DToDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents ChkOver45 As System.Windows.Forms.CheckBox
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents ChkBadDebt As System.Windows.Forms.CheckBox
    Friend WithEvents GbLine As System.Windows.Forms.GroupBox
    Friend WithEvents LblCode As System.Windows.Forms.Label
    Friend WithEvents LblTo As System.Windows.Forms.Label
    Friend WithEvents BtnEMail As System.Windows.Forms.Button
    Friend WithEvents Pdoc As C1.C1Preview.C1PrintDocument
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ChkSummary As System.Windows.Forms.CheckBox
End Class
