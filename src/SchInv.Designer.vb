<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SchInv
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnSelect As System.Windows.Forms.Button
    Friend WithEvents TxtSchId As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents C1NSchInv As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents DbGInv As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TxtSchName As TextBox
    Friend WithEvents LblCell As Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SchInv))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtSchName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.C1NSchInv = New C1.Win.C1Input.C1NumericEdit()
        Me.DbGInv = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnSelect = New System.Windows.Forms.Button()
        Me.TxtSchId = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.LblCell = New System.Windows.Forms.Label()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSchInv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGInv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Silver
        Me.GroupBox1.Location = New System.Drawing.Point(0, 100)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1438, 2)
        Me.GroupBox1.TabIndex = 173
        Me.GroupBox1.TabStop = False
        '
        'TxtSchName
        '
        Me.TxtSchName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSchName.Location = New System.Drawing.Point(274, 72)
        Me.TxtSchName.MaxLength = 50
        Me.TxtSchName.Name = "TxtSchName"
        Me.TxtSchName.Size = New System.Drawing.Size(480, 21)
        Me.TxtSchName.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(89, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(184, 18)
        Me.Label3.TabIndex = 172
        Me.Label3.Text = "Search by Customer Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbPhone
        '
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.EmptyAsNull = False
        Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbPhone.EmptyAsNull = True
        Me.TdbPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbPhone.Location = New System.Drawing.Point(642, 24)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(145, 19)
        Me.TdbPhone.TabIndex = 1
        Me.TdbPhone.Tag = Nothing
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhone.Location = New System.Drawing.Point(459, 24)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(180, 18)
        Me.LblPhone.TabIndex = 170
        Me.LblPhone.Text = "Search by Telephone #:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NSchInv
        '
        Me.C1NSchInv.DataType = GetType(Long)
        Me.C1NSchInv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NSchInv.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NSchInv.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSchInv.Location = New System.Drawing.Point(274, 24)
        Me.C1NSchInv.Name = "C1NSchInv"
        Me.C1NSchInv.Size = New System.Drawing.Size(142, 19)
        Me.C1NSchInv.TabIndex = 0
        Me.C1NSchInv.Tag = Nothing
        Me.C1NSchInv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DbGInv
        '
        Me.DbGInv.AllowUpdate = False
        Me.DbGInv.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGInv.Caption = "Invoice List"
        Me.DbGInv.CaptionHeight = 17
        Me.DbGInv.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGInv.ForeColor = System.Drawing.Color.Red
        Me.DbGInv.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGInv.Images.Add(CType(resources.GetObject("DbGInv.Images"), System.Drawing.Image))
        Me.DbGInv.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGInv.Location = New System.Drawing.Point(11, 111)
        Me.DbGInv.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGInv.Name = "DbGInv"
        Me.DbGInv.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGInv.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGInv.PreviewInfo.ZoomFactor = 75
        Me.DbGInv.PrintInfo.MeasurementDevice = CType(1, C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum)
        Me.DbGInv.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGInv.RowHeight = 18
        Me.DbGInv.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGInv.Size = New System.Drawing.Size(1414, 550)
        Me.DbGInv.TabIndex = 4
        Me.DbGInv.Text = "Invoice List"
        Me.DbGInv.UseCompatibleTextRendering = False
        Me.DbGInv.VisualStyle = CType(5, C1.Win.C1TrueDBGrid.VisualStyle)
        Me.DbGInv.PropBag = resources.GetString("DbGInv.PropBag")
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(893, 675)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(100, 27)
        Me.BtnBrowse.TabIndex = 5
        Me.BtnBrowse.Text = "&View All"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(89, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(184, 18)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "Invoice Number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(642, 675)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 27)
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
        Me.BtnSelect.Location = New System.Drawing.Point(411, 675)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(100, 27)
        Me.BtnSelect.TabIndex = 5
        Me.BtnSelect.Text = "&Select"
        Me.BtnSelect.UseVisualStyleBackColor = False
        '
        'TxtSchId
        '
        Me.TxtSchId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSchId.Location = New System.Drawing.Point(274, 47)
        Me.TxtSchId.MaxLength = 20
        Me.TxtSchId.Name = "TxtSchId"
        Me.TxtSchId.Size = New System.Drawing.Size(216, 21)
        Me.TxtSchId.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(89, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(184, 18)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Search by Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 667)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1438, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'LblCell
        '
        Me.LblCell.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCell.Location = New System.Drawing.Point(1049, 17)
        Me.LblCell.Name = "LblCell"
        Me.LblCell.Size = New System.Drawing.Size(336, 74)
        Me.LblCell.TabIndex = 174
        Me.LblCell.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'SchInv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1434, 714)
        Me.Controls.Add(Me.LblCell)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtSchName)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.BtnSelect)
        Me.Controls.Add(Me.C1NSchInv)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.DbGInv)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtSchId)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SchInv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Invoice"
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSchInv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGInv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
