<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUpdatePartsPrice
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUpdatePartsPrice))
        Me.DbGPart = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.LblCatCode = New System.Windows.Forms.Label()
        Me.TxtCatCode = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.LblChg = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPartNo = New System.Windows.Forms.TextBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.C1NPrice3 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.C1NPrice2 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.C1NFleetPrice = New C1.Win.C1Input.C1NumericEdit()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.C1NCost = New C1.Win.C1Input.C1NumericEdit()
        Me.C1NPrice = New C1.Win.C1Input.C1NumericEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblVendor = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.TxtVendor = New System.Windows.Forms.TextBox()
        CType(Me.DbGPart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPrice3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPrice2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFleetPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DbGPart
        '
        Me.DbGPart.AllowUpdate = False
        Me.DbGPart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPart.Caption = "Parts Inventory List"
        Me.DbGPart.CaptionHeight = 17
        Me.DbGPart.CausesValidation = False
        Me.DbGPart.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPart.ForeColor = System.Drawing.Color.Red
        Me.DbGPart.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPart.Images.Add(CType(resources.GetObject("DbGPart.Images"), System.Drawing.Image))
        Me.DbGPart.Location = New System.Drawing.Point(12, 53)
        Me.DbGPart.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGPart.Name = "DbGPart"
        Me.DbGPart.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPart.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPart.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGPart.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGPart.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPart.RowHeight = 18
        Me.DbGPart.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPart.Size = New System.Drawing.Size(1610, 431)
        Me.DbGPart.TabIndex = 1
        Me.DbGPart.Text = "Parts Inventory List"
        Me.DbGPart.UseCompatibleTextRendering = False
        Me.DbGPart.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGPart.PropBag = resources.GetString("DbGPart.PropBag")
        '
        'LblCatCode
        '
        Me.LblCatCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCatCode.Location = New System.Drawing.Point(1046, 546)
        Me.LblCatCode.Name = "LblCatCode"
        Me.LblCatCode.Size = New System.Drawing.Size(480, 20)
        Me.LblCatCode.TabIndex = 469
        '
        'TxtCatCode
        '
        Me.TxtCatCode.BackColor = System.Drawing.Color.White
        Me.TxtCatCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCatCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCatCode.Location = New System.Drawing.Point(828, 546)
        Me.TxtCatCode.MaxLength = 20
        Me.TxtCatCode.Name = "TxtCatCode"
        Me.TxtCatCode.Size = New System.Drawing.Size(212, 21)
        Me.TxtCatCode.TabIndex = 6
        Me.TxtCatCode.Tag = "CATCODE"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(643, 546)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(182, 18)
        Me.Label23.TabIndex = 468
        Me.Label23.Text = "Part Category Code:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblChg
        '
        Me.LblChg.BackColor = System.Drawing.Color.Silver
        Me.LblChg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblChg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblChg.ForeColor = System.Drawing.Color.Navy
        Me.LblChg.Location = New System.Drawing.Point(996, 591)
        Me.LblChg.Name = "LblChg"
        Me.LblChg.Size = New System.Drawing.Size(421, 19)
        Me.LblChg.TabIndex = 466
        Me.LblChg.Text = "Updated by:"
        Me.LblChg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(233, 546)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 18)
        Me.Label2.TabIndex = 465
        Me.Label2.Text = "Part Code:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPartNo
        '
        Me.TxtPartNo.BackColor = System.Drawing.Color.White
        Me.TxtPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPartNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPartNo.Location = New System.Drawing.Point(364, 546)
        Me.TxtPartNo.MaxLength = 20
        Me.TxtPartNo.Name = "TxtPartNo"
        Me.TxtPartNo.Size = New System.Drawing.Size(232, 21)
        Me.TxtPartNo.TabIndex = 5
        Me.TxtPartNo.Tag = "PARTNO"
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(1201, 636)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 13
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
        Me.BtnSave.Location = New System.Drawing.Point(1057, 636)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 12
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'C1NPrice3
        '
        Me.C1NPrice3.DataType = GetType(Double)
        Me.C1NPrice3.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.C1NPrice3.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPrice3.Location = New System.Drawing.Point(828, 644)
        Me.C1NPrice3.Name = "C1NPrice3"
        Me.C1NPrice3.Size = New System.Drawing.Size(143, 19)
        Me.C1NPrice3.TabIndex = 10
        Me.C1NPrice3.Tag = "PRICE3"
        Me.C1NPrice3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPrice3.Value = 0.0R
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(643, 644)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(182, 18)
        Me.Label22.TabIndex = 464
        Me.Label22.Text = "3: Selling Price Per Unit:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPrice2
        '
        Me.C1NPrice2.DataType = GetType(Double)
        Me.C1NPrice2.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.C1NPrice2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPrice2.Location = New System.Drawing.Point(828, 618)
        Me.C1NPrice2.Name = "C1NPrice2"
        Me.C1NPrice2.Size = New System.Drawing.Size(143, 19)
        Me.C1NPrice2.TabIndex = 9
        Me.C1NPrice2.Tag = "PRICE2"
        Me.C1NPrice2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPrice2.Value = 0.0R
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(643, 618)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(182, 18)
        Me.Label21.TabIndex = 463
        Me.Label21.Text = "2: Selling Price Per Unit:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NFleetPrice
        '
        Me.C1NFleetPrice.DataType = GetType(Double)
        Me.C1NFleetPrice.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.C1NFleetPrice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFleetPrice.Location = New System.Drawing.Point(827, 684)
        Me.C1NFleetPrice.Name = "C1NFleetPrice"
        Me.C1NFleetPrice.Size = New System.Drawing.Size(143, 19)
        Me.C1NFleetPrice.TabIndex = 11
        Me.C1NFleetPrice.Tag = "FLEETPRICE"
        Me.C1NFleetPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFleetPrice.Value = 0.0R
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(643, 684)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(182, 18)
        Me.Label15.TabIndex = 462
        Me.Label15.Text = "Fleet Selling Price Per Unit:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(235, 615)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(130, 18)
        Me.Label13.TabIndex = 461
        Me.Label13.Text = "Cost Per Unit:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCost
        '
        Me.C1NCost.DataType = GetType(Double)
        Me.C1NCost.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.C1NCost.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCost.Location = New System.Drawing.Point(366, 615)
        Me.C1NCost.Name = "C1NCost"
        Me.C1NCost.Size = New System.Drawing.Size(143, 19)
        Me.C1NCost.TabIndex = 7
        Me.C1NCost.Tag = "COST"
        Me.C1NCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NCost.Value = 0.0R
        '
        'C1NPrice
        '
        Me.C1NPrice.DataType = GetType(Double)
        Me.C1NPrice.FormatType = C1.Win.C1Input.FormatTypeEnum.StandardNumber
        Me.C1NPrice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPrice.Location = New System.Drawing.Point(828, 592)
        Me.C1NPrice.Name = "C1NPrice"
        Me.C1NPrice.Size = New System.Drawing.Size(143, 19)
        Me.C1NPrice.TabIndex = 8
        Me.C1NPrice.Tag = "PRICE"
        Me.C1NPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPrice.Value = 0.0R
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(643, 592)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(182, 18)
        Me.Label3.TabIndex = 460
        Me.Label3.Text = "1: Selling Price Per Unit:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(994, 495)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(100, 27)
        Me.BtnBrowse.TabIndex = 4
        Me.BtnBrowse.Text = "&View All"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(735, 495)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 27)
        Me.BtnExit.TabIndex = 3
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(455, 495)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(100, 27)
        Me.BtnEdit.TabIndex = 2
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 528)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1638, 2)
        Me.GroupBox3.TabIndex = 459
        Me.GroupBox3.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 490)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1638, 2)
        Me.GroupBox2.TabIndex = 458
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 45)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1638, 2)
        Me.GroupBox1.TabIndex = 457
        Me.GroupBox1.TabStop = False
        '
        'LblVendor
        '
        Me.LblVendor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor.Location = New System.Drawing.Point(818, 12)
        Me.LblVendor.Name = "LblVendor"
        Me.LblVendor.Size = New System.Drawing.Size(480, 20)
        Me.LblVendor.TabIndex = 456
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(466, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(118, 18)
        Me.Label24.TabIndex = 455
        Me.Label24.Text = "Vendor Code:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        '
        'TxtVendor
        '
        Me.TxtVendor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtVendor.Location = New System.Drawing.Point(590, 12)
        Me.TxtVendor.MaxLength = 20
        Me.TxtVendor.Name = "TxtVendor"
        Me.TxtVendor.Size = New System.Drawing.Size(222, 21)
        Me.TxtVendor.TabIndex = 0
        Me.TxtVendor.Tag = ""
        '
        'FrmUpdatePartsPrice
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(1634, 713)
        Me.Controls.Add(Me.TxtVendor)
        Me.Controls.Add(Me.DbGPart)
        Me.Controls.Add(Me.LblCatCode)
        Me.Controls.Add(Me.TxtCatCode)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.LblChg)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtPartNo)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.C1NPrice3)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.C1NPrice2)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.C1NFleetPrice)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.C1NCost)
        Me.Controls.Add(Me.C1NPrice)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblVendor)
        Me.Controls.Add(Me.Label24)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmUpdatePartsPrice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parts Price Change by Vendor (Supplier)"
        CType(Me.DbGPart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPrice3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPrice2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFleetPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DbGPart As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents LblCatCode As System.Windows.Forms.Label
    Friend WithEvents TxtCatCode As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LblChg As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtPartNo As System.Windows.Forms.TextBox
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button

    Friend WithEvents C1NPrice3 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents C1NPrice2 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents C1NFleetPrice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents C1NCost As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NPrice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label

    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblVendor As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents TxtVendor As System.Windows.Forms.TextBox
End Class
