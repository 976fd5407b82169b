<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEst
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEst))
        Me.MMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.MnuFind = New System.Windows.Forms.MenuItem()
        Me.MnuNewEstimate = New System.Windows.Forms.MenuItem()
        Me.MnuEdit = New System.Windows.Forms.MenuItem()
        Me.MnuEditEstHeader = New System.Windows.Forms.MenuItem()
        Me.MnuEditEstParts = New System.Windows.Forms.MenuItem()
        Me.MnuEditEstLabour = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.MnuEditCustomer = New System.Windows.Forms.MenuItem()
        Me.MnuParts = New System.Windows.Forms.MenuItem()
        Me.MnuLabour = New System.Windows.Forms.MenuItem()
        Me.MnuNext = New System.Windows.Forms.MenuItem()
        Me.MnuPrevious = New System.Windows.Forms.MenuItem()
        Me.MnuPrintEstimate = New System.Windows.Forms.MenuItem()
        Me.MnuInvoiceEstimate = New System.Windows.Forms.MenuItem()
        Me.MnuEstimateExit = New System.Windows.Forms.MenuItem()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblSupplies = New System.Windows.Forms.Label()
        Me.ChkSupYn = New System.Windows.Forms.CheckBox()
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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LblLabourCap = New System.Windows.Forms.Label()
        Me.LblLabour = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LblPstNo = New System.Windows.Forms.Label()
        Me.LblPstNoText = New System.Windows.Forms.Label()
        Me.LblKmMp = New System.Windows.Forms.Label()
        Me.LblMileage = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LblRegNo = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.LblVeh_Id = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LblMake = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LblYear = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LblUnitNo = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LblPlateNo = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LblCellNo = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LblParts = New System.Windows.Forms.Label()
        Me.LblTotal = New System.Windows.Forms.Label()
        Me.LblFax = New System.Windows.Forms.Label()
        Me.LblPostalCode = New System.Windows.Forms.Label()
        Me.LblRemarks = New System.Windows.Forms.Label()
        Me.LblPhone = New System.Windows.Forms.Label()
        Me.LblProvince = New System.Windows.Forms.Label()
        Me.LblCity = New System.Windows.Forms.Label()
        Me.LblAddr2 = New System.Windows.Forms.Label()
        Me.LblAddr1 = New System.Windows.Forms.Label()
        Me.LblCompany = New System.Windows.Forms.Label()
        Me.LblContact = New System.Windows.Forms.Label()
        Me.LblCust_Id = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblEstimate = New System.Windows.Forms.Label()
        Me.LblEstDate = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ChkChgPst = New System.Windows.Forms.CheckBox()
        Me.LblFaxCap = New System.Windows.Forms.Label()
        Me.LblPhoneCap = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.LblModel = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LblSixId = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TSEstimate = New System.Windows.Forms.ToolStrip()
        Me.TSFind = New System.Windows.Forms.ToolStripButton()
        Me.TSNew = New System.Windows.Forms.ToolStripButton()
        Me.TSParts = New System.Windows.Forms.ToolStripButton()
        Me.TSLabour = New System.Windows.Forms.ToolStripButton()
        Me.TSNext = New System.Windows.Forms.ToolStripButton()
        Me.TSPrevious = New System.Windows.Forms.ToolStripButton()
        Me.TSPrint = New System.Windows.Forms.ToolStripButton()
        Me.TSExit = New System.Windows.Forms.ToolStripButton()
        Me.LblFleet = New System.Windows.Forms.Label()
        Me.LblClaimNo = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LblPoNum = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ChkRoadOfficer = New System.Windows.Forms.CheckBox()
        Me.LblOfficerName = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.LblBadgeNo = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.LblOtherTax3Text = New System.Windows.Forms.Label()
        Me.LblOtherTax3 = New System.Windows.Forms.Label()
        Me.LblOtherTax4Text = New System.Windows.Forms.Label()
        Me.LblOtherTax4 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LblLevy = New System.Windows.Forms.Label()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TSEstimate.SuspendLayout()
        Me.SuspendLayout()
        '
        'MMenu
        '
        Me.MMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuFind, Me.MnuNewEstimate, Me.MnuEdit, Me.MnuParts, Me.MnuLabour, Me.MnuNext, Me.MnuPrevious, Me.MnuPrintEstimate, Me.MnuInvoiceEstimate, Me.MnuEstimateExit})
        '
        'MnuFind
        '
        Me.MnuFind.Index = 0
        Me.MnuFind.Text = "&Find"
        '
        'MnuNewEstimate
        '
        Me.MnuNewEstimate.Index = 1
        Me.MnuNewEstimate.Text = "&New Estimate"
        '
        'MnuEdit
        '
        Me.MnuEdit.Index = 2
        Me.MnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuEditEstHeader, Me.MnuEditEstParts, Me.MnuEditEstLabour, Me.MenuItem8, Me.MnuEditCustomer})
        Me.MnuEdit.Text = "&Edit"
        '
        'MnuEditEstHeader
        '
        Me.MnuEditEstHeader.Index = 0
        Me.MnuEditEstHeader.Text = "Estimate &Header"
        '
        'MnuEditEstParts
        '
        Me.MnuEditEstParts.Index = 1
        Me.MnuEditEstParts.Text = "Estimate &Parts Detail"
        '
        'MnuEditEstLabour
        '
        Me.MnuEditEstLabour.Index = 2
        Me.MnuEditEstLabour.Text = "Estimate &Labour Detail"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 3
        Me.MenuItem8.Text = "-"
        '
        'MnuEditCustomer
        '
        Me.MnuEditCustomer.Index = 4
        Me.MnuEditCustomer.Text = "&Customer"
        '
        'MnuParts
        '
        Me.MnuParts.Index = 3
        Me.MnuParts.Text = "P&arts"
        '
        'MnuLabour
        '
        Me.MnuLabour.Index = 4
        Me.MnuLabour.Text = "&Labour"
        '
        'MnuNext
        '
        Me.MnuNext.Index = 5
        Me.MnuNext.Text = "Nex&t"
        '
        'MnuPrevious
        '
        Me.MnuPrevious.Index = 6
        Me.MnuPrevious.Text = "Pre&vious"
        '
        'MnuPrintEstimate
        '
        Me.MnuPrintEstimate.Index = 7
        Me.MnuPrintEstimate.Text = "&Print Estimate"
        '
        'MnuInvoiceEstimate
        '
        Me.MnuInvoiceEstimate.Index = 8
        Me.MnuInvoiceEstimate.Text = "&Invoice Estimate"
        '
        'MnuEstimateExit
        '
        Me.MnuEstimateExit.Index = 9
        Me.MnuEstimateExit.Text = "E&xit"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 538)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 18)
        Me.Label8.TabIndex = 230
        Me.Label8.Text = "Shop Supplies:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSupplies
        '
        Me.LblSupplies.BackColor = System.Drawing.Color.White
        Me.LblSupplies.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSupplies.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSupplies.ForeColor = System.Drawing.Color.Black
        Me.LblSupplies.Location = New System.Drawing.Point(171, 538)
        Me.LblSupplies.Name = "LblSupplies"
        Me.LblSupplies.Size = New System.Drawing.Size(140, 20)
        Me.LblSupplies.TabIndex = 229
        Me.LblSupplies.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkSupYn
        '
        Me.ChkSupYn.BackColor = System.Drawing.Color.Transparent
        Me.ChkSupYn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkSupYn.Location = New System.Drawing.Point(680, 514)
        Me.ChkSupYn.Name = "ChkSupYn"
        Me.ChkSupYn.Size = New System.Drawing.Size(261, 19)
        Me.ChkSupYn.TabIndex = 228
        Me.ChkSupYn.Tag = "SUPYN"
        Me.ChkSupYn.Text = "Calculate Shop Supplies $$ Automatically"
        Me.ChkSupYn.UseVisualStyleBackColor = False
        '
        'LblOtherTax2Text
        '
        Me.LblOtherTax2Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax2Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2Text.Location = New System.Drawing.Point(384, 571)
        Me.LblOtherTax2Text.Name = "LblOtherTax2Text"
        Me.LblOtherTax2Text.Size = New System.Drawing.Size(146, 18)
        Me.LblOtherTax2Text.TabIndex = 221
        Me.LblOtherTax2Text.Text = "Other Tax 2:"
        Me.LblOtherTax2Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax2
        '
        Me.LblOtherTax2.BackColor = System.Drawing.Color.White
        Me.LblOtherTax2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax2.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax2.Location = New System.Drawing.Point(531, 569)
        Me.LblOtherTax2.Name = "LblOtherTax2"
        Me.LblOtherTax2.Size = New System.Drawing.Size(115, 20)
        Me.LblOtherTax2.TabIndex = 220
        Me.LblOtherTax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax1Text
        '
        Me.LblOtherTax1Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax1Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1Text.Location = New System.Drawing.Point(384, 538)
        Me.LblOtherTax1Text.Name = "LblOtherTax1Text"
        Me.LblOtherTax1Text.Size = New System.Drawing.Size(146, 18)
        Me.LblOtherTax1Text.TabIndex = 219
        Me.LblOtherTax1Text.Text = "Other Tax 1:"
        Me.LblOtherTax1Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax1
        '
        Me.LblOtherTax1.BackColor = System.Drawing.Color.White
        Me.LblOtherTax1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax1.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax1.Location = New System.Drawing.Point(531, 538)
        Me.LblOtherTax1.Name = "LblOtherTax1"
        Me.LblOtherTax1.Size = New System.Drawing.Size(115, 20)
        Me.LblOtherTax1.TabIndex = 218
        Me.LblOtherTax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPstText
        '
        Me.LblPstText.BackColor = System.Drawing.Color.Transparent
        Me.LblPstText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstText.Location = New System.Drawing.Point(384, 512)
        Me.LblPstText.Name = "LblPstText"
        Me.LblPstText.Size = New System.Drawing.Size(146, 18)
        Me.LblPstText.TabIndex = 217
        Me.LblPstText.Text = "PST:"
        Me.LblPstText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPst
        '
        Me.LblPst.BackColor = System.Drawing.Color.White
        Me.LblPst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPst.ForeColor = System.Drawing.Color.Black
        Me.LblPst.Location = New System.Drawing.Point(531, 512)
        Me.LblPst.Name = "LblPst"
        Me.LblPst.Size = New System.Drawing.Size(115, 20)
        Me.LblPst.TabIndex = 216
        Me.LblPst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblGstText
        '
        Me.LblGstText.BackColor = System.Drawing.Color.Transparent
        Me.LblGstText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGstText.Location = New System.Drawing.Point(384, 487)
        Me.LblGstText.Name = "LblGstText"
        Me.LblGstText.Size = New System.Drawing.Size(146, 18)
        Me.LblGstText.TabIndex = 215
        Me.LblGstText.Text = "GST:"
        Me.LblGstText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblGst
        '
        Me.LblGst.BackColor = System.Drawing.Color.White
        Me.LblGst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblGst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGst.ForeColor = System.Drawing.Color.Black
        Me.LblGst.Location = New System.Drawing.Point(531, 487)
        Me.LblGst.Name = "LblGst"
        Me.LblGst.Size = New System.Drawing.Size(115, 20)
        Me.LblGst.TabIndex = 214
        Me.LblGst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(11, 599)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(160, 18)
        Me.Label30.TabIndex = 213
        Me.Label30.Text = "Sub-Total:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSubTot
        '
        Me.LblSubTot.BackColor = System.Drawing.Color.White
        Me.LblSubTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSubTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSubTot.ForeColor = System.Drawing.Color.Black
        Me.LblSubTot.Location = New System.Drawing.Point(171, 599)
        Me.LblSubTot.Name = "LblSubTot"
        Me.LblSubTot.Size = New System.Drawing.Size(140, 20)
        Me.LblSubTot.TabIndex = 212
        Me.LblSubTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox4.Location = New System.Drawing.Point(171, 593)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(140, 3)
        Me.GroupBox4.TabIndex = 211
        Me.GroupBox4.TabStop = False
        '
        'LblLabourCap
        '
        Me.LblLabourCap.BackColor = System.Drawing.Color.Transparent
        Me.LblLabourCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLabourCap.Location = New System.Drawing.Point(11, 512)
        Me.LblLabourCap.Name = "LblLabourCap"
        Me.LblLabourCap.Size = New System.Drawing.Size(160, 18)
        Me.LblLabourCap.TabIndex = 206
        Me.LblLabourCap.Text = "Labour:"
        Me.LblLabourCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLabour
        '
        Me.LblLabour.BackColor = System.Drawing.Color.White
        Me.LblLabour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLabour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLabour.ForeColor = System.Drawing.Color.Black
        Me.LblLabour.Location = New System.Drawing.Point(171, 512)
        Me.LblLabour.Name = "LblLabour"
        Me.LblLabour.Size = New System.Drawing.Size(140, 20)
        Me.LblLabour.TabIndex = 205
        Me.LblLabour.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(11, 487)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(160, 18)
        Me.Label11.TabIndex = 204
        Me.Label11.Text = "Parts:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.DarkGray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 472)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(948, 2)
        Me.GroupBox3.TabIndex = 203
        Me.GroupBox3.TabStop = False
        '
        'LblPstNo
        '
        Me.LblPstNo.BackColor = System.Drawing.Color.White
        Me.LblPstNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPstNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstNo.ForeColor = System.Drawing.Color.Black
        Me.LblPstNo.Location = New System.Drawing.Point(760, 197)
        Me.LblPstNo.Name = "LblPstNo"
        Me.LblPstNo.Size = New System.Drawing.Size(130, 20)
        Me.LblPstNo.TabIndex = 200
        Me.LblPstNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPstNoText
        '
        Me.LblPstNoText.BackColor = System.Drawing.Color.Transparent
        Me.LblPstNoText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPstNoText.Location = New System.Drawing.Point(611, 197)
        Me.LblPstNoText.Name = "LblPstNoText"
        Me.LblPstNoText.Size = New System.Drawing.Size(148, 18)
        Me.LblPstNoText.TabIndex = 199
        Me.LblPstNoText.Text = "P.S.T #:"
        Me.LblPstNoText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblKmMp
        '
        Me.LblKmMp.BackColor = System.Drawing.Color.White
        Me.LblKmMp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKmMp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblKmMp.ForeColor = System.Drawing.Color.Black
        Me.LblKmMp.Location = New System.Drawing.Point(858, 262)
        Me.LblKmMp.Name = "LblKmMp"
        Me.LblKmMp.Size = New System.Drawing.Size(40, 20)
        Me.LblKmMp.TabIndex = 196
        Me.LblKmMp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblMileage
        '
        Me.LblMileage.BackColor = System.Drawing.Color.White
        Me.LblMileage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMileage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMileage.ForeColor = System.Drawing.Color.Black
        Me.LblMileage.Location = New System.Drawing.Point(751, 262)
        Me.LblMileage.Name = "LblMileage"
        Me.LblMileage.Size = New System.Drawing.Size(98, 20)
        Me.LblMileage.TabIndex = 195
        Me.LblMileage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(647, 262)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(103, 18)
        Me.Label25.TabIndex = 194
        Me.Label25.Text = "Mileage:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblRegNo
        '
        Me.LblRegNo.BackColor = System.Drawing.Color.White
        Me.LblRegNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRegNo.ForeColor = System.Drawing.Color.Black
        Me.LblRegNo.Location = New System.Drawing.Point(122, 334)
        Me.LblRegNo.Name = "LblRegNo"
        Me.LblRegNo.Size = New System.Drawing.Size(172, 20)
        Me.LblRegNo.TabIndex = 191
        Me.LblRegNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(3, 334)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(118, 18)
        Me.Label23.TabIndex = 190
        Me.Label23.Text = "Reg. No.:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblVeh_Id
        '
        Me.LblVeh_Id.BackColor = System.Drawing.Color.White
        Me.LblVeh_Id.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblVeh_Id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVeh_Id.ForeColor = System.Drawing.Color.Black
        Me.LblVeh_Id.Location = New System.Drawing.Point(122, 310)
        Me.LblVeh_Id.Name = "LblVeh_Id"
        Me.LblVeh_Id.Size = New System.Drawing.Size(221, 20)
        Me.LblVeh_Id.TabIndex = 189
        Me.LblVeh_Id.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(3, 310)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(118, 18)
        Me.Label22.TabIndex = 188
        Me.Label22.Text = "Vehicle ID:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblMake
        '
        Me.LblMake.BackColor = System.Drawing.Color.White
        Me.LblMake.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMake.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMake.ForeColor = System.Drawing.Color.Black
        Me.LblMake.Location = New System.Drawing.Point(401, 262)
        Me.LblMake.Name = "LblMake"
        Me.LblMake.Size = New System.Drawing.Size(221, 20)
        Me.LblMake.TabIndex = 187
        Me.LblMake.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(298, 262)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(102, 18)
        Me.Label21.TabIndex = 186
        Me.Label21.Text = "Make:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblYear
        '
        Me.LblYear.BackColor = System.Drawing.Color.White
        Me.LblYear.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblYear.ForeColor = System.Drawing.Color.Black
        Me.LblYear.Location = New System.Drawing.Point(401, 332)
        Me.LblYear.Name = "LblYear"
        Me.LblYear.Size = New System.Drawing.Size(51, 20)
        Me.LblYear.TabIndex = 185
        Me.LblYear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(298, 332)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(102, 18)
        Me.Label20.TabIndex = 184
        Me.Label20.Text = "Model Year:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblUnitNo
        '
        Me.LblUnitNo.BackColor = System.Drawing.Color.White
        Me.LblUnitNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblUnitNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUnitNo.ForeColor = System.Drawing.Color.Black
        Me.LblUnitNo.Location = New System.Drawing.Point(122, 286)
        Me.LblUnitNo.Name = "LblUnitNo"
        Me.LblUnitNo.Size = New System.Drawing.Size(147, 20)
        Me.LblUnitNo.TabIndex = 181
        Me.LblUnitNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(3, 286)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(118, 18)
        Me.Label16.TabIndex = 180
        Me.Label16.Text = "Unit No.:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPlateNo
        '
        Me.LblPlateNo.BackColor = System.Drawing.Color.White
        Me.LblPlateNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPlateNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPlateNo.ForeColor = System.Drawing.Color.Black
        Me.LblPlateNo.Location = New System.Drawing.Point(122, 262)
        Me.LblPlateNo.Name = "LblPlateNo"
        Me.LblPlateNo.Size = New System.Drawing.Size(147, 20)
        Me.LblPlateNo.TabIndex = 179
        Me.LblPlateNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(3, 262)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(118, 18)
        Me.Label18.TabIndex = 178
        Me.Label18.Text = "Plate No.:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCellNo
        '
        Me.LblCellNo.BackColor = System.Drawing.Color.White
        Me.LblCellNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCellNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCellNo.ForeColor = System.Drawing.Color.Black
        Me.LblCellNo.Location = New System.Drawing.Point(760, 148)
        Me.LblCellNo.Name = "LblCellNo"
        Me.LblCellNo.Size = New System.Drawing.Size(122, 20)
        Me.LblCellNo.TabIndex = 177
        Me.LblCellNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(611, 148)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(148, 18)
        Me.Label17.TabIndex = 176
        Me.Label17.Text = "Cellular #:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblParts
        '
        Me.LblParts.BackColor = System.Drawing.Color.White
        Me.LblParts.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblParts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblParts.ForeColor = System.Drawing.Color.Black
        Me.LblParts.Location = New System.Drawing.Point(171, 487)
        Me.LblParts.Name = "LblParts"
        Me.LblParts.Size = New System.Drawing.Size(140, 20)
        Me.LblParts.TabIndex = 175
        Me.LblParts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotal
        '
        Me.LblTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LblTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotal.ForeColor = System.Drawing.Color.Black
        Me.LblTotal.Location = New System.Drawing.Point(787, 557)
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(147, 20)
        Me.LblTotal.TabIndex = 171
        Me.LblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFax
        '
        Me.LblFax.BackColor = System.Drawing.Color.White
        Me.LblFax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFax.ForeColor = System.Drawing.Color.Black
        Me.LblFax.Location = New System.Drawing.Point(760, 172)
        Me.LblFax.Name = "LblFax"
        Me.LblFax.Size = New System.Drawing.Size(122, 20)
        Me.LblFax.TabIndex = 168
        Me.LblFax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPostalCode
        '
        Me.LblPostalCode.BackColor = System.Drawing.Color.White
        Me.LblPostalCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPostalCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPostalCode.ForeColor = System.Drawing.Color.Black
        Me.LblPostalCode.Location = New System.Drawing.Point(312, 220)
        Me.LblPostalCode.Name = "LblPostalCode"
        Me.LblPostalCode.Size = New System.Drawing.Size(130, 20)
        Me.LblPostalCode.TabIndex = 166
        Me.LblPostalCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblRemarks
        '
        Me.LblRemarks.BackColor = System.Drawing.Color.White
        Me.LblRemarks.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRemarks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRemarks.ForeColor = System.Drawing.Color.Black
        Me.LblRemarks.Location = New System.Drawing.Point(122, 446)
        Me.LblRemarks.Name = "LblRemarks"
        Me.LblRemarks.Size = New System.Drawing.Size(686, 20)
        Me.LblRemarks.TabIndex = 164
        Me.LblRemarks.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblRemarks.UseMnemonic = False
        '
        'LblPhone
        '
        Me.LblPhone.BackColor = System.Drawing.Color.White
        Me.LblPhone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhone.ForeColor = System.Drawing.Color.Black
        Me.LblPhone.Location = New System.Drawing.Point(760, 124)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(122, 20)
        Me.LblPhone.TabIndex = 163
        Me.LblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblProvince
        '
        Me.LblProvince.BackColor = System.Drawing.Color.White
        Me.LblProvince.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblProvince.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblProvince.ForeColor = System.Drawing.Color.Black
        Me.LblProvince.Location = New System.Drawing.Point(122, 220)
        Me.LblProvince.Name = "LblProvince"
        Me.LblProvince.Size = New System.Drawing.Size(51, 20)
        Me.LblProvince.TabIndex = 162
        Me.LblProvince.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblCity
        '
        Me.LblCity.BackColor = System.Drawing.Color.White
        Me.LblCity.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCity.ForeColor = System.Drawing.Color.Black
        Me.LblCity.Location = New System.Drawing.Point(122, 197)
        Me.LblCity.Name = "LblCity"
        Me.LblCity.Size = New System.Drawing.Size(254, 20)
        Me.LblCity.TabIndex = 161
        Me.LblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblAddr2
        '
        Me.LblAddr2.BackColor = System.Drawing.Color.White
        Me.LblAddr2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblAddr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAddr2.ForeColor = System.Drawing.Color.Black
        Me.LblAddr2.Location = New System.Drawing.Point(122, 172)
        Me.LblAddr2.Name = "LblAddr2"
        Me.LblAddr2.Size = New System.Drawing.Size(360, 20)
        Me.LblAddr2.TabIndex = 160
        Me.LblAddr2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblAddr1
        '
        Me.LblAddr1.BackColor = System.Drawing.Color.White
        Me.LblAddr1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblAddr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAddr1.ForeColor = System.Drawing.Color.Black
        Me.LblAddr1.Location = New System.Drawing.Point(122, 148)
        Me.LblAddr1.Name = "LblAddr1"
        Me.LblAddr1.Size = New System.Drawing.Size(360, 20)
        Me.LblAddr1.TabIndex = 159
        Me.LblAddr1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblCompany
        '
        Me.LblCompany.BackColor = System.Drawing.Color.White
        Me.LblCompany.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCompany.ForeColor = System.Drawing.Color.Black
        Me.LblCompany.Location = New System.Drawing.Point(122, 124)
        Me.LblCompany.Name = "LblCompany"
        Me.LblCompany.Size = New System.Drawing.Size(474, 20)
        Me.LblCompany.TabIndex = 158
        Me.LblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblContact
        '
        Me.LblContact.BackColor = System.Drawing.Color.White
        Me.LblContact.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblContact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblContact.ForeColor = System.Drawing.Color.Black
        Me.LblContact.Location = New System.Drawing.Point(597, 101)
        Me.LblContact.Name = "LblContact"
        Me.LblContact.Size = New System.Drawing.Size(326, 20)
        Me.LblContact.TabIndex = 157
        Me.LblContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblCust_Id
        '
        Me.LblCust_Id.BackColor = System.Drawing.Color.White
        Me.LblCust_Id.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCust_Id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCust_Id.ForeColor = System.Drawing.Color.Black
        Me.LblCust_Id.Location = New System.Drawing.Point(122, 101)
        Me.LblCust_Id.Name = "LblCust_Id"
        Me.LblCust_Id.Size = New System.Drawing.Size(230, 20)
        Me.LblCust_Id.TabIndex = 156
        Me.LblCust_Id.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 256)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(948, 2)
        Me.GroupBox2.TabIndex = 151
        Me.GroupBox2.TabStop = False
        '
        'LblEstimate
        '
        Me.LblEstimate.BackColor = System.Drawing.Color.Silver
        Me.LblEstimate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEstimate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LblEstimate.Font = New System.Drawing.Font("Times New Roman", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEstimate.ForeColor = System.Drawing.Color.Navy
        Me.LblEstimate.Location = New System.Drawing.Point(389, 46)
        Me.LblEstimate.Name = "LblEstimate"
        Me.LblEstimate.Size = New System.Drawing.Size(169, 25)
        Me.LblEstimate.TabIndex = 149
        Me.LblEstimate.Text = "Estimate Number"
        Me.LblEstimate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblEstDate
        '
        Me.LblEstDate.BackColor = System.Drawing.Color.Silver
        Me.LblEstDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEstDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEstDate.ForeColor = System.Drawing.Color.Navy
        Me.LblEstDate.Location = New System.Drawing.Point(14, 46)
        Me.LblEstDate.Name = "LblEstDate"
        Me.LblEstDate.Size = New System.Drawing.Size(243, 19)
        Me.LblEstDate.TabIndex = 148
        Me.LblEstDate.Text = "Estimate Date:"
        Me.LblEstDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(655, 557)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 18)
        Me.Label9.TabIndex = 142
        Me.Label9.Text = "Estimate Total:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkChgPst
        '
        Me.ChkChgPst.BackColor = System.Drawing.Color.Transparent
        Me.ChkChgPst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkChgPst.Location = New System.Drawing.Point(680, 489)
        Me.ChkChgPst.Name = "ChkChgPst"
        Me.ChkChgPst.Size = New System.Drawing.Size(210, 19)
        Me.ChkChgPst.TabIndex = 12
        Me.ChkChgPst.Tag = "CHGPST"
        Me.ChkChgPst.Text = "Charge PST"
        Me.ChkChgPst.UseVisualStyleBackColor = False
        '
        'LblFaxCap
        '
        Me.LblFaxCap.BackColor = System.Drawing.Color.Transparent
        Me.LblFaxCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFaxCap.Location = New System.Drawing.Point(611, 172)
        Me.LblFaxCap.Name = "LblFaxCap"
        Me.LblFaxCap.Size = New System.Drawing.Size(148, 18)
        Me.LblFaxCap.TabIndex = 132
        Me.LblFaxCap.Text = "FAX #:"
        Me.LblFaxCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPhoneCap
        '
        Me.LblPhoneCap.BackColor = System.Drawing.Color.Transparent
        Me.LblPhoneCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPhoneCap.Location = New System.Drawing.Point(611, 124)
        Me.LblPhoneCap.Name = "LblPhoneCap"
        Me.LblPhoneCap.Size = New System.Drawing.Size(148, 18)
        Me.LblPhoneCap.TabIndex = 131
        Me.LblPhoneCap.Text = "Telephone #:"
        Me.LblPhoneCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(3, 446)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(118, 18)
        Me.Label12.TabIndex = 136
        Me.Label12.Text = "Remarks:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 92)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(948, 2)
        Me.GroupBox1.TabIndex = 135
        Me.GroupBox1.TabStop = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(491, 101)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 18)
        Me.Label10.TabIndex = 133
        Me.Label10.Text = "Contact:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(182, 220)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(129, 18)
        Me.Label7.TabIndex = 124
        Me.Label7.Text = "Postal /Zip Code:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 220)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(118, 18)
        Me.Label6.TabIndex = 130
        Me.Label6.Text = "Province / State:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 197)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(118, 18)
        Me.Label5.TabIndex = 129
        Me.Label5.Text = "City:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 172)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 18)
        Me.Label4.TabIndex = 128
        Me.Label4.Text = "Address Line 2:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 148)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 18)
        Me.Label3.TabIndex = 127
        Me.Label3.Text = "Address Line 1:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 18)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Customer Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 18)
        Me.Label1.TabIndex = 125
        Me.Label1.Text = "Customer Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblModel
        '
        Me.LblModel.BackColor = System.Drawing.Color.White
        Me.LblModel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblModel.ForeColor = System.Drawing.Color.Black
        Me.LblModel.Location = New System.Drawing.Point(401, 286)
        Me.LblModel.Name = "LblModel"
        Me.LblModel.Size = New System.Drawing.Size(221, 20)
        Me.LblModel.TabIndex = 232
        Me.LblModel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(298, 286)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(102, 18)
        Me.Label14.TabIndex = 231
        Me.Label14.Text = "Model:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblSixId
        '
        Me.LblSixId.BackColor = System.Drawing.Color.White
        Me.LblSixId.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSixId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSixId.ForeColor = System.Drawing.Color.Black
        Me.LblSixId.Location = New System.Drawing.Point(122, 358)
        Me.LblSixId.Name = "LblSixId"
        Me.LblSixId.Size = New System.Drawing.Size(98, 20)
        Me.LblSixId.TabIndex = 234
        Me.LblSixId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(3, 358)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(118, 18)
        Me.Label19.TabIndex = 233
        Me.Label19.Text = "Last 6/8 Digits of VIN:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TSEstimate
        '
        Me.TSEstimate.BackColor = System.Drawing.Color.Silver
        Me.TSEstimate.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.TSEstimate.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSFind, Me.TSNew, Me.TSParts, Me.TSLabour, Me.TSNext, Me.TSPrevious, Me.TSPrint, Me.TSExit})
        Me.TSEstimate.Location = New System.Drawing.Point(0, 0)
        Me.TSEstimate.Name = "TSEstimate"
        Me.TSEstimate.Size = New System.Drawing.Size(946, 27)
        Me.TSEstimate.TabIndex = 249
        '
        'TSFind
        '
        Me.TSFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSFind.Image = CType(resources.GetObject("TSFind.Image"), System.Drawing.Image)
        Me.TSFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSFind.Name = "TSFind"
        Me.TSFind.Size = New System.Drawing.Size(24, 24)
        Me.TSFind.Text = "Find"
        Me.TSFind.ToolTipText = "Search Estimate"
        '
        'TSNew
        '
        Me.TSNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSNew.Image = CType(resources.GetObject("TSNew.Image"), System.Drawing.Image)
        Me.TSNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSNew.Name = "TSNew"
        Me.TSNew.Size = New System.Drawing.Size(24, 24)
        Me.TSNew.Text = "New"
        Me.TSNew.ToolTipText = "New Estimate"
        '
        'TSParts
        '
        Me.TSParts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSParts.Image = CType(resources.GetObject("TSParts.Image"), System.Drawing.Image)
        Me.TSParts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSParts.Name = "TSParts"
        Me.TSParts.Size = New System.Drawing.Size(24, 24)
        Me.TSParts.Text = "Parts"
        Me.TSParts.ToolTipText = "Estimate Parts"
        '
        'TSLabour
        '
        Me.TSLabour.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSLabour.Image = CType(resources.GetObject("TSLabour.Image"), System.Drawing.Image)
        Me.TSLabour.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSLabour.Name = "TSLabour"
        Me.TSLabour.Size = New System.Drawing.Size(24, 24)
        Me.TSLabour.Text = "Labour"
        Me.TSLabour.ToolTipText = "Estimate Labour"
        '
        'TSNext
        '
        Me.TSNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSNext.Image = CType(resources.GetObject("TSNext.Image"), System.Drawing.Image)
        Me.TSNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSNext.Name = "TSNext"
        Me.TSNext.Size = New System.Drawing.Size(24, 24)
        Me.TSNext.Text = "Next"
        Me.TSNext.ToolTipText = "Move to Next Estimate"
        '
        'TSPrevious
        '
        Me.TSPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSPrevious.Image = CType(resources.GetObject("TSPrevious.Image"), System.Drawing.Image)
        Me.TSPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSPrevious.Name = "TSPrevious"
        Me.TSPrevious.Size = New System.Drawing.Size(24, 24)
        Me.TSPrevious.Text = "Previous"
        Me.TSPrevious.ToolTipText = "Move to Previous Estimate"
        '
        'TSPrint
        '
        Me.TSPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSPrint.Image = CType(resources.GetObject("TSPrint.Image"), System.Drawing.Image)
        Me.TSPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSPrint.Name = "TSPrint"
        Me.TSPrint.Size = New System.Drawing.Size(24, 24)
        Me.TSPrint.Text = "Print"
        Me.TSPrint.ToolTipText = "Print Estimate"
        '
        'TSExit
        '
        Me.TSExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSExit.Image = CType(resources.GetObject("TSExit.Image"), System.Drawing.Image)
        Me.TSExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSExit.Name = "TSExit"
        Me.TSExit.Size = New System.Drawing.Size(24, 24)
        Me.TSExit.Text = "Exit"
        Me.TSExit.ToolTipText = "Close and Exit Estimate Screen"
        '
        'LblFleet
        '
        Me.LblFleet.BackColor = System.Drawing.Color.Silver
        Me.LblFleet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFleet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFleet.ForeColor = System.Drawing.Color.Navy
        Me.LblFleet.Location = New System.Drawing.Point(494, 221)
        Me.LblFleet.Name = "LblFleet"
        Me.LblFleet.Size = New System.Drawing.Size(152, 19)
        Me.LblFleet.TabIndex = 278
        Me.LblFleet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblClaimNo
        '
        Me.LblClaimNo.BackColor = System.Drawing.Color.White
        Me.LblClaimNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblClaimNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblClaimNo.ForeColor = System.Drawing.Color.Black
        Me.LblClaimNo.Location = New System.Drawing.Point(751, 332)
        Me.LblClaimNo.Name = "LblClaimNo"
        Me.LblClaimNo.Size = New System.Drawing.Size(157, 20)
        Me.LblClaimNo.TabIndex = 280
        Me.LblClaimNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(648, 332)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(102, 18)
        Me.Label24.TabIndex = 279
        Me.Label24.Text = "Claim Number:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPoNum
        '
        Me.LblPoNum.BackColor = System.Drawing.Color.White
        Me.LblPoNum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPoNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPoNum.ForeColor = System.Drawing.Color.Black
        Me.LblPoNum.Location = New System.Drawing.Point(751, 308)
        Me.LblPoNum.Name = "LblPoNum"
        Me.LblPoNum.Size = New System.Drawing.Size(131, 20)
        Me.LblPoNum.TabIndex = 282
        Me.LblPoNum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(648, 308)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(102, 18)
        Me.Label26.TabIndex = 281
        Me.Label26.Text = "P.O Number:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkRoadOfficer
        '
        Me.ChkRoadOfficer.BackColor = System.Drawing.Color.Transparent
        Me.ChkRoadOfficer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkRoadOfficer.Location = New System.Drawing.Point(122, 390)
        Me.ChkRoadOfficer.Name = "ChkRoadOfficer"
        Me.ChkRoadOfficer.Size = New System.Drawing.Size(172, 19)
        Me.ChkRoadOfficer.TabIndex = 283
        Me.ChkRoadOfficer.Tag = "ROADOFFICER"
        Me.ChkRoadOfficer.Text = "Inspector Road Officer"
        Me.ChkRoadOfficer.UseVisualStyleBackColor = False
        '
        'LblOfficerName
        '
        Me.LblOfficerName.BackColor = System.Drawing.Color.White
        Me.LblOfficerName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOfficerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOfficerName.ForeColor = System.Drawing.Color.Black
        Me.LblOfficerName.Location = New System.Drawing.Point(122, 412)
        Me.LblOfficerName.Name = "LblOfficerName"
        Me.LblOfficerName.Size = New System.Drawing.Size(278, 20)
        Me.LblOfficerName.TabIndex = 285
        Me.LblOfficerName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(3, 412)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(118, 18)
        Me.Label27.TabIndex = 284
        Me.Label27.Text = "Road Officer Name:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblBadgeNo
        '
        Me.LblBadgeNo.BackColor = System.Drawing.Color.White
        Me.LblBadgeNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblBadgeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBadgeNo.ForeColor = System.Drawing.Color.Black
        Me.LblBadgeNo.Location = New System.Drawing.Point(751, 410)
        Me.LblBadgeNo.Name = "LblBadgeNo"
        Me.LblBadgeNo.Size = New System.Drawing.Size(131, 20)
        Me.LblBadgeNo.TabIndex = 287
        Me.LblBadgeNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(629, 410)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(121, 18)
        Me.Label28.TabIndex = 286
        Me.Label28.Text = "Road Officer Badge #:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax3Text
        '
        Me.LblOtherTax3Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax3Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3Text.Location = New System.Drawing.Point(384, 601)
        Me.LblOtherTax3Text.Name = "LblOtherTax3Text"
        Me.LblOtherTax3Text.Size = New System.Drawing.Size(146, 18)
        Me.LblOtherTax3Text.TabIndex = 289
        Me.LblOtherTax3Text.Text = "Other Tax 3:"
        Me.LblOtherTax3Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax3
        '
        Me.LblOtherTax3.BackColor = System.Drawing.Color.White
        Me.LblOtherTax3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax3.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax3.Location = New System.Drawing.Point(531, 599)
        Me.LblOtherTax3.Name = "LblOtherTax3"
        Me.LblOtherTax3.Size = New System.Drawing.Size(115, 20)
        Me.LblOtherTax3.TabIndex = 288
        Me.LblOtherTax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax4Text
        '
        Me.LblOtherTax4Text.BackColor = System.Drawing.Color.Transparent
        Me.LblOtherTax4Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4Text.Location = New System.Drawing.Point(384, 630)
        Me.LblOtherTax4Text.Name = "LblOtherTax4Text"
        Me.LblOtherTax4Text.Size = New System.Drawing.Size(146, 18)
        Me.LblOtherTax4Text.TabIndex = 291
        Me.LblOtherTax4Text.Text = "Other Tax 4:"
        Me.LblOtherTax4Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOtherTax4
        '
        Me.LblOtherTax4.BackColor = System.Drawing.Color.White
        Me.LblOtherTax4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOtherTax4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOtherTax4.ForeColor = System.Drawing.Color.Black
        Me.LblOtherTax4.Location = New System.Drawing.Point(531, 628)
        Me.LblOtherTax4.Name = "LblOtherTax4"
        Me.LblOtherTax4.Size = New System.Drawing.Size(115, 20)
        Me.LblOtherTax4.TabIndex = 290
        Me.LblOtherTax4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(11, 569)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(160, 18)
        Me.Label15.TabIndex = 584
        Me.Label15.Text = "Environmental Handling Levy:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLevy
        '
        Me.LblLevy.BackColor = System.Drawing.Color.White
        Me.LblLevy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLevy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLevy.ForeColor = System.Drawing.Color.Black
        Me.LblLevy.Location = New System.Drawing.Point(171, 569)
        Me.LblLevy.Name = "LblLevy"
        Me.LblLevy.Size = New System.Drawing.Size(140, 18)
        Me.LblLevy.TabIndex = 583
        Me.LblLevy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmEst
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(946, 658)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.LblLevy)
        Me.Controls.Add(Me.LblOtherTax4Text)
        Me.Controls.Add(Me.LblOtherTax4)
        Me.Controls.Add(Me.LblOtherTax3Text)
        Me.Controls.Add(Me.LblOtherTax3)
        Me.Controls.Add(Me.LblBadgeNo)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.LblOfficerName)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.ChkRoadOfficer)
        Me.Controls.Add(Me.LblPoNum)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.LblClaimNo)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.LblFleet)
        Me.Controls.Add(Me.TSEstimate)
        Me.Controls.Add(Me.LblSixId)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.LblModel)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LblSupplies)
        Me.Controls.Add(Me.ChkSupYn)
        Me.Controls.Add(Me.LblCust_Id)
        Me.Controls.Add(Me.LblOtherTax2Text)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblOtherTax2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LblOtherTax1Text)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblOtherTax1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblPstText)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LblPst)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LblGstText)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LblGst)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblSubTot)
        Me.Controls.Add(Me.LblPhoneCap)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.LblFaxCap)
        Me.Controls.Add(Me.LblLabourCap)
        Me.Controls.Add(Me.LblEstDate)
        Me.Controls.Add(Me.LblLabour)
        Me.Controls.Add(Me.LblEstimate)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LblContact)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.LblCompany)
        Me.Controls.Add(Me.LblKmMp)
        Me.Controls.Add(Me.LblPstNo)
        Me.Controls.Add(Me.LblMileage)
        Me.Controls.Add(Me.LblAddr1)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.LblPstNoText)
        Me.Controls.Add(Me.LblRegNo)
        Me.Controls.Add(Me.LblAddr2)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.LblCity)
        Me.Controls.Add(Me.LblVeh_Id)
        Me.Controls.Add(Me.LblProvince)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.LblPhone)
        Me.Controls.Add(Me.LblMake)
        Me.Controls.Add(Me.LblPostalCode)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.LblFax)
        Me.Controls.Add(Me.LblYear)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.LblCellNo)
        Me.Controls.Add(Me.LblUnitNo)
        Me.Controls.Add(Me.LblRemarks)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LblPlateNo)
        Me.Controls.Add(Me.ChkChgPst)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LblParts)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LblTotal)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Menu = Me.MMenu
        Me.Name = "FrmEst"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Estimates"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TSEstimate.ResumeLayout(False)
        Me.TSEstimate.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MMenu As System.Windows.Forms.MainMenu
    Friend WithEvents MnuFind As System.Windows.Forms.MenuItem
    Friend WithEvents MnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuEditCustomer As System.Windows.Forms.MenuItem
    Friend WithEvents MnuParts As System.Windows.Forms.MenuItem
    Friend WithEvents MnuLabour As System.Windows.Forms.MenuItem
    Friend WithEvents MnuNext As System.Windows.Forms.MenuItem
    Friend WithEvents MnuPrevious As System.Windows.Forms.MenuItem
    Friend WithEvents MnuNewEstimate As System.Windows.Forms.MenuItem
    Friend WithEvents MnuEditEstHeader As System.Windows.Forms.MenuItem
    Friend WithEvents MnuEditEstParts As System.Windows.Forms.MenuItem
    Friend WithEvents MnuEditEstLabour As System.Windows.Forms.MenuItem
    Friend WithEvents MnuPrintEstimate As System.Windows.Forms.MenuItem
    Friend WithEvents MnuEstimateExit As System.Windows.Forms.MenuItem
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
    Friend WithEvents LblLabourCap As System.Windows.Forms.Label
    Friend WithEvents LblLabour As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LblPstNo As System.Windows.Forms.Label
    Friend WithEvents LblPstNoText As System.Windows.Forms.Label
    Friend WithEvents LblKmMp As System.Windows.Forms.Label
    Friend WithEvents LblMileage As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents LblRegNo As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LblVeh_Id As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents LblMake As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LblYear As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents LblUnitNo As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents LblPlateNo As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LblCellNo As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents LblParts As System.Windows.Forms.Label
    Friend WithEvents LblTotal As System.Windows.Forms.Label
    Friend WithEvents LblFax As System.Windows.Forms.Label
    Friend WithEvents LblPostalCode As System.Windows.Forms.Label
    Friend WithEvents LblRemarks As System.Windows.Forms.Label
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents LblProvince As System.Windows.Forms.Label
    Friend WithEvents LblCity As System.Windows.Forms.Label
    Friend WithEvents LblAddr2 As System.Windows.Forms.Label
    Friend WithEvents LblAddr1 As System.Windows.Forms.Label
    Friend WithEvents LblCompany As System.Windows.Forms.Label
    Friend WithEvents LblContact As System.Windows.Forms.Label
    Friend WithEvents LblCust_Id As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ChkChgPst As System.Windows.Forms.CheckBox
    Friend WithEvents LblFaxCap As System.Windows.Forms.Label
    Friend WithEvents LblPhoneCap As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblEstimate As System.Windows.Forms.Label
    Friend WithEvents LblEstDate As System.Windows.Forms.Label
    Friend WithEvents ChkSupYn As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LblSupplies As System.Windows.Forms.Label
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents LblModel As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LblSixId As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TSEstimate As System.Windows.Forms.ToolStrip
    Friend WithEvents TSFind As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSParts As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSLabour As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblFleet As System.Windows.Forms.Label
    Friend WithEvents LblClaimNo As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents LblPoNum As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ChkRoadOfficer As System.Windows.Forms.CheckBox
    Friend WithEvents LblOfficerName As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents LblBadgeNo As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax3Text As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax3 As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax4Text As System.Windows.Forms.Label
    Friend WithEvents LblOtherTax4 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LblLevy As System.Windows.Forms.Label
    Friend WithEvents MnuInvoiceEstimate As System.Windows.Forms.MenuItem

End Class
