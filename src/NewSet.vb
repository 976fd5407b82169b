' Lets the user pick a folder and name for a new data file, then creates it by copying the
' template Repair.VDB6 from the program's startup folder and records the choice. On load, a
' default folder is derived from the user data path from SysFunc, or taken from a Path.Txt saved
' there earlier, and shown in the path and name boxes. Validating handlers offer to create a
' missing folder and reject a name whose file already exists, setting lOkay so Save can skip
' repeating the check. Save then sets the SysVar path and name and writes both to Path.Txt and
' DataFile.Txt before closing with OK. Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text

Imports System.ComponentModel

Public Class NewSet
    ''' <summary>
    ''' Data folder shown in TxtPath at load, kept without a trailing backslash.
    ''' </summary>
    Dim cDataPath As String
    ''' <summary>
    ''' User data path with a trailing backslash ensured, so Path.Txt and DataFile.Txt can be
    ''' appended directly.
    ''' </summary>
    Dim cSysPath As String
    ''' <summary>
    ''' Receives the second field read from Path.Txt.
    ''' </summary>
    Dim cVdbFile As String
    ''' <summary>
    ''' True once CheckVdbName has passed for the current entries; BtnSave_Click only re-validates
    ''' while it is False.
    ''' </summary>
    Dim lOkay As Boolean

    ''' <summary>
    ''' Default result is a Data subfolder of cPath, e.g. "C:\App" or "C:\App\" both give
    ''' "C:\App\Data"; a Path.Txt in cPath overrides it. TxtPath is updated only if the folder
    ''' exists, but the path is returned either way.
    ''' </summary>
    Private Function GetDataPath(ByVal cPath As String) As String
        Dim cNewPath As String
        cNewPath = ""
        cNewPath.ToString()
        cVdbFile = " "
        cNewPath = cPath.ToString().Trim()
        If cNewPath.ToString.EndsWith("\") Then
            cNewPath = cPath.ToString().Trim() & "Data"
        Else
            cNewPath = cPath.ToString().Trim() & "\Data"
        End If
        Try
            ' Path.Txt holds path and file name pairs as written by BtnSave_Click; each pass
            ' overwrites both variables, so the last pair read wins.
            If IO.File.Exists(cPath & "\Path.Txt") Then
                FileOpen(1, cPath & "\Path.Txt", OpenMode.Input)
                Do While Not EOF(1)
                    Input(1, cNewPath)
                    Input(1, cVdbFile)
                Loop
                FileClose(1)
                cNewPath = cNewPath.ToString().Trim()
            End If
            ' Saved paths end in a backslash, e.g. "D:\Repair\" becomes "D:\Repair" here.
            If cNewPath.ToString.EndsWith("\") Then
                cNewPath = Mid(cNewPath.ToString(), 1, cNewPath.ToString().Length - 1)
            End If
            If IO.Directory.Exists(cNewPath.ToString()) Then
                Me.TxtPath.Text = cNewPath.ToString()
            End If
        Catch ex As Exception
            ' Closing file number 1 on failure lets BtnSave_Click reuse the same number later.
            FileClose(1)
            MsgBox("Cannot Find System Data File Path:" & ex.ToString(), MsgBoxStyle.Critical, "Set Data File Path")
        End Try
        Return cNewPath.ToString()
    End Function

    Private Sub NewSet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '* -----------------------------------------------------------------------------
        '* When form is closed. Clean up variables
        '* -----------------------------------------------------------------------------

        cDataPath = Nothing
        cSysPath = Nothing
        cVdbFile = Nothing
        lOkay = False
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Fills the tooltips, works out cSysPath and cDataPath, and presets the name box.
    ''' </summary>
    Private Sub NewSet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cPath As String = Nothing
        Dim cTemp As String

        '* --------------------------------------------------------------
        '* Assign Tool Tips to Command Buttons for additional Help Info
        '* --------------------------------------------------------------

        cPath = SysFunc.ReturnUserDataPath()
        ToolTip.SetToolTip(BtnBrowse, "Search and browse for the Folder where data files will be stored")
        ToolTip.SetToolTip(BtnSave, "Create New Data file and Save the Data File Path Selected")
        ToolTip.SetToolTip(BtnExit, "Exit Data File Selection without saving")
        ToolTip.SetToolTip(TxtPath, "Enter Path - Drive and Folder where the Data file is to be stored. e.g C:\Repair")
        ToolTip.SetToolTip(TxtFileName, "Enter Data File Name. e.g Invoice")

        cPath = cPath.ToString().Trim()
        cSysPath = cPath.ToString()
        If cSysPath.ToString().EndsWith("\") = False Then
            cSysPath = cPath.ToString() & "\"
        End If

        ' An empty result from GetDataPath falls back to "C:", which BtnSave_Click rejects when
        ' the OS major version is above 5, so the user must choose another folder there.
        cTemp = GetDataPath(cPath.ToString())
        If cTemp.ToString().Trim.Length = 0 Then
            cDataPath = "C:"   '* Default Data Folder
        Else
            cDataPath = cTemp.ToString()
        End If
        If cDataPath.ToString().EndsWith("\") = True Then
            cDataPath = Mid(cDataPath.ToString(), 1, cDataPath.ToString().Length - 1)
        End If

        TxtPath.Text = cDataPath.ToString()
        TxtFileName.Text = "Invoice"
        ' Starting False makes the first Save run the name check unless a Validating handler has
        ' already passed it.
        lOkay = False
    End Sub

    Private Sub ShowFolders()
        Try
            '*-----------------------------------------------------------------------------
            '* Find and Choose a Folder
            '*-----------------------------------------------------------------------------
            With FDialog
                ' Reset clears settings and the selected path left from an earlier browse.
                .Reset()
                .RootFolder = Environment.SpecialFolder.MyComputer
                .ShowNewFolderButton = True
                .Description = "Select Folder where New Data Files are to be created"
                ' The path box changes only when the user confirms; cancelling keeps what was
                ' there.
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    TxtPath.Text = .SelectedPath.ToString().Trim()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Setting DialogResult on a modal form closes it; No tells the caller nothing was created.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        '* ------------------------------------------------------------------------------------------
        '* Exit Form - No Data Path Change
        '* ------------------------------------------------------------------------------------------
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        '* -----------------------------------------------------------------------------------
        '* Find Folders
        '* -----------------------------------------------------------------------------------
        Me.ShowFolders()
    End Sub

    ''' <summary>
    ''' Builds the full file name, copies the template, then updates the globals and the two text
    ''' files; any failed check returns early and leaves the form open.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim cFileName As String
        Dim cFilePath As String
        Dim cStartUpFilePath As String

        If lOkay = False Then
            If Not CheckVdbName() Then
                MsgBox("Cannot Save Data File Name and / or Folder Name.  Error in Selection or entry of either name!", MsgBoxStyle.Critical, "Folder and File Name Validation")
                Return
            End If
        End If
        cFilePath = Me.TxtPath.Text.ToString().Trim()
        ' Major version above 5 rejects the drive root "C:\" or "C:" as the target folder.
        If Environment.OSVersion.Version.Major > 5 Then
            If cFilePath.ToString().ToUpper() = "C:\" Or cFilePath.ToString().ToUpper() = "C:" Then
                MsgBox("You are trying to create data file in a folder that the Operating System does not allow.  Error in Folder Selection!", MsgBoxStyle.Critical, "Folder and File Name Validation")
                Return
            End If
        End If
        ' Only the extension is added, e.g. "Invoice" becomes "Invoice.VDB6".
        cFileName = Me.TxtFileName.Text.ToString().Trim() & ".VDB6"

        Dim cNewFileName As String = cFileName.ToString().Trim()
        ' Example: path "D:\Repair" gives cFileName "D:\Repair\Invoice.VDB6" and cStartUpFilePath
        ' "D:\Repair\"; a path already ending in "\" is used as is.
        If cFilePath.ToString().EndsWith("\") = False Then
            cFileName = cFilePath.ToString() & "\" & cFileName.ToString().Trim()
            cStartUpFilePath = cFilePath.ToString() & "\"
        Else
            cFileName = cFilePath.ToString() & cFileName.ToString().Trim()
            cStartUpFilePath = cFilePath.ToString()
        End If

        ' Checked again here because lOkay may have been set before the file appeared, and
        ' File.Copy would fail on an existing target.
        If IO.File.Exists(cFileName.ToString()) = False Then   '* File Exists already?
            '***** Have Unique File name. Create The Data File : Copy Repair from Startup to this folder
            Try
                ' A failed copy returns before SysVar or either text file is changed.
                IO.File.Copy(Application.StartupPath() & "\Repair.VDB6", cStartUpFilePath.ToString() & cNewFileName.ToString())
            Catch ex As Exception
                MsgBox("Cannot Create Data File: " & ex.Message, MsgBoxStyle.Critical, "Set System Data File Path")
                Return
            End Try
            SysVar.iDataFilePath = cStartUpFilePath.ToString()   '** Set Global Data File Path with name file

            SysVar.iDataFileName = cNewFileName.ToString().Trim()

            '**** Write the Path Text File in the Program Directory
            FileOpen(1, cSysPath & "Path.Txt", OpenMode.Output)
            Write(1, cStartUpFilePath.ToString())
            Write(1, SysVar.iDataFileName.ToString())
            FileClose(1)
            FileOpen(1, cSysPath & "DataFile.Txt", OpenMode.Output)
            Write(1, cStartUpFilePath.ToString())
            Write(1, SysVar.iDataFileName.ToString())
            FileClose(1)
            ' OK closes the dialog and signals the caller that a new file and path were saved.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' A duplicate leaves the dialog open so another name can be entered.
            MsgBox("Cannot Create Duplicate Data Files!", MsgBoxStyle.Critical, "Set System Data File Path")
        End If

    End Sub

    ''' <summary>
    ''' Strips one trailing backslash, then either accepts an existing folder or asks to create it;
    ''' declining leaves the text as typed and does not cancel the focus change.
    ''' </summary>
    Private Sub TxtPath_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPath.Validating
        Dim cNewPath As String = Me.TxtPath.Text.ToString().Trim()

        '* ---------------------------------------------------------------------------------------
        '* Check Path. If Input is not manually given if folder exists then  no problem
        '* else check if wants folder to be created. If say yes then create folder
        '* ---------------------------------------------------------------------------------------

        If cNewPath.ToString().Length > 0 Then
            If cNewPath.ToString().EndsWith("\") Then
                cNewPath = Mid(cNewPath.ToString(), 1, cNewPath.ToString().Length - 1)
            End If
            Try
                If IO.Directory.Exists(cNewPath.ToString()) Then
                    Me.TxtPath.Text = cNewPath.ToString().Trim()
                Else
                    If MsgBox("Folder Does not Exit. Create New Folder?", MsgBoxStyle.YesNo, "Create New Folder") = MsgBoxResult.Yes Then
                        ' CreateDirectory also creates any missing parent folders in the path.
                        IO.Directory.CreateDirectory(cNewPath.ToString())
                        Me.TxtPath.Text = cNewPath.ToString()
                    End If
                End If
            Catch ex As Exception
                ' Errors from the existence check or from creation both end here; the text box
                ' keeps what was typed.
                MsgBox("Error in Creating or accessing the Folder. Please enter or select a different folder. Make sure you have Read and Write access to this folder.", MsgBoxStyle.Critical, "Create New Folder")
            End Try
        End If

    End Sub

    Private Sub TxtFileName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtFileName.Validating
        '* ---------------------------------------------------------------------------------------
        '* Check Path. If Input is not manually given if file exists then  no problem
        '* ---------------------------------------------------------------------------------------
        Dim lBlank As Boolean = TxtFileName.Text.Trim().Length = 0 Or TxtPath.Text.Trim().Length = 0
        If Not CheckVdbName() Then
            ' Blank entries do not cancel, so the user can leave an empty box and fill the other
            ' one first.
            If lBlank Then Return
            ' When the name is taken, clearing the box and cancelling keeps focus in the file name
            ' box until a usable name is entered.
            TxtFileName.Text = ""
            e.Cancel = True
            Return
        End If

        lOkay = True
    End Sub

    ''' <summary>
    ''' Resets lOkay first so a failed check forces BtnSave_Click to validate again. Returns False
    ''' without a message when either box is blank, and returns False after clearing the name box
    ''' when the file already exists.
    ''' </summary>
    Private Function CheckVdbName() As Boolean
        lOkay = False   '* Not Okay
        CheckVdbName = False
        Dim cVdbName As String = Me.TxtFileName.Text.ToString().Trim()
        Dim cPath As String = Me.TxtPath.Text.ToString().Trim()

        If cVdbName.ToString().Trim().Length > 0 And cPath.ToString().Trim().Length > 0 Then
            cPath = Me.TxtPath.Text.ToString().Trim()
            If cPath.ToString().EndsWith("\") = False Then
                ' Builds the same full name as BtnSave_Click, e.g. "D:\Repair" and "Invoice" give
                ' "D:\Repair\Invoice.VDB6".
                cVdbName = cPath.ToString() & "\" & cVdbName.ToString().Trim() & ".VDB6"
            Else
                cVdbName = cPath.ToString() & cVdbName.ToString().Trim() & ".VDB6"
            End If
            If IO.File.Exists(cVdbName.ToString().Trim()) Then  '* File Exists already?
                MsgBox("Data File Name Already Exists!  Please Select other Name", MsgBoxStyle.Critical, "Data Files Name Validation")
                TxtFileName.Clear()
                Return False
            End If
            lOkay = True   '* Is Okay
            CheckVdbName = True
        End If
        Return CheckVdbName
    End Function


End Class
