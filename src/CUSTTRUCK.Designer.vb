<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustTruck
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustTruck))
        Me.LblCustomer = New System.Windows.Forms.Label()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.BtnHistory = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.CustMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.MnuTruckInvoices = New System.Windows.Forms.MenuItem()
        Me.MnuTruckMaintenance = New System.Windows.Forms.MenuItem()
        Me.MnuTruckOwners = New System.Windows.Forms.MenuItem()
        Me.MnuTruckDocs = New System.Windows.Forms.MenuItem()
        Me.MnuTruckExit = New System.Windows.Forms.MenuItem()
        Me.DbGTruck = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.TBarSTruck = New System.Windows.Forms.ToolStrip()
        Me.TBTruckInv = New System.Windows.Forms.ToolStripButton()
        Me.TBMaintSch = New System.Windows.Forms.ToolStripButton()
        Me.TBLien = New System.Windows.Forms.ToolStripButton()
        Me.TBDocuments = New System.Windows.Forms.ToolStripButton()
        Me.TBExit = New System.Windows.Forms.ToolStripButton()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGTruck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TBarSTruck.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblCustomer
        '
        Me.LblCustomer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustomer.ForeColor = System.Drawing.Color.Blue
        Me.LblCustomer.Location = New System.Drawing.Point(355, 41)
        Me.LblCustomer.Name = "LblCustomer"
        Me.LblCustomer.Size = New System.Drawing.Size(603, 21)
        Me.LblCustomer.TabIndex = 5
        Me.LblCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblCustomer.UseMnemonic = False
        '
        'BtnBrowse
        '
        Me.BtnBrowse.AccessibleDescription = ""
        Me.BtnBrowse.AccessibleName = ""
        Me.BtnBrowse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnBrowse.Location = New System.Drawing.Point(1090, 526)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(110, 27)
        Me.BtnBrowse.TabIndex = 6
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
        Me.BtnExit.Location = New System.Drawing.Point(907, 526)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(110, 27)
        Me.BtnExit.TabIndex = 5
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnDel
        '
        Me.BtnDel.AccessibleDescription = ""
        Me.BtnDel.AccessibleName = ""
        Me.BtnDel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDel.Location = New System.Drawing.Point(477, 526)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(110, 27)
        Me.BtnDel.TabIndex = 3
        Me.BtnDel.Text = "&Delete"
        Me.BtnDel.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(104, 526)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(110, 27)
        Me.BtnEdit.TabIndex = 1
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(280, 526)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(110, 27)
        Me.BtnAdd.TabIndex = 2
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 518)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1349, 2)
        Me.GbHorvRule.TabIndex = 82
        Me.GbHorvRule.TabStop = False
        '
        'BtnHistory
        '
        Me.BtnHistory.AccessibleDescription = ""
        Me.BtnHistory.AccessibleName = ""
        Me.BtnHistory.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnHistory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnHistory.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnHistory.Location = New System.Drawing.Point(695, 526)
        Me.BtnHistory.Name = "BtnHistory"
        Me.BtnHistory.Size = New System.Drawing.Size(110, 27)
        Me.BtnHistory.TabIndex = 4
        Me.BtnHistory.Text = "&Invoice List"
        Me.BtnHistory.UseVisualStyleBackColor = False
        '
        'CustMenu
        '
        Me.CustMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuTruckInvoices, Me.MnuTruckMaintenance, Me.MnuTruckOwners, Me.MnuTruckDocs, Me.MnuTruckExit})
        '
        'MnuTruckInvoices
        '
        Me.MnuTruckInvoices.Index = 0
        Me.MnuTruckInvoices.Text = "&Invoices"
        '
        'MnuTruckMaintenance
        '
        Me.MnuTruckMaintenance.Index = 1
        Me.MnuTruckMaintenance.Text = "&Maintenance Schedule"
        '
        'MnuTruckOwners
        '
        Me.MnuTruckOwners.Index = 2
        Me.MnuTruckOwners.Text = "&Vehicle Lien Holders"
        '
        'MnuTruckDocs
        '
        Me.MnuTruckDocs.Index = 3
        Me.MnuTruckDocs.Text = "&Documents"
        '
        'MnuTruckExit
        '
        Me.MnuTruckExit.Index = 4
        Me.MnuTruckExit.Text = "E&xit"
        '
        'DbGTruck
        '
        Me.DbGTruck.AllowUpdate = False
        Me.DbGTruck.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGTruck.Caption = "Customer Vehicle List"
        Me.DbGTruck.CaptionHeight = 17
        Me.DbGTruck.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGTruck.ForeColor = System.Drawing.Color.Red
        Me.DbGTruck.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGTruck.Images.Add(CType(resources.GetObject("DbGTruck.Images"), System.Drawing.Image))
        Me.DbGTruck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGTruck.Location = New System.Drawing.Point(9, 65)
        Me.DbGTruck.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGTruck.Name = "DbGTruck"
        Me.DbGTruck.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGTruck.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGTruck.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGTruck.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGTruck.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGTruck.RowHeight = 18
        Me.DbGTruck.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGTruck.Size = New System.Drawing.Size(1324, 443)
        Me.DbGTruck.TabIndex = 0
        Me.DbGTruck.Text = "Customer Vehicle List"
        Me.DbGTruck.UseCompatibleTextRendering = False
        Me.DbGTruck.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGTruck.PropBag = resources.GetString("DbGTruck.PropBag")
        '
        'TBarSTruck
        '
        Me.TBarSTruck.BackColor = System.Drawing.Color.Gainsboro
        Me.TBarSTruck.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.TBarSTruck.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBTruckInv, Me.TBMaintSch, Me.TBLien, Me.TBDocuments, Me.TBExit})
        Me.TBarSTruck.Location = New System.Drawing.Point(0, 0)
        Me.TBarSTruck.Name = "TBarSTruck"
        Me.TBarSTruck.Size = New System.Drawing.Size(1345, 27)
        Me.TBarSTruck.TabIndex = 172
        '
        'TBTruckInv
        '
        Me.TBTruckInv.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBTruckInv.Image = CType(resources.GetObject("TBTruckInv.Image"), System.Drawing.Image)
        Me.TBTruckInv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBTruckInv.Name = "TBTruckInv"
        Me.TBTruckInv.Size = New System.Drawing.Size(24, 24)
        Me.TBTruckInv.Text = "Invoices"
        Me.TBTruckInv.ToolTipText = "Invoices Issued on Truck Selected"
        '
        'TBMaintSch
        '
        Me.TBMaintSch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBMaintSch.Image = CType(resources.GetObject("TBMaintSch.Image"), System.Drawing.Image)
        Me.TBMaintSch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBMaintSch.Name = "TBMaintSch"
        Me.TBMaintSch.Size = New System.Drawing.Size(24, 24)
        Me.TBMaintSch.Text = "Maintenance Schedule"
        Me.TBMaintSch.ToolTipText = "Maintenance Schedule"
        '
        'TBLien
        '
        Me.TBLien.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBLien.Image = CType(resources.GetObject("TBLien.Image"), System.Drawing.Image)
        Me.TBLien.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBLien.Name = "TBLien"
        Me.TBLien.Size = New System.Drawing.Size(24, 24)
        Me.TBLien.Text = "Lien Holders"
        Me.TBLien.ToolTipText = "Vehicle Lien Holders"
        '
        'TBDocuments
        '
        Me.TBDocuments.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBDocuments.Image = CType(resources.GetObject("TBDocuments.Image"), System.Drawing.Image)
        Me.TBDocuments.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBDocuments.Name = "TBDocuments"
        Me.TBDocuments.Size = New System.Drawing.Size(24, 24)
        Me.TBDocuments.Text = "Documents"
        '
        'TBExit
        '
        Me.TBExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBExit.Image = CType(resources.GetObject("TBExit.Image"), System.Drawing.Image)
        Me.TBExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBExit.Name = "TBExit"
        Me.TBExit.Size = New System.Drawing.Size(24, 24)
        Me.TBExit.Text = "Exit"
        Me.TBExit.ToolTipText = "Close and Exit Customer Vehicle Maintenance Schedule Screen"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'CustTruck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1345, 565)
        Me.Controls.Add(Me.TBarSTruck)
        Me.Controls.Add(Me.DbGTruck)
        Me.Controls.Add(Me.BtnHistory)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.LblCustomer)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.Menu = Me.CustMenu
        Me.Name = "CustTruck"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customer Vehicle List (Units)"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGTruck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TBarSTruck.ResumeLayout(False)
        Me.TBarSTruck.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblCustomer As System.Windows.Forms.Label
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents BtnHistory As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents CustMenu As System.Windows.Forms.MainMenu
    Friend WithEvents MnuTruckInvoices As System.Windows.Forms.MenuItem
    Friend WithEvents MnuTruckMaintenance As System.Windows.Forms.MenuItem
    Friend WithEvents MnuTruckOwners As System.Windows.Forms.MenuItem
    Friend WithEvents MnuTruckExit As System.Windows.Forms.MenuItem
    Friend WithEvents MnuTruckDocs As System.Windows.Forms.MenuItem
    Friend WithEvents DbGTruck As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents TBarSTruck As System.Windows.Forms.ToolStrip
    Friend WithEvents TBTruckInv As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBMaintSch As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBLien As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBDocuments As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBExit As System.Windows.Forms.ToolStripButton
End Class
