<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LookPo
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

    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnSelect As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents DbGLkPo As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LookPo))
        Me.DbGLkPo = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnSelect = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.DbGLkPo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DbGLkPo
        '
        Me.DbGLkPo.AllowUpdate = False
        Me.DbGLkPo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGLkPo.Caption = "Parts Purchase Orders"
        Me.DbGLkPo.CaptionHeight = 17
        Me.DbGLkPo.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGLkPo.ForeColor = System.Drawing.Color.Red
        Me.DbGLkPo.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGLkPo.Images.Add(CType(resources.GetObject("DbGLkPo.Images"), System.Drawing.Image))
        Me.DbGLkPo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGLkPo.Location = New System.Drawing.Point(0, 12)
        Me.DbGLkPo.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGLkPo.Name = "DbGLkPo"
        Me.DbGLkPo.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGLkPo.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGLkPo.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGLkPo.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGLkPo.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGLkPo.RowHeight = 18
        Me.DbGLkPo.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGLkPo.Size = New System.Drawing.Size(1111, 364)
        Me.DbGLkPo.TabIndex = 0
        Me.DbGLkPo.Text = "Parts Purchase Orders"
        Me.DbGLkPo.UseCompatibleTextRendering = False
        Me.DbGLkPo.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGLkPo.PropBag = resources.GetString("DbGLkPo.PropBag")
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(610, 391)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 2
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
        Me.BtnSelect.Location = New System.Drawing.Point(416, 391)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(85, 27)
        Me.BtnSelect.TabIndex = 1
        Me.BtnSelect.Text = "&Select"
        Me.BtnSelect.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 382)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1124, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'LookPo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1120, 430)
        Me.Controls.Add(Me.DbGLkPo)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnSelect)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LookPo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search / Browse Parts Purchase Orders"
        CType(Me.DbGLkPo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
End Class
