<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustBalList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustBalList))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.BtnOutstanding = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.BtnRefresh = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.DbGCust = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGCust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnOutstanding
        '
        Me.BtnOutstanding.AccessibleDescription = ""
        Me.BtnOutstanding.AccessibleName = ""
        Me.BtnOutstanding.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnOutstanding.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnOutstanding.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnOutstanding.Location = New System.Drawing.Point(250, 617)
        Me.BtnOutstanding.Name = "BtnOutstanding"
        Me.BtnOutstanding.Size = New System.Drawing.Size(150, 27)
        Me.BtnOutstanding.TabIndex = 1
        Me.BtnOutstanding.Text = "&Outstanding Invoices"
        Me.BtnOutstanding.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 609)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1399, 2)
        Me.GbHorvRule.TabIndex = 189
        Me.GbHorvRule.TabStop = False
        '
        'BtnRefresh
        '
        Me.BtnRefresh.AccessibleDescription = ""
        Me.BtnRefresh.AccessibleName = ""
        Me.BtnRefresh.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnRefresh.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnRefresh.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnRefresh.Location = New System.Drawing.Point(596, 617)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(150, 27)
        Me.BtnRefresh.TabIndex = 2
        Me.BtnRefresh.Text = "&Refresh"
        Me.BtnRefresh.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(962, 617)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(150, 27)
        Me.BtnExit.TabIndex = 3
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'DbGCust
        '
        Me.DbGCust.AllowUpdate = False
        Me.DbGCust.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGCust.Caption = "Outstanding List by Customer"
        Me.DbGCust.CaptionHeight = 17
        Me.DbGCust.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGCust.ForeColor = System.Drawing.Color.Red
        Me.DbGCust.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGCust.Images.Add(CType(resources.GetObject("DbGCust.Images"), System.Drawing.Image))
        Me.DbGCust.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGCust.Location = New System.Drawing.Point(6, 12)
        Me.DbGCust.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGCust.Name = "DbGCust"
        Me.DbGCust.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGCust.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGCust.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGCust.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGCust.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGCust.RowHeight = 18
        Me.DbGCust.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGCust.Size = New System.Drawing.Size(1379, 591)
        Me.DbGCust.TabIndex = 0
        Me.DbGCust.Text = "Customer List"
        Me.DbGCust.UseCompatibleTextRendering = False
        Me.DbGCust.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGCust.PropBag = resources.GetString("DbGCust.PropBag")
        '
        'CustBalList
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1394, 657)
        Me.Controls.Add(Me.DbGCust)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnRefresh)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.BtnOutstanding)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "CustBalList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Outstanding List by Customer"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGCust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents BtnOutstanding As Button
    Friend WithEvents GbHorvRule As GroupBox
    Friend WithEvents BtnRefresh As Button
    Friend WithEvents BtnExit As Button
    Friend WithEvents DbGCust As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
