<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PayablePartInAdj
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PayablePartInAdj))
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label14 = New System.Windows.Forms.Label()
        Me.C1NTotalCore = New C1.Win.C1Input.C1NumericEdit()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.C1NTotalPart = New C1.Win.C1Input.C1NumericEdit()
        Me.C1NCoreQty = New C1.Win.C1Input.C1NumericEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1NCoreCost = New C1.Win.C1Input.C1NumericEdit()
        Me.C1NQty = New C1.Win.C1Input.C1NumericEdit()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.C1NCost = New C1.Win.C1Input.C1NumericEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPartNo = New System.Windows.Forms.TextBox()
        Me.LblPart = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BtnExit = New System.Windows.Forms.Button()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTotalCore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NTotalPart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCoreQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCoreCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NCost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(588, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(119, 18)
        Me.Label14.TabIndex = 248
        Me.Label14.Text = "Total Core Cost:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NTotalCore
        '
        Me.C1NTotalCore.DataType = GetType(Double)
        Me.C1NTotalCore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NTotalCore.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NTotalCore.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NTotalCore.Location = New System.Drawing.Point(708, 76)
        Me.C1NTotalCore.Name = "C1NTotalCore"
        Me.C1NTotalCore.Size = New System.Drawing.Size(138, 19)
        Me.C1NTotalCore.TabIndex = 242
        Me.C1NTotalCore.Tag = "TOTALCORE"
        Me.C1NTotalCore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(589, 51)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(119, 18)
        Me.Label12.TabIndex = 247
        Me.Label12.Text = "Total Parts Cost:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NTotalPart
        '
        Me.C1NTotalPart.DataType = GetType(Double)
        Me.C1NTotalPart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NTotalPart.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NTotalPart.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NTotalPart.Location = New System.Drawing.Point(709, 51)
        Me.C1NTotalPart.Name = "C1NTotalPart"
        Me.C1NTotalPart.Size = New System.Drawing.Size(138, 19)
        Me.C1NTotalPart.TabIndex = 239
        Me.C1NTotalPart.Tag = "TOTALPART"
        Me.C1NTotalPart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C1NCoreQty
        '
        Me.C1NCoreQty.BackColor = System.Drawing.Color.White
        Me.C1NCoreQty.DataType = GetType(Double)
        Me.C1NCoreQty.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCoreQty.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NCoreQty.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCoreQty.Location = New System.Drawing.Point(127, 76)
        Me.C1NCoreQty.Name = "C1NCoreQty"
        Me.C1NCoreQty.Size = New System.Drawing.Size(131, 19)
        Me.C1NCoreQty.TabIndex = 240
        Me.C1NCoreQty.Tag = Nothing
        Me.C1NCoreQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(273, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 18)
        Me.Label7.TabIndex = 246
        Me.Label7.Text = "Core Cost Per Unit:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(118, 18)
        Me.Label8.TabIndex = 245
        Me.Label8.Text = "Core Quantity:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCoreCost
        '
        Me.C1NCoreCost.DataType = GetType(Double)
        Me.C1NCoreCost.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCoreCost.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NCoreCost.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCoreCost.Location = New System.Drawing.Point(393, 76)
        Me.C1NCoreCost.Name = "C1NCoreCost"
        Me.C1NCoreCost.Size = New System.Drawing.Size(138, 19)
        Me.C1NCoreCost.TabIndex = 241
        Me.C1NCoreCost.Tag = "COST"
        Me.C1NCoreCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C1NQty
        '
        Me.C1NQty.BackColor = System.Drawing.Color.White
        Me.C1NQty.DataType = GetType(Double)
        Me.C1NQty.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NQty.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NQty.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NQty.Location = New System.Drawing.Point(127, 51)
        Me.C1NQty.Name = "C1NQty"
        Me.C1NQty.Size = New System.Drawing.Size(131, 19)
        Me.C1NQty.TabIndex = 237
        Me.C1NQty.Tag = Nothing
        Me.C1NQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(273, 51)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(119, 18)
        Me.Label13.TabIndex = 244
        Me.Label13.Text = "Cost Per Unit:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(118, 18)
        Me.Label10.TabIndex = 243
        Me.Label10.Text = "Part Quantity:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NCost
        '
        Me.C1NCost.DataType = GetType(Double)
        Me.C1NCost.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.C1NCost.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NCost.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NCost.Location = New System.Drawing.Point(393, 51)
        Me.C1NCost.Name = "C1NCost"
        Me.C1NCost.Size = New System.Drawing.Size(138, 19)
        Me.C1NCost.TabIndex = 238
        Me.C1NCost.Tag = "COST"
        Me.C1NCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 18)
        Me.Label2.TabIndex = 250
        Me.Label2.Text = "Part Code:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPartNo
        '
        Me.TxtPartNo.BackColor = System.Drawing.Color.White
        Me.TxtPartNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPartNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPartNo.Location = New System.Drawing.Point(127, 24)
        Me.TxtPartNo.MaxLength = 20
        Me.TxtPartNo.Name = "TxtPartNo"
        Me.TxtPartNo.Size = New System.Drawing.Size(212, 21)
        Me.TxtPartNo.TabIndex = 249
        Me.TxtPartNo.Tag = "PARTNO"
        '
        'LblPart
        '
        Me.LblPart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPart.Location = New System.Drawing.Point(345, 24)
        Me.LblPart.Name = "LblPart"
        Me.LblPart.Size = New System.Drawing.Size(576, 20)
        Me.LblPart.TabIndex = 251
        Me.LblPart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 101)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(937, 2)
        Me.GroupBox2.TabIndex = 434
        Me.GroupBox2.TabStop = False
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(372, 121)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(159, 27)
        Me.BtnExit.TabIndex = 0
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PayablePartInAdj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(933, 162)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtPartNo)
        Me.Controls.Add(Me.LblPart)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.C1NTotalCore)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.C1NTotalPart)
        Me.Controls.Add(Me.C1NCoreQty)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.C1NCoreCost)
        Me.Controls.Add(Me.C1NQty)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.C1NCost)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PayablePartInAdj"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payable Parts Detail"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTotalCore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NTotalPart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCoreQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCoreCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NCost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label14 As Label
    Friend WithEvents C1NTotalCore As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label12 As Label
    Friend WithEvents C1NTotalPart As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NCoreQty As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents C1NCoreCost As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1NQty As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label13 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents C1NCost As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtPartNo As TextBox
    Friend WithEvents LblPart As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents BtnExit As Button
End Class
