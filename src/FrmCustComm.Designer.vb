<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCustComm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCustComm))
        Me.LblCustName = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LblPhone = New System.Windows.Forms.Label
        Me.LblCell = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LblCellProvider = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.LblContact = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LblEmail = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.LblEMail2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.LblEMail3 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtnBrowse = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.BtnDel = New System.Windows.Forms.Button
        Me.BtnAdd = New System.Windows.Forms.Button
        Me.BtnView = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.DbGCustMsg = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGCustMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblCustName
        '
        Me.LblCustName.BackColor = System.Drawing.Color.Silver
        Me.LblCustName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCustName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustName.ForeColor = System.Drawing.Color.Navy
        Me.LblCustName.Location = New System.Drawing.Point(355, 9)
        Me.LblCustName.Name = "LblCustName"
        Me.LblCustName.Size = New System.Drawing.Size(651, 25)
        Me.LblCustName.TabIndex = 429
        Me.LblCustName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(170, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 18)
        Me.Label1.TabIndex = 430
        Me.Label1.Text = "Telephone #:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPhone
        '
        Me.LblPhone.BackColor = System.Drawing.Color.White
        Me.LblPhone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhone.Location = New System.Drawing.Point(337, 70)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(165, 19)
        Me.LblPhone.TabIndex = 431
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblCell
        '
        Me.LblCell.BackColor = System.Drawing.Color.White
        Me.LblCell.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCell.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCell.Location = New System.Drawing.Point(689, 70)
        Me.LblCell.Name = "LblCell"
        Me.LblCell.Size = New System.Drawing.Size(165, 19)
        Me.LblCell.TabIndex = 433
        Me.LblCell.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(522, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(165, 18)
        Me.Label3.TabIndex = 432
        Me.Label3.Text = "Cellular Number:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCellProvider
        '
        Me.LblCellProvider.BackColor = System.Drawing.Color.White
        Me.LblCellProvider.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCellProvider.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCellProvider.Location = New System.Drawing.Point(1044, 70)
        Me.LblCellProvider.Name = "LblCellProvider"
        Me.LblCellProvider.Size = New System.Drawing.Size(203, 19)
        Me.LblCellProvider.TabIndex = 435
        Me.LblCellProvider.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(877, 70)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(165, 18)
        Me.Label4.TabIndex = 434
        Me.Label4.Text = "Cellular Provider:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblContact
        '
        Me.LblContact.BackColor = System.Drawing.Color.White
        Me.LblContact.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblContact.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblContact.Location = New System.Drawing.Point(337, 46)
        Me.LblContact.Name = "LblContact"
        Me.LblContact.Size = New System.Drawing.Size(287, 19)
        Me.LblContact.TabIndex = 437
        Me.LblContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(170, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(165, 18)
        Me.Label5.TabIndex = 436
        Me.Label5.Text = "Contact:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblEmail
        '
        Me.LblEmail.BackColor = System.Drawing.Color.White
        Me.LblEmail.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEmail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEmail.Location = New System.Drawing.Point(337, 94)
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.Size = New System.Drawing.Size(364, 19)
        Me.LblEmail.TabIndex = 439
        Me.LblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(170, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(165, 18)
        Me.Label6.TabIndex = 438
        Me.Label6.Text = "E-Mail Address (1):"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblEMail2
        '
        Me.LblEMail2.BackColor = System.Drawing.Color.White
        Me.LblEMail2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEMail2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEMail2.Location = New System.Drawing.Point(337, 118)
        Me.LblEMail2.Name = "LblEMail2"
        Me.LblEMail2.Size = New System.Drawing.Size(364, 19)
        Me.LblEMail2.TabIndex = 441
        Me.LblEMail2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(170, 118)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(165, 18)
        Me.Label7.TabIndex = 440
        Me.Label7.Text = "E-Mail Address (2):"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblEMail3
        '
        Me.LblEMail3.BackColor = System.Drawing.Color.White
        Me.LblEMail3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEMail3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEMail3.Location = New System.Drawing.Point(337, 143)
        Me.LblEMail3.Name = "LblEMail3"
        Me.LblEMail3.Size = New System.Drawing.Size(364, 19)
        Me.LblEMail3.TabIndex = 443
        Me.LblEMail3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(170, 143)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(165, 18)
        Me.Label8.TabIndex = 442
        Me.Label8.Text = "E-Mail Address (3):"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 174)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1402, 2)
        Me.GroupBox2.TabIndex = 444
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 615)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1402, 2)
        Me.GroupBox1.TabIndex = 445
        Me.GroupBox1.TabStop = False
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(1051, 623)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(85, 27)
        Me.BtnBrowse.TabIndex = 5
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
        Me.BtnExit.Location = New System.Drawing.Point(843, 623)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 4
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnDel
        '
        Me.BtnDel.AccessibleDescription = ""
        Me.BtnDel.AccessibleName = ""
        Me.BtnDel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDel.Location = New System.Drawing.Point(584, 623)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(85, 27)
        Me.BtnDel.TabIndex = 3
        Me.BtnDel.Text = "&Delete"
        Me.BtnDel.UseVisualStyleBackColor = False
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(206, 623)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(85, 27)
        Me.BtnAdd.TabIndex = 1
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'BtnView
        '
        Me.BtnView.AccessibleDescription = ""
        Me.BtnView.AccessibleName = ""
        Me.BtnView.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnView.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnView.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnView.Location = New System.Drawing.Point(391, 623)
        Me.BtnView.Name = "BtnView"
        Me.BtnView.Size = New System.Drawing.Size(85, 27)
        Me.BtnView.TabIndex = 2
        Me.BtnView.Text = "V&iew"
        Me.BtnView.UseVisualStyleBackColor = False
        '
        'DbGCustMsg
        '
        Me.DbGCustMsg.AllowUpdate = False
        Me.DbGCustMsg.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGCustMsg.Caption = "Customer Correspondence List"
        Me.DbGCustMsg.CaptionHeight = 17
        Me.DbGCustMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGCustMsg.ForeColor = System.Drawing.Color.Red
        Me.DbGCustMsg.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGCustMsg.Images.Add(CType(resources.GetObject("DbGCustMsg.Images"), System.Drawing.Image))
        Me.DbGCustMsg.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGCustMsg.Location = New System.Drawing.Point(0, 182)
        Me.DbGCustMsg.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGCustMsg.Name = "DbGCustMsg"
        Me.DbGCustMsg.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGCustMsg.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGCustMsg.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGCustMsg.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGCustMsg.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGCustMsg.RowHeight = 18
        Me.DbGCustMsg.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGCustMsg.Size = New System.Drawing.Size(1391, 427)
        Me.DbGCustMsg.TabIndex = 0
        Me.DbGCustMsg.Text = "Customer List"
        Me.DbGCustMsg.UseCompatibleTextRendering = False
        Me.DbGCustMsg.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGCustMsg.PropBag = resources.GetString("DbGCustMsg.PropBag")
        '
        'FrmCustComm
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1398, 658)
        Me.Controls.Add(Me.DbGCustMsg)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnView)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LblEMail3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LblEMail2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LblEmail)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LblContact)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LblCellProvider)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblCell)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblCustName)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCustComm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer Correspondence"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGCustMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblCustName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents LblCell As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblCellProvider As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblContact As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblEmail As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblEMail2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LblEMail3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnView As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents DbGCustMsg As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
