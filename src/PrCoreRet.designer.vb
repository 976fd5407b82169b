<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrCoreRet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrCoreRet))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnEMail = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GBLine = New System.Windows.Forms.GroupBox()
        Me.ChkAccounting = New System.Windows.Forms.CheckBox()
        Me.ChkOffice = New System.Windows.Forms.CheckBox()
        Me.ChkVendor = New System.Windows.Forms.CheckBox()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Pdoc = New C1.C1Preview.C1PrintDocument()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnEMail
        '
        Me.BtnEMail.AccessibleDescription = ""
        Me.BtnEMail.AccessibleName = ""
        Me.BtnEMail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEMail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEMail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEMail.Location = New System.Drawing.Point(290, 92)
        Me.BtnEMail.Name = "BtnEMail"
        Me.BtnEMail.Size = New System.Drawing.Size(80, 26)
        Me.BtnEMail.TabIndex = 5
        Me.BtnEMail.Text = "E-&Mail"
        Me.BtnEMail.UseVisualStyleBackColor = False
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(18, 92)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(80, 26)
        Me.BtnPrint.TabIndex = 3
        Me.BtnPrint.Text = "&Print"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'BtnPreview
        '
        Me.BtnPreview.AccessibleDescription = ""
        Me.BtnPreview.AccessibleName = ""
        Me.BtnPreview.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPreview.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPreview.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPreview.Location = New System.Drawing.Point(154, 92)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Size = New System.Drawing.Size(80, 26)
        Me.BtnPreview.TabIndex = 4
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
        Me.BtnExit.Location = New System.Drawing.Point(418, 92)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(80, 26)
        Me.BtnExit.TabIndex = 6
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GBLine
        '
        Me.GBLine.BackColor = System.Drawing.Color.Gray
        Me.GBLine.Location = New System.Drawing.Point(0, 84)
        Me.GBLine.Name = "GBLine"
        Me.GBLine.Size = New System.Drawing.Size(515, 2)
        Me.GBLine.TabIndex = 112
        Me.GBLine.TabStop = False
        '
        'ChkAccounting
        '
        Me.ChkAccounting.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkAccounting.Location = New System.Drawing.Point(172, 60)
        Me.ChkAccounting.Name = "ChkAccounting"
        Me.ChkAccounting.Size = New System.Drawing.Size(208, 22)
        Me.ChkAccounting.TabIndex = 2
        Me.ChkAccounting.Text = "Accounting Copy"
        '
        'ChkOffice
        '
        Me.ChkOffice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkOffice.Location = New System.Drawing.Point(172, 36)
        Me.ChkOffice.Name = "ChkOffice"
        Me.ChkOffice.Size = New System.Drawing.Size(208, 22)
        Me.ChkOffice.TabIndex = 1
        Me.ChkOffice.Text = "Office Copy"
        '
        'ChkVendor
        '
        Me.ChkVendor.Checked = True
        Me.ChkVendor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkVendor.Location = New System.Drawing.Point(172, 12)
        Me.ChkVendor.Name = "ChkVendor"
        Me.ChkVendor.Size = New System.Drawing.Size(208, 22)
        Me.ChkVendor.TabIndex = 0
        Me.ChkVendor.Text = "Vendor  Copy"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PrCoreRet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(515, 127)
        Me.Controls.Add(Me.BtnEMail)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GBLine)
        Me.Controls.Add(Me.ChkAccounting)
        Me.Controls.Add(Me.ChkOffice)
        Me.Controls.Add(Me.ChkVendor)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrCoreRet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Part / Core Return Request"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents BtnEMail As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GBLine As System.Windows.Forms.GroupBox
    Friend WithEvents ChkAccounting As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOffice As System.Windows.Forms.CheckBox
    Friend WithEvents ChkVendor As System.Windows.Forms.CheckBox
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Pdoc As C1.C1Preview.C1PrintDocument
End Class
