<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrWO
    Inherits System.Windows.Forms.Form

    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents TxtSigOf As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ChkOutstanding As System.Windows.Forms.CheckBox
    Friend WithEvents C1NLines As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CmbFormat As System.Windows.Forms.ComboBox
    Friend WithEvents Pdoc As C1.C1Preview.C1PrintDocument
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

    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnPreview As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents GBLine As System.Windows.Forms.GroupBox
    Friend WithEvents ChkMech As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrWO))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnPreview = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.GBLine = New System.Windows.Forms.GroupBox()
        Me.ChkMech = New System.Windows.Forms.CheckBox()
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Pdoc = New C1.C1Preview.C1PrintDocument()
        Me.TxtSigOf = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ChkOutstanding = New System.Windows.Forms.CheckBox()
        Me.C1NLines = New C1.Win.C1Input.C1NumericEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.CmbFormat = New System.Windows.Forms.ComboBox()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1NLines, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnPrint
        '
        Me.BtnPrint.AccessibleDescription = ""
        Me.BtnPrint.AccessibleName = ""
        Me.BtnPrint.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BtnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnPrint.Location = New System.Drawing.Point(107, 216)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(95, 27)
        Me.BtnPrint.TabIndex = 5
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
        Me.BtnPreview.Location = New System.Drawing.Point(264, 216)
        Me.BtnPreview.Name = "BtnPreview"
        Me.BtnPreview.Size = New System.Drawing.Size(95, 27)
        Me.BtnPreview.TabIndex = 6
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
        Me.BtnExit.Location = New System.Drawing.Point(426, 216)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(95, 27)
        Me.BtnExit.TabIndex = 7
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'GBLine
        '
        Me.GBLine.BackColor = System.Drawing.Color.Gray
        Me.GBLine.Location = New System.Drawing.Point(0, 208)
        Me.GBLine.Name = "GBLine"
        Me.GBLine.Size = New System.Drawing.Size(659, 2)
        Me.GBLine.TabIndex = 101
        Me.GBLine.TabStop = False
        '
        'ChkMech
        '
        Me.ChkMech.Checked = True
        Me.ChkMech.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkMech.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkMech.Location = New System.Drawing.Point(229, 82)
        Me.ChkMech.Name = "ChkMech"
        Me.ChkMech.Size = New System.Drawing.Size(280, 20)
        Me.ChkMech.TabIndex = 2
        Me.ChkMech.Text = "Print Work to be Done by "
        '
        'Pdoc
        '
        Me.Pdoc.DocumentInfo.Creator = "C1Reports Engine version 2.6.20111.54306"
        '
        'TxtSigOf
        '
        Me.TxtSigOf.BackColor = System.Drawing.Color.White
        Me.TxtSigOf.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSigOf.Location = New System.Drawing.Point(229, 43)
        Me.TxtSigOf.MaxLength = 40
        Me.TxtSigOf.Name = "TxtSigOf"
        Me.TxtSigOf.Size = New System.Drawing.Size(403, 21)
        Me.TxtSigOf.TabIndex = 1
        Me.TxtSigOf.Tag = "SIGOF"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(9, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(218, 18)
        Me.Label10.TabIndex = 242
        Me.Label10.Text = "Authorized Signature Of:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChkOutstanding
        '
        Me.ChkOutstanding.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ChkOutstanding.Location = New System.Drawing.Point(229, 108)
        Me.ChkOutstanding.Name = "ChkOutstanding"
        Me.ChkOutstanding.Size = New System.Drawing.Size(328, 19)
        Me.ChkOutstanding.TabIndex = 3
        Me.ChkOutstanding.Text = "Print Total Outstanding Balance for Customer"
        '
        'C1NLines
        '
        Me.C1NLines.BackColor = System.Drawing.Color.White
        Me.C1NLines.DataType = GetType(Double)
        Me.C1NLines.FormatType = C1.Win.C1Input.FormatTypeEnum.GeneralNumber
        Me.C1NLines.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.C1NLines.Location = New System.Drawing.Point(229, 146)
        Me.C1NLines.Name = "C1NLines"
        Me.C1NLines.Size = New System.Drawing.Size(147, 19)
        Me.C1NLines.TabIndex = 4
        Me.C1NLines.Tag = "LINES"
        Me.C1NLines.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1NLines.VerticalAlign = C1.Win.C1Input.VerticalAlignEnum.Middle
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 146)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(218, 18)
        Me.Label2.TabIndex = 244
        Me.Label2.Text = "Total # of Blank Lines to Print:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(386, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(257, 50)
        Me.Label1.TabIndex = 245
        Me.Label1.Text = "Approximately 55 Lines for 2 pages for Format 1 & 3.  25 Lines for 2 pages for Fo" & _
            "rmat 2 & 4"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.UseMnemonic = False
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label27.Location = New System.Drawing.Point(9, 14)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(218, 18)
        Me.Label27.TabIndex = 247
        Me.Label27.Text = "W/O Print Format:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbFormat
        '
        Me.CmbFormat.BackColor = System.Drawing.Color.White
        Me.CmbFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFormat.Items.AddRange(New Object() {"FORMAT 1", "FORMAT 2", "FORMAT 3", "FORMAT 4"})
        Me.CmbFormat.Location = New System.Drawing.Point(229, 12)
        Me.CmbFormat.Name = "CmbFormat"
        Me.CmbFormat.Size = New System.Drawing.Size(210, 23)
        Me.CmbFormat.TabIndex = 0
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'PrWO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(655, 254)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.CmbFormat)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.C1NLines)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ChkOutstanding)
        Me.Controls.Add(Me.TxtSigOf)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnPreview)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.GBLine)
        Me.Controls.Add(Me.ChkMech)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrWO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Work Order Request"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1NLines, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
