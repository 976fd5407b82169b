<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CTInv
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CTInv))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.BtnViewWO = New System.Windows.Forms.Button()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnViewLabour = New System.Windows.Forms.Button()
        Me.BtnHeader = New System.Windows.Forms.Button()
        Me.BtnViewParts = New System.Windows.Forms.Button()
        Me.gbHorvRule = New System.Windows.Forms.GroupBox()
        Me.BtnBoth = New System.Windows.Forms.Button()
        Me.DbGInv = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGInv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnViewWO
        '
        Me.BtnViewWO.AccessibleDescription = ""
        Me.BtnViewWO.AccessibleName = ""
        Me.BtnViewWO.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnViewWO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnViewWO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnViewWO.Location = New System.Drawing.Point(904, 463)
        Me.BtnViewWO.Name = "BtnViewWO"
        Me.BtnViewWO.Size = New System.Drawing.Size(120, 27)
        Me.BtnViewWO.TabIndex = 5
        Me.BtnViewWO.Text = "&View W/O"
        Me.BtnViewWO.UseVisualStyleBackColor = False
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(1394, 463)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(120, 27)
        Me.BtnBrowse.TabIndex = 7
        Me.BtnBrowse.Text = "&View All"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(1143, 463)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(120, 27)
        Me.BtnExit.TabIndex = 6
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnViewLabour
        '
        Me.BtnViewLabour.AccessibleDescription = ""
        Me.BtnViewLabour.AccessibleName = ""
        Me.BtnViewLabour.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnViewLabour.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnViewLabour.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnViewLabour.Location = New System.Drawing.Point(671, 463)
        Me.BtnViewLabour.Name = "BtnViewLabour"
        Me.BtnViewLabour.Size = New System.Drawing.Size(120, 27)
        Me.BtnViewLabour.TabIndex = 4
        Me.BtnViewLabour.Text = "View &Labour"
        Me.BtnViewLabour.UseVisualStyleBackColor = False
        '
        'BtnHeader
        '
        Me.BtnHeader.AccessibleDescription = ""
        Me.BtnHeader.AccessibleName = ""
        Me.BtnHeader.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnHeader.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHeader.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnHeader.Location = New System.Drawing.Point(102, 463)
        Me.BtnHeader.Name = "BtnHeader"
        Me.BtnHeader.Size = New System.Drawing.Size(120, 27)
        Me.BtnHeader.TabIndex = 1
        Me.BtnHeader.Text = "View &Header"
        Me.BtnHeader.UseVisualStyleBackColor = False
        '
        'BtnViewParts
        '
        Me.BtnViewParts.AccessibleDescription = ""
        Me.BtnViewParts.AccessibleName = ""
        Me.BtnViewParts.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnViewParts.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnViewParts.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnViewParts.Location = New System.Drawing.Point(473, 463)
        Me.BtnViewParts.Name = "BtnViewParts"
        Me.BtnViewParts.Size = New System.Drawing.Size(120, 27)
        Me.BtnViewParts.TabIndex = 3
        Me.BtnViewParts.Text = "View &Parts"
        Me.BtnViewParts.UseVisualStyleBackColor = False
        '
        'gbHorvRule
        '
        Me.gbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.gbHorvRule.Location = New System.Drawing.Point(0, 451)
        Me.gbHorvRule.Name = "gbHorvRule"
        Me.gbHorvRule.Size = New System.Drawing.Size(1630, 2)
        Me.gbHorvRule.TabIndex = 89
        Me.gbHorvRule.TabStop = False
        '
        'BtnBoth
        '
        Me.BtnBoth.AccessibleDescription = ""
        Me.BtnBoth.AccessibleName = ""
        Me.BtnBoth.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBoth.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBoth.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBoth.Location = New System.Drawing.Point(276, 463)
        Me.BtnBoth.Name = "BtnBoth"
        Me.BtnBoth.Size = New System.Drawing.Size(120, 27)
        Me.BtnBoth.TabIndex = 2
        Me.BtnBoth.Text = "La&bour/Parts"
        Me.BtnBoth.UseVisualStyleBackColor = False
        '
        'DbGInv
        '
        Me.DbGInv.AllowUpdate = False
        Me.DbGInv.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGInv.Caption = "Invoice List"
        Me.DbGInv.CaptionHeight = 17
        Me.DbGInv.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGInv.ForeColor = System.Drawing.Color.Red
        Me.DbGInv.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGInv.Images.Add(CType(resources.GetObject("DbGInv.Images"), System.Drawing.Image))
        Me.DbGInv.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGInv.Location = New System.Drawing.Point(4, 12)
        Me.DbGInv.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGInv.Name = "DbGInv"
        Me.DbGInv.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGInv.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGInv.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGInv.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGInv.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGInv.RowHeight = 18
        Me.DbGInv.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGInv.Size = New System.Drawing.Size(1612, 433)
        Me.DbGInv.TabIndex = 0
        Me.DbGInv.Text = "Invoice List"
        Me.DbGInv.UseCompatibleTextRendering = False
        Me.DbGInv.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGInv.PropBag = resources.GetString("DbGInv.PropBag")
        '
        'CTInv
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1625, 502)
        Me.Controls.Add(Me.DbGInv)
        Me.Controls.Add(Me.BtnBoth)
        Me.Controls.Add(Me.BtnViewWO)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnViewLabour)
        Me.Controls.Add(Me.BtnHeader)
        Me.Controls.Add(Me.BtnViewParts)
        Me.Controls.Add(Me.gbHorvRule)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CTInv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoices by Vehicle"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGInv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents BtnViewWO As System.Windows.Forms.Button
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnViewLabour As System.Windows.Forms.Button
    Friend WithEvents BtnHeader As System.Windows.Forms.Button
    Friend WithEvents BtnViewParts As System.Windows.Forms.Button
    Friend WithEvents gbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBoth As System.Windows.Forms.Button
    Friend WithEvents DbGInv As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
