<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLienInv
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLienInv))
        Me.LblCustomer = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnRem = New System.Windows.Forms.Button()
        Me.BtnLinkLein = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.DbGTrOwn = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGTrOwn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblCustomer
        '
        Me.LblCustomer.BackColor = System.Drawing.Color.Silver
        Me.LblCustomer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustomer.ForeColor = System.Drawing.Color.Navy
        Me.LblCustomer.Location = New System.Drawing.Point(186, 9)
        Me.LblCustomer.Name = "LblCustomer"
        Me.LblCustomer.Size = New System.Drawing.Size(997, 21)
        Me.LblCustomer.TabIndex = 238
        Me.LblCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblCustomer.UseMnemonic = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(1238, 337)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 29)
        Me.BtnExit.TabIndex = 5
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnRem
        '
        Me.BtnRem.AccessibleDescription = ""
        Me.BtnRem.AccessibleName = ""
        Me.BtnRem.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnRem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRem.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnRem.Location = New System.Drawing.Point(292, 337)
        Me.BtnRem.Name = "BtnRem"
        Me.BtnRem.Size = New System.Drawing.Size(221, 29)
        Me.BtnRem.TabIndex = 2
        Me.BtnRem.Text = "&Remove Invoice From Lien Holder"
        Me.BtnRem.UseVisualStyleBackColor = False
        '
        'BtnLinkLein
        '
        Me.BtnLinkLein.AccessibleDescription = ""
        Me.BtnLinkLein.AccessibleName = ""
        Me.BtnLinkLein.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnLinkLein.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnLinkLein.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnLinkLein.Location = New System.Drawing.Point(51, 337)
        Me.BtnLinkLein.Name = "BtnLinkLein"
        Me.BtnLinkLein.Size = New System.Drawing.Size(184, 29)
        Me.BtnLinkLein.TabIndex = 1
        Me.BtnLinkLein.Text = "&Link Invoice to Lien Holder"
        Me.BtnLinkLein.UseVisualStyleBackColor = False
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(730, 337)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(160, 29)
        Me.BtnAdd.TabIndex = 3
        Me.BtnAdd.Text = "&Add New Lien Holder"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 329)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1396, 2)
        Me.GbHorvRule.TabIndex = 243
        Me.GbHorvRule.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(961, 337)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(129, 29)
        Me.BtnEdit.TabIndex = 4
        Me.BtnEdit.Text = "&Edit Lien Holder"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'DbGTrOwn
        '
        Me.DbGTrOwn.AllowUpdate = False
        Me.DbGTrOwn.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGTrOwn.Caption = "Vehicle Lien Holders on Vehicle"
        Me.DbGTrOwn.CaptionHeight = 17
        Me.DbGTrOwn.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGTrOwn.ForeColor = System.Drawing.Color.Red
        Me.DbGTrOwn.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGTrOwn.Images.Add(CType(resources.GetObject("DbGTrOwn.Images"), System.Drawing.Image))
        Me.DbGTrOwn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGTrOwn.Location = New System.Drawing.Point(12, 48)
        Me.DbGTrOwn.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGTrOwn.Name = "DbGTrOwn"
        Me.DbGTrOwn.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGTrOwn.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGTrOwn.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGTrOwn.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGTrOwn.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGTrOwn.RowHeight = 18
        Me.DbGTrOwn.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGTrOwn.Size = New System.Drawing.Size(1372, 275)
        Me.DbGTrOwn.TabIndex = 0
        Me.DbGTrOwn.Text = "Vehicle Lien Holders on Vehicle"
        Me.DbGTrOwn.UseCompatibleTextRendering = False
        Me.DbGTrOwn.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2007Blue
        Me.DbGTrOwn.PropBag = resources.GetString("DbGTrOwn.PropBag")
        '
        'FrmLienInv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1392, 381)
        Me.Controls.Add(Me.DbGTrOwn)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnRem)
        Me.Controls.Add(Me.BtnLinkLein)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.LblCustomer)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLienInv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lien Holders on Vehicle"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGTrOwn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblCustomer As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnRem As System.Windows.Forms.Button
    Friend WithEvents BtnLinkLein As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents DbGTrOwn As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
