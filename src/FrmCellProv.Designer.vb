<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCellProv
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCellProv))
        Me.TxtSchCode = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.TxtCellProvider = New System.Windows.Forms.TextBox()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.TxtCompany = New System.Windows.Forms.TextBox()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.gbHorvRule = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SizerL = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtAtSmtp = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DbGCellProv = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        CType(Me.C1SizerL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGCellProv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtSchCode
        '
        Me.TxtSchCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSchCode.Location = New System.Drawing.Point(333, 21)
        Me.TxtSchCode.MaxLength = 20
        Me.TxtSchCode.Name = "TxtSchCode"
        Me.TxtSchCode.Size = New System.Drawing.Size(236, 20)
        Me.TxtSchCode.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(117, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(212, 18)
        Me.Label4.TabIndex = 210
        Me.Label4.Text = "Search by Cellular Provider:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(866, 381)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(85, 27)
        Me.BtnBrowse.TabIndex = 6
        Me.BtnBrowse.Text = "&View All"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(43, 518)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(156, 18)
        Me.Label5.TabIndex = 211
        Me.Label5.Text = "Company:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(866, 321)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 5
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'TxtCellProvider
        '
        Me.TxtCellProvider.BackColor = System.Drawing.Color.White
        Me.TxtCellProvider.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCellProvider.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCellProvider.Location = New System.Drawing.Point(203, 494)
        Me.TxtCellProvider.MaxLength = 20
        Me.TxtCellProvider.Name = "TxtCellProvider"
        Me.TxtCellProvider.Size = New System.Drawing.Size(208, 20)
        Me.TxtCellProvider.TabIndex = 7
        Me.TxtCellProvider.Tag = "DOCKCODE"
        '
        'BtnDel
        '
        Me.BtnDel.AccessibleDescription = ""
        Me.BtnDel.AccessibleName = ""
        Me.BtnDel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDel.Location = New System.Drawing.Point(866, 240)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(85, 27)
        Me.BtnDel.TabIndex = 4
        Me.BtnDel.Text = "&Delete"
        Me.BtnDel.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(866, 126)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(85, 27)
        Me.BtnEdit.TabIndex = 2
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'TxtCompany
        '
        Me.TxtCompany.BackColor = System.Drawing.Color.White
        Me.TxtCompany.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCompany.Location = New System.Drawing.Point(203, 518)
        Me.TxtCompany.MaxLength = 40
        Me.TxtCompany.Name = "TxtCompany"
        Me.TxtCompany.Size = New System.Drawing.Size(480, 20)
        Me.TxtCompany.TabIndex = 8
        Me.TxtCompany.Tag = "COMPANY"
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(866, 183)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(85, 27)
        Me.BtnAdd.TabIndex = 3
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'gbHorvRule
        '
        Me.gbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.gbHorvRule.Location = New System.Drawing.Point(0, 470)
        Me.gbHorvRule.Name = "gbHorvRule"
        Me.gbHorvRule.Size = New System.Drawing.Size(975, 2)
        Me.gbHorvRule.TabIndex = 208
        Me.gbHorvRule.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(40, 494)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 18)
        Me.Label1.TabIndex = 209
        Me.Label1.Text = "Cell Provider:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(866, 489)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(80, 27)
        Me.BtnSave.TabIndex = 10
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(866, 536)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(80, 27)
        Me.BtnCancel.TabIndex = 11
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(43, 544)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(156, 18)
        Me.Label2.TabIndex = 213
        Me.Label2.Text = "Server:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtAtSmtp
        '
        Me.TxtAtSmtp.BackColor = System.Drawing.Color.White
        Me.TxtAtSmtp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAtSmtp.Location = New System.Drawing.Point(203, 544)
        Me.TxtAtSmtp.MaxLength = 40
        Me.TxtAtSmtp.Name = "TxtAtSmtp"
        Me.TxtAtSmtp.Size = New System.Drawing.Size(480, 20)
        Me.TxtAtSmtp.TabIndex = 9
        Me.TxtAtSmtp.Tag = "ATSMTP"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(839, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(2, 470)
        Me.GroupBox1.TabIndex = 214
        Me.GroupBox1.TabStop = False
        '
        'DbGCellProv
        '
        Me.DbGCellProv.AllowUpdate = False
        Me.DbGCellProv.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGCellProv.Caption = "Cellular Provider List"
        Me.DbGCellProv.CaptionHeight = 17
        Me.DbGCellProv.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGCellProv.ForeColor = System.Drawing.Color.Red
        Me.DbGCellProv.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGCellProv.Images.Add(CType(resources.GetObject("DbGCellProv.Images"), System.Drawing.Image))
        Me.DbGCellProv.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGCellProv.Location = New System.Drawing.Point(12, 56)
        Me.DbGCellProv.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGCellProv.Name = "DbGCellProv"
        Me.DbGCellProv.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGCellProv.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGCellProv.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGCellProv.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGCellProv.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGCellProv.RowHeight = 18
        Me.DbGCellProv.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGCellProv.Size = New System.Drawing.Size(821, 408)
        Me.DbGCellProv.TabIndex = 1
        Me.DbGCellProv.Text = "Terminal Dock List"
        Me.DbGCellProv.UseCompatibleTextRendering = False
        Me.DbGCellProv.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGCellProv.PropBag = resources.GetString("DbGCellProv.PropBag")
        '
        'C1SizerL
        '
        Me.C1SizerL.SetAutoResize(Me, True)
        '
        'FrmCellProv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(972, 583)
        Me.Controls.Add(Me.DbGCellProv)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtAtSmtp)
        Me.Controls.Add(Me.TxtSchCode)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.TxtCellProvider)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.TxtCompany)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.gbHorvRule)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnCancel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmCellProv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cellular Provider"
        CType(Me.C1SizerL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGCellProv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TxtSchCode As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents BtnBrowse As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents BtnExit As Button
    Friend WithEvents TxtCellProvider As TextBox
    Friend WithEvents BtnDel As Button
    Friend WithEvents BtnEdit As Button
    Friend WithEvents TxtCompany As TextBox
    Friend WithEvents BtnAdd As Button
    Friend WithEvents gbHorvRule As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents BtnSave As Button
    Friend WithEvents BtnCancel As Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SizerL As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtAtSmtp As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DbGCellProv As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
