<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class POInvWo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(POInvWo))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1NWorkOrderNumber = New C1.Win.C1Input.C1NumericEdit()
        Me.LstWONum = New System.Windows.Forms.ListBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.C1NInvoice = New C1.Win.C1Input.C1NumericEdit()
        Me.LstInvoice = New System.Windows.Forms.ListBox()
        Me.LblCity = New System.Windows.Forms.Label()
        Me.LblPoNum = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtPayableInvoice = New System.Windows.Forms.TextBox()
        Me.LstApInvoice = New System.Windows.Forms.ListBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NWorkOrderNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(99, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(520, 25)
        Me.Label8.TabIndex = 1179
        Me.Label8.Text = "IA/R, A/P nvoice, Work Order Numbers linked to this Purchase Order Number"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'C1NWorkOrderNumber
        '
        Me.C1NWorkOrderNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1NWorkOrderNumber.DataType = GetType(Long)
        Me.C1NWorkOrderNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NWorkOrderNumber.FormatType = C1.Win.C1Input.FormatTypeEnum.NumericEdit
        Me.C1NWorkOrderNumber.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NWorkOrderNumber.Location = New System.Drawing.Point(496, 79)
        Me.C1NWorkOrderNumber.Name = "C1NWorkOrderNumber"
        Me.C1NWorkOrderNumber.Size = New System.Drawing.Size(136, 19)
        Me.C1NWorkOrderNumber.TabIndex = 2
        Me.C1NWorkOrderNumber.Tag = Nothing
        Me.C1NWorkOrderNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NWorkOrderNumber.Value = CType(0, Long)
        '
        'LstWONum
        '
        Me.LstWONum.FormattingEnabled = True
        Me.LstWONum.ItemHeight = 15
        Me.LstWONum.Location = New System.Drawing.Point(496, 106)
        Me.LstWONum.Name = "LstWONum"
        Me.LstWONum.Size = New System.Drawing.Size(130, 199)
        Me.LstWONum.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(343, 79)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 18)
        Me.Label7.TabIndex = 1178
        Me.Label7.Text = "Work Order Number:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NInvoice
        '
        Me.C1NInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.C1NInvoice.DataType = GetType(Long)
        Me.C1NInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NInvoice.FormatType = C1.Win.C1Input.FormatTypeEnum.NumericEdit
        Me.C1NInvoice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NInvoice.Location = New System.Drawing.Point(166, 79)
        Me.C1NInvoice.Name = "C1NInvoice"
        Me.C1NInvoice.Size = New System.Drawing.Size(136, 19)
        Me.C1NInvoice.TabIndex = 0
        Me.C1NInvoice.Tag = Nothing
        Me.C1NInvoice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NInvoice.Value = CType(0, Long)
        '
        'LstInvoice
        '
        Me.LstInvoice.FormattingEnabled = True
        Me.LstInvoice.ItemHeight = 15
        Me.LstInvoice.Location = New System.Drawing.Point(166, 106)
        Me.LstInvoice.Name = "LstInvoice"
        Me.LstInvoice.Size = New System.Drawing.Size(130, 199)
        Me.LstInvoice.TabIndex = 1
        '
        'LblCity
        '
        Me.LblCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCity.Location = New System.Drawing.Point(21, 79)
        Me.LblCity.Name = "LblCity"
        Me.LblCity.Size = New System.Drawing.Size(144, 18)
        Me.LblCity.TabIndex = 1177
        Me.LblCity.Text = "A/R Invoice Number:"
        Me.LblCity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPoNum
        '
        Me.LblPoNum.BackColor = System.Drawing.Color.Ivory
        Me.LblPoNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPoNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPoNum.ForeColor = System.Drawing.Color.Red
        Me.LblPoNum.Location = New System.Drawing.Point(277, 9)
        Me.LblPoNum.Name = "LblPoNum"
        Me.LblPoNum.Size = New System.Drawing.Size(168, 24)
        Me.LblPoNum.TabIndex = 1180
        Me.LblPoNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(65, 323)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(229, 18)
        Me.Label1.TabIndex = 1183
        Me.Label1.Text = "Vendor (Supplier) Invoice Number:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPayableInvoice
        '
        Me.TxtPayableInvoice.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPayableInvoice.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPayableInvoice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPayableInvoice.Location = New System.Drawing.Point(295, 323)
        Me.TxtPayableInvoice.MaxLength = 20
        Me.TxtPayableInvoice.Name = "TxtPayableInvoice"
        Me.TxtPayableInvoice.Size = New System.Drawing.Size(212, 21)
        Me.TxtPayableInvoice.TabIndex = 4
        Me.TxtPayableInvoice.Tag = "PAYABLEINVOICE"
        '
        'LstApInvoice
        '
        Me.LstApInvoice.FormattingEnabled = True
        Me.LstApInvoice.ItemHeight = 15
        Me.LstApInvoice.Location = New System.Drawing.Point(295, 354)
        Me.LstApInvoice.Name = "LstApInvoice"
        Me.LstApInvoice.Size = New System.Drawing.Size(167, 199)
        Me.LstApInvoice.TabIndex = 5
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 568)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(709, 2)
        Me.GroupBox3.TabIndex = 1186
        Me.GroupBox3.TabStop = False
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(240, 576)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(85, 27)
        Me.BtnSave.TabIndex = 6
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(389, 576)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 27)
        Me.BtnCancel.TabIndex = 7
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 315)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(709, 2)
        Me.GroupBox1.TabIndex = 1187
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 70)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(709, 2)
        Me.GroupBox2.TabIndex = 1188
        Me.GroupBox2.TabStop = False
        '
        'POInvWo
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(706, 613)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtPayableInvoice)
        Me.Controls.Add(Me.LstApInvoice)
        Me.Controls.Add(Me.LblPoNum)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.C1NWorkOrderNumber)
        Me.Controls.Add(Me.LstWONum)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.C1NInvoice)
        Me.Controls.Add(Me.LstInvoice)
        Me.Controls.Add(Me.LblCity)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "POInvWo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoice and Work Orders Linked to Purchase Order"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NWorkOrderNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents C1NWorkOrderNumber As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LstWONum As System.Windows.Forms.ListBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents C1NInvoice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LstInvoice As System.Windows.Forms.ListBox
    Friend WithEvents LblCity As System.Windows.Forms.Label
    Friend WithEvents LblPoNum As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtPayableInvoice As System.Windows.Forms.TextBox
    Friend WithEvents LstApInvoice As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
