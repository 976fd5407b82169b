<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PTransWO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PTransWO))
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.DbGInAdj = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnSelectAll = New System.Windows.Forms.Button()
        Me.BtnTransfer = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.C1NSchWO = New C1.Win.C1Input.C1NumericEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGInAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSchWO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DbGInAdj
        '
        Me.DbGInAdj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGInAdj.Caption = "Parts Items to Transfer to Work Order"
        Me.DbGInAdj.CaptionHeight = 17
        Me.DbGInAdj.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGInAdj.ForeColor = System.Drawing.Color.Red
        Me.DbGInAdj.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGInAdj.Images.Add(CType(resources.GetObject("DbGInAdj.Images"), System.Drawing.Image))
        Me.DbGInAdj.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGInAdj.Location = New System.Drawing.Point(3, 49)
        Me.DbGInAdj.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGInAdj.Name = "DbGInAdj"
        Me.DbGInAdj.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGInAdj.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGInAdj.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGInAdj.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGInAdj.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGInAdj.RowHeight = 18
        Me.DbGInAdj.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGInAdj.Size = New System.Drawing.Size(1471, 310)
        Me.DbGInAdj.TabIndex = 0
        Me.DbGInAdj.Text = "Parts Inventory Adjustments List"
        Me.DbGInAdj.UseCompatibleTextRendering = False
        Me.DbGInAdj.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGInAdj.PropBag = resources.GetString("DbGInAdj.PropBag")
        '
        'BtnSelectAll
        '
        Me.BtnSelectAll.AccessibleDescription = ""
        Me.BtnSelectAll.AccessibleName = ""
        Me.BtnSelectAll.BackColor = System.Drawing.Color.Gainsboro
        Me.BtnSelectAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSelectAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSelectAll.Location = New System.Drawing.Point(3, 16)
        Me.BtnSelectAll.Name = "BtnSelectAll"
        Me.BtnSelectAll.Size = New System.Drawing.Size(104, 27)
        Me.BtnSelectAll.TabIndex = 899
        Me.BtnSelectAll.Text = "&Select ALL"
        Me.BtnSelectAll.UseVisualStyleBackColor = False
        '
        'BtnTransfer
        '
        Me.BtnTransfer.AccessibleDescription = ""
        Me.BtnTransfer.AccessibleName = ""
        Me.BtnTransfer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnTransfer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTransfer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnTransfer.Location = New System.Drawing.Point(500, 375)
        Me.BtnTransfer.Name = "BtnTransfer"
        Me.BtnTransfer.Size = New System.Drawing.Size(159, 27)
        Me.BtnTransfer.TabIndex = 1
        Me.BtnTransfer.Text = "&Transfer Selected"
        Me.BtnTransfer.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(807, 375)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(159, 27)
        Me.BtnExit.TabIndex = 2
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 408)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1484, 2)
        Me.GroupBox2.TabIndex = 906
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 368)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1484, 2)
        Me.GroupBox1.TabIndex = 905
        Me.GroupBox1.TabStop = False
        '
        'C1NSchWO
        '
        Me.C1NSchWO.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1NSchWO.DataType = GetType(Long)
        Me.C1NSchWO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NSchWO.FormatType = C1.Win.C1Input.FormatTypeEnum.NumericInt
        Me.C1NSchWO.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSchWO.Location = New System.Drawing.Point(648, 428)
        Me.C1NSchWO.Name = "C1NSchWO"
        Me.C1NSchWO.Size = New System.Drawing.Size(158, 19)
        Me.C1NSchWO.TabIndex = 3
        Me.C1NSchWO.Tag = Nothing
        Me.C1NSchWO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NSchWO.Value = CType(0, Long)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(321, 428)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(326, 16)
        Me.Label1.TabIndex = 908
        Me.Label1.Text = "Transfer Selected Items to Work Order Number:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(993, 425)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 28)
        Me.BtnCancel.TabIndex = 5
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(858, 425)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 28)
        Me.BtnSave.TabIndex = 4
        Me.BtnSave.Text = "T&ransfer "
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PTransWO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1480, 473)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.C1NSchWO)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnTransfer)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnSelectAll)
        Me.Controls.Add(Me.DbGInAdj)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PTransWO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transfer Parts Received To Work Order"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGInAdj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSchWO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents DbGInAdj As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnSelectAll As System.Windows.Forms.Button
    Friend WithEvents BtnTransfer As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents C1NSchWO As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
End Class
