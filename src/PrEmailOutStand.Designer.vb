<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrEmailOutStand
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrEmailOutStand))
        Me.C1SL = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Pdoc = New C1.C1Preview.C1PrintDocument
        Me.BtnLoad = New System.Windows.Forms.Button
        Me.BtnSelectAll = New System.Windows.Forms.Button
        Me.GbHorvRule = New System.Windows.Forms.GroupBox
        Me.DbGCust = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        Me.TxtMessage = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.BtnEmail = New System.Windows.Forms.Button
        Me.BtnPrint = New System.Windows.Forms.Button
        Me.BtnPreview = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.GbLine = New System.Windows.Forms.GroupBox
        Me.ChkBadDebt = New System.Windows.Forms.CheckBox
        Me.LblTo = New System.Windows.Forms.Label
        Me.C1DToDate = New C1.Win.C1Input.C1DateEdit
        Me.C1NOver60 = New C1.Win.C1Input.C1NumericEdit
        Me.Label15 = New System.Windows.Forms.Label
        CType(Me.C1SL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGCust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NOver60, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pdoc
        '
        Me.Pdoc.DocumentInfo.Creator = "C1Reports Engine version 2.6.20101.54005"
        '
        'BtnLoad
        '
        Me.BtnLoad.AccessibleDescription = ""
        Me.BtnLoad.AccessibleName = ""
        Me.BtnLoad.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnLoad.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnLoad.Location = New System.Drawing.Point(309, 164)
        Me.BtnLoad.Name = "BtnLoad"
        Me.BtnLoad.Size = New System.Drawing.Size(136, 27)
        Me.BtnLoad.TabIndex = 4
        Me.BtnLoad.Text = "&Load Data"
        Me.BtnLoad.UseVisualStyleBackColor = False
        '
        'BtnSelectAll
        '
        Me.BtnSelectAll.AccessibleDescription = ""
        Me.BtnSelectAll.AccessibleName = ""
        Me.BtnSelectAll.BackColor = System.Drawing.Color.DarkGray
        Me.BtnSelectAll.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSelectAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSelectAll.Location = New System.Drawing.Point(10, 174)
        Me.BtnSelectAll.Name = "BtnSelectAll"
        Me.BtnSelectAll.Size = New System.Drawing.Size(83, 27)
        Me.BtnSelectAll.TabIndex = 721
        Me.BtnSelectAll.Text = "&Select ALL"
        Me.BtnSelectAll.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 207)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(1411, 2)
        Me.GbHorvRule.TabIndex = 720
        Me.GbHorvRule.TabStop = False
        '
        'DbGCust
        '
        Me.DbGCust.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGCust.Caption = "Customer(s) With Outstanding Invoice(s) "
        Me.DbGCust.CaptionHeight = 17
        Me.DbGCust.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGCust.ForeColor = System.Drawing.Color.Red
        Me.DbGCust.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGCust.Images.Add(CType(resources.GetObject("DbGCust.Images"), System.Drawing.Image))
        Me.DbGCust.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGCust.Location = New System.Drawing.Point(9, 216)
        Me.DbGCust.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGCust.Name = "DbGCust"
        Me.DbGCust.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGCust.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGCust.PreviewInfo.ZoomFactor = 75
        Me.DbGCust.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGCust.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGCust.RowHeight = 18
        Me.DbGCust.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGCust.Size = New System.Drawing.Size(1392, 435)
        Me.DbGCust.TabIndex = 5
        Me.DbGCust.Text = "Customer List"
        Me.DbGCust.UseCompatibleTextRendering = False
        Me.DbGCust.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGCust.PropBag = resources.GetString("DbGCust.PropBag")
        '
        'TxtMessage
        '
        Me.TxtMessage.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMessage.Location = New System.Drawing.Point(741, 12)
        Me.TxtMessage.MaxLength = 500
        Me.TxtMessage.Multiline = True
        Me.TxtMessage.Name = "TxtMessage"
        Me.TxtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtMessage.Size = New System.Drawing.Size(636, 176)
        Me.TxtMessage.TabIndex = 3
        Me.TxtMessage.Tag = ""
        Me.TxtMessage.Text = "Attached is Outstanding Invoice List"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(588, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(153, 32)
        Me.Label12.TabIndex = 719
        Me.Label12.Text = "Message to Send:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnEmail
        '
        Me.BtnEmail.AccessibleDescription = ""
        Me.BtnEmail.AccessibleName = ""
        Me.BtnEmail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnEmail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnEmail.Location = New System.Drawing.Point(727, 671)
        Me.BtnEmail.Name = "BtnEmail"
        Me.BtnEmail.Size = New System.Drawing.Size(140, 28)
        Me.BtnEmail.TabIndex = 8
        Me.BtnEmail.Text = "&E-Mail Selected"
        Me.BtnEmail.UseVisualStyleBackColor = False
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(478, 671)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(140, 28)
        Me.BtnPrint.TabIndex = 7
        Me.BtnPrint.Text = "&Print Selected"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'BtnPreview
        '
        Me.BtnPreview.AccessibleDescription = ""
        Me.BtnPreview.AccessibleName = ""
        Me.BtnPreview.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPreview.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPreview.Location = New System.Drawing.Point(232, 671)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Size = New System.Drawing.Size(140, 28)
        Me.BtnPreview.TabIndex = 6
        Me.BtnPreview.Text = "P&review Selected"
        Me.BtnPreview.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(993, 671)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(140, 28)
        Me.BtnExit.TabIndex = 9
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbLine
        '
        Me.GbLine.BackColor = System.Drawing.Color.Gray
        Me.GbLine.Location = New System.Drawing.Point(0, 663)
        Me.GbLine.Name = "GbLine"
        Me.GbLine.Size = New System.Drawing.Size(1411, 2)
        Me.GbLine.TabIndex = 718
        Me.GbLine.TabStop = False
        '
        'ChkBadDebt
        '
        Me.ChkBadDebt.Location = New System.Drawing.Point(309, 122)
        Me.ChkBadDebt.Name = "ChkBadDebt"
        Me.ChkBadDebt.Size = New System.Drawing.Size(234, 18)
        Me.ChkBadDebt.TabIndex = 2
        Me.ChkBadDebt.Text = "Include Bad Debt Invoices"
        '
        'LblTo
        '
        Me.LblTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblTo.Location = New System.Drawing.Point(75, 50)
        Me.LblTo.Name = "LblTo"
        Me.LblTo.Size = New System.Drawing.Size(234, 18)
        Me.LblTo.TabIndex = 723
        Me.LblTo.Text = "Outstanding Invoices To Invoice Date:"
        Me.LblTo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DToDate
        '
        Me.C1DToDate.Calendar.DayNameLength = 1
        Me.C1DToDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DToDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DToDate.EmptyAsNull = True
        Me.C1DToDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DToDate.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDate
        Me.C1DToDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DToDate.Location = New System.Drawing.Point(309, 50)
        Me.C1DToDate.Name = "C1DToDate"
        Me.C1DToDate.Size = New System.Drawing.Size(136, 19)
        Me.C1DToDate.TabIndex = 0
        Me.C1DToDate.Tag = Nothing
        '
        'C1NOver60
        '
        Me.C1NOver60.BackColor = System.Drawing.Color.White
        Me.C1NOver60.DataType = GetType(Long)
        Me.C1NOver60.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NOver60.FormatType = C1.Win.C1Input.FormatTypeEnum.Integer
        Me.C1NOver60.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NOver60.Location = New System.Drawing.Point(309, 85)
        Me.C1NOver60.Name = "C1NOver60"
        Me.C1NOver60.Size = New System.Drawing.Size(84, 19)
        Me.C1NOver60.TabIndex = 1
        Me.C1NOver60.Tag = Nothing
        Me.C1NOver60.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NOver60.Value = CType(60, Long)
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(26, 85)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(283, 18)
        Me.Label15.TabIndex = 724
        Me.Label15.Text = "Highlight Outstanding Invoice overdue by days:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrEmailOutStand
        '
        Me.C1SL.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(1409, 708)
        Me.Controls.Add(Me.C1NOver60)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.LblTo)
        Me.Controls.Add(Me.C1DToDate)
        Me.Controls.Add(Me.BtnLoad)
        Me.Controls.Add(Me.BtnSelectAll)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.DbGCust)
        Me.Controls.Add(Me.TxtMessage)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.BtnEmail)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbLine)
        Me.Controls.Add(Me.ChkBadDebt)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrEmailOutStand"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E-Mail / Print Customer Outstanding Statement"
        CType(Me.C1SL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGCust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NOver60, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C1SL As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Private WithEvents Pdoc As C1.C1Preview.C1PrintDocument
    Friend WithEvents BtnLoad As System.Windows.Forms.Button
    Friend WithEvents BtnSelectAll As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents DbGCust As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents TxtMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents BtnEmail As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GbLine As System.Windows.Forms.GroupBox
    Friend WithEvents ChkBadDebt As System.Windows.Forms.CheckBox
    Friend WithEvents LblTo As System.Windows.Forms.Label
    Friend WithEvents C1DToDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents C1NOver60 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
