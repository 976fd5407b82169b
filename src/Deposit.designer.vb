<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Deposit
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Deposit))
        Me.Label6 = New System.Windows.Forms.Label()
        Me.C1DCheqDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.C1DDepDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1NBalance = New C1.Win.C1Input.C1NumericEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.C1NApplied = New C1.Win.C1Input.C1NumericEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCheq = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbPayType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1NAmount = New C1.Win.C1Input.C1NumericEdit()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblCustName = New System.Windows.Forms.Label()
        Me.DbGDep = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.C1DCheqDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DDepDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NApplied, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGDep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(490, 470)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(132, 18)
        Me.Label6.TabIndex = 207
        Me.Label6.Text = "Cheque Date:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DCheqDate
        '
        Me.C1DCheqDate.BackColor = System.Drawing.Color.White
        Me.C1DCheqDate.Calendar.DayNameLength = 1
        Me.C1DCheqDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DCheqDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DCheqDate.EmptyAsNull = True
        Me.C1DCheqDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DCheqDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DCheqDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DCheqDate.Location = New System.Drawing.Point(623, 470)
        Me.C1DCheqDate.Name = "C1DCheqDate"
        Me.C1DCheqDate.Size = New System.Drawing.Size(136, 18)
        Me.C1DCheqDate.TabIndex = 9
        Me.C1DCheqDate.Tag = "CHEQDATE"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(490, 448)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(132, 18)
        Me.Label5.TabIndex = 205
        Me.Label5.Text = "Deposit Date:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DDepDate
        '
        Me.C1DDepDate.BackColor = System.Drawing.Color.White
        Me.C1DDepDate.Calendar.DayNameLength = 1
        Me.C1DDepDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DDepDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DDepDate.EmptyAsNull = True
        Me.C1DDepDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DDepDate.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DDepDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DDepDate.Location = New System.Drawing.Point(623, 448)
        Me.C1DDepDate.Name = "C1DDepDate"
        Me.C1DDepDate.Size = New System.Drawing.Size(136, 18)
        Me.C1DDepDate.TabIndex = 7
        Me.C1DDepDate.Tag = "DEPDATE"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(365, 528)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 18)
        Me.Label8.TabIndex = 203
        Me.Label8.Text = "Balance:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NBalance
        '
        Me.C1NBalance.BackColor = System.Drawing.Color.White
        Me.C1NBalance.DataType = GetType(Double)
        Me.C1NBalance.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NBalance.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NBalance.Location = New System.Drawing.Point(487, 528)
        Me.C1NBalance.Name = "C1NBalance"
        Me.C1NBalance.ReadOnly = True
        Me.C1NBalance.Size = New System.Drawing.Size(148, 18)
        Me.C1NBalance.TabIndex = 12
        Me.C1NBalance.Tag = "BALANCE"
        Me.C1NBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(66, 528)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(124, 18)
        Me.Label7.TabIndex = 201
        Me.Label7.Text = "Applied:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NApplied
        '
        Me.C1NApplied.BackColor = System.Drawing.Color.White
        Me.C1NApplied.DataType = GetType(Double)
        Me.C1NApplied.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NApplied.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NApplied.Location = New System.Drawing.Point(191, 528)
        Me.C1NApplied.Name = "C1NApplied"
        Me.C1NApplied.Size = New System.Drawing.Size(148, 18)
        Me.C1NApplied.TabIndex = 11
        Me.C1NApplied.Tag = "APPLIED"
        Me.C1NApplied.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(66, 494)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 18)
        Me.Label4.TabIndex = 199
        Me.Label4.Text = "Notes:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNotes
        '
        Me.TxtNotes.BackColor = System.Drawing.Color.White
        Me.TxtNotes.Location = New System.Drawing.Point(191, 494)
        Me.TxtNotes.MaxLength = 60
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.Size = New System.Drawing.Size(472, 20)
        Me.TxtNotes.TabIndex = 10
        Me.TxtNotes.Tag = "NOTES"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(66, 470)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 18)
        Me.Label1.TabIndex = 197
        Me.Label1.Text = "Cheque / Card #:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCheq
        '
        Me.TxtCheq.BackColor = System.Drawing.Color.White
        Me.TxtCheq.Location = New System.Drawing.Point(191, 470)
        Me.TxtCheq.MaxLength = 20
        Me.TxtCheq.Name = "TxtCheq"
        Me.TxtCheq.Size = New System.Drawing.Size(280, 20)
        Me.TxtCheq.TabIndex = 8
        Me.TxtCheq.Tag = "CHEQ"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(66, 424)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 18)
        Me.Label3.TabIndex = 195
        Me.Label3.Text = "Deposit Type:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbPayType
        '
        Me.CmbPayType.BackColor = System.Drawing.Color.White
        Me.CmbPayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPayType.Location = New System.Drawing.Point(191, 424)
        Me.CmbPayType.Name = "CmbPayType"
        Me.CmbPayType.Size = New System.Drawing.Size(272, 21)
        Me.CmbPayType.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(66, 448)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 18)
        Me.Label2.TabIndex = 180
        Me.Label2.Text = "Deposit Amount:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NAmount
        '
        Me.C1NAmount.BackColor = System.Drawing.Color.White
        Me.C1NAmount.DataType = GetType(Double)
        Me.C1NAmount.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NAmount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NAmount.Location = New System.Drawing.Point(191, 448)
        Me.C1NAmount.Name = "C1NAmount"
        Me.C1NAmount.Size = New System.Drawing.Size(148, 18)
        Me.C1NAmount.TabIndex = 6
        Me.C1NAmount.Tag = "AMOUNT"
        Me.C1NAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(870, 518)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 28)
        Me.BtnCancel.TabIndex = 14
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
        Me.BtnSave.Location = New System.Drawing.Point(741, 520)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 28)
        Me.BtnSave.TabIndex = 13
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 405)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1037, 2)
        Me.GroupBox1.TabIndex = 78
        Me.GroupBox1.TabStop = False
        '
        'LblCustName
        '
        Me.LblCustName.BackColor = System.Drawing.Color.Silver
        Me.LblCustName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCustName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustName.ForeColor = System.Drawing.Color.Navy
        Me.LblCustName.Location = New System.Drawing.Point(276, 13)
        Me.LblCustName.Name = "LblCustName"
        Me.LblCustName.Size = New System.Drawing.Size(544, 21)
        Me.LblCustName.TabIndex = 77
        Me.LblCustName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DbGDep
        '
        Me.DbGDep.AllowUpdate = False
        Me.DbGDep.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGDep.Caption = "Deposits / Pre-payments"
        Me.DbGDep.CaptionHeight = 21
        Me.DbGDep.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGDep.ForeColor = System.Drawing.Color.Red
        Me.DbGDep.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGDep.Images.Add(CType(resources.GetObject("DbGDep.Images"), System.Drawing.Image))
        Me.DbGDep.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGDep.Location = New System.Drawing.Point(9, 37)
        Me.DbGDep.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGDep.Name = "DbGDep"
        Me.DbGDep.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGDep.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGDep.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGDep.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGDep.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGDep.RowHeight = 18
        Me.DbGDep.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGDep.Size = New System.Drawing.Size(1012, 319)
        Me.DbGDep.TabIndex = 0
        Me.DbGDep.Text = "Deposits / Pre-Payments"
        Me.DbGDep.UseCompatibleTextRendering = False
        Me.DbGDep.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGDep.PropBag = resources.GetString("DbGDep.PropBag")
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(746, 374)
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
        Me.BtnDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDel.Location = New System.Drawing.Point(572, 374)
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
        Me.BtnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEdit.Location = New System.Drawing.Point(160, 374)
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
        Me.BtnAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnAdd.Location = New System.Drawing.Point(378, 374)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(85, 27)
        Me.BtnAdd.TabIndex = 2
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 366)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1037, 2)
        Me.GbHorvRule.TabIndex = 76
        Me.GbHorvRule.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'Deposit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1033, 568)
        Me.Controls.Add(Me.LblCustName)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DbGDep)
        Me.Controls.Add(Me.C1DCheqDate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.C1DDepDate)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.C1NBalance)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.C1NApplied)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.C1NAmount)
        Me.Controls.Add(Me.TxtCheq)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbPayType)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Deposit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Deposits / Pre-payment by Customer"
        CType(Me.C1DCheqDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DDepDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NBalance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NApplied, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGDep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblCustName As System.Windows.Forms.Label
    Friend WithEvents DbGDep As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents C1NAmount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbPayType As System.Windows.Forms.ComboBox
    Friend WithEvents TxtCheq As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents C1NApplied As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents C1NBalance As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents C1DDepDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents C1DCheqDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
End Class
