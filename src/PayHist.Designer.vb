<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PayHist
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PayHist))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.LblCompany = New System.Windows.Forms.Label()
        Me.BtnReceipt = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnView = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.DbGCash = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGCash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblCompany
        '
        Me.LblCompany.BackColor = System.Drawing.Color.LightGray
        Me.LblCompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCompany.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblCompany.Location = New System.Drawing.Point(298, 9)
        Me.LblCompany.Name = "LblCompany"
        Me.LblCompany.Size = New System.Drawing.Size(707, 22)
        Me.LblCompany.TabIndex = 82
        Me.LblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnReceipt
        '
        Me.BtnReceipt.AccessibleDescription = ""
        Me.BtnReceipt.AccessibleName = ""
        Me.BtnReceipt.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnReceipt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReceipt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnReceipt.Location = New System.Drawing.Point(442, 557)
        Me.BtnReceipt.Name = "BtnReceipt"
        Me.BtnReceipt.Size = New System.Drawing.Size(100, 28)
        Me.BtnReceipt.TabIndex = 2
        Me.BtnReceipt.Text = "&Print Detail"
        Me.BtnReceipt.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 549)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1291, 2)
        Me.GroupBox1.TabIndex = 86
        Me.GroupBox1.TabStop = False
        '
        'BtnView
        '
        Me.BtnView.AccessibleDescription = ""
        Me.BtnView.AccessibleName = ""
        Me.BtnView.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnView.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnView.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnView.Location = New System.Drawing.Point(223, 557)
        Me.BtnView.Name = "BtnView"
        Me.BtnView.Size = New System.Drawing.Size(100, 28)
        Me.BtnView.TabIndex = 1
        Me.BtnView.Text = "&View Detail"
        Me.BtnView.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(693, 557)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 28)
        Me.BtnExit.TabIndex = 3
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(969, 557)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(100, 28)
        Me.BtnBrowse.TabIndex = 4
        Me.BtnBrowse.Text = "&View All"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'DbGCash
        '
        Me.DbGCash.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGCash.Caption = "Payment (Receipts) List"
        Me.DbGCash.CaptionHeight = 21
        Me.DbGCash.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGCash.ForeColor = System.Drawing.Color.Red
        Me.DbGCash.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGCash.Images.Add(CType(resources.GetObject("DbGCash.Images"), System.Drawing.Image))
        Me.DbGCash.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGCash.Location = New System.Drawing.Point(7, 51)
        Me.DbGCash.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGCash.Name = "DbGCash"
        Me.DbGCash.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGCash.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGCash.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGCash.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGCash.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGCash.RowHeight = 18
        Me.DbGCash.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGCash.Size = New System.Drawing.Size(1274, 492)
        Me.DbGCash.TabIndex = 0
        Me.DbGCash.Text = "Payment List"
        Me.DbGCash.UseCompatibleTextRendering = False
        Me.DbGCash.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGCash.PropBag = resources.GetString("DbGCash.PropBag")
        '
        'PayHist
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1287, 594)
        Me.Controls.Add(Me.DbGCash)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnView)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnReceipt)
        Me.Controls.Add(Me.LblCompany)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PayHist"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Receipts History"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGCash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents LblCompany As System.Windows.Forms.Label
    Friend WithEvents BtnReceipt As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnView As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents DbGCash As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
