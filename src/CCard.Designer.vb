<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CCard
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CCard))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.BtnBrowse = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.gbHorvRule = New System.Windows.Forms.GroupBox
        Me.DbGCCNum = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGCCNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(636, 444)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(85, 27)
        Me.BtnBrowse.TabIndex = 2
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
        Me.BtnExit.Location = New System.Drawing.Point(433, 444)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 1
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'gbHorvRule
        '
        Me.gbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.gbHorvRule.Location = New System.Drawing.Point(0, 436)
        Me.gbHorvRule.Name = "gbHorvRule"
        Me.gbHorvRule.Size = New System.Drawing.Size(1125, 2)
        Me.gbHorvRule.TabIndex = 90
        Me.gbHorvRule.TabStop = False
        '
        'DbGCCNum
        '
        Me.DbGCCNum.AllowUpdate = False
        Me.DbGCCNum.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGCCNum.Caption = "Credit Card List"
        Me.DbGCCNum.CaptionHeight = 17
        Me.DbGCCNum.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGCCNum.ForeColor = System.Drawing.Color.Red
        Me.DbGCCNum.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGCCNum.Images.Add(CType(resources.GetObject("DbGCCNum.Images"), System.Drawing.Image))
        Me.DbGCCNum.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGCCNum.Location = New System.Drawing.Point(8, 12)
        Me.DbGCCNum.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGCCNum.Name = "DbGCCNum"
        Me.DbGCCNum.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGCCNum.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGCCNum.PreviewInfo.ZoomFactor = 75
        Me.DbGCCNum.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGCCNum.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGCCNum.RowHeight = 18
        Me.DbGCCNum.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGCCNum.Size = New System.Drawing.Size(1109, 418)
        Me.DbGCCNum.TabIndex = 0
        Me.DbGCCNum.Text = "Credit Card List"
        Me.DbGCCNum.UseCompatibleTextRendering = False
        Me.DbGCCNum.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGCCNum.PropBag = resources.GetString("DbGCCNum.PropBag")
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'CCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1121, 480)
        Me.Controls.Add(Me.DbGCCNum)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.gbHorvRule)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CCard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Credit Card List"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGCCNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents gbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents DbGCCNum As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
