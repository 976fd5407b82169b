<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrScreen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrScreen))
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.PBox = New System.Windows.Forms.PictureBox()
        Me.C1PInv = New C1.Win.C1Preview.C1PrintPreviewControl()
        Me.Pdoc = New C1.C1Preview.C1PrintDocument()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PInv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1PInv.PreviewPane, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1PInv.SuspendLayout()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PBox
        '
        Me.PBox.Location = New System.Drawing.Point(438, 703)
        Me.PBox.Name = "PBox"
        Me.PBox.Size = New System.Drawing.Size(123, 18)
        Me.PBox.TabIndex = 437
        Me.PBox.TabStop = False
        Me.PBox.Visible = False
        '
        'C1PInv
        '
        Me.C1PInv.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.C1PInv.Location = New System.Drawing.Point(0, 1)
        Me.C1PInv.Name = "C1PInv"
        Me.C1PInv.PreviewPane.Document = Me.Pdoc
        Me.C1PInv.PreviewPane.IntegrateExternalTools = True
        Me.C1PInv.PreviewPane.TabIndex = 0
        Me.C1PInv.PreviewPane.ZoomMode = C1.Win.C1Preview.ZoomModeEnum.Custom
        Me.C1PInv.Size = New System.Drawing.Size(1136, 721)
        Me.C1PInv.TabIndex = 438
        Me.C1PInv.Text = "Preview"
        '
        'PrScreen
        '
        Me.C1SLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1136, 722)
        Me.Controls.Add(Me.C1PInv)
        Me.Controls.Add(Me.PBox)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrScreen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Print Screen"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PInv.PreviewPane, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1PInv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1PInv.ResumeLayout(False)
        Me.C1PInv.PerformLayout()
        CType(Me.Pdoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents PBox As System.Windows.Forms.PictureBox
    Friend WithEvents C1PInv As C1.Win.C1Preview.C1PrintPreviewControl
    Friend WithEvents Pdoc As C1.C1Preview.C1PrintDocument
End Class
