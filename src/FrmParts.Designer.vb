<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmParts
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents BtnCore As System.Windows.Forms.Button
    Friend WithEvents ChkActive As System.Windows.Forms.CheckBox
    Friend WithEvents TxtBarCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MSPartMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents MnuReceiveAdjust As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCoreAdjustment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPurchaseHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSalesHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TBarPart As System.Windows.Forms.ToolStrip
    Friend WithEvents TBReceiveParts As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBCoreAdjustments As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBPurchaseHistory As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBSalesHistory As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents MnuVendorInvoice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TBOpenInvoices As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DBGCrossPart As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnCrossRef As System.Windows.Forms.Button
    Friend WithEvents BtnEditCrossRef As System.Windows.Forms.Button
    Friend WithEvents C1CPartCat As C1.Win.C1List.C1Combo
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents TBPartImage As ToolStripButton
    Friend WithEvents MnuPartImage As ToolStripMenuItem
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents TxtVendor As TextBox
    Friend WithEvents Label24 As Label

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmParts))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnAdj = New System.Windows.Forms.Button()
        Me.TxtSchFactPartNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.TxtSchCode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.BtnCore = New System.Windows.Forms.Button()
        Me.ChkActive = New System.Windows.Forms.CheckBox()
        Me.TxtBarCode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TBarPart = New System.Windows.Forms.ToolStrip()
        Me.TBReceiveParts = New System.Windows.Forms.ToolStripButton()
        Me.TBCoreAdjustments = New System.Windows.Forms.ToolStripButton()
        Me.TBPurchaseHistory = New System.Windows.Forms.ToolStripButton()
        Me.TBSalesHistory = New System.Windows.Forms.ToolStripButton()
        Me.TBOpenInvoices = New System.Windows.Forms.ToolStripButton()
        Me.TBPartImage = New System.Windows.Forms.ToolStripButton()
        Me.TBExit = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnCrossRef = New System.Windows.Forms.Button()
        Me.BtnEditCrossRef = New System.Windows.Forms.Button()
        Me.MSPartMenu = New System.Windows.Forms.MenuStrip()
        Me.MnuReceiveAdjust = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCoreAdjustment = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPurchaseHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSalesHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuVendorInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuPartImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.C1CPartCat = New C1.Win.C1List.C1Combo()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.DBGCrossPart = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.DbGPart = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TxtVendor = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TBarPart.SuspendLayout()
        Me.MSPartMenu.SuspendLayout()
        CType(Me.C1CPartCat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DBGCrossPart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGPart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1468, 2)
        Me.GroupBox1.TabIndex = 84
        Me.GroupBox1.TabStop = False
        '
        'BtnAdj
        '
        Me.BtnAdj.AccessibleDescription = ""
        Me.BtnAdj.AccessibleName = ""
        Me.BtnAdj.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdj.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAdj.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdj.Location = New System.Drawing.Point(612, 576)
        Me.BtnAdj.Name = "BtnAdj"
        Me.BtnAdj.Size = New System.Drawing.Size(141, 27)
        Me.BtnAdj.TabIndex = 9
        Me.BtnAdj.Text = "&Part Adjustments"
        Me.BtnAdj.UseVisualStyleBackColor = False
        '
        'TxtSchFactPartNo
        '
        Me.TxtSchFactPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSchFactPartNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtSchFactPartNo.Location = New System.Drawing.Point(747, 63)
        Me.TxtSchFactPartNo.MaxLength = 20
        Me.TxtSchFactPartNo.Name = "TxtSchFactPartNo"
        Me.TxtSchFactPartNo.Size = New System.Drawing.Size(245, 21)
        Me.TxtSchFactPartNo.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(560, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(185, 18)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "Manufacturer Part #:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(1251, 576)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(100, 27)
        Me.BtnBrowse.TabIndex = 12
        Me.BtnBrowse.Text = "&View All"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(1068, 576)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 27)
        Me.BtnExit.TabIndex = 11
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnDel
        '
        Me.BtnDel.AccessibleDescription = ""
        Me.BtnDel.AccessibleName = ""
        Me.BtnDel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDel.Location = New System.Drawing.Point(384, 576)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(100, 27)
        Me.BtnDel.TabIndex = 8
        Me.BtnDel.Text = "&Delete"
        Me.BtnDel.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(83, 576)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(100, 27)
        Me.BtnEdit.TabIndex = 6
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(220, 576)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(100, 27)
        Me.BtnAdd.TabIndex = 7
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'TxtSchCode
        '
        Me.TxtSchCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSchCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtSchCode.Location = New System.Drawing.Point(210, 90)
        Me.TxtSchCode.MaxLength = 20
        Me.TxtSchCode.Name = "TxtSchCode"
        Me.TxtSchCode.Size = New System.Drawing.Size(220, 21)
        Me.TxtSchCode.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(7, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 18)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Search by Part Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 568)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1468, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'BtnCore
        '
        Me.BtnCore.AccessibleDescription = ""
        Me.BtnCore.AccessibleName = ""
        Me.BtnCore.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCore.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCore.Location = New System.Drawing.Point(829, 576)
        Me.BtnCore.Name = "BtnCore"
        Me.BtnCore.Size = New System.Drawing.Size(141, 27)
        Me.BtnCore.TabIndex = 10
        Me.BtnCore.Text = "&Core Adjustments"
        Me.BtnCore.UseVisualStyleBackColor = False
        '
        'ChkActive
        '
        Me.ChkActive.AutoSize = True
        Me.ChkActive.Checked = True
        Me.ChkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkActive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkActive.Location = New System.Drawing.Point(1129, 63)
        Me.ChkActive.Name = "ChkActive"
        Me.ChkActive.Size = New System.Drawing.Size(132, 19)
        Me.ChkActive.TabIndex = 85
        Me.ChkActive.Text = "Current Items Only"
        Me.ChkActive.UseVisualStyleBackColor = True
        '
        'TxtBarCode
        '
        Me.TxtBarCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtBarCode.Location = New System.Drawing.Point(747, 90)
        Me.TxtBarCode.MaxLength = 25
        Me.TxtBarCode.Name = "TxtBarCode"
        Me.TxtBarCode.Size = New System.Drawing.Size(245, 21)
        Me.TxtBarCode.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(560, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(185, 18)
        Me.Label3.TabIndex = 87
        Me.Label3.Text = "Search by Barcode:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBarPart
        '
        Me.TBarPart.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TBarPart.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.TBarPart.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBReceiveParts, Me.TBCoreAdjustments, Me.TBPurchaseHistory, Me.TBSalesHistory, Me.TBOpenInvoices, Me.TBPartImage, Me.TBExit})
        Me.TBarPart.Location = New System.Drawing.Point(0, 24)
        Me.TBarPart.Name = "TBarPart"
        Me.TBarPart.Size = New System.Drawing.Size(1464, 27)
        Me.TBarPart.TabIndex = 194
        '
        'TBReceiveParts
        '
        Me.TBReceiveParts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBReceiveParts.Image = CType(resources.GetObject("TBReceiveParts.Image"), System.Drawing.Image)
        Me.TBReceiveParts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBReceiveParts.Name = "TBReceiveParts"
        Me.TBReceiveParts.Size = New System.Drawing.Size(24, 24)
        Me.TBReceiveParts.Text = "Receive / Adjust"
        Me.TBReceiveParts.ToolTipText = "Receive / Adjust Parts"
        '
        'TBCoreAdjustments
        '
        Me.TBCoreAdjustments.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBCoreAdjustments.Image = CType(resources.GetObject("TBCoreAdjustments.Image"), System.Drawing.Image)
        Me.TBCoreAdjustments.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBCoreAdjustments.Name = "TBCoreAdjustments"
        Me.TBCoreAdjustments.Size = New System.Drawing.Size(24, 24)
        Me.TBCoreAdjustments.Text = "Core"
        Me.TBCoreAdjustments.ToolTipText = "Core Adjustments"
        '
        'TBPurchaseHistory
        '
        Me.TBPurchaseHistory.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBPurchaseHistory.Image = CType(resources.GetObject("TBPurchaseHistory.Image"), System.Drawing.Image)
        Me.TBPurchaseHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBPurchaseHistory.Name = "TBPurchaseHistory"
        Me.TBPurchaseHistory.Size = New System.Drawing.Size(24, 24)
        Me.TBPurchaseHistory.Text = "Purchase"
        Me.TBPurchaseHistory.ToolTipText = "Parts Purchase History"
        '
        'TBSalesHistory
        '
        Me.TBSalesHistory.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBSalesHistory.Image = CType(resources.GetObject("TBSalesHistory.Image"), System.Drawing.Image)
        Me.TBSalesHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBSalesHistory.Name = "TBSalesHistory"
        Me.TBSalesHistory.Size = New System.Drawing.Size(24, 24)
        Me.TBSalesHistory.Text = "Sales History"
        Me.TBSalesHistory.ToolTipText = "Parts Sales History"
        '
        'TBOpenInvoices
        '
        Me.TBOpenInvoices.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBOpenInvoices.Image = CType(resources.GetObject("TBOpenInvoices.Image"), System.Drawing.Image)
        Me.TBOpenInvoices.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBOpenInvoices.Name = "TBOpenInvoices"
        Me.TBOpenInvoices.Size = New System.Drawing.Size(24, 24)
        Me.TBOpenInvoices.Text = "Parts Vendor Parts Open Invoices"
        '
        'TBPartImage
        '
        Me.TBPartImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBPartImage.Image = CType(resources.GetObject("TBPartImage.Image"), System.Drawing.Image)
        Me.TBPartImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBPartImage.Name = "TBPartImage"
        Me.TBPartImage.Size = New System.Drawing.Size(24, 24)
        Me.TBPartImage.Text = "Part Image"
        '
        'TBExit
        '
        Me.TBExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBExit.Image = CType(resources.GetObject("TBExit.Image"), System.Drawing.Image)
        Me.TBExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBExit.Name = "TBExit"
        Me.TBExit.Size = New System.Drawing.Size(24, 24)
        Me.TBExit.Text = "Exit"
        Me.TBExit.ToolTipText = "Close and Exit Parts Inventory Screen"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 609)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1468, 2)
        Me.GroupBox2.TabIndex = 195
        Me.GroupBox2.TabStop = False
        '
        'BtnCrossRef
        '
        Me.BtnCrossRef.AccessibleDescription = ""
        Me.BtnCrossRef.AccessibleName = ""
        Me.BtnCrossRef.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCrossRef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCrossRef.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCrossRef.Location = New System.Drawing.Point(1177, 668)
        Me.BtnCrossRef.Name = "BtnCrossRef"
        Me.BtnCrossRef.Size = New System.Drawing.Size(174, 27)
        Me.BtnCrossRef.TabIndex = 14
        Me.BtnCrossRef.Text = "Cr&oss Re&ference"
        Me.BtnCrossRef.UseVisualStyleBackColor = False
        '
        'BtnEditCrossRef
        '
        Me.BtnEditCrossRef.AccessibleDescription = ""
        Me.BtnEditCrossRef.AccessibleName = ""
        Me.BtnEditCrossRef.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEditCrossRef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEditCrossRef.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEditCrossRef.Location = New System.Drawing.Point(1177, 718)
        Me.BtnEditCrossRef.Name = "BtnEditCrossRef"
        Me.BtnEditCrossRef.Size = New System.Drawing.Size(174, 27)
        Me.BtnEditCrossRef.TabIndex = 15
        Me.BtnEditCrossRef.Text = "Ed&it Cross Reference Part"
        Me.BtnEditCrossRef.UseVisualStyleBackColor = False
        '
        'MSPartMenu
        '
        Me.MSPartMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuReceiveAdjust, Me.MnuCoreAdjustment, Me.MnuPurchaseHistory, Me.MnuSalesHistory, Me.MnuVendorInvoice, Me.MnuPartImage, Me.MnuExit})
        Me.MSPartMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MSPartMenu.Location = New System.Drawing.Point(0, 0)
        Me.MSPartMenu.Name = "MSPartMenu"
        Me.MSPartMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MSPartMenu.ShowItemToolTips = True
        Me.MSPartMenu.Size = New System.Drawing.Size(1464, 24)
        Me.MSPartMenu.TabIndex = 193
        Me.MSPartMenu.Text = "Parts Menu"
        '
        'MnuReceiveAdjust
        '
        Me.MnuReceiveAdjust.Name = "MnuReceiveAdjust"
        Me.MnuReceiveAdjust.Size = New System.Drawing.Size(98, 20)
        Me.MnuReceiveAdjust.Text = "&Receive/Adjust"
        '
        'MnuCoreAdjustment
        '
        Me.MnuCoreAdjustment.Name = "MnuCoreAdjustment"
        Me.MnuCoreAdjustment.Size = New System.Drawing.Size(114, 20)
        Me.MnuCoreAdjustment.Text = "&Core Adjustments"
        '
        'MnuPurchaseHistory
        '
        Me.MnuPurchaseHistory.Name = "MnuPurchaseHistory"
        Me.MnuPurchaseHistory.Size = New System.Drawing.Size(108, 20)
        Me.MnuPurchaseHistory.Text = "&Purchase History"
        '
        'MnuSalesHistory
        '
        Me.MnuSalesHistory.Name = "MnuSalesHistory"
        Me.MnuSalesHistory.Size = New System.Drawing.Size(86, 20)
        Me.MnuSalesHistory.Text = "&Sales History"
        '
        'MnuVendorInvoice
        '
        Me.MnuVendorInvoice.Name = "MnuVendorInvoice"
        Me.MnuVendorInvoice.Size = New System.Drawing.Size(129, 20)
        Me.MnuVendorInvoice.Text = "&Vendor Open Invoice"
        '
        'MnuPartImage
        '
        Me.MnuPartImage.Name = "MnuPartImage"
        Me.MnuPartImage.Size = New System.Drawing.Size(76, 20)
        Me.MnuPartImage.Text = "Part &Image"
        '
        'MnuExit
        '
        Me.MnuExit.Name = "MnuExit"
        Me.MnuExit.Overflow = System.Windows.Forms.ToolStripItemOverflow.AsNeeded
        Me.MnuExit.Size = New System.Drawing.Size(38, 20)
        Me.MnuExit.Text = "E&xit"
        '
        'C1CPartCat
        '
        Me.C1CPartCat.Caption = ""
        Me.C1CPartCat.CaptionHeight = 17
        Me.C1CPartCat.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.C1CPartCat.ColumnCaptionHeight = 17
        Me.C1CPartCat.ColumnFooterHeight = 17
        Me.C1CPartCat.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.C1CPartCat.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.C1CPartCat.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.C1CPartCat.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1CPartCat.ExtendRightColumn = True
        Me.C1CPartCat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1CPartCat.Images.Add(CType(resources.GetObject("C1CPartCat.Images"), System.Drawing.Image))
        Me.C1CPartCat.ItemHeight = 15
        Me.C1CPartCat.Location = New System.Drawing.Point(210, 63)
        Me.C1CPartCat.MatchEntry = C1.Win.C1List.MatchEntryEnum.Extended
        Me.C1CPartCat.MatchEntryTimeout = CType(2000, Long)
        Me.C1CPartCat.MaxDropDownItems = CType(10, Short)
        Me.C1CPartCat.MaxLength = 32767
        Me.C1CPartCat.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1CPartCat.Name = "C1CPartCat"
        Me.C1CPartCat.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1CPartCat.Size = New System.Drawing.Size(341, 21)
        Me.C1CPartCat.TabIndex = 0
        Me.C1CPartCat.PropBag = resources.GetString("C1CPartCat.PropBag")
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label23.Location = New System.Drawing.Point(7, 63)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(201, 18)
        Me.Label23.TabIndex = 218
        Me.Label23.Text = "Part Category Code:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DBGCrossPart
        '
        Me.DBGCrossPart.AllowUpdate = False
        Me.DBGCrossPart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DBGCrossPart.Caption = "Cross Reference Part"
        Me.DBGCrossPart.CaptionHeight = 17
        Me.DBGCrossPart.CausesValidation = False
        Me.DBGCrossPart.Cursor = System.Windows.Forms.Cursors.Default
        Me.DBGCrossPart.ForeColor = System.Drawing.Color.Red
        Me.DBGCrossPart.GroupByCaption = "Drag a column header here to group by that column"
        Me.DBGCrossPart.Images.Add(CType(resources.GetObject("DBGCrossPart.Images"), System.Drawing.Image))
        Me.DBGCrossPart.Location = New System.Drawing.Point(77, 615)
        Me.DBGCrossPart.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DBGCrossPart.Name = "DBGCrossPart"
        Me.DBGCrossPart.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DBGCrossPart.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DBGCrossPart.PreviewInfo.ZoomFactor = 75.0R
        Me.DBGCrossPart.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DBGCrossPart.PrintInfo.MeasurementPrinterName = Nothing
        Me.DBGCrossPart.RowHeight = 18
        Me.DBGCrossPart.RowSubDividerColor = System.Drawing.Color.White
        Me.DBGCrossPart.Size = New System.Drawing.Size(1057, 177)
        Me.DBGCrossPart.TabIndex = 13
        Me.DBGCrossPart.Text = "Parts Inventory List"
        Me.DBGCrossPart.UseCompatibleTextRendering = False
        Me.DBGCrossPart.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DBGCrossPart.PropBag = resources.GetString("DBGCrossPart.PropBag")
        '
        'DbGPart
        '
        Me.DbGPart.AllowUpdate = False
        Me.DbGPart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPart.Caption = "Parts Inventory List"
        Me.DbGPart.CaptionHeight = 17
        Me.DbGPart.CausesValidation = False
        Me.DbGPart.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPart.ForeColor = System.Drawing.Color.Red
        Me.DbGPart.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPart.Images.Add(CType(resources.GetObject("DbGPart.Images"), System.Drawing.Image))
        Me.DbGPart.Location = New System.Drawing.Point(11, 128)
        Me.DbGPart.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGPart.Name = "DbGPart"
        Me.DbGPart.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPart.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPart.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGPart.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGPart.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPart.RowHeight = 18
        Me.DbGPart.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPart.Size = New System.Drawing.Size(1446, 431)
        Me.DbGPart.TabIndex = 5
        Me.DbGPart.Text = "Parts Inventory List"
        Me.DbGPart.UseCompatibleTextRendering = False
        Me.DbGPart.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGPart.PropBag = resources.GetString("DbGPart.PropBag")
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(1155, 609)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(2, 190)
        Me.GroupBox3.TabIndex = 219
        Me.GroupBox3.TabStop = False
        '
        'TxtVendor
        '
        Me.TxtVendor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVendor.Location = New System.Drawing.Point(1129, 90)
        Me.TxtVendor.MaxLength = 20
        Me.TxtVendor.Name = "TxtVendor"
        Me.TxtVendor.Size = New System.Drawing.Size(212, 21)
        Me.TxtVendor.TabIndex = 4
        Me.TxtVendor.Tag = "VENDOR"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(1010, 90)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(118, 18)
        Me.Label24.TabIndex = 415
        Me.Label24.Text = "Vendor Code:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'FrmParts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1464, 798)
        Me.Controls.Add(Me.TxtVendor)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.C1CPartCat)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.BtnEditCrossRef)
        Me.Controls.Add(Me.BtnCrossRef)
        Me.Controls.Add(Me.DBGCrossPart)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TBarPart)
        Me.Controls.Add(Me.MSPartMenu)
        Me.Controls.Add(Me.TxtBarCode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ChkActive)
        Me.Controls.Add(Me.BtnCore)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtSchFactPartNo)
        Me.Controls.Add(Me.BtnAdj)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.DbGPart)
        Me.Controls.Add(Me.TxtSchCode)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.BtnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmParts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parts Inventory"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TBarPart.ResumeLayout(False)
        Me.TBarPart.PerformLayout()
        Me.MSPartMenu.ResumeLayout(False)
        Me.MSPartMenu.PerformLayout()
        CType(Me.C1CPartCat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DBGCrossPart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGPart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents TxtSchCode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtSchFactPartNo As System.Windows.Forms.TextBox
    Friend WithEvents BtnAdj As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DbGPart As C1.Win.C1TrueDBGrid.C1TrueDBGrid

#End Region

End Class
