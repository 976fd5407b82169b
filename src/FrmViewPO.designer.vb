<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmViewPO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmViewPO))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.DbGInvWo = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnExit = New System.Windows.Forms.Button()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGInvWo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DbGInvWo
        '
        Me.DbGInvWo.AllowUpdate = False
        Me.DbGInvWo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGInvWo.Caption = "Parts PO #'s on Invoice"
        Me.DbGInvWo.CaptionHeight = 17
        Me.DbGInvWo.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGInvWo.ForeColor = System.Drawing.Color.Red
        Me.DbGInvWo.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGInvWo.Images.Add(CType(resources.GetObject("DbGInvWo.Images"), System.Drawing.Image))
        Me.DbGInvWo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGInvWo.Location = New System.Drawing.Point(12, 12)
        Me.DbGInvWo.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGInvWo.Name = "DbGInvWo"
        Me.DbGInvWo.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGInvWo.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGInvWo.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGInvWo.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGInvWo.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGInvWo.RowHeight = 18
        Me.DbGInvWo.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGInvWo.Size = New System.Drawing.Size(316, 310)
        Me.DbGInvWo.TabIndex = 211
        Me.DbGInvWo.Text = "Purchase Order (PO) Detail List"
        Me.DbGInvWo.UseCompatibleTextRendering = False
        Me.DbGInvWo.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGInvWo.PropBag = resources.GetString("DbGInvWo.PropBag")
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 334)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(342, 2)
        Me.GroupBox2.TabIndex = 213
        Me.GroupBox2.TabStop = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(116, 342)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(110, 27)
        Me.BtnExit.TabIndex = 1
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'FrmViewPO
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(342, 381)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.DbGInvWo)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmViewPO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "View Parts Purchase Orders by Invoice"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGInvWo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents DbGInvWo As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
End Class
