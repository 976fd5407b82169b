<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustBDebt
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1DAsOfBD As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents ChkBadDebt As System.Windows.Forms.CheckBox
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents ChkRemove As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustBDebt))
        Me.ChkRemove = New System.Windows.Forms.CheckBox()
        Me.ChkBadDebt = New System.Windows.Forms.CheckBox()
        Me.LblName = New System.Windows.Forms.Label()
        Me.C1DAsOfBD = New C1.Win.C1Input.C1DateEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.C1DAsOfBD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChkRemove
        '
        Me.ChkRemove.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkRemove.Location = New System.Drawing.Point(208, 74)
        Me.ChkRemove.Name = "ChkRemove"
        Me.ChkRemove.Size = New System.Drawing.Size(224, 21)
        Me.ChkRemove.TabIndex = 1
        Me.ChkRemove.Text = "Remove Invoices as Bad Debt"
        '
        'ChkBadDebt
        '
        Me.ChkBadDebt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkBadDebt.Location = New System.Drawing.Point(208, 43)
        Me.ChkBadDebt.Name = "ChkBadDebt"
        Me.ChkBadDebt.Size = New System.Drawing.Size(224, 21)
        Me.ChkBadDebt.TabIndex = 0
        Me.ChkBadDebt.Text = "Mark Invoices as Bad Debt"
        '
        'LblName
        '
        Me.LblName.BackColor = System.Drawing.Color.Silver
        Me.LblName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblName.ForeColor = System.Drawing.Color.Navy
        Me.LblName.Location = New System.Drawing.Point(12, 9)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(512, 24)
        Me.LblName.TabIndex = 171
        Me.LblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'C1DAsOfBD
        '
        Me.C1DAsOfBD.BackColor = System.Drawing.Color.White
        Me.C1DAsOfBD.Calendar.DayNameLength = 1
        Me.C1DAsOfBD.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DAsOfBD.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DAsOfBD.EmptyAsNull = True
        Me.C1DAsOfBD.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DAsOfBD.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.C1DAsOfBD.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DAsOfBD.Location = New System.Drawing.Point(208, 117)
        Me.C1DAsOfBD.Name = "C1DAsOfBD"
        Me.C1DAsOfBD.Size = New System.Drawing.Size(141, 19)
        Me.C1DAsOfBD.TabIndex = 2
        Me.C1DAsOfBD.Tag = "ASOFBD"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(89, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 18)
        Me.Label3.TabIndex = 170
        Me.Label3.Text = "Bad Debt Date:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnSave
        '
        Me.BtnSave.AccessibleDescription = ""
        Me.BtnSave.AccessibleName = ""
        Me.BtnSave.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSave.Location = New System.Drawing.Point(118, 163)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(120, 27)
        Me.BtnSave.TabIndex = 3
        Me.BtnSave.Text = "&Mark Bad Debt"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleDescription = ""
        Me.BtnCancel.AccessibleName = ""
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnCancel.Location = New System.Drawing.Point(302, 163)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(120, 27)
        Me.BtnCancel.TabIndex = 4
        Me.BtnCancel.Text = "E&xit"
        Me.BtnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 155)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(538, 2)
        Me.GroupBox1.TabIndex = 135
        Me.GroupBox1.TabStop = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'CustBDebt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(536, 202)
        Me.Controls.Add(Me.ChkRemove)
        Me.Controls.Add(Me.ChkBadDebt)
        Me.Controls.Add(Me.C1DAsOfBD)
        Me.Controls.Add(Me.LblName)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnSave)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CustBDebt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add/Remove Customer Invoices as Bad Debt"
        CType(Me.C1DAsOfBD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
