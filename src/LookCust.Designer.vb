Partial Class LookCust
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LookCust))
        Me.BtnSelect = New System.Windows.Forms.Button
        Me.DbgCust = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.BtnBrowse = New System.Windows.Forms.Button
        Me.TxtSchName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.BtnExit = New System.Windows.Forms.Button
        Me.BtnEdit = New System.Windows.Forms.Button
        Me.BtnAdd = New System.Windows.Forms.Button
        Me.TxtSchId = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.TdbCell = New C1.Win.C1Input.C1TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox
        Me.LblPhone = New System.Windows.Forms.Label
        Me.BtnTrucks = New System.Windows.Forms.Button
        Me.BtnDocs = New System.Windows.Forms.Button
        Me.BtnMessages = New System.Windows.Forms.Button
        CType(Me.DbgCust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbCell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnSelect
        '
        Me.BtnSelect.AccessibleDescription = ""
        Me.BtnSelect.AccessibleName = ""
        Me.BtnSelect.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSelect.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSelect.Location = New System.Drawing.Point(184, 420)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(85, 27)
        Me.BtnSelect.TabIndex = 1
        Me.BtnSelect.Text = "&Select"
        Me.BtnSelect.UseVisualStyleBackColor = False
        '
        'DbgCust
        '
        Me.DbgCust.AllowUpdate = False
        Me.DbgCust.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbgCust.Caption = "Search / Browse Customer List"
        Me.DbgCust.CaptionHeight = 17
        Me.DbgCust.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbgCust.ForeColor = System.Drawing.Color.Red
        Me.DbgCust.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbgCust.Images.Add(CType(resources.GetObject("DbgCust.Images"), System.Drawing.Image))
        Me.DbgCust.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbgCust.Location = New System.Drawing.Point(8, 84)
        Me.DbgCust.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbgCust.Name = "DbgCust"
        Me.DbgCust.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbgCust.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbgCust.PreviewInfo.ZoomFactor = 75
        Me.DbgCust.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbgCust.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbgCust.RowHeight = 18
        Me.DbgCust.RowSubDividerColor = System.Drawing.Color.White
        Me.DbgCust.Size = New System.Drawing.Size(1220, 320)
        Me.DbgCust.TabIndex = 0
        Me.DbgCust.Text = "Customer List"
        Me.DbgCust.UseCompatibleTextRendering = False
        Me.DbgCust.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbgCust.PropBag = resources.GetString("DbgCust.PropBag")
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(995, 420)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(85, 27)
        Me.BtnBrowse.TabIndex = 5
        Me.BtnBrowse.Text = "&View All"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'TxtSchName
        '
        Me.TxtSchName.Location = New System.Drawing.Point(714, 46)
        Me.TxtSchName.MaxLength = 50
        Me.TxtSchName.Name = "TxtSchName"
        Me.TxtSchName.Size = New System.Drawing.Size(345, 21)
        Me.TxtSchName.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(539, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(173, 18)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "Company Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(792, 420)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 4
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(403, 420)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(85, 27)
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
        Me.BtnAdd.Location = New System.Drawing.Point(554, 420)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(85, 27)
        Me.BtnAdd.TabIndex = 3
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'TxtSchId
        '
        Me.TxtSchId.Location = New System.Drawing.Point(714, 12)
        Me.TxtSchId.MaxLength = 20
        Me.TxtSchId.Name = "TxtSchId"
        Me.TxtSchId.Size = New System.Drawing.Size(205, 21)
        Me.TxtSchId.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(580, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 18)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Search by Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 410)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1248, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 73)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1248, 2)
        Me.GroupBox1.TabIndex = 79
        Me.GroupBox1.TabStop = False
        '
        'TdbCell
        '
        Me.TdbCell.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbCell.DisplayFormat.EmptyAsNull = False
        Me.TdbCell.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbCell.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbCell.EmptyAsNull = True
        Me.TdbCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbCell.Location = New System.Drawing.Point(294, 46)
        Me.TdbCell.Name = "TdbCell"
        Me.TdbCell.Size = New System.Drawing.Size(162, 19)
        Me.TdbCell.TabIndex = 7
        Me.TdbCell.Tag = Nothing
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(83, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(210, 18)
        Me.Label3.TabIndex = 176
        Me.Label3.Text = "Search by Celluar #:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbPhone
        '
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.EmptyAsNull = False
        Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbPhone.EmptyAsNull = True
        Me.TdbPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbPhone.Location = New System.Drawing.Point(294, 12)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(162, 19)
        Me.TdbPhone.TabIndex = 6
        Me.TdbPhone.Tag = Nothing
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPhone.Location = New System.Drawing.Point(83, 12)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(210, 18)
        Me.LblPhone.TabIndex = 175
        Me.LblPhone.Text = "Search by Telephone #:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(CType(Me, System.Windows.Forms.Form), True)
        '
        'BtnTrucks
        '
        Me.BtnTrucks.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnTrucks.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnTrucks.Location = New System.Drawing.Point(940, 9)
        Me.BtnTrucks.Name = "BtnTrucks"
        Me.BtnTrucks.Size = New System.Drawing.Size(92, 27)
        Me.BtnTrucks.TabIndex = 10
        Me.BtnTrucks.Text = "Ve&hicles"
        Me.BtnTrucks.UseVisualStyleBackColor = False
        '
        'BtnDocs
        '
        Me.BtnDocs.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDocs.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDocs.Location = New System.Drawing.Point(1040, 9)
        Me.BtnDocs.Name = "BtnDocs"
        Me.BtnDocs.Size = New System.Drawing.Size(92, 27)
        Me.BtnDocs.TabIndex = 11
        Me.BtnDocs.Text = "&Documents"
        Me.BtnDocs.UseVisualStyleBackColor = False
        '
        'BtnMessages
        '
        Me.BtnMessages.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnMessages.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnMessages.Location = New System.Drawing.Point(1140, 9)
        Me.BtnMessages.Name = "BtnMessages"
        Me.BtnMessages.Size = New System.Drawing.Size(92, 27)
        Me.BtnMessages.TabIndex = 12
        Me.BtnMessages.Text = "&Messages"
        Me.BtnMessages.UseVisualStyleBackColor = False
        '
        'LookCust
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1240, 459)
        Me.Controls.Add(Me.BtnTrucks)
        Me.Controls.Add(Me.BtnDocs)
        Me.Controls.Add(Me.BtnMessages)
        Me.Controls.Add(Me.TdbCell)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DbgCust)
        Me.Controls.Add(Me.TxtSchName)
        Me.Controls.Add(Me.BtnSelect)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtSchId)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LookCust"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search / Browse Customer Records"
        CType(Me.DbgCust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbCell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents TxtSchName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents TxtSchId As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents DbgCust As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnSelect As System.Windows.Forms.Button
    Friend WithEvents BtnTrucks As System.Windows.Forms.Button
    Friend WithEvents BtnDocs As System.Windows.Forms.Button
    Friend WithEvents BtnMessages As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TdbCell As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
End Class
