<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInAdj
   Inherits System.Windows.Forms.Form

   'Form overrides dispose to clean up the component list.
   <System.Diagnostics.DebuggerNonUserCode()> _
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      If disposing AndAlso components IsNot Nothing Then
         components.Dispose()
      End If
      MyBase.Dispose(disposing)
   End Sub

   Friend WithEvents BtnBrowse As Button
   Friend WithEvents BtnExit As Button
   Friend WithEvents BtnReceive As Button
   Friend WithEvents GbHorvRule As GroupBox
   Friend WithEvents DbGInAdj As C1.Win.C1TrueDBGrid.C1TrueDBGrid
   Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
   Friend WithEvents BtnAdjust As System.Windows.Forms.Button
   Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInAdj))
      Me.DbGInAdj = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
      Me.BtnBrowse = New System.Windows.Forms.Button()
      Me.BtnExit = New System.Windows.Forms.Button()
      Me.BtnReceive = New System.Windows.Forms.Button()
      Me.GbHorvRule = New System.Windows.Forms.GroupBox()
      Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
      Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
      Me.BtnAdjust = New System.Windows.Forms.Button()
      CType(Me.DbGInAdj, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'DbGInAdj
      '
      Me.DbGInAdj.AllowUpdate = False
      Me.DbGInAdj.BackColor = System.Drawing.Color.WhiteSmoke
      Me.DbGInAdj.Caption = "Parts Inventory Adjustments List"
      Me.DbGInAdj.CaptionHeight = 17
      Me.DbGInAdj.Cursor = System.Windows.Forms.Cursors.Default
      Me.DbGInAdj.ForeColor = System.Drawing.Color.Red
      Me.DbGInAdj.GroupByCaption = "Drag a column header here to group by that column"
      Me.DbGInAdj.Images.Add(CType(resources.GetObject("DbGInAdj.Images"), System.Drawing.Image))
      Me.DbGInAdj.ImeMode = System.Windows.Forms.ImeMode.NoControl
      Me.DbGInAdj.Location = New System.Drawing.Point(12, 12)
      Me.DbGInAdj.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.FloatingEditor
      Me.DbGInAdj.Name = "DbGInAdj"
      Me.DbGInAdj.PreviewInfo.Location = New System.Drawing.Point(0, 0)
      Me.DbGInAdj.PreviewInfo.Size = New System.Drawing.Size(0, 0)
      Me.DbGInAdj.PreviewInfo.ZoomFactor = 75.0R
      Me.DbGInAdj.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
      Me.DbGInAdj.PrintInfo.MeasurementPrinterName = Nothing
      Me.DbGInAdj.RowHeight = 18
      Me.DbGInAdj.RowSubDividerColor = System.Drawing.Color.White
      Me.DbGInAdj.Size = New System.Drawing.Size(1358, 412)
      Me.DbGInAdj.TabIndex = 0
      Me.DbGInAdj.Text = "Parts Inventory Adjustments List"
      Me.DbGInAdj.UseCompatibleTextRendering = False
      Me.DbGInAdj.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
      Me.DbGInAdj.PropBag = resources.GetString("DbGInAdj.PropBag")
      '
      'BtnBrowse
      '
      Me.BtnBrowse.AccessibleDescription = ""
      Me.BtnBrowse.AccessibleName = ""
      Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
      Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
      Me.BtnBrowse.Location = New System.Drawing.Point(882, 447)
      Me.BtnBrowse.Name = "BtnBrowse"
      Me.BtnBrowse.Size = New System.Drawing.Size(105, 27)
      Me.BtnBrowse.TabIndex = 4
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
      Me.BtnExit.Location = New System.Drawing.Point(688, 447)
      Me.BtnExit.Name = "BtnExit"
      Me.BtnExit.Size = New System.Drawing.Size(105, 27)
      Me.BtnExit.TabIndex = 3
      Me.BtnExit.Text = "E&xit"
      Me.BtnExit.UseVisualStyleBackColor = False
      '
      'BtnReceive
      '
      Me.BtnReceive.AccessibleDescription = ""
      Me.BtnReceive.AccessibleName = ""
      Me.BtnReceive.BackColor = System.Drawing.SystemColors.ButtonHighlight
      Me.BtnReceive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.BtnReceive.ImeMode = System.Windows.Forms.ImeMode.NoControl
      Me.BtnReceive.Location = New System.Drawing.Point(300, 447)
      Me.BtnReceive.Name = "BtnReceive"
      Me.BtnReceive.Size = New System.Drawing.Size(105, 27)
      Me.BtnReceive.TabIndex = 1
      Me.BtnReceive.Text = "&Receive"
      Me.BtnReceive.UseVisualStyleBackColor = False
      '
      'GbHorvRule
      '
      Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
      Me.GbHorvRule.Location = New System.Drawing.Point(0, 434)
      Me.GbHorvRule.Name = "GbHorvRule"
      Me.GbHorvRule.Size = New System.Drawing.Size(1381, 2)
      Me.GbHorvRule.TabIndex = 76
      Me.GbHorvRule.TabStop = False
      '
      'BtnAdjust
      '
      Me.BtnAdjust.AccessibleDescription = ""
      Me.BtnAdjust.AccessibleName = ""
      Me.BtnAdjust.BackColor = System.Drawing.SystemColors.ButtonHighlight
      Me.BtnAdjust.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.BtnAdjust.ImeMode = System.Windows.Forms.ImeMode.NoControl
      Me.BtnAdjust.Location = New System.Drawing.Point(497, 447)
      Me.BtnAdjust.Name = "BtnAdjust"
      Me.BtnAdjust.Size = New System.Drawing.Size(105, 27)
      Me.BtnAdjust.TabIndex = 2
      Me.BtnAdjust.Text = "&Adjust"
      Me.BtnAdjust.UseVisualStyleBackColor = False
      '
      'C1SLight
      '
      Me.C1SLight.SetAutoResize(Me, True)
      '
      'FrmInAdj
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(1373, 486)
      Me.Controls.Add(Me.BtnAdjust)
      Me.Controls.Add(Me.DbGInAdj)
      Me.Controls.Add(Me.BtnBrowse)
      Me.Controls.Add(Me.BtnExit)
      Me.Controls.Add(Me.GbHorvRule)
      Me.Controls.Add(Me.BtnReceive)
      Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.KeyPreview = True
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "FrmInAdj"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "Receive / Adjust Parts Inventory Items"
      CType(Me.DbGInAdj, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub
End Class
