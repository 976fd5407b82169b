<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChpPartsPrice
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChpPartsPrice))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnProceed = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.C1NPMarkup3 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.C1NPMarkup2 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1NPMarkup1 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.C1NPMarkup = New C1.Win.C1Input.C1NumericEdit()
        Me.ChkCurrent = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblCatCode = New System.Windows.Forms.Label()
        Me.TxtCatCode = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPMarkup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPMarkup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPMarkup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NPMarkup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(580, 271)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 7
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnProceed
        '
        Me.BtnProceed.AccessibleDescription = ""
        Me.BtnProceed.AccessibleName = ""
        Me.BtnProceed.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnProceed.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnProceed.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnProceed.Location = New System.Drawing.Point(369, 271)
        Me.BtnProceed.Name = "BtnProceed"
        Me.BtnProceed.Size = New System.Drawing.Size(85, 27)
        Me.BtnProceed.TabIndex = 6
        Me.BtnProceed.Text = "&Proceed"
        Me.BtnProceed.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 263)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(997, 2)
        Me.GroupBox2.TabIndex = 231
        Me.GroupBox2.TabStop = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Silver
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(441, 196)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(352, 23)
        Me.Label5.TabIndex = 230
        Me.Label5.Text = "Change: Inventory Item COST Plus (% of Cost)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 227)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(255, 19)
        Me.Label4.TabIndex = 229
        Me.Label4.Text = "Change PRICE 3 by % of Cost:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPMarkup3
        '
        Me.C1NPMarkup3.BackColor = System.Drawing.Color.White
        Me.C1NPMarkup3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPMarkup3.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NPMarkup3.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPMarkup3.Location = New System.Drawing.Point(262, 227)
        Me.C1NPMarkup3.Name = "C1NPMarkup3"
        Me.C1NPMarkup3.Size = New System.Drawing.Size(157, 19)
        Me.C1NPMarkup3.TabIndex = 5
        Me.C1NPMarkup3.Tag = "PMARKUP3"
        Me.C1NPMarkup3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 200)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(255, 19)
        Me.Label2.TabIndex = 228
        Me.Label2.Text = "Change PRICE 2 by % of Cost:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPMarkup2
        '
        Me.C1NPMarkup2.BackColor = System.Drawing.Color.White
        Me.C1NPMarkup2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPMarkup2.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NPMarkup2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPMarkup2.Location = New System.Drawing.Point(262, 200)
        Me.C1NPMarkup2.Name = "C1NPMarkup2"
        Me.C1NPMarkup2.Size = New System.Drawing.Size(157, 19)
        Me.C1NPMarkup2.TabIndex = 4
        Me.C1NPMarkup2.Tag = "PMARKUP2"
        Me.C1NPMarkup2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 173)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(255, 19)
        Me.Label1.TabIndex = 227
        Me.Label1.Text = "Change PRICE 1 by % of Cost:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPMarkup1
        '
        Me.C1NPMarkup1.BackColor = System.Drawing.Color.White
        Me.C1NPMarkup1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPMarkup1.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NPMarkup1.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPMarkup1.Location = New System.Drawing.Point(262, 173)
        Me.C1NPMarkup1.Name = "C1NPMarkup1"
        Me.C1NPMarkup1.Size = New System.Drawing.Size(157, 19)
        Me.C1NPMarkup1.TabIndex = 3
        Me.C1NPMarkup1.Tag = "PMARKUP1"
        Me.C1NPMarkup1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(5, 135)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(255, 19)
        Me.Label12.TabIndex = 226
        Me.Label12.Text = "Change Fleet Price by % of Cost:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NPMarkup
        '
        Me.C1NPMarkup.BackColor = System.Drawing.Color.White
        Me.C1NPMarkup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NPMarkup.FormatType = C1.Win.C1Input.FormatTypeEnum.Percent
        Me.C1NPMarkup.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NPMarkup.Location = New System.Drawing.Point(262, 135)
        Me.C1NPMarkup.Name = "C1NPMarkup"
        Me.C1NPMarkup.Size = New System.Drawing.Size(157, 19)
        Me.C1NPMarkup.TabIndex = 2
        Me.C1NPMarkup.Tag = "PMARKUP"
        Me.C1NPMarkup.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkCurrent
        '
        Me.ChkCurrent.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkCurrent.Location = New System.Drawing.Point(262, 48)
        Me.ChkCurrent.Name = "ChkCurrent"
        Me.ChkCurrent.Size = New System.Drawing.Size(189, 19)
        Me.ChkCurrent.TabIndex = 0
        Me.ChkCurrent.Tag = "CURRENT"
        Me.ChkCurrent.Text = "Change Current Items only"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Silver
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(441, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(352, 49)
        Me.Label3.TabIndex = 233
        Me.Label3.Text = "Please Backup your data file. Changes done here may not be reversible. "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblCatCode
        '
        Me.LblCatCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCatCode.Location = New System.Drawing.Point(500, 82)
        Me.LblCatCode.Name = "LblCatCode"
        Me.LblCatCode.Size = New System.Drawing.Size(490, 20)
        Me.LblCatCode.TabIndex = 236
        '
        'TxtCatCode
        '
        Me.TxtCatCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtCatCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCatCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCatCode.Location = New System.Drawing.Point(262, 82)
        Me.TxtCatCode.MaxLength = 20
        Me.TxtCatCode.Name = "TxtCatCode"
        Me.TxtCatCode.Size = New System.Drawing.Size(232, 21)
        Me.TxtCatCode.TabIndex = 1
        Me.TxtCatCode.Tag = "CATCODE"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(131, 82)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(130, 18)
        Me.Label23.TabIndex = 235
        Me.Label23.Text = "Part Category Code:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'ChpPartsPrice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 307)
        Me.Controls.Add(Me.LblCatCode)
        Me.Controls.Add(Me.TxtCatCode)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ChkCurrent)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnProceed)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.C1NPMarkup3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C1NPMarkup2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.C1NPMarkup1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.C1NPMarkup)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "ChpPartsPrice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Parts Inventory Item Selling Price By Parts Category"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPMarkup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPMarkup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPMarkup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NPMarkup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents BtnExit As Button
    Friend WithEvents BtnProceed As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents C1NPMarkup3 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label2 As Label
    Friend WithEvents C1NPMarkup2 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label1 As Label
    Friend WithEvents C1NPMarkup1 As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label12 As Label
    Friend WithEvents C1NPMarkup As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ChkCurrent As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents LblCatCode As Label
    Friend WithEvents TxtCatCode As TextBox
    Friend WithEvents Label23 As Label
End Class
