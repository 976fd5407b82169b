<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DisInvoice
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DisInvoice))
        Me.BtnExit = New System.Windows.Forms.Button
        Me.gbHorvRule = New System.Windows.Forms.GroupBox
        Me.LblMsg = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.BtnInvoice = New System.Windows.Forms.Button
        Me.BtnPrList = New System.Windows.Forms.Button
        Me.BtnPayment = New System.Windows.Forms.Button
        Me.BtnAll = New System.Windows.Forms.Button
        Me.BtnPrintOne = New System.Windows.Forms.Button
        Me.DbGInv = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.BtnPaidList = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGInv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(1346, 519)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(140, 27)
        Me.BtnExit.TabIndex = 7
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'gbHorvRule
        '
        Me.gbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.gbHorvRule.Location = New System.Drawing.Point(0, 508)
        Me.gbHorvRule.Name = "gbHorvRule"
        Me.gbHorvRule.Size = New System.Drawing.Size(1566, 2)
        Me.gbHorvRule.TabIndex = 83
        Me.gbHorvRule.TabStop = False
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.Color.LightGray
        Me.LblMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMsg.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblMsg.Location = New System.Drawing.Point(174, 9)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(1200, 30)
        Me.LblMsg.TabIndex = 221
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnInvoice
        '
        Me.BtnInvoice.AccessibleDescription = ""
        Me.BtnInvoice.AccessibleName = ""
        Me.BtnInvoice.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnInvoice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnInvoice.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnInvoice.Location = New System.Drawing.Point(1094, 519)
        Me.BtnInvoice.Name = "BtnInvoice"
        Me.BtnInvoice.Size = New System.Drawing.Size(140, 27)
        Me.BtnInvoice.TabIndex = 6
        Me.BtnInvoice.Text = "To &Invoice"
        Me.BtnInvoice.UseVisualStyleBackColor = False
        '
        'BtnPrList
        '
        Me.BtnPrList.AccessibleDescription = ""
        Me.BtnPrList.AccessibleName = ""
        Me.BtnPrList.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrList.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrList.Location = New System.Drawing.Point(409, 519)
        Me.BtnPrList.Name = "BtnPrList"
        Me.BtnPrList.Size = New System.Drawing.Size(140, 27)
        Me.BtnPrList.TabIndex = 3
        Me.BtnPrList.Text = "&Print List"
        Me.BtnPrList.UseVisualStyleBackColor = False
        '
        'BtnPayment
        '
        Me.BtnPayment.AccessibleDescription = ""
        Me.BtnPayment.AccessibleName = ""
        Me.BtnPayment.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPayment.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPayment.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPayment.Location = New System.Drawing.Point(631, 519)
        Me.BtnPayment.Name = "BtnPayment"
        Me.BtnPayment.Size = New System.Drawing.Size(140, 27)
        Me.BtnPayment.TabIndex = 4
        Me.BtnPayment.Text = "Pa&yment"
        Me.BtnPayment.UseVisualStyleBackColor = False
        '
        'BtnAll
        '
        Me.BtnAll.AccessibleDescription = ""
        Me.BtnAll.AccessibleName = ""
        Me.BtnAll.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAll.Location = New System.Drawing.Point(214, 519)
        Me.BtnAll.Name = "BtnAll"
        Me.BtnAll.Size = New System.Drawing.Size(140, 27)
        Me.BtnAll.TabIndex = 2
        Me.BtnAll.Text = "Print &All"
        Me.BtnAll.UseVisualStyleBackColor = False
        '
        'BtnPrintOne
        '
        Me.BtnPrintOne.AccessibleDescription = ""
        Me.BtnPrintOne.AccessibleName = ""
        Me.BtnPrintOne.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrintOne.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrintOne.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrintOne.Location = New System.Drawing.Point(28, 519)
        Me.BtnPrintOne.Name = "BtnPrintOne"
        Me.BtnPrintOne.Size = New System.Drawing.Size(140, 27)
        Me.BtnPrintOne.TabIndex = 1
        Me.BtnPrintOne.Text = "Print &Highlighted"
        Me.BtnPrintOne.UseVisualStyleBackColor = False
        '
        'DbGInv
        '
        Me.DbGInv.AllowUpdate = False
        Me.DbGInv.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGInv.Caption = "Invoice List"
        Me.DbGInv.CaptionHeight = 17
        Me.DbGInv.ColumnFooters = True
        Me.DbGInv.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGInv.ForeColor = System.Drawing.Color.Red
        Me.DbGInv.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGInv.Images.Add(CType(resources.GetObject("DbGInv.Images"), System.Drawing.Image))
        Me.DbGInv.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGInv.Location = New System.Drawing.Point(12, 51)
        Me.DbGInv.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGInv.Name = "DbGInv"
        Me.DbGInv.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGInv.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGInv.PreviewInfo.ZoomFactor = 75
        Me.DbGInv.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGInv.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGInv.RowHeight = 18
        Me.DbGInv.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGInv.Size = New System.Drawing.Size(1540, 451)
        Me.DbGInv.TabIndex = 0
        Me.DbGInv.Text = "Invoice List"
        Me.DbGInv.UseCompatibleTextRendering = False
        Me.DbGInv.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGInv.PropBag = resources.GetString("DbGInv.PropBag")
        '
        'BtnPaidList
        '
        Me.BtnPaidList.AccessibleDescription = ""
        Me.BtnPaidList.AccessibleName = ""
        Me.BtnPaidList.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPaidList.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPaidList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPaidList.Location = New System.Drawing.Point(878, 519)
        Me.BtnPaidList.Name = "BtnPaidList"
        Me.BtnPaidList.Size = New System.Drawing.Size(140, 27)
        Me.BtnPaidList.TabIndex = 5
        Me.BtnPaidList.Text = "Print Pai&d List"
        Me.BtnPaidList.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 43)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1566, 2)
        Me.GroupBox1.TabIndex = 222
        Me.GroupBox1.TabStop = False
        '
        'DisInvoice
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1564, 558)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnPaidList)
        Me.Controls.Add(Me.DbGInv)
        Me.Controls.Add(Me.BtnPrList)
        Me.Controls.Add(Me.BtnPayment)
        Me.Controls.Add(Me.BtnAll)
        Me.Controls.Add(Me.BtnPrintOne)
        Me.Controls.Add(Me.BtnInvoice)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.gbHorvRule)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DisInvoice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Display Outstanding Invoices"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGInv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents gbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents BtnInvoice As System.Windows.Forms.Button
    Friend WithEvents BtnPrList As System.Windows.Forms.Button
    Friend WithEvents BtnPayment As System.Windows.Forms.Button
    Friend WithEvents BtnAll As System.Windows.Forms.Button
    Friend WithEvents BtnPrintOne As System.Windows.Forms.Button
    Friend WithEvents DbGInv As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnPaidList As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
