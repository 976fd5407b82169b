<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGetLetter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGetLetter))
        Me.DbGLetters = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.BtnSelect = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.DbGLetters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DbGLetters
        '
        Me.DbGLetters.AllowUpdate = False
        Me.DbGLetters.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGLetters.Caption = "Letters/Documents"
        Me.DbGLetters.CaptionHeight = 17
        Me.DbGLetters.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGLetters.ForeColor = System.Drawing.Color.Red
        Me.DbGLetters.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGLetters.Images.Add(CType(resources.GetObject("DbGLetters.Images"), System.Drawing.Image))
        Me.DbGLetters.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGLetters.Location = New System.Drawing.Point(12, 29)
        Me.DbGLetters.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGLetters.Name = "DbGLetters"
        Me.DbGLetters.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGLetters.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGLetters.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGLetters.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGLetters.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGLetters.RowHeight = 18
        Me.DbGLetters.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGLetters.Size = New System.Drawing.Size(827, 383)
        Me.DbGLetters.TabIndex = 0
        Me.DbGLetters.Text = "Work Order List"
        Me.DbGLetters.UseCompatibleTextRendering = False
        Me.DbGLetters.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGLetters.PropBag = resources.GetString("DbGLetters.PropBag")
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 418)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(850, 2)
        Me.GbHorvRule.TabIndex = 82
        Me.GbHorvRule.TabStop = False
        '
        'BtnSelect
        '
        Me.BtnSelect.AccessibleDescription = ""
        Me.BtnSelect.AccessibleName = ""
        Me.BtnSelect.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSelect.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSelect.Location = New System.Drawing.Point(260, 426)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(85, 27)
        Me.BtnSelect.TabIndex = 1
        Me.BtnSelect.Text = "&Select"
        Me.BtnSelect.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(455, 426)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 2
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'FrmGetLetter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(846, 466)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.BtnSelect)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.DbGLetters)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGetLetter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Letter/Document"
        CType(Me.DbGLetters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DbGLetters As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSelect As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
End Class
