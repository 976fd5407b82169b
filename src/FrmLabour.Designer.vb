<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLabour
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents C1CCatCode As C1.Win.C1List.C1Combo
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents BtnIncParts As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLabour))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DbGLab = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.TxtSchCode = New System.Windows.Forms.TextBox()
        Me.LblSchLabCap = New System.Windows.Forms.Label()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.BtnIncParts = New System.Windows.Forms.Button()
        Me.C1CCatCode = New C1.Win.C1List.C1Combo()
        Me.Label23 = New System.Windows.Forms.Label()
        CType(Me.DbGLab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CCatCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 68)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1247, 2)
        Me.GroupBox1.TabIndex = 78
        Me.GroupBox1.TabStop = False
        '
        'DbGLab
        '
        Me.DbGLab.AllowUpdate = False
        Me.DbGLab.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGLab.Caption = "Labour Rates List"
        Me.DbGLab.CaptionHeight = 17
        Me.DbGLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGLab.ForeColor = System.Drawing.Color.Red
        Me.DbGLab.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGLab.Images.Add(CType(resources.GetObject("DbGLab.Images"), System.Drawing.Image))
        Me.DbGLab.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGLab.Location = New System.Drawing.Point(12, 87)
        Me.DbGLab.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGLab.Name = "DbGLab"
        Me.DbGLab.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGLab.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGLab.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGLab.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGLab.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGLab.RowHeight = 18
        Me.DbGLab.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGLab.Size = New System.Drawing.Size(1221, 424)
        Me.DbGLab.TabIndex = 2
        Me.DbGLab.Text = "Labour Rates List"
        Me.DbGLab.UseCompatibleTextRendering = False
        Me.DbGLab.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGLab.PropBag = resources.GetString("DbGLab.PropBag")
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(981, 525)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(105, 27)
        Me.BtnBrowse.TabIndex = 8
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
        Me.BtnExit.Location = New System.Drawing.Point(817, 525)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(105, 27)
        Me.BtnExit.TabIndex = 7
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
        Me.BtnDel.Location = New System.Drawing.Point(493, 525)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(105, 27)
        Me.BtnDel.TabIndex = 5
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
        Me.BtnEdit.Location = New System.Drawing.Point(130, 525)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(105, 27)
        Me.BtnEdit.TabIndex = 3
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
        Me.BtnAdd.Location = New System.Drawing.Point(310, 526)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(105, 27)
        Me.BtnAdd.TabIndex = 4
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'TxtSchCode
        '
        Me.TxtSchCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSchCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtSchCode.Location = New System.Drawing.Point(561, 41)
        Me.TxtSchCode.MaxLength = 20
        Me.TxtSchCode.Name = "TxtSchCode"
        Me.TxtSchCode.Size = New System.Drawing.Size(214, 21)
        Me.TxtSchCode.TabIndex = 1
        '
        'LblSchLabCap
        '
        Me.LblSchLabCap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblSchLabCap.Location = New System.Drawing.Point(358, 41)
        Me.LblSchLabCap.Name = "LblSchLabCap"
        Me.LblSchLabCap.Size = New System.Drawing.Size(201, 18)
        Me.LblSchLabCap.TabIndex = 77
        Me.LblSchLabCap.Text = "Search by Labour Code:"
        Me.LblSchLabCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 517)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1247, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'BtnIncParts
        '
        Me.BtnIncParts.AccessibleDescription = ""
        Me.BtnIncParts.AccessibleName = ""
        Me.BtnIncParts.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnIncParts.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnIncParts.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnIncParts.Location = New System.Drawing.Point(651, 525)
        Me.BtnIncParts.Name = "BtnIncParts"
        Me.BtnIncParts.Size = New System.Drawing.Size(105, 27)
        Me.BtnIncParts.TabIndex = 6
        Me.BtnIncParts.Text = "&Include Parts"
        Me.BtnIncParts.UseVisualStyleBackColor = False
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
        Me.C1CCatCode.Location = New System.Drawing.Point(561, 12)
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
        Me.Label23.Location = New System.Drawing.Point(358, 12)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(201, 18)
        Me.Label23.TabIndex = 220
        Me.Label23.Text = "Category Code:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmLabour
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1243, 565)
        Me.Controls.Add(Me.C1CCatCode)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.BtnIncParts)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DbGLab)
        Me.Controls.Add(Me.TxtSchCode)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.LblSchLabCap)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnEdit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmLabour"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Labour Rates Maintenance"
        CType(Me.DbGLab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CCatCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents LblSchLabCap As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TxtSchCode As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents DbGLab As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
