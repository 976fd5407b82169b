<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrWoList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrWoList))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Pdoc = New C1.C1Preview.C1PrintDocument()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.C1DFromDate = New C1.Win.C1Input.C1DateEdit()
        Me.C1DToDate = New C1.Win.C1Input.C1DateEdit()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.TxtUnitNo = New System.Windows.Forms.TextBox()
        Me.LblUnit = New System.Windows.Forms.Label()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.TxtCust_Code = New System.Windows.Forms.TextBox()
        Me.LblCode = New System.Windows.Forms.Label()
        Me.LblCustName = New System.Windows.Forms.Label()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GbLine = New System.Windows.Forms.GroupBox()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pdoc
        '
        Me.Pdoc.DocumentInfo.Creator = "C1Reports Engine version 2.6.20101.54005"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(31, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(166, 18)
        Me.Label8.TabIndex = 273
        Me.Label8.Text = "To Work Order Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(31, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(166, 18)
        Me.Label7.TabIndex = 272
        Me.Label7.Text = "From Work Order Date:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DFromDate
        '
        Me.C1DFromDate.BackColor = System.Drawing.Color.White
        Me.C1DFromDate.Calendar.DayNameLength = 1
        Me.C1DFromDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DFromDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DFromDate.EmptyAsNull = True
        Me.C1DFromDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DFromDate.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDateShort
        Me.C1DFromDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DFromDate.Location = New System.Drawing.Point(199, 12)
        Me.C1DFromDate.Name = "C1DFromDate"
        Me.C1DFromDate.Size = New System.Drawing.Size(150, 18)
        Me.C1DFromDate.TabIndex = 0
        Me.C1DFromDate.Tag = Nothing
        '
        'C1DToDate
        '
        Me.C1DToDate.BackColor = System.Drawing.Color.White
        Me.C1DToDate.Calendar.DayNameLength = 1
        Me.C1DToDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DToDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DToDate.EmptyAsNull = True
        Me.C1DToDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DToDate.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDateShort
        Me.C1DToDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DToDate.Location = New System.Drawing.Point(199, 35)
        Me.C1DToDate.Name = "C1DToDate"
        Me.C1DToDate.Size = New System.Drawing.Size(150, 18)
        Me.C1DToDate.TabIndex = 1
        Me.C1DToDate.Tag = Nothing
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.Color.Silver
        Me.LblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMsg.ForeColor = System.Drawing.Color.Navy
        Me.LblMsg.Location = New System.Drawing.Point(431, 12)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(280, 22)
        Me.LblMsg.TabIndex = 271
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMsg.Visible = False
        '
        'TxtUnitNo
        '
        Me.TxtUnitNo.BackColor = System.Drawing.Color.White
        Me.TxtUnitNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUnitNo.Enabled = False
        Me.TxtUnitNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUnitNo.Location = New System.Drawing.Point(199, 97)
        Me.TxtUnitNo.MaxLength = 15
        Me.TxtUnitNo.Name = "TxtUnitNo"
        Me.TxtUnitNo.Size = New System.Drawing.Size(150, 21)
        Me.TxtUnitNo.TabIndex = 3
        Me.TxtUnitNo.Tag = "UNITNO"
        '
        'LblUnit
        '
        Me.LblUnit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblUnit.Location = New System.Drawing.Point(31, 97)
        Me.LblUnit.Name = "LblUnit"
        Me.LblUnit.Size = New System.Drawing.Size(166, 18)
        Me.LblUnit.TabIndex = 270
        Me.LblUnit.Text = "UNIT Number:"
        Me.LblUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(374, 134)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(85, 27)
        Me.BtnPrint.TabIndex = 5
        Me.BtnPrint.Text = "&Print"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'TxtCust_Code
        '
        Me.TxtCust_Code.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCust_Code.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCust_Code.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCust_Code.Location = New System.Drawing.Point(199, 70)
        Me.TxtCust_Code.MaxLength = 20
        Me.TxtCust_Code.Name = "TxtCust_Code"
        Me.TxtCust_Code.Size = New System.Drawing.Size(224, 21)
        Me.TxtCust_Code.TabIndex = 2
        Me.TxtCust_Code.Tag = ""
        '
        'LblCode
        '
        Me.LblCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblCode.Location = New System.Drawing.Point(31, 70)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(166, 18)
        Me.LblCode.TabIndex = 269
        Me.LblCode.Text = "Customer Code:"
        Me.LblCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCustName
        '
        Me.LblCustName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCustName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustName.Location = New System.Drawing.Point(431, 70)
        Me.LblCustName.Name = "LblCustName"
        Me.LblCustName.Size = New System.Drawing.Size(416, 20)
        Me.LblCustName.TabIndex = 268
        Me.LblCustName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCustName.UseMnemonic = False
        '
        'BtnPreview
        '
        Me.BtnPreview.AccessibleDescription = ""
        Me.BtnPreview.AccessibleName = ""
        Me.BtnPreview.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPreview.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPreview.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPreview.Location = New System.Drawing.Point(174, 134)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Size = New System.Drawing.Size(85, 27)
        Me.BtnPreview.TabIndex = 4
        Me.BtnPreview.Text = "P&review"
        Me.BtnPreview.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(582, 134)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 6
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbLine
        '
        Me.GbLine.BackColor = System.Drawing.Color.Gray
        Me.GbLine.Location = New System.Drawing.Point(0, 126)
        Me.GbLine.Name = "GbLine"
        Me.GbLine.Size = New System.Drawing.Size(860, 2)
        Me.GbLine.TabIndex = 267
        Me.GbLine.TabStop = False
        '
        'PrWoList
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(856, 179)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.C1DFromDate)
        Me.Controls.Add(Me.C1DToDate)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.TxtUnitNo)
        Me.Controls.Add(Me.LblUnit)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.TxtCust_Code)
        Me.Controls.Add(Me.LblCode)
        Me.Controls.Add(Me.LblCustName)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbLine)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrWoList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Work Order List"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Pdoc As C1.C1Preview.C1PrintDocument
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents C1DFromDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents C1DToDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents TxtUnitNo As System.Windows.Forms.TextBox
    Friend WithEvents LblUnit As System.Windows.Forms.Label
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents TxtCust_Code As System.Windows.Forms.TextBox
    Friend WithEvents LblCode As System.Windows.Forms.Label
    Friend WithEvents LblCustName As System.Windows.Forms.Label
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GbLine As System.Windows.Forms.GroupBox
End Class
