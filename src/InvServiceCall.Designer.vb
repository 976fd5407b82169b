<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvServiceCall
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvServiceCall))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TxtDesc = New System.Windows.Forms.TextBox()
        Me.LblChg = New System.Windows.Forms.Label()
        Me.LblInvoice = New System.Windows.Forms.Label()
        Me.ChkChgGst = New System.Windows.Forms.CheckBox()
        Me.DbGSCall = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.C1NSubTot = New C1.Win.C1Input.C1NumericEdit()
        Me.ChkChgPst = New System.Windows.Forms.CheckBox()
        Me.LblGst = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.C1NHours = New C1.Win.C1Input.C1NumericEdit()
        Me.C1NGST = New C1.Win.C1Input.C1NumericEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.C1NPerHour = New C1.Win.C1Input.C1NumericEdit()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.C1NTotal = New C1.Win.C1Input.C1NumericEdit()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.C1NPst = New C1.Win.C1Input.C1NumericEdit()
        Me.LblPst = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1DServiceDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CmbServiceType = New System.Windows.Forms.ComboBox()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGSCall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSubTot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPerHour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DServiceDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 470)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1340, 2)
        Me.GroupBox3.TabIndex = 475
        Me.GroupBox3.TabStop = False
        '
        'TxtDesc
        '
        Me.TxtDesc.Location = New System.Drawing.Point(131, 397)
        Me.TxtDesc.MaxLength = 200
        Me.TxtDesc.Multiline = True
        Me.TxtDesc.Name = "TxtDesc"
        Me.TxtDesc.Size = New System.Drawing.Size(1023, 66)
        Me.TxtDesc.TabIndex = 7
        Me.TxtDesc.Tag = "DESC"
        '
        'LblChg
        '
        Me.LblChg.BackColor = System.Drawing.Color.Silver
        Me.LblChg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblChg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblChg.ForeColor = System.Drawing.Color.Navy
        Me.LblChg.Location = New System.Drawing.Point(857, 477)
        Me.LblChg.Name = "LblChg"
        Me.LblChg.Size = New System.Drawing.Size(458, 19)
        Me.LblChg.TabIndex = 472
        Me.LblChg.Text = "Updated by:"
        Me.LblChg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblInvoice
        '
        Me.LblInvoice.BackColor = System.Drawing.Color.LightGray
        Me.LblInvoice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvoice.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblInvoice.Location = New System.Drawing.Point(978, 366)
        Me.LblInvoice.Name = "LblInvoice"
        Me.LblInvoice.Size = New System.Drawing.Size(176, 24)
        Me.LblInvoice.TabIndex = 459
        Me.LblInvoice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChkChgGst
        '
        Me.ChkChgGst.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgGst.Location = New System.Drawing.Point(131, 478)
        Me.ChkChgGst.Name = "ChkChgGst"
        Me.ChkChgGst.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgGst.TabIndex = 8
        Me.ChkChgGst.Text = "Charge GST"
        '
        'DbGSCall
        '
        Me.DbGSCall.AllowUpdate = False
        Me.DbGSCall.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGSCall.Caption = "Invoice Service Call Detail"
        Me.DbGSCall.CaptionHeight = 17
        Me.DbGSCall.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGSCall.ForeColor = System.Drawing.Color.Red
        Me.DbGSCall.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGSCall.Images.Add(CType(resources.GetObject("DbGSCall.Images"), System.Drawing.Image))
        Me.DbGSCall.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGSCall.Location = New System.Drawing.Point(12, 12)
        Me.DbGSCall.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGSCall.Name = "DbGSCall"
        Me.DbGSCall.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGSCall.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGSCall.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGSCall.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGSCall.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGSCall.RowHeight = 18
        Me.DbGSCall.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGSCall.Size = New System.Drawing.Size(1316, 288)
        Me.DbGSCall.TabIndex = 0
        Me.DbGSCall.Text = "Invoice Labour Detail"
        Me.DbGSCall.UseCompatibleTextRendering = False
        Me.DbGSCall.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGSCall.PropBag = resources.GetString("DbGSCall.PropBag")
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 504)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1340, 2)
        Me.GroupBox2.TabIndex = 471
        Me.GroupBox2.TabStop = False
        '
        'C1NSubTot
        '
        Me.C1NSubTot.BackColor = System.Drawing.Color.White
        Me.C1NSubTot.DataType = GetType(Double)
        Me.C1NSubTot.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NSubTot.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSubTot.Location = New System.Drawing.Point(719, 512)
        Me.C1NSubTot.Name = "C1NSubTot"
        Me.C1NSubTot.Size = New System.Drawing.Size(152, 19)
        Me.C1NSubTot.TabIndex = 12
        Me.C1NSubTot.Tag = "SUBTOT"
        Me.C1NSubTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NSubTot.Value = 0R
        '
        'ChkChgPst
        '
        Me.ChkChgPst.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ChkChgPst.Location = New System.Drawing.Point(449, 478)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(284, 20)
        Me.ChkChgPst.TabIndex = 9
        Me.ChkChgPst.Text = "Charge PST"
        '
        'LblGst
        '
        Me.LblGst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGst.Location = New System.Drawing.Point(491, 562)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(225, 18)
        Me.LblGst.TabIndex = 470
        Me.LblGst.Text = "GST:"
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 418)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 18)
        Me.Label4.TabIndex = 463
        Me.Label4.Text = "Description:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(946, 533)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 27)
        Me.BtnSave.TabIndex = 16
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'C1NHours
        '
        Me.C1NHours.BackColor = System.Drawing.Color.White
        Me.C1NHours.DataType = GetType(Double)
        Me.C1NHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NHours.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NHours.Location = New System.Drawing.Point(131, 512)
        Me.C1NHours.Name = "C1NHours"
        Me.C1NHours.Size = New System.Drawing.Size(136, 18)
        Me.C1NHours.TabIndex = 10
        Me.C1NHours.Tag = Nothing
        Me.C1NHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NHours.Value = 0R
        '
        'C1NGST
        '
        Me.C1NGST.BackColor = System.Drawing.Color.White
        Me.C1NGST.DataType = GetType(Double)
        Me.C1NGST.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NGST.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NGST.Location = New System.Drawing.Point(719, 562)
        Me.C1NGST.Name = "C1NGST"
        Me.C1NGST.Size = New System.Drawing.Size(152, 19)
        Me.C1NGST.TabIndex = 14
        Me.C1NGST.Tag = "GST"
        Me.C1NGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NGST.Value = 0R
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 512)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 18)
        Me.Label1.TabIndex = 461
        Me.Label1.Text = "Mileage/Hours:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(1064, 533)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 27)
        Me.BtnCancel.TabIndex = 17
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 351)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1340, 2)
        Me.GroupBox1.TabIndex = 460
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(645, 587)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 18)
        Me.Label6.TabIndex = 469
        Me.Label6.Text = "Line Total:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPerHour
        '
        Me.C1NPerHour.BackColor = System.Drawing.Color.White
        Me.C1NPerHour.DataType = GetType(Double)
        Me.C1NPerHour.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPerHour.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPerHour.Location = New System.Drawing.Point(411, 512)
        Me.C1NPerHour.Name = "C1NPerHour"
        Me.C1NPerHour.Size = New System.Drawing.Size(148, 19)
        Me.C1NPerHour.TabIndex = 11
        Me.C1NPerHour.Tag = "EACH"
        Me.C1NPerHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPerHour.Value = 0R
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(993, 319)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 27)
        Me.BtnExit.TabIndex = 4
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'C1NTotal
        '
        Me.C1NTotal.BackColor = System.Drawing.Color.White
        Me.C1NTotal.DataType = GetType(Double)
        Me.C1NTotal.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NTotal.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NTotal.Location = New System.Drawing.Point(719, 587)
        Me.C1NTotal.Name = "C1NTotal"
        Me.C1NTotal.Size = New System.Drawing.Size(152, 19)
        Me.C1NTotal.TabIndex = 15
        Me.C1NTotal.Tag = "LINETOTAL"
        Me.C1NTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NTotal.Value = 0R
        '
        'BtnDel
        '
        Me.BtnDel.AccessibleDescription = ""
        Me.BtnDel.AccessibleName = ""
        Me.BtnDel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDel.Location = New System.Drawing.Point(645, 319)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(100, 27)
        Me.BtnDel.TabIndex = 3
        Me.BtnDel.Text = "&Delete"
        Me.BtnDel.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(256, 319)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(100, 27)
        Me.BtnEdit.TabIndex = 1
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(288, 512)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 18)
        Me.Label2.TabIndex = 464
        Me.Label2.Text = "Per Hour/Mileage:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(455, 319)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(100, 27)
        Me.BtnAdd.TabIndex = 2
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 311)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1340, 2)
        Me.GbHorvRule.TabIndex = 458
        Me.GbHorvRule.TabStop = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(592, 512)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 18)
        Me.Label5.TabIndex = 465
        Me.Label5.Text = "Sub-Total:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPst
        '
        Me.C1NPst.BackColor = System.Drawing.Color.White
        Me.C1NPst.DataType = GetType(Double)
        Me.C1NPst.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPst.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPst.Location = New System.Drawing.Point(719, 537)
        Me.C1NPst.Name = "C1NPst"
        Me.C1NPst.Size = New System.Drawing.Size(152, 19)
        Me.C1NPst.TabIndex = 13
        Me.C1NPst.Tag = "PST"
        Me.C1NPst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPst.Value = 0R
        '
        'LblPst
        '
        Me.LblPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPst.Location = New System.Drawing.Point(491, 537)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(225, 18)
        Me.LblPst.TabIndex = 466
        Me.LblPst.Text = "PST:"
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(20, 372)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 18)
        Me.Label8.TabIndex = 477
        Me.Label8.Text = "Call Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DServiceDate
        '
        Me.C1DServiceDate.BackColor = System.Drawing.Color.White
        Me.C1DServiceDate.Calendar.DayNameLength = 1
        Me.C1DServiceDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DServiceDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DServiceDate.EmptyAsNull = True
        Me.C1DServiceDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DServiceDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DServiceDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DServiceDate.Location = New System.Drawing.Point(131, 372)
        Me.C1DServiceDate.Name = "C1DServiceDate"
        Me.C1DServiceDate.Size = New System.Drawing.Size(143, 19)
        Me.C1DServiceDate.TabIndex = 5
        Me.C1DServiceDate.Tag = "SERVICEDATE"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(300, 372)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120, 18)
        Me.Label24.TabIndex = 479
        Me.Label24.Text = "Service Type:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbServiceType
        '
        Me.CmbServiceType.BackColor = System.Drawing.Color.White
        Me.CmbServiceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbServiceType.Items.AddRange(New Object() {"SERVICE", "TRAVEL TIME"})
        Me.CmbServiceType.Location = New System.Drawing.Point(420, 370)
        Me.CmbServiceType.Name = "CmbServiceType"
        Me.CmbServiceType.Size = New System.Drawing.Size(182, 23)
        Me.CmbServiceType.TabIndex = 6
        Me.CmbServiceType.Tag = "KMMP"
        '
        'InvServiceCall
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(1336, 616)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.CmbServiceType)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.C1DServiceDate)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.TxtDesc)
        Me.Controls.Add(Me.LblChg)
        Me.Controls.Add(Me.LblInvoice)
        Me.Controls.Add(Me.ChkChgGst)
        Me.Controls.Add(Me.DbGSCall)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.C1NSubTot)
        Me.Controls.Add(Me.ChkChgPst)
        Me.Controls.Add(Me.LblGst)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.C1NHours)
        Me.Controls.Add(Me.C1NGST)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.C1NPerHour)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.C1NTotal)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.C1NPst)
        Me.Controls.Add(Me.LblPst)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InvServiceCall"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Service Call"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGSCall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSubTot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPerHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DServiceDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtDesc As System.Windows.Forms.TextBox
    Friend WithEvents LblChg As System.Windows.Forms.Label
    Friend WithEvents LblInvoice As System.Windows.Forms.Label
    Friend WithEvents ChkChgGst As System.Windows.Forms.CheckBox
    Friend WithEvents DbGSCall As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents C1NSubTot As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkChgPst As System.Windows.Forms.CheckBox
    Friend WithEvents LblGst As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents C1NHours As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NGST As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents C1NPerHour As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents C1NTotal As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents C1NPst As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblPst As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents C1DServiceDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents CmbServiceType As System.Windows.Forms.ComboBox
End Class
