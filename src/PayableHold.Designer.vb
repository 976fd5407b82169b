<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PayableHold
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PayableHold))
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.C1DDueDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.C1DInvDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtInvoiceNum = New System.Windows.Forms.TextBox()
        Me.LblVendor = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtVendor = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkCalcTax = New System.Windows.Forms.CheckBox()
        Me.C1NAmount = New C1.Win.C1Input.C1NumericEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1NSubTot = New C1.Win.C1Input.C1NumericEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.C1NPst = New C1.Win.C1Input.C1NumericEdit()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LblPst = New System.Windows.Forms.Label()
        Me.C1NFreight = New C1.Win.C1Input.C1NumericEdit()
        Me.LblOther = New System.Windows.Forms.Label()
        Me.C1NOtherAmt = New C1.Win.C1Input.C1NumericEdit()
        Me.LblOtherAmt = New System.Windows.Forms.Label()
        Me.C1NTotal = New C1.Win.C1Input.C1NumericEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.C1NGST = New C1.Win.C1Input.C1NumericEdit()
        Me.LblGst = New System.Windows.Forms.Label()
        Me.ChkChgGst = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ChkChgPst = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.BtnPost = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtDescript = New System.Windows.Forms.TextBox()
        Me.TxtApCode = New System.Windows.Forms.TextBox()
        Me.C1NLevy = New C1.Win.C1Input.C1NumericEdit()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.C1NDisCount = New C1.Win.C1Input.C1NumericEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LblTaxable = New System.Windows.Forms.Label()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DDueDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DInvDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSubTot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFreight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherAmt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLevy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NDisCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(598, 59)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 18)
        Me.Label12.TabIndex = 266
        Me.Label12.Text = "Payable Type:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(331, 59)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(108, 18)
        Me.Label11.TabIndex = 264
        Me.Label11.Text = "Due Date:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DDueDate
        '
        Me.C1DDueDate.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.C1DDueDate.Calendar.DayNameLength = 1
        Me.C1DDueDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DDueDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DDueDate.EmptyAsNull = True
        Me.C1DDueDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DDueDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DDueDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DDueDate.Location = New System.Drawing.Point(439, 59)
        Me.C1DDueDate.Name = "C1DDueDate"
        Me.C1DDueDate.Size = New System.Drawing.Size(141, 18)
        Me.C1DDueDate.TabIndex = 3
        Me.C1DDueDate.Tag = "DUEDATE"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(23, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 18)
        Me.Label10.TabIndex = 263
        Me.Label10.Text = "Invoice Date:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DInvDate
        '
        Me.C1DInvDate.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.C1DInvDate.Calendar.DayNameLength = 1
        Me.C1DInvDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DInvDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DInvDate.EmptyAsNull = True
        Me.C1DInvDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DInvDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DInvDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DInvDate.Location = New System.Drawing.Point(136, 59)
        Me.C1DInvDate.Name = "C1DInvDate"
        Me.C1DInvDate.Size = New System.Drawing.Size(138, 18)
        Me.C1DInvDate.TabIndex = 2
        Me.C1DInvDate.Tag = "INVDATE"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(23, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 18)
        Me.Label9.TabIndex = 262
        Me.Label9.Text = "Invoice:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtInvoiceNum
        '
        Me.TxtInvoiceNum.BackColor = System.Drawing.Color.White
        Me.TxtInvoiceNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtInvoiceNum.Location = New System.Drawing.Point(136, 35)
        Me.TxtInvoiceNum.MaxLength = 20
        Me.TxtInvoiceNum.Name = "TxtInvoiceNum"
        Me.TxtInvoiceNum.Size = New System.Drawing.Size(206, 21)
        Me.TxtInvoiceNum.TabIndex = 1
        '
        'LblVendor
        '
        Me.LblVendor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor.Location = New System.Drawing.Point(346, 12)
        Me.LblVendor.Name = "LblVendor"
        Me.LblVendor.Size = New System.Drawing.Size(424, 18)
        Me.LblVendor.TabIndex = 261
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 18)
        Me.Label3.TabIndex = 259
        Me.Label3.Text = "Vendor Code:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVendor
        '
        Me.TxtVendor.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtVendor.Location = New System.Drawing.Point(136, 12)
        Me.TxtVendor.MaxLength = 20
        Me.TxtVendor.Name = "TxtVendor"
        Me.TxtVendor.Size = New System.Drawing.Size(206, 20)
        Me.TxtVendor.TabIndex = 0
        Me.TxtVendor.Tag = "VENDOR"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 281)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1190, 2)
        Me.GroupBox1.TabIndex = 290
        Me.GroupBox1.TabStop = False
        '
        'ChkCalcTax
        '
        Me.ChkCalcTax.Location = New System.Drawing.Point(136, 122)
        Me.ChkCalcTax.Name = "ChkCalcTax"
        Me.ChkCalcTax.Size = New System.Drawing.Size(218, 19)
        Me.ChkCalcTax.TabIndex = 6
        Me.ChkCalcTax.Text = "Calculate Taxes Manually"
        '
        'C1NAmount
        '
        Me.C1NAmount.BackColor = System.Drawing.Color.White
        Me.C1NAmount.DataType = GetType(Double)
        Me.C1NAmount.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NAmount.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NAmount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NAmount.Location = New System.Drawing.Point(235, 155)
        Me.C1NAmount.Name = "C1NAmount"
        Me.C1NAmount.Size = New System.Drawing.Size(154, 19)
        Me.C1NAmount.TabIndex = 9
        Me.C1NAmount.Tag = "AMOUNT"
        Me.C1NAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NAmount.Value = 0R
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(40, 157)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(192, 18)
        Me.Label2.TabIndex = 280
        Me.Label2.Text = "Amount:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NSubTot
        '
        Me.C1NSubTot.BackColor = System.Drawing.Color.White
        Me.C1NSubTot.DataType = GetType(Double)
        Me.C1NSubTot.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NSubTot.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NSubTot.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSubTot.Location = New System.Drawing.Point(564, 215)
        Me.C1NSubTot.Name = "C1NSubTot"
        Me.C1NSubTot.Size = New System.Drawing.Size(159, 19)
        Me.C1NSubTot.TabIndex = 12
        Me.C1NSubTot.Tag = "SUBTOT"
        Me.C1NSubTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NSubTot.Value = 0R
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(464, 215)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 18)
        Me.Label5.TabIndex = 281
        Me.Label5.Text = "Sub-Total:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(895, 206)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(143, 3)
        Me.GroupBox4.TabIndex = 289
        Me.GroupBox4.TabStop = False
        '
        'C1NPst
        '
        Me.C1NPst.BackColor = System.Drawing.Color.White
        Me.C1NPst.DataType = GetType(Double)
        Me.C1NPst.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NPst.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NPst.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPst.Location = New System.Drawing.Point(564, 181)
        Me.C1NPst.Name = "C1NPst"
        Me.C1NPst.Size = New System.Drawing.Size(148, 19)
        Me.C1NPst.TabIndex = 11
        Me.C1NPst.Tag = "PST"
        Me.C1NPst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPst.Value = 0R
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(564, 204)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(159, 3)
        Me.GroupBox3.TabIndex = 288
        Me.GroupBox3.TabStop = False
        '
        'LblPst
        '
        Me.LblPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPst.Location = New System.Drawing.Point(411, 181)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(152, 18)
        Me.LblPst.TabIndex = 282
        Me.LblPst.Text = "PST:"
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NFreight
        '
        Me.C1NFreight.BackColor = System.Drawing.Color.White
        Me.C1NFreight.DataType = GetType(Double)
        Me.C1NFreight.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NFreight.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NFreight.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFreight.Location = New System.Drawing.Point(899, 155)
        Me.C1NFreight.Name = "C1NFreight"
        Me.C1NFreight.Size = New System.Drawing.Size(128, 19)
        Me.C1NFreight.TabIndex = 13
        Me.C1NFreight.Tag = "Freight"
        Me.C1NFreight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFreight.Value = 0R
        '
        'LblOther
        '
        Me.LblOther.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblOther.Location = New System.Drawing.Point(806, 155)
        Me.LblOther.Name = "LblOther"
        Me.LblOther.Size = New System.Drawing.Size(92, 18)
        Me.LblOther.TabIndex = 283
        Me.LblOther.Text = "Freight:"
        Me.LblOther.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherAmt
        '
        Me.C1NOtherAmt.BackColor = System.Drawing.Color.White
        Me.C1NOtherAmt.DataType = GetType(Double)
        Me.C1NOtherAmt.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NOtherAmt.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NOtherAmt.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherAmt.Location = New System.Drawing.Point(899, 181)
        Me.C1NOtherAmt.Name = "C1NOtherAmt"
        Me.C1NOtherAmt.Size = New System.Drawing.Size(128, 19)
        Me.C1NOtherAmt.TabIndex = 14
        Me.C1NOtherAmt.Tag = "OTHERAMT"
        Me.C1NOtherAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherAmt.Value = 0R
        '
        'LblOtherAmt
        '
        Me.LblOtherAmt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblOtherAmt.Location = New System.Drawing.Point(806, 181)
        Me.LblOtherAmt.Name = "LblOtherAmt"
        Me.LblOtherAmt.Size = New System.Drawing.Size(92, 18)
        Me.LblOtherAmt.TabIndex = 284
        Me.LblOtherAmt.Text = "Other:"
        Me.LblOtherAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NTotal
        '
        Me.C1NTotal.BackColor = System.Drawing.Color.White
        Me.C1NTotal.DataType = GetType(Double)
        Me.C1NTotal.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NTotal.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NTotal.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NTotal.Location = New System.Drawing.Point(899, 213)
        Me.C1NTotal.Name = "C1NTotal"
        Me.C1NTotal.Size = New System.Drawing.Size(143, 19)
        Me.C1NTotal.TabIndex = 15
        Me.C1NTotal.Tag = "LINETOTAL"
        Me.C1NTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NTotal.Value = 0R
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(806, 213)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 18)
        Me.Label6.TabIndex = 285
        Me.Label6.Text = "Total:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NGST
        '
        Me.C1NGST.BackColor = System.Drawing.Color.White
        Me.C1NGST.DataType = GetType(Double)
        Me.C1NGST.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NGST.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NGST.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NGST.Location = New System.Drawing.Point(564, 157)
        Me.C1NGST.Name = "C1NGST"
        Me.C1NGST.Size = New System.Drawing.Size(148, 19)
        Me.C1NGST.TabIndex = 10
        Me.C1NGST.Tag = "GST"
        Me.C1NGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NGST.Value = 0R
        '
        'LblGst
        '
        Me.LblGst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblGst.Location = New System.Drawing.Point(411, 157)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(152, 18)
        Me.LblGst.TabIndex = 286
        Me.LblGst.Text = "GST:"
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkChgGst
        '
        Me.ChkChgGst.Location = New System.Drawing.Point(662, 122)
        Me.ChkChgGst.Name = "ChkChgGst"
        Me.ChkChgGst.Size = New System.Drawing.Size(223, 19)
        Me.ChkChgGst.TabIndex = 8
        Me.ChkChgGst.Text = "Charge GST"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 147)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1190, 2)
        Me.GroupBox2.TabIndex = 287
        Me.GroupBox2.TabStop = False
        '
        'ChkChgPst
        '
        Me.ChkChgPst.Location = New System.Drawing.Point(392, 122)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(223, 19)
        Me.ChkChgPst.TabIndex = 7
        Me.ChkChgPst.Text = "Charge PST"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(-2, 114)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1190, 2)
        Me.GroupBox5.TabIndex = 291
        Me.GroupBox5.TabStop = False
        '
        'BtnPost
        '
        Me.BtnPost.AccessibleDescription = ""
        Me.BtnPost.AccessibleName = ""
        Me.BtnPost.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPost.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPost.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPost.Location = New System.Drawing.Point(371, 289)
        Me.BtnPost.Name = "BtnPost"
        Me.BtnPost.Size = New System.Drawing.Size(153, 28)
        Me.BtnPost.TabIndex = 16
        Me.BtnPost.Text = "&Post Payable Invoice"
        Me.BtnPost.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(619, 289)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(153, 28)
        Me.BtnExit.TabIndex = 17
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(21, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 18)
        Me.Label4.TabIndex = 296
        Me.Label4.Text = "Description:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDescript
        '
        Me.TxtDescript.BackColor = System.Drawing.Color.White
        Me.TxtDescript.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtDescript.Location = New System.Drawing.Point(136, 86)
        Me.TxtDescript.MaxLength = 100
        Me.TxtDescript.Name = "TxtDescript"
        Me.TxtDescript.Size = New System.Drawing.Size(994, 21)
        Me.TxtDescript.TabIndex = 5
        '
        'TxtApCode
        '
        Me.TxtApCode.BackColor = System.Drawing.Color.White
        Me.TxtApCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtApCode.Location = New System.Drawing.Point(710, 59)
        Me.TxtApCode.MaxLength = 20
        Me.TxtApCode.Name = "TxtApCode"
        Me.TxtApCode.Size = New System.Drawing.Size(206, 21)
        Me.TxtApCode.TabIndex = 4
        '
        'C1NLevy
        '
        Me.C1NLevy.BackColor = System.Drawing.Color.White
        Me.C1NLevy.DataType = GetType(Double)
        Me.C1NLevy.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NLevy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NLevy.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NLevy.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLevy.Location = New System.Drawing.Point(235, 181)
        Me.C1NLevy.Name = "C1NLevy"
        Me.C1NLevy.Size = New System.Drawing.Size(154, 19)
        Me.C1NLevy.TabIndex = 515
        Me.C1NLevy.Tag = "LEVY"
        Me.C1NLevy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NLevy.Value = 0R
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.Location = New System.Drawing.Point(40, 181)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(192, 18)
        Me.Label21.TabIndex = 516
        Me.Label21.Text = "Environment Handling Levy/Fee:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NDisCount
        '
        Me.C1NDisCount.BackColor = System.Drawing.Color.White
        Me.C1NDisCount.DataType = GetType(Double)
        Me.C1NDisCount.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NDisCount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NDisCount.ForeColor = System.Drawing.Color.Red
        Me.C1NDisCount.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NDisCount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NDisCount.Location = New System.Drawing.Point(235, 214)
        Me.C1NDisCount.Name = "C1NDisCount"
        Me.C1NDisCount.Size = New System.Drawing.Size(154, 19)
        Me.C1NDisCount.TabIndex = 517
        Me.C1NDisCount.Tag = "DISCOUNT"
        Me.C1NDisCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NDisCount.Value = 0R
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(40, 214)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 18)
        Me.Label1.TabIndex = 518
        Me.Label1.Text = "Discount:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(40, 246)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(192, 18)
        Me.Label20.TabIndex = 526
        Me.Label20.Text = "Taxable Amount:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTaxable
        '
        Me.LblTaxable.BackColor = System.Drawing.Color.White
        Me.LblTaxable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTaxable.Location = New System.Drawing.Point(235, 246)
        Me.LblTaxable.Name = "LblTaxable"
        Me.LblTaxable.Size = New System.Drawing.Size(154, 19)
        Me.LblTaxable.TabIndex = 525
        Me.LblTaxable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PayableHold
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1186, 329)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.LblTaxable)
        Me.Controls.Add(Me.C1NDisCount)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.C1NLevy)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TxtApCode)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtDescript)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnPost)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ChkCalcTax)
        Me.Controls.Add(Me.C1NAmount)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C1NSubTot)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.C1NPst)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.LblPst)
        Me.Controls.Add(Me.C1NFreight)
        Me.Controls.Add(Me.LblOther)
        Me.Controls.Add(Me.C1NOtherAmt)
        Me.Controls.Add(Me.LblOtherAmt)
        Me.Controls.Add(Me.C1NTotal)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.C1NGST)
        Me.Controls.Add(Me.LblGst)
        Me.Controls.Add(Me.ChkChgGst)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ChkChgPst)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.C1DDueDate)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.C1DInvDate)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtInvoiceNum)
        Me.Controls.Add(Me.LblVendor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtVendor)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PayableHold"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payable Invoice"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DDueDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DInvDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSubTot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFreight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherAmt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLevy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NDisCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents C1DDueDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents C1DInvDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtInvoiceNum As System.Windows.Forms.TextBox
    Friend WithEvents LblVendor As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtVendor As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkCalcTax As System.Windows.Forms.CheckBox
    Friend WithEvents C1NAmount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents C1NSubTot As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents C1NPst As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LblPst As System.Windows.Forms.Label
    Friend WithEvents C1NFreight As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOther As System.Windows.Forms.Label
    Friend WithEvents C1NOtherAmt As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblOtherAmt As System.Windows.Forms.Label
    Friend WithEvents C1NTotal As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents C1NGST As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents LblGst As System.Windows.Forms.Label
    Friend WithEvents ChkChgGst As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkChgPst As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnPost As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtDescript As System.Windows.Forms.TextBox
    Friend WithEvents TxtApCode As System.Windows.Forms.TextBox
    Friend WithEvents C1NLevy As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents C1NDisCount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label1 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents LblTaxable As Label
End Class
