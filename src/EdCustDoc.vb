' Edits one customer document record held in the CUSTDOC table. On load it opens the table, puts
' the incoming document id in SysVar.iRetNum and fills the fields, either blank for a new record
' or from the row found by DOCID. Browse picks an image file and previews it. Save checks the
' file, inserts a new row or finds and locks the existing one, writes every field and the file
' contents, posts and unlocks, then returns the id through SysVar.iRetNum with DialogResult OK;
' Exit returns No. All handlers share the table handle opened in Load, and FormClosing closes it.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO
Imports VistaDB.DDA

Public Class EdCustDoc
    Dim cCustCode As String
    Dim nDocId As Long
    Dim lNewDoc As Boolean

    ''' <summary>
    ''' Table handle opened in EdCustDoc_Load and closed in FormClosing, so every other handler
    ''' relies on Load having run first.
    ''' </summary>
    Dim TDOCTable As IVistaDBTable

    ''' <summary>
    ''' cId is the customer code, used only when inserting a new row; nDoc is the id to load and
    ''' save when lN is False; lN selects new-record mode.
    ''' </summary>
    Public Sub New(ByVal cId As String, ByVal nDoc As Long, ByVal lN As Boolean)
        ' This call is required by the designer.
        InitializeComponent()
        cCustCode = cId.ToString
        nDocId = nDoc
        lNewDoc = lN
    End Sub

    Private Function DataChangedinFields() As Boolean
        Dim i As Integer
        Dim lResult As Boolean
        Dim oRow As IVistaDBRow

        oRow = TDOCTable.CurrentRow
        lResult = False
        For i = 1 To Me.Controls.Count
            If VB.Mid(Controls.Item(i).Name.ToString.Trim.ToUpper, 1, 3) = "TXT" Then
                If oRow(Controls.Item(i).Tag.ToString.Trim).Value.ToString.Trim = Controls.Item(i).Text.ToString.Trim.ToUpper Then
                    lResult = True
                    Exit For
                End If
            End If
            If VB.Mid(Controls.Item(i).Name.ToString.Trim.ToUpper, 1, 3) = "C1D" Then
                If oRow(Controls.Item(i).Tag.ToString.Trim).IsNull Then
                    lResult = True
                    Exit For
                End If
            End If
        Next i
        Return lResult
    End Function

    ''' <summary>
    ''' In new mode the fields are blanked and the date defaults to today. Otherwise the row is
    ''' found through index CUSTDOC_DOCID with a key built as "DOCID:" plus the id, so id 42 gives
    ''' "DOCID:42"; if no row matches, the fields keep their designer values.
    ''' </summary>
    Private Sub LoadDocRec()
        If lNewDoc = True Then
            TxtDocName.Clear()
            TxtDocDesc.Clear()
            C1DDocDate.Value = Now.Date
        Else
            If TDOCTable.Find("DOCID:" & nDocId, "CUSTDOC_DOCID", False, False) = True Then
                TxtDocName.Text = DBFOpen.GetStrData(TDOCTable, "DocName").ToString.Trim
                TxtDocDesc.Text = DBFOpen.GetStrData(TDOCTable, "DocDesc").ToString.Trim
                'Date Document was uploaded/modified.
                If TDOCTable.Get("DocDate").IsNull Then
                    C1DDocDate.Clear()
                Else
                    C1DDocDate.Value = TDOCTable.Get("DocDate").Value
                End If
                'User who last uploaded/modified document
                If DBFOpen.GetStrData(TDOCTable, "UserId").ToString.Trim.Length > 0 Then
                    ' LblChg keeps its designer text and grows by two spaces plus the user id,
                    ' then two spaces plus the change time.
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " & DBFOpen.GetStrData(TDOCTable, "UserId").ToString.Trim
                End If
                'Date/Time User uploaded document
                If TDOCTable.Get("ChgDate").IsNull Then
                    'leave lblchg
                Else
                    ' The pattern gives an abbreviated month, a two-digit day, a comma, the year
                    ' and a 12-hour time with seconds and AM/PM.
                    LblChg.Text = LblChg.Text.ToString.Trim & "  " & Format(TDOCTable.Get("ChgDate").Value, "MMM dd,yyyy hh:mm:ss tt")
                End If
                'load document Bmp into Picturebox
                If TDOCTable.Get("DocImage").IsNull = False Then
                    ' The stored image is written to a fixed DOC1.Bmp in the user data path, and
                    ' any earlier copy is deleted first so GetToFile starts from an empty file.
                    If File.Exists(SysFunc.ReturnUserDataPath.ToString & "DOC1.Bmp") = True Then
                        File.Delete(SysFunc.ReturnUserDataPath.ToString & "DOC1.Bmp")
                    End If
                    TDOCTable.GetToFile("DocImage", SysFunc.ReturnUserDataPath.ToString & "DOC1.BMP")
                    ' The picture is copied with New Bitmap so the PictureBox no longer needs the
                    ' stream, which is closed in Finally and frees DOC1.Bmp for the next load.
                    Dim fileStream1 As New FileStream(SysFunc.ReturnUserDataPath.ToString & "DOC1.Bmp", FileMode.Open, FileAccess.Read)
                    Try
                        Using img As Image = Image.FromStream(fileStream1)
                            PBLogo.Image = New Bitmap(img)
                        End Using
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                    Finally
                        fileStream1.Close()
                        fileStream1.Dispose()
                    End Try
                    ' Pointing TxtFileName at the extracted copy lets a save without browsing pass
                    ' the File.Exists check and store the same image again.
                    TxtFileName.Text = SysFunc.ReturnUserDataPath.ToString & "DOC1.Bmp"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releases the picture box and the table handle opened in Load.
    ''' </summary>
    Private Sub EdCustDoc_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cCustCode = Nothing
        nDocId = 0
        lNewDoc = Nothing
        PBLogo.Dispose()
        TDOCTable.Close()
        TDOCTable.Dispose()
        GC.Collect()

    End Sub

    Private Sub EdCustDoc_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Use Enter as Tab
        Select Case e.KeyCode
            Case Keys.Enter
                ' Sends a Tab so Enter moves focus to the next control.
                SendKeys.Send("{Tab}")
                ' Suppressing the key stops the Enter from reaching the focused control, so it
                ' makes no sound.
                e.SuppressKeyPress = True ' key goes no further so there is no sound!
                e.Handled = True
        End Select
    End Sub

    Private Sub EdCustDoc_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        'Open Documents File.
        TDOCTable = DBFOpen.OpenOneFile("CUSTDOC")
        ToolTip.SetToolTip(TxtDocName, "Enter Name of the Document for your own reference")
        ToolTip.SetToolTip(TxtDocDesc, "Short Description of the Document")
        ToolTip.SetToolTip(C1DDocDate, "Date Document saved in the system")
        ToolTip.SetToolTip(TxtFileName, "Enter Document File Name to upload. Requires Full File Name plus File Path")
        ToolTip.SetToolTip(BtnBrowse, "Allows you to navigate via directory tree to your file")
        ToolTip.SetToolTip(BtnSave, "Save Document file and information and Exit")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Document Information Screen")
        ' Seeds the return value with the incoming id, so a caller reading it after Exit still
        ' gets the original id.
        SysVar.iRetNum = nDocId
        LoadDocRec()

    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        ShowFiles()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        DialogResult = Windows.Forms.DialogResult.No
    End Sub

    ''' <summary>
    ''' A new record needs a file name. Both modes then need an existing file, so an edit with a
    ''' blank name also stops at the File.Exists check, because that check is False for an empty
    ''' path.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click

        Dim nId As Long

        'Finish data Check and Saving new/modifed document to file
        If lNewDoc Then
            If TxtFileName.Text.ToString.Trim.Length = 0 Then
                MsgBox("No Document to Save.  Please Select or Enter Document file path and name", MsgBoxStyle.Critical, "Add Document Record")
                Exit Sub
            End If
        End If
        If File.Exists(TxtFileName.Text.ToString.Trim) = False Then
            MsgBox("File does not Exist.  Please Select or Enter Document file path and name", MsgBoxStyle.Critical, "Add Document Record")
            Exit Sub
        End If

        If lNewDoc = True Then
            'Add a New Document Record
            nId = SysFunc.ReturnNextInt64Id("CUSTDOC", "DOCID")
            TDOCTable.Insert()
            TDOCTable.PutInt64("DoCId", nId)
            TDOCTable.PutString("Cust_Id", cCustCode.ToString.Trim)
            nDocId = nId
        Else
            'Check if Same Document is on file and lock document record in case it is currently being used.
            If TDOCTable.Find("DOCID:" & nDocId, "CUSTDOC_DOCID", False, False) = False Then
                MsgBox("Document no longer on file.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Document Record")
                Exit Sub
            Else
                If DBFOpen.LockRecord(TDOCTable, "Document Record") = False Then
                    MsgBox("Scanned Document Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Document Record")
                    Exit Sub
                End If
            End If
        End If
        'Update Document Information
        'Document Name
        Try
        TDOCTable.PutString("DocName", TxtDocName.Text.ToString.Trim)
        'Document Description
        TDOCTable.PutString("DocDesc", TxtDocDesc.Text.ToString)
        'Document Date
        If C1DDocDate.ValueIsDbNull Then
            TDOCTable.PutNull("DocDate")
        Else
            TDOCTable.PutDateTime("DocDate", CType(C1DDocDate.Value, DateTime))
        End If
        'Document Picture
        TDOCTable.PutFromFile("DocImage", TxtFileName.Text.ToString.Trim)

        'Last Changed by
        TDOCTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
        'Date Changed
        TDOCTable.PutDateTime("ChgDate", Now)

        TDOCTable.Post()  ' post buffer write
        Catch
            If Not lNewDoc Then TDOCTable.Unlock(TDOCTable.CurrentRow.RowId)
            Throw
        End Try
        ' Reached only after a successful Post.
        TDOCTable.Unlock(TDOCTable.CurrentRow.RowId) ' unlock the current row
        ' After an insert this holds the new id, so the caller can find the record just added.
        SysVar.iRetNum = nDocId
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' The dialog is reset on each call so settings from an earlier use do not carry over. The
    ''' filter limits the choice to BMP, JPEG, GIF and PNG files.
    ''' </summary>
    Private Sub ShowFiles()
        ' Display a file dialog in an effort to set the name of the file to use.
        Try
            With OfDialog
                .Reset()
                .AddExtension = True
                .CheckFileExists = True
                .CheckPathExists = True
                .DefaultExt = "bmp"
                .DereferenceLinks = True
                .Filter = "Image Files(*.BMP;*.JPEG;*.JPG;*.GIF;*.PNG)|*.BMP;*.JPEG;*.JPG;*.GIF;*.PNG"
                .Multiselect = False
                .RestoreDirectory = True
                .ShowHelp = True
                .ShowReadOnly = False
                .Title = "Select Image File"
                .ValidateNames = True
                If .ShowDialog() = DialogResult.OK Then
                    Dim sFilename As String
                    sFilename = .FileName
                    ' The path is set before the preview loads, so if the image cannot be decoded
                    ' the outer Catch shows the message but TxtFileName still holds the chosen
                    ' path.
                    TxtFileName.Text = sFilename.ToString
                    ' As in LoadDocRec, the image is copied into a new Bitmap so the file is not
                    ' kept open once the stream closes.
                    Dim fileStream1 As New FileStream(sFilename.ToString, FileMode.Open, FileAccess.Read)
                    Try
                        Using img As Image = Image.FromStream(fileStream1)
                            PBLogo.Image = New Bitmap(img)
                        End Using
                    Finally
                        fileStream1.Close()
                    End Try
                    PBLogo.Show()
                    sFilename = Nothing
                    fileStream1.Dispose()
                End If
            End With
        Catch Exc As Exception
            MessageBox.Show(Exc.Message, Me.Text, MessageBoxButtons.OK)
        End Try

    End Sub
End Class
