' Lets the user choose the folder and name of the system data file in a dialog whose DialogResult
' reports the outcome. On load it reads the last saved choice from Path.Txt in the user data
' folder, falls back to C:\ when no valid choice is found, and lists earlier choices from
' DataFile.Txt whose files still exist. Browsing, typing or picking from the list only fills the
' two text boxes. Saving checks that the file exists, stores it in SysVar, rewrites Path.Txt and
' adds the pair to DataFile.Txt if it is new. On close, SysVar is checked again and the answer
' becomes No if no data file is set.
Option Compare Text
Imports C1.Win.C1List
Imports System.ComponentModel
Public Class DataPath
    ''' <summary>
    ''' Folder the browse dialog opens in: the saved folder from Path.Txt, or "C:\" when none is
    ''' valid.
    ''' </summary>
    Private cDataPath As String
    ''' <summary>
    ''' User data folder ending in a backslash, where Path.Txt and DataFile.Txt live; set in Load
    ''' and needed later by Save and Closing.
    ''' </summary>
    Private cSysPath As String
    ''' <summary>
    ''' Data file name shared by GetDataPath, ShowFiles and BtnSave_Click; each of them overwrites
    ''' it.
    ''' </summary>
    Private cVdbFile As String
    ''' <summary>
    ''' Reads Path.Txt in cPath, which must end in a separator, as folder and name pairs; only the
    ''' last pair is kept. It returns the folder and sets SysVar only when the name is non-blank and
    ''' folder plus name exists; otherwise it returns "" and leaves SysVar unchanged.
    ''' </summary>
    Private Function GetDataPath(ByVal cPath As String) As String
        Dim cString As String = ""
        Dim rString As String = Nothing
        rString = cString.ToString
        ' A single space gives Load's file name box a value when Path.Txt is absent; callers trim
        ' it.
        cVdbFile = " "
        Try
            If System.IO.File.Exists(cPath.ToString + "Path.Txt") Then
                ' File number 1 is also used by LoadFolderList and BtnSave_Click, so each of them
                ' closes it before the next one opens it.
                FileOpen(1, cPath.ToString + "Path.Txt", OpenMode.Input)
                Do While Not EOF(1)
                    Input(1, cString)
                    Input(1, cVdbFile)
                Loop
                FileClose(1)
                cString = cString.ToString.Trim
                ' The name is joined directly to the folder, so the stored folder must end in a
                ' separator, e.g. "C:\Repair\" + "Invoice.vdb6".
                If cVdbFile.ToString.Trim.Length > 0 AndAlso System.IO.File.Exists(cString + cVdbFile.ToString.Trim) Then
                    rString = cString.ToString
                    SysVar.iDataFilePath = cString.ToString
                    SysVar.iDataFileName = cVdbFile.ToString.Trim
                End If
            End If
        Catch ex As Exception
            FileClose(1)
            MsgBox("Cannot Find System Data File Path:" + ex.ToString, MsgBoxStyle.Critical, "Set Data File Path")
        End Try
        cString = Nothing
        Return rString
    End Function
    Private Sub DataPath_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cDataPath = Nothing : cSysPath = Nothing : cVdbFile = Nothing
        GC.Collect()
    End Sub

    Private Sub DataPath_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Under Option Compare Text, the "<>" test below ignores case.
        Dim cString As String = SysFunc.ReturnUserDataPath()
        Dim rString As String = ""
        ToolTip.SetToolTip(Me.BtnBrowse, "Search and browse for the Folder where data files are stored")
        ToolTip.SetToolTip(Me.BtnSave, "Open the Selected Data File Selected")
        ToolTip.SetToolTip(Me.BtnExit, "Exit Data File Selection without saving")
        ToolTip.SetToolTip(Me.TxtPath, "Enter Path - Drive and Folder where the Data file is stored. e.g C:\Repair")
        ToolTip.SetToolTip(Me.TxtFileName, "Enter Data File Name. e.g Invoice")
        ToolTip.SetToolTip(Me.C1CFilePath, "Select Previously Opened Data File")
        cString = cString.ToString.Trim
        ' Turns e.g. "C:\Data" into "C:\Data\" so that file names can be appended directly.
        If Microsoft.VisualBasic.Right(cString.ToString, 1) <> "\" Then
            cString = cString.ToString + "\"
        End If
        cSysPath = cString.ToString
        rString = GetDataPath(cString)
        ' An empty result means Path.Txt is missing or names a file that no longer exists.
        If rString.ToString.Trim.Length = 0 Then
            cDataPath = "C:\"
        Else
            cDataPath = rString.ToString
        End If
        Me.TxtPath.Text = cDataPath.ToString
        Me.TxtFileName.Text = cVdbFile.ToString
        LoadFolderList(cString.ToString)
    End Sub

    ''' <summary>
    ''' Adds one row per folder and name pair in DataFile.Txt, skipping pairs whose file is gone.
    ''' </summary>
    Private Sub LoadFolderList(ByVal cPath As String)
        Dim cString As String = ""
        Dim cPathString As String = ""
        Dim nCount As Long = 0
        C1CFilePath.AddItemTitles("PATH - Folder;DATA FILE NAME")
        C1CFilePath.ColumnWidth = 300
        Try
            If System.IO.File.Exists(cPath + "DataFile.Txt") Then
                FileOpen(1, cPath + "DataFile.Txt", OpenMode.Input)
                Do While Not EOF(1)
                    Input(1, cString) : Input(1, cPathString)
                    If System.IO.File.Exists(cString.ToString.Trim + cPathString.ToString.Trim) Then
                        ' The ";" splits the item into the two columns; the padding is trimmed
                        ' again wherever BtnSave_Click compares or checks these cells.
                        C1CFilePath.AddItem(cString.ToString + Space(20) + ";" + cPathString.ToString + Space(20))
                        nCount = nCount + 1
                    End If
                Loop
                FileClose(1)
            End If
            ' With no usable history, the list is disabled, so its TextChanged handler cannot copy
            ' an empty row.
            If nCount = 0 Then
                Me.C1CFilePath.Enabled = False
            End If
        Catch ex As Exception
            MsgBox("Cannot Find System Data File Path:" + ex.ToString, MsgBoxStyle.Critical, "Set Data File Path")
        End Try
    End Sub

    ''' <summary>
    ''' Splits the chosen file at its last backslash (or slash, as the file dialog gives under Mono),
    ''' e.g. "C:\Repair\Invoice.vdb6" gives "C:\Repair\" and "Invoice.vdb6". The folder keeps its
    ''' trailing separator.
    ''' </summary>
    Private Sub ShowFiles()
        Dim cString As String = ""
        Try
            With Me.OfDialog
                .Reset()
                .InitialDirectory = cDataPath.ToString
                .AddExtension = True
                .CheckFileExists = True
                .CheckPathExists = True
                .DefaultExt = "vdb6"
                .DereferenceLinks = True
                .Filter = "Data files (*.VDB6)|*.VDB6|All files|*.*"

                .Multiselect = False
                .RestoreDirectory = True
                .ShowHelp = True
                .ShowReadOnly = False
                .Title = "Select System Data File and Set Data File Path"
                .ValidateNames = True
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim cFullVDBFile As String = .FileName
                    ' The scan runs from the end, so the first separator found is the last one in
                    ' the path. If none is found, the path box is cleared and cVdbFile keeps its
                    ' old value.
                    For nCount As Integer = cFullVDBFile.ToString.Trim.Length To 1 Step -1
                        If Mid(cFullVDBFile, nCount, 1) = "\" Or Mid(cFullVDBFile, nCount, 1) = "/" Then
                            cString = Mid(cFullVDBFile, 1, nCount)
                            cVdbFile = Mid(cFullVDBFile, nCount + 1)
                            Exit For
                        End If
                    Next
                    Me.TxtPath.Text = cString.ToString
                    Me.TxtFileName.Text = cVdbFile.ToString
                    cFullVDBFile = Nothing
                End If
            End With
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message, Me.Text)
        End Try
        cString = Nothing
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        ShowFiles()
    End Sub

    ''' <summary>
    ''' Saves only when the name is non-blank and folder plus name exists, so a folder typed without
    ''' a trailing backslash fails the check.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim cPath As String = Me.TxtPath.Text.ToString.Trim
        cVdbFile = Me.TxtFileName.Text.ToString.Trim
        If cVdbFile.ToString.Trim.Length > 0 Then
            If System.IO.File.Exists(cPath + cVdbFile.ToString.Trim) Then
                SysVar.iDataFilePath = cPath.ToString : SysVar.iDataFileName = cVdbFile.ToString.Trim
                ' Write puts quotes around each string so that GetDataPath's Input calls read the
                ' folder and name back as two fields.
                FileOpen(1, cSysPath + "Path.Txt", OpenMode.Output)
                Write(1, cPath.ToString)
                Write(1, SysVar.iDataFileName.ToString)
                FileClose(1)
                If System.IO.File.Exists(cPath + "DataFile.Txt") Then
                    System.IO.File.Delete(cPath + "DataFile.Txt")
                End If
                FileOpen(1, cSysPath.ToString + "DataFile.Txt", OpenMode.Output)
                Dim icnt As Integer
                Dim lExit As Boolean = False
                ' Every listed row with a non-blank folder is written back, so the history keeps
                ' all entries that still exist.
                For icnt = 0 To Me.C1CFilePath.ListCount - 1
                    ' Trim and ToUpper make the match ignore padding and case, so "c:\repair\"
                    ' matches "C:\Repair\".
                    If Me.C1CFilePath.Columns(0).CellText(icnt).ToString.Trim.ToUpper = cPath.ToString.Trim.ToUpper AndAlso Me.C1CFilePath.Columns(1).CellText(icnt).ToString.Trim.ToUpper = SysVar.iDataFileName.ToString.Trim.ToUpper Then
                        lExit = True
                    End If
                    If Me.C1CFilePath.Columns(0).CellText(icnt).ToString.Trim.Length > 0 Then
                        Write(1, Me.C1CFilePath.Columns(0).CellText(icnt).ToString)
                        Write(1, Me.C1CFilePath.Columns(1).CellText(icnt).ToString)
                    End If
                Next
                ' The chosen pair is appended only when no existing row matched, which keeps
                ' duplicates out.
                If lExit = False Then
                    Write(1, cPath.ToString)
                    Write(1, SysVar.iDataFileName.ToString)
                End If
                FileClose(1)
                ' Setting DialogResult on the modal form closes it, which then runs
                ' DataPath_Closing.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                MsgBox("System Data Files are not in the Folder and Drive Selected!", MsgBoxStyle.Critical, "Set System Data File Path")
            End If
        Else
            MsgBox("System Data File not in the Folder and Drive Selected!", MsgBoxStyle.Critical, "Set System Data File Path")
        End If
    End Sub

    ''' <summary>
    ''' Runs whenever the form closes, whether through Save, Exit or the window's close box.
    ''' </summary>
    Private Sub DataPath_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If SysVar.iDataFilePath.ToString.Trim.Length = 0 Then
            MsgBox("System data files missing.", MsgBoxStyle.Critical, "System Data File Verification")
            Me.DialogResult = Windows.Forms.DialogResult.No
            Exit Sub
        End If
        ' Reads Path.Txt again; this updates SysVar only if the saved pair still points to an
        ' existing file.
        GetDataPath(cSysPath)
        If SysVar.iDataFilePath.ToString.Trim.Length = 0 Then
            MsgBox("System data files missing.", MsgBoxStyle.Critical, "System Data File Verification")
            Me.DialogResult = Windows.Forms.DialogResult.No
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected row's folder and name into the text boxes, where Save reads them.
    ''' </summary>
    Private Sub C1CFilePath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1CFilePath.TextChanged
        Me.TxtPath.Text = Me.C1CFilePath.Columns(0).CellText(Me.C1CFilePath.SelectedIndex).ToString
        Me.TxtFileName.Text = Me.C1CFilePath.Columns(1).CellText(Me.C1CFilePath.SelectedIndex).ToString
    End Sub
End Class
