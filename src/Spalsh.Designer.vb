<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Spalsh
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

  Friend WithEvents ApplicationTitle As System.Windows.Forms.Label
  Friend WithEvents Version As System.Windows.Forms.Label
  Friend WithEvents Copyright As System.Windows.Forms.Label
  Friend WithEvents MainLayoutPanel As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents DetailsLayoutPanel As System.Windows.Forms.TableLayoutPanel

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Spalsh))
    Me.MainLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
    Me.DetailsLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
    Me.Version = New System.Windows.Forms.Label()
    Me.Copyright = New System.Windows.Forms.Label()
    Me.ApplicationTitle = New System.Windows.Forms.Label()
    Me.MainLayoutPanel.SuspendLayout()
    Me.DetailsLayoutPanel.SuspendLayout()
    Me.SuspendLayout()
    '
    'MainLayoutPanel
    '
    Me.MainLayoutPanel.BackgroundImage = CType(resources.GetObject("MainLayoutPanel.BackgroundImage"), System.Drawing.Image)
    Me.MainLayoutPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.MainLayoutPanel.ColumnCount = 2
    Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 199.0!))
    Me.MainLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 144.0!))
    Me.MainLayoutPanel.Controls.Add(Me.DetailsLayoutPanel, 1, 1)
    Me.MainLayoutPanel.Controls.Add(Me.ApplicationTitle, 1, 0)
    Me.MainLayoutPanel.Controls.Add(Me.Version, 0, 1)
    Me.MainLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
    Me.MainLayoutPanel.Location = New System.Drawing.Point(0, 0)
    Me.MainLayoutPanel.Name = "MainLayoutPanel"
    Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 156.0!))
    Me.MainLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
    Me.MainLayoutPanel.Size = New System.Drawing.Size(516, 245)
    Me.MainLayoutPanel.TabIndex = 0
    '
    'DetailsLayoutPanel
    '
    Me.DetailsLayoutPanel.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.DetailsLayoutPanel.BackColor = System.Drawing.Color.Transparent
    Me.DetailsLayoutPanel.ColumnCount = 1
    Me.DetailsLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 247.0!))
    Me.DetailsLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 142.0!))
    Me.DetailsLayoutPanel.Controls.Add(Me.Copyright, 0, 1)
    Me.DetailsLayoutPanel.Location = New System.Drawing.Point(218, 166)
    Me.DetailsLayoutPanel.Name = "DetailsLayoutPanel"
    Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
    Me.DetailsLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
    Me.DetailsLayoutPanel.Size = New System.Drawing.Size(279, 79)
    Me.DetailsLayoutPanel.TabIndex = 1
    '
    'Version
    '
    Me.Version.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.Version.BackColor = System.Drawing.Color.Transparent
    Me.Version.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Version.Location = New System.Drawing.Point(3, 180)
    Me.Version.Name = "Version"
    Me.Version.Size = New System.Drawing.Size(193, 52)
    Me.Version.TabIndex = 1
    Me.Version.Text = "Version {0}.{1:00}"
    Me.Version.TextAlign = System.Drawing.ContentAlignment.BottomLeft
    Me.Version.UseMnemonic = False
    '
    'Copyright
    '
    Me.Copyright.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.Copyright.BackColor = System.Drawing.Color.Transparent
    Me.Copyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Copyright.Location = New System.Drawing.Point(5, 48)
    Me.Copyright.Name = "Copyright"
    Me.Copyright.Size = New System.Drawing.Size(268, 21)
    Me.Copyright.TabIndex = 2
    Me.Copyright.Text = "Copyright"
    Me.Copyright.TextAlign = System.Drawing.ContentAlignment.BottomLeft
    Me.Copyright.UseMnemonic = False
    '
    'ApplicationTitle
    '
    Me.ApplicationTitle.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.ApplicationTitle.BackColor = System.Drawing.Color.Transparent
    Me.ApplicationTitle.Font = New System.Drawing.Font("Monotype Corsiva", 18.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ApplicationTitle.Location = New System.Drawing.Point(205, 17)
    Me.ApplicationTitle.Name = "ApplicationTitle"
    Me.ApplicationTitle.Size = New System.Drawing.Size(304, 122)
    Me.ApplicationTitle.TabIndex = 0
    Me.ApplicationTitle.Text = "ApplicationTitle"
    Me.ApplicationTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Spalsh
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.SteelBlue
    Me.ClientSize = New System.Drawing.Size(516, 245)
    Me.ControlBox = False
    Me.Controls.Add(Me.MainLayoutPanel)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "Spalsh"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.MainLayoutPanel.ResumeLayout(False)
    Me.DetailsLayoutPanel.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
