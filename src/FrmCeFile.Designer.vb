<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCeFile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCeFile))
        Me.FontShow = New System.Windows.Forms.FontDialog()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.C1SL = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.PDoc = New C1.C1Preview.C1PrintDocument()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar = New System.Windows.Forms.ToolBar()
        Me.TbSave = New System.Windows.Forms.ToolBarButton()
        Me.TbToDisk = New System.Windows.Forms.ToolBarButton()
        Me.TbFont = New System.Windows.Forms.ToolBarButton()
        Me.TbCopy = New System.Windows.Forms.ToolBarButton()
        Me.TbPaste = New System.Windows.Forms.ToolBarButton()
        Me.TbUndo = New System.Windows.Forms.ToolBarButton()
        Me.TbPrint = New System.Windows.Forms.ToolBarButton()
        Me.TbExit = New System.Windows.Forms.ToolBarButton()
        Me.RTLetter = New System.Windows.Forms.RichTextBox()
        Me.C1SpellCheck = New C1.Win.C1SpellChecker.C1SpellChecker(Me.components)
        CType(Me.C1SL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "")
        Me.ImageList.Images.SetKeyName(1, "")
        Me.ImageList.Images.SetKeyName(2, "")
        Me.ImageList.Images.SetKeyName(3, "")
        Me.ImageList.Images.SetKeyName(4, "")
        Me.ImageList.Images.SetKeyName(5, "")
        Me.ImageList.Images.SetKeyName(6, "CD_16.bmp")
        Me.ImageList.Images.SetKeyName(7, "RolledBack.bmp")
        Me.ImageList.Images.SetKeyName(8, "Copy.png")
        Me.ImageList.Images.SetKeyName(9, "Paste.png")
        '
        'ToolBar
        '
        Me.ToolBar.AutoSize = False
        Me.ToolBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TbSave, Me.TbToDisk, Me.TbFont, Me.TbCopy, Me.TbPaste, Me.TbUndo, Me.TbPrint, Me.TbExit})
        Me.ToolBar.ButtonSize = New System.Drawing.Size(32, 26)
        Me.ToolBar.DropDownArrows = True
        Me.ToolBar.ImageList = Me.ImageList
        Me.ToolBar.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.ShowToolTips = True
        Me.ToolBar.Size = New System.Drawing.Size(862, 34)
        Me.ToolBar.TabIndex = 240
        '
        'TbSave
        '
        Me.TbSave.ImageIndex = 1
        Me.TbSave.Name = "TbSave"
        Me.TbSave.ToolTipText = "Save RTF E-mail message file to database"
        '
        'TbToDisk
        '
        Me.TbToDisk.ImageIndex = 6
        Me.TbToDisk.Name = "TbToDisk"
        Me.TbToDisk.ToolTipText = "Save to file on Hard Drive"
        '
        'TbFont
        '
        Me.TbFont.ImageIndex = 2
        Me.TbFont.Name = "TbFont"
        Me.TbFont.ToolTipText = "Select Font"
        '
        'TbCopy
        '
        Me.TbCopy.ImageIndex = 8
        Me.TbCopy.Name = "TbCopy"
        Me.TbCopy.ToolTipText = "Copy"
        '
        'TbPaste
        '
        Me.TbPaste.ImageIndex = 9
        Me.TbPaste.Name = "TbPaste"
        Me.TbPaste.ToolTipText = "Paste"
        '
        'TbUndo
        '
        Me.TbUndo.ImageIndex = 7
        Me.TbUndo.Name = "TbUndo"
        Me.TbUndo.ToolTipText = "Undo"
        '
        'TbPrint
        '
        Me.TbPrint.ImageIndex = 3
        Me.TbPrint.Name = "TbPrint"
        Me.TbPrint.ToolTipText = "Print Document"
        '
        'TbExit
        '
        Me.TbExit.ImageIndex = 5
        Me.TbExit.Name = "TbExit"
        Me.TbExit.ToolTipText = "Close and Exit Edit Cancellation E-Mail / FAX File"
        '
        'RTLetter
        '
        Me.RTLetter.AcceptsTab = True
        Me.RTLetter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTLetter.Location = New System.Drawing.Point(0, 40)
        Me.RTLetter.Name = "RTLetter"
        Me.RTLetter.Size = New System.Drawing.Size(852, 628)
        Me.RTLetter.TabIndex = 0
        Me.RTLetter.Text = ""
        '
        'FrmCeFile
        '
        Me.C1SL.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(862, 679)
        Me.Controls.Add(Me.RTLetter)
        Me.Controls.Add(Me.ToolBar)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCeFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Collection Letter"
        CType(Me.C1SL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SpellCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FontShow As System.Windows.Forms.FontDialog
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents C1SL As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents PDoc As C1.C1Preview.C1PrintDocument
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents TbSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbToDisk As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbFont As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbPaste As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbUndo As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbExit As System.Windows.Forms.ToolBarButton
    Friend WithEvents RTLetter As System.Windows.Forms.RichTextBox
    Friend WithEvents C1SpellCheck As C1.Win.C1SpellChecker.C1SpellChecker
End Class
