Partial Class DispBal
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents BtnExit As System.Windows.Forms.Button
  Friend WithEvents LblCust As System.Windows.Forms.Label
  Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
  Friend WithEvents C1NOutstand As C1.Win.C1Input.C1NumericEdit
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Private components As System.ComponentModel.IContainer
  Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
  Friend WithEvents C1NIncBadDebt As C1.Win.C1Input.C1NumericEdit

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DispBal))
    Me.Label1 = New System.Windows.Forms.Label
    Me.C1NIncBadDebt = New C1.Win.C1Input.C1NumericEdit
    Me.Label3 = New System.Windows.Forms.Label
    Me.C1NOutstand = New C1.Win.C1Input.C1NumericEdit
    Me.BtnExit = New System.Windows.Forms.Button
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.LblCust = New System.Windows.Forms.Label
    Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
    Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
    CType(Me.C1NIncBadDebt, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1NOutstand, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(30, 72)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(167, 18)
    Me.Label1.TabIndex = 141
    Me.Label1.Text = "Total  Bad Debt:"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'C1NIncBadDebt
    '
    CType(Me.C1NIncBadDebt, C1.Win.C1Input.C1TextBox).BackColor = System.Drawing.Color.White
    Me.C1NIncBadDebt.DataType = GetType(Double)
    Me.C1NIncBadDebt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.C1NIncBadDebt.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
    Me.C1NIncBadDebt.ImagePadding = New System.Windows.Forms.Padding(0)
    Me.C1NIncBadDebt.Location = New System.Drawing.Point(198, 72)
    Me.C1NIncBadDebt.Name = "C1NIncBadDebt"
    CType(Me.C1NIncBadDebt, C1.Win.C1Input.C1DropDownControl).ReadOnly = True
    Me.C1NIncBadDebt.Size = New System.Drawing.Size(192, 19)
    Me.C1NIncBadDebt.TabIndex = 140
    CType(Me.C1NIncBadDebt, C1.Win.C1Input.C1TextBox).Tag = Nothing
    CType(Me.C1NIncBadDebt, System.Windows.Forms.TextBox).TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label3
    '
    Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(30, 40)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(167, 18)
    Me.Label3.TabIndex = 139
    Me.Label3.Text = "Total Outstanding Balance:"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'C1NOutstand
    '
    CType(Me.C1NOutstand, C1.Win.C1Input.C1TextBox).BackColor = System.Drawing.Color.White
    Me.C1NOutstand.DataType = GetType(Double)
    Me.C1NOutstand.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.C1NOutstand.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
    Me.C1NOutstand.ImagePadding = New System.Windows.Forms.Padding(0)
    Me.C1NOutstand.Location = New System.Drawing.Point(198, 40)
    Me.C1NOutstand.Name = "C1NOutstand"
    CType(Me.C1NOutstand, C1.Win.C1Input.C1DropDownControl).ReadOnly = True
    Me.C1NOutstand.Size = New System.Drawing.Size(192, 19)
    Me.C1NOutstand.TabIndex = 2
    CType(Me.C1NOutstand, C1.Win.C1Input.C1TextBox).Tag = Nothing
    CType(Me.C1NOutstand, System.Windows.Forms.TextBox).TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'BtnExit
    '
    Me.BtnExit.AccessibleDescription = ""
    Me.BtnExit.AccessibleName = ""
    Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.BtnExit.Location = New System.Drawing.Point(183, 112)
    Me.BtnExit.Name = "BtnExit"
    Me.BtnExit.Size = New System.Drawing.Size(85, 27)
    Me.BtnExit.TabIndex = 0
    Me.BtnExit.Text = "E&xit"
    Me.BtnExit.UseVisualStyleBackColor = False
    '
    'GroupBox1
    '
    Me.GroupBox1.BackColor = System.Drawing.Color.Gray
    Me.GroupBox1.Location = New System.Drawing.Point(0, 104)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(440, 2)
    Me.GroupBox1.TabIndex = 135
    Me.GroupBox1.TabStop = False
    '
    'LblCust
    '
    Me.LblCust.BackColor = System.Drawing.Color.Silver
    Me.LblCust.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.LblCust.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LblCust.ForeColor = System.Drawing.Color.Navy
    Me.LblCust.Location = New System.Drawing.Point(26, 9)
    Me.LblCust.Name = "LblCust"
    Me.LblCust.Size = New System.Drawing.Size(408, 19)
    Me.LblCust.TabIndex = 126
    Me.LblCust.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'C1SLight
    '
    Me.C1SLight.SetAutoResize(Me, True)
    '
    'DispBal
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Gainsboro
    Me.ClientSize = New System.Drawing.Size(438, 146)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.C1NIncBadDebt)
    Me.Controls.Add(Me.BtnExit)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.LblCust)
    Me.Controls.Add(Me.C1NOutstand)
    Me.Controls.Add(Me.GroupBox1)
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "DispBal"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Customer Oustanding Balance"
    CType(Me.C1NIncBadDebt, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1NOutstand, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
