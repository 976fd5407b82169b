<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCollet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCollet))
        Me.BtnFirst = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.C1NOutStanding = New C1.Win.C1Input.C1NumericEdit()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.C1DFirstLetterDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1DSecondLetterDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1DThirdLetterDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnSecond = New System.Windows.Forms.Button()
        Me.BtnThird = New System.Windows.Forms.Button()
        Me.LblCust = New System.Windows.Forms.Label()
        Me.DbGColl = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        CType(Me.C1NOutStanding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DFirstLetterDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DSecondLetterDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DThirdLetterDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGColl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnFirst
        '
        Me.BtnFirst.AccessibleDescription = ""
        Me.BtnFirst.AccessibleName = ""
        Me.BtnFirst.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnFirst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnFirst.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnFirst.Location = New System.Drawing.Point(697, 126)
        Me.BtnFirst.Name = "BtnFirst"
        Me.BtnFirst.Size = New System.Drawing.Size(99, 26)
        Me.BtnFirst.TabIndex = 10
        Me.BtnFirst.Text = "&First Letter"
        Me.BtnFirst.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(653, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(2, 527)
        Me.GroupBox2.TabIndex = 236
        Me.GroupBox2.TabStop = False
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(378, 475)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(80, 26)
        Me.BtnSave.TabIndex = 8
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
        Me.BtnCancel.Location = New System.Drawing.Point(509, 475)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(80, 26)
        Me.BtnCancel.TabIndex = 9
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 369)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(653, 2)
        Me.GroupBox1.TabIndex = 225
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(324, 404)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 18)
        Me.Label6.TabIndex = 234
        Me.Label6.Text = "Outstanding:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(697, 350)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(99, 26)
        Me.BtnExit.TabIndex = 13
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'C1NOutStanding
        '
        Me.C1NOutStanding.BackColor = System.Drawing.Color.White
        Me.C1NOutStanding.DataType = GetType(Double)
        Me.C1NOutStanding.Enabled = False
        Me.C1NOutStanding.FormatType = CType(4, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NOutStanding.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOutStanding.Location = New System.Drawing.Point(435, 404)
        Me.C1NOutStanding.Name = "C1NOutStanding"
        Me.C1NOutStanding.Size = New System.Drawing.Size(173, 18)
        Me.C1NOutStanding.TabIndex = 7
        Me.C1NOutStanding.Tag = Nothing
        Me.C1NOutStanding.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnDel
        '
        Me.BtnDel.AccessibleDescription = ""
        Me.BtnDel.AccessibleName = ""
        Me.BtnDel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnDel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnDel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnDel.Location = New System.Drawing.Point(476, 337)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(80, 26)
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
        Me.BtnEdit.Location = New System.Drawing.Point(92, 337)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(80, 26)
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
        Me.BtnAdd.Location = New System.Drawing.Point(284, 337)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(80, 26)
        Me.BtnAdd.TabIndex = 2
        Me.BtnAdd.Text = "&Add"
        Me.BtnAdd.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 329)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(653, 2)
        Me.GbHorvRule.TabIndex = 223
        Me.GbHorvRule.TabStop = False
        '
        'C1SLight
        '
        '
        'C1DFirstLetterDate
        '
        Me.C1DFirstLetterDate.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.C1DFirstLetterDate.Calendar.DayNameLength = 1
        Me.C1DFirstLetterDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DFirstLetterDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DFirstLetterDate.EmptyAsNull = True
        Me.C1DFirstLetterDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DFirstLetterDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DFirstLetterDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DFirstLetterDate.Location = New System.Drawing.Point(177, 406)
        Me.C1DFirstLetterDate.Name = "C1DFirstLetterDate"
        Me.C1DFirstLetterDate.Size = New System.Drawing.Size(141, 18)
        Me.C1DFirstLetterDate.TabIndex = 4
        Me.C1DFirstLetterDate.Tag = Nothing
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(25, 406)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 18)
        Me.Label1.TabIndex = 238
        Me.Label1.Text = "First Letter Date:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DSecondLetterDate
        '
        Me.C1DSecondLetterDate.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.C1DSecondLetterDate.Calendar.DayNameLength = 1
        Me.C1DSecondLetterDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DSecondLetterDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DSecondLetterDate.EmptyAsNull = True
        Me.C1DSecondLetterDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DSecondLetterDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DSecondLetterDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DSecondLetterDate.Location = New System.Drawing.Point(177, 444)
        Me.C1DSecondLetterDate.Name = "C1DSecondLetterDate"
        Me.C1DSecondLetterDate.Size = New System.Drawing.Size(141, 18)
        Me.C1DSecondLetterDate.TabIndex = 5
        Me.C1DSecondLetterDate.Tag = Nothing
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(25, 444)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 18)
        Me.Label2.TabIndex = 240
        Me.Label2.Text = "Second Letter Date:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DThirdLetterDate
        '
        Me.C1DThirdLetterDate.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.C1DThirdLetterDate.Calendar.DayNameLength = 1
        Me.C1DThirdLetterDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DThirdLetterDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DThirdLetterDate.EmptyAsNull = True
        Me.C1DThirdLetterDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DThirdLetterDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DThirdLetterDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DThirdLetterDate.Location = New System.Drawing.Point(177, 484)
        Me.C1DThirdLetterDate.Name = "C1DThirdLetterDate"
        Me.C1DThirdLetterDate.Size = New System.Drawing.Size(141, 18)
        Me.C1DThirdLetterDate.TabIndex = 6
        Me.C1DThirdLetterDate.Tag = Nothing
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(25, 484)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 18)
        Me.Label3.TabIndex = 242
        Me.Label3.Text = "Third Letter Date:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSecond
        '
        Me.BtnSecond.AccessibleDescription = ""
        Me.BtnSecond.AccessibleName = ""
        Me.BtnSecond.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSecond.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSecond.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSecond.Location = New System.Drawing.Point(697, 195)
        Me.BtnSecond.Name = "BtnSecond"
        Me.BtnSecond.Size = New System.Drawing.Size(99, 26)
        Me.BtnSecond.TabIndex = 11
        Me.BtnSecond.Text = "&Second Letter"
        Me.BtnSecond.UseVisualStyleBackColor = False
        '
        'BtnThird
        '
        Me.BtnThird.AccessibleDescription = ""
        Me.BtnThird.AccessibleName = ""
        Me.BtnThird.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnThird.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnThird.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnThird.Location = New System.Drawing.Point(697, 267)
        Me.BtnThird.Name = "BtnThird"
        Me.BtnThird.Size = New System.Drawing.Size(99, 26)
        Me.BtnThird.TabIndex = 12
        Me.BtnThird.Text = "&Third Letter"
        Me.BtnThird.UseVisualStyleBackColor = False
        '
        'LblCust
        '
        Me.LblCust.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCust.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCust.Location = New System.Drawing.Point(28, 9)
        Me.LblCust.Name = "LblCust"
        Me.LblCust.Size = New System.Drawing.Size(600, 20)
        Me.LblCust.TabIndex = 245
        Me.LblCust.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DbGColl
        '
        Me.DbGColl.AllowUpdate = False
        Me.DbGColl.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGColl.Caption = "Customer Collection Letter List"
        Me.DbGColl.CaptionHeight = 17
        Me.DbGColl.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGColl.ForeColor = System.Drawing.Color.Red
        Me.DbGColl.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGColl.Images.Add(CType(resources.GetObject("DbGColl.Images"), System.Drawing.Image))
        Me.DbGColl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGColl.Location = New System.Drawing.Point(12, 48)
        Me.DbGColl.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGColl.Name = "DbGColl"
        Me.DbGColl.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGColl.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGColl.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGColl.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGColl.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGColl.RowHeight = 18
        Me.DbGColl.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGColl.Size = New System.Drawing.Size(631, 275)
        Me.DbGColl.TabIndex = 0
        Me.DbGColl.Text = "Customer Collection Letter List"
        Me.DbGColl.UseCompatibleTextRendering = False
        Me.DbGColl.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGColl.PropBag = resources.GetString("DbGColl.PropBag")
        '
        'FrmCollet
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(830, 523)
        Me.Controls.Add(Me.DbGColl)
        Me.Controls.Add(Me.LblCust)
        Me.Controls.Add(Me.BtnThird)
        Me.Controls.Add(Me.BtnSecond)
        Me.Controls.Add(Me.C1DThirdLetterDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.C1DSecondLetterDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C1DFirstLetterDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnFirst)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.C1NOutStanding)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(685, 0)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCollet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Collection Letters"
        CType(Me.C1NOutStanding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DFirstLetterDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DSecondLetterDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DThirdLetterDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGColl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BtnFirst As Windows.Forms.Button
    Friend WithEvents GroupBox2 As Windows.Forms.GroupBox
    Friend WithEvents BtnSave As Windows.Forms.Button
    Friend WithEvents BtnCancel As Windows.Forms.Button
    Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents BtnExit As Windows.Forms.Button
    Friend WithEvents C1NOutStanding As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents BtnDel As Windows.Forms.Button
    Friend WithEvents BtnEdit As Windows.Forms.Button
    Friend WithEvents BtnAdd As Windows.Forms.Button
    Friend WithEvents GbHorvRule As Windows.Forms.GroupBox
    Friend WithEvents ToolTip As Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents C1DFirstLetterDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents C1DSecondLetterDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents C1DThirdLetterDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents BtnSecond As Windows.Forms.Button
    Friend WithEvents BtnThird As Windows.Forms.Button
    Friend WithEvents LblCust As Windows.Forms.Label
    Friend WithEvents DbGColl As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
