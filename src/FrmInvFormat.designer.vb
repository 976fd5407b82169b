<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInvFormat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInvFormat))
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label27 = New System.Windows.Forms.Label
        Me.CmbInvFormat = New System.Windows.Forms.ComboBox
        Me.BtnSave = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.BtnPreview = New System.Windows.Forms.Button
        Me.ChkInvoiceHorizontal = New System.Windows.Forms.CheckBox
        Me.ChkWOReq_Invoice = New System.Windows.Forms.CheckBox
        Me.ChkPrintNameOnInvoice = New System.Windows.Forms.CheckBox
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label27.Location = New System.Drawing.Point(58, 138)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(135, 18)
        Me.Label27.TabIndex = 216
        Me.Label27.Text = "Invoice Format:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbInvFormat
        '
        Me.CmbInvFormat.BackColor = System.Drawing.Color.White
        Me.CmbInvFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbInvFormat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmbInvFormat.Items.AddRange(New Object() {"FORMAT 1", "FORMAT 2", "FORMAT 3", "FORMAT 4"})
        Me.CmbInvFormat.Location = New System.Drawing.Point(194, 136)
        Me.CmbInvFormat.Name = "CmbInvFormat"
        Me.CmbInvFormat.Size = New System.Drawing.Size(208, 23)
        Me.CmbInvFormat.TabIndex = 3
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(143, 186)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 28)
        Me.BtnSave.TabIndex = 5
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(326, 186)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(90, 28)
        Me.BtnExit.TabIndex = 6
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox4.Location = New System.Drawing.Point(0, 178)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(588, 2)
        Me.GroupBox4.TabIndex = 219
        Me.GroupBox4.TabStop = False
        '
        'BtnPreview
        '
        Me.BtnPreview.AccessibleDescription = ""
        Me.BtnPreview.AccessibleName = ""
        Me.BtnPreview.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPreview.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPreview.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPreview.Location = New System.Drawing.Point(431, 138)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Size = New System.Drawing.Size(85, 27)
        Me.BtnPreview.TabIndex = 4
        Me.BtnPreview.Text = "&Preview"
        Me.BtnPreview.UseVisualStyleBackColor = False
        '
        'ChkInvoiceHorizontal
        '
        Me.ChkInvoiceHorizontal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkInvoiceHorizontal.Location = New System.Drawing.Point(194, 21)
        Me.ChkInvoiceHorizontal.Name = "ChkInvoiceHorizontal"
        Me.ChkInvoiceHorizontal.Size = New System.Drawing.Size(334, 19)
        Me.ChkInvoiceHorizontal.TabIndex = 0
        Me.ChkInvoiceHorizontal.Tag = "CHKINVOICEHORIZONTAL"
        Me.ChkInvoiceHorizontal.Text = "Print Horizontal lines on Invoice Printout"
        '
        'ChkWOReq_Invoice
        '
        Me.ChkWOReq_Invoice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkWOReq_Invoice.Location = New System.Drawing.Point(194, 56)
        Me.ChkWOReq_Invoice.Name = "ChkWOReq_Invoice"
        Me.ChkWOReq_Invoice.Size = New System.Drawing.Size(334, 19)
        Me.ChkWOReq_Invoice.TabIndex = 1
        Me.ChkWOReq_Invoice.Tag = "CHKWOREQ_INVOICE"
        Me.ChkWOReq_Invoice.Text = "Print Work Order Request on Invoice"
        '
        'ChkPrintNameOnInvoice
        '
        Me.ChkPrintNameOnInvoice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkPrintNameOnInvoice.Location = New System.Drawing.Point(194, 91)
        Me.ChkPrintNameOnInvoice.Name = "ChkPrintNameOnInvoice"
        Me.ChkPrintNameOnInvoice.Size = New System.Drawing.Size(334, 19)
        Me.ChkPrintNameOnInvoice.TabIndex = 2
        Me.ChkPrintNameOnInvoice.Tag = "PRINTNAMEONINVOICE"
        Me.ChkPrintNameOnInvoice.Text = "Print Your Company Name on Invoice printout"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'FrmInvFormat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 227)
        Me.Controls.Add(Me.ChkPrintNameOnInvoice)
        Me.Controls.Add(Me.ChkWOReq_Invoice)
        Me.Controls.Add(Me.ChkInvoiceHorizontal)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.CmbInvFormat)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmInvFormat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoice Format"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CmbInvFormat As System.Windows.Forms.ComboBox
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents ChkInvoiceHorizontal As System.Windows.Forms.CheckBox
    Friend WithEvents ChkWOReq_Invoice As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPrintNameOnInvoice As System.Windows.Forms.CheckBox
End Class
