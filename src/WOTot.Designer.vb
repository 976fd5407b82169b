<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WOTot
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WOTot))
        Me.LblOtherTax2Text = New System.Windows.Forms.Label()
        Me.LblOtherTax2 = New System.Windows.Forms.Label()
        Me.LblOtherTax1Text = New System.Windows.Forms.Label()
        Me.LblOtherTax1 = New System.Windows.Forms.Label()
        Me.LblPstText = New System.Windows.Forms.Label()
        Me.LblPst = New System.Windows.Forms.Label()
        Me.LblGstText = New System.Windows.Forms.Label()
        Me.LblGst = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.LblSubTot = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.LblSupplies = New System.Windows.Forms.Label()
        Me.LblLabouCap = New System.Windows.Forms.Label()
        Me.LblLabour = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LblParts = New System.Windows.Forms.Label()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblLevy = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblOtherTax3Text = New System.Windows.Forms.Label()
        Me.LblOtherTax3 = New System.Windows.Forms.Label()
        Me.LblOtherTax4Text = New System.Windows.Forms.Label()
        Me.LblOtherTax4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LblOtherTax2Text
        '
        Me.LblOtherTax2Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax2Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2Text.Location = New System.Drawing.Point(4, 212)
        Me.LblOtherTax2Text.Name = "LblOtherTax2Text"
        Me.LblOtherTax2Text.Size = New System.Drawing.Size(125, 18)
        Me.LblOtherTax2Text.TabIndex = 434
        Me.LblOtherTax2Text.Text = "Other Tax 2:"
        Me.LblOtherTax2Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax2
        '
        Me.LblOtherTax2.BackColor = System.Drawing.Color.White
        Me.LblOtherTax2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax2.Location = New System.Drawing.Point(131, 212)
        Me.LblOtherTax2.Name = "LblOtherTax2"
        Me.LblOtherTax2.Size = New System.Drawing.Size(128, 18)
        Me.LblOtherTax2.TabIndex = 433
        Me.LblOtherTax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax1Text
        '
        Me.LblOtherTax1Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax1Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1Text.Location = New System.Drawing.Point(4, 189)
        Me.LblOtherTax1Text.Name = "LblOtherTax1Text"
        Me.LblOtherTax1Text.Size = New System.Drawing.Size(125, 18)
        Me.LblOtherTax1Text.TabIndex = 432
        Me.LblOtherTax1Text.Text = "Other Tax 1:"
        Me.LblOtherTax1Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax1
        '
        Me.LblOtherTax1.BackColor = System.Drawing.Color.White
        Me.LblOtherTax1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax1.Location = New System.Drawing.Point(131, 189)
        Me.LblOtherTax1.Name = "LblOtherTax1"
        Me.LblOtherTax1.Size = New System.Drawing.Size(128, 18)
        Me.LblOtherTax1.TabIndex = 431
        Me.LblOtherTax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPstText
        '
        Me.LblPstText.BackColor = System.Drawing.Color.Transparent
        Me.LblPstText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstText.Location = New System.Drawing.Point(4, 166)
        Me.LblPstText.Name = "LblPstText"
        Me.LblPstText.Size = New System.Drawing.Size(125, 18)
        Me.LblPstText.TabIndex = 430
        Me.LblPstText.Text = "PST:"
        Me.LblPstText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPst
        '
        Me.LblPst.BackColor = System.Drawing.Color.White
        Me.LblPst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPst.ForeColor = System.Drawing.Color.Black
        Me.LblPst.Location = New System.Drawing.Point(131, 166)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(128, 18)
        Me.LblPst.TabIndex = 429
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblGstText
        '
        Me.LblGstText.BackColor = System.Drawing.Color.Transparent
        Me.LblGstText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGstText.Location = New System.Drawing.Point(4, 144)
        Me.LblGstText.Name = "LblGstText"
        Me.LblGstText.Size = New System.Drawing.Size(125, 18)
        Me.LblGstText.TabIndex = 428
        Me.LblGstText.Text = "GST:"
        Me.LblGstText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblGst
        '
        Me.LblGst.BackColor = System.Drawing.Color.White
        Me.LblGst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblGst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGst.ForeColor = System.Drawing.Color.Black
        Me.LblGst.Location = New System.Drawing.Point(131, 144)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(128, 18)
        Me.LblGst.TabIndex = 427
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(4, 114)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(125, 18)
        Me.Label30.TabIndex = 426
        Me.Label30.Text = "Sub-Total:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSubTot
        '
        Me.LblSubTot.BackColor = System.Drawing.Color.White
        Me.LblSubTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSubTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSubTot.ForeColor = System.Drawing.Color.Black
        Me.LblSubTot.Location = New System.Drawing.Point(131, 114)
        Me.LblSubTot.Name = "LblSubTot"
        Me.LblSubTot.Size = New System.Drawing.Size(143, 18)
        Me.LblSubTot.TabIndex = 425
        Me.LblSubTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(4, 54)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(125, 18)
        Me.Label28.TabIndex = 422
        Me.Label28.Text = "Shop Supplies:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSupplies
        '
        Me.LblSupplies.BackColor = System.Drawing.Color.White
        Me.LblSupplies.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSupplies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSupplies.ForeColor = System.Drawing.Color.Black
        Me.LblSupplies.Location = New System.Drawing.Point(131, 54)
        Me.LblSupplies.Name = "LblSupplies"
        Me.LblSupplies.Size = New System.Drawing.Size(143, 18)
        Me.LblSupplies.TabIndex = 421
        Me.LblSupplies.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLabouCap
        '
        Me.LblLabouCap.BackColor = System.Drawing.Color.Transparent
        Me.LblLabouCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLabouCap.Location = New System.Drawing.Point(4, 31)
        Me.LblLabouCap.Name = "LblLabouCap"
        Me.LblLabouCap.Size = New System.Drawing.Size(125, 18)
        Me.LblLabouCap.TabIndex = 420
        Me.LblLabouCap.Text = "Labour:"
        Me.LblLabouCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLabour
        '
        Me.LblLabour.BackColor = System.Drawing.Color.White
        Me.LblLabour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLabour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLabour.ForeColor = System.Drawing.Color.Black
        Me.LblLabour.Location = New System.Drawing.Point(131, 31)
        Me.LblLabour.Name = "LblLabour"
        Me.LblLabour.Size = New System.Drawing.Size(143, 18)
        Me.LblLabour.TabIndex = 419
        Me.LblLabour.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(125, 18)
        Me.Label11.TabIndex = 418
        Me.Label11.Text = "Parts:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblParts
        '
        Me.LblParts.BackColor = System.Drawing.Color.White
        Me.LblParts.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblParts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblParts.ForeColor = System.Drawing.Color.Black
        Me.LblParts.Location = New System.Drawing.Point(131, 9)
        Me.LblParts.Name = "LblParts"
        Me.LblParts.Size = New System.Drawing.Size(143, 18)
        Me.LblParts.TabIndex = 417
        Me.LblParts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotal
        '
        Me.LblTotal.BackColor = System.Drawing.Color.PowderBlue
        Me.LblTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotal.ForeColor = System.Drawing.Color.Black
        Me.LblTotal.Location = New System.Drawing.Point(131, 295)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(143, 18)
        Me.LblTotal.TabIndex = 414
        Me.LblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(4, 295)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 18)
        Me.Label9.TabIndex = 413
        Me.Label9.Text = "Work Order Total:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 18)
        Me.Label1.TabIndex = 436
        Me.Label1.Text = "Environmental Levy:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLevy
        '
        Me.LblLevy.BackColor = System.Drawing.Color.White
        Me.LblLevy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLevy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLevy.ForeColor = System.Drawing.Color.Black
        Me.LblLevy.Location = New System.Drawing.Point(131, 77)
        Me.LblLevy.Name = "LblLevy"
        Me.LblLevy.Size = New System.Drawing.Size(143, 18)
        Me.LblLevy.TabIndex = 435
        Me.LblLevy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(131, 101)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(143, 3)
        Me.GroupBox1.TabIndex = 592
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(131, 289)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(143, 3)
        Me.GroupBox2.TabIndex = 593
        Me.GroupBox2.TabStop = False
        '
        'LblOtherTax3Text
        '
        Me.LblOtherTax3Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax3Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3Text.Location = New System.Drawing.Point(4, 237)
        Me.LblOtherTax3Text.Name = "LblOtherTax3Text"
        Me.LblOtherTax3Text.Size = New System.Drawing.Size(125, 18)
        Me.LblOtherTax3Text.TabIndex = 595
        Me.LblOtherTax3Text.Text = "Other Tax 3:"
        Me.LblOtherTax3Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax3
        '
        Me.LblOtherTax3.BackColor = System.Drawing.Color.White
        Me.LblOtherTax3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax3.Location = New System.Drawing.Point(131, 237)
        Me.LblOtherTax3.Name = "LblOtherTax3"
        Me.LblOtherTax3.Size = New System.Drawing.Size(128, 18)
        Me.LblOtherTax3.TabIndex = 594
        Me.LblOtherTax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax4Text
        '
        Me.LblOtherTax4Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax4Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4Text.Location = New System.Drawing.Point(4, 262)
        Me.LblOtherTax4Text.Name = "LblOtherTax4Text"
        Me.LblOtherTax4Text.Size = New System.Drawing.Size(125, 18)
        Me.LblOtherTax4Text.TabIndex = 597
        Me.LblOtherTax4Text.Text = "Other Tax 4:"
        Me.LblOtherTax4Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax4
        '
        Me.LblOtherTax4.BackColor = System.Drawing.Color.White
        Me.LblOtherTax4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax4.Location = New System.Drawing.Point(131, 262)
        Me.LblOtherTax4.Name = "LblOtherTax4"
        Me.LblOtherTax4.Size = New System.Drawing.Size(128, 18)
        Me.LblOtherTax4.TabIndex = 596
        Me.LblOtherTax4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WOTot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 321)
        Me.Controls.Add(Me.LblOtherTax4Text)
        Me.Controls.Add(Me.LblOtherTax4)
        Me.Controls.Add(Me.LblOtherTax3Text)
        Me.Controls.Add(Me.LblOtherTax3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblLevy)
        Me.Controls.Add(Me.LblOtherTax2Text)
        Me.Controls.Add(Me.LblOtherTax2)
        Me.Controls.Add(Me.LblOtherTax1Text)
        Me.Controls.Add(Me.LblOtherTax1)
        Me.Controls.Add(Me.LblPstText)
        Me.Controls.Add(Me.LblPst)
        Me.Controls.Add(Me.LblGstText)
        Me.Controls.Add(Me.LblGst)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.LblSubTot)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.LblSupplies)
        Me.Controls.Add(Me.LblLabouCap)
        Me.Controls.Add(Me.LblLabour)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LblParts)
        Me.Controls.Add(Me.LblTotal)
        Me.Controls.Add(Me.Label9)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "WOTot"
        Me.Text = "Work Order Totals"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblOtherTax2Text As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax2 As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax1Text As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax1 As System.Windows.Forms.Label
    Friend WithEvents LblPstText As System.Windows.Forms.Label
    Friend WithEvents LblPst As System.Windows.Forms.Label
    Friend WithEvents LblGstText As System.Windows.Forms.Label
    Friend WithEvents LblGst As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents LblSubTot As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents LblSupplies As System.Windows.Forms.Label
    Friend WithEvents LblLabouCap As System.Windows.Forms.Label
    Friend WithEvents LblLabour As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LblParts As System.Windows.Forms.Label
    Friend WithEvents LblTotal As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblLevy As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LblOtherTax3Text As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax3 As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax4Text As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax4 As System.Windows.Forms.Label
End Class
