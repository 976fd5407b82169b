<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvTot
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvTot))
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.LblAmt_Paid = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.LblInterest = New System.Windows.Forms.Label
        Me.LblOtherTax2Text = New System.Windows.Forms.Label
        Me.LblOtherTax2 = New System.Windows.Forms.Label
        Me.LblOtherTax1Text = New System.Windows.Forms.Label
        Me.LblOtherTax1 = New System.Windows.Forms.Label
        Me.LblPstText = New System.Windows.Forms.Label
        Me.LblPst = New System.Windows.Forms.Label
        Me.LblGstText = New System.Windows.Forms.Label
        Me.LblGst = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.LblSubTot = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.LblDisCount = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.LblSupplies = New System.Windows.Forms.Label
        Me.LblLabourCap = New System.Windows.Forms.Label
        Me.LblLabour = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.LblParts = New System.Windows.Forms.Label
        Me.LblOutStand = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.LblTotal = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.LblCredit = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.LblDebit = New System.Windows.Forms.Label
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Label52 = New System.Windows.Forms.Label
        Me.LblServiceCall = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.LblLevy = New System.Windows.Forms.Label
        Me.LblOtherTax4Text = New System.Windows.Forms.Label
        Me.LblOtherTax4 = New System.Windows.Forms.Label
        Me.LblOtherTax3Text = New System.Windows.Forms.Label
        Me.LblOtherTax3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Gray
        Me.GroupBox6.Location = New System.Drawing.Point(-151, 257)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(143, 3)
        Me.GroupBox6.TabIndex = 278
        Me.GroupBox6.TabStop = False
        '
        'LblAmt_Paid
        '
        Me.LblAmt_Paid.BackColor = System.Drawing.Color.PowderBlue
        Me.LblAmt_Paid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblAmt_Paid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAmt_Paid.ForeColor = System.Drawing.Color.Black
        Me.LblAmt_Paid.Location = New System.Drawing.Point(123, 466)
        Me.LblAmt_Paid.Name = "LblAmt_Paid"
        Me.LblAmt_Paid.Size = New System.Drawing.Size(150, 18)
        Me.LblAmt_Paid.TabIndex = 275
        Me.LblAmt_Paid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(6, 466)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(115, 18)
        Me.Label32.TabIndex = 274
        Me.Label32.Text = "Amount Paid:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 401)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(115, 18)
        Me.Label8.TabIndex = 273
        Me.Label8.Text = "Overdue Interest:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblInterest
        '
        Me.LblInterest.BackColor = System.Drawing.Color.White
        Me.LblInterest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInterest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInterest.ForeColor = System.Drawing.Color.Black
        Me.LblInterest.Location = New System.Drawing.Point(123, 401)
        Me.LblInterest.Name = "LblInterest"
        Me.LblInterest.Size = New System.Drawing.Size(128, 18)
        Me.LblInterest.TabIndex = 272
        Me.LblInterest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax2Text
        '
        Me.LblOtherTax2Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax2Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2Text.Location = New System.Drawing.Point(6, 264)
        Me.LblOtherTax2Text.Name = "LblOtherTax2Text"
        Me.LblOtherTax2Text.Size = New System.Drawing.Size(115, 18)
        Me.LblOtherTax2Text.TabIndex = 271
        Me.LblOtherTax2Text.Text = "Other Tax 2:"
        Me.LblOtherTax2Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax2
        '
        Me.LblOtherTax2.BackColor = System.Drawing.Color.White
        Me.LblOtherTax2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax2.Location = New System.Drawing.Point(123, 264)
        Me.LblOtherTax2.Name = "LblOtherTax2"
        Me.LblOtherTax2.Size = New System.Drawing.Size(128, 18)
        Me.LblOtherTax2.TabIndex = 270
        Me.LblOtherTax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax1Text
        '
        Me.LblOtherTax1Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax1Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1Text.Location = New System.Drawing.Point(6, 241)
        Me.LblOtherTax1Text.Name = "LblOtherTax1Text"
        Me.LblOtherTax1Text.Size = New System.Drawing.Size(115, 18)
        Me.LblOtherTax1Text.TabIndex = 269
        Me.LblOtherTax1Text.Text = "Other Tax 1:"
        Me.LblOtherTax1Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax1
        '
        Me.LblOtherTax1.BackColor = System.Drawing.Color.White
        Me.LblOtherTax1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax1.Location = New System.Drawing.Point(123, 241)
        Me.LblOtherTax1.Name = "LblOtherTax1"
        Me.LblOtherTax1.Size = New System.Drawing.Size(128, 18)
        Me.LblOtherTax1.TabIndex = 268
        Me.LblOtherTax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPstText
        '
        Me.LblPstText.BackColor = System.Drawing.Color.Transparent
        Me.LblPstText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstText.Location = New System.Drawing.Point(6, 218)
        Me.LblPstText.Name = "LblPstText"
        Me.LblPstText.Size = New System.Drawing.Size(115, 18)
        Me.LblPstText.TabIndex = 267
        Me.LblPstText.Text = "PST:"
        Me.LblPstText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPst
        '
        Me.LblPst.BackColor = System.Drawing.Color.White
        Me.LblPst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPst.ForeColor = System.Drawing.Color.Black
        Me.LblPst.Location = New System.Drawing.Point(123, 218)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(128, 18)
        Me.LblPst.TabIndex = 266
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblGstText
        '
        Me.LblGstText.BackColor = System.Drawing.Color.Transparent
        Me.LblGstText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGstText.Location = New System.Drawing.Point(6, 196)
        Me.LblGstText.Name = "LblGstText"
        Me.LblGstText.Size = New System.Drawing.Size(115, 18)
        Me.LblGstText.TabIndex = 265
        Me.LblGstText.Text = "GST:"
        Me.LblGstText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblGst
        '
        Me.LblGst.BackColor = System.Drawing.Color.White
        Me.LblGst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblGst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGst.ForeColor = System.Drawing.Color.Black
        Me.LblGst.Location = New System.Drawing.Point(123, 196)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(128, 18)
        Me.LblGst.TabIndex = 264
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(6, 165)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(115, 18)
        Me.Label30.TabIndex = 263
        Me.Label30.Text = "Sub-Total:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSubTot
        '
        Me.LblSubTot.BackColor = System.Drawing.Color.White
        Me.LblSubTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSubTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSubTot.ForeColor = System.Drawing.Color.Black
        Me.LblSubTot.Location = New System.Drawing.Point(123, 165)
        Me.LblSubTot.Name = "LblSubTot"
        Me.LblSubTot.Size = New System.Drawing.Size(143, 18)
        Me.LblSubTot.TabIndex = 262
        Me.LblSubTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(-249, 263)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(242, 0)
        Me.GroupBox4.TabIndex = 261
        Me.GroupBox4.TabStop = False
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(6, 131)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(115, 18)
        Me.Label29.TabIndex = 260
        Me.Label29.Text = "- Discount $$:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDisCount
        '
        Me.LblDisCount.BackColor = System.Drawing.Color.White
        Me.LblDisCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDisCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDisCount.ForeColor = System.Drawing.Color.Red
        Me.LblDisCount.Location = New System.Drawing.Point(123, 131)
        Me.LblDisCount.Name = "LblDisCount"
        Me.LblDisCount.Size = New System.Drawing.Size(143, 18)
        Me.LblDisCount.TabIndex = 259
        Me.LblDisCount.Text = "0.00"
        Me.LblDisCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(6, 54)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(115, 18)
        Me.Label28.TabIndex = 258
        Me.Label28.Text = "Shop Supplies:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSupplies
        '
        Me.LblSupplies.BackColor = System.Drawing.Color.White
        Me.LblSupplies.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSupplies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSupplies.ForeColor = System.Drawing.Color.Black
        Me.LblSupplies.Location = New System.Drawing.Point(123, 54)
        Me.LblSupplies.Name = "LblSupplies"
        Me.LblSupplies.Size = New System.Drawing.Size(143, 18)
        Me.LblSupplies.TabIndex = 257
        Me.LblSupplies.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLabourCap
        '
        Me.LblLabourCap.BackColor = System.Drawing.Color.Transparent
        Me.LblLabourCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLabourCap.Location = New System.Drawing.Point(6, 31)
        Me.LblLabourCap.Name = "LblLabourCap"
        Me.LblLabourCap.Size = New System.Drawing.Size(115, 18)
        Me.LblLabourCap.TabIndex = 256
        Me.LblLabourCap.Text = "Labour:"
        Me.LblLabourCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLabour
        '
        Me.LblLabour.BackColor = System.Drawing.Color.White
        Me.LblLabour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLabour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLabour.ForeColor = System.Drawing.Color.Black
        Me.LblLabour.Location = New System.Drawing.Point(123, 31)
        Me.LblLabour.Name = "LblLabour"
        Me.LblLabour.Size = New System.Drawing.Size(143, 18)
        Me.LblLabour.TabIndex = 255
        Me.LblLabour.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(115, 18)
        Me.Label11.TabIndex = 254
        Me.Label11.Text = "Parts:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblParts
        '
        Me.LblParts.BackColor = System.Drawing.Color.White
        Me.LblParts.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblParts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblParts.ForeColor = System.Drawing.Color.Black
        Me.LblParts.Location = New System.Drawing.Point(123, 9)
        Me.LblParts.Name = "LblParts"
        Me.LblParts.Size = New System.Drawing.Size(143, 18)
        Me.LblParts.TabIndex = 253
        Me.LblParts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOutStand
        '
        Me.LblOutStand.BackColor = System.Drawing.Color.PowderBlue
        Me.LblOutStand.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOutStand.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOutStand.ForeColor = System.Drawing.Color.Black
        Me.LblOutStand.Location = New System.Drawing.Point(123, 489)
        Me.LblOutStand.Name = "LblOutStand"
        Me.LblOutStand.Size = New System.Drawing.Size(150, 18)
        Me.LblOutStand.TabIndex = 252
        Me.LblOutStand.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(6, 489)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(115, 18)
        Me.Label14.TabIndex = 251
        Me.Label14.Text = "Total Outstanding:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotal
        '
        Me.LblTotal.BackColor = System.Drawing.Color.PowderBlue
        Me.LblTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotal.ForeColor = System.Drawing.Color.Black
        Me.LblTotal.Location = New System.Drawing.Point(123, 444)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(150, 18)
        Me.LblTotal.TabIndex = 250
        Me.LblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(6, 444)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 18)
        Me.Label9.TabIndex = 249
        Me.Label9.Text = "Invoice Total:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(6, 374)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(115, 18)
        Me.Label41.TabIndex = 412
        Me.Label41.Text = "Credit Note:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCredit
        '
        Me.LblCredit.BackColor = System.Drawing.Color.White
        Me.LblCredit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCredit.ForeColor = System.Drawing.Color.Black
        Me.LblCredit.Location = New System.Drawing.Point(123, 374)
        Me.LblCredit.Name = "LblCredit"
        Me.LblCredit.Size = New System.Drawing.Size(128, 18)
        Me.LblCredit.TabIndex = 411
        Me.LblCredit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(6, 352)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(115, 18)
        Me.Label42.TabIndex = 410
        Me.Label42.Text = "Debit Note:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDebit
        '
        Me.LblDebit.BackColor = System.Drawing.Color.White
        Me.LblDebit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDebit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDebit.ForeColor = System.Drawing.Color.Black
        Me.LblDebit.Location = New System.Drawing.Point(123, 352)
        Me.LblDebit.Name = "LblDebit"
        Me.LblDebit.Size = New System.Drawing.Size(128, 18)
        Me.LblDebit.TabIndex = 409
        Me.LblDebit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(6, 101)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(115, 18)
        Me.Label52.TabIndex = 586
        Me.Label52.Text = "Service Call:"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblServiceCall
        '
        Me.LblServiceCall.BackColor = System.Drawing.Color.White
        Me.LblServiceCall.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblServiceCall.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblServiceCall.ForeColor = System.Drawing.Color.Black
        Me.LblServiceCall.Location = New System.Drawing.Point(123, 101)
        Me.LblServiceCall.Name = "LblServiceCall"
        Me.LblServiceCall.Size = New System.Drawing.Size(143, 18)
        Me.LblServiceCall.TabIndex = 585
        Me.LblServiceCall.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(6, 77)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(115, 18)
        Me.Label48.TabIndex = 584
        Me.Label48.Text = "Environmental Levy:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLevy
        '
        Me.LblLevy.BackColor = System.Drawing.Color.White
        Me.LblLevy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLevy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLevy.ForeColor = System.Drawing.Color.Black
        Me.LblLevy.Location = New System.Drawing.Point(123, 77)
        Me.LblLevy.Name = "LblLevy"
        Me.LblLevy.Size = New System.Drawing.Size(143, 18)
        Me.LblLevy.TabIndex = 583
        Me.LblLevy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax4Text
        '
        Me.LblOtherTax4Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax4Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4Text.Location = New System.Drawing.Point(6, 314)
        Me.LblOtherTax4Text.Name = "LblOtherTax4Text"
        Me.LblOtherTax4Text.Size = New System.Drawing.Size(115, 18)
        Me.LblOtherTax4Text.TabIndex = 590
        Me.LblOtherTax4Text.Text = "Other Tax 2:"
        Me.LblOtherTax4Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax4
        '
        Me.LblOtherTax4.BackColor = System.Drawing.Color.White
        Me.LblOtherTax4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax4.Location = New System.Drawing.Point(123, 314)
        Me.LblOtherTax4.Name = "LblOtherTax4"
        Me.LblOtherTax4.Size = New System.Drawing.Size(128, 18)
        Me.LblOtherTax4.TabIndex = 589
        Me.LblOtherTax4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax3Text
        '
        Me.LblOtherTax3Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax3Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3Text.Location = New System.Drawing.Point(6, 291)
        Me.LblOtherTax3Text.Name = "LblOtherTax3Text"
        Me.LblOtherTax3Text.Size = New System.Drawing.Size(115, 18)
        Me.LblOtherTax3Text.TabIndex = 588
        Me.LblOtherTax3Text.Text = "Other Tax 1:"
        Me.LblOtherTax3Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax3
        '
        Me.LblOtherTax3.BackColor = System.Drawing.Color.White
        Me.LblOtherTax3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax3.Location = New System.Drawing.Point(123, 291)
        Me.LblOtherTax3.Name = "LblOtherTax3"
        Me.LblOtherTax3.Size = New System.Drawing.Size(128, 18)
        Me.LblOtherTax3.TabIndex = 587
        Me.LblOtherTax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(123, 154)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(143, 3)
        Me.GroupBox1.TabIndex = 591
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(123, 427)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(143, 3)
        Me.GroupBox2.TabIndex = 592
        Me.GroupBox2.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'InvTot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(279, 515)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblOtherTax4Text)
        Me.Controls.Add(Me.LblOtherTax4)
        Me.Controls.Add(Me.LblOtherTax3Text)
        Me.Controls.Add(Me.LblOtherTax3)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.LblServiceCall)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.LblLevy)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.LblCredit)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.LblDebit)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.LblAmt_Paid)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LblInterest)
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
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.LblDisCount)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.LblSupplies)
        Me.Controls.Add(Me.LblLabourCap)
        Me.Controls.Add(Me.LblLabour)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LblParts)
        Me.Controls.Add(Me.LblOutStand)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.LblTotal)
        Me.Controls.Add(Me.Label9)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "InvTot"
        Me.Text = "Invoice Totals"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents LblAmt_Paid As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LblInterest As System.Windows.Forms.Label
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
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents LblDisCount As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents LblSupplies As System.Windows.Forms.Label
    Friend WithEvents LblLabourCap As System.Windows.Forms.Label
    Friend WithEvents LblLabour As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LblParts As System.Windows.Forms.Label
    Friend WithEvents LblOutStand As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LblTotal As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents LblCredit As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents LblDebit As System.Windows.Forms.Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents LblServiceCall As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents LblLevy As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax4Text As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax4 As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax3Text As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
