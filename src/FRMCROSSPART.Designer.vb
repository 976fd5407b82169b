<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCrossPart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCrossPart))
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblPart = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.DbGPart = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.DBGCrossRef = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnRemove = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGPart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DBGCrossRef, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 351)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1395, 2)
        Me.GbHorvRule.TabIndex = 77
        Me.GbHorvRule.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 403)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1395, 2)
        Me.GroupBox1.TabIndex = 78
        Me.GroupBox1.TabStop = False
        '
        'LblPart
        '
        Me.LblPart.BackColor = System.Drawing.Color.LightGray
        Me.LblPart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPart.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LblPart.Location = New System.Drawing.Point(121, 9)
        Me.LblPart.Name = "LblPart"
        Me.LblPart.Size = New System.Drawing.Size(1165, 38)
        Me.LblPart.TabIndex = 79
        Me.LblPart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(1095, 359)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 30)
        Me.BtnExit.TabIndex = 3
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(1122, 543)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(100, 28)
        Me.BtnSave.TabIndex = 5
        Me.BtnSave.Text = "&Save List"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'DbGPart
        '
        Me.DbGPart.AllowUpdate = False
        Me.DbGPart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPart.Caption = "Parts Inventory List"
        Me.DbGPart.CaptionHeight = 17
        Me.DbGPart.CausesValidation = False
        Me.DbGPart.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPart.ForeColor = System.Drawing.Color.Red
        Me.DbGPart.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPart.Images.Add(CType(resources.GetObject("DbGPart.Images"), System.Drawing.Image))
        Me.DbGPart.Location = New System.Drawing.Point(14, 50)
        Me.DbGPart.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGPart.Name = "DbGPart"
        Me.DbGPart.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPart.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPart.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGPart.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGPart.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPart.RowHeight = 18
        Me.DbGPart.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPart.Size = New System.Drawing.Size(1369, 295)
        Me.DbGPart.TabIndex = 0
        Me.DbGPart.Text = "Parts Inventory List"
        Me.DbGPart.UseCompatibleTextRendering = False
        Me.DbGPart.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGPart.PropBag = resources.GetString("DbGPart.PropBag")
        '
        'DBGCrossRef
        '
        Me.DBGCrossRef.AllowUpdate = False
        Me.DBGCrossRef.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DBGCrossRef.Caption = "Cross Reference List"
        Me.DBGCrossRef.CaptionHeight = 17
        Me.DBGCrossRef.Cursor = System.Windows.Forms.Cursors.Default
        Me.DBGCrossRef.ForeColor = System.Drawing.Color.Red
        Me.DBGCrossRef.GroupByCaption = "Drag a column header here to group by that column"
        Me.DBGCrossRef.Images.Add(CType(resources.GetObject("DBGCrossRef.Images"), System.Drawing.Image))
        Me.DBGCrossRef.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DBGCrossRef.Location = New System.Drawing.Point(61, 423)
        Me.DBGCrossRef.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DBGCrossRef.Name = "DBGCrossRef"
        Me.DBGCrossRef.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DBGCrossRef.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DBGCrossRef.PreviewInfo.ZoomFactor = 75.0R
        Me.DBGCrossRef.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DBGCrossRef.PrintInfo.MeasurementPrinterName = Nothing
        Me.DBGCrossRef.RowHeight = 18
        Me.DBGCrossRef.RowSubDividerColor = System.Drawing.Color.White
        Me.DBGCrossRef.Size = New System.Drawing.Size(994, 259)
        Me.DBGCrossRef.TabIndex = 4
        Me.DBGCrossRef.Text = "Text To Drivers List"
        Me.DBGCrossRef.UseCompatibleTextRendering = False
        Me.DBGCrossRef.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DBGCrossRef.PropBag = resources.GetString("DBGCrossRef.PropBag")
        '
        'BtnRemove
        '
        Me.BtnRemove.AccessibleDescription = ""
        Me.BtnRemove.AccessibleName = ""
        Me.BtnRemove.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnRemove.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnRemove.Image = CType(resources.GetObject("BtnRemove.Image"), System.Drawing.Image)
        Me.BtnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnRemove.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnRemove.Location = New System.Drawing.Point(651, 359)
        Me.BtnRemove.Name = "BtnRemove"
        Me.BtnRemove.Size = New System.Drawing.Size(290, 30)
        Me.BtnRemove.TabIndex = 2
        Me.BtnRemove.Text = "&Remove From Cross Reference List"
        Me.BtnRemove.UseVisualStyleBackColor = False
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAdd.Image = CType(resources.GetObject("BtnAdd.Image"), System.Drawing.Image)
        Me.BtnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(202, 359)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(290, 30)
        Me.BtnAdd.TabIndex = 1
        Me.BtnAdd.Text = "&Add To Cross Reference List"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'FrmCrossPart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1391, 688)
        Me.Controls.Add(Me.BtnRemove)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.DBGCrossRef)
        Me.Controls.Add(Me.DbGPart)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.LblPart)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCrossPart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cross Reference Parts Inventory Item "
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGPart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DBGCrossRef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblPart As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents DbGPart As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents DBGCrossRef As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnRemove As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
End Class
