<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTrMake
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTrMake))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SizerL = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.TxtMake = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.DbGTrMake = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        CType(Me.C1SizerL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGTrMake, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtMake
        '
        Me.TxtMake.BackColor = System.Drawing.Color.White
        Me.TxtMake.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtMake.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMake.Location = New System.Drawing.Point(57, 359)
        Me.TxtMake.MaxLength = 20
        Me.TxtMake.Name = "TxtMake"
        Me.TxtMake.Size = New System.Drawing.Size(227, 20)
        Me.TxtMake.TabIndex = 5
        Me.TxtMake.Tag = "MAKE"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 359)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 18)
        Me.Label2.TabIndex = 233
        Me.Label2.Text = "Make:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(408, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(2, 349)
        Me.GroupBox1.TabIndex = 232
        Me.GroupBox1.TabStop = False
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(434, 241)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(80, 25)
        Me.BtnBrowse.TabIndex = 4
        Me.BtnBrowse.Text = "&View All"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 349)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(534, 2)
        Me.GbHorvRule.TabIndex = 229
        Me.GbHorvRule.TabStop = False
        '
        'DbGTrMake
        '
        Me.DbGTrMake.AllowUpdate = False
        Me.DbGTrMake.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGTrMake.Caption = "Vehicle Make List"
        Me.DbGTrMake.CaptionHeight = 17
        Me.DbGTrMake.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGTrMake.ForeColor = System.Drawing.Color.Red
        Me.DbGTrMake.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGTrMake.Images.Add(CType(resources.GetObject("DbGTrMake.Images"), System.Drawing.Image))
        Me.DbGTrMake.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGTrMake.Location = New System.Drawing.Point(6, 12)
        Me.DbGTrMake.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGTrMake.Name = "DbGTrMake"
        Me.DbGTrMake.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGTrMake.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGTrMake.PreviewInfo.ZoomFactor = 75R
        Me.DbGTrMake.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGTrMake.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGTrMake.RowHeight = 18
        Me.DbGTrMake.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGTrMake.Size = New System.Drawing.Size(396, 328)
        Me.DbGTrMake.TabIndex = 0
        Me.DbGTrMake.Text = "Grade List"
        Me.DbGTrMake.UseCompatibleTextRendering = False
        Me.DbGTrMake.PropBag = resources.GetString("DbGTrMake.PropBag")
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(434, 189)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(80, 25)
        Me.BtnExit.TabIndex = 3
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(410, 357)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(80, 27)
        Me.BtnCancel.TabIndex = 7
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnDel
        '
        Me.BtnDel.AccessibleDescription = ""
        Me.BtnDel.AccessibleName = ""
        Me.BtnDel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDel.Location = New System.Drawing.Point(434, 130)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(80, 25)
        Me.BtnDel.TabIndex = 2
        Me.BtnDel.Text = "&Delete"
        Me.BtnDel.UseVisualStyleBackColor = False
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(313, 357)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(80, 27)
        Me.BtnSave.TabIndex = 6
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(434, 56)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(80, 25)
        Me.BtnAdd.TabIndex = 1
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'C1SizerL
        '
        Me.C1SizerL.SetAutoResize(Me, True)
        '
        'FrmTrMake
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(532, 394)
        Me.Controls.Add(Me.TxtMake)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.DbGTrMake)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnAdd)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmTrMake"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vehicle Make List"
        CType(Me.C1SizerL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGTrMake, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SizerL As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents TxtMake As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents DbGTrMake As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
End Class
