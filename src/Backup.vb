' A Windows Forms dialog copies the application's data file into a folder the user chooses. When
' it loads, it sets tooltips, fills in a default target path and opens the folder browser straight
' away; the Browse button opens it again. Leaving the path box removes a trailing backslash and
' creates the folder if it does not exist. The backup button checks that the target is not the
' source folder, asks for confirmation, locks the buttons, copies the file and closes the dialog
' on success.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports System.IO

Public Class Backup

    Private Sub Backup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(BtnBrowse, "Search and browse for the Folder where data files will be backed up")
        ToolTip.SetToolTip(BtnBackup, "Backup data to File Path Selected")
        ToolTip.SetToolTip(BtnExit, "Exit Data Backup screen")
        ToolTip.SetToolTip(TxtPath, "Enter Path - Drive and Folder where the Data file is to be backed up. e.g C:\Backup")
        TxtPath.Text = SysVar.iDataFilePath.ToString.Trim() + "Backup"
        ' This replaces the value set on the line above, so the box starts at "C:\".
        TxtPath.Text = "C:\"

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor 'sets the cursor to an hour glass 
        ' The form is shown first so it is visible as the owner of the folder browser that opens
        ' next.
        Me.Show()
        ShowFolders()
        System.Windows.Forms.Cursor.Current = Cursors.Default 'sets the cursor to the default form
    End Sub

    Private Sub BtnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBackup.Click

        Dim sDataFilePath As String
        Dim sDataFileName As String
        Dim sBackupPath As String
        Dim I As Integer

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor 'sets the cursor to an hour glass

        sDataFilePath = SysVar.iDataFilePath.ToString.Trim() 'Establish The Existing Data and Files and Paths
        sDataFileName = SysVar.iDataFileName.ToString.Trim()
        ' The source path is expected to end in "\", because the copy joins it directly to the
        ' file name. For example, data path "D:\App\" and box text "d:\app" match here, which
        ' stops the file being copied onto itself.
        If sDataFilePath.ToString.Trim.ToUpper = TxtPath.Text.ToString.Trim.ToUpper + "\" Then
            MsgBox("Cannot backup Data File Name to drive / Folder Name.  Error in Selection or entry of either name!", MsgBoxStyle.Critical, "Folder and File Name Validation")
            Exit Sub 'Prevent overwriting of current Datafile
        End If

        I = MsgBox("Backup Data File?", MsgBoxStyle.YesNo, "Backup System Data File")
        If I = vbNo Then Exit Sub

        BtnBackup.Enabled = False 'Disable The Buttons to prevent action during Backup
        BtnBrowse.Enabled = False
        BtnExit.Enabled = False
        LblMsg.Text = "Backing up Data Base file. Please wait....."
        LblMsg.Refresh()

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        sBackupPath = TxtPath.Text.ToString.Trim() 'Build Backup Path
        ' For example, "C:\Backup" with "data.mdb" gives "C:\Backup\data.mdb", and "C:\" gives
        ' "C:\data.mdb".
        If sBackupPath.ToString.EndsWith("\") = False Then
            sBackupPath = sBackupPath.ToString + "\" + sDataFileName.ToString.Trim()
        Else
            sBackupPath = sBackupPath.ToString + sDataFileName.ToString.Trim()
        End If
        Me.Refresh()

        Try
            ' Passing True overwrites an earlier backup that has the same name.
            System.IO.File.Copy(sDataFilePath.ToString.Trim() + sDataFileName.ToString.Trim(), sBackupPath.ToString, True)
        Catch ex As Exception
            ' The cursor, buttons and message are restored so the user can pick another folder and
            ' try again.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            BtnBackup.Enabled = True
            BtnBrowse.Enabled = True
            BtnExit.Enabled = True
            LblMsg.Text = ""
            MsgBox("Backup failed: " + ex.Message, MsgBoxStyle.Critical, "Backup System Data File")
            Exit Sub
        End Try
        System.Windows.Forms.Cursor.Current = Cursors.Default

        MsgBox("Backup Complete", MsgBoxStyle.Information, "Backup System Data File")
        ' Setting DialogResult closes a dialog that was opened with ShowDialog, so the disabled
        ' buttons are never seen again.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        ' Exit also returns OK, so the caller cannot tell a completed backup from a plain exit by
        ' this result.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


    Private Sub ShowFolders()

        Try


            Dim fdlg As System.Windows.Forms.FolderBrowserDialog
            fdlg = Me.FDialog

            ' Reset clears the previous selection, so each browse starts again from My Computer.
            fdlg.Reset()
            fdlg.RootFolder = Environment.SpecialFolder.MyComputer
            fdlg.ShowNewFolderButton = True
            fdlg.Description = "Select Folder where New Data Files are to be created"
            ' If the user cancels, the current path is kept.
            If (fdlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                TxtPath.Text = fdlg.SelectedPath.ToString.Trim()
            End If
            fdlg = Nothing
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text)
        End Try
    End Sub


    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                Handles BtnBrowse.Click

        ShowFolders()
    End Sub


    ''' <summary>
    ''' This runs when focus leaves the box, so a new folder is created even if no backup follows.
    ''' e.Cancel is never set, so focus moves on even when creation fails.
    ''' </summary>
    Private Sub TxtPath_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPath.Validating

        Dim sFolder As String = Me.TxtPath.Text.ToString.Trim


        If sFolder.ToString.Length > 0 Then

            ' For example, "C:\Backup\" becomes "C:\Backup", and "C:\" becomes "C:".
            If sFolder.ToString.EndsWith("\") Then
                'the path is like "C:\Dose\", so the program gets rid of the last "\"
                sFolder = Microsoft.VisualBasic.Strings.Mid(sFolder.ToString, 1, sFolder.ToString.Length - 1)
            End If

            Try

                If System.IO.Directory.Exists(sFolder.ToString) = True Then

                    Me.TxtPath.Text = sFolder.ToString.Trim

                Else

                    System.IO.Directory.CreateDirectory(sFolder.ToString)
                    Me.TxtPath.Text = sFolder.ToString

                End If

            Catch ex As Exception
                MsgBox("The process failed: {0}.  " + ex.ToString(), MsgBoxStyle.Critical, "Create New Folder")
            End Try

        End If


    End Sub
End Class
