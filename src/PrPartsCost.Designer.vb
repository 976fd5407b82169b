<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrPartsCost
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrPartsCost))
        Me.ChkActive = New System.Windows.Forms.CheckBox()
        Me.ChkFact = New System.Windows.Forms.CheckBox()
        Me.ChkPartCode = New System.Windows.Forms.CheckBox()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GbLine = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Pdoc = New C1.C1Preview.C1PrintDocument()
        Me.ChkPrice = New System.Windows.Forms.CheckBox()
        Me.ChkZero = New System.Windows.Forms.CheckBox()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkActive
        '
        Me.ChkActive.Checked = True
        Me.ChkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkActive.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkActive.Location = New System.Drawing.Point(39, 83)
        Me.ChkActive.Name = "ChkActive"
        Me.ChkActive.Size = New System.Drawing.Size(221, 20)
        Me.ChkActive.TabIndex = 2
        Me.ChkActive.Text = "Current Items Only"
        '
        'ChkFact
        '
        Me.ChkFact.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkFact.Location = New System.Drawing.Point(39, 36)
        Me.ChkFact.Name = "ChkFact"
        Me.ChkFact.Size = New System.Drawing.Size(221, 20)
        Me.ChkFact.TabIndex = 1
        Me.ChkFact.Text = "Sort by Manufacturer Part #"
        '
        'ChkPartCode
        '
        Me.ChkPartCode.Checked = True
        Me.ChkPartCode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPartCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkPartCode.Location = New System.Drawing.Point(39, 12)
        Me.ChkPartCode.Name = "ChkPartCode"
        Me.ChkPartCode.Size = New System.Drawing.Size(221, 20)
        Me.ChkPartCode.TabIndex = 0
        Me.ChkPartCode.Text = "Sort by Part Code"
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(271, 121)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(85, 27)
        Me.BtnPrint.TabIndex = 6
        Me.BtnPrint.Text = "&Print"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.Color.Silver
        Me.LblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMsg.ForeColor = System.Drawing.Color.Navy
        Me.LblMsg.Location = New System.Drawing.Point(369, 70)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(208, 40)
        Me.LblMsg.TabIndex = 261
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMsg.Visible = False
        '
        'BtnPreview
        '
        Me.BtnPreview.AccessibleDescription = ""
        Me.BtnPreview.AccessibleName = ""
        Me.BtnPreview.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPreview.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPreview.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPreview.Location = New System.Drawing.Point(95, 121)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Size = New System.Drawing.Size(85, 27)
        Me.BtnPreview.TabIndex = 5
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
        Me.BtnExit.Location = New System.Drawing.Point(440, 121)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 7
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbLine
        '
        Me.GbLine.BackColor = System.Drawing.Color.Gray
        Me.GbLine.Location = New System.Drawing.Point(-1, 113)
        Me.GbLine.Name = "GbLine"
        Me.GbLine.Size = New System.Drawing.Size(632, 2)
        Me.GbLine.TabIndex = 260
        Me.GbLine.TabStop = False
        '
        'ChkPrice
        '
        Me.ChkPrice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkPrice.Location = New System.Drawing.Point(369, 12)
        Me.ChkPrice.Name = "ChkPrice"
        Me.ChkPrice.Size = New System.Drawing.Size(221, 20)
        Me.ChkPrice.TabIndex = 3
        Me.ChkPrice.Text = "Include Selling Price "
        '
        'ChkZero
        '
        Me.ChkZero.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkZero.Location = New System.Drawing.Point(369, 40)
        Me.ChkZero.Name = "ChkZero"
        Me.ChkZero.Size = New System.Drawing.Size(221, 20)
        Me.ChkZero.TabIndex = 4
        Me.ChkZero.Text = "Print 0 Quantity in Inventory Items"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PrPartsCost
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(629, 159)
        Me.Controls.Add(Me.ChkZero)
        Me.Controls.Add(Me.ChkPrice)
        Me.Controls.Add(Me.ChkActive)
        Me.Controls.Add(Me.ChkFact)
        Me.Controls.Add(Me.ChkPartCode)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.LblMsg)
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
        Me.Name = "PrPartsCost"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Parts Inventory Cost List"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ChkActive As CheckBox
    Friend WithEvents ChkFact As CheckBox
    Friend WithEvents ChkPartCode As CheckBox
    Friend WithEvents BtnPrint As Button
    Friend WithEvents LblMsg As Label
    Friend WithEvents BtnPreview As Button
    Friend WithEvents BtnExit As Button
    Friend WithEvents GbLine As GroupBox
    Friend WithEvents ToolTip As ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Pdoc As C1.C1Preview.C1PrintDocument
    Friend WithEvents ChkPrice As CheckBox
    Friend WithEvents ChkZero As CheckBox
End Class
