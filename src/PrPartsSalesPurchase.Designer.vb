<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrPartsSalesPurchase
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrPartsSalesPurchase))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Pdoc = New C1.C1Preview.C1PrintDocument()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.LblCatCode = New System.Windows.Forms.Label()
        Me.TxtCatCode = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.LblFrom = New System.Windows.Forms.Label()
        Me.C1DFromDate = New C1.Win.C1Input.C1DateEdit()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.TxtPartNo = New System.Windows.Forms.TextBox()
        Me.LblCode = New System.Windows.Forms.Label()
        Me.LblPartNo = New System.Windows.Forms.Label()
        Me.LblTo = New System.Windows.Forms.Label()
        Me.C1DToDate = New C1.Win.C1Input.C1DateEdit()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GbLine = New System.Windows.Forms.GroupBox()
        Me.ChkActive = New System.Windows.Forms.CheckBox()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblCatCode
        '
        Me.LblCatCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCatCode.Location = New System.Drawing.Point(431, 116)
        Me.LblCatCode.Name = "LblCatCode"
        Me.LblCatCode.Size = New System.Drawing.Size(490, 18)
        Me.LblCatCode.TabIndex = 253
        '
        'TxtCatCode
        '
        Me.TxtCatCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCatCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCatCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCatCode.Location = New System.Drawing.Point(199, 113)
        Me.TxtCatCode.MaxLength = 20
        Me.TxtCatCode.Name = "TxtCatCode"
        Me.TxtCatCode.Size = New System.Drawing.Size(224, 21)
        Me.TxtCatCode.TabIndex = 3
        Me.TxtCatCode.Tag = "CATCODE"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label23.Location = New System.Drawing.Point(30, 113)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(165, 18)
        Me.Label23.TabIndex = 252
        Me.Label23.Text = "Part Category Code:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblFrom
        '
        Me.LblFrom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblFrom.Location = New System.Drawing.Point(30, 30)
        Me.LblFrom.Name = "LblFrom"
        Me.LblFrom.Size = New System.Drawing.Size(165, 18)
        Me.LblFrom.TabIndex = 251
        Me.LblFrom.Text = "From Sales/Purchase Date:"
        Me.LblFrom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DFromDate
        '
        Me.C1DFromDate.Calendar.DayNameLength = 1
        Me.C1DFromDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DFromDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DFromDate.EmptyAsNull = True
        Me.C1DFromDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DFromDate.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDate
        Me.C1DFromDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DFromDate.Location = New System.Drawing.Point(199, 30)
        Me.C1DFromDate.Name = "C1DFromDate"
        Me.C1DFromDate.Size = New System.Drawing.Size(136, 19)
        Me.C1DFromDate.TabIndex = 0
        Me.C1DFromDate.Tag = Nothing
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(420, 152)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(85, 27)
        Me.BtnPrint.TabIndex = 5
        Me.BtnPrint.Text = "&Print"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.Color.Silver
        Me.LblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMsg.ForeColor = System.Drawing.Color.Navy
        Me.LblMsg.Location = New System.Drawing.Point(399, 22)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(280, 22)
        Me.LblMsg.TabIndex = 250
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMsg.Visible = False
        '
        'TxtPartNo
        '
        Me.TxtPartNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPartNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPartNo.Location = New System.Drawing.Point(199, 86)
        Me.TxtPartNo.MaxLength = 20
        Me.TxtPartNo.Name = "TxtPartNo"
        Me.TxtPartNo.Size = New System.Drawing.Size(224, 21)
        Me.TxtPartNo.TabIndex = 2
        Me.TxtPartNo.Tag = ""
        '
        'LblCode
        '
        Me.LblCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblCode.Location = New System.Drawing.Point(30, 86)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(165, 18)
        Me.LblCode.TabIndex = 249
        Me.LblCode.Text = "Part Code:"
        Me.LblCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblPartNo
        '
        Me.LblPartNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPartNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPartNo.Location = New System.Drawing.Point(431, 86)
        Me.LblPartNo.Name = "LblPartNo"
        Me.LblPartNo.Size = New System.Drawing.Size(416, 20)
        Me.LblPartNo.TabIndex = 248
        Me.LblPartNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblPartNo.UseMnemonic = False
        '
        'LblTo
        '
        Me.LblTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblTo.Location = New System.Drawing.Point(30, 54)
        Me.LblTo.Name = "LblTo"
        Me.LblTo.Size = New System.Drawing.Size(165, 18)
        Me.LblTo.TabIndex = 247
        Me.LblTo.Text = "To Sales/Purchase Date:"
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
        Me.C1DToDate.Location = New System.Drawing.Point(199, 54)
        Me.C1DToDate.Name = "C1DToDate"
        Me.C1DToDate.Size = New System.Drawing.Size(136, 19)
        Me.C1DToDate.TabIndex = 1
        Me.C1DToDate.Tag = Nothing
        '
        'BtnPreview
        '
        Me.BtnPreview.AccessibleDescription = ""
        Me.BtnPreview.AccessibleName = ""
        Me.BtnPreview.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPreview.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPreview.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPreview.Location = New System.Drawing.Point(221, 152)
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
        Me.BtnExit.Location = New System.Drawing.Point(624, 152)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 6
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbLine
        '
        Me.GbLine.BackColor = System.Drawing.Color.Gray
        Me.GbLine.Location = New System.Drawing.Point(0, 144)
        Me.GbLine.Name = "GbLine"
        Me.GbLine.Size = New System.Drawing.Size(928, 2)
        Me.GbLine.TabIndex = 246
        Me.GbLine.TabStop = False
        '
        'ChkActive
        '
        Me.ChkActive.Checked = True
        Me.ChkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkActive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkActive.Location = New System.Drawing.Point(399, 55)
        Me.ChkActive.Name = "ChkActive"
        Me.ChkActive.Size = New System.Drawing.Size(208, 20)
        Me.ChkActive.TabIndex = 254
        Me.ChkActive.Text = "Current Items Only"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PrPartsSalesPurchase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(926, 194)
        Me.Controls.Add(Me.ChkActive)
        Me.Controls.Add(Me.LblCatCode)
        Me.Controls.Add(Me.TxtCatCode)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.LblFrom)
        Me.Controls.Add(Me.C1DFromDate)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.TxtPartNo)
        Me.Controls.Add(Me.LblCode)
        Me.Controls.Add(Me.LblPartNo)
        Me.Controls.Add(Me.LblTo)
        Me.Controls.Add(Me.C1DToDate)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbLine)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrPartsSalesPurchase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Parts Sales and Purchase List"
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Pdoc As C1.C1Preview.C1PrintDocument
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents LblCatCode As System.Windows.Forms.Label
    Friend WithEvents TxtCatCode As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LblFrom As System.Windows.Forms.Label
    Friend WithEvents C1DFromDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents TxtPartNo As System.Windows.Forms.TextBox
    Friend WithEvents LblCode As System.Windows.Forms.Label
    Friend WithEvents LblPartNo As System.Windows.Forms.Label
    Friend WithEvents LblTo As System.Windows.Forms.Label
    Friend WithEvents C1DToDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GbLine As System.Windows.Forms.GroupBox
    Friend WithEvents ChkActive As System.Windows.Forms.CheckBox
End Class
