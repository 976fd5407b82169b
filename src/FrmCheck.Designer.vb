<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmCheck
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCheck))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.DbGPay = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnLoad = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnInvoice = New System.Windows.Forms.Button()
        Me.BtnFix = New System.Windows.Forms.Button()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGPay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DbGPay
        '
        Me.DbGPay.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPay.Caption = "Outstanding Invoices"
        Me.DbGPay.CaptionHeight = 17
        Me.DbGPay.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPay.ForeColor = System.Drawing.Color.Red
        Me.DbGPay.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPay.Images.Add(CType(resources.GetObject("DbGPay.Images"), System.Drawing.Image))
        Me.DbGPay.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGPay.Location = New System.Drawing.Point(25, 25)
        Me.DbGPay.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGPay.Name = "DbGPay"
        Me.DbGPay.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPay.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPay.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGPay.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGPay.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPay.RowHeight = 18
        Me.DbGPay.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPay.Size = New System.Drawing.Size(710, 326)
        Me.DbGPay.TabIndex = 0
        Me.DbGPay.Text = "Outstanding Invoices"
        Me.DbGPay.UseCompatibleTextRendering = False
        Me.DbGPay.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Black
        Me.DbGPay.PropBag = resources.GetString("DbGPay.PropBag")
        '
        'BtnLoad
        '
        Me.BtnLoad.AccessibleDescription = ""
        Me.BtnLoad.AccessibleName = ""
        Me.BtnLoad.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnLoad.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnLoad.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnLoad.Location = New System.Drawing.Point(50, 377)
        Me.BtnLoad.Name = "BtnLoad"
        Me.BtnLoad.Size = New System.Drawing.Size(125, 27)
        Me.BtnLoad.TabIndex = 1
        Me.BtnLoad.Text = "&Load"
        Me.BtnLoad.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 357)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(768, 2)
        Me.GroupBox1.TabIndex = 105
        Me.GroupBox1.TabStop = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(584, 377)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(125, 27)
        Me.BtnExit.TabIndex = 2
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnInvoice
        '
        Me.BtnInvoice.AccessibleDescription = ""
        Me.BtnInvoice.AccessibleName = ""
        Me.BtnInvoice.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnInvoice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnInvoice.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnInvoice.Location = New System.Drawing.Point(251, 377)
        Me.BtnInvoice.Name = "BtnInvoice"
        Me.BtnInvoice.Size = New System.Drawing.Size(125, 27)
        Me.BtnInvoice.TabIndex = 106
        Me.BtnInvoice.Text = "&To Invoice"
        Me.BtnInvoice.UseVisualStyleBackColor = False
        '
        'BtnFix
        '
        Me.BtnFix.AccessibleDescription = ""
        Me.BtnFix.AccessibleName = ""
        Me.BtnFix.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnFix.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnFix.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnFix.Location = New System.Drawing.Point(429, 377)
        Me.BtnFix.Name = "BtnFix"
        Me.BtnFix.Size = New System.Drawing.Size(125, 27)
        Me.BtnFix.TabIndex = 107
        Me.BtnFix.Text = "&Update Invoice"
        Me.BtnFix.UseVisualStyleBackColor = False
        '
        'FrmCheck
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(764, 423)
        Me.Controls.Add(Me.BtnFix)
        Me.Controls.Add(Me.BtnInvoice)
        Me.Controls.Add(Me.BtnLoad)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.DbGPay)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCheck"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Posted Invoice Audit"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGPay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents DbGPay As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnLoad As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnInvoice As System.Windows.Forms.Button
    Friend WithEvents BtnFix As System.Windows.Forms.Button
End Class
