<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInt
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmInt))
        Me.C1DIntDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.C1NAmount = New C1.Win.C1Input.C1NumericEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.C1NSubTot = New C1.Win.C1Input.C1NumericEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1NIntPercent = New C1.Win.C1Input.C1NumericEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblInvoice = New System.Windows.Forms.Label()
        Me.DbGInvInt = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.C1DIntDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NSubTot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NIntPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGInvInt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1DIntDate
        '
        Me.C1DIntDate.BackColor = System.Drawing.Color.White
        Me.C1DIntDate.Calendar.DayNameLength = 1
        Me.C1DIntDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DIntDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DIntDate.EmptyAsNull = True
        Me.C1DIntDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DIntDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DIntDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DIntDate.Location = New System.Drawing.Point(232, 444)
        Me.C1DIntDate.Name = "C1DIntDate"
        Me.C1DIntDate.Size = New System.Drawing.Size(141, 18)
        Me.C1DIntDate.TabIndex = 5
        Me.C1DIntDate.Tag = Nothing
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(449, 466)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(206, 18)
        Me.Label6.TabIndex = 190
        Me.Label6.Text = "Line Total:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NAmount
        '
        Me.C1NAmount.BackColor = System.Drawing.Color.White
        Me.C1NAmount.DataType = GetType(Double)
        Me.C1NAmount.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NAmount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NAmount.Location = New System.Drawing.Point(656, 466)
        Me.C1NAmount.Name = "C1NAmount"
        Me.C1NAmount.Size = New System.Drawing.Size(144, 18)
        Me.C1NAmount.TabIndex = 7
        Me.C1NAmount.Tag = "AMOUNT"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(449, 444)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(206, 18)
        Me.Label5.TabIndex = 182
        Me.Label5.Text = "Overdue Charges Apply To:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NSubTot
        '
        Me.C1NSubTot.BackColor = System.Drawing.Color.White
        Me.C1NSubTot.DataType = GetType(Double)
        Me.C1NSubTot.Enabled = False
        Me.C1NSubTot.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NSubTot.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NSubTot.Location = New System.Drawing.Point(656, 444)
        Me.C1NSubTot.Name = "C1NSubTot"
        Me.C1NSubTot.Size = New System.Drawing.Size(144, 18)
        Me.C1NSubTot.TabIndex = 12
        Me.C1NSubTot.Tag = "SUBTOT"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(80, 466)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 18)
        Me.Label2.TabIndex = 180
        Me.Label2.Text = "Overdue Rate (%):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NIntPercent
        '
        Me.C1NIntPercent.BackColor = System.Drawing.Color.White
        Me.C1NIntPercent.DataType = GetType(Double)
        Me.C1NIntPercent.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NIntPercent.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NIntPercent.Location = New System.Drawing.Point(232, 466)
        Me.C1NIntPercent.Name = "C1NIntPercent"
        Me.C1NIntPercent.Size = New System.Drawing.Size(124, 18)
        Me.C1NIntPercent.TabIndex = 6
        Me.C1NIntPercent.Tag = "INTPERCENT"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(80, 490)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 18)
        Me.Label4.TabIndex = 175
        Me.Label4.Text = "Description:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(837, 479)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 28)
        Me.BtnCancel.TabIndex = 10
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
        Me.BtnSave.Location = New System.Drawing.Point(837, 435)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 28)
        Me.BtnSave.TabIndex = 9
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'TxtNotes
        '
        Me.TxtNotes.BackColor = System.Drawing.Color.White
        Me.TxtNotes.Location = New System.Drawing.Point(232, 490)
        Me.TxtNotes.MaxLength = 59
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.Size = New System.Drawing.Size(568, 20)
        Me.TxtNotes.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(80, 444)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 18)
        Me.Label1.TabIndex = 170
        Me.Label1.Text = "Interest To Date:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 416)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1062, 2)
        Me.GroupBox1.TabIndex = 78
        Me.GroupBox1.TabStop = False
        '
        'LblInvoice
        '
        Me.LblInvoice.BackColor = System.Drawing.Color.LightGray
        Me.LblInvoice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInvoice.ForeColor = System.Drawing.Color.DarkBlue
        Me.LblInvoice.Location = New System.Drawing.Point(447, 9)
        Me.LblInvoice.Name = "LblInvoice"
        Me.LblInvoice.Size = New System.Drawing.Size(171, 21)
        Me.LblInvoice.TabIndex = 77
        Me.LblInvoice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DbGInvInt
        '
        Me.DbGInvInt.AllowUpdate = False
        Me.DbGInvInt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGInvInt.Caption = "Overdue Charges (Interest)"
        Me.DbGInvInt.CaptionHeight = 21
        Me.DbGInvInt.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGInvInt.ForeColor = System.Drawing.Color.Red
        Me.DbGInvInt.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGInvInt.Images.Add(CType(resources.GetObject("DbGInvInt.Images"), System.Drawing.Image))
        Me.DbGInvInt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGInvInt.Location = New System.Drawing.Point(12, 47)
        Me.DbGInvInt.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.FloatingEditor
        Me.DbGInvInt.Name = "DbGInvInt"
        Me.DbGInvInt.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGInvInt.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGInvInt.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGInvInt.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGInvInt.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGInvInt.RowHeight = 18
        Me.DbGInvInt.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGInvInt.Size = New System.Drawing.Size(1037, 322)
        Me.DbGInvInt.TabIndex = 0
        Me.DbGInvInt.Text = "Invoice Labour Detail"
        Me.DbGInvInt.UseCompatibleTextRendering = False
        Me.DbGInvInt.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGInvInt.PropBag = resources.GetString("DbGInvInt.PropBag")
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(687, 385)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 4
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
        Me.BtnDel.Location = New System.Drawing.Point(527, 385)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(85, 27)
        Me.BtnDel.TabIndex = 3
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
        Me.BtnEdit.Location = New System.Drawing.Point(186, 385)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(85, 27)
        Me.BtnEdit.TabIndex = 1
        Me.BtnEdit.Text = "&Edit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'BtnAdd
        '
        Me.BtnAdd.AccessibleDescription = ""
        Me.BtnAdd.AccessibleName = ""
        Me.BtnAdd.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(360, 385)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(85, 27)
        Me.BtnAdd.TabIndex = 2
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 377)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1062, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'FrmInt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1058, 532)
        Me.Controls.Add(Me.LblInvoice)
        Me.Controls.Add(Me.DbGInvInt)
        Me.Controls.Add(Me.C1DIntDate)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.C1NAmount)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.C1NSubTot)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.C1NIntPercent)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.TxtNotes)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmInt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Overdue Charge (Interest)"
        CType(Me.C1DIntDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NSubTot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NIntPercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGInvInt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblInvoice As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents DbGInvInt As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents C1NAmount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NSubTot As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NIntPercent As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1DIntDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
End Class
