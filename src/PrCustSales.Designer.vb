<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrCustSales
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrCustSales))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Pdoc = New C1.C1Preview.C1PrintDocument
        Me.BtnPrint = New System.Windows.Forms.Button
        Me.TxtCust_Code = New System.Windows.Forms.TextBox
        Me.BblCode = New System.Windows.Forms.Label
        Me.LblCustName = New System.Windows.Forms.Label
        Me.BtnPreview = New System.Windows.Forms.Button
        Me.BtnExit = New System.Windows.Forms.Button
        Me.BbLine = New System.Windows.Forms.GroupBox
        Me.TxtUnitNo = New System.Windows.Forms.TextBox
        Me.LblUnit = New System.Windows.Forms.Label
        Me.LblMsg = New System.Windows.Forms.Label
        Me.ChkBadDebt = New System.Windows.Forms.CheckBox
        Me.ChkPageBreak = New System.Windows.Forms.CheckBox
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pdoc
        '
        Me.Pdoc.DocumentInfo.Creator = "C1Reports Engine version 2.6.20101.54005"
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(369, 138)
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
        Me.TxtCust_Code.Location = New System.Drawing.Point(200, 74)
        Me.TxtCust_Code.MaxLength = 20
        Me.TxtCust_Code.Name = "TxtCust_Code"
        Me.TxtCust_Code.Size = New System.Drawing.Size(224, 21)
        Me.TxtCust_Code.TabIndex = 2
        Me.TxtCust_Code.Tag = ""
        '
        'BblCode
        '
        Me.BblCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BblCode.Location = New System.Drawing.Point(75, 74)
        Me.BblCode.Name = "BblCode"
        Me.BblCode.Size = New System.Drawing.Size(123, 18)
        Me.BblCode.TabIndex = 225
        Me.BblCode.Text = "Customer Code:"
        Me.BblCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCustName
        '
        Me.LblCustName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCustName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCustName.Location = New System.Drawing.Point(432, 74)
        Me.LblCustName.Name = "LblCustName"
        Me.LblCustName.Size = New System.Drawing.Size(416, 20)
        Me.LblCustName.TabIndex = 224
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
        Me.BtnPreview.Location = New System.Drawing.Point(169, 138)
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
        Me.BtnExit.Location = New System.Drawing.Point(577, 138)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 6
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BbLine
        '
        Me.BbLine.BackColor = System.Drawing.Color.Gray
        Me.BbLine.Location = New System.Drawing.Point(0, 130)
        Me.BbLine.Name = "BbLine"
        Me.BbLine.Size = New System.Drawing.Size(862, 2)
        Me.BbLine.TabIndex = 223
        Me.BbLine.TabStop = False
        '
        'TxtUnitNo
        '
        Me.TxtUnitNo.BackColor = System.Drawing.Color.White
        Me.TxtUnitNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUnitNo.Enabled = False
        Me.TxtUnitNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUnitNo.Location = New System.Drawing.Point(200, 101)
        Me.TxtUnitNo.MaxLength = 15
        Me.TxtUnitNo.Name = "TxtUnitNo"
        Me.TxtUnitNo.Size = New System.Drawing.Size(150, 21)
        Me.TxtUnitNo.TabIndex = 3
        Me.TxtUnitNo.Tag = "UNITNO"
        '
        'LblUnit
        '
        Me.LblUnit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblUnit.Location = New System.Drawing.Point(32, 101)
        Me.LblUnit.Name = "LblUnit"
        Me.LblUnit.Size = New System.Drawing.Size(166, 18)
        Me.LblUnit.TabIndex = 227
        Me.LblUnit.Text = "UNIT Number:"
        Me.LblUnit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.Color.Silver
        Me.LblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMsg.ForeColor = System.Drawing.Color.Navy
        Me.LblMsg.Location = New System.Drawing.Point(432, 101)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(280, 22)
        Me.LblMsg.TabIndex = 228
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblMsg.Visible = False
        '
        'ChkBadDebt
        '
        Me.ChkBadDebt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkBadDebt.Location = New System.Drawing.Point(200, 12)
        Me.ChkBadDebt.Name = "ChkBadDebt"
        Me.ChkBadDebt.Size = New System.Drawing.Size(310, 24)
        Me.ChkBadDebt.TabIndex = 0
        Me.ChkBadDebt.Text = "Include Invoices Marked as Bad Debt"
        '
        'ChkPageBreak
        '
        Me.ChkPageBreak.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkPageBreak.Location = New System.Drawing.Point(200, 44)
        Me.ChkPageBreak.Name = "ChkPageBreak"
        Me.ChkPageBreak.Size = New System.Drawing.Size(479, 24)
        Me.ChkPageBreak.TabIndex = 1
        Me.ChkPageBreak.Text = "Insert Blank Lines after each customer list"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PrCustSales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(862, 174)
        Me.Controls.Add(Me.ChkPageBreak)
        Me.Controls.Add(Me.ChkBadDebt)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.TxtUnitNo)
        Me.Controls.Add(Me.LblUnit)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.TxtCust_Code)
        Me.Controls.Add(Me.BblCode)
        Me.Controls.Add(Me.LblCustName)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BbLine)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrCustSales"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Outstanding Invoices by Customer"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Pdoc As C1.C1Preview.C1PrintDocument
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents TxtCust_Code As System.Windows.Forms.TextBox
    Friend WithEvents BblCode As System.Windows.Forms.Label
    Friend WithEvents LblCustName As System.Windows.Forms.Label
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BbLine As System.Windows.Forms.GroupBox
    Friend WithEvents TxtUnitNo As System.Windows.Forms.TextBox
    Friend WithEvents LblUnit As System.Windows.Forms.Label
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents ChkBadDebt As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPageBreak As System.Windows.Forms.CheckBox
End Class
