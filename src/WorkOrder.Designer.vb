<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WorkOrder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents C1DOrdDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BtnPrintList As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtSchName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents TxtSchId As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSelect As System.Windows.Forms.Button
    Friend WithEvents C1NSchWO As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents DbGWo As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ChkInvoiced As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WorkOrder))
        Me.ChkInvoiced = New System.Windows.Forms.CheckBox()
        Me.BtnSelect = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtSchName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.C1NSchWO = New C1.Win.C1Input.C1NumericEdit()
        Me.DbGWo = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.TxtSchId = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.C1DOrdDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnPrintList = New System.Windows.Forms.Button()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSchWO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGWo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DOrdDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkInvoiced
        '
        Me.ChkInvoiced.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkInvoiced.Location = New System.Drawing.Point(560, 9)
        Me.ChkInvoiced.Name = "ChkInvoiced"
        Me.ChkInvoiced.Size = New System.Drawing.Size(256, 22)
        Me.ChkInvoiced.TabIndex = 0
        Me.ChkInvoiced.Text = "Include Invoiced Work Orders"
        '
        'BtnSelect
        '
        Me.BtnSelect.AccessibleDescription = ""
        Me.BtnSelect.AccessibleName = ""
        Me.BtnSelect.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSelect.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSelect.Location = New System.Drawing.Point(311, 617)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(100, 27)
        Me.BtnSelect.TabIndex = 7
        Me.BtnSelect.Text = "&Select"
        Me.BtnSelect.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 159)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1535, 2)
        Me.GroupBox1.TabIndex = 173
        Me.GroupBox1.TabStop = False
        '
        'TxtSchName
        '
        Me.TxtSchName.Location = New System.Drawing.Point(560, 121)
        Me.TxtSchName.MaxLength = 50
        Me.TxtSchName.Name = "TxtSchName"
        Me.TxtSchName.Size = New System.Drawing.Size(515, 20)
        Me.TxtSchName.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(367, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(192, 18)
        Me.Label3.TabIndex = 172
        Me.Label3.Text = "Search by Customer Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbPhone
        '
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.EmptyAsNull = False
        Me.TdbPhone.DisplayFormat.FormatType = CType(2, C1.Win.C1Input.FormatTypeEnum)
        Me.TdbPhone.DisplayFormat.Inherit = CType(0, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.TdbPhone.EmptyAsNull = True
        Me.TdbPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbPhone.Location = New System.Drawing.Point(954, 70)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(148, 19)
        Me.TdbPhone.TabIndex = 3
        Me.TdbPhone.Tag = Nothing
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPhone.Location = New System.Drawing.Point(758, 70)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(193, 18)
        Me.LblPhone.TabIndex = 170
        Me.LblPhone.Text = "Search by Telephone #:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NSchWO
        '
        Me.C1NSchWO.DataType = GetType(Long)
        Me.C1NSchWO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NSchWO.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NSchWO.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSchWO.Location = New System.Drawing.Point(560, 70)
        Me.C1NSchWO.Name = "C1NSchWO"
        Me.C1NSchWO.Size = New System.Drawing.Size(147, 19)
        Me.C1NSchWO.TabIndex = 2
        Me.C1NSchWO.Tag = Nothing
        Me.C1NSchWO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NSchWO.Value = CType(0, Long)
        '
        'DbGWo
        '
        Me.DbGWo.AllowUpdate = False
        Me.DbGWo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGWo.Caption = "Work Order List"
        Me.DbGWo.CaptionHeight = 17
        Me.DbGWo.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGWo.ForeColor = System.Drawing.Color.Red
        Me.DbGWo.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGWo.Images.Add(CType(resources.GetObject("DbGWo.Images"), System.Drawing.Image))
        Me.DbGWo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGWo.Location = New System.Drawing.Point(2, 168)
        Me.DbGWo.MarqueeStyle = CType(3, C1.Win.C1TrueDBGrid.MarqueeEnum)
        Me.DbGWo.Name = "DbGWo"
        Me.DbGWo.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGWo.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGWo.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGWo.PrintInfo.MeasurementDevice = CType(1, C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum)
        Me.DbGWo.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGWo.RowHeight = 18
        Me.DbGWo.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGWo.Size = New System.Drawing.Size(1526, 435)
        Me.DbGWo.TabIndex = 6
        Me.DbGWo.Text = "Work Order List"
        Me.DbGWo.UseCompatibleTextRendering = False
        Me.DbGWo.VisualStyle = CType(5, C1.Win.C1TrueDBGrid.VisualStyle)
        Me.DbGWo.PropBag = resources.GetString("DbGWo.PropBag")
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(851, 617)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(100, 27)
        Me.BtnBrowse.TabIndex = 9
        Me.BtnBrowse.Text = "&View All"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(367, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(192, 18)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "Work Order Number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(561, 617)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 27)
        Me.BtnExit.TabIndex = 8
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'TxtSchId
        '
        Me.TxtSchId.Location = New System.Drawing.Point(560, 94)
        Me.TxtSchId.MaxLength = 20
        Me.TxtSchId.Name = "TxtSchId"
        Me.TxtSchId.Size = New System.Drawing.Size(232, 20)
        Me.TxtSchId.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(367, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 18)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Search by Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 609)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1535, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'C1DOrdDate
        '
        Me.C1DOrdDate.BackColor = System.Drawing.Color.White
        Me.C1DOrdDate.Calendar.DayNameLength = 1
        Me.C1DOrdDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DOrdDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DOrdDate.EditFormat.Inherit = CType(214, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.C1DOrdDate.EditFormat.NullText = " "
        Me.C1DOrdDate.EmptyAsNull = True
        Me.C1DOrdDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DOrdDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DOrdDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DOrdDate.Location = New System.Drawing.Point(560, 37)
        Me.C1DOrdDate.Name = "C1DOrdDate"
        Me.C1DOrdDate.NullText = " "
        Me.C1DOrdDate.Size = New System.Drawing.Size(147, 19)
        Me.C1DOrdDate.TabIndex = 1
        Me.C1DOrdDate.Tag = "ORDDATE"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(384, 37)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(175, 18)
        Me.Label8.TabIndex = 175
        Me.Label8.Text = "From Work Order Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1535, 2)
        Me.GroupBox2.TabIndex = 176
        Me.GroupBox2.TabStop = False
        '
        'BtnPrintList
        '
        Me.BtnPrintList.AccessibleDescription = ""
        Me.BtnPrintList.AccessibleName = ""
        Me.BtnPrintList.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrintList.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrintList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrintList.Location = New System.Drawing.Point(1055, 617)
        Me.BtnPrintList.Name = "BtnPrintList"
        Me.BtnPrintList.Size = New System.Drawing.Size(100, 27)
        Me.BtnPrintList.TabIndex = 10
        Me.BtnPrintList.Text = "&Print List"
        Me.BtnPrintList.UseVisualStyleBackColor = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'WorkOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1531, 653)
        Me.Controls.Add(Me.BtnPrintList)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.C1DOrdDate)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ChkInvoiced)
        Me.Controls.Add(Me.BtnSelect)
        Me.Controls.Add(Me.C1NSchWO)
        Me.Controls.Add(Me.DbGWo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.TxtSchId)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.TxtSchName)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WorkOrder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Work Order"
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSchWO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGWo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DOrdDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
