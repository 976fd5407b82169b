<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRetPart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRetPart))
        Me.BtnDetail = New System.Windows.Forms.Button()
        Me.LblVendor = New System.Windows.Forms.Label()
        Me.C1NSchRetNum = New C1.Win.C1Input.C1NumericEdit()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSchVendor = New System.Windows.Forms.TextBox()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.C1DRetDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DbGPartRet = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        CType(Me.C1NSchRetNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DRetDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGPartRet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnDetail
        '
        Me.BtnDetail.AccessibleDescription = ""
        Me.BtnDetail.AccessibleName = ""
        Me.BtnDetail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDetail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDetail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDetail.Location = New System.Drawing.Point(1127, 259)
        Me.BtnDetail.Name = "BtnDetail"
        Me.BtnDetail.Size = New System.Drawing.Size(140, 27)
        Me.BtnDetail.TabIndex = 6
        Me.BtnDetail.Text = "Returns &Detail"
        Me.BtnDetail.UseVisualStyleBackColor = False
        '
        'LblVendor
        '
        Me.LblVendor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblVendor.Location = New System.Drawing.Point(636, 38)
        Me.LblVendor.Name = "LblVendor"
        Me.LblVendor.Size = New System.Drawing.Size(460, 21)
        Me.LblVendor.TabIndex = 194
        Me.LblVendor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'C1NSchRetNum
        '
        Me.C1NSchRetNum.DataType = GetType(Long)
        Me.C1NSchRetNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NSchRetNum.FormatType = C1.Win.C1Input.FormatTypeEnum.[Integer]
        Me.C1NSchRetNum.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSchRetNum.Location = New System.Drawing.Point(414, 66)
        Me.C1NSchRetNum.Name = "C1NSchRetNum"
        Me.C1NSchRetNum.Size = New System.Drawing.Size(155, 19)
        Me.C1NSchRetNum.TabIndex = 2
        Me.C1NSchRetNum.Tag = Nothing
        Me.C1NSchRetNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NSchRetNum.Value = CType(0, Long)
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(1127, 313)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(140, 27)
        Me.BtnPrint.TabIndex = 7
        Me.BtnPrint.Text = "&Print Return"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(230, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 18)
        Me.Label2.TabIndex = 193
        Me.Label2.Text = "Parts Return Number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSchVendor
        '
        Me.TxtSchVendor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSchVendor.Location = New System.Drawing.Point(414, 39)
        Me.TxtSchVendor.MaxLength = 20
        Me.TxtSchVendor.Name = "TxtSchVendor"
        Me.TxtSchVendor.Size = New System.Drawing.Size(216, 21)
        Me.TxtSchVendor.TabIndex = 1
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Black
        Me.GbHorvRule.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GbHorvRule.Location = New System.Drawing.Point(1115, 102)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(2, 490)
        Me.GbHorvRule.TabIndex = 191
        Me.GbHorvRule.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(230, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 18)
        Me.Label1.TabIndex = 192
        Me.Label1.Text = "Search  by  Vendor  Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(1127, 445)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(140, 27)
        Me.BtnExit.TabIndex = 9
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(1127, 497)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(140, 27)
        Me.BtnBrowse.TabIndex = 10
        Me.BtnBrowse.Text = "&View All"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(1127, 126)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(140, 27)
        Me.BtnAdd.TabIndex = 4
        Me.BtnAdd.Text = "&Add New Returns #"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'C1DRetDate
        '
        Me.C1DRetDate.BackColor = System.Drawing.Color.White
        Me.C1DRetDate.Calendar.DayNameLength = 1
        Me.C1DRetDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DRetDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DRetDate.EmptyAsNull = True
        Me.C1DRetDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DRetDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DRetDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DRetDate.Location = New System.Drawing.Point(414, 12)
        Me.C1DRetDate.Name = "C1DRetDate"
        Me.C1DRetDate.Size = New System.Drawing.Size(141, 19)
        Me.C1DRetDate.TabIndex = 0
        Me.C1DRetDate.Tag = Nothing
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(230, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 18)
        Me.Label3.TabIndex = 196
        Me.Label3.Text = "From Return Date:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 102)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1278, 2)
        Me.GroupBox1.TabIndex = 197
        Me.GroupBox1.TabStop = False
        '
        'BtnClose
        '
        Me.BtnClose.AccessibleDescription = ""
        Me.BtnClose.AccessibleName = ""
        Me.BtnClose.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnClose.Location = New System.Drawing.Point(1127, 374)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(140, 27)
        Me.BtnClose.TabIndex = 8
        Me.BtnClose.Text = "&Close Return #"
        Me.BtnClose.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(1127, 177)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(140, 27)
        Me.BtnEdit.TabIndex = 5
        Me.BtnEdit.Text = "&Edit Return"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(1115, 222)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(164, 2)
        Me.GroupBox2.TabIndex = 198
        Me.GroupBox2.TabStop = False
        '
        'DbGPartRet
        '
        Me.DbGPartRet.AllowUpdate = False
        Me.DbGPartRet.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPartRet.Caption = "Parts Returns List"
        Me.DbGPartRet.CaptionHeight = 17
        Me.DbGPartRet.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPartRet.ForeColor = System.Drawing.Color.Red
        Me.DbGPartRet.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPartRet.Images.Add(CType(resources.GetObject("DbGPartRet.Images"), System.Drawing.Image))
        Me.DbGPartRet.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGPartRet.Location = New System.Drawing.Point(9, 112)
        Me.DbGPartRet.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGPartRet.Name = "DbGPartRet"
        Me.DbGPartRet.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPartRet.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPartRet.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGPartRet.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGPartRet.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPartRet.RowHeight = 18
        Me.DbGPartRet.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPartRet.Size = New System.Drawing.Size(1085, 468)
        Me.DbGPartRet.TabIndex = 3
        Me.DbGPartRet.Text = "Purchase Order  (PO) List"
        Me.DbGPartRet.UseCompatibleTextRendering = False
        Me.DbGPartRet.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGPartRet.PropBag = resources.GetString("DbGPartRet.PropBag")
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'FrmRetPart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1276, 592)
        Me.Controls.Add(Me.DbGPartRet)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.C1DRetDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnDetail)
        Me.Controls.Add(Me.LblVendor)
        Me.Controls.Add(Me.C1NSchRetNum)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtSchVendor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.BtnAdd)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "FrmRetPart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parts Returns"
        CType(Me.C1NSchRetNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DRetDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGPartRet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnDetail As System.Windows.Forms.Button
    Friend WithEvents LblVendor As System.Windows.Forms.Label
    Friend WithEvents C1NSchRetNum As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtSchVendor As System.Windows.Forms.TextBox
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents C1DRetDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DbGPartRet As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
