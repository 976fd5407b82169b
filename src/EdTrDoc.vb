' A Windows form for adding or editing one scanned-document image record in the VistaDB table
' TRDOC, tied to a truck id. The constructor stores the truck id, document id and new-record flag.
' Load opens the table and fills the fields through LoadDocRec, Browse picks and previews an
' image, and Save writes the record and returns OK. TDOCTable is opened in Load and closed in
' FormClosing, so every handler that uses it relies on that order. The saved document id is handed
' back to the caller through SysVar.iRetNum.
Imports C1.Win.C1Report
Imports System.IO
Imports VistaDB.DDA

Public Class EdTrDoc
    Dim nTruckId, nDocId As Int64
    Dim lNewDoc As Boolean
    Private TDOCTable As IVistaDBTable

    ''' <summary>
    ''' When lN is True the form adds a record under nTr, and nDoc is only echoed back through
    ''' SysVar.iRetNum until a save assigns a new id.
    ''' </summary>
    Public Sub New(ByVal nTr As Int64, ByVal nDoc As Int64, ByVal lN As Boolean)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        nTruckId = nTr
        nDocId = nDoc
        lNewDoc = lN
    End Sub

    Private Sub LoadDocRec()
        If lNewDoc Then
            TxtDocName.Clear()
            TxtDocDesc.Clear()
            C1DDocDate.Value = Now.Date
          Else
            ' The key is the index prefix plus the id, e.g. id 42 gives "DOCID:42" on index
            ' TRDOC_DOCID. When no row matches, the controls keep their designer defaults.
            If TDOCTable.Find("DOCID:" & nDocId, "TRDOC_DOCID", False, False) Then
                TxtDocName.Text = DBFOpen.GetStrData(TDOCTable, "DocName").ToString.Trim
                TxtDocDesc.Text = DBFOpen.GetStrData(TDOCTable, "DocDesc").ToString.Trim
                If TDOCTable.Get("DocDate").IsNull Then
                    C1DDocDate.Clear()
                    Else
                    C1DDocDate.Value = TDOCTable.Get("DocDate").Value
                End If
                If DBFOpen.GetStrData(TDOCTable, "UserId").ToString.Trim.Length > 0 Then
                    ' Appends to the label's existing caption with two spaces, so it reads as the
                    ' caption, then the user id, then the change time.
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " & DBFOpen.GetStrData(TDOCTable, "UserId").ToString.Trim
                End If
                If Not TDOCTable.Get("ChgDate").IsNull Then
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " & Format(TDOCTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
                End If

                If Not TDOCTable.Get("DocImage").IsNull Then
                    ' The stored image is written out to a fixed DOC.Bmp in the user data path,
                    ' and any earlier copy is deleted first.
                    If File.Exists(SysFunc.ReturnUserDataPath.ToString + "DOC.Bmp") Then File.Delete(SysFunc.ReturnUserDataPath.ToString + "DOC.Bmp")
                    TDOCTable.GetToFile("DocImage", SysFunc.ReturnUserDataPath.ToString + "DOC.Bmp")
                    Dim fs As New FileStream(SysFunc.ReturnUserDataPath.ToString + "DOC.Bmp", FileMode.Open, FileAccess.Read)
                    Try
                        ' Copying into a new Bitmap lets the picture box keep the image after the
                        ' stream is closed in the Finally block.
                        Using img As Image = Image.FromStream(fs)
                            PBLogo.Image = New Bitmap(img)
                        End Using
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                    Finally
                        fs.Close()
                        fs.Dispose()
                    End Try
                    ' Pointing the file name at the extracted copy lets an edit pass Save's
                    ' File.Exists check and store the same image again without browsing.
                    TxtFileName.Text = SysFunc.ReturnUserDataPath.ToString + "DOC.Bmp"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releases the picture box and the table so the handle opened in Load is not kept after the
    ''' form closes.
    ''' </summary>
    Private Sub EdTrDoc_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        nTruckId = 0
        nDocId = 0
        lNewDoc = False
        PBLogo.Dispose()
        TDOCTable.Close()
        TDOCTable.Dispose()
        GC.Collect()
    End Sub

    Private Sub EdTrDoc_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus like Tab, and suppressing the key stops it from reaching the
            ' focused control.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub EdTrDoc_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        TDOCTable = DBFOpen.OpenOneFile("TRDOC")
        ToolTip.SetToolTip(Me.TxtDocName, "Enter Name of the Document for your own reference")
        ToolTip.SetToolTip(Me.TxtDocDesc, "Short Description of the Document")
        ToolTip.SetToolTip(Me.C1DDocDate, "Date Document saved in the system")
        ToolTip.SetToolTip(Me.TxtFileName, "Enter Document File Name to upload. Requires Full File Name plus File Path")
        ToolTip.SetToolTip(Me.BtnBrowse, "Allows you to navigate via directory tree to your file")
        ToolTip.SetToolTip(Me.BtnSave, "Save Document file and information and Exit")
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Document Information Screen")
        ' The caller sees the incoming id even if the user exits without saving. A successful save
        ' overwrites this value.
        SysVar.iRetNum = nDocId
        LoadDocRec()
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        ShowFiles()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim nId As Int64
        ' A new record needs a path before anything else is checked. For an edit, an empty path is
        ' caught by the File.Exists test below.
        If lNewDoc Then
            If TxtFileName.Text.ToString.Trim.Length = 0 Then
                MsgBox("No Document to Save.  Please Select or Enter Document file path and name", MsgBoxStyle.Critical, "Add Document Record")
                Exit Sub
            End If
        End If
        If Not File.Exists(TxtFileName.Text.ToString.Trim) Then
            MsgBox("File does not Exist.  Please Select or Enter Document file path and name", MsgBoxStyle.Critical, "Add Document Record")
            Exit Sub
        End If
        If lNewDoc Then
            ' The new id is written together with the owning truck id, and nDocId is updated so
            ' the caller receives it.
            nId = SysFunc.ReturnNextInt64Id("TRDOC", "DOCID")
            TDOCTable.Insert()
            TDOCTable.PutInt64("DoCId", nId)
            TDOCTable.PutInt64("TruckId", nTruckId)
            nDocId = nId
        Else
            ' The row is found again because the table cursor may have moved since load, and it is
            ' locked before any field is written.
            If Not TDOCTable.Find("DOCID:" & nDocId, "TRDOC_DOCID", False, False) Then
                MsgBox("Document no longer on file.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Document Record")
                Exit Sub
            End If
            If Not DBFOpen.LockRecord(TDOCTable, "Document Record") Then
                MsgBox("Scanned Document Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Document Record")
                Exit Sub
            End If
        End If
        ' If a write or Post fails, an edited row's lock is released before the exception is
        ' rethrown. An inserted row is not unlocked here.
        Try
        TDOCTable.PutString("DocName", TxtDocName.Text.ToString.Trim)
        TDOCTable.PutString("DocDesc", TxtDocDesc.Text.ToString)
        If Not C1DDocDate.ValueIsDbNull Then
            TDOCTable.PutDateTime("DocDate", CDate(C1DDocDate.Value))
        Else
            TDOCTable.PutNull("DocDate")
        End If
        ' The whole file is read into DocImage on every save, even when the image is unchanged.
        TDOCTable.PutFromFile("DocImage", TxtFileName.Text.ToString.Trim)
        TDOCTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        TDOCTable.PutDateTime("ChgDate", Now)
        TDOCTable.Post()
        Catch
            If Not lNewDoc Then TDOCTable.Unlock(TDOCTable.CurrentRow.RowId)
            Throw
        End Try
        ' Reached only after a successful Post, so both new and edited rows are unlocked here.
        TDOCTable.Unlock(TDOCTable.CurrentRow.RowId)
        SysVar.iRetNum = nDocId
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub ShowFiles()
        Try
            With OfDialog
                .Reset()                                     'resets any previous settings
                .AddExtension = True                          'adds the default extension when none is typed
                .CheckFileExists = True                       'MUST point to a file that exists
                .CheckPathExists = True                       'Must be a valid path
                .DefaultExt = "bmp"                            'Gives a default file extension
                .DereferenceLinks = True                      'Resolves .lnk to the actual file 
                .Filter = "Image Files(*.BMP;*.JPEG;*.JPG;*.GIF;*.PNG)|*.BMP;*.JPEG;*.JPG;*.GIF;*.PNG"
                .Multiselect = False                           'only one file can be selected	
                .RestoreDirectory = True                      'resets to current directory before closing dialog
                .ShowHelp = True                             'adds help button to the dialog box	
                .ShowReadOnly = False                         'no readonly checkbox
                .Title = "Select Image File"                      'window caption
                .ValidateNames = True                         'validates for valid names before returning
                ' On OK the path goes into the text box first, so a decode failure below still
                ' leaves the chosen path in place for Save.
                If .ShowDialog() = DialogResult.OK Then
                    Dim sFileName As String = .FileName
                    TxtFileName.Text = sFileName.ToString
                    'Read image data from file and show it
                    Dim fs As New System.IO.FileStream(sFileName.ToString, FileMode.Open, FileAccess.Read)
                    Try
                        Using img As Image = Image.FromStream(fs)
                            PBLogo.Image = New Bitmap(img)
                        End Using
                    Finally
                        fs.Close() : fs.Dispose()
                    End Try
                    PBLogo.Show() : sFileName = Nothing
                End If
            End With
        Catch e As Exception
            ' Errors from the dialog or from decoding the image are shown to the user instead of
            ' propagating.
            MessageBox.Show(e.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
        End Try
    End Sub
End Class
