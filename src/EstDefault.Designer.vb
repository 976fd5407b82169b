<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EstDefault
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox

    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents C1NEstNum As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents TxtLegalEst As System.Windows.Forms.TextBox
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
    Friend WithEvents ChkEstHorizontal As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPrintNameOnEstimate As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EstDefault))
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TxtLegalEst = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.C1NEstNum = New C1.Win.C1Input.C1NumericEdit()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        Me.ChkEstHorizontal = New System.Windows.Forms.CheckBox()
        Me.ChkPrintNameOnEstimate = New System.Windows.Forms.CheckBox()
        CType(Me.C1NEstNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Gray
        Me.GroupBox4.Location = New System.Drawing.Point(0, 309)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(842, 2)
        Me.GroupBox4.TabIndex = 189
        Me.GroupBox4.TabStop = False
        '
        'TxtLegalEst
        '
        Me.TxtLegalEst.BackColor = System.Drawing.Color.White
        Me.TxtLegalEst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLegalEst.Location = New System.Drawing.Point(162, 46)
        Me.TxtLegalEst.MaxLength = 1700
        Me.TxtLegalEst.Multiline = True
        Me.TxtLegalEst.Name = "TxtLegalEst"
        Me.TxtLegalEst.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtLegalEst.Size = New System.Drawing.Size(672, 186)
        Me.TxtLegalEst.TabIndex = 1
        Me.TxtLegalEst.Tag = "LEGALEST"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(10, 78)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(151, 18)
        Me.Label20.TabIndex = 186
        Me.Label20.Text = "Estimate Legal Text:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(151, 18)
        Me.Label12.TabIndex = 170
        Me.Label12.Text = "Next Estimate Number:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NEstNum
        '
        Me.C1NEstNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1NEstNum.FormatType = CType(3, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NEstNum.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NEstNum.Location = New System.Drawing.Point(162, 22)
        Me.C1NEstNum.Name = "C1NEstNum"
        Me.C1NEstNum.Size = New System.Drawing.Size(138, 19)
        Me.C1NEstNum.TabIndex = 0
        Me.C1NEstNum.Tag = "ESTNUM"
        Me.C1NEstNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NEstNum.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(308, 317)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 28)
        Me.BtnSave.TabIndex = 4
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
        Me.BtnCancel.Location = New System.Drawing.Point(444, 317)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 28)
        Me.BtnCancel.TabIndex = 5
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'ChkEstHorizontal
        '
        Me.ChkEstHorizontal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkEstHorizontal.Location = New System.Drawing.Point(162, 248)
        Me.ChkEstHorizontal.Name = "ChkEstHorizontal"
        Me.ChkEstHorizontal.Size = New System.Drawing.Size(334, 19)
        Me.ChkEstHorizontal.TabIndex = 2
        Me.ChkEstHorizontal.Tag = "CHKESTHORIZONTAL"
        Me.ChkEstHorizontal.Text = "Print Horizontal lines on Estimates Printout"
        '
        'ChkPrintNameOnEstimate
        '
        Me.ChkPrintNameOnEstimate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkPrintNameOnEstimate.Location = New System.Drawing.Point(162, 273)
        Me.ChkPrintNameOnEstimate.Name = "ChkPrintNameOnEstimate"
        Me.ChkPrintNameOnEstimate.Size = New System.Drawing.Size(334, 19)
        Me.ChkPrintNameOnEstimate.TabIndex = 3
        Me.ChkPrintNameOnEstimate.Tag = "PRINTNAMEONESITMATE"
        Me.ChkPrintNameOnEstimate.Text = "Print Your Company Name on Estimate"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'EstDefault
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(840, 357)
        Me.Controls.Add(Me.ChkPrintNameOnEstimate)
        Me.Controls.Add(Me.ChkEstHorizontal)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.TxtLegalEst)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.C1NEstNum)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EstDefault"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Estimates Default"
        CType(Me.C1NEstNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
