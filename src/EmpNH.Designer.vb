<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EmpNH
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmpNH))
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1DFromHourDate = New C1.Win.C1Input.C1DateEdit()
        Me.C1DHourDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LblEmpName = New System.Windows.Forms.Label()
        Me.TxtEmpId = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.C1NTotal = New C1.Win.C1Input.C1NumericEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.C1NHours = New C1.Win.C1Input.C1NumericEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtServiceDesc = New System.Windows.Forms.TextBox()
        Me.C1NRate = New C1.Win.C1Input.C1NumericEdit()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.C1NInvoice = New C1.Win.C1Input.C1NumericEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.DbGEmpHours = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        CType(Me.C1DFromHourDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DHourDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGEmpHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(311, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(326, 18)
        Me.Label8.TabIndex = 403
        Me.Label8.Text = "Show Employee Data After Hours Recorded Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DFromHourDate
        '
        Me.C1DFromHourDate.BackColor = System.Drawing.Color.White
        Me.C1DFromHourDate.Calendar.DayNameLength = 1
        Me.C1DFromHourDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DFromHourDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DFromHourDate.EmptyAsNull = True
        Me.C1DFromHourDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DFromHourDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DFromHourDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DFromHourDate.Location = New System.Drawing.Point(638, 12)
        Me.C1DFromHourDate.Name = "C1DFromHourDate"
        Me.C1DFromHourDate.Size = New System.Drawing.Size(143, 19)
        Me.C1DFromHourDate.TabIndex = 0
        Me.C1DFromHourDate.Tag = "HOURDATE"
        '
        'C1DHourDate
        '
        Me.C1DHourDate.BackColor = System.Drawing.Color.White
        Me.C1DHourDate.Calendar.DayNameLength = 1
        Me.C1DHourDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DHourDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DHourDate.EmptyAsNull = True
        Me.C1DHourDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DHourDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DHourDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DHourDate.Location = New System.Drawing.Point(239, 455)
        Me.C1DHourDate.Name = "C1DHourDate"
        Me.C1DHourDate.Size = New System.Drawing.Size(142, 19)
        Me.C1DHourDate.TabIndex = 10
        Me.C1DHourDate.Tag = "HOURDATE"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(116, 455)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(122, 18)
        Me.Label15.TabIndex = 425
        Me.Label15.Text = "Service Date:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblEmpName
        '
        Me.LblEmpName.BackColor = System.Drawing.Color.Gainsboro
        Me.LblEmpName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEmpName.Location = New System.Drawing.Point(451, 399)
        Me.LblEmpName.Name = "LblEmpName"
        Me.LblEmpName.Size = New System.Drawing.Size(465, 19)
        Me.LblEmpName.TabIndex = 424
        Me.LblEmpName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtEmpId
        '
        Me.TxtEmpId.BackColor = System.Drawing.Color.White
        Me.TxtEmpId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEmpId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEmpId.Location = New System.Drawing.Point(239, 398)
        Me.TxtEmpId.MaxLength = 20
        Me.TxtEmpId.Name = "TxtEmpId"
        Me.TxtEmpId.Size = New System.Drawing.Size(206, 21)
        Me.TxtEmpId.TabIndex = 6
        Me.TxtEmpId.Tag = "EMPID"
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(112, 398)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(126, 18)
        Me.Label28.TabIndex = 423
        Me.Label28.Text = "Employee ID:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NTotal
        '
        Me.C1NTotal.BackColor = System.Drawing.Color.White
        Me.C1NTotal.DataType = GetType(Double)
        Me.C1NTotal.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NTotal.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NTotal.Location = New System.Drawing.Point(764, 423)
        Me.C1NTotal.Name = "C1NTotal"
        Me.C1NTotal.Size = New System.Drawing.Size(152, 18)
        Me.C1NTotal.TabIndex = 9
        Me.C1NTotal.Tag = "TOTAL"
        Me.C1NTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(131, 531)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 18)
        Me.Label4.TabIndex = 420
        Me.Label4.Text = "Description:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(949, 498)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 28)
        Me.BtnSave.TabIndex = 13
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'C1NHours
        '
        Me.C1NHours.BackColor = System.Drawing.Color.White
        Me.C1NHours.DataType = GetType(Double)
        Me.C1NHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NHours.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NHours.Location = New System.Drawing.Point(239, 424)
        Me.C1NHours.Name = "C1NHours"
        Me.C1NHours.Size = New System.Drawing.Size(136, 18)
        Me.C1NHours.TabIndex = 7
        Me.C1NHours.Tag = Nothing
        Me.C1NHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(112, 424)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 18)
        Me.Label1.TabIndex = 419
        Me.Label1.Text = "Hours:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(949, 553)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 28)
        Me.BtnCancel.TabIndex = 14
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 380)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1277, 2)
        Me.GroupBox1.TabIndex = 418
        Me.GroupBox1.TabStop = False
        '
        'TxtServiceDesc
        '
        Me.TxtServiceDesc.BackColor = System.Drawing.Color.White
        Me.TxtServiceDesc.Location = New System.Drawing.Point(239, 482)
        Me.TxtServiceDesc.MaxLength = 500
        Me.TxtServiceDesc.Multiline = True
        Me.TxtServiceDesc.Name = "TxtServiceDesc"
        Me.TxtServiceDesc.Size = New System.Drawing.Size(676, 149)
        Me.TxtServiceDesc.TabIndex = 12
        '
        'C1NRate
        '
        Me.C1NRate.BackColor = System.Drawing.Color.White
        Me.C1NRate.DataType = GetType(Double)
        Me.C1NRate.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NRate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NRate.Location = New System.Drawing.Point(518, 424)
        Me.C1NRate.Name = "C1NRate"
        Me.C1NRate.Size = New System.Drawing.Size(148, 18)
        Me.C1NRate.TabIndex = 8
        Me.C1NRate.Tag = "RATE"
        Me.C1NRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(773, 347)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 27)
        Me.BtnExit.TabIndex = 5
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnDel
        '
        Me.BtnDel.AccessibleDescription = ""
        Me.BtnDel.AccessibleName = ""
        Me.BtnDel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDel.Location = New System.Drawing.Point(617, 348)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(100, 27)
        Me.BtnDel.TabIndex = 4
        Me.BtnDel.Text = "&Delete"
        Me.BtnDel.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.AccessibleDescription = ""
        Me.BtnEdit.AccessibleName = ""
        Me.BtnEdit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(311, 348)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(100, 27)
        Me.BtnEdit.TabIndex = 2
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(396, 424)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 18)
        Me.Label2.TabIndex = 421
        Me.Label2.Text = "Per Hour (Rate):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(460, 348)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(100, 27)
        Me.BtnAdd.TabIndex = 3
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 340)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1277, 2)
        Me.GbHorvRule.TabIndex = 417
        Me.GbHorvRule.TabStop = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(679, 423)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 18)
        Me.Label5.TabIndex = 422
        Me.Label5.Text = "Total:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 39)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1277, 2)
        Me.GroupBox2.TabIndex = 426
        Me.GroupBox2.TabStop = False
        '
        'C1NInvoice
        '
        Me.C1NInvoice.BackColor = System.Drawing.Color.White
        Me.C1NInvoice.DataType = GetType(Long)
        Me.C1NInvoice.FormatType = C1.Win.C1Input.FormatTypeEnum.Integer
        Me.C1NInvoice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NInvoice.Location = New System.Drawing.Point(764, 453)
        Me.C1NInvoice.Name = "C1NInvoice"
        Me.C1NInvoice.Size = New System.Drawing.Size(152, 18)
        Me.C1NInvoice.TabIndex = 11
        Me.C1NInvoice.Tag = "TOTAL"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(576, 453)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(188, 18)
        Me.Label3.TabIndex = 428
        Me.Label3.Text = "Invoice Number:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DbGEmpHours
        '
        Me.DbGEmpHours.AllowUpdate = False
        Me.DbGEmpHours.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGEmpHours.Caption = "Technicians Hours by Invoice"
        Me.DbGEmpHours.CaptionHeight = 17
        Me.DbGEmpHours.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGEmpHours.ForeColor = System.Drawing.Color.Red
        Me.DbGEmpHours.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGEmpHours.Images.Add(CType(resources.GetObject("DbGEmpHours.Images"), System.Drawing.Image))
        Me.DbGEmpHours.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGEmpHours.Location = New System.Drawing.Point(0, 47)
        Me.DbGEmpHours.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.FloatingEditor
        Me.DbGEmpHours.Name = "DbGEmpHours"
        Me.DbGEmpHours.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGEmpHours.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGEmpHours.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGEmpHours.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGEmpHours.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGEmpHours.RowHeight = 18
        Me.DbGEmpHours.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGEmpHours.Size = New System.Drawing.Size(1270, 286)
        Me.DbGEmpHours.TabIndex = 429
        Me.DbGEmpHours.Text = "Technicians Hours by Invoice"
        Me.DbGEmpHours.UseCompatibleTextRendering = False
        Me.DbGEmpHours.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGEmpHours.PropBag = resources.GetString("DbGEmpHours.PropBag")
        '
        'EmpNH
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1273, 643)
        Me.Controls.Add(Me.DbGEmpHours)
        Me.Controls.Add(Me.C1NInvoice)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.C1DHourDate)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.LblEmpName)
        Me.Controls.Add(Me.TxtEmpId)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.C1NTotal)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.C1NHours)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtServiceDesc)
        Me.Controls.Add(Me.C1NRate)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.C1DFromHourDate)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EmpNH"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Employees Hours "
        CType(Me.C1DFromHourDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DHourDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGEmpHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents C1DFromHourDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents C1DHourDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LblEmpName As System.Windows.Forms.Label
    Friend WithEvents TxtEmpId As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents C1NTotal As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents C1NHours As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtServiceDesc As System.Windows.Forms.TextBox
    Friend WithEvents C1NRate As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents C1NInvoice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents DbGEmpHours As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
End Class
