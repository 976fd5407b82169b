<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrInvByDueDate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrInvByDueDate))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LblFrom = New System.Windows.Forms.Label()
        Me.C1DFromDate = New C1.Win.C1Input.C1DateEdit()
        Me.ChkBadDebt = New System.Windows.Forms.CheckBox()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.TxtCust_Code = New System.Windows.Forms.TextBox()
        Me.LblCode = New System.Windows.Forms.Label()
        Me.LblCustName = New System.Windows.Forms.Label()
        Me.LblTo = New System.Windows.Forms.Label()
        Me.C1DToDate = New C1.Win.C1Input.C1DateEdit()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GbLine = New System.Windows.Forms.GroupBox()
        Me.Pdoc = New C1.C1Preview.C1PrintDocument()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblFrom
        '
        Me.LblFrom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFrom.Location = New System.Drawing.Point(40, 12)
        Me.LblFrom.Name = "LblFrom"
        Me.LblFrom.Size = New System.Drawing.Size(159, 18)
        Me.LblFrom.TabIndex = 223
        Me.LblFrom.Text = "From Invoice Due Date:"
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
        Me.C1DFromDate.Location = New System.Drawing.Point(199, 12)
        Me.C1DFromDate.Name = "C1DFromDate"
        Me.C1DFromDate.Size = New System.Drawing.Size(136, 19)
        Me.C1DFromDate.TabIndex = 0
        Me.C1DFromDate.Tag = Nothing
        '
        'ChkBadDebt
        '
        Me.ChkBadDebt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkBadDebt.Location = New System.Drawing.Point(399, 36)
        Me.ChkBadDebt.Name = "ChkBadDebt"
        Me.ChkBadDebt.Size = New System.Drawing.Size(256, 24)
        Me.ChkBadDebt.TabIndex = 2
        Me.ChkBadDebt.Text = "Include Invoices Marked as Bad Debt"
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(385, 113)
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
        Me.LblMsg.Location = New System.Drawing.Point(399, 4)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(280, 22)
        Me.LblMsg.TabIndex = 222
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMsg.Visible = False
        '
        'TxtCust_Code
        '
        Me.TxtCust_Code.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCust_Code.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCust_Code.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCust_Code.Location = New System.Drawing.Point(199, 68)
        Me.TxtCust_Code.MaxLength = 20
        Me.TxtCust_Code.Name = "TxtCust_Code"
        Me.TxtCust_Code.Size = New System.Drawing.Size(224, 21)
        Me.TxtCust_Code.TabIndex = 3
        Me.TxtCust_Code.Tag = ""
        '
        'LblCode
        '
        Me.LblCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCode.Location = New System.Drawing.Point(70, 68)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(129, 18)
        Me.LblCode.TabIndex = 221
        Me.LblCode.Text = "Customer Code:"
        Me.LblCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCustName
        '
        Me.LblCustName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCustName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustName.Location = New System.Drawing.Point(431, 68)
        Me.LblCustName.Name = "LblCustName"
        Me.LblCustName.Size = New System.Drawing.Size(416, 20)
        Me.LblCustName.TabIndex = 220
        Me.LblCustName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCustName.UseMnemonic = False
        '
        'LblTo
        '
        Me.LblTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTo.Location = New System.Drawing.Point(50, 36)
        Me.LblTo.Name = "LblTo"
        Me.LblTo.Size = New System.Drawing.Size(149, 18)
        Me.LblTo.TabIndex = 219
        Me.LblTo.Text = "To Invoice Due Date:"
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
        Me.C1DToDate.Location = New System.Drawing.Point(199, 36)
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
        Me.BtnPreview.Location = New System.Drawing.Point(185, 113)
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
        Me.BtnExit.Location = New System.Drawing.Point(593, 113)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 6
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbLine
        '
        Me.GbLine.BackColor = System.Drawing.Color.Gray
        Me.GbLine.Location = New System.Drawing.Point(0, 104)
        Me.GbLine.Name = "GbLine"
        Me.GbLine.Size = New System.Drawing.Size(860, 2)
        Me.GbLine.TabIndex = 218
        Me.GbLine.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PrInvByDueDate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(857, 148)
        Me.Controls.Add(Me.LblFrom)
        Me.Controls.Add(Me.C1DFromDate)
        Me.Controls.Add(Me.ChkBadDebt)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.TxtCust_Code)
        Me.Controls.Add(Me.LblCode)
        Me.Controls.Add(Me.LblCustName)
        Me.Controls.Add(Me.LblTo)
        Me.Controls.Add(Me.C1DToDate)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbLine)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrInvByDueDate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Invoice List by Invoice Due Date"
        CType(Me.C1DFromDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DToDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LblFrom As System.Windows.Forms.Label
    Friend WithEvents C1DFromDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents ChkBadDebt As System.Windows.Forms.CheckBox
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents TxtCust_Code As System.Windows.Forms.TextBox
    Friend WithEvents LblCode As System.Windows.Forms.Label
    Friend WithEvents LblCustName As System.Windows.Forms.Label
    Friend WithEvents LblTo As System.Windows.Forms.Label
    Friend WithEvents C1DToDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GbLine As System.Windows.Forms.GroupBox
    Friend WithEvents Pdoc As C1.C1Preview.C1PrintDocument
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
End Class
