<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reverse
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents LblCompany As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnReverse As System.Windows.Forms.Button
    Friend WithEvents TxtSchCustCode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents DbGCash As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnView As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reverse))
        Me.BtnView = New System.Windows.Forms.Button()
        Me.LblCompany = New System.Windows.Forms.Label()
        Me.DbGCash = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnReverse = New System.Windows.Forms.Button()
        Me.TxtSchCustCode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        CType(Me.DbGCash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnView
        '
        Me.BtnView.AccessibleDescription = ""
        Me.BtnView.AccessibleName = ""
        Me.BtnView.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnView.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnView.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnView.Location = New System.Drawing.Point(587, 581)
        Me.BtnView.Name = "BtnView"
        Me.BtnView.Size = New System.Drawing.Size(100, 29)
        Me.BtnView.TabIndex = 3
        Me.BtnView.Text = "&View Detail"
        Me.BtnView.UseVisualStyleBackColor = False
        '
        'LblCompany
        '
        Me.LblCompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCompany.Location = New System.Drawing.Point(578, 22)
        Me.LblCompany.Name = "LblCompany"
        Me.LblCompany.Size = New System.Drawing.Size(492, 21)
        Me.LblCompany.TabIndex = 81
        Me.LblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DbGCash
        '
        Me.DbGCash.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGCash.Caption = "Payment List"
        Me.DbGCash.CaptionHeight = 21
        Me.DbGCash.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGCash.ForeColor = System.Drawing.Color.Red
        Me.DbGCash.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGCash.Images.Add(CType(resources.GetObject("DbGCash.Images"), System.Drawing.Image))
        Me.DbGCash.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGCash.Location = New System.Drawing.Point(12, 75)
        Me.DbGCash.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGCash.Name = "DbGCash"
        Me.DbGCash.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGCash.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGCash.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGCash.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGCash.PrintInfo.MeasurementPrinterName = CType(Nothing, String)
        Me.DbGCash.RowHeight = 18
        Me.DbGCash.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGCash.Size = New System.Drawing.Size(1256, 492)
        Me.DbGCash.TabIndex = 1
        Me.DbGCash.Text = "Payment List"
        Me.DbGCash.UseCompatibleTextRendering = False
        Me.DbGCash.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGCash.PropBag = resources.GetString("DbGCash.PropBag")
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(819, 581)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 29)
        Me.BtnExit.TabIndex = 4
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnReverse
        '
        Me.BtnReverse.AccessibleDescription = ""
        Me.BtnReverse.AccessibleName = ""
        Me.BtnReverse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnReverse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnReverse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnReverse.Location = New System.Drawing.Point(305, 581)
        Me.BtnReverse.Name = "BtnReverse"
        Me.BtnReverse.Size = New System.Drawing.Size(145, 29)
        Me.BtnReverse.TabIndex = 2
        Me.BtnReverse.Text = "&Reverse Highlighted"
        Me.BtnReverse.UseVisualStyleBackColor = False
        '
        'TxtSchCustCode
        '
        Me.TxtSchCustCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtSchCustCode.Location = New System.Drawing.Point(365, 22)
        Me.TxtSchCustCode.MaxLength = 20
        Me.TxtSchCustCode.Name = "TxtSchCustCode"
        Me.TxtSchCustCode.Size = New System.Drawing.Size(207, 21)
        Me.TxtSchCustCode.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(233, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 18)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 59)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1282, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 573)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1282, 2)
        Me.GroupBox1.TabIndex = 82
        Me.GroupBox1.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'Reverse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1278, 621)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblCompany)
        Me.Controls.Add(Me.BtnView)
        Me.Controls.Add(Me.DbGCash)
        Me.Controls.Add(Me.TxtSchCustCode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.BtnReverse)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Reverse"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reverse Payment (Receipts)"
        CType(Me.DbGCash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
