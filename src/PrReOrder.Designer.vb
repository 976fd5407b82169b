<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrReOrder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrReOrder))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GbLine = New System.Windows.Forms.GroupBox()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Pdoc = New C1.C1Preview.C1PrintDocument()
        Me.LblVendor1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtVendor1 = New System.Windows.Forms.TextBox()
        Me.LblVendor2 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtVendor2 = New System.Windows.Forms.TextBox()
        Me.LblVendor3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtVendor3 = New System.Windows.Forms.TextBox()
        Me.LblVendor4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtVendor4 = New System.Windows.Forms.TextBox()
        Me.LblVendor5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtVendor5 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.BtnPrint.Location = New System.Drawing.Point(339, 214)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(80, 27)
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
        Me.LblMsg.Location = New System.Drawing.Point(393, 30)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(280, 22)
        Me.LblMsg.TabIndex = 247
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
        Me.BtnPreview.Location = New System.Drawing.Point(137, 214)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Size = New System.Drawing.Size(80, 27)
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
        Me.BtnExit.Location = New System.Drawing.Point(567, 214)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(80, 27)
        Me.BtnExit.TabIndex = 7
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GbLine
        '
        Me.GbLine.BackColor = System.Drawing.Color.Gray
        Me.GbLine.Location = New System.Drawing.Point(0, 206)
        Me.GbLine.Name = "GbLine"
        Me.GbLine.Size = New System.Drawing.Size(780, 2)
        Me.GbLine.TabIndex = 243
        Me.GbLine.TabStop = False
        '
        'LblVendor1
        '
        Me.LblVendor1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblVendor1.Location = New System.Drawing.Point(347, 71)
        Me.LblVendor1.Name = "LblVendor1"
        Me.LblVendor1.Size = New System.Drawing.Size(424, 19)
        Me.LblVendor1.TabIndex = 250
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(24, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 18)
        Me.Label3.TabIndex = 249
        Me.Label3.Text = "Vendor Code 1:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVendor1
        '
        Me.TxtVendor1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVendor1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtVendor1.Location = New System.Drawing.Point(137, 71)
        Me.TxtVendor1.MaxLength = 20
        Me.TxtVendor1.Name = "TxtVendor1"
        Me.TxtVendor1.Size = New System.Drawing.Size(206, 20)
        Me.TxtVendor1.TabIndex = 0
        Me.TxtVendor1.Tag = ""
        '
        'LblVendor2
        '
        Me.LblVendor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblVendor2.Location = New System.Drawing.Point(347, 97)
        Me.LblVendor2.Name = "LblVendor2"
        Me.LblVendor2.Size = New System.Drawing.Size(424, 19)
        Me.LblVendor2.TabIndex = 253
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(24, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 18)
        Me.Label2.TabIndex = 252
        Me.Label2.Text = "Vendor Code 2:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVendor2
        '
        Me.TxtVendor2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVendor2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtVendor2.Location = New System.Drawing.Point(137, 97)
        Me.TxtVendor2.MaxLength = 20
        Me.TxtVendor2.Name = "TxtVendor2"
        Me.TxtVendor2.Size = New System.Drawing.Size(206, 20)
        Me.TxtVendor2.TabIndex = 1
        Me.TxtVendor2.Tag = ""
        '
        'LblVendor3
        '
        Me.LblVendor3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblVendor3.Location = New System.Drawing.Point(347, 123)
        Me.LblVendor3.Name = "LblVendor3"
        Me.LblVendor3.Size = New System.Drawing.Size(424, 19)
        Me.LblVendor3.TabIndex = 256
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(24, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 18)
        Me.Label5.TabIndex = 255
        Me.Label5.Text = "Vendor Code 3:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVendor3
        '
        Me.TxtVendor3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVendor3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtVendor3.Location = New System.Drawing.Point(137, 123)
        Me.TxtVendor3.MaxLength = 20
        Me.TxtVendor3.Name = "TxtVendor3"
        Me.TxtVendor3.Size = New System.Drawing.Size(206, 20)
        Me.TxtVendor3.TabIndex = 2
        Me.TxtVendor3.Tag = ""
        '
        'LblVendor4
        '
        Me.LblVendor4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblVendor4.Location = New System.Drawing.Point(347, 149)
        Me.LblVendor4.Name = "LblVendor4"
        Me.LblVendor4.Size = New System.Drawing.Size(424, 19)
        Me.LblVendor4.TabIndex = 259
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(24, 149)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 18)
        Me.Label7.TabIndex = 258
        Me.Label7.Text = "Vendor Code 4:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVendor4
        '
        Me.TxtVendor4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVendor4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtVendor4.Location = New System.Drawing.Point(137, 149)
        Me.TxtVendor4.MaxLength = 20
        Me.TxtVendor4.Name = "TxtVendor4"
        Me.TxtVendor4.Size = New System.Drawing.Size(206, 20)
        Me.TxtVendor4.TabIndex = 3
        Me.TxtVendor4.Tag = ""
        '
        'LblVendor5
        '
        Me.LblVendor5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblVendor5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblVendor5.Location = New System.Drawing.Point(347, 175)
        Me.LblVendor5.Name = "LblVendor5"
        Me.LblVendor5.Size = New System.Drawing.Size(424, 19)
        Me.LblVendor5.TabIndex = 262
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(24, 175)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 18)
        Me.Label9.TabIndex = 261
        Me.Label9.Text = "Vendor Code 5:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtVendor5
        '
        Me.TxtVendor5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtVendor5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtVendor5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtVendor5.Location = New System.Drawing.Point(137, 175)
        Me.TxtVendor5.MaxLength = 20
        Me.TxtVendor5.Name = "TxtVendor5"
        Me.TxtVendor5.Size = New System.Drawing.Size(206, 20)
        Me.TxtVendor5.TabIndex = 4
        Me.TxtVendor5.Tag = ""
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(63, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 43)
        Me.Label1.TabIndex = 263
        Me.Label1.Text = "Select last 5 Vendors Parts ordered from. Leave blank for a complete re-order list."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Visible = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PrReOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(778, 252)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblVendor5)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtVendor5)
        Me.Controls.Add(Me.LblVendor4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtVendor4)
        Me.Controls.Add(Me.LblVendor3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtVendor3)
        Me.Controls.Add(Me.LblVendor2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtVendor2)
        Me.Controls.Add(Me.LblVendor1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtVendor1)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GbLine)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrReOrder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Parts Re-Order List"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Pdoc As C1.C1Preview.C1PrintDocument
    Friend WithEvents LblVendor1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtVendor1 As System.Windows.Forms.TextBox
    Friend WithEvents LblVendor2 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtVendor2 As System.Windows.Forms.TextBox
    Friend WithEvents LblVendor3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtVendor3 As System.Windows.Forms.TextBox
    Friend WithEvents LblVendor4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtVendor4 As System.Windows.Forms.TextBox
    Friend WithEvents LblVendor5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtVendor5 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GbLine As System.Windows.Forms.GroupBox
End Class
