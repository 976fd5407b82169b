<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChgPOType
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChgPOType))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1CTypeCode = New C1.Win.C1List.C1Combo()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.BtnMerge = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GbHorvRule = New System.Windows.Forms.GroupBox()
        Me.TxtToTypeCode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CTypeCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(85, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 18)
        Me.Label2.TabIndex = 191
        Me.Label2.Text = "Current  PO Type:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1CTypeCode
        '
        Me.C1CTypeCode.Caption = ""
        Me.C1CTypeCode.CaptionHeight = 17
        Me.C1CTypeCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.C1CTypeCode.ColumnCaptionHeight = 17
        Me.C1CTypeCode.ColumnFooterHeight = 17
        Me.C1CTypeCode.ComboStyle = C1.Win.C1List.ComboStyleEnum.DropdownList
        Me.C1CTypeCode.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.C1CTypeCode.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.C1CTypeCode.EditorBackColor = System.Drawing.SystemColors.Window
        Me.C1CTypeCode.EditorFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1CTypeCode.ExtendRightColumn = True
        Me.C1CTypeCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1CTypeCode.Images.Add(CType(resources.GetObject("C1CTypeCode.Images"), System.Drawing.Image))
        Me.C1CTypeCode.ItemHeight = 15
        Me.C1CTypeCode.Location = New System.Drawing.Point(213, 27)
        Me.C1CTypeCode.MatchEntryTimeout = CType(2000, Long)
        Me.C1CTypeCode.MaxDropDownItems = CType(15, Short)
        Me.C1CTypeCode.MaxLength = 32767
        Me.C1CTypeCode.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.C1CTypeCode.Name = "C1CTypeCode"
        Me.C1CTypeCode.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1CTypeCode.Size = New System.Drawing.Size(420, 21)
        Me.C1CTypeCode.TabIndex = 0
        Me.C1CTypeCode.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.C1CTypeCode.PropBag = resources.GetString("C1CTypeCode.PropBag")
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.Color.Silver
        Me.LblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMsg.ForeColor = System.Drawing.Color.Navy
        Me.LblMsg.Location = New System.Drawing.Point(421, 54)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(330, 24)
        Me.LblMsg.TabIndex = 240
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMsg.Visible = False
        '
        'BtnMerge
        '
        Me.BtnMerge.AccessibleDescription = ""
        Me.BtnMerge.AccessibleName = ""
        Me.BtnMerge.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnMerge.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnMerge.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnMerge.Location = New System.Drawing.Point(165, 103)
        Me.BtnMerge.Name = "BtnMerge"
        Me.BtnMerge.Size = New System.Drawing.Size(168, 27)
        Me.BtnMerge.TabIndex = 2
        Me.BtnMerge.Text = "&Change PO Category"
        Me.BtnMerge.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(445, 103)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(168, 27)
        Me.BtnExit.TabIndex = 3
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbHorvRule
        '
        Me.GbHorvRule.BackColor = System.Drawing.Color.Gray
        Me.GbHorvRule.Location = New System.Drawing.Point(0, 86)
        Me.GbHorvRule.Name = "GbHorvRule"
        Me.GbHorvRule.Size = New System.Drawing.Size(778, 2)
        Me.GbHorvRule.TabIndex = 239
        Me.GbHorvRule.TabStop = False
        '
        'TxtToTypeCode
        '
        Me.TxtToTypeCode.BackColor = System.Drawing.Color.White
        Me.TxtToTypeCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtToTypeCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtToTypeCode.Location = New System.Drawing.Point(213, 54)
        Me.TxtToTypeCode.MaxLength = 20
        Me.TxtToTypeCode.Name = "TxtToTypeCode"
        Me.TxtToTypeCode.Size = New System.Drawing.Size(202, 21)
        Me.TxtToTypeCode.TabIndex = 1
        Me.TxtToTypeCode.Tag = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(37, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 18)
        Me.Label1.TabIndex = 238
        Me.Label1.Text = "To PO Type Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'ChgPOType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(775, 142)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.BtnMerge)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbHorvRule)
        Me.Controls.Add(Me.TxtToTypeCode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C1CTypeCode)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChgPOType"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change PO (Purchase Order) Type Code"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CTypeCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents C1CTypeCode As C1.Win.C1List.C1Combo
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents BtnMerge As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GbHorvRule As System.Windows.Forms.GroupBox
    Friend WithEvents TxtToTypeCode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
