<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmEmployee
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents MnuEmpTime As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtSchName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents TxtSchCode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents DbGEmp As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnNotes As System.Windows.Forms.Button
    Friend WithEvents EmpMenu As System.Windows.Forms.MainMenu
    Friend WithEvents MnuEmpPrintNotes As System.Windows.Forms.MenuItem
    Friend WithEvents MnuEmpExit As System.Windows.Forms.MenuItem
    Friend WithEvents MnuEmpHours As System.Windows.Forms.MenuItem
    Friend WithEvents TBarSEmp As System.Windows.Forms.ToolStrip
    Friend WithEvents TBNotes As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBPRINTNOTES As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBHOURS As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents MnuEmpNotes As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEmployee))
        Me.BtnNotes = New System.Windows.Forms.Button()
        Me.TxtSchName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DbGEmp = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.TxtSchCode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.EmpMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.MnuEmpNotes = New System.Windows.Forms.MenuItem()
        Me.MnuEmpPrintNotes = New System.Windows.Forms.MenuItem()
        Me.MnuEmpHours = New System.Windows.Forms.MenuItem()
        Me.MnuEmpTime = New System.Windows.Forms.MenuItem()
        Me.MnuEmpExit = New System.Windows.Forms.MenuItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TBarSEmp = New System.Windows.Forms.ToolStrip()
        Me.TBNotes = New System.Windows.Forms.ToolStripButton()
        Me.TBPRINTNOTES = New System.Windows.Forms.ToolStripButton()
        Me.TBHOURS = New System.Windows.Forms.ToolStripButton()
        Me.TBExit = New System.Windows.Forms.ToolStripButton()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        CType(Me.DbGEmp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TBarSEmp.SuspendLayout()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnNotes
        '
        Me.BtnNotes.AccessibleDescription = ""
        Me.BtnNotes.AccessibleName = ""
        Me.BtnNotes.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNotes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnNotes.Location = New System.Drawing.Point(736, 464)
        Me.BtnNotes.Name = "BtnNotes"
        Me.BtnNotes.Size = New System.Drawing.Size(85, 27)
        Me.BtnNotes.TabIndex = 6
        Me.BtnNotes.Text = "&Notes"
        Me.BtnNotes.UseVisualStyleBackColor = False
        '
        'TxtSchName
        '
        Me.TxtSchName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSchName.Location = New System.Drawing.Point(781, 48)
        Me.TxtSchName.MaxLength = 30
        Me.TxtSchName.Name = "TxtSchName"
        Me.TxtSchName.Size = New System.Drawing.Size(310, 21)
        Me.TxtSchName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(615, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(165, 18)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "Search by Last Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DbGEmp
        '
        Me.DbGEmp.AllowUpdate = False
        Me.DbGEmp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGEmp.Caption = "Employee List"
        Me.DbGEmp.CaptionHeight = 17
        Me.DbGEmp.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGEmp.ForeColor = System.Drawing.Color.Red
        Me.DbGEmp.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGEmp.Images.Add(CType(resources.GetObject("DbGEmp.Images"), System.Drawing.Image))
        Me.DbGEmp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGEmp.Location = New System.Drawing.Point(9, 91)
        Me.DbGEmp.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.FloatingEditor
        Me.DbGEmp.Name = "DbGEmp"
        Me.DbGEmp.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGEmp.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGEmp.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGEmp.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGEmp.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGEmp.RowHeight = 18
        Me.DbGEmp.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGEmp.Size = New System.Drawing.Size(1418, 348)
        Me.DbGEmp.TabIndex = 2
        Me.DbGEmp.Text = "Employee List"
        Me.DbGEmp.UseCompatibleTextRendering = False
        Me.DbGEmp.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGEmp.PropBag = resources.GetString("DbGEmp.PropBag")
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(1077, 464)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(85, 27)
        Me.BtnBrowse.TabIndex = 8
        Me.BtnBrowse.Text = "&View All"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(912, 464)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 7
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnDel
        '
        Me.BtnDel.AccessibleDescription = ""
        Me.BtnDel.AccessibleName = ""
        Me.BtnDel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDel.Location = New System.Drawing.Point(549, 464)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(85, 27)
        Me.BtnDel.TabIndex = 5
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
        Me.BtnEdit.Location = New System.Drawing.Point(190, 464)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(85, 27)
        Me.BtnEdit.TabIndex = 3
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(348, 464)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(85, 27)
        Me.BtnAdd.TabIndex = 4
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'TxtSchCode
        '
        Me.TxtSchCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSchCode.Location = New System.Drawing.Point(373, 48)
        Me.TxtSchCode.MaxLength = 20
        Me.TxtSchCode.Name = "TxtSchCode"
        Me.TxtSchCode.Size = New System.Drawing.Size(220, 21)
        Me.TxtSchCode.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(187, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(187, 18)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Search by Employee ID:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 450)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1441, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'EmpMenu
        '
        Me.EmpMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuEmpNotes, Me.MnuEmpPrintNotes, Me.MnuEmpHours, Me.MnuEmpTime, Me.MnuEmpExit})
        '
        'MnuEmpNotes
        '
        Me.MnuEmpNotes.Index = 0
        Me.MnuEmpNotes.Text = "&Notes"
        '
        'MnuEmpPrintNotes
        '
        Me.MnuEmpPrintNotes.Index = 1
        Me.MnuEmpPrintNotes.Text = "&Print Notes"
        '
        'MnuEmpHours
        '
        Me.MnuEmpHours.Index = 2
        Me.MnuEmpHours.Text = "&View Hours"
        '
        'MnuEmpTime
        '
        Me.MnuEmpTime.Index = 3
        Me.MnuEmpTime.Text = "Employee &Hours"
        '
        'MnuEmpExit
        '
        Me.MnuEmpExit.Index = 4
        Me.MnuEmpExit.Text = "E&xit"
        '
        'TBarSEmp
        '
        Me.TBarSEmp.ImageScalingSize = New System.Drawing.Size(22, 22)
        Me.TBarSEmp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBNotes, Me.TBPRINTNOTES, Me.TBHOURS, Me.TBExit})
        Me.TBarSEmp.Location = New System.Drawing.Point(0, 0)
        Me.TBarSEmp.Name = "TBarSEmp"
        Me.TBarSEmp.Size = New System.Drawing.Size(1437, 29)
        Me.TBarSEmp.TabIndex = 171
        '
        'TBNotes
        '
        Me.TBNotes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBNotes.Image = CType(resources.GetObject("TBNotes.Image"), System.Drawing.Image)
        Me.TBNotes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBNotes.Name = "TBNotes"
        Me.TBNotes.Size = New System.Drawing.Size(26, 26)
        Me.TBNotes.Text = "Notes"
        Me.TBNotes.ToolTipText = "Employee Notes"
        '
        'TBPRINTNOTES
        '
        Me.TBPRINTNOTES.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBPRINTNOTES.Image = CType(resources.GetObject("TBPRINTNOTES.Image"), System.Drawing.Image)
        Me.TBPRINTNOTES.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBPRINTNOTES.Name = "TBPRINTNOTES"
        Me.TBPRINTNOTES.Size = New System.Drawing.Size(26, 26)
        Me.TBPRINTNOTES.Text = "Print Notes"
        Me.TBPRINTNOTES.ToolTipText = "Print Notes"
        '
        'TBHOURS
        '
        Me.TBHOURS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBHOURS.Image = CType(resources.GetObject("TBHOURS.Image"), System.Drawing.Image)
        Me.TBHOURS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBHOURS.Name = "TBHOURS"
        Me.TBHOURS.Size = New System.Drawing.Size(26, 26)
        Me.TBHOURS.Text = "Hours"
        Me.TBHOURS.ToolTipText = "View Hours"
        '
        'TBExit
        '
        Me.TBExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBExit.Image = CType(resources.GetObject("TBExit.Image"), System.Drawing.Image)
        Me.TBExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBExit.Name = "TBExit"
        Me.TBExit.Size = New System.Drawing.Size(26, 26)
        Me.TBExit.Text = "Exit"
        Me.TBExit.ToolTipText = "Close and Exit Customer Screen"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 75)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1441, 2)
        Me.GroupBox1.TabIndex = 172
        Me.GroupBox1.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'FrmEmployee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1437, 503)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TBarSEmp)
        Me.Controls.Add(Me.TxtSchName)
        Me.Controls.Add(Me.BtnNotes)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DbGEmp)
        Me.Controls.Add(Me.TxtSchCode)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnDel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Menu = Me.EmpMenu
        Me.Name = "FrmEmployee"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Employees (Staff)"
        CType(Me.DbGEmp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TBarSEmp.ResumeLayout(False)
        Me.TBarSEmp.PerformLayout()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
