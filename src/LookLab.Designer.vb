<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LookLab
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

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnSelect As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents TxtSchCode As System.Windows.Forms.TextBox
    Friend WithEvents LblSchLabCap As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents DbGSchLab As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LookLab))
        Me.DbGSchLab = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.BtnBrowse = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.BtnSelect = New System.Windows.Forms.Button
        Me.BtnEdit = New System.Windows.Forms.Button
        Me.BtnAdd = New System.Windows.Forms.Button
        Me.TxtSchCode = New System.Windows.Forms.TextBox
        Me.LblSchLabCap = New System.Windows.Forms.Label
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.C1CCatCode = New C1.Win.C1List.C1Combo
        Me.Label23 = New System.Windows.Forms.Label
        CType(Me.DbGSchLab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbHorvRule.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CCatCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DbGSchLab
        '
        Me.DbGSchLab.AllowUpdate = False
        Me.DbGSchLab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGSchLab.Caption = "Labour Code List"
        Me.DbGSchLab.CaptionHeight = 17
        Me.DbGSchLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGSchLab.ForeColor = System.Drawing.Color.Red
        Me.DbGSchLab.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGSchLab.Images.Add(CType(resources.GetObject("DbGSchLab.Images"), System.Drawing.Image))
        Me.DbGSchLab.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGSchLab.Location = New System.Drawing.Point(12, 82)
        Me.DbGSchLab.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGSchLab.Name = "DbGSchLab"
        Me.DbGSchLab.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGSchLab.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGSchLab.PreviewInfo.ZoomFactor = 75
        Me.DbGSchLab.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGSchLab.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGSchLab.RowHeight = 18
        Me.DbGSchLab.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGSchLab.Size = New System.Drawing.Size(1111, 382)
        Me.DbGSchLab.TabIndex = 2
        Me.DbGSchLab.Text = "Labour Code List"
        Me.DbGSchLab.UseCompatibleTextRendering = False
        Me.DbGSchLab.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGSchLab.PropBag = resources.GetString("DbGSchLab.PropBag")
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(919, 478)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(85, 27)
        Me.BtnBrowse.TabIndex = 7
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
        Me.BtnExit.Location = New System.Drawing.Point(718, 478)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 6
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
        Me.BtnSelect.Location = New System.Drawing.Point(187, 478)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(85, 27)
        Me.BtnSelect.TabIndex = 3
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
        Me.BtnEdit.Location = New System.Drawing.Point(343, 478)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(85, 27)
        Me.BtnEdit.TabIndex = 4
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
        Me.BtnAdd.Location = New System.Drawing.Point(514, 478)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(85, 27)
        Me.BtnAdd.TabIndex = 5
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'TxtSchCode
        '
        Me.TxtSchCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSchCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtSchCode.Location = New System.Drawing.Point(411, 39)
        Me.TxtSchCode.MaxLength = 20
        Me.TxtSchCode.Name = "TxtSchCode"
        Me.TxtSchCode.Size = New System.Drawing.Size(218, 21)
        Me.TxtSchCode.TabIndex = 1
        '
        'LblSchLabCap
        '
        Me.LblSchLabCap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblSchLabCap.Location = New System.Drawing.Point(208, 39)
        Me.LblSchLabCap.Name = "LblSchLabCap"
        Me.LblSchLabCap.Size = New System.Drawing.Size(201, 18)
        Me.LblSchLabCap.TabIndex = 77
        Me.LblSchLabCap.Text = "Search by Labour Code:"
        Me.LblSchLabCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Controls.Add(Me.GroupBox1)
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 470)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1136, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, -280)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(868, 3)
        Me.GroupBox1.TabIndex = 84
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 73)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1136, 2)
        Me.GroupBox2.TabIndex = 78
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, -280)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(868, 3)
        Me.GroupBox3.TabIndex = 84
        Me.GroupBox3.TabStop = False
        '
        'C1CCatCode
        '
        Me.C1CCatCode.Caption = ""
        Me.C1CCatCode.CaptionHeight = 17
        Me.C1CCatCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.C1CCatCode.ColumnCaptionHeight = 17
        Me.C1CCatCode.ColumnFooterHeight = 17
        Me.C1CCatCode.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.C1CCatCode.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.C1CCatCode.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.C1CCatCode.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1CCatCode.ExtendRightColumn = True
        Me.C1CCatCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1CCatCode.Images.Add(CType(resources.GetObject("C1CCatCode.Images"), System.Drawing.Image))
        Me.C1CCatCode.ItemHeight = 15
        Me.C1CCatCode.Location = New System.Drawing.Point(411, 12)
        Me.C1CCatCode.MatchEntry = C1.Win.C1List.MatchEntryEnum.Extended
        Me.C1CCatCode.MatchEntryTimeout = CType(2000, Long)
        Me.C1CCatCode.MaxDropDownItems = CType(10, Short)
        Me.C1CCatCode.MaxLength = 32767
        Me.C1CCatCode.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1CCatCode.Name = "C1CCatCode"
        Me.C1CCatCode.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1CCatCode.Size = New System.Drawing.Size(341, 21)
        Me.C1CCatCode.TabIndex = 0
        Me.C1CCatCode.PropBag = resources.GetString("C1CCatCode.PropBag")
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label23.Location = New System.Drawing.Point(208, 12)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(201, 18)
        Me.Label23.TabIndex = 222
        Me.Label23.Text = "Category Code:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'LookLab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1132, 519)
        Me.Controls.Add(Me.C1CCatCode)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.DbGSchLab)
        Me.Controls.Add(Me.TxtSchCode)
        Me.Controls.Add(Me.LblSchLabCap)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.BtnSelect)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnEdit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LookLab"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search / Browse Labour Code"
        CType(Me.DbGSchLab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbHorvRule.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CCatCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents C1CCatCode As C1.Win.C1List.C1Combo
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
End Class
