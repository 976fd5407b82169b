<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LookVend
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtnSelect As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents TxtSchName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents TxtSchId As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents DbgVend As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LookVend))
        Me.BtnSelect = New System.Windows.Forms.Button()
        Me.DbgVend = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.TxtSchName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.TxtSchId = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.DbgVend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnSelect
        '
        Me.BtnSelect.AccessibleDescription = ""
        Me.BtnSelect.AccessibleName = ""
        Me.BtnSelect.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSelect.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSelect.Location = New System.Drawing.Point(253, 437)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(85, 27)
        Me.BtnSelect.TabIndex = 1
        Me.BtnSelect.Text = "&Select"
        Me.BtnSelect.UseVisualStyleBackColor = False
        '
        'DbgVend
        '
        Me.DbgVend.AllowUpdate = False
        Me.DbgVend.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbgVend.Caption = "Search / Browse Vendor List"
        Me.DbgVend.CaptionHeight = 17
        Me.DbgVend.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbgVend.ForeColor = System.Drawing.Color.Red
        Me.DbgVend.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbgVend.Images.Add(CType(resources.GetObject("DbgVend.Images"), System.Drawing.Image))
        Me.DbgVend.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbgVend.Location = New System.Drawing.Point(5, 65)
        Me.DbgVend.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbgVend.Name = "DbgVend"
        Me.DbgVend.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbgVend.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbgVend.PreviewInfo.ZoomFactor = 75.0R
        Me.DbgVend.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbgVend.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbgVend.RowHeight = 18
        Me.DbgVend.RowSubDividerColor = System.Drawing.Color.White
        Me.DbgVend.Size = New System.Drawing.Size(1341, 358)
        Me.DbgVend.TabIndex = 0
        Me.DbgVend.Text = "Vendor (Supplier) List"
        Me.DbgVend.UseCompatibleTextRendering = False
        Me.DbgVend.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbgVend.PropBag = resources.GetString("DbgVend.PropBag")
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(944, 437)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(85, 27)
        Me.BtnBrowse.TabIndex = 5
        Me.BtnBrowse.Text = "&View All"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'TxtSchName
        '
        Me.TxtSchName.Location = New System.Drawing.Point(743, 29)
        Me.TxtSchName.MaxLength = 50
        Me.TxtSchName.Name = "TxtSchName"
        Me.TxtSchName.Size = New System.Drawing.Size(348, 21)
        Me.TxtSchName.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(628, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 18)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "Vendor Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(784, 437)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 4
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
        Me.BtnEdit.Location = New System.Drawing.Point(433, 437)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(85, 27)
        Me.BtnEdit.TabIndex = 2
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(584, 437)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(85, 27)
        Me.BtnAdd.TabIndex = 3
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'TxtSchId
        '
        Me.TxtSchId.Location = New System.Drawing.Point(391, 29)
        Me.TxtSchId.MaxLength = 20
        Me.TxtSchId.Name = "TxtSchId"
        Me.TxtSchId.Size = New System.Drawing.Size(202, 21)
        Me.TxtSchId.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(207, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(182, 18)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Search by Vendor Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 429)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1353, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1352, 2)
        Me.GroupBox1.TabIndex = 79
        Me.GroupBox1.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'LookVend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1349, 476)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DbgVend)
        Me.Controls.Add(Me.BtnSelect)
        Me.Controls.Add(Me.TxtSchName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtSchId)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LookVend"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search / Browse Vendor (Supplier) Records"
        CType(Me.DbgVend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
End Class
