<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditOrder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditOrder))
        Me.TxtOrderNum = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtFromDecal = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtToDecal = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.C1DPurchDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.C1NDecNum = New C1.Win.C1Input.C1NumericEdit()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.C1DPurchDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NDecNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtOrderNum
        '
        Me.TxtOrderNum.BackColor = System.Drawing.Color.White
        Me.TxtOrderNum.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtOrderNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtOrderNum.Location = New System.Drawing.Point(185, 27)
        Me.TxtOrderNum.MaxLength = 20
        Me.TxtOrderNum.Name = "TxtOrderNum"
        Me.TxtOrderNum.Size = New System.Drawing.Size(222, 21)
        Me.TxtOrderNum.TabIndex = 0
        Me.TxtOrderNum.Tag = "ORDERNUM"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(19, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 18)
        Me.Label1.TabIndex = 129
        Me.Label1.Text = "Order Number:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(19, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(165, 18)
        Me.Label2.TabIndex = 130
        Me.Label2.Text = "FROM Decal Number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtFromDecal
        '
        Me.TxtFromDecal.BackColor = System.Drawing.Color.White
        Me.TxtFromDecal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFromDecal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFromDecal.Location = New System.Drawing.Point(185, 51)
        Me.TxtFromDecal.MaxLength = 15
        Me.TxtFromDecal.Name = "TxtFromDecal"
        Me.TxtFromDecal.Size = New System.Drawing.Size(176, 21)
        Me.TxtFromDecal.TabIndex = 1
        Me.TxtFromDecal.Tag = "FROMDECAL"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(19, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(165, 18)
        Me.Label3.TabIndex = 132
        Me.Label3.Text = "TO Decal Number:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtToDecal
        '
        Me.TxtToDecal.BackColor = System.Drawing.Color.White
        Me.TxtToDecal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtToDecal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtToDecal.Location = New System.Drawing.Point(185, 78)
        Me.TxtToDecal.MaxLength = 15
        Me.TxtToDecal.Name = "TxtToDecal"
        Me.TxtToDecal.Size = New System.Drawing.Size(176, 21)
        Me.TxtToDecal.TabIndex = 2
        Me.TxtToDecal.Tag = "TODECAL"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label20.Location = New System.Drawing.Point(19, 105)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(165, 18)
        Me.Label20.TabIndex = 192
        Me.Label20.Text = "Order Purchase Date:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DPurchDate
        '
        Me.C1DPurchDate.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.C1DPurchDate.Calendar.DayNameLength = 1
        Me.C1DPurchDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DPurchDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DPurchDate.EmptyAsNull = True
        Me.C1DPurchDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DPurchDate.FormatType = CType(18, C1.Win.C1Input.FormatTypeEnum)
        Me.C1DPurchDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DPurchDate.Location = New System.Drawing.Point(185, 105)
        Me.C1DPurchDate.Name = "C1DPurchDate"
        Me.C1DPurchDate.Size = New System.Drawing.Size(148, 18)
        Me.C1DPurchDate.TabIndex = 3
        Me.C1DPurchDate.Tag = "PURCHDATE"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(49, 131)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(135, 18)
        Me.Label15.TabIndex = 194
        Me.Label15.Text = "Number of Decals:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NDecNum
        '
        Me.C1NDecNum.BackColor = System.Drawing.Color.White
        Me.C1NDecNum.DataType = GetType(Long)
        Me.C1NDecNum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NDecNum.FormatType = CType(10, C1.Win.C1Input.FormatTypeEnum)
        Me.C1NDecNum.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NDecNum.Location = New System.Drawing.Point(185, 131)
        Me.C1NDecNum.Name = "C1NDecNum"
        Me.C1NDecNum.Size = New System.Drawing.Size(119, 19)
        Me.C1NDecNum.TabIndex = 4
        Me.C1NDecNum.Tag = "DECNUM"
        Me.C1NDecNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(106, 173)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 28)
        Me.BtnSave.TabIndex = 5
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
        Me.BtnCancel.Location = New System.Drawing.Point(282, 173)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(90, 28)
        Me.BtnCancel.TabIndex = 6
        Me.BtnCancel.Text = "&Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 165)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(472, 2)
        Me.GroupBox1.TabIndex = 197
        Me.GroupBox1.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'EditOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 211)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.C1NDecNum)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.C1DPurchDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtToDecal)
        Me.Controls.Add(Me.TxtOrderNum)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtFromDecal)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditOrder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MVI Decal Purchase"
        CType(Me.C1DPurchDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NDecNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtOrderNum As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtFromDecal As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtToDecal As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents C1DPurchDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents C1NDecNum As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
End Class
