<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CashCust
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CashCust))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.TxtSchName = New System.Windows.Forms.TextBox()
        Me.TdbPhone = New C1.Win.C1Input.C1TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnToCust = New System.Windows.Forms.Button()
        Me.DbGCashCust = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGCashCust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtSchName
        '
        Me.TxtSchName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSchName.Location = New System.Drawing.Point(530, 37)
        Me.TxtSchName.MaxLength = 50
        Me.TxtSchName.Name = "TxtSchName"
        Me.TxtSchName.Size = New System.Drawing.Size(402, 21)
        Me.TxtSchName.TabIndex = 1
        '
        'TdbPhone
        '
        Me.TdbPhone.DisplayFormat.CustomFormat = "(999) 999-9999"
        Me.TdbPhone.DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.CustomFormat
        Me.TdbPhone.DisplayFormat.Inherit = C1.Win.C1Input.FormatInfoInheritFlags.None
        Me.TdbPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TdbPhone.Location = New System.Drawing.Point(530, 12)
        Me.TdbPhone.Name = "TdbPhone"
        Me.TdbPhone.Size = New System.Drawing.Size(162, 19)
        Me.TdbPhone.TabIndex = 0
        Me.TdbPhone.Tag = Nothing
        Me.TdbPhone.Value = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(321, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(207, 18)
        Me.Label2.TabIndex = 178
        Me.Label2.Text = "Search by Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPhone
        '
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhone.Location = New System.Drawing.Point(319, 12)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(210, 18)
        Me.LblPhone.TabIndex = 179
        Me.LblPhone.Text = "Search by Telephone #:"
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(2, 61)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1260, 2)
        Me.GroupBox1.TabIndex = 180
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 520)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1260, 2)
        Me.GroupBox2.TabIndex = 181
        Me.GroupBox2.TabStop = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(715, 528)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(190, 27)
        Me.BtnExit.TabIndex = 4
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnToCust
        '
        Me.BtnToCust.AccessibleDescription = ""
        Me.BtnToCust.AccessibleName = ""
        Me.BtnToCust.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnToCust.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnToCust.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnToCust.Location = New System.Drawing.Point(386, 528)
        Me.BtnToCust.Name = "BtnToCust"
        Me.BtnToCust.Size = New System.Drawing.Size(190, 27)
        Me.BtnToCust.TabIndex = 3
        Me.BtnToCust.Text = "&Transfer to On-Account"
        Me.BtnToCust.UseVisualStyleBackColor = False
        '
        'DbGCashCust
        '
        Me.DbGCashCust.AllowUpdate = False
        Me.DbGCashCust.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGCashCust.Caption = "One-Time Customer List"
        Me.DbGCashCust.CaptionHeight = 17
        Me.DbGCashCust.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGCashCust.ForeColor = System.Drawing.Color.Red
        Me.DbGCashCust.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGCashCust.Images.Add(CType(resources.GetObject("DbGCashCust.Images"), System.Drawing.Image))
        Me.DbGCashCust.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGCashCust.Location = New System.Drawing.Point(10, 66)
        Me.DbGCashCust.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGCashCust.Name = "DbGCashCust"
        Me.DbGCashCust.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGCashCust.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGCashCust.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGCashCust.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGCashCust.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGCashCust.RowHeight = 18
        Me.DbGCashCust.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGCashCust.Size = New System.Drawing.Size(1236, 448)
        Me.DbGCashCust.TabIndex = 2
        Me.DbGCashCust.Text = "Customer List"
        Me.DbGCashCust.UseCompatibleTextRendering = False
        Me.DbGCashCust.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGCashCust.PropBag = resources.GetString("DbGCashCust.PropBag")
        '
        'CashCust
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(1256, 564)
        Me.Controls.Add(Me.DbGCashCust)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnToCust)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtSchName)
        Me.Controls.Add(Me.TdbPhone)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblPhone)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CashCust"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "One-Time Customer"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TdbPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGCashCust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents TxtSchName As System.Windows.Forms.TextBox
    Friend WithEvents TdbPhone As C1.Win.C1Input.C1TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnToCust As System.Windows.Forms.Button
    Friend WithEvents DbGCashCust As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
