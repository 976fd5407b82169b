<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrVendList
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

	Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
	Friend WithEvents ChkDetail As System.Windows.Forms.CheckBox
	Friend WithEvents GBLine2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkName As System.Windows.Forms.CheckBox
    Friend WithEvents ChkVendId As System.Windows.Forms.CheckBox
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
	Friend WithEvents BtnExit As System.Windows.Forms.Button
	Friend WithEvents Pdoc As C1.C1Preview.C1PrintDocument
	Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
	Friend WithEvents GbLine As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.   
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrVendList))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ChkDetail = New System.Windows.Forms.CheckBox()
        Me.GBLine2 = New System.Windows.Forms.GroupBox()
        Me.ChkName = New System.Windows.Forms.CheckBox()
        Me.ChkVendId = New System.Windows.Forms.CheckBox()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GbLine = New System.Windows.Forms.GroupBox()
        Me.Pdoc = New C1.C1Preview.C1PrintDocument()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkDetail
        '
        Me.ChkDetail.BackColor = System.Drawing.SystemColors.Control
        Me.ChkDetail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDetail.ForeColor = System.Drawing.Color.Black
        Me.ChkDetail.Location = New System.Drawing.Point(232, 96)
        Me.ChkDetail.Name = "ChkDetail"
        Me.ChkDetail.Size = New System.Drawing.Size(256, 19)
        Me.ChkDetail.TabIndex = 2
        Me.ChkDetail.Text = "Print Detail List"
        Me.ChkDetail.UseVisualStyleBackColor = False
        '
        'GBLine2
        '
        Me.GBLine2.BackColor = System.Drawing.Color.Gray
        Me.GBLine2.Location = New System.Drawing.Point(0, 80)
        Me.GBLine2.Name = "GBLine2"
        Me.GBLine2.Size = New System.Drawing.Size(678, 2)
        Me.GBLine2.TabIndex = 253
        Me.GBLine2.TabStop = False
        '
        'ChkName
        '
        Me.ChkName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkName.Location = New System.Drawing.Point(232, 56)
        Me.ChkName.Name = "ChkName"
        Me.ChkName.Size = New System.Drawing.Size(216, 19)
        Me.ChkName.TabIndex = 1
        Me.ChkName.Text = "Sort by Vendor Name"
        '
        'ChkVendId
        '
        Me.ChkVendId.Checked = True
        Me.ChkVendId.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkVendId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkVendId.Location = New System.Drawing.Point(232, 24)
        Me.ChkVendId.Name = "ChkVendId"
        Me.ChkVendId.Size = New System.Drawing.Size(208, 19)
        Me.ChkVendId.TabIndex = 0
        Me.ChkVendId.Text = "Sort by Vendor Code"
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(286, 128)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(85, 27)
        Me.BtnPrint.TabIndex = 4
        Me.BtnPrint.Text = "&Print"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.Color.Silver
        Me.LblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMsg.ForeColor = System.Drawing.Color.Navy
        Me.LblMsg.Location = New System.Drawing.Point(456, 35)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(208, 40)
        Me.LblMsg.TabIndex = 252
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMsg.Visible = False
        '
        'BtnPreview
        '
        Me.BtnPreview.AccessibleDescription = ""
        Me.BtnPreview.AccessibleName = ""
        Me.BtnPreview.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPreview.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPreview.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPreview.Location = New System.Drawing.Point(105, 128)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Size = New System.Drawing.Size(85, 27)
        Me.BtnPreview.TabIndex = 3
        Me.BtnPreview.Text = "P&review"
        Me.BtnPreview.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(475, 128)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 5
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbLine
        '
        Me.GbLine.BackColor = System.Drawing.Color.Gray
        Me.GbLine.Location = New System.Drawing.Point(0, 120)
        Me.GbLine.Name = "GbLine"
        Me.GbLine.Size = New System.Drawing.Size(678, 2)
        Me.GbLine.TabIndex = 251
        Me.GbLine.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PrVendList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 162)
        Me.Controls.Add(Me.ChkDetail)
        Me.Controls.Add(Me.GBLine2)
        Me.Controls.Add(Me.ChkName)
        Me.Controls.Add(Me.ChkVendId)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbLine)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrVendList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Vendor List"
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
