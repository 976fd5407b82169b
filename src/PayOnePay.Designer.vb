<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PayOnePay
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

    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PayOnePay))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.C1NAmount = New C1.Win.C1Input.C1NumericEdit()
        Me.C1DPayDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.C1DCheqDate = New C1.Win.C1Input.C1DateEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbPayType = New System.Windows.Forms.ComboBox()
        Me.TxtCheqNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnPost = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DPayDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1DCheqDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 145)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(930, 2)
        Me.GroupBox1.TabIndex = 102
        Me.GroupBox1.TabStop = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(44, 119)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(124, 19)
        Me.Label7.TabIndex = 91
        Me.Label7.Text = "Notes:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNotes
        '
        Me.TxtNotes.BackColor = System.Drawing.Color.White
        Me.TxtNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TxtNotes.ForeColor = System.Drawing.Color.Black
        Me.TxtNotes.Location = New System.Drawing.Point(172, 119)
        Me.TxtNotes.MaxLength = 60
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.Size = New System.Drawing.Size(754, 22)
        Me.TxtNotes.TabIndex = 5
        Me.TxtNotes.Tag = "DESCRIPT"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(44, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 19)
        Me.Label6.TabIndex = 89
        Me.Label6.Text = "Payment Amount:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1NAmount
        '
        Me.C1NAmount.BackColor = System.Drawing.Color.White
        Me.C1NAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1NAmount.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.C1NAmount.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NAmount.Location = New System.Drawing.Point(172, 96)
        Me.C1NAmount.Name = "C1NAmount"
        Me.C1NAmount.Size = New System.Drawing.Size(172, 18)
        Me.C1NAmount.TabIndex = 4
        Me.C1NAmount.Tag = "AMOUNT"
        Me.C1NAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'C1DPayDate
        '
        Me.C1DPayDate.BackColor = System.Drawing.Color.White
        Me.C1DPayDate.Calendar.DayNameLength = 1
        Me.C1DPayDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DPayDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DPayDate.EmptyAsNull = True
        Me.C1DPayDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DPayDate.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDate
        Me.C1DPayDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DPayDate.Location = New System.Drawing.Point(467, 71)
        Me.C1DPayDate.Name = "C1DPayDate"
        Me.C1DPayDate.Size = New System.Drawing.Size(147, 18)
        Me.C1DPayDate.TabIndex = 3
        Me.C1DPayDate.Tag = "SERVICEDATE"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(44, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 19)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "Cheque Date:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(44, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 19)
        Me.Label4.TabIndex = 85
        Me.Label4.Text = "Cheque / Ref. #:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1DCheqDate
        '
        Me.C1DCheqDate.BackColor = System.Drawing.Color.White
        Me.C1DCheqDate.Calendar.DayNameLength = 1
        Me.C1DCheqDate.Calendar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DCheqDate.Calendar.MinDate = New Date(1980, 1, 1, 0, 0, 0, 0)
        Me.C1DCheqDate.EmptyAsNull = True
        Me.C1DCheqDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.C1DCheqDate.FormatType = C1.Win.C1Input.FormatTypeEnum.LongDate
        Me.C1DCheqDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1DCheqDate.Location = New System.Drawing.Point(172, 71)
        Me.C1DCheqDate.Name = "C1DCheqDate"
        Me.C1DCheqDate.Size = New System.Drawing.Size(141, 18)
        Me.C1DCheqDate.TabIndex = 2
        Me.C1DCheqDate.Tag = Nothing
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(44, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 19)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "Payment Type:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbPayType
        '
        Me.CmbPayType.BackColor = System.Drawing.Color.White
        Me.CmbPayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPayType.Location = New System.Drawing.Point(172, 21)
        Me.CmbPayType.Name = "CmbPayType"
        Me.CmbPayType.Size = New System.Drawing.Size(279, 21)
        Me.CmbPayType.TabIndex = 0
        '
        'TxtCheqNo
        '
        Me.TxtCheqNo.BackColor = System.Drawing.Color.White
        Me.TxtCheqNo.Location = New System.Drawing.Point(172, 46)
        Me.TxtCheqNo.MaxLength = 20
        Me.TxtCheqNo.Name = "TxtCheqNo"
        Me.TxtCheqNo.Size = New System.Drawing.Size(198, 20)
        Me.TxtCheqNo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(350, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 18)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "Payment Date:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnExit
        '
        Me.BtnExit.AccessibleDescription = ""
        Me.BtnExit.AccessibleName = ""
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnExit.Location = New System.Drawing.Point(529, 153)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(85, 27)
        Me.BtnExit.TabIndex = 7
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnPost
        '
        Me.BtnPost.AccessibleDescription = ""
        Me.BtnPost.AccessibleName = ""
        Me.BtnPost.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPost.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPost.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPost.Location = New System.Drawing.Point(305, 153)
        Me.BtnPost.Name = "BtnPost"
        Me.BtnPost.Size = New System.Drawing.Size(85, 27)
        Me.BtnPost.TabIndex = 6
        Me.BtnPost.Text = "Pos&t"
        Me.BtnPost.UseVisualStyleBackColor = False
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PayOnePay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(929, 190)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.BtnPost)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.C1NAmount)
        Me.Controls.Add(Me.TxtCheqNo)
        Me.Controls.Add(Me.C1DPayDate)
        Me.Controls.Add(Me.CmbPayType)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.C1DCheqDate)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PayOnePay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payment on One Payables Invoice"
        CType(Me.C1NAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DPayDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1DCheqDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents C1NAmount As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents C1DPayDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents C1DCheqDate As C1.Win.C1Input.C1DateEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CmbPayType As System.Windows.Forms.ComboBox
    Friend WithEvents TxtCheqNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnPost As System.Windows.Forms.Button
    Friend WithEvents ToolTip As ToolTip
End Class
