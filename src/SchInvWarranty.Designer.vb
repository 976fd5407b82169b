<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SchInvWarranty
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SchInvWarranty))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.TxtSchName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtSchId = New System.Windows.Forms.TextBox
        Me.LblPhone = New System.Windows.Forms.Label
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TxtVeh_Id = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtSixId = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtRegNo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtUnitNo = New System.Windows.Forms.TextBox
        Me.TxtPlateNo = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.C1DFromDate = New C1.Win.C1Input.C1DateEdit
        Me.C1DToDate = New C1.Win.C1Input.C1DateEdit
        Me.BtnSearch = New System.Windows.Forms.Button
        Me.DbGInv = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.Label12 = New System.Windows.Forms.Label
        Me.TxtPartNo = New System.Windows.Forms.TextBox
        Me.LblPartCode = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.BtnBoth = New System.Windows.Forms.Button
        Me.BtnViewLabour = New System.Windows.Forms.Button
        Me.BtnViewParts = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.BtnSelect = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.TxtEngineSerial = New System.Windows.Forms.TextBox
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGInv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtSchName
        '
        Me.TxtSchName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSchName.Location = New System.Drawing.Point(147, 56)
        Me.TxtSchName.MaxLength = 50
        Me.TxtSchName.Name = "TxtSchName"
        Me.TxtSchName.Size = New System.Drawing.Size(493, 21)
        Me.TxtSchName.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(23, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 18)
        Me.Label1.TabIndex = 176
        Me.Label1.Text = "Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSchId
        '
        Me.TxtSchId.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSchId.Location = New System.Drawing.Point(147, 34)
        Me.TxtSchId.MaxLength = 20
        Me.TxtSchId.Name = "TxtSchId"
        Me.TxtSchId.Size = New System.Drawing.Size(220, 21)
        Me.TxtSchId.TabIndex = 1
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPhone.Location = New System.Drawing.Point(23, 12)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(124, 18)
        Me.LblPhone.TabIndex = 177
        Me.LblPhone.Text = "Telephone #:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbPhone
        '
        Me.TdbPhone.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.EmptyAsNull = False
        Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbPhone.EmptyAsNull = True
        Me.TdbPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TdbPhone.Location = New System.Drawing.Point(147, 12)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(148, 18)
        Me.TdbPhone.TabIndex = 0
        Me.TdbPhone.Tag = Nothing
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(23, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 18)
        Me.Label3.TabIndex = 178
        Me.Label3.Text = "Customer Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(23, 146)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(124, 18)
        Me.Label11.TabIndex = 204
        Me.Label11.Text = "Vehicle ID (VIN):"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVeh_Id
        '
        Me.TxtVeh_Id.BackColor = System.Drawing.Color.White
        Me.TxtVeh_Id.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVeh_Id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtVeh_Id.Location = New System.Drawing.Point(147, 146)
        Me.TxtVeh_Id.MaxLength = 20
        Me.TxtVeh_Id.Name = "TxtVeh_Id"
        Me.TxtVeh_Id.Size = New System.Drawing.Size(200, 20)
        Me.TxtVeh_Id.TabIndex = 6
        Me.TxtVeh_Id.Tag = "VEH_ID"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(23, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 18)
        Me.Label6.TabIndex = 203
        Me.Label6.Text = "Plate Number:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(23, 169)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 18)
        Me.Label5.TabIndex = 202
        Me.Label5.Text = "Last 8 Digits of VIN:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSixId
        '
        Me.TxtSixId.BackColor = System.Drawing.Color.White
        Me.TxtSixId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSixId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtSixId.Location = New System.Drawing.Point(147, 169)
        Me.TxtSixId.MaxLength = 8
        Me.TxtSixId.Name = "TxtSixId"
        Me.TxtSixId.Size = New System.Drawing.Size(120, 20)
        Me.TxtSixId.TabIndex = 7
        Me.TxtSixId.Tag = "SIXID"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(23, 195)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 18)
        Me.Label4.TabIndex = 201
        Me.Label4.Text = "Registration #:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRegNo
        '
        Me.TxtRegNo.BackColor = System.Drawing.Color.White
        Me.TxtRegNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtRegNo.Location = New System.Drawing.Point(147, 195)
        Me.TxtRegNo.MaxLength = 15
        Me.TxtRegNo.Name = "TxtRegNo"
        Me.TxtRegNo.Size = New System.Drawing.Size(168, 20)
        Me.TxtRegNo.TabIndex = 8
        Me.TxtRegNo.Tag = "REGNO"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(23, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 18)
        Me.Label2.TabIndex = 200
        Me.Label2.Text = "Unit Number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUnitNo
        '
        Me.TxtUnitNo.BackColor = System.Drawing.Color.White
        Me.TxtUnitNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUnitNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtUnitNo.Location = New System.Drawing.Point(147, 101)
        Me.TxtUnitNo.MaxLength = 15
        Me.TxtUnitNo.Name = "TxtUnitNo"
        Me.TxtUnitNo.Size = New System.Drawing.Size(168, 20)
        Me.TxtUnitNo.TabIndex = 4
        Me.TxtUnitNo.Tag = "UNITNO"
        '
        'TxtPlateNo
        '
        Me.TxtPlateNo.BackColor = System.Drawing.Color.White
        Me.TxtPlateNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPlateNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtPlateNo.Location = New System.Drawing.Point(147, 123)
        Me.TxtPlateNo.MaxLength = 15
        Me.TxtPlateNo.Name = "TxtPlateNo"
        Me.TxtPlateNo.Size = New System.Drawing.Size(148, 20)
        Me.TxtPlateNo.TabIndex = 5
        Me.TxtPlateNo.Tag = "MAKE"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Silver
        Me.GroupBox2.Location = New System.Drawing.Point(0, 83)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1465, 2)
        Me.GroupBox2.TabIndex = 205
        Me.GroupBox2.TabStop = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(430, 123)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(178, 18)
        Me.Label8.TabIndex = 209
        Me.Label8.Text = "To Warranty Expiry Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(430, 101)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(178, 18)
        Me.Label7.TabIndex = 208
        Me.Label7.Text = "From Warranty Expiry Date:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DFromDate
        '
        Me.C1DFromDate.BackColor = System.Drawing.Color.White
        Me.C1DFromDate.Calendar.DayNameLength = 1
        Me.C1DFromDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DFromDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DFromDate.EmptyAsNull = True
        Me.C1DFromDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DFromDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DFromDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DFromDate.Location = New System.Drawing.Point(608, 101)
        Me.C1DFromDate.Name = "C1DFromDate"
        Me.C1DFromDate.Size = New System.Drawing.Size(142, 18)
        Me.C1DFromDate.TabIndex = 10
        Me.C1DFromDate.Tag = Nothing
        '
        'C1DToDate
        '
        Me.C1DToDate.BackColor = System.Drawing.Color.White
        Me.C1DToDate.Calendar.DayNameLength = 1
        Me.C1DToDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DToDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DToDate.EmptyAsNull = True
        Me.C1DToDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DToDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DToDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DToDate.Location = New System.Drawing.Point(608, 123)
        Me.C1DToDate.Name = "C1DToDate"
        Me.C1DToDate.Size = New System.Drawing.Size(142, 18)
        Me.C1DToDate.TabIndex = 11
        Me.C1DToDate.Tag = Nothing
        '
        'BtnSearch
        '
        Me.BtnSearch.AccessibleDescription = ""
        Me.BtnSearch.AccessibleName = ""
        Me.BtnSearch.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSearch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSearch.Location = New System.Drawing.Point(819, 103)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(135, 27)
        Me.BtnSearch.TabIndex = 12
        Me.BtnSearch.Text = "&Search"
        Me.BtnSearch.UseVisualStyleBackColor = False
        '
        'DbGInv
        '
        Me.DbGInv.AllowUpdate = False
        Me.DbGInv.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGInv.Caption = "Invoiced Parts List"
        Me.DbGInv.CaptionHeight = 17
        Me.DbGInv.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGInv.ForeColor = System.Drawing.Color.Red
        Me.DbGInv.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGInv.Images.Add(CType(resources.GetObject("DbGInv.Images"), System.Drawing.Image))
        Me.DbGInv.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGInv.Location = New System.Drawing.Point(8, 266)
        Me.DbGInv.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGInv.Name = "DbGInv"
        Me.DbGInv.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGInv.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGInv.PreviewInfo.ZoomFactor = 75
        Me.DbGInv.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGInv.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGInv.RowHeight = 18
        Me.DbGInv.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGInv.Size = New System.Drawing.Size(1441, 421)
        Me.DbGInv.TabIndex = 13
        Me.DbGInv.Text = "Invoice List"
        Me.DbGInv.UseCompatibleTextRendering = False
        Me.DbGInv.VisualStyle = CType(5, C1.Win.C1TrueDBGrid.VisualStyle)
        Me.DbGInv.PropBag = resources.GetString("DbGInv.PropBag")
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(447, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(206, 18)
        Me.Label12.TabIndex = 276
        Me.Label12.Text = "Part Code:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPartNo
        '
        Me.TxtPartNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPartNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPartNo.Location = New System.Drawing.Point(655, 12)
        Me.TxtPartNo.MaxLength = 20
        Me.TxtPartNo.Name = "TxtPartNo"
        Me.TxtPartNo.Size = New System.Drawing.Size(220, 21)
        Me.TxtPartNo.TabIndex = 3
        Me.TxtPartNo.Tag = "PARTNO"
        '
        'LblPartCode
        '
        Me.LblPartCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPartCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPartCode.Location = New System.Drawing.Point(883, 12)
        Me.LblPartCode.Name = "LblPartCode"
        Me.LblPartCode.Size = New System.Drawing.Size(523, 20)
        Me.LblPartCode.TabIndex = 275
        Me.LblPartCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblPartCode.UseMnemonic = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Silver
        Me.GroupBox1.Location = New System.Drawing.Point(0, 247)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1465, 2)
        Me.GroupBox1.TabIndex = 277
        Me.GroupBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Silver
        Me.GroupBox3.Location = New System.Drawing.Point(0, 693)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1465, 2)
        Me.GroupBox3.TabIndex = 278
        Me.GroupBox3.TabStop = False
        '
        'BtnBoth
        '
        Me.BtnBoth.AccessibleDescription = ""
        Me.BtnBoth.AccessibleName = ""
        Me.BtnBoth.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBoth.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBoth.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBoth.Location = New System.Drawing.Point(267, 707)
        Me.BtnBoth.Name = "BtnBoth"
        Me.BtnBoth.Size = New System.Drawing.Size(100, 27)
        Me.BtnBoth.TabIndex = 14
        Me.BtnBoth.Text = "La&bour/Parts"
        Me.BtnBoth.UseVisualStyleBackColor = False
        '
        'BtnViewLabour
        '
        Me.BtnViewLabour.AccessibleDescription = ""
        Me.BtnViewLabour.AccessibleName = ""
        Me.BtnViewLabour.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnViewLabour.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnViewLabour.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnViewLabour.Location = New System.Drawing.Point(575, 706)
        Me.BtnViewLabour.Name = "BtnViewLabour"
        Me.BtnViewLabour.Size = New System.Drawing.Size(100, 27)
        Me.BtnViewLabour.TabIndex = 16
        Me.BtnViewLabour.Text = "View &Labour"
        Me.BtnViewLabour.UseVisualStyleBackColor = False
        '
        'BtnViewParts
        '
        Me.BtnViewParts.AccessibleDescription = ""
        Me.BtnViewParts.AccessibleName = ""
        Me.BtnViewParts.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnViewParts.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnViewParts.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnViewParts.Location = New System.Drawing.Point(415, 707)
        Me.BtnViewParts.Name = "BtnViewParts"
        Me.BtnViewParts.Size = New System.Drawing.Size(100, 27)
        Me.BtnViewParts.TabIndex = 15
        Me.BtnViewParts.Text = "View &Parts"
        Me.BtnViewParts.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(1184, 705)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 27)
        Me.BtnExit.TabIndex = 18
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnSelect
        '
        Me.BtnSelect.AccessibleDescription = ""
        Me.BtnSelect.AccessibleName = ""
        Me.BtnSelect.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSelect.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSelect.Location = New System.Drawing.Point(952, 706)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(140, 27)
        Me.BtnSelect.TabIndex = 17
        Me.BtnSelect.Text = "&Select  Highlighted"
        Me.BtnSelect.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(23, 221)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(124, 18)
        Me.Label14.TabIndex = 280
        Me.Label14.Text = "Engine Serial #:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEngineSerial
        '
        Me.TxtEngineSerial.BackColor = System.Drawing.Color.White
        Me.TxtEngineSerial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEngineSerial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtEngineSerial.Location = New System.Drawing.Point(147, 221)
        Me.TxtEngineSerial.MaxLength = 20
        Me.TxtEngineSerial.Name = "TxtEngineSerial"
        Me.TxtEngineSerial.Size = New System.Drawing.Size(200, 20)
        Me.TxtEngineSerial.TabIndex = 9
        Me.TxtEngineSerial.Tag = "ENGINESERIAL"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'SchInvWarranty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1461, 747)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtEngineSerial)
        Me.Controls.Add(Me.BtnBoth)
        Me.Controls.Add(Me.BtnViewLabour)
        Me.Controls.Add(Me.BtnViewParts)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnSelect)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtPartNo)
        Me.Controls.Add(Me.LblPartCode)
        Me.Controls.Add(Me.DbGInv)
        Me.Controls.Add(Me.BtnSearch)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.C1DFromDate)
        Me.Controls.Add(Me.C1DToDate)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtVeh_Id)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtSixId)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtRegNo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtUnitNo)
        Me.Controls.Add(Me.TxtPlateNo)
        Me.Controls.Add(Me.TxtSchName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtSchId)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SchInvWarranty"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Invoice by Warranty Expiry Dates"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGInv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents TxtSchName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtSchId As System.Windows.Forms.TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtVeh_Id As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtSixId As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtRegNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtUnitNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtPlateNo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents C1DFromDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents C1DToDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents DbGInv As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtPartNo As System.Windows.Forms.TextBox
    Friend WithEvents LblPartCode As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBoth As System.Windows.Forms.Button
    Friend WithEvents BtnViewLabour As System.Windows.Forms.Button
    Friend WithEvents BtnViewParts As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnSelect As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtEngineSerial As System.Windows.Forms.TextBox
End Class
