Imports C1.Win.C1TrueDBGrid
Imports C1.Win.C1Input
Imports C1.Win.C1Sizer
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EstSch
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
    Friend WithEvents TxtSchName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents LblPhone As System.Windows.Forms.Label

    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight

    Friend WithEvents C1NSchEst As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents DbGEst As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnSelect As System.Windows.Forms.Button
    Friend WithEvents TxtSchId As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EstSch))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TxtSchName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox
        Me.LblPhone = New System.Windows.Forms.Label
        Me.C1NSchEst = New C1.Win.C1Input.C1NumericEdit
        Me.DbGEst = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.BtnBrowse = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.BtnExit = New System.Windows.Forms.Button
        Me.BtnSelect = New System.Windows.Forms.Button
        Me.TxtSchId = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSchEst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGEst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 103)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1422, 2)
        Me.GroupBox1.TabIndex = 173
        Me.GroupBox1.TabStop = False
        '
        'TxtSchName
        '
        Me.TxtSchName.Location = New System.Drawing.Point(450, 71)
        Me.TxtSchName.MaxLength = 50
        Me.TxtSchName.Name = "TxtSchName"
        Me.TxtSchName.Size = New System.Drawing.Size(476, 20)
        Me.TxtSchName.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(226, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(224, 18)
        Me.Label3.TabIndex = 172
        Me.Label3.Text = "Search by Customer Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TdbPhone
        '
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbPhone.Location = New System.Drawing.Point(970, 24)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(144, 19)
        Me.TdbPhone.TabIndex = 1
        Me.TdbPhone.Tag = Nothing
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPhone.Location = New System.Drawing.Point(790, 24)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(178, 18)
        Me.LblPhone.TabIndex = 170
        Me.LblPhone.Text = "Search by Telephone #:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NSchEst
        '
        Me.C1NSchEst.DataType = GetType(Long)
        Me.C1NSchEst.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NSchEst.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NSchEst.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSchEst.Location = New System.Drawing.Point(450, 24)
        Me.C1NSchEst.Name = "C1NSchEst"
        Me.C1NSchEst.Size = New System.Drawing.Size(141, 19)
        Me.C1NSchEst.TabIndex = 0
        Me.C1NSchEst.Tag = Nothing
        Me.C1NSchEst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DbGEst
        '
        Me.DbGEst.AllowUpdate = False
        Me.DbGEst.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGEst.Caption = "Estimates List"
        Me.DbGEst.CaptionHeight = 17
        Me.DbGEst.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGEst.ForeColor = System.Drawing.Color.Red
        Me.DbGEst.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGEst.Images.Add(CType(resources.GetObject("DbGEst.Images"), System.Drawing.Image))
        Me.DbGEst.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGEst.Location = New System.Drawing.Point(12, 119)
        Me.DbGEst.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGEst.Name = "DbGEst"
        Me.DbGEst.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGEst.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGEst.PreviewInfo.ZoomFactor = 75
        Me.DbGEst.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGEst.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGEst.RowHeight = 18
        Me.DbGEst.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGEst.Size = New System.Drawing.Size(1401, 370)
        Me.DbGEst.TabIndex = 4
        Me.DbGEst.Text = "Estimates List"
        Me.DbGEst.UseCompatibleTextRendering = False
        Me.DbGEst.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGEst.PropBag = resources.GetString("DbGEst.PropBag")
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(828, 507)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(85, 27)
        Me.BtnBrowse.TabIndex = 7
        Me.BtnBrowse.Text = "&View All"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(226, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(224, 18)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "Estimate Number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(610, 507)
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
        Me.BtnSelect.Location = New System.Drawing.Point(404, 507)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(85, 27)
        Me.BtnSelect.TabIndex = 5
        Me.BtnSelect.Text = "&Select"
        Me.BtnSelect.UseVisualStyleBackColor = False
        '
        'TxtSchId
        '
        Me.TxtSchId.Location = New System.Drawing.Point(450, 47)
        Me.TxtSchId.MaxLength = 20
        Me.TxtSchId.Name = "TxtSchId"
        Me.TxtSchId.Size = New System.Drawing.Size(214, 20)
        Me.TxtSchId.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(226, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(224, 18)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Search by Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 499)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1422, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'EstSch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1418, 546)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtSchName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.BtnSelect)
        Me.Controls.Add(Me.C1NSchEst)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.DbGEst)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtSchId)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EstSch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Estimate Record"
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSchEst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGEst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
