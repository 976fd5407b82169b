<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDispDecal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDispDecal))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.LblFrom = New System.Windows.Forms.Label
        Me.C1DFromDate = New C1.Win.C1Input.C1DateEdit
        Me.TxtCust_Code = New System.Windows.Forms.TextBox
        Me.LblCode = New System.Windows.Forms.Label
        Me.LblTo = New System.Windows.Forms.Label
        Me.C1DToDate = New C1.Win.C1Input.C1DateEdit
        Me.LblCustName = New System.Windows.Forms.Label
        Me.GbLine = New System.Windows.Forms.GroupBox
        Me.BtnLoad = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtnExit = New System.Windows.Forms.Button
        Me.DbGTruck = New C1.Win.C1TrueDBGrid.C1TrueDBGrid
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGTruck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblFrom
        '
        Me.LblFrom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFrom.Location = New System.Drawing.Point(269, 12)
        Me.LblFrom.Name = "LblFrom"
        Me.LblFrom.Size = New System.Drawing.Size(234, 20)
        Me.LblFrom.TabIndex = 240
        Me.LblFrom.Text = "From MVI Decal Expiry  Date:"
        Me.LblFrom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DFromDate
        '
        Me.C1DFromDate.Calendar.DayNameLength = 1
        Me.C1DFromDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DFromDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DFromDate.EmptyAsNull = True
        Me.C1DFromDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DFromDate.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDateDayOfWeek
        Me.C1DFromDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DFromDate.Location = New System.Drawing.Point(506, 12)
        Me.C1DFromDate.Name = "C1DFromDate"
        Me.C1DFromDate.Size = New System.Drawing.Size(136, 19)
        Me.C1DFromDate.TabIndex = 0
        Me.C1DFromDate.Tag = Nothing
        '
        'TxtCust_Code
        '
        Me.TxtCust_Code.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCust_Code.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCust_Code.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCust_Code.Location = New System.Drawing.Point(506, 61)
        Me.TxtCust_Code.MaxLength = 20
        Me.TxtCust_Code.Name = "TxtCust_Code"
        Me.TxtCust_Code.Size = New System.Drawing.Size(224, 21)
        Me.TxtCust_Code.TabIndex = 2
        Me.TxtCust_Code.Tag = ""
        '
        'LblCode
        '
        Me.LblCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCode.Location = New System.Drawing.Point(269, 61)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(234, 20)
        Me.LblCode.TabIndex = 239
        Me.LblCode.Text = "Customer Code:"
        Me.LblCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTo
        '
        Me.LblTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTo.Location = New System.Drawing.Point(269, 36)
        Me.LblTo.Name = "LblTo"
        Me.LblTo.Size = New System.Drawing.Size(234, 20)
        Me.LblTo.TabIndex = 238
        Me.LblTo.Text = "To  MVI Decal Expiry  Date:"
        Me.LblTo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DToDate
        '
        Me.C1DToDate.Calendar.DayNameLength = 1
        Me.C1DToDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DToDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DToDate.EmptyAsNull = True
        Me.C1DToDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DToDate.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDateDayOfWeek
        Me.C1DToDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DToDate.Location = New System.Drawing.Point(506, 36)
        Me.C1DToDate.Name = "C1DToDate"
        Me.C1DToDate.Size = New System.Drawing.Size(136, 19)
        Me.C1DToDate.TabIndex = 1
        Me.C1DToDate.Tag = Nothing
        '
        'LblCustName
        '
        Me.LblCustName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCustName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustName.Location = New System.Drawing.Point(736, 61)
        Me.LblCustName.Name = "LblCustName"
        Me.LblCustName.Size = New System.Drawing.Size(400, 20)
        Me.LblCustName.TabIndex = 241
        Me.LblCustName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCustName.UseMnemonic = False
        '
        'GbLine
        '
        Me.GbLine.BackColor = System.Drawing.Color.Gray
        Me.GbLine.Location = New System.Drawing.Point(0, 88)
        Me.GbLine.Name = "GbLine"
        Me.GbLine.Size = New System.Drawing.Size(1435, 2)
        Me.GbLine.TabIndex = 242
        Me.GbLine.TabStop = False
        '
        'BtnLoad
        '
        Me.BtnLoad.AccessibleDescription = ""
        Me.BtnLoad.AccessibleName = ""
        Me.BtnLoad.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnLoad.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnLoad.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnLoad.Location = New System.Drawing.Point(883, 12)
        Me.BtnLoad.Name = "BtnLoad"
        Me.BtnLoad.Size = New System.Drawing.Size(119, 27)
        Me.BtnLoad.TabIndex = 3
        Me.BtnLoad.Text = "&Load Data"
        Me.BtnLoad.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 633)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1435, 2)
        Me.GroupBox1.TabIndex = 244
        Me.GroupBox1.TabStop = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(645, 641)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(154, 27)
        Me.BtnExit.TabIndex = 5
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'DbGTruck
        '
        Me.DbGTruck.AllowUpdate = False
        Me.DbGTruck.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGTruck.Caption = "MVI Decal List"
        Me.DbGTruck.CaptionHeight = 17
        Me.DbGTruck.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGTruck.ForeColor = System.Drawing.Color.Red
        Me.DbGTruck.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGTruck.Images.Add(CType(resources.GetObject("DbGTruck.Images"), System.Drawing.Image))
        Me.DbGTruck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGTruck.Location = New System.Drawing.Point(8, 96)
        Me.DbGTruck.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGTruck.Name = "DbGTruck"
        Me.DbGTruck.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGTruck.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGTruck.PreviewInfo.ZoomFactor = 75
        Me.DbGTruck.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Printer
        Me.DbGTruck.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGTruck.RowHeight = 18
        Me.DbGTruck.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGTruck.Size = New System.Drawing.Size(1409, 531)
        Me.DbGTruck.TabIndex = 4
        Me.DbGTruck.Text = "Decal Expiry List"
        Me.DbGTruck.UseCompatibleTextRendering = False
        Me.DbGTruck.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGTruck.PropBag = resources.GetString("DbGTruck.PropBag")
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'FrmDispDecal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1429, 679)
        Me.Controls.Add(Me.DbGTruck)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnLoad)
        Me.Controls.Add(Me.GbLine)
        Me.Controls.Add(Me.LblCustName)
        Me.Controls.Add(Me.LblFrom)
        Me.Controls.Add(Me.C1DFromDate)
        Me.Controls.Add(Me.TxtCust_Code)
        Me.Controls.Add(Me.LblCode)
        Me.Controls.Add(Me.LblTo)
        Me.Controls.Add(Me.C1DToDate)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDispDecal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Display MVI Decal Expiry by Expiry Date Range and or Customer"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGTruck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents LblFrom As System.Windows.Forms.Label
    Friend WithEvents C1DFromDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents TxtCust_Code As System.Windows.Forms.TextBox
    Friend WithEvents LblCode As System.Windows.Forms.Label
    Friend WithEvents LblTo As System.Windows.Forms.Label
    Friend WithEvents C1DToDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents LblCustName As System.Windows.Forms.Label
    Friend WithEvents GbLine As System.Windows.Forms.GroupBox
    Friend WithEvents BtnLoad As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents DbGTruck As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
