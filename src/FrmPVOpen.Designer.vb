<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPVOpen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPVOpen))
        Me.BtnDetail = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.DbGOV = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGOV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnDetail
        '
        Me.BtnDetail.AccessibleDescription = ""
        Me.BtnDetail.AccessibleName = ""
        Me.BtnDetail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDetail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDetail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDetail.Location = New System.Drawing.Point(455, 380)
        Me.BtnDetail.Name = "BtnDetail"
        Me.BtnDetail.Size = New System.Drawing.Size(130, 29)
        Me.BtnDetail.TabIndex = 1
        Me.BtnDetail.Text = "&Receive Detail"
        Me.BtnDetail.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(717, 380)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(130, 29)
        Me.BtnExit.TabIndex = 2
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 372)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1384, 2)
        Me.GroupBox1.TabIndex = 211
        Me.GroupBox1.TabStop = False
        '
        'DbGOV
        '
        Me.DbGOV.AllowUpdate = False
        Me.DbGOV.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGOV.Caption = "Open Vendor Parts Invoice"
        Me.DbGOV.CaptionHeight = 17
        Me.DbGOV.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGOV.ForeColor = System.Drawing.Color.Red
        Me.DbGOV.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGOV.Images.Add(CType(resources.GetObject("DbGOV.Images"), System.Drawing.Image))
        Me.DbGOV.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGOV.Location = New System.Drawing.Point(8, 12)
        Me.DbGOV.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGOV.Name = "DbGOV"
        Me.DbGOV.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGOV.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGOV.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGOV.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGOV.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGOV.RowHeight = 18
        Me.DbGOV.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGOV.Size = New System.Drawing.Size(1358, 346)
        Me.DbGOV.TabIndex = 0
        Me.DbGOV.Text = "Parts Inventory Adjustments List"
        Me.DbGOV.UseCompatibleTextRendering = False
        Me.DbGOV.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGOV.PropBag = resources.GetString("DbGOV.PropBag")
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'FrmPVOpen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1378, 416)
        Me.Controls.Add(Me.DbGOV)
        Me.Controls.Add(Me.BtnDetail)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPVOpen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Open Vendor Parts Invoice"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGOV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnDetail As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents DbGOV As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
