<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PartsHist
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PartsHist))
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BtnProceed = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1DInvDate = New C1.Win.C1Input.C1DateEdit()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnInActive = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnSelectAll = New System.Windows.Forms.Button()
        Me.ChkQty = New System.Windows.Forms.CheckBox()
        Me.DbGPart = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        CType(Me.C1DInvDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGPart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.Color.SkyBlue
        Me.LblMsg.Location = New System.Drawing.Point(1100, 30)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(406, 17)
        Me.LblMsg.TabIndex = 183
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMsg.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightGray
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(424, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(670, 58)
        Me.Label1.TabIndex = 182
        Me.Label1.Text = "This function will mark Inventory Items as In-active - If Quantity  is zero and no" & _
    " sales since Invoice date you enter. Date must be 90 days prior to todays date."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 121)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1542, 2)
        Me.GroupBox3.TabIndex = 181
        Me.GroupBox3.TabStop = False
        '
        'BtnProceed
        '
        Me.BtnProceed.AccessibleDescription = ""
        Me.BtnProceed.AccessibleName = ""
        Me.BtnProceed.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnProceed.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnProceed.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnProceed.Location = New System.Drawing.Point(1198, 79)
        Me.BtnProceed.Name = "BtnProceed"
        Me.BtnProceed.Size = New System.Drawing.Size(198, 27)
        Me.BtnProceed.TabIndex = 2
        Me.BtnProceed.Text = "&Proceed (Load Inventory)"
        Me.BtnProceed.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(424, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(285, 18)
        Me.Label8.TabIndex = 185
        Me.Label8.Text = "No Sales or Purchases Since Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DInvDate
        '
        Me.C1DInvDate.BackColor = System.Drawing.Color.White
        Me.C1DInvDate.Calendar.DayNameLength = 1
        Me.C1DInvDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DInvDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DInvDate.EmptyAsNull = True
        Me.C1DInvDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DInvDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortMonthShortYearString
        Me.C1DInvDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DInvDate.Location = New System.Drawing.Point(710, 88)
        Me.C1DInvDate.Name = "C1DInvDate"
        Me.C1DInvDate.Size = New System.Drawing.Size(143, 19)
        Me.C1DInvDate.TabIndex = 0
        Me.C1DInvDate.Tag = Nothing
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 636)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1542, 2)
        Me.GroupBox1.TabIndex = 187
        Me.GroupBox1.TabStop = False
        '
        'BtnInActive
        '
        Me.BtnInActive.AccessibleDescription = ""
        Me.BtnInActive.AccessibleName = ""
        Me.BtnInActive.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnInActive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnInActive.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnInActive.Location = New System.Drawing.Point(561, 644)
        Me.BtnInActive.Name = "BtnInActive"
        Me.BtnInActive.Size = New System.Drawing.Size(198, 27)
        Me.BtnInActive.TabIndex = 4
        Me.BtnInActive.Text = "&Mark Select as In-Active"
        Me.BtnInActive.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(880, 644)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(198, 27)
        Me.BtnExit.TabIndex = 5
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnSelectAll
        '
        Me.BtnSelectAll.AccessibleDescription = ""
        Me.BtnSelectAll.AccessibleName = ""
        Me.BtnSelectAll.BackColor = System.Drawing.Color.LightGray
        Me.BtnSelectAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSelectAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSelectAll.Location = New System.Drawing.Point(12, 89)
        Me.BtnSelectAll.Name = "BtnSelectAll"
        Me.BtnSelectAll.Size = New System.Drawing.Size(83, 27)
        Me.BtnSelectAll.TabIndex = 5
        Me.BtnSelectAll.Text = "&Select ALL"
        Me.BtnSelectAll.UseVisualStyleBackColor = False
        '
        'ChkQty
        '
        Me.ChkQty.AutoSize = True
        Me.ChkQty.Checked = True
        Me.ChkQty.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkQty.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkQty.Location = New System.Drawing.Point(912, 87)
        Me.ChkQty.Name = "ChkQty"
        Me.ChkQty.Size = New System.Drawing.Size(238, 19)
        Me.ChkQty.TabIndex = 1
        Me.ChkQty.Text = "0 (Zero) Quantity Inventory Items Only"
        Me.ChkQty.UseVisualStyleBackColor = True
        '
        'DbGPart
        '
        Me.DbGPart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPart.Caption = "Parts Inventory List"
        Me.DbGPart.CaptionHeight = 17
        Me.DbGPart.CausesValidation = False
        Me.DbGPart.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPart.ForeColor = System.Drawing.Color.Red
        Me.DbGPart.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPart.Images.Add(CType(resources.GetObject("DbGPart.Images"), System.Drawing.Image))
        Me.DbGPart.Location = New System.Drawing.Point(12, 129)
        Me.DbGPart.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGPart.Name = "DbGPart"
        Me.DbGPart.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPart.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPart.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGPart.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGPart.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPart.RowHeight = 18
        Me.DbGPart.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPart.Size = New System.Drawing.Size(1515, 501)
        Me.DbGPart.TabIndex = 3
        Me.DbGPart.Text = "Parts Inventory List"
        Me.DbGPart.UseCompatibleTextRendering = False
        Me.DbGPart.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGPart.PropBag = resources.GetString("DbGPart.PropBag")
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PartsHist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1539, 686)
        Me.Controls.Add(Me.DbGPart)
        Me.Controls.Add(Me.ChkQty)
        Me.Controls.Add(Me.BtnSelectAll)
        Me.Controls.Add(Me.BtnInActive)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.C1DInvDate)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.BtnProceed)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PartsHist"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mark Parts Inventory Item as In-active"
        CType(Me.C1DInvDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGPart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnProceed As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents C1DInvDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnInActive As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnSelectAll As System.Windows.Forms.Button
    Friend WithEvents ChkQty As System.Windows.Forms.CheckBox
    Friend WithEvents DbGPart As C1.Win.C1TrueDBGrid.C1TrueDBGrid

End Class
