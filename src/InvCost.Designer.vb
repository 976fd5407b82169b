<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvCost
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvCost))
    Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
    Me.GroupBox6 = New System.Windows.Forms.GroupBox
    Me.Label8 = New System.Windows.Forms.Label
    Me.LblLabourPercent = New System.Windows.Forms.Label
    Me.LblOtherTax2Text = New System.Windows.Forms.Label
    Me.LblLabourDiff = New System.Windows.Forms.Label
    Me.LblOtherTax1Text = New System.Windows.Forms.Label
    Me.LblPartDiff = New System.Windows.Forms.Label
    Me.LblPstText = New System.Windows.Forms.Label
    Me.LblSubLet = New System.Windows.Forms.Label
    Me.LblGstText = New System.Windows.Forms.Label
    Me.LblPartCost = New System.Windows.Forms.Label
    Me.Label30 = New System.Windows.Forms.Label
    Me.LblSubTot = New System.Windows.Forms.Label
    Me.Label29 = New System.Windows.Forms.Label
    Me.LblDisCount = New System.Windows.Forms.Label
    Me.Label28 = New System.Windows.Forms.Label
    Me.LblSupplies = New System.Windows.Forms.Label
    Me.LblLabSaleCap = New System.Windows.Forms.Label
    Me.LblLabour = New System.Windows.Forms.Label
    Me.Label11 = New System.Windows.Forms.Label
    Me.LblParts = New System.Windows.Forms.Label
    Me.BtnExit = New System.Windows.Forms.Button
    Me.LblInvDate = New System.Windows.Forms.Label
    Me.GbHorvRule = New System.Windows.Forms.GroupBox
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.GroupBox3 = New System.Windows.Forms.GroupBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.LblLabCostCap = New System.Windows.Forms.Label
    Me.LblLabourCost = New System.Windows.Forms.Label
    Me.GroupBox5 = New System.Windows.Forms.GroupBox
    Me.GroupBox7 = New System.Windows.Forms.GroupBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.LblPartPercent = New System.Windows.Forms.Label
    Me.Label5 = New System.Windows.Forms.Label
    Me.LblTotalCost = New System.Windows.Forms.Label
    Me.Label6 = New System.Windows.Forms.Label
    Me.LblInvPercent = New System.Windows.Forms.Label
    Me.Label9 = New System.Windows.Forms.Label
    Me.LblInvDiff = New System.Windows.Forms.Label
    Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
    CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'GroupBox6
    '
    Me.GroupBox6.BackColor = System.Drawing.Color.Gray
    Me.GroupBox6.Location = New System.Drawing.Point(761, 104)
    Me.GroupBox6.Name = "GroupBox6"
    Me.GroupBox6.Size = New System.Drawing.Size(143, 3)
    Me.GroupBox6.TabIndex = 269
    Me.GroupBox6.TabStop = False
    '
    'Label8
    '
    Me.Label8.BackColor = System.Drawing.Color.Transparent
    Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.Label8.Location = New System.Drawing.Point(351, 304)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(97, 18)
    Me.Label8.TabIndex = 268
    Me.Label8.Text = "% Margin:"
    Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblLabourPercent
    '
    Me.LblLabourPercent.BackColor = System.Drawing.Color.White
    Me.LblLabourPercent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblLabourPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.LblLabourPercent.ForeColor = System.Drawing.Color.Black
    Me.LblLabourPercent.Location = New System.Drawing.Point(449, 304)
    Me.LblLabourPercent.Name = "LblLabourPercent"
    Me.LblLabourPercent.Size = New System.Drawing.Size(143, 19)
    Me.LblLabourPercent.TabIndex = 267
    Me.LblLabourPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblOtherTax2Text
    '
    Me.LblOtherTax2Text.BackColor = System.Drawing.Color.Transparent
    Me.LblOtherTax2Text.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.LblOtherTax2Text.Location = New System.Drawing.Point(355, 273)
    Me.LblOtherTax2Text.Name = "LblOtherTax2Text"
    Me.LblOtherTax2Text.Size = New System.Drawing.Size(93, 18)
    Me.LblOtherTax2Text.TabIndex = 266
    Me.LblOtherTax2Text.Text = "$$ Margin:"
    Me.LblOtherTax2Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblLabourDiff
    '
    Me.LblLabourDiff.BackColor = System.Drawing.Color.White
    Me.LblLabourDiff.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblLabourDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.LblLabourDiff.ForeColor = System.Drawing.Color.Black
    Me.LblLabourDiff.Location = New System.Drawing.Point(449, 273)
    Me.LblLabourDiff.Name = "LblLabourDiff"
    Me.LblLabourDiff.Size = New System.Drawing.Size(143, 19)
    Me.LblLabourDiff.TabIndex = 265
    Me.LblLabourDiff.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblOtherTax1Text
    '
    Me.LblOtherTax1Text.BackColor = System.Drawing.Color.Transparent
    Me.LblOtherTax1Text.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.LblOtherTax1Text.Location = New System.Drawing.Point(6, 273)
    Me.LblOtherTax1Text.Name = "LblOtherTax1Text"
    Me.LblOtherTax1Text.Size = New System.Drawing.Size(137, 18)
    Me.LblOtherTax1Text.TabIndex = 264
    Me.LblOtherTax1Text.Text = "$$ Margin:"
    Me.LblOtherTax1Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblPartDiff
    '
    Me.LblPartDiff.BackColor = System.Drawing.Color.White
    Me.LblPartDiff.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblPartDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.LblPartDiff.ForeColor = System.Drawing.Color.Black
    Me.LblPartDiff.Location = New System.Drawing.Point(144, 273)
    Me.LblPartDiff.Name = "LblPartDiff"
    Me.LblPartDiff.Size = New System.Drawing.Size(143, 19)
    Me.LblPartDiff.TabIndex = 263
    Me.LblPartDiff.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblPstText
    '
    Me.LblPstText.BackColor = System.Drawing.Color.Transparent
    Me.LblPstText.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.LblPstText.Location = New System.Drawing.Point(352, 225)
    Me.LblPstText.Name = "LblPstText"
    Me.LblPstText.Size = New System.Drawing.Size(96, 18)
    Me.LblPstText.TabIndex = 262
    Me.LblPstText.Text = "Sublet:"
    Me.LblPstText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblSubLet
    '
    Me.LblSubLet.BackColor = System.Drawing.Color.White
    Me.LblSubLet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblSubLet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.LblSubLet.ForeColor = System.Drawing.Color.Black
    Me.LblSubLet.Location = New System.Drawing.Point(449, 225)
    Me.LblSubLet.Name = "LblSubLet"
    Me.LblSubLet.Size = New System.Drawing.Size(143, 19)
    Me.LblSubLet.TabIndex = 261
    Me.LblSubLet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblGstText
    '
    Me.LblGstText.BackColor = System.Drawing.Color.Transparent
    Me.LblGstText.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.LblGstText.Location = New System.Drawing.Point(3, 197)
    Me.LblGstText.Name = "LblGstText"
    Me.LblGstText.Size = New System.Drawing.Size(140, 18)
    Me.LblGstText.TabIndex = 260
    Me.LblGstText.Text = "Cost of Parts:"
    Me.LblGstText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblPartCost
    '
    Me.LblPartCost.BackColor = System.Drawing.Color.White
    Me.LblPartCost.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblPartCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.LblPartCost.ForeColor = System.Drawing.Color.Black
    Me.LblPartCost.Location = New System.Drawing.Point(144, 197)
    Me.LblPartCost.Name = "LblPartCost"
    Me.LblPartCost.Size = New System.Drawing.Size(143, 19)
    Me.LblPartCost.TabIndex = 259
    Me.LblPartCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label30
    '
    Me.Label30.BackColor = System.Drawing.Color.Transparent
    Me.Label30.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.Label30.Location = New System.Drawing.Point(655, 113)
    Me.Label30.Name = "Label30"
    Me.Label30.Size = New System.Drawing.Size(104, 18)
    Me.Label30.TabIndex = 258
    Me.Label30.Text = "Sub-Total:"
    Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblSubTot
    '
    Me.LblSubTot.BackColor = System.Drawing.Color.White
    Me.LblSubTot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblSubTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.LblSubTot.ForeColor = System.Drawing.Color.Black
    Me.LblSubTot.Location = New System.Drawing.Point(762, 113)
    Me.LblSubTot.Name = "LblSubTot"
    Me.LblSubTot.Size = New System.Drawing.Size(143, 19)
    Me.LblSubTot.TabIndex = 257
    Me.LblSubTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label29
    '
    Me.Label29.BackColor = System.Drawing.Color.Transparent
    Me.Label29.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.Label29.Location = New System.Drawing.Point(654, 80)
    Me.Label29.Name = "Label29"
    Me.Label29.Size = New System.Drawing.Size(104, 18)
    Me.Label29.TabIndex = 255
    Me.Label29.Text = "- Discount $$:"
    Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblDisCount
    '
    Me.LblDisCount.BackColor = System.Drawing.Color.White
    Me.LblDisCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblDisCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.LblDisCount.ForeColor = System.Drawing.Color.Red
    Me.LblDisCount.Location = New System.Drawing.Point(761, 80)
    Me.LblDisCount.Name = "LblDisCount"
    Me.LblDisCount.Size = New System.Drawing.Size(143, 19)
    Me.LblDisCount.TabIndex = 254
    Me.LblDisCount.Text = "0.00"
    Me.LblDisCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label28
    '
    Me.Label28.BackColor = System.Drawing.Color.Transparent
    Me.Label28.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.Label28.Location = New System.Drawing.Point(654, 57)
    Me.Label28.Name = "Label28"
    Me.Label28.Size = New System.Drawing.Size(104, 18)
    Me.Label28.TabIndex = 253
    Me.Label28.Text = "Shop Supplies:"
    Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblSupplies
    '
    Me.LblSupplies.BackColor = System.Drawing.Color.White
    Me.LblSupplies.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblSupplies.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.LblSupplies.ForeColor = System.Drawing.Color.Black
    Me.LblSupplies.Location = New System.Drawing.Point(761, 57)
    Me.LblSupplies.Name = "LblSupplies"
    Me.LblSupplies.Size = New System.Drawing.Size(143, 19)
    Me.LblSupplies.TabIndex = 252
    Me.LblSupplies.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblLabSaleCap
    '
    Me.LblLabSaleCap.BackColor = System.Drawing.Color.Transparent
    Me.LblLabSaleCap.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.LblLabSaleCap.Location = New System.Drawing.Point(354, 57)
    Me.LblLabSaleCap.Name = "LblLabSaleCap"
    Me.LblLabSaleCap.Size = New System.Drawing.Size(92, 18)
    Me.LblLabSaleCap.TabIndex = 251
    Me.LblLabSaleCap.Text = "Labour:"
    Me.LblLabSaleCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblLabour
    '
    Me.LblLabour.BackColor = System.Drawing.Color.White
    Me.LblLabour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblLabour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.LblLabour.ForeColor = System.Drawing.Color.Black
    Me.LblLabour.Location = New System.Drawing.Point(449, 57)
    Me.LblLabour.Name = "LblLabour"
    Me.LblLabour.Size = New System.Drawing.Size(143, 19)
    Me.LblLabour.TabIndex = 250
    Me.LblLabour.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label11
    '
    Me.Label11.BackColor = System.Drawing.Color.Transparent
    Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label11.Location = New System.Drawing.Point(37, 57)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(104, 18)
    Me.Label11.TabIndex = 249
    Me.Label11.Text = "Parts:"
    Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblParts
    '
    Me.LblParts.BackColor = System.Drawing.Color.White
    Me.LblParts.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblParts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LblParts.ForeColor = System.Drawing.Color.Black
    Me.LblParts.Location = New System.Drawing.Point(144, 57)
    Me.LblParts.Name = "LblParts"
    Me.LblParts.Size = New System.Drawing.Size(143, 19)
    Me.LblParts.TabIndex = 248
    Me.LblParts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'BtnExit
    '
    Me.BtnExit.AccessibleDescription = ""
    Me.BtnExit.AccessibleName = ""
    Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.BtnExit.Location = New System.Drawing.Point(427, 372)
    Me.BtnExit.Name = "BtnExit"
    Me.BtnExit.Size = New System.Drawing.Size(85, 27)
    Me.BtnExit.TabIndex = 270
    Me.BtnExit.Text = "E&xit"
    Me.BtnExit.UseVisualStyleBackColor = False
    '
    'LblInvDate
    '
    Me.LblInvDate.BackColor = System.Drawing.Color.LightGray
    Me.LblInvDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblInvDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LblInvDate.ForeColor = System.Drawing.Color.DarkBlue
    Me.LblInvDate.Location = New System.Drawing.Point(144, 24)
    Me.LblInvDate.Name = "LblInvDate"
    Me.LblInvDate.Size = New System.Drawing.Size(105, 19)
    Me.LblInvDate.TabIndex = 271
    Me.LblInvDate.Text = "Sales"
    Me.LblInvDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'GbHorvRule
    '
    Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
    Me.GbHorvRule.Location = New System.Drawing.Point(0, 149)
    Me.GbHorvRule.Name = "GbHorvRule"
    Me.GbHorvRule.Size = New System.Drawing.Size(958, 3)
    Me.GbHorvRule.TabIndex = 272
    Me.GbHorvRule.TabStop = False
    '
    'GroupBox1
    '
    Me.GroupBox1.BackColor = System.Drawing.Color.Gray
    Me.GroupBox1.Location = New System.Drawing.Point(0, 352)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(958, 3)
    Me.GroupBox1.TabIndex = 273
    Me.GroupBox1.TabStop = False
    '
    'GroupBox2
    '
    Me.GroupBox2.BackColor = System.Drawing.Color.Gray
    Me.GroupBox2.Location = New System.Drawing.Point(345, 50)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(3, 303)
    Me.GroupBox2.TabIndex = 274
    Me.GroupBox2.TabStop = False
    '
    'GroupBox3
    '
    Me.GroupBox3.BackColor = System.Drawing.Color.Gray
    Me.GroupBox3.Location = New System.Drawing.Point(0, 51)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(958, 3)
    Me.GroupBox3.TabIndex = 275
    Me.GroupBox3.TabStop = False
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Label1.Location = New System.Drawing.Point(144, 166)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(105, 19)
    Me.Label1.TabIndex = 276
    Me.Label1.Text = "Cost"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'LblLabCostCap
    '
    Me.LblLabCostCap.BackColor = System.Drawing.Color.Transparent
    Me.LblLabCostCap.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.LblLabCostCap.Location = New System.Drawing.Point(349, 197)
    Me.LblLabCostCap.Name = "LblLabCostCap"
    Me.LblLabCostCap.Size = New System.Drawing.Size(99, 18)
    Me.LblLabCostCap.TabIndex = 278
    Me.LblLabCostCap.Text = "Labour Cost:"
    Me.LblLabCostCap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblLabourCost
    '
    Me.LblLabourCost.BackColor = System.Drawing.Color.White
    Me.LblLabourCost.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblLabourCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.LblLabourCost.ForeColor = System.Drawing.Color.Black
    Me.LblLabourCost.Location = New System.Drawing.Point(449, 197)
    Me.LblLabourCost.Name = "LblLabourCost"
    Me.LblLabourCost.Size = New System.Drawing.Size(143, 19)
    Me.LblLabourCost.TabIndex = 277
    Me.LblLabourCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'GroupBox5
    '
    Me.GroupBox5.BackColor = System.Drawing.Color.Gray
    Me.GroupBox5.Location = New System.Drawing.Point(0, 256)
    Me.GroupBox5.Name = "GroupBox5"
    Me.GroupBox5.Size = New System.Drawing.Size(958, 3)
    Me.GroupBox5.TabIndex = 279
    Me.GroupBox5.TabStop = False
    '
    'GroupBox7
    '
    Me.GroupBox7.BackColor = System.Drawing.Color.Gray
    Me.GroupBox7.Location = New System.Drawing.Point(620, 50)
    Me.GroupBox7.Name = "GroupBox7"
    Me.GroupBox7.Size = New System.Drawing.Size(3, 303)
    Me.GroupBox7.TabIndex = 280
    Me.GroupBox7.TabStop = False
    '
    'Label4
    '
    Me.Label4.BackColor = System.Drawing.Color.Transparent
    Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.Label4.Location = New System.Drawing.Point(6, 304)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(137, 18)
    Me.Label4.TabIndex = 282
    Me.Label4.Text = "% Margin:"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblPartPercent
    '
    Me.LblPartPercent.BackColor = System.Drawing.Color.White
    Me.LblPartPercent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblPartPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.LblPartPercent.ForeColor = System.Drawing.Color.Black
    Me.LblPartPercent.Location = New System.Drawing.Point(144, 304)
    Me.LblPartPercent.Name = "LblPartPercent"
    Me.LblPartPercent.Size = New System.Drawing.Size(143, 19)
    Me.LblPartPercent.TabIndex = 281
    Me.LblPartPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label5
    '
    Me.Label5.BackColor = System.Drawing.Color.Transparent
    Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.Label5.Location = New System.Drawing.Point(662, 213)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(99, 18)
    Me.Label5.TabIndex = 284
    Me.Label5.Text = "Total Cost:"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblTotalCost
    '
    Me.LblTotalCost.BackColor = System.Drawing.Color.White
    Me.LblTotalCost.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblTotalCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.LblTotalCost.ForeColor = System.Drawing.Color.Black
    Me.LblTotalCost.Location = New System.Drawing.Point(762, 213)
    Me.LblTotalCost.Name = "LblTotalCost"
    Me.LblTotalCost.Size = New System.Drawing.Size(143, 19)
    Me.LblTotalCost.TabIndex = 283
    Me.LblTotalCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label6
    '
    Me.Label6.BackColor = System.Drawing.Color.Transparent
    Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.Label6.Location = New System.Drawing.Point(664, 304)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(97, 18)
    Me.Label6.TabIndex = 288
    Me.Label6.Text = "Invoice % Margin:"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblInvPercent
    '
    Me.LblInvPercent.BackColor = System.Drawing.Color.White
    Me.LblInvPercent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblInvPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.LblInvPercent.ForeColor = System.Drawing.Color.Black
    Me.LblInvPercent.Location = New System.Drawing.Point(762, 304)
    Me.LblInvPercent.Name = "LblInvPercent"
    Me.LblInvPercent.Size = New System.Drawing.Size(143, 19)
    Me.LblInvPercent.TabIndex = 287
    Me.LblInvPercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label9
    '
    Me.Label9.BackColor = System.Drawing.Color.Transparent
    Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!)
    Me.Label9.Location = New System.Drawing.Point(644, 273)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(117, 18)
    Me.Label9.TabIndex = 286
    Me.Label9.Text = "Invoice $$ Margin:"
    Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LblInvDiff
    '
    Me.LblInvDiff.BackColor = System.Drawing.Color.White
    Me.LblInvDiff.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblInvDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.LblInvDiff.ForeColor = System.Drawing.Color.Black
    Me.LblInvDiff.Location = New System.Drawing.Point(762, 273)
    Me.LblInvDiff.Name = "LblInvDiff"
    Me.LblInvDiff.Size = New System.Drawing.Size(143, 19)
    Me.LblInvDiff.TabIndex = 285
    Me.LblInvDiff.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'C1SLight
    '
    Me.C1SLight.SetAutoResize(Me, True)
    '
    'InvCost
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.LightSteelBlue
    Me.ClientSize = New System.Drawing.Size(956, 412)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.LblInvPercent)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.LblInvDiff)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.LblTotalCost)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.LblPartPercent)
    Me.Controls.Add(Me.GroupBox7)
    Me.Controls.Add(Me.GroupBox5)
    Me.Controls.Add(Me.LblLabCostCap)
    Me.Controls.Add(Me.LblLabourCost)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.GroupBox3)
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.GbHorvRule)
    Me.Controls.Add(Me.LblInvDate)
    Me.Controls.Add(Me.BtnExit)
    Me.Controls.Add(Me.GroupBox6)
    Me.Controls.Add(Me.Label8)
    Me.Controls.Add(Me.LblLabourPercent)
    Me.Controls.Add(Me.LblOtherTax2Text)
    Me.Controls.Add(Me.LblLabourDiff)
    Me.Controls.Add(Me.LblOtherTax1Text)
    Me.Controls.Add(Me.LblPartDiff)
    Me.Controls.Add(Me.LblPstText)
    Me.Controls.Add(Me.LblSubLet)
    Me.Controls.Add(Me.LblGstText)
    Me.Controls.Add(Me.LblPartCost)
    Me.Controls.Add(Me.Label30)
    Me.Controls.Add(Me.LblSubTot)
    Me.Controls.Add(Me.Label29)
    Me.Controls.Add(Me.LblDisCount)
    Me.Controls.Add(Me.Label28)
    Me.Controls.Add(Me.LblSupplies)
    Me.Controls.Add(Me.LblLabSaleCap)
    Me.Controls.Add(Me.LblLabour)
    Me.Controls.Add(Me.Label11)
    Me.Controls.Add(Me.LblParts)
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "InvCost"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Invoice Sales/Cost Breakdown"
    CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
  Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents LblLabourPercent As System.Windows.Forms.Label
  Friend WithEvents LblOtherTax2Text As System.Windows.Forms.Label
  Friend WithEvents LblLabourDiff As System.Windows.Forms.Label
  Friend WithEvents LblOtherTax1Text As System.Windows.Forms.Label
  Friend WithEvents LblPartDiff As System.Windows.Forms.Label
  Friend WithEvents LblPstText As System.Windows.Forms.Label
  Friend WithEvents LblSubLet As System.Windows.Forms.Label
  Friend WithEvents LblGstText As System.Windows.Forms.Label
  Friend WithEvents LblPartCost As System.Windows.Forms.Label
  Friend WithEvents Label30 As System.Windows.Forms.Label
  Friend WithEvents LblSubTot As System.Windows.Forms.Label
  Friend WithEvents Label29 As System.Windows.Forms.Label
  Friend WithEvents LblDisCount As System.Windows.Forms.Label
  Friend WithEvents Label28 As System.Windows.Forms.Label
  Friend WithEvents LblSupplies As System.Windows.Forms.Label
  Friend WithEvents LblLabSaleCap As System.Windows.Forms.Label
  Friend WithEvents LblLabour As System.Windows.Forms.Label
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents LblParts As System.Windows.Forms.Label
  Friend WithEvents BtnExit As System.Windows.Forms.Button
  Friend WithEvents LblInvDate As System.Windows.Forms.Label
  Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents LblLabCostCap As System.Windows.Forms.Label
  Friend WithEvents LblLabourCost As System.Windows.Forms.Label
  Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents LblPartPercent As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents LblTotalCost As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents LblInvPercent As System.Windows.Forms.Label
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents LblInvDiff As System.Windows.Forms.Label
  Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
End Class
