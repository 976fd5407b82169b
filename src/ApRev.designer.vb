<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApRev
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents BtnView As System.Windows.Forms.Button
    Friend WithEvents LblVendor As System.Windows.Forms.Label
    Friend WithEvents DbGPayCash As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnReverse As System.Windows.Forms.Button
    Friend WithEvents TxtSchVendor As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApRev))
        Me.BtnView = New System.Windows.Forms.Button()
        Me.LblVendor = New System.Windows.Forms.Label()
        Me.DbGPayCash = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnReverse = New System.Windows.Forms.Button()
        Me.TxtSchVendor = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.BtnPrint = New System.Windows.Forms.Button()
        CType(Me.DbGPayCash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnView
        '
        Me.BtnView.AccessibleDescription = ""
        Me.BtnView.AccessibleName = ""
        Me.BtnView.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnView.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnView.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnView.Location = New System.Drawing.Point(427, 493)
        Me.BtnView.Name = "BtnView"
        Me.BtnView.Size = New System.Drawing.Size(140, 27)
        Me.BtnView.TabIndex = 3
        Me.BtnView.Text = "&View Detail"
        Me.BtnView.UseVisualStyleBackColor = False
        '
        'LblVendor
        '
        Me.LblVendor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor.Location = New System.Drawing.Point(633, 29)
        Me.LblVendor.Name = "LblVendor"
        Me.LblVendor.Size = New System.Drawing.Size(475, 20)
        Me.LblVendor.TabIndex = 81
        '
        'DbGPayCash
        '
        Me.DbGPayCash.AllowUpdate = False
        Me.DbGPayCash.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPayCash.Caption = "Payable Payment List"
        Me.DbGPayCash.CaptionHeight = 17
        Me.DbGPayCash.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPayCash.ForeColor = System.Drawing.Color.Red
        Me.DbGPayCash.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPayCash.Images.Add(CType(resources.GetObject("DbGPayCash.Images"), System.Drawing.Image))
        Me.DbGPayCash.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGPayCash.Location = New System.Drawing.Point(8, 70)
        Me.DbGPayCash.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGPayCash.Name = "DbGPayCash"
        Me.DbGPayCash.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPayCash.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPayCash.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGPayCash.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGPayCash.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPayCash.RowHeight = 18
        Me.DbGPayCash.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPayCash.Size = New System.Drawing.Size(1289, 409)
        Me.DbGPayCash.TabIndex = 1
        Me.DbGPayCash.Text = "Payable Payment List"
        Me.DbGPayCash.UseCompatibleTextRendering = False
        Me.DbGPayCash.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGPayCash.PropBag = resources.GetString("DbGPayCash.PropBag")
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(968, 493)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(140, 27)
        Me.BtnExit.TabIndex = 5
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnReverse
        '
        Me.BtnReverse.AccessibleDescription = ""
        Me.BtnReverse.AccessibleName = ""
        Me.BtnReverse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnReverse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReverse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnReverse.Location = New System.Drawing.Point(200, 493)
        Me.BtnReverse.Name = "BtnReverse"
        Me.BtnReverse.Size = New System.Drawing.Size(140, 27)
        Me.BtnReverse.TabIndex = 2
        Me.BtnReverse.Text = "&Reverse Highlighted"
        Me.BtnReverse.UseVisualStyleBackColor = False
        '
        'TxtSchVendor
        '
        Me.TxtSchVendor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSchVendor.Location = New System.Drawing.Point(429, 29)
        Me.TxtSchVendor.MaxLength = 20
        Me.TxtSchVendor.Name = "TxtSchVendor"
        Me.TxtSchVendor.Size = New System.Drawing.Size(200, 20)
        Me.TxtSchVendor.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(300, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 18)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Vendor Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 55)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1312, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 485)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1312, 2)
        Me.GroupBox1.TabIndex = 82
        Me.GroupBox1.TabStop = False
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(681, 493)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(140, 27)
        Me.BtnPrint.TabIndex = 4
        Me.BtnPrint.Text = "&Print Paid List"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'ApRev
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1308, 532)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblVendor)
        Me.Controls.Add(Me.BtnView)
        Me.Controls.Add(Me.DbGPayCash)
        Me.Controls.Add(Me.TxtSchVendor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.BtnReverse)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ApRev"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reverse Payable Payment"
        CType(Me.DbGPayCash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
