<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReminder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReminder))
        Me.TxtSchName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtSchId = New System.Windows.Forms.TextBox()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.C1DFromDate = New C1.Win.C1Input.C1DateEdit()
        Me.C1DToDate = New C1.Win.C1Input.C1DateEdit()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnList = New System.Windows.Forms.Button()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnEMailAll = New System.Windows.Forms.Button()
        Me.BtnEmailOne = New System.Windows.Forms.Button()
        Me.DbGRem = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGRem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtSchName
        '
        Me.TxtSchName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSchName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtSchName.Location = New System.Drawing.Point(245, 63)
        Me.TxtSchName.MaxLength = 50
        Me.TxtSchName.Name = "TxtSchName"
        Me.TxtSchName.Size = New System.Drawing.Size(493, 21)
        Me.TxtSchName.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(121, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 21)
        Me.Label1.TabIndex = 262
        Me.Label1.Text = "Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSchId
        '
        Me.TxtSchId.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSchId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtSchId.Location = New System.Drawing.Point(245, 37)
        Me.TxtSchId.MaxLength = 20
        Me.TxtSchId.Name = "TxtSchId"
        Me.TxtSchId.Size = New System.Drawing.Size(220, 21)
        Me.TxtSchId.TabIndex = 1
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPhone.Location = New System.Drawing.Point(121, 12)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(124, 21)
        Me.LblPhone.TabIndex = 263
        Me.LblPhone.Text = "Telephone #:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbPhone
        '
        Me.TdbPhone.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TdbPhone.Location = New System.Drawing.Point(245, 12)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(148, 19)
        Me.TdbPhone.TabIndex = 0
        Me.TdbPhone.Tag = Nothing
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(121, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 21)
        Me.Label3.TabIndex = 264
        Me.Label3.Text = "Customer Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(658, 37)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(215, 18)
        Me.Label8.TabIndex = 269
        Me.Label8.Text = "To Maintenance Schedule Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(658, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(215, 18)
        Me.Label7.TabIndex = 268
        Me.Label7.Text = "From Maintenance Schedule Date:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DFromDate
        '
        Me.C1DFromDate.BackColor = System.Drawing.Color.White
        Me.C1DFromDate.Calendar.DayNameLength = 1
        Me.C1DFromDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1DFromDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DFromDate.EmptyAsNull = True
        Me.C1DFromDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DFromDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DFromDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DFromDate.Location = New System.Drawing.Point(876, 9)
        Me.C1DFromDate.Name = "C1DFromDate"
        Me.C1DFromDate.Size = New System.Drawing.Size(148, 19)
        Me.C1DFromDate.TabIndex = 3
        Me.C1DFromDate.Tag = Nothing
        '
        'C1DToDate
        '
        Me.C1DToDate.BackColor = System.Drawing.Color.White
        Me.C1DToDate.Calendar.DayNameLength = 1
        Me.C1DToDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1DToDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DToDate.EmptyAsNull = True
        Me.C1DToDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DToDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DToDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DToDate.Location = New System.Drawing.Point(876, 37)
        Me.C1DToDate.Name = "C1DToDate"
        Me.C1DToDate.Size = New System.Drawing.Size(148, 19)
        Me.C1DToDate.TabIndex = 4
        Me.C1DToDate.Tag = Nothing
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Silver
        Me.GroupBox3.Location = New System.Drawing.Point(0, 94)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1267, 2)
        Me.GroupBox3.TabIndex = 271
        Me.GroupBox3.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Silver
        Me.GroupBox1.Location = New System.Drawing.Point(-1, 607)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1267, 2)
        Me.GroupBox1.TabIndex = 273
        Me.GroupBox1.TabStop = False
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(91, 615)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(122, 27)
        Me.BtnEdit.TabIndex = 7
        Me.BtnEdit.Text = "&Edit / View Detail"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'BtnList
        '
        Me.BtnList.AccessibleDescription = ""
        Me.BtnList.AccessibleName = ""
        Me.BtnList.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnList.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnList.Location = New System.Drawing.Point(260, 615)
        Me.BtnList.Name = "BtnList"
        Me.BtnList.Size = New System.Drawing.Size(122, 27)
        Me.BtnList.TabIndex = 8
        Me.BtnList.Text = "&List"
        Me.BtnList.UseVisualStyleBackColor = False
        '
        'BtnSearch
        '
        Me.BtnSearch.AccessibleDescription = ""
        Me.BtnSearch.AccessibleName = ""
        Me.BtnSearch.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSearch.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSearch.Location = New System.Drawing.Point(1064, 12)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(95, 27)
        Me.BtnSearch.TabIndex = 5
        Me.BtnSearch.Text = "&Search"
        Me.BtnSearch.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(1023, 615)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(122, 27)
        Me.BtnExit.TabIndex = 12
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnDelete
        '
        Me.BtnDelete.AccessibleDescription = ""
        Me.BtnDelete.AccessibleName = ""
        Me.BtnDelete.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDelete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDelete.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDelete.Location = New System.Drawing.Point(448, 615)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(122, 27)
        Me.BtnDelete.TabIndex = 9
        Me.BtnDelete.Text = "&Delete"
        Me.BtnDelete.UseVisualStyleBackColor = False
        '
        'BtnEMailAll
        '
        Me.BtnEMailAll.AccessibleDescription = ""
        Me.BtnEMailAll.AccessibleName = ""
        Me.BtnEMailAll.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEMailAll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEMailAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEMailAll.Location = New System.Drawing.Point(826, 615)
        Me.BtnEMailAll.Name = "BtnEMailAll"
        Me.BtnEMailAll.Size = New System.Drawing.Size(122, 27)
        Me.BtnEMailAll.TabIndex = 11
        Me.BtnEMailAll.Text = "E-&Mail to ALL"
        Me.BtnEMailAll.UseVisualStyleBackColor = False
        '
        'BtnEmailOne
        '
        Me.BtnEmailOne.AccessibleDescription = ""
        Me.BtnEmailOne.AccessibleName = ""
        Me.BtnEmailOne.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEmailOne.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEmailOne.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEmailOne.Location = New System.Drawing.Point(647, 615)
        Me.BtnEmailOne.Name = "BtnEmailOne"
        Me.BtnEmailOne.Size = New System.Drawing.Size(122, 27)
        Me.BtnEmailOne.TabIndex = 10
        Me.BtnEmailOne.Text = "E-Mail &Highlighted"
        Me.BtnEmailOne.UseVisualStyleBackColor = False
        '
        'DbGRem
        '
        Me.DbGRem.AllowUpdate = False
        Me.DbGRem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGRem.Caption = "Service Reminders"
        Me.DbGRem.CaptionHeight = 17
        Me.DbGRem.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGRem.ForeColor = System.Drawing.Color.Red
        Me.DbGRem.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGRem.Images.Add(CType(resources.GetObject("DbGRem.Images"), System.Drawing.Image))
        Me.DbGRem.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGRem.Location = New System.Drawing.Point(2, 103)
        Me.DbGRem.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGRem.Name = "DbGRem"
        Me.DbGRem.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGRem.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGRem.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGRem.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGRem.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGRem.RowHeight = 15
        Me.DbGRem.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGRem.Size = New System.Drawing.Size(1256, 498)
        Me.DbGRem.TabIndex = 6
        Me.DbGRem.Text = "Service Reminders"
        Me.DbGRem.UseCompatibleTextRendering = False
        Me.DbGRem.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGRem.PropBag = resources.GetString("DbGRem.PropBag")
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'FrmReminder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1263, 656)
        Me.Controls.Add(Me.DbGRem)
        Me.Controls.Add(Me.BtnEmailOne)
        Me.Controls.Add(Me.BtnEMailAll)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnSearch)
        Me.Controls.Add(Me.BtnList)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.C1DFromDate)
        Me.Controls.Add(Me.C1DToDate)
        Me.Controls.Add(Me.TxtSchName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtSchId)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmReminder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Service Reminders"
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGRem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TxtSchName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtSchId As System.Windows.Forms.TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents C1DFromDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents C1DToDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnList As System.Windows.Forms.Button
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnEMailAll As System.Windows.Forms.Button
    Friend WithEvents BtnEmailOne As System.Windows.Forms.Button
    Friend WithEvents DbGRem As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
End Class
