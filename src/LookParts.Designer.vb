<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LookParts
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents ChkActive As System.Windows.Forms.CheckBox
    Friend WithEvents TxtBarCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DBGCrossPart As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnCrossRefSelect As System.Windows.Forms.Button
    Friend WithEvents C1CPartCat As C1.Win.C1List.C1Combo
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Private components As System.ComponentModel.IContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtSchFactPartNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DbGPart As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents TxtSchCode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSelect As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LookParts))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtSchFactPartNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnSelect = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.TxtSchCode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ChkActive = New System.Windows.Forms.CheckBox()
        Me.DbGPart = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.TxtBarCode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DBGCrossPart = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnCrossRefSelect = New System.Windows.Forms.Button()
        Me.C1CPartCat = New C1.Win.C1List.C1Combo()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGPart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DBGCrossPart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CPartCat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 113)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1496, 2)
        Me.GroupBox1.TabIndex = 84
        Me.GroupBox1.TabStop = False
        '
        'TxtSchFactPartNo
        '
        Me.TxtSchFactPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSchFactPartNo.Location = New System.Drawing.Point(885, 41)
        Me.TxtSchFactPartNo.MaxLength = 20
        Me.TxtSchFactPartNo.Name = "TxtSchFactPartNo"
        Me.TxtSchFactPartNo.Size = New System.Drawing.Size(216, 21)
        Me.TxtSchFactPartNo.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(730, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 18)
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
        Me.BtnBrowse.Location = New System.Drawing.Point(1032, 502)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(90, 28)
        Me.BtnBrowse.TabIndex = 5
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
        Me.BtnExit.Location = New System.Drawing.Point(784, 502)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(90, 28)
        Me.BtnExit.TabIndex = 4
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnSelect
        '
        Me.BtnSelect.AccessibleDescription = ""
        Me.BtnSelect.AccessibleName = ""
        Me.BtnSelect.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSelect.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSelect.Image = CType(resources.GetObject("BtnSelect.Image"), System.Drawing.Image)
        Me.BtnSelect.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSelect.Location = New System.Drawing.Point(253, 502)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(90, 28)
        Me.BtnSelect.TabIndex = 1
        Me.BtnSelect.Text = "&Select"
        Me.BtnSelect.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(455, 502)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(90, 28)
        Me.BtnEdit.TabIndex = 2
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
        Me.BtnAdd.Location = New System.Drawing.Point(607, 502)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(90, 28)
        Me.BtnAdd.TabIndex = 3
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'TxtSchCode
        '
        Me.TxtSchCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSchCode.Location = New System.Drawing.Point(385, 41)
        Me.TxtSchCode.MaxLength = 20
        Me.TxtSchCode.Name = "TxtSchCode"
        Me.TxtSchCode.Size = New System.Drawing.Size(216, 21)
        Me.TxtSchCode.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(182, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 18)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Search by Part Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 495)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1496, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'ChkActive
        '
        Me.ChkActive.AutoSize = True
        Me.ChkActive.Checked = True
        Me.ChkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkActive.Location = New System.Drawing.Point(1165, 41)
        Me.ChkActive.Name = "ChkActive"
        Me.ChkActive.Size = New System.Drawing.Size(152, 20)
        Me.ChkActive.TabIndex = 86
        Me.ChkActive.Text = "Current Items Only"
        Me.ChkActive.UseVisualStyleBackColor = True
        '
        'DbGPart
        '
        Me.DbGPart.AllowUpdate = False
        Me.DbGPart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPart.Caption = "Parts Inventory List"
        Me.DbGPart.CaptionHeight = 17
        Me.DbGPart.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPart.ForeColor = System.Drawing.Color.Red
        Me.DbGPart.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPart.Images.Add(CType(resources.GetObject("DbGPart.Images"), System.Drawing.Image))
        Me.DbGPart.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGPart.Location = New System.Drawing.Point(3, 121)
        Me.DbGPart.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGPart.Name = "DbGPart"
        Me.DbGPart.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPart.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPart.PreviewInfo.ZoomFactor = CType(75.0R, Double)
        Me.DbGPart.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGPart.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPart.RowHeight = 18
        Me.DbGPart.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPart.Size = New System.Drawing.Size(1357, 365)
        Me.DbGPart.TabIndex = 0
        Me.DbGPart.Text = "Parts Inventory List"
        Me.DbGPart.UseCompatibleTextRendering = False
        Me.DbGPart.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGPart.PropBag = resources.GetString("DbGPart.PropBag")
        '
        'TxtBarCode
        '
        Me.TxtBarCode.Location = New System.Drawing.Point(385, 68)
        Me.TxtBarCode.MaxLength = 25
        Me.TxtBarCode.Name = "TxtBarCode"
        Me.TxtBarCode.Size = New System.Drawing.Size(253, 21)
        Me.TxtBarCode.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(182, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(201, 18)
        Me.Label3.TabIndex = 89
        Me.Label3.Text = "Search by Barcode:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.DBGCrossPart.Location = New System.Drawing.Point(115, 545)
        Me.DBGCrossPart.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DBGCrossPart.Name = "DBGCrossPart"
        Me.DBGCrossPart.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DBGCrossPart.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DBGCrossPart.PreviewInfo.ZoomFactor = CType(75.0R, Double)
        Me.DBGCrossPart.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DBGCrossPart.PrintInfo.MeasurementPrinterName = Nothing
        Me.DBGCrossPart.RowHeight = 18
        Me.DBGCrossPart.RowSubDividerColor = System.Drawing.Color.White
        Me.DBGCrossPart.Size = New System.Drawing.Size(1057, 177)
        Me.DBGCrossPart.TabIndex = 196
        Me.DBGCrossPart.Text = "Parts Inventory List"
        Me.DBGCrossPart.UseCompatibleTextRendering = False
        Me.DBGCrossPart.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DBGCrossPart.PropBag = resources.GetString("DBGCrossPart.PropBag")
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 537)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1496, 2)
        Me.GroupBox2.TabIndex = 197
        Me.GroupBox2.TabStop = False
        '
        'BtnCrossRefSelect
        '
        Me.BtnCrossRefSelect.AccessibleDescription = ""
        Me.BtnCrossRefSelect.AccessibleName = ""
        Me.BtnCrossRefSelect.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCrossRefSelect.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCrossRefSelect.Image = CType(resources.GetObject("BtnCrossRefSelect.Image"), System.Drawing.Image)
        Me.BtnCrossRefSelect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCrossRefSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCrossRefSelect.Location = New System.Drawing.Point(1191, 637)
        Me.BtnCrossRefSelect.Name = "BtnCrossRefSelect"
        Me.BtnCrossRefSelect.Size = New System.Drawing.Size(250, 36)
        Me.BtnCrossRefSelect.TabIndex = 198
        Me.BtnCrossRefSelect.Text = "Select From Cross Reference &List"
        Me.BtnCrossRefSelect.UseVisualStyleBackColor = False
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
        Me.C1CPartCat.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1CPartCat.ExtendRightColumn = True
        Me.C1CPartCat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1CPartCat.Images.Add(CType(resources.GetObject("C1CPartCat.Images"), System.Drawing.Image))
        Me.C1CPartCat.ItemHeight = 15
        Me.C1CPartCat.Location = New System.Drawing.Point(385, 12)
        Me.C1CPartCat.MatchEntry = C1.Win.C1List.MatchEntryEnum.Extended
        Me.C1CPartCat.MatchEntryTimeout = CType(2000, Long)
        Me.C1CPartCat.MaxDropDownItems = CType(10, Short)
        Me.C1CPartCat.MaxLength = 32767
        Me.C1CPartCat.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1CPartCat.Name = "C1CPartCat"
        Me.C1CPartCat.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1CPartCat.Size = New System.Drawing.Size(341, 22)
        Me.C1CPartCat.TabIndex = 6
        Me.C1CPartCat.PropBag = resources.GetString("C1CPartCat.PropBag")
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(182, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(201, 18)
        Me.Label4.TabIndex = 220
        Me.Label4.Text = "Part Category Code:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'LookParts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1364, 734)
        Me.Controls.Add(Me.C1CPartCat)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnCrossRefSelect)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.DBGCrossPart)
        Me.Controls.Add(Me.TxtBarCode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ChkActive)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtSchFactPartNo)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.DbGPart)
        Me.Controls.Add(Me.TxtSchCode)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.BtnSelect)
        Me.Controls.Add(Me.BtnExit)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LookParts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search / Browse Parts Inventory"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGPart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DBGCrossPart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CPartCat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
