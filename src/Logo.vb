''' <summary>
''' Lets the user view and replace the company logo kept in the "CompLogo" field of the first row of
''' SysVar.TSysValueTable. On load the stored image is written out to Logo.Bmp in the user data
''' folder and previewed in PBLogo. Browsing loads a chosen file into the preview and TxtFileName,
''' and saving stores whichever file TxtFileName names back into the field under a record lock, then
''' rewrites Logo.Bmp. Load and save both call First() so they read and write the same row.
''' </summary>
Public Class Logo

    ' ************************************************************************************************
    '                       Cleanup before ending program execution
    ' ************************************************************************************************
    Private Sub Logo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        GC.Collect()

    End Sub

    ' ************************************************************************************************
    '                       Read in Current Parameter Settings upon Encrance to screen
    ' ************************************************************************************************
    Private Sub Logo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' UserFilePath is joined straight to "Logo.Bmp" with no separator, so the returned path
        ' must already end in one for the file to land inside that folder.
        Dim UserFilePath As String = SysFunc.ReturnUserDataPath.ToString

        '***************************************************************
        '           Set Tool Bar Tips as Filled
        '***************************************************************
        ToolTip.SetToolTip(BtnBrowse, "Search and browse logo file")
        ToolTip.SetToolTip(BtnSave, "Save the Logo Selected")
        ToolTip.SetToolTip(BtnExit, "Exit Logo File Selection without saving")
        ' Moves to the first row, whose CompLogo field is the one extracted below.
        SysVar.TSysValueTable.First()

        '***************************************************************
        '           Delete existing logo file if one previously existed.
        '***************************************************************
        If System.IO.File.Exists(SysFunc.ReturnUserDataPath.ToString & "Logo.Bmp") = True Then
            ' Removes the old copy so the file opened next holds only what GetToFile writes for
            ' the current field value.
            System.IO.File.Delete(SysFunc.ReturnUserDataPath.ToString & "Logo.Bmp")
        End If
        SysVar.TSysValueTable.GetToFile("CompLogo", SysFunc.ReturnUserDataPath.ToString & "Logo.Bmp")
        Using Fs As New System.IO.FileStream(UserFilePath.ToString & "Logo.Bmp", IO.FileMode.Open, IO.FileAccess.Read)
            Using Img As Image = Image.FromStream(Fs)
                ' Copying into a new Bitmap lets the picture box keep the image after the stream
                ' and Img are disposed, and leaves Logo.Bmp unlocked so Save can delete and
                ' rewrite it.
                PBLogo.Image = New Bitmap(Img)
            End Using
        End Using

        '***************************************************************
        '           Set Form Values
        '***************************************************************
        TxtFileName.Text = UserFilePath & "Logo.Bmp"

    End Sub
    ' ************************************************************************************************
    '                       Let the user select a logo file for upload
    ' ************************************************************************************************
    Private Sub ShowFiles()   'Globally allow the user to select a file for upload

        Try

            With OfDialog
                ' Clears settings left from an earlier browse before they are set again.
                .Reset()
                .AddExtension = True
                .CheckFileExists = True
                .CheckPathExists = True
                .DefaultExt = "bmp"
                .DereferenceLinks = True
                ' The image filter comes first and is the default; with "All files" a non-image
                ' can be picked, and decoding it throws into the Catch below.
                .Filter = ("Image Files(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF|All files (*.*)|*.*")
                .Multiselect = False
                .RestoreDirectory = True
                .ShowHelp = True
                .ShowReadOnly = False
                .Title = "Select System Logo File"
                .ValidateNames = True

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim UploadFileName As String = .FileName
                    ' The name is set before decoding, so TxtFileName changes even when the image
                    ' fails to load and the preview keeps the old picture.
                    TxtFileName.Text = UploadFileName.ToString

                    Using Fs As New System.IO.FileStream(UploadFileName.ToString, IO.FileMode.Open, IO.FileAccess.Read)
                        Using Img As Image = Image.FromStream(Fs)
                            PBLogo.Image = New Bitmap(Img)
                        End Using
                    End Using
                    PBLogo.Show()
                End If

            End With

        Catch ex As Exception
            ' Any failure to open or decode is reported under the form caption, and the form stays
            ' open.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK)
        End Try

    End Sub
    ' ************************************************************************************************
    '                       Browse for a logo file
    ' ************************************************************************************************
    Private Sub BtnBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnBrowse.Click

        '***********************************************************************
        '          Call Procedure to display graphic file images
        '***********************************************************************
        ShowFiles()
    End Sub

    ' ************************************************************************************************
    '                       Close the Screen
    ' ************************************************************************************************
    Private Sub BtnExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnExit.Click
        ' Exit also returns OK, so a caller cannot tell it apart from a save by DialogResult
        ' alone; setting it closes a modally shown form.
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ' ************************************************************************************************
    '                       Saves Logo Just entered.
    ' ************************************************************************************************
    Private Sub BtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        ' Save works from the path in the text box, not from the image in the preview.
        Dim InitialFile As String = TxtFileName.Text.ToString.Trim

        If MsgBox("Save Logo File for Use in printing Invoices?", MsgBoxStyle.YesNo, "Logo") = MsgBoxResult.Yes Then

            SysVar.TSysValueTable.First()
            ' When the lock is refused (LockRecord has said so) nothing is written to the table and
            ' the form stays open.
            If DBFOpen.LockRecord(SysVar.TSysValueTable, "Logo Record") = True Then
                ' The file goes into the field, is posted, and only then is the row unlocked, so
                ' the write happens while the lock is held.
                SysVar.TSysValueTable.PutFromFile("CompLogo", InitialFile.ToString)
                SysVar.TSysValueTable.Post()
                SysVar.TSysValueTable.Unlock(SysVar.TSysValueTable.CurrentRow.RowId)
            Else
                Exit Sub
            End If

            '***************************************************************
            '           Delete existing logo file if one previously existed.
            '***************************************************************
            If System.IO.File.Exists(SysFunc.ReturnUserDataPath.ToString & "Logo.Bmp") = True Then
                System.IO.File.Delete(SysFunc.ReturnUserDataPath.ToString & "Logo.Bmp")
            End If

            ' If InitialFile was Logo.Bmp itself, it was already read into the field above before
            ' being deleted, so it is recreated from the stored data.
            SysVar.TSysValueTable.GetToFile("CompLogo", SysFunc.ReturnUserDataPath.ToString & "Logo.Bmp")
            ' The form closes only after a confirmed, locked save; answering No leaves it open.
            DialogResult = Windows.Forms.DialogResult.OK

        End If

    End Sub
End Class
