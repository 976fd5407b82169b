<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PayableDet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PayableDet))
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.DbGPayDet = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.LblChg = New System.Windows.Forms.Label
        Me.ChkCalcTax = New System.Windows.Forms.CheckBox
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BtnSave = New System.Windows.Forms.Button
        Me.C1NAmount = New C1.Win.C1Input.C1NumericEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.C1NSubTot = New C1.Win.C1Input.C1NumericEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.C1NPst = New C1.Win.C1Input.C1NumericEdit
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LblPst = New System.Windows.Forms.Label
        Me.C1NFreight = New C1.Win.C1Input.C1NumericEdit
        Me.LblOther = New System.Windows.Forms.Label
        Me.C1NOtherAmt = New C1.Win.C1Input.C1NumericEdit
        Me.LblOtherAmt = New System.Windows.Forms.Label
        Me.C1NTotal = New C1.Win.C1Input.C1NumericEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.C1NGST = New C1.Win.C1Input.C1NumericEdit
        Me.LblGst = New System.Windows.Forms.Label
        Me.ChkChgGst = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ChkChgPst = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtDescript = New System.Windows.Forms.TextBox
        Me.BtnAdd = New System.Windows.Forms.Button
        Me.BtnEdit = New System.Windows.Forms.Button
        Me.BtnDel = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.TxtInvoiceNum = New System.Windows.Forms.TextBox
        Me.LblVendor = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtVendor = New System.Windows.Forms.TextBox
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.C1NQty = New C1.Win.C1Input.C1NumericEdit
        Me.Label1 = New System.Windows.Forms.Label
        Me.C1NEach = New C1.Win.C1Input.C1NumericEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        Me.LblInvTotal = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.BtnDetail = New System.Windows.Forms.Button
        Me.C1NLevy = New C1.Win.C1Input.C1NumericEdit
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.LblTaxable = New System.Windows.Forms.Label
        Me.C1NDisCount = New C1.Win.C1Input.C1NumericEdit
        Me.Label22 = New System.Windows.Forms.Label
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGPayDet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSubTot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NFreight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOtherAmt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NEach, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLevy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NDisCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DbGPayDet
        '
        Me.DbGPayDet.AllowUpdate = False
        Me.DbGPayDet.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGPayDet.Caption = "Payables Invoice Detail"
        Me.DbGPayDet.CaptionHeight = 17
        Me.DbGPayDet.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGPayDet.ForeColor = System.Drawing.Color.Red
        Me.DbGPayDet.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGPayDet.Images.Add(CType(resources.GetObject("DbGPayDet.Images"), System.Drawing.Image))
        Me.DbGPayDet.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGPayDet.Location = New System.Drawing.Point(8, 47)
        Me.DbGPayDet.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGPayDet.Name = "DbGPayDet"
        Me.DbGPayDet.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGPayDet.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGPayDet.PreviewInfo.ZoomFactor = 75
        Me.DbGPayDet.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGPayDet.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGPayDet.RowHeight = 18
        Me.DbGPayDet.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGPayDet.Size = New System.Drawing.Size(1091, 301)
        Me.DbGPayDet.TabIndex = 0
        Me.DbGPayDet.Text = "Payables Invoices"
        Me.DbGPayDet.UseCompatibleTextRendering = False
        Me.DbGPayDet.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGPayDet.PropBag = resources.GetString("DbGPayDet.PropBag")
        '
        'LblChg
        '
        Me.LblChg.BackColor = System.Drawing.Color.Silver
        Me.LblChg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblChg.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblChg.ForeColor = System.Drawing.Color.Navy
        Me.LblChg.Location = New System.Drawing.Point(387, 664)
        Me.LblChg.Name = "LblChg"
        Me.LblChg.Size = New System.Drawing.Size(300, 27)
        Me.LblChg.TabIndex = 436
        Me.LblChg.Text = "Updated by:"
        Me.LblChg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChkCalcTax
        '
        Me.ChkCalcTax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkCalcTax.Location = New System.Drawing.Point(126, 503)
        Me.ChkCalcTax.Name = "ChkCalcTax"
        Me.ChkCalcTax.Size = New System.Drawing.Size(176, 19)
        Me.ChkCalcTax.TabIndex = 6
        Me.ChkCalcTax.Text = "Calculate Taxes Manually"
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(990, 600)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(95, 28)
        Me.BtnCancel.TabIndex = 21
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(990, 541)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(95, 28)
        Me.BtnSave.TabIndex = 20
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'C1NAmount
        '
        Me.C1NAmount.BackColor = System.Drawing.Color.White
        Me.C1NAmount.DataType = GetType(Double)
        Me.C1NAmount.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NAmount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NAmount.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NAmount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NAmount.Location = New System.Drawing.Point(211, 596)
        Me.C1NAmount.Name = "C1NAmount"
        Me.C1NAmount.Size = New System.Drawing.Size(154, 19)
        Me.C1NAmount.TabIndex = 11
        Me.C1NAmount.Tag = "AMOUNT"
        Me.C1NAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NAmount.Value = 0R
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(13, 596)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 18)
        Me.Label2.TabIndex = 426
        Me.Label2.Text = "Amount:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NSubTot
        '
        Me.C1NSubTot.BackColor = System.Drawing.Color.White
        Me.C1NSubTot.DataType = GetType(Double)
        Me.C1NSubTot.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NSubTot.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NSubTot.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NSubTot.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSubTot.Location = New System.Drawing.Point(539, 603)
        Me.C1NSubTot.Name = "C1NSubTot"
        Me.C1NSubTot.Size = New System.Drawing.Size(159, 19)
        Me.C1NSubTot.TabIndex = 16
        Me.C1NSubTot.Tag = "SUBTOT"
        Me.C1NSubTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NSubTot.Value = 0R
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(384, 603)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 18)
        Me.Label5.TabIndex = 427
        Me.Label5.Text = "Sub-Total:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox4.Location = New System.Drawing.Point(800, 597)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(143, 3)
        Me.GroupBox4.TabIndex = 435
        Me.GroupBox4.TabStop = False
        '
        'C1NPst
        '
        Me.C1NPst.BackColor = System.Drawing.Color.White
        Me.C1NPst.DataType = GetType(Double)
        Me.C1NPst.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NPst.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NPst.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPst.Location = New System.Drawing.Point(539, 569)
        Me.C1NPst.Name = "C1NPst"
        Me.C1NPst.Size = New System.Drawing.Size(148, 19)
        Me.C1NPst.TabIndex = 15
        Me.C1NPst.Tag = "PST"
        Me.C1NPst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NPst.Value = 0R
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox3.Location = New System.Drawing.Point(539, 592)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(159, 3)
        Me.GroupBox3.TabIndex = 434
        Me.GroupBox3.TabStop = False
        '
        'LblPst
        '
        Me.LblPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPst.Location = New System.Drawing.Point(384, 569)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(152, 18)
        Me.LblPst.TabIndex = 428
        Me.LblPst.Text = "PST:"
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NFreight
        '
        Me.C1NFreight.BackColor = System.Drawing.Color.White
        Me.C1NFreight.DataType = GetType(Double)
        Me.C1NFreight.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NFreight.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NFreight.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NFreight.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NFreight.Location = New System.Drawing.Point(804, 546)
        Me.C1NFreight.Name = "C1NFreight"
        Me.C1NFreight.Size = New System.Drawing.Size(128, 19)
        Me.C1NFreight.TabIndex = 17
        Me.C1NFreight.Tag = "Freight"
        Me.C1NFreight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NFreight.Value = 0R
        '
        'LblOther
        '
        Me.LblOther.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblOther.Location = New System.Drawing.Point(709, 546)
        Me.LblOther.Name = "LblOther"
        Me.LblOther.Size = New System.Drawing.Size(92, 18)
        Me.LblOther.TabIndex = 429
        Me.LblOther.Text = "Freight:"
        Me.LblOther.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NOtherAmt
        '
        Me.C1NOtherAmt.BackColor = System.Drawing.Color.White
        Me.C1NOtherAmt.DataType = GetType(Double)
        Me.C1NOtherAmt.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NOtherAmt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NOtherAmt.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NOtherAmt.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOtherAmt.Location = New System.Drawing.Point(804, 572)
        Me.C1NOtherAmt.Name = "C1NOtherAmt"
        Me.C1NOtherAmt.Size = New System.Drawing.Size(128, 19)
        Me.C1NOtherAmt.TabIndex = 18
        Me.C1NOtherAmt.Tag = "OTHERAMT"
        Me.C1NOtherAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOtherAmt.Value = 0R
        '
        'LblOtherAmt
        '
        Me.LblOtherAmt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblOtherAmt.Location = New System.Drawing.Point(709, 572)
        Me.LblOtherAmt.Name = "LblOtherAmt"
        Me.LblOtherAmt.Size = New System.Drawing.Size(92, 18)
        Me.LblOtherAmt.TabIndex = 430
        Me.LblOtherAmt.Text = "Other:"
        Me.LblOtherAmt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NTotal
        '
        Me.C1NTotal.BackColor = System.Drawing.Color.White
        Me.C1NTotal.DataType = GetType(Double)
        Me.C1NTotal.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NTotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NTotal.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NTotal.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NTotal.Location = New System.Drawing.Point(804, 604)
        Me.C1NTotal.Name = "C1NTotal"
        Me.C1NTotal.Size = New System.Drawing.Size(143, 19)
        Me.C1NTotal.TabIndex = 19
        Me.C1NTotal.Tag = "LINETOTAL"
        Me.C1NTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NTotal.Value = 0R
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(709, 604)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 18)
        Me.Label6.TabIndex = 431
        Me.Label6.Text = "Total:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NGST
        '
        Me.C1NGST.BackColor = System.Drawing.Color.White
        Me.C1NGST.DataType = GetType(Double)
        Me.C1NGST.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NGST.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NGST.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NGST.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NGST.Location = New System.Drawing.Point(539, 545)
        Me.C1NGST.Name = "C1NGST"
        Me.C1NGST.Size = New System.Drawing.Size(148, 19)
        Me.C1NGST.TabIndex = 14
        Me.C1NGST.Tag = "GST"
        Me.C1NGST.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NGST.Value = 0R
        '
        'LblGst
        '
        Me.LblGst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblGst.Location = New System.Drawing.Point(384, 545)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(152, 18)
        Me.LblGst.TabIndex = 432
        Me.LblGst.Text = "GST:"
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkChgGst
        '
        Me.ChkChgGst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgGst.Location = New System.Drawing.Point(426, 503)
        Me.ChkChgGst.Name = "ChkChgGst"
        Me.ChkChgGst.Size = New System.Drawing.Size(223, 19)
        Me.ChkChgGst.TabIndex = 7
        Me.ChkChgGst.Text = "Charge GST"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 528)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1116, 2)
        Me.GroupBox2.TabIndex = 433
        Me.GroupBox2.TabStop = False
        '
        'ChkChgPst
        '
        Me.ChkChgPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgPst.Location = New System.Drawing.Point(729, 503)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(223, 19)
        Me.ChkChgPst.TabIndex = 8
        Me.ChkChgPst.Text = "Charge PST"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(11, 403)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 18)
        Me.Label4.TabIndex = 425
        Me.Label4.Text = "Description:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDescript
        '
        Me.TxtDescript.BackColor = System.Drawing.Color.White
        Me.TxtDescript.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtDescript.Location = New System.Drawing.Point(126, 403)
        Me.TxtDescript.MaxLength = 300
        Me.TxtDescript.Multiline = True
        Me.TxtDescript.Name = "TxtDescript"
        Me.TxtDescript.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtDescript.Size = New System.Drawing.Size(860, 86)
        Me.TxtDescript.TabIndex = 5
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(89, 362)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(110, 27)
        Me.BtnAdd.TabIndex = 1
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(276, 362)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(110, 27)
        Me.BtnEdit.TabIndex = 2
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'BtnDel
        '
        Me.BtnDel.AccessibleDescription = ""
        Me.BtnDel.AccessibleName = ""
        Me.BtnDel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDel.Location = New System.Drawing.Point(502, 362)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(110, 27)
        Me.BtnDel.TabIndex = 3
        Me.BtnDel.Text = "&Delete"
        Me.BtnDel.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(900, 362)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(110, 27)
        Me.BtnExit.TabIndex = 4
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(726, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 18)
        Me.Label9.TabIndex = 447
        Me.Label9.Text = "Invoice #:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtInvoiceNum
        '
        Me.TxtInvoiceNum.BackColor = System.Drawing.Color.White
        Me.TxtInvoiceNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtInvoiceNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtInvoiceNum.Location = New System.Drawing.Point(841, 11)
        Me.TxtInvoiceNum.MaxLength = 20
        Me.TxtInvoiceNum.Name = "TxtInvoiceNum"
        Me.TxtInvoiceNum.Size = New System.Drawing.Size(206, 21)
        Me.TxtInvoiceNum.TabIndex = 444
        '
        'LblVendor
        '
        Me.LblVendor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblVendor.Location = New System.Drawing.Point(336, 12)
        Me.LblVendor.Name = "LblVendor"
        Me.LblVendor.Size = New System.Drawing.Size(383, 19)
        Me.LblVendor.TabIndex = 446
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(11, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 18)
        Me.Label3.TabIndex = 445
        Me.Label3.Text = "Vendor Code:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVendor
        '
        Me.TxtVendor.BackColor = System.Drawing.Color.White
        Me.TxtVendor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TxtVendor.Location = New System.Drawing.Point(126, 12)
        Me.TxtVendor.MaxLength = 20
        Me.TxtVendor.Name = "TxtVendor"
        Me.TxtVendor.Size = New System.Drawing.Size(206, 21)
        Me.TxtVendor.TabIndex = 443
        Me.TxtVendor.Tag = "VENDOR"
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 39)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1116, 2)
        Me.GbHorvRule.TabIndex = 448
        Me.GbHorvRule.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 395)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1116, 2)
        Me.GroupBox1.TabIndex = 449
        Me.GroupBox1.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Gray
        Me.GroupBox5.Location = New System.Drawing.Point(0, 354)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(1116, 2)
        Me.GroupBox5.TabIndex = 450
        Me.GroupBox5.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Gray
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox6.Location = New System.Drawing.Point(0, 495)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(1116, 2)
        Me.GroupBox6.TabIndex = 451
        Me.GroupBox6.TabStop = False
        '
        'C1NQty
        '
        Me.C1NQty.BackColor = System.Drawing.Color.White
        Me.C1NQty.DataType = GetType(Double)
        Me.C1NQty.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NQty.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NQty.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NQty.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NQty.Location = New System.Drawing.Point(211, 546)
        Me.C1NQty.Name = "C1NQty"
        Me.C1NQty.Size = New System.Drawing.Size(141, 19)
        Me.C1NQty.TabIndex = 9
        Me.C1NQty.Tag = "QTY"
        Me.C1NQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NQty.Value = 0R
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(13, 546)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 18)
        Me.Label1.TabIndex = 453
        Me.Label1.Text = "Quantity:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NEach
        '
        Me.C1NEach.BackColor = System.Drawing.Color.White
        Me.C1NEach.DataType = GetType(Double)
        Me.C1NEach.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NEach.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NEach.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NEach.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NEach.Location = New System.Drawing.Point(211, 571)
        Me.C1NEach.Name = "C1NEach"
        Me.C1NEach.Size = New System.Drawing.Size(154, 19)
        Me.C1NEach.TabIndex = 10
        Me.C1NEach.Tag = "EACH"
        Me.C1NEach.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NEach.Value = 0R
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(13, 571)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(197, 18)
        Me.Label7.TabIndex = 455
        Me.Label7.Text = "Each/Per Hour:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblInvTotal
        '
        Me.LblInvTotal.BackColor = System.Drawing.Color.PowderBlue
        Me.LblInvTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvTotal.ForeColor = System.Drawing.Color.Black
        Me.LblInvTotal.Location = New System.Drawing.Point(804, 647)
        Me.LblInvTotal.Name = "LblInvTotal"
        Me.LblInvTotal.Size = New System.Drawing.Size(143, 18)
        Me.LblInvTotal.TabIndex = 457
        Me.LblInvTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(706, 647)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 18)
        Me.Label8.TabIndex = 456
        Me.Label8.Text = "Invoice Total:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnDetail
        '
        Me.BtnDetail.AccessibleDescription = ""
        Me.BtnDetail.AccessibleName = ""
        Me.BtnDetail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDetail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDetail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDetail.Location = New System.Drawing.Point(712, 362)
        Me.BtnDetail.Name = "BtnDetail"
        Me.BtnDetail.Size = New System.Drawing.Size(110, 27)
        Me.BtnDetail.TabIndex = 458
        Me.BtnDetail.Text = "De&tail"
        Me.BtnDetail.UseVisualStyleBackColor = False
        Me.BtnDetail.Visible = False
        '
        'C1NLevy
        '
        Me.C1NLevy.BackColor = System.Drawing.Color.White
        Me.C1NLevy.DataType = GetType(Double)
        Me.C1NLevy.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NLevy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NLevy.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NLevy.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLevy.Location = New System.Drawing.Point(211, 621)
        Me.C1NLevy.Name = "C1NLevy"
        Me.C1NLevy.Size = New System.Drawing.Size(154, 19)
        Me.C1NLevy.TabIndex = 12
        Me.C1NLevy.Tag = "LEVY"
        Me.C1NLevy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NLevy.Value = 0R
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(13, 621)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(197, 18)
        Me.Label13.TabIndex = 512
        Me.Label13.Text = "Environment Handling Fee (Levy):"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(16, 673)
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
        Me.LblTaxable.Location = New System.Drawing.Point(211, 673)
        Me.LblTaxable.Name = "LblTaxable"
        Me.LblTaxable.Size = New System.Drawing.Size(154, 19)
        Me.LblTaxable.TabIndex = 525
        Me.LblTaxable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NDisCount
        '
        Me.C1NDisCount.BackColor = System.Drawing.Color.White
        Me.C1NDisCount.DataType = GetType(Double)
        Me.C1NDisCount.DisabledForeColor = System.Drawing.Color.Black
        Me.C1NDisCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NDisCount.ForeColor = System.Drawing.Color.Red
        Me.C1NDisCount.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NDisCount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NDisCount.Location = New System.Drawing.Point(211, 647)
        Me.C1NDisCount.Name = "C1NDisCount"
        Me.C1NDisCount.Size = New System.Drawing.Size(154, 19)
        Me.C1NDisCount.TabIndex = 13
        Me.C1NDisCount.Tag = "DISCOUNT"
        Me.C1NDisCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NDisCount.Value = 0R
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label22.Location = New System.Drawing.Point(16, 647)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(192, 18)
        Me.Label22.TabIndex = 528
        Me.Label22.Text = "Discount:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PayableDet
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1112, 701)
        Me.Controls.Add(Me.C1NDisCount)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.LblTaxable)
        Me.Controls.Add(Me.C1NLevy)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.BtnDetail)
        Me.Controls.Add(Me.LblInvTotal)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.C1NEach)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.C1NQty)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtInvoiceNum)
        Me.Controls.Add(Me.LblVendor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtVendor)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.LblChg)
        Me.Controls.Add(Me.ChkCalcTax)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnSave)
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
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtDescript)
        Me.Controls.Add(Me.DbGPayDet)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PayableDet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payable Detail"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGPayDet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSubTot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NFreight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOtherAmt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NGST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NEach, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLevy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NDisCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents DbGPayDet As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents LblChg As System.Windows.Forms.Label
    Friend WithEvents ChkCalcTax As System.Windows.Forms.CheckBox
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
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
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtDescript As System.Windows.Forms.TextBox
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtInvoiceNum As System.Windows.Forms.TextBox
    Friend WithEvents LblVendor As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtVendor As System.Windows.Forms.TextBox
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents C1NQty As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents C1NEach As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
    Friend WithEvents LblInvTotal As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BtnDetail As System.Windows.Forms.Button
    Friend WithEvents C1NLevy As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents LblTaxable As System.Windows.Forms.Label
    Friend WithEvents C1NDisCount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label22 As System.Windows.Forms.Label
End Class
