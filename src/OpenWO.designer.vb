<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OpenWO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OpenWO))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.C1DOrdDate = New C1.Win.C1Input.C1DateEdit
        Me.Label8 = New System.Windows.Forms.Label
        Me.BtnSelect = New System.Windows.Forms.Button
        Me.BtnRefresh = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.BtnPrint = New System.Windows.Forms.Button
        Me.DbGWo = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DOrdDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGWo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.C1DOrdDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1DOrdDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DOrdDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DOrdDate.Location = New System.Drawing.Point(751, 23)
        Me.C1DOrdDate.Name = "C1DOrdDate"
        Me.C1DOrdDate.NullText = " "
        Me.C1DOrdDate.Size = New System.Drawing.Size(147, 19)
        Me.C1DOrdDate.TabIndex = 0
        Me.C1DOrdDate.Tag = "ORDDATE"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(573, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(175, 18)
        Me.Label8.TabIndex = 193
        Me.Label8.Text = "From Work Order Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSelect
        '
        Me.BtnSelect.AccessibleDescription = ""
        Me.BtnSelect.AccessibleName = ""
        Me.BtnSelect.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSelect.Location = New System.Drawing.Point(286, 700)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(150, 27)
        Me.BtnSelect.TabIndex = 2
        Me.BtnSelect.Text = "&Work Order Detail"
        Me.BtnSelect.UseVisualStyleBackColor = False
        '
        'BtnRefresh
        '
        Me.BtnRefresh.AccessibleDescription = ""
        Me.BtnRefresh.AccessibleName = ""
        Me.BtnRefresh.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnRefresh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnRefresh.Location = New System.Drawing.Point(542, 700)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(150, 27)
        Me.BtnRefresh.TabIndex = 3
        Me.BtnRefresh.Text = "&Refresh List"
        Me.BtnRefresh.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(1074, 700)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(150, 27)
        Me.BtnExit.TabIndex = 5
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 59)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1580, 2)
        Me.GroupBox1.TabIndex = 192
        Me.GroupBox1.TabStop = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 692)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1580, 2)
        Me.GbHorvRule.TabIndex = 187
        Me.GbHorvRule.TabStop = False
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(798, 700)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(150, 27)
        Me.BtnPrint.TabIndex = 4
        Me.BtnPrint.Text = "&Print List"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'DbGWo
        '
        Me.DbGWo.AllowUpdate = False
        Me.DbGWo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGWo.Caption = "Open Work Order List"
        Me.DbGWo.CaptionHeight = 17
        Me.DbGWo.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGWo.ForeColor = System.Drawing.Color.Red
        Me.DbGWo.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGWo.Images.Add(CType(resources.GetObject("DbGWo.Images"), System.Drawing.Image))
        Me.DbGWo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGWo.Location = New System.Drawing.Point(6, 67)
        Me.DbGWo.MarqueeStyle = CType(3, C1.Win.C1TrueDBGrid.MarqueeEnum)
        Me.DbGWo.Name = "DbGWo"
        Me.DbGWo.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGWo.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGWo.PreviewInfo.ZoomFactor = 75
        Me.DbGWo.PrintInfo.MeasurementDevice = CType(1, C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum)
        Me.DbGWo.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGWo.RowHeight = 18
        Me.DbGWo.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGWo.Size = New System.Drawing.Size(1565, 611)
        Me.DbGWo.TabIndex = 1
        Me.DbGWo.Text = "Work Order List"
        Me.DbGWo.UseCompatibleTextRendering = False
        Me.DbGWo.VisualStyle = CType(5, C1.Win.C1TrueDBGrid.VisualStyle)
        Me.DbGWo.PropBag = resources.GetString("DbGWo.PropBag")
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'OpenWO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1576, 739)
        Me.Controls.Add(Me.DbGWo)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.C1DOrdDate)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.BtnSelect)
        Me.Controls.Add(Me.BtnRefresh)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "OpenWO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Open Work Orders"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DOrdDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGWo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents C1DOrdDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BtnSelect As System.Windows.Forms.Button
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents DbGWo As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
