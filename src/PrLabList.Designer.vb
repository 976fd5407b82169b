<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrLabList
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub
  Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
  Friend WithEvents BtnPrint As System.Windows.Forms.Button
  Friend WithEvents BtnPreview As System.Windows.Forms.Button
  Friend WithEvents BtnExit As System.Windows.Forms.Button
  Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrLabList))
    Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
    Me.BtnPrint = New System.Windows.Forms.Button()
    Me.BtnPreview = New System.Windows.Forms.Button()
    Me.BtnExit = New System.Windows.Forms.Button()
    Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
    Me.Pdoc = New C1.C1Preview.C1PrintDocument()
    CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'BtnPrint
    '
    Me.BtnPrint.AccessibleDescription = ""
    Me.BtnPrint.AccessibleName = ""
    Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.BtnPrint.Location = New System.Drawing.Point(49, 66)
    Me.BtnPrint.Name = "BtnPrint"
    Me.BtnPrint.Size = New System.Drawing.Size(85, 27)
    Me.BtnPrint.TabIndex = 1
    Me.BtnPrint.Text = "&Print"
    Me.BtnPrint.UseVisualStyleBackColor = False
    '
    'BtnPreview
    '
    Me.BtnPreview.AccessibleDescription = ""
    Me.BtnPreview.AccessibleName = ""
    Me.BtnPreview.BackColor = System.Drawing.SystemColors.ButtonHighlight
    Me.BtnPreview.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
    Me.BtnPreview.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.BtnPreview.Location = New System.Drawing.Point(49, 22)
    Me.BtnPreview.Name = "BtnPreview"
    Me.BtnPreview.Size = New System.Drawing.Size(85, 27)
    Me.BtnPreview.TabIndex = 0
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
    Me.BtnExit.Location = New System.Drawing.Point(49, 110)
    Me.BtnExit.Name = "BtnExit"
    Me.BtnExit.Size = New System.Drawing.Size(85, 27)
    Me.BtnExit.TabIndex = 2
    Me.BtnExit.Text = "E&xit"
    Me.BtnExit.UseVisualStyleBackColor = False
    '
    'C1SLight
    '
    Me.C1SLight.SetAutoResize(Me, True)
    '
    'Pdoc
    '
    '
    'PrLabList
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(185, 149)
    Me.Controls.Add(Me.BtnPrint)
    Me.Controls.Add(Me.BtnPreview)
    Me.Controls.Add(Me.BtnExit)
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "PrLabList"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Print Labour Price List"
    CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents Pdoc As C1.C1Preview.C1PrintDocument
End Class
