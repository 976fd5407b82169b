<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VEmpHours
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VEmpHours))
        Me.C1DFromDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.C1DToDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1NInvoice = New C1.Win.C1Input.C1NumericEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LblName = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DbGEmpHours = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DbGEmpHours, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1DFromDate
        '
        Me.C1DFromDate.BackColor = System.Drawing.Color.White
        Me.C1DFromDate.Calendar.DayNameLength = 1
        Me.C1DFromDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DFromDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DFromDate.EmptyAsNull = True
        Me.C1DFromDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DFromDate.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDate
        Me.C1DFromDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DFromDate.Location = New System.Drawing.Point(371, 63)
        Me.C1DFromDate.Name = "C1DFromDate"
        Me.C1DFromDate.Size = New System.Drawing.Size(141, 19)
        Me.C1DFromDate.TabIndex = 0
        Me.C1DFromDate.Tag = "FROMDATE"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(216, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(154, 18)
        Me.Label9.TabIndex = 162
        Me.Label9.Text = "FROM Date:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DToDate
        '
        Me.C1DToDate.BackColor = System.Drawing.Color.White
        Me.C1DToDate.Calendar.DayNameLength = 1
        Me.C1DToDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DToDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DToDate.EmptyAsNull = True
        Me.C1DToDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DToDate.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDate
        Me.C1DToDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DToDate.Location = New System.Drawing.Point(371, 90)
        Me.C1DToDate.Name = "C1DToDate"
        Me.C1DToDate.Size = New System.Drawing.Size(141, 19)
        Me.C1DToDate.TabIndex = 1
        Me.C1DToDate.Tag = "TODATE"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(216, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 18)
        Me.Label1.TabIndex = 164
        Me.Label1.Text = "TO Date:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NInvoice
        '
        Me.C1NInvoice.BackColor = System.Drawing.Color.White
        Me.C1NInvoice.DataType = GetType(Double)
        Me.C1NInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NInvoice.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NInvoice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NInvoice.Location = New System.Drawing.Point(662, 63)
        Me.C1NInvoice.Name = "C1NInvoice"
        Me.C1NInvoice.Size = New System.Drawing.Size(135, 19)
        Me.C1NInvoice.TabIndex = 2
        Me.C1NInvoice.Tag = Nothing
        Me.C1NInvoice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(553, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 18)
        Me.Label2.TabIndex = 172
        Me.Label2.Text = "Invoice Number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 125)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1322, 2)
        Me.GroupBox1.TabIndex = 173
        Me.GroupBox1.TabStop = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(616, 516)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 28)
        Me.BtnExit.TabIndex = 5
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 508)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1322, 2)
        Me.GroupBox2.TabIndex = 176
        Me.GroupBox2.TabStop = False
        '
        'BtnSearch
        '
        Me.BtnSearch.AccessibleDescription = ""
        Me.BtnSearch.AccessibleName = ""
        Me.BtnSearch.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSearch.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSearch.Location = New System.Drawing.Point(893, 80)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(85, 27)
        Me.BtnSearch.TabIndex = 3
        Me.BtnSearch.Text = "&Search"
        Me.BtnSearch.UseVisualStyleBackColor = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'LblName
        '
        Me.LblName.BackColor = System.Drawing.Color.Silver
        Me.LblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblName.ForeColor = System.Drawing.Color.Navy
        Me.LblName.Location = New System.Drawing.Point(432, 9)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(449, 20)
        Me.LblName.TabIndex = 177
        Me.LblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Gray
        Me.GroupBox3.Location = New System.Drawing.Point(0, 48)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1322, 2)
        Me.GroupBox3.TabIndex = 178
        Me.GroupBox3.TabStop = False
        '
        'DbGEmpHours
        '
        Me.DbGEmpHours.AllowUpdate = False
        Me.DbGEmpHours.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DbGEmpHours.Caption = "Employee Hours List"
        Me.DbGEmpHours.CaptionHeight = 17
        Me.DbGEmpHours.Cursor = System.Windows.Forms.Cursors.Default
        Me.DbGEmpHours.ForeColor = System.Drawing.Color.Red
        Me.DbGEmpHours.GroupByCaption = "Drag a column header here to group by that column"
        Me.DbGEmpHours.Images.Add(CType(resources.GetObject("DbGEmpHours.Images"), System.Drawing.Image))
        Me.DbGEmpHours.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DbGEmpHours.Location = New System.Drawing.Point(12, 133)
        Me.DbGEmpHours.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRow
        Me.DbGEmpHours.Name = "DbGEmpHours"
        Me.DbGEmpHours.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.DbGEmpHours.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.DbGEmpHours.PreviewInfo.ZoomFactor = 75.0R
        Me.DbGEmpHours.PrintInfo.MeasurementDevice = C1.Win.C1TrueDBGrid.PrintInfo.MeasurementDeviceEnum.Screen
        Me.DbGEmpHours.PrintInfo.MeasurementPrinterName = Nothing
        Me.DbGEmpHours.RowHeight = 18
        Me.DbGEmpHours.RowSubDividerColor = System.Drawing.Color.White
        Me.DbGEmpHours.Size = New System.Drawing.Size(1298, 368)
        Me.DbGEmpHours.TabIndex = 4
        Me.DbGEmpHours.Text = "Employee Hours List"
        Me.DbGEmpHours.UseCompatibleTextRendering = False
        Me.DbGEmpHours.VisualStyle = C1.Win.C1TrueDBGrid.VisualStyle.Office2010Blue
        Me.DbGEmpHours.PropBag = resources.GetString("DbGEmpHours.PropBag")
        '
        'VEmpHours
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1318, 560)
        Me.Controls.Add(Me.DbGEmpHours)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.LblName)
        Me.Controls.Add(Me.BtnSearch)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.C1NInvoice)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C1DToDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.C1DFromDate)
        Me.Controls.Add(Me.Label9)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VEmpHours"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "View Employee Hours"
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DbGEmpHours, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1DFromDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents C1DToDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents C1NInvoice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents DbGEmpHours As C1.Win.C1TrueDBGrid.C1TrueDBGrid
End Class
