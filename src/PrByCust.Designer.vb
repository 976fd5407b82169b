<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrByCust
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents Pdoc As C1.C1Preview.C1PrintDocument
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents BtnEMail As System.Windows.Forms.Button
    Friend WithEvents ChkInvDate As System.Windows.Forms.CheckBox
    Friend WithEvents ChkInvoiceNo As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrByCust))
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Pdoc = New C1.C1Preview.C1PrintDocument()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.BtnEMail = New System.Windows.Forms.Button()
        Me.ChkInvDate = New System.Windows.Forms.CheckBox()
        Me.ChkInvoiceNo = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(115, 95)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(85, 27)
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
        Me.BtnPreview.Location = New System.Drawing.Point(9, 95)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Size = New System.Drawing.Size(85, 27)
        Me.BtnPreview.TabIndex = 2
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
        Me.BtnExit.Location = New System.Drawing.Point(364, 95)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 5
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnEMail
        '
        Me.BtnEMail.AccessibleDescription = ""
        Me.BtnEMail.AccessibleName = ""
        Me.BtnEMail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEMail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEMail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEMail.Location = New System.Drawing.Point(252, 95)
        Me.BtnEMail.Name = "BtnEMail"
        Me.BtnEMail.Size = New System.Drawing.Size(85, 27)
        Me.BtnEMail.TabIndex = 4
        Me.BtnEMail.Text = "&E-Mail"
        Me.BtnEMail.UseVisualStyleBackColor = False
        '
        'ChkInvDate
        '
        Me.ChkInvDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkInvDate.Location = New System.Drawing.Point(133, 53)
        Me.ChkInvDate.Name = "ChkInvDate"
        Me.ChkInvDate.Size = New System.Drawing.Size(256, 19)
        Me.ChkInvDate.TabIndex = 1
        Me.ChkInvDate.Text = "Sort By Invoice Date"
        '
        'ChkInvoiceNo
        '
        Me.ChkInvoiceNo.Checked = True
        Me.ChkInvoiceNo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkInvoiceNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkInvoiceNo.Location = New System.Drawing.Point(133, 29)
        Me.ChkInvoiceNo.Name = "ChkInvoiceNo"
        Me.ChkInvoiceNo.Size = New System.Drawing.Size(256, 19)
        Me.ChkInvoiceNo.TabIndex = 0
        Me.ChkInvoiceNo.Text = "Sort by Invoice Number"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 87)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(463, 2)
        Me.GroupBox3.TabIndex = 185
        Me.GroupBox3.TabStop = False
        '
        'PrByCust
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(461, 134)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ChkInvDate)
        Me.Controls.Add(Me.ChkInvoiceNo)
        Me.Controls.Add(Me.BtnEMail)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.BtnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrByCust"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Customer Outstanding Invoice List"
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
