<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LookURSP
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents BtnSelect As System.Windows.Forms.Button
    Friend WithEvents DbgInvSch As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LookURSP))
        Me.BtnSelect = New System.Windows.Forms.Button
        Me.DbgInvSch = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.BtnBrowse = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.DbgInvSch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnSelect
        '
        Me.BtnSelect.AccessibleDescription = ""
        Me.BtnSelect.AccessibleName = ""
        Me.BtnSelect.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSelect.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSelect.Location = New System.Drawing.Point(366, 366)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(85, 27)
        Me.BtnSelect.TabIndex = 1
        Me.BtnSelect.Text = "&Select"
        Me.BtnSelect.UseVisualStyleBackColor = False
        '
        'DbgInvSch
        '
        Me.DbgInvSch.AllowUpdate = False
        Me.DbgInvSch.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbgInvSch.Caption = "Invoice List by Unit Number"
        Me.DbgInvSch.CaptionHeight = 17
        Me.DbgInvSch.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbgInvSch.ForeColor = System.Drawing.Color.Red
        Me.DbgInvSch.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbgInvSch.Images.Add(CType(resources.GetObject("DbgInvSch.Images"), System.Drawing.Image))
        Me.DbgInvSch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbgInvSch.Location = New System.Drawing.Point(4, 12)
        Me.DbgInvSch.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbgInvSch.Name = "DbgInvSch"
        Me.DbgInvSch.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbgInvSch.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbgInvSch.PreviewInfo.ZoomFactor = 75
        Me.DbgInvSch.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbgInvSch.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbgInvSch.RowHeight = 18
        Me.DbgInvSch.RowSubDividerColor = System.Drawing.Color.White
        Me.DbgInvSch.Size = New System.Drawing.Size(1334, 340)
        Me.DbgInvSch.TabIndex = 0
        Me.DbgInvSch.Text = "Invoice List by Unit Number"
        Me.DbgInvSch.UseCompatibleTextRendering = False
        Me.DbgInvSch.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbgInvSch.PropBag = resources.GetString("DbgInvSch.PropBag")
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(858, 366)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(85, 27)
        Me.BtnBrowse.TabIndex = 3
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
        Me.BtnExit.Location = New System.Drawing.Point(581, 366)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 2
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 358)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1352, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'LookURSP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1350, 404)
        Me.Controls.Add(Me.DbgInvSch)
        Me.Controls.Add(Me.BtnSelect)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.BtnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LookURSP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search / Browse by Unit #"
        CType(Me.DbgInvSch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
