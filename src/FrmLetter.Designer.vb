<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLetter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLetter))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.C1EditorLetter = New C1.Win.C1Editor.C1Editor()
        Me.TSMenu = New System.Windows.Forms.ToolStrip()
        Me.TSMenuNew = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuOpen = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuSave = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuDelete = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuUndo = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuRedo = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuCopy = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuPaste = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuPrint = New System.Windows.Forms.ToolStripButton()
        Me.TSMenuExit = New System.Windows.Forms.ToolStripButton()
        Me.C1EditorStyle = New C1.Win.C1Editor.ToolStrips.C1EditorToolStripStyle()
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtLetterName = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.C1RepLetter = New C1.Win.FlexReport.C1FlexReport()
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1EditorLetter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TSMenu.SuspendLayout()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1EditorLetter
        '
        Me.C1EditorLetter.Location = New System.Drawing.Point(4, 108)
        Me.C1EditorLetter.MinimumSize = New System.Drawing.Size(233, 230)
        Me.C1EditorLetter.Name = "C1EditorLetter"
        Me.C1EditorLetter.Size = New System.Drawing.Size(1193, 582)
        Me.C1EditorLetter.TabIndex = 0
        Me.C1EditorLetter.Text = " "
        Me.C1EditorLetter.Xml = resources.GetString("C1EditorLetter.Xml")
        '
        'TSMenu
        '
        Me.TSMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMenuNew, Me.TSMenuOpen, Me.TSMenuSave, Me.TSMenuDelete, Me.TSMenuUndo, Me.TSMenuRedo, Me.TSMenuCopy, Me.TSMenuPaste, Me.TSMenuPrint, Me.TSMenuExit})
        Me.TSMenu.Location = New System.Drawing.Point(0, 0)
        Me.TSMenu.Name = "TSMenu"
        Me.TSMenu.Size = New System.Drawing.Size(1205, 25)
        Me.TSMenu.TabIndex = 1
        '
        'TSMenuNew
        '
        Me.TSMenuNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuNew.Image = CType(resources.GetObject("TSMenuNew.Image"), System.Drawing.Image)
        Me.TSMenuNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuNew.Name = "TSMenuNew"
        Me.TSMenuNew.Size = New System.Drawing.Size(23, 22)
        Me.TSMenuNew.Text = "New Document"
        '
        'TSMenuOpen
        '
        Me.TSMenuOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuOpen.Image = CType(resources.GetObject("TSMenuOpen.Image"), System.Drawing.Image)
        Me.TSMenuOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuOpen.Name = "TSMenuOpen"
        Me.TSMenuOpen.Size = New System.Drawing.Size(23, 22)
        Me.TSMenuOpen.Text = "Open an Existing Document"
        '
        'TSMenuSave
        '
        Me.TSMenuSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuSave.Image = CType(resources.GetObject("TSMenuSave.Image"), System.Drawing.Image)
        Me.TSMenuSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuSave.Name = "TSMenuSave"
        Me.TSMenuSave.Size = New System.Drawing.Size(23, 22)
        Me.TSMenuSave.Text = "Save Document"
        '
        'TSMenuDelete
        '
        Me.TSMenuDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuDelete.Image = CType(resources.GetObject("TSMenuDelete.Image"), System.Drawing.Image)
        Me.TSMenuDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuDelete.Name = "TSMenuDelete"
        Me.TSMenuDelete.Size = New System.Drawing.Size(23, 22)
        Me.TSMenuDelete.Text = "Delete Document Displayed"
        '
        'TSMenuUndo
        '
        Me.TSMenuUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuUndo.Image = CType(resources.GetObject("TSMenuUndo.Image"), System.Drawing.Image)
        Me.TSMenuUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuUndo.Name = "TSMenuUndo"
        Me.TSMenuUndo.Size = New System.Drawing.Size(23, 22)
        Me.TSMenuUndo.Text = "Undo"
        '
        'TSMenuRedo
        '
        Me.TSMenuRedo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuRedo.Image = CType(resources.GetObject("TSMenuRedo.Image"), System.Drawing.Image)
        Me.TSMenuRedo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuRedo.Name = "TSMenuRedo"
        Me.TSMenuRedo.Size = New System.Drawing.Size(23, 22)
        Me.TSMenuRedo.Text = "Redo"
        '
        'TSMenuCopy
        '
        Me.TSMenuCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuCopy.Image = CType(resources.GetObject("TSMenuCopy.Image"), System.Drawing.Image)
        Me.TSMenuCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuCopy.Name = "TSMenuCopy"
        Me.TSMenuCopy.Size = New System.Drawing.Size(23, 22)
        Me.TSMenuCopy.Text = "Copy"
        '
        'TSMenuPaste
        '
        Me.TSMenuPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuPaste.Image = CType(resources.GetObject("TSMenuPaste.Image"), System.Drawing.Image)
        Me.TSMenuPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuPaste.Name = "TSMenuPaste"
        Me.TSMenuPaste.Size = New System.Drawing.Size(23, 22)
        Me.TSMenuPaste.Text = "Paste"
        '
        'TSMenuPrint
        '
        Me.TSMenuPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuPrint.Image = CType(resources.GetObject("TSMenuPrint.Image"), System.Drawing.Image)
        Me.TSMenuPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuPrint.Name = "TSMenuPrint"
        Me.TSMenuPrint.Size = New System.Drawing.Size(23, 22)
        Me.TSMenuPrint.Text = "Print"
        '
        'TSMenuExit
        '
        Me.TSMenuExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSMenuExit.Image = CType(resources.GetObject("TSMenuExit.Image"), System.Drawing.Image)
        Me.TSMenuExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSMenuExit.Name = "TSMenuExit"
        Me.TSMenuExit.Size = New System.Drawing.Size(23, 22)
        Me.TSMenuExit.Text = "Exit"
        '
        'C1EditorStyle
        '
        Me.C1EditorStyle.Editor = Me.C1EditorLetter
        Me.C1EditorStyle.Location = New System.Drawing.Point(0, 25)
        Me.C1EditorStyle.Name = "C1EditorStyle"
        Me.C1EditorStyle.Size = New System.Drawing.Size(1205, 25)
        Me.C1EditorStyle.TabIndex = 2
        Me.C1EditorStyle.Text = "C1EditorStyle"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(207, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(190, 18)
        Me.Label2.TabIndex = 128
        Me.Label2.Text = "Letter/Document Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLetterName
        '
        Me.TxtLetterName.BackColor = System.Drawing.Color.White
        Me.TxtLetterName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtLetterName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLetterName.Location = New System.Drawing.Point(398, 73)
        Me.TxtLetterName.MaxLength = 50
        Me.TxtLetterName.Name = "TxtLetterName"
        Me.TxtLetterName.Size = New System.Drawing.Size(451, 21)
        Me.TxtLetterName.TabIndex = 127
        Me.TxtLetterName.Tag = "LETTERNAME"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Gray
        Me.GroupBox2.Location = New System.Drawing.Point(0, 53)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1209, 2)
        Me.GroupBox2.TabIndex = 151
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Gray
        Me.GroupBox1.Location = New System.Drawing.Point(0, 100)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1209, 2)
        Me.GroupBox1.TabIndex = 152
        Me.GroupBox1.TabStop = False
        '
        'C1RepLetter
        '
        Me.C1RepLetter.ReportDefinition = resources.GetString("C1RepLetter.ReportDefinition")
        Me.C1RepLetter.ReportName = "Letters"
        '
        'C1SLight
        '
        Me.C1SLight.SetAutoResize(Me, True)
        '
        'FrmLetter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1205, 702)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtLetterName)
        Me.Controls.Add(Me.C1EditorStyle)
        Me.Controls.Add(Me.TSMenu)
        Me.Controls.Add(Me.C1EditorLetter)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmLetter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Documents"
        CType(Me.C1SLight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1EditorLetter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TSMenu.ResumeLayout(False)
        Me.TSMenu.PerformLayout()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents C1SLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents C1EditorLetter As C1.Win.C1Editor.C1Editor
    Friend WithEvents TSMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents TSMenuNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSMenuOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSMenuSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSMenuUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSMenuRedo As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSMenuCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSMenuPaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSMenuPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSMenuExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents C1EditorStyle As C1.Win.C1Editor.ToolStrips.C1EditorToolStripStyle
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtLetterName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents C1RepLetter As C1.Win.FlexReport.C1FlexReport
    Friend WithEvents TSMenuDelete As System.Windows.Forms.ToolStripButton

End Class
