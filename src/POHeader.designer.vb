<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class POHeader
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(POHeader))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.TxtSchUserPoNum = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ChkAll = New System.Windows.Forms.CheckBox()
        Me.LblVendor = New System.Windows.Forms.Label()
        Me.C1NSchPO = New C1.Win.C1Input.C1NumericEdit()
        Me.BtnPrintPO = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnEditPO = New System.Windows.Forms.Button()
        Me.TxtSchVendor = New System.Windows.Forms.TextBox()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.DbGPO = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnBrowsePO = New System.Windows.Forms.Button()
        Me.BtnAddPO = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnReceive = New System.Windows.Forms.Button()
        Me.DbGPoDet = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnDeletePODET = New System.Windows.Forms.Button()
        Me.BtnEditPODET = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BtnAddPODET = New System.Windows.Forms.Button()
        Me.BtnBrowsePODET = New System.Windows.Forms.Button()
        Me.DbGInvWo = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.BtnInvoice = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.C1DFromDate = New C1.Win.C1Input.C1DateEdit()
        Me.C1NSchInvoice = New C1.Win.C1Input.C1NumericEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSchPO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGPO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGPoDet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGInvWo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSchInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtSchUserPoNum
        '
        Me.TxtSchUserPoNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSchUserPoNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtSchUserPoNum.Location = New System.Drawing.Point(879, 12)
        Me.TxtSchUserPoNum.MaxLength = 15
        Me.TxtSchUserPoNum.Name = "TxtSchUserPoNum"
        Me.TxtSchUserPoNum.Size = New System.Drawing.Size(173, 21)
        Me.TxtSchUserPoNum.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(692, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(185, 18)
        Me.Label3.TabIndex = 198
        Me.Label3.Text = "In-House P.O Number:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkAll
        '
        Me.ChkAll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkAll.Location = New System.Drawing.Point(1249, 36)
        Me.ChkAll.Name = "ChkAll"
        Me.ChkAll.Size = New System.Drawing.Size(264, 20)
        Me.ChkAll.TabIndex = 5
        Me.ChkAll.Text = "Open (Outstanding) P.O's only"
        '
        'LblVendor
        '
        Me.LblVendor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblVendor.Location = New System.Drawing.Point(761, 36)
        Me.LblVendor.Name = "LblVendor"
        Me.LblVendor.Size = New System.Drawing.Size(460, 20)
        Me.LblVendor.TabIndex = 197
        Me.LblVendor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C1NSchPO
        '
        Me.C1NSchPO.DataType = GetType(Long)
        Me.C1NSchPO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NSchPO.FormatType = C1.Win.C1Input.FormatTypeEnum.Integer
        Me.C1NSchPO.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSchPO.Location = New System.Drawing.Point(541, 12)
        Me.C1NSchPO.Name = "C1NSchPO"
        Me.C1NSchPO.Size = New System.Drawing.Size(136, 19)
        Me.C1NSchPO.TabIndex = 1
        Me.C1NSchPO.Tag = Nothing
        Me.C1NSchPO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NSchPO.Value = 0L
        '
        'BtnPrintPO
        '
        Me.BtnPrintPO.AccessibleDescription = ""
        Me.BtnPrintPO.AccessibleName = ""
        Me.BtnPrintPO.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrintPO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrintPO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrintPO.Location = New System.Drawing.Point(448, 439)
        Me.BtnPrintPO.Name = "BtnPrintPO"
        Me.BtnPrintPO.Size = New System.Drawing.Size(110, 27)
        Me.BtnPrintPO.TabIndex = 9
        Me.BtnPrintPO.Text = "&Print P.O"
        Me.BtnPrintPO.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(359, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 18)
        Me.Label2.TabIndex = 196
        Me.Label2.Text = "P.O. Number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnEditPO
        '
        Me.BtnEditPO.AccessibleDescription = ""
        Me.BtnEditPO.AccessibleName = ""
        Me.BtnEditPO.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEditPO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEditPO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEditPO.Location = New System.Drawing.Point(245, 439)
        Me.BtnEditPO.Name = "BtnEditPO"
        Me.BtnEditPO.Size = New System.Drawing.Size(110, 27)
        Me.BtnEditPO.TabIndex = 8
        Me.BtnEditPO.Text = "&Edit P.O"
        Me.BtnEditPO.UseVisualStyleBackColor = False
        '
        'TxtSchVendor
        '
        Me.TxtSchVendor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSchVendor.Location = New System.Drawing.Point(541, 36)
        Me.TxtSchVendor.MaxLength = 20
        Me.TxtSchVendor.Name = "TxtSchVendor"
        Me.TxtSchVendor.Size = New System.Drawing.Size(216, 21)
        Me.TxtSchVendor.TabIndex = 3
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 431)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1520, 2)
        Me.GbHorvRule.TabIndex = 194
        Me.GbHorvRule.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(359, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 18)
        Me.Label1.TabIndex = 195
        Me.Label1.Text = "Search by Vendor Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(779, 439)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(110, 27)
        Me.BtnExit.TabIndex = 10
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'DbGPO
        '
        Me.DbGPO.AllowUpdate = False
        Me.DbGPO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPO.Caption = "Purchase Order  (PO) List"
        Me.DbGPO.CaptionHeight = 17
        Me.DbGPO.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPO.ForeColor = System.Drawing.Color.Red
        Me.DbGPO.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPO.Images.Add(CType(resources.GetObject("DbGPO.Images"), System.Drawing.Image))
        Me.DbGPO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGPO.Location = New System.Drawing.Point(12, 77)
        Me.DbGPO.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGPO.Name = "DbGPO"
        Me.DbGPO.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPO.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPO.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGPO.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGPO.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPO.RowHeight = 18
        Me.DbGPO.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPO.Size = New System.Drawing.Size(1494, 344)
        Me.DbGPO.TabIndex = 6
        Me.DbGPO.Text = "Purchase Order  (PO) List"
        Me.DbGPO.UseCompatibleTextRendering = False
        Me.DbGPO.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGPO.PropBag = resources.GetString("DbGPO.PropBag")
        '
        'BtnBrowsePO
        '
        Me.BtnBrowsePO.AccessibleDescription = ""
        Me.BtnBrowsePO.AccessibleName = ""
        Me.BtnBrowsePO.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowsePO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowsePO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowsePO.Location = New System.Drawing.Point(1040, 439)
        Me.BtnBrowsePO.Name = "BtnBrowsePO"
        Me.BtnBrowsePO.Size = New System.Drawing.Size(110, 27)
        Me.BtnBrowsePO.TabIndex = 11
        Me.BtnBrowsePO.Text = "&View All"
        Me.BtnBrowsePO.UseVisualStyleBackColor = False
        '
        'BtnAddPO
        '
        Me.BtnAddPO.AccessibleDescription = ""
        Me.BtnAddPO.AccessibleName = ""
        Me.BtnAddPO.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAddPO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAddPO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAddPO.Location = New System.Drawing.Point(40, 439)
        Me.BtnAddPO.Name = "BtnAddPO"
        Me.BtnAddPO.Size = New System.Drawing.Size(110, 27)
        Me.BtnAddPO.TabIndex = 7
        Me.BtnAddPO.Text = "&Add New P.O"
        Me.BtnAddPO.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 69)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1520, 2)
        Me.GroupBox1.TabIndex = 199
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 472)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1520, 2)
        Me.GroupBox2.TabIndex = 200
        Me.GroupBox2.TabStop = False
        '
        'BtnReceive
        '
        Me.BtnReceive.AccessibleDescription = ""
        Me.BtnReceive.AccessibleName = ""
        Me.BtnReceive.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnReceive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnReceive.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnReceive.Location = New System.Drawing.Point(681, 808)
        Me.BtnReceive.Name = "BtnReceive"
        Me.BtnReceive.Size = New System.Drawing.Size(110, 27)
        Me.BtnReceive.TabIndex = 17
        Me.BtnReceive.Text = "&Receive"
        Me.BtnReceive.UseVisualStyleBackColor = False
        '
        'DbGPoDet
        '
        Me.DbGPoDet.AllowUpdate = False
        Me.DbGPoDet.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPoDet.Caption = "Purchase Order (PO) Detail List"
        Me.DbGPoDet.CaptionHeight = 17
        Me.DbGPoDet.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPoDet.ForeColor = System.Drawing.Color.Red
        Me.DbGPoDet.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPoDet.Images.Add(CType(resources.GetObject("DbGPoDet.Images"), System.Drawing.Image))
        Me.DbGPoDet.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGPoDet.Location = New System.Drawing.Point(8, 480)
        Me.DbGPoDet.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGPoDet.Name = "DbGPoDet"
        Me.DbGPoDet.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPoDet.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPoDet.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGPoDet.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGPoDet.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPoDet.RowHeight = 18
        Me.DbGPoDet.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPoDet.Size = New System.Drawing.Size(1071, 310)
        Me.DbGPoDet.TabIndex = 13
        Me.DbGPoDet.Text = "Purchase Order (PO) Detail List"
        Me.DbGPoDet.UseCompatibleTextRendering = False
        Me.DbGPoDet.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGPoDet.PropBag = resources.GetString("DbGPoDet.PropBag")
        '
        'BtnDeletePODET
        '
        Me.BtnDeletePODET.AccessibleDescription = ""
        Me.BtnDeletePODET.AccessibleName = ""
        Me.BtnDeletePODET.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDeletePODET.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDeletePODET.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDeletePODET.Location = New System.Drawing.Point(461, 808)
        Me.BtnDeletePODET.Name = "BtnDeletePODET"
        Me.BtnDeletePODET.Size = New System.Drawing.Size(110, 27)
        Me.BtnDeletePODET.TabIndex = 16
        Me.BtnDeletePODET.Text = "&Delete Detail"
        Me.BtnDeletePODET.UseVisualStyleBackColor = False
        '
        'BtnEditPODET
        '
        Me.BtnEditPODET.AccessibleDescription = ""
        Me.BtnEditPODET.AccessibleName = ""
        Me.BtnEditPODET.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEditPODET.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEditPODET.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEditPODET.Location = New System.Drawing.Point(265, 808)
        Me.BtnEditPODET.Name = "BtnEditPODET"
        Me.BtnEditPODET.Size = New System.Drawing.Size(110, 27)
        Me.BtnEditPODET.TabIndex = 15
        Me.BtnEditPODET.Text = "Edi&t Detail"
        Me.BtnEditPODET.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 799)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1515, 2)
        Me.GroupBox3.TabIndex = 209
        Me.GroupBox3.TabStop = False
        '
        'BtnAddPODET
        '
        Me.BtnAddPODET.AccessibleDescription = ""
        Me.BtnAddPODET.AccessibleName = ""
        Me.BtnAddPODET.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAddPODET.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAddPODET.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAddPODET.Location = New System.Drawing.Point(92, 808)
        Me.BtnAddPODET.Name = "BtnAddPODET"
        Me.BtnAddPODET.Size = New System.Drawing.Size(110, 27)
        Me.BtnAddPODET.TabIndex = 14
        Me.BtnAddPODET.Text = "Add Deta&il"
        Me.BtnAddPODET.UseVisualStyleBackColor = False
        '
        'BtnBrowsePODET
        '
        Me.BtnBrowsePODET.AccessibleDescription = ""
        Me.BtnBrowsePODET.AccessibleName = ""
        Me.BtnBrowsePODET.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowsePODET.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowsePODET.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowsePODET.Location = New System.Drawing.Point(908, 808)
        Me.BtnBrowsePODET.Name = "BtnBrowsePODET"
        Me.BtnBrowsePODET.Size = New System.Drawing.Size(110, 27)
        Me.BtnBrowsePODET.TabIndex = 18
        Me.BtnBrowsePODET.Text = "View A&ll"
        Me.BtnBrowsePODET.UseVisualStyleBackColor = False
        '
        'DbGInvWo
        '
        Me.DbGInvWo.AllowUpdate = False
        Me.DbGInvWo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGInvWo.Caption = "Invoice or W/O Linked to PO"
        Me.DbGInvWo.CaptionHeight = 17
        Me.DbGInvWo.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGInvWo.ForeColor = System.Drawing.Color.Red
        Me.DbGInvWo.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGInvWo.Images.Add(CType(resources.GetObject("DbGInvWo.Images"), System.Drawing.Image))
        Me.DbGInvWo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGInvWo.Location = New System.Drawing.Point(1085, 480)
        Me.DbGInvWo.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGInvWo.Name = "DbGInvWo"
        Me.DbGInvWo.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGInvWo.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGInvWo.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGInvWo.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGInvWo.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGInvWo.RowHeight = 18
        Me.DbGInvWo.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGInvWo.Size = New System.Drawing.Size(425, 310)
        Me.DbGInvWo.TabIndex = 210
        Me.DbGInvWo.Text = "Purchase Order (PO) Detail List"
        Me.DbGInvWo.UseCompatibleTextRendering = False
        Me.DbGInvWo.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGInvWo.PropBag = resources.GetString("DbGInvWo.PropBag")
        '
        'BtnClose
        '
        Me.BtnClose.AccessibleDescription = ""
        Me.BtnClose.AccessibleName = ""
        Me.BtnClose.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnClose.Location = New System.Drawing.Point(1329, 439)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(110, 27)
        Me.BtnClose.TabIndex = 12
        Me.BtnClose.Text = "&Close P/O"
        Me.BtnClose.UseVisualStyleBackColor = False
        '
        'BtnInvoice
        '
        Me.BtnInvoice.AccessibleDescription = ""
        Me.BtnInvoice.AccessibleName = ""
        Me.BtnInvoice.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnInvoice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnInvoice.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnInvoice.Location = New System.Drawing.Point(1252, 808)
        Me.BtnInvoice.Name = "BtnInvoice"
        Me.BtnInvoice.Size = New System.Drawing.Size(110, 27)
        Me.BtnInvoice.TabIndex = 19
        Me.BtnInvoice.Text = "A/R AP &Invoice"
        Me.BtnInvoice.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(33, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(165, 18)
        Me.Label7.TabIndex = 213
        Me.Label7.Text = "From P/O Date Date:"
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
        Me.C1DFromDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DFromDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DFromDate.Location = New System.Drawing.Point(198, 14)
        Me.C1DFromDate.Name = "C1DFromDate"
        Me.C1DFromDate.Size = New System.Drawing.Size(142, 18)
        Me.C1DFromDate.TabIndex = 0
        Me.C1DFromDate.Tag = Nothing
        '
        'C1NSchInvoice
        '
        Me.C1NSchInvoice.DataType = GetType(Long)
        Me.C1NSchInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NSchInvoice.FormatType = C1.Win.C1Input.FormatTypeEnum.Integer
        Me.C1NSchInvoice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSchInvoice.Location = New System.Drawing.Point(1249, 10)
        Me.C1NSchInvoice.Name = "C1NSchInvoice"
        Me.C1NSchInvoice.Size = New System.Drawing.Size(136, 19)
        Me.C1NSchInvoice.TabIndex = 4
        Me.C1NSchInvoice.Tag = Nothing
        Me.C1NSchInvoice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NSchInvoice.Value = 0L
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(1067, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(180, 18)
        Me.Label4.TabIndex = 215
        Me.Label4.Text = "A/R Invoice Number:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'POHeader
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1518, 847)
        Me.Controls.Add(Me.C1NSchInvoice)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.C1DFromDate)
        Me.Controls.Add(Me.BtnInvoice)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.DbGInvWo)
        Me.Controls.Add(Me.BtnReceive)
        Me.Controls.Add(Me.DbGPoDet)
        Me.Controls.Add(Me.BtnDeletePODET)
        Me.Controls.Add(Me.BtnEditPODET)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.BtnAddPODET)
        Me.Controls.Add(Me.BtnBrowsePODET)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtSchUserPoNum)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ChkAll)
        Me.Controls.Add(Me.LblVendor)
        Me.Controls.Add(Me.C1NSchPO)
        Me.Controls.Add(Me.BtnPrintPO)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnEditPO)
        Me.Controls.Add(Me.TxtSchVendor)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.DbGPO)
        Me.Controls.Add(Me.BtnBrowsePO)
        Me.Controls.Add(Me.BtnAddPO)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "POHeader"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parts Purchase Orders"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSchPO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGPO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGPoDet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGInvWo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSchInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents TxtSchUserPoNum As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ChkAll As System.Windows.Forms.CheckBox
    Friend WithEvents LblVendor As System.Windows.Forms.Label
    Friend WithEvents C1NSchPO As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents BtnPrintPO As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnEditPO As System.Windows.Forms.Button
    Friend WithEvents TxtSchVendor As System.Windows.Forms.TextBox
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents DbGPO As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnBrowsePO As System.Windows.Forms.Button
    Friend WithEvents BtnAddPO As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnReceive As System.Windows.Forms.Button
    Friend WithEvents DbGPoDet As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnDeletePODET As System.Windows.Forms.Button
    Friend WithEvents BtnEditPODET As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnAddPODET As System.Windows.Forms.Button
    Friend WithEvents BtnBrowsePODET As System.Windows.Forms.Button
    Friend WithEvents DbGInvWo As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents BtnInvoice As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents C1DFromDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents C1NSchInvoice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
