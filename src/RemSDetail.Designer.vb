<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RemSDetail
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
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtpFromDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtpToDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtCustId = New System.Windows.Forms.TextBox()
        Me.LblCustName = New System.Windows.Forms.Label()
        Me.BtnRemove = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "From Date:"
        Me.Label1.AutoSize = True
        '
        'DtpFromDate
        '
        Me.DtpFromDate.Location = New System.Drawing.Point(140, 20)
        Me.DtpFromDate.Name = "DtpFromDate"
        Me.DtpFromDate.Size = New System.Drawing.Size(130, 20)
        Me.DtpFromDate.TabIndex = 0
        Me.DtpFromDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "To Date:"
        Me.Label2.AutoSize = True
        '
        'DtpToDate
        '
        Me.DtpToDate.Location = New System.Drawing.Point(140, 50)
        Me.DtpToDate.Name = "DtpToDate"
        Me.DtpToDate.Size = New System.Drawing.Size(130, 20)
        Me.DtpToDate.TabIndex = 1
        Me.DtpToDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Customer Code:"
        Me.Label3.AutoSize = True
        '
        'TxtCustId
        '
        Me.TxtCustId.Location = New System.Drawing.Point(140, 80)
        Me.TxtCustId.Name = "TxtCustId"
        Me.TxtCustId.Size = New System.Drawing.Size(150, 20)
        Me.TxtCustId.TabIndex = 2
        Me.TxtCustId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCustId.MaxLength = 20
        '
        'LblCustName
        '
        Me.LblCustName.Location = New System.Drawing.Point(300, 83)
        Me.LblCustName.Name = "LblCustName"
        Me.LblCustName.Size = New System.Drawing.Size(210, 16)
        '
        'BtnRemove
        '
        Me.BtnRemove.Location = New System.Drawing.Point(140, 140)
        Me.BtnRemove.Name = "BtnRemove"
        Me.BtnRemove.Size = New System.Drawing.Size(100, 27)
        Me.BtnRemove.TabIndex = 3
        Me.BtnRemove.Text = "&Remove"
        Me.BtnRemove.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnRemove.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(280, 140)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 27)
        Me.BtnExit.TabIndex = 4
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'RemSDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(520, 190)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DtpFromDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DtpToDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtCustId)
        Me.Controls.Add(Me.LblCustName)
        Me.Controls.Add(Me.BtnRemove)
        Me.Controls.Add(Me.BtnExit)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RemSDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Remove Appointments"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtpFromDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DtpToDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtCustId As System.Windows.Forms.TextBox
    Friend WithEvents LblCustName As System.Windows.Forms.Label
    Friend WithEvents BtnRemove As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
End Class
