<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubLet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SubLet))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblInvoice = New System.Windows.Forms.Label()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.BtnAddNew = New System.Windows.Forms.Button()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.DbGSubLet = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGSubLet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 45)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1226, 2)
        Me.GroupBox1.TabIndex = 198
        Me.GroupBox1.TabStop = False
        '
        'LblInvoice
        '
        Me.LblInvoice.BackColor = System.Drawing.Color.Silver
        Me.LblInvoice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvoice.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblInvoice.Location = New System.Drawing.Point(532, 9)
        Me.LblInvoice.Name = "LblInvoice"
        Me.LblInvoice.Size = New System.Drawing.Size(168, 28)
        Me.LblInvoice.TabIndex = 197
        Me.LblInvoice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnDelete
        '
        Me.BtnDelete.AccessibleDescription = ""
        Me.BtnDelete.AccessibleName = ""
        Me.BtnDelete.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDelete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDelete.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDelete.Location = New System.Drawing.Point(391, 488)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(95, 27)
        Me.BtnDelete.TabIndex = 3
        Me.BtnDelete.Text = "&Delete "
        Me.BtnDelete.UseVisualStyleBackColor = False
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(628, 488)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(95, 27)
        Me.BtnPrint.TabIndex = 4
        Me.BtnPrint.Text = "&Print"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(238, 488)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(95, 27)
        Me.BtnEdit.TabIndex = 2
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 480)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1226, 2)
        Me.GbHorvRule.TabIndex = 196
        Me.GbHorvRule.TabStop = False
        '
        'BtnAddNew
        '
        Me.BtnAddNew.AccessibleDescription = ""
        Me.BtnAddNew.AccessibleName = ""
        Me.BtnAddNew.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAddNew.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAddNew.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAddNew.Location = New System.Drawing.Point(84, 488)
        Me.BtnAddNew.Name = "BtnAddNew"
        Me.BtnAddNew.Size = New System.Drawing.Size(95, 27)
        Me.BtnAddNew.TabIndex = 1
        Me.BtnAddNew.Text = "&Add"
        Me.BtnAddNew.UseVisualStyleBackColor = False
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(1000, 488)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(95, 27)
        Me.BtnBrowse.TabIndex = 6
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
        Me.BtnExit.Location = New System.Drawing.Point(843, 488)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(95, 27)
        Me.BtnExit.TabIndex = 5
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'DbGSubLet
        '
        Me.DbGSubLet.AllowUpdate = False
        Me.DbGSubLet.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGSubLet.Caption = "Invoice Sublet Job List"
        Me.DbGSubLet.CaptionHeight = 17
        Me.DbGSubLet.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGSubLet.ForeColor = System.Drawing.Color.Red
        Me.DbGSubLet.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGSubLet.Images.Add(CType(resources.GetObject("DbGSubLet.Images"), System.Drawing.Image))
        Me.DbGSubLet.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGSubLet.Location = New System.Drawing.Point(5, 53)
        Me.DbGSubLet.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGSubLet.Name = "DbGSubLet"
        Me.DbGSubLet.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGSubLet.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGSubLet.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGSubLet.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGSubLet.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGSubLet.RowHeight = 18
        Me.DbGSubLet.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGSubLet.Size = New System.Drawing.Size(1212, 420)
        Me.DbGSubLet.TabIndex = 0
        Me.DbGSubLet.Text = "Invoice Sublet Job List"
        Me.DbGSubLet.UseCompatibleTextRendering = False
        Me.DbGSubLet.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGSubLet.PropBag = resources.GetString("DbGSubLet.PropBag")
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'SubLet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1222, 526)
        Me.Controls.Add(Me.DbGSubLet)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblInvoice)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.BtnAddNew)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.BtnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SubLet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoice Sublet Job Request"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGSubLet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblInvoice As System.Windows.Forms.Label
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents BtnAddNew As System.Windows.Forms.Button
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents DbGSubLet As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
