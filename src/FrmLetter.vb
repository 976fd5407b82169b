' Edits letters and documents in a rich text editor and stores each one in the LETTERS table as
' the editor's XML text, under a numeric LETTERID and a name that must be unique. The table handle
' TLETTable is opened on Load and closed on FormClosing, and every other method works through it.
' nLetterId and lNewDoc record which row is on screen and whether the next save inserts a new row
' or updates that one. Toolbar clicks are dispatched to open, save, delete, print and e-mail
' routines. PrintDocumentLetter builds a FlexReport from company values in SysVar.TSysValueTable
' plus the editor content written out as an .HTML file, and either previews it or hands the file
' name to the e-mail path.
Option Compare Text
Imports VistaDB.DDA
Imports C1.Win.FlexReport.CustomFields
Imports System.IO
Imports C1.Win.FlexReport
Public Class FrmLetter
    ''' <summary>
    ''' LETTERID of the record on screen, or 0 when none is loaded; SaveDoc, DeleteDoc and the name
    ''' validation all key on it.
    ''' </summary>
    Private nLetterId As Int64
    ''' <summary>
    ''' True means the next SaveDoc inserts a new row with a fresh id; it becomes False once a
    ''' record is loaded or a save is attempted.
    ''' </summary>
    Private lNewDoc As Boolean
    ''' <summary>
    ''' Shared table handle; each Find moves its current row, so SaveDoc re-finds the row by id
    ''' before updating instead of trusting wherever an earlier lookup left it.
    ''' </summary>
    Private TLETTable As IVistaDBTable
    Private Sub FrmLetter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        ' OPEN ALL FILES NEEDED 
        '
        TLETTable = DBFOpen.OpenOneFile("LETTERS")
        SysFunc.LoadSysLogoFile()
        nLetterId = 0
        lNewDoc = True
        '
        TxtLetterName.Text = ""
        ' Names are typed in upper case, and the validation also upper-cases before the lookup, so
        ' typed names and stored keys compare alike.
        TxtLetterName.CharacterCasing = CharacterCasing.Upper
        ToolTip.SetToolTip(TxtLetterName, "Enter Letter/Document Name - Must be Unique")
        C1SpellCheck.SetActiveSpellChecking(C1EditorLetter, C1EditorLetter.GetActiveXInstance(), True)

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub FrmLetter_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '
        '
        ' CLOSE ALL FILES WHEN EXITING PROGRAM 
        '
        TLETTable.Close()
        TLETTable.Dispose()
        '
        nLetterId = 0
        lNewDoc = False
        '
        GC.Collect()
    End Sub


    Private Sub TSMenu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles TSMenu.ItemClicked
        Dim sTool As String

        ' The clicked item's name, trimmed and upper-cased, selects the action below.
        sTool = e.ClickedItem.Name.ToString().Trim().ToUpper()
        '
        Select Case sTool
            Case "TSMENUNEW"
                lNewDoc = True
                nLetterId = 0
                ' A blank XmlDocument clears the editor; TxtLetterName keeps its text, so the user
                ' is sent there to enter a new name.
                C1EditorLetter.Document = New Xml.XmlDocument()
                TxtLetterName.Focus()
            Case "TSMENUOPEN"
                OpenDoc()
            Case "TSMENUSAVE"
                SaveDoc()
            Case "TSMENUDELETE"
                DeleteDoc()
            Case "TSMENUUNDO"
                C1EditorLetter.Undo()
            Case "TSMENUREDO"
                C1EditorLetter.Redo()
            Case "TSMENUCOPY"
                C1EditorLetter.Copy()
            Case "TSMENUPASTE"
                C1EditorLetter.Paste()
            Case "TSMENUIMAGE"
                C1EditorLetter.ShowDialog(C1.Win.C1Editor.DialogType.Image)
            Case "TSMENUPRINT"
                C1EditorLetter.PrintPreview()
            Case "TSMENUEMAIL"
                EMailDocument()
            Case "TSMENUEXIT"
                Close()
        End Select

    End Sub
    Private Sub EMailDocument()
        '
        ' E-MAIL OUTPUT FILE CREATED
        '
        Dim sSubject, sFileName As String

        ' Needs a non-empty name. PrintDocumentLetter(True) builds the HTML file without opening
        ' the preview, and only the bare file name is passed to EmailHTM.
        If (MsgBox("E-Mail Document Displayed?", MsgBoxStyle.YesNo, "E-Mail Document")) = MsgBoxResult.Yes Then

            If TxtLetterName.Text.ToString.Trim.Length > 0 Then
                sFileName = PrintDocumentLetter(True)
                sSubject = "Document - " & TxtLetterName.Text.ToString.Trim
                '
                Dim C1EContact As EmailHTM
                C1EContact = New EmailHTM(
                    "", "", "", sSubject, sFileName.ToString)
                C1EContact.ShowDialog(Me)
                C1EContact.Dispose()
                '
                Me.Refresh()
                GC.Collect()
            Else
                MsgBox("No Text to E-Mail", MsgBoxStyle.Critical, "E-Mail Document")
            End If
        End If


    End Sub

    Private Sub DeleteDoc()

        If TxtLetterName.Text.ToString.Trim.Length > 0 Then
            If (MsgBox("Are you sure you want to Delete displayed document?", MsgBoxStyle.YesNo, "Delete Displayed Document")) = MsgBoxResult.Yes Then
                ' Removes the row whose LETTERID equals nLetterId; lNewDoc is then set True so a
                ' later save inserts a new row rather than updating the deleted one.
                DBFOpen.DeleteInt64RecordFromTable("LETTERS", "LETTERID", nLetterId)
                '
                lNewDoc = True
                TxtLetterName.Text = ""
                TxtLetterName.Focus()
                C1EditorLetter.Document = New Xml.XmlDocument()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the row was written. It returns False when the name is empty or an
    ''' existing row cannot be found or locked, and OpenDoc uses that result to abort.
    ''' </summary>
    Private Function SaveDoc() As Boolean
        Dim lCanSave As Boolean
        Dim nId As Int64
        '
        lCanSave = True
        '
        If TxtLetterName.Text.ToString.Trim.Length = 0 Then
            MsgBox("Please Enter Letter/Document Name - Required", MsgBoxStyle.Critical, "Letter/Document Name Validation")
            lCanSave = False
        End If
        If lCanSave = True Then
            '
            If lNewDoc = True Then
                ' A new id is taken from ReturnNextInt64Id, and the row is inserted with that id
                ' before the other fields are filled; nLetterId takes the id so later saves update
                ' this row.
                nId = SysFunc.ReturnNextInt64Id("LETTERS", "LETTERID")
                TLETTable.Insert()
                TLETTable.PutInt64("LetterId", nId)
                nLetterId = nId
            Else
                ' Find takes a "COLUMN:value" key plus the index name; if the row for nLetterId is
                ' not found, nothing is written.
                If TLETTable.Find("LETTERID:" & nLetterId, "LETTERS_LETTERID") = False Then
                    MsgBox("Letter/Document Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Letter/Document Record")
                    lCanSave = False
                Else
                    ' The row must also be locked by LockRecord before it is changed.
                    If DBFOpen.LockRecord(TLETTable, "Letter/Document record") = False Then
                        MsgBox("Letter/Document Record Locked by another.  Cannot Save record.", MsgBoxStyle.Critical, "Save Changes to Letter/Document Record")
                        lCanSave = False
                    End If
                End If
            End If
            If lCanSave = True Then
                TLETTable.PutString("LetterName", TxtLetterName.Text.ToString.Trim)
                TLETTable.PutString("LetterText", C1EditorLetter.SaveXml)
                TLETTable.PutString("UserId", SysVar.iUserId.ToString.Trim)
                TLETTable.PutDateTime("ChgDate", Now())
                ' Post writes the name, the editor XML, the user id and the change time in one
                ' step; the row lock is then released by its row id.
                TLETTable.Post()
                '
                TLETTable.Unlock(TLETTable.CurrentRow.RowId)
            End If
            lNewDoc = False
        End If
        SaveDoc = lCanSave
    End Function

    Private Sub OpenDoc()
        '
        ' OPEN SELECTED DOCUMENT TITLE
        '
        Dim nLetId As Int64
        Dim sStr As System.Text.StringBuilder
        '
        If C1EditorLetter.IsDirty = True Then
            If (MsgBox("Current Document modified. You want to Save it before opening another?",
                       MsgBoxStyle.YesNo,
                       "Save Current Document")) = MsgBoxResult.Yes Then
                If SaveDoc() = False Then
                    Exit Sub
                End If
            End If
        End If
        '
        SysVar.iStrData = ""
        Dim LetterGet As FrmGetLetter
        LetterGet = New FrmGetLetter()
        If LetterGet.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Val reads the leading number, so "12" gives 12, while an empty or non-numeric value
            ' gives 0 and nothing is loaded.
            nLetId = CLng(Val(SysVar.iStrData.ToString))

            If nLetId > 0 Then
                nLetterId = nLetId
                If TLETTable.Find("LETTERID:" & nLetterId, "LETTERS_LETTERID") = True Then
                    TxtLetterName.Text = DBFOpen.GetStrData(TLETTable, "LetterName").ToString.Trim
                    '
                    ' WRITE CURRENT LETTER TEXT TO FILE LETTER.TXT BEFORE OPENING FILE
                    '
                    sStr = New System.Text.StringBuilder()
                    sStr.Append(TLETTable.CurrentRow("LetterText").Value.ToString())
                    ' LoadXml is given a file path here, so the stored LetterText is first written
                    ' to Letter.TXT in the user data path, replacing that file on each open.
                    System.IO.File.WriteAllText(SysFunc.ReturnUserDataPath.ToString & "Letter.TXT", sStr.ToString)
                    C1EditorLetter.LoadXml(SysFunc.ReturnUserDataPath.ToString & "Letter.TXT")
                    '
                    lNewDoc = False
                End If
            End If
        End If
        LetterGet.Dispose()

    End Sub
    Private Sub TxtLetterName_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtLetterName.Validating
        '
        ' VALIDATE LETTER/DOCUMENT NAME - MUST BE UNIQUE
        '
        Dim sStr As String

        ' An empty name skips the check; otherwise the name is padded to 50 with FillInSpace and
        ' passed through PrepareStr to form the LETTERS_LETTERNAME key.
        sStr = TxtLetterName.Text.ToString.Trim.ToUpper
        If sStr.ToString.Length > 0 Then
            sStr = SysFunc.FillInSpace(sStr.ToString, 50)
            If TLETTable.Find("LETTERNAME:" & SysFunc.PrepareStr(sStr.ToString), "LETTERS_LETTERNAME") = True Then
                '
                ' RECORD ALREADY EXISTS 
                '
                If (lNewDoc = True) Then
                    MsgBox("Letter/Document Name already on File. Please enter a Unique Name.", MsgBoxStyle.Critical, "Letter/Document Name Validation")
                    TxtLetterName.Text = ""
                Else
                    If nLetterId <> DBFOpen.GetInt64Data(TLETTable, "LetterId") Then
                        MsgBox("Letter/Document Name already on File. Please enter a Unique Name.", MsgBoxStyle.Critical, "Letter/Document Name Validation")
                        If TLETTable.Find("LETTERID:" & nLetterId, "LETTERS_LETTERID") = True Then
                            TxtLetterName.Text = DBFOpen.GetStrData(TLETTable, "LetterName").ToString.Trim
                        End If
                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' lRetFile True skips the viewer. The return value is the HTML file name without its folder,
    ''' e.g. "LETT.HTML".
    ''' </summary>
    Private Function PrintDocumentLetter(ByVal lRetFile As Boolean) As String
        Dim bmpImage As Image
        Dim sCompName, sAddr As String
        Dim RepVu As FrmFlexViewer
        Dim oField1 As SuperLabel
        Dim sHTMFilePdfExt As String
        '
        bmpImage = Image.FromFile(SysFunc.ReturnUserDataPath.ToString & "Logo.Bmp")
        ' A fresh report definition named LETTERS is loaded from LETTER.FLXR in the startup folder
        ' on each call.
        C1RepLetter = New C1.Win.FlexReport.C1FlexReport()
        C1RepLetter.Load(System.Windows.Forms.Application.StartupPath & "\LETTER.FLXR", "LETTERS")

        ' Moves to the first row of the system values table, which supplies every company field
        ' read below.
        SysVar.TSysValueTable.First()
        '
        ' CREATE COMPANY LOGO TEXT -- ON REPORT HEADER AREA
        '
        DirectCast(C1RepLetter.Fields("Logo"), C1.Win.FlexReport.ImageField).Picture = bmpImage
        '
        ' CREATE COMPANY NAME TEXT -- ON REPORT HEADER AREA
        '
        With DirectCast(C1RepLetter.Fields("CompName"), C1.Win.FlexReport.TextField)
            sCompName = DBFOpen.GetStrData(SysVar.TSysValueTable, "Company").ToString
            '
            TryCast(C1RepLetter.Fields("CompName"), C1.Win.FlexReport.TextField).Font.Size = 14
            TryCast(C1RepLetter.Fields("CompName"), C1.Win.FlexReport.TextField).Font.Bold = True
            TryCast(C1RepLetter.Fields("CompName"), C1.Win.FlexReport.TextField).Align = FieldAlignEnum.CenterTop
            .Text = sCompName.ToString.Trim
        End With
        '
        ' CREATE COMPANY ADDRESS -- ON DETAIL -- NOT AVAIL THROUGH HTML IMPORT -- ON LEFT 
        '
        sCompName = DBFOpen.GetStrData(SysVar.TSysValueTable, "City").ToString.Trim
        ' Builds the address text; with Addr1 "A", Addr2 empty, City "C", Province "P" and
        ' PostalCode "Z" the first line is "A  C,  P   Z". The phone and fax line follows, then a
        ' blank line, then e-mail and web site.
        sCompName = sCompName.ToString & ",  " & DBFOpen.GetStrData(SysVar.TSysValueTable, "Province").ToString.Trim
        sCompName = sCompName.ToString & "   " & DBFOpen.GetStrData(SysVar.TSysValueTable, "PostalCode").ToString.Trim
        '
        sAddr = DBFOpen.GetStrData(SysVar.TSysValueTable, "Addr1").ToString.Trim
        If DBFOpen.GetStrData(SysVar.TSysValueTable, "Addr2").ToString.Trim.Length > 0 Then
            sAddr = sAddr.ToString.Trim & "   " & DBFOpen.GetStrData(SysVar.TSysValueTable, "Addr2").ToString.Trim
        End If
        sAddr = sAddr.ToString & "  " & sCompName.ToString.Trim
        sAddr = sAddr.ToString & vbCrLf
        ' PHONE/FAX LINE 
        sCompName = "Telephone " & SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TSysValueTable, "Phone").ToString).ToString.Trim
        If DBFOpen.GetStrData(SysVar.TSysValueTable, "Fax").ToString.Trim.Length > 0 Then
            sCompName = sCompName.ToString & "   FAX  " & SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TSysValueTable, "Fax").ToString).ToString.Trim
        End If
        sAddr = sAddr.ToString & sCompName.ToString.Trim
        sAddr = sAddr.ToString & vbCrLf & vbCrLf
        '
        ' EMAIL/WEBSITE LINE
        '
        sCompName = ""
        If DBFOpen.GetStrData(SysVar.TSysValueTable, "EMail").ToString.Trim.Length > 0 Then
            sCompName = DBFOpen.GetStrData(SysVar.TSysValueTable, "EMail").ToString.Trim & vbCrLf
        End If
        If DBFOpen.GetStrData(SysVar.TSysValueTable, "WebSite").ToString.Trim.Length > 0 Then
            sCompName = sCompName.ToString & DBFOpen.GetStrData(SysVar.TSysValueTable, "WebSite").ToString.Trim
        End If
        sAddr = sAddr.ToString & sCompName.ToString.Trim
        '
        With DirectCast(C1RepLetter.Fields("COMPADDR"), C1.Win.FlexReport.TextField)
            TryCast(C1RepLetter.Fields("COMPADDR"), C1.Win.FlexReport.TextField).Font.Size = 8
            TryCast(C1RepLetter.Fields("COMPADDR"), C1.Win.FlexReport.TextField).Font.Bold = False
            TryCast(C1RepLetter.Fields("COMPADDR"), C1.Win.FlexReport.TextField).Align = FieldAlignEnum.CenterBottom
            .Text = sAddr.ToString.Trim
        End With
        '
        ' LOAD LETTER DATA  - CORRECT FILE FIRST 
        '
        oField1 = DirectCast(C1RepLetter.Fields("LETTERDATA"), C1.Win.FlexReport.CustomFields.SuperLabel)
        ' Tries LETT.HTML, then LETT1.HTML, LETT2.HTML and so on, keeping the first name that
        ' CheckIfFileInUse reports free; Str adds a leading space that Trim removes.
        sCompName = "LETT"
        For nI = 1 To 99
            If (SysFunc.CheckIfFileInUse(sCompName.ToString.Trim & ".HTML")) = False Then Exit For
            sCompName = "LETT" + Str(nI).ToString.Trim
        Next
        sCompName = sCompName.ToString.Trim & ".HTML"
        sHTMFilePdfExt = sCompName.ToString
        sCompName = SysFunc.ReturnUserDataPath() & sCompName.ToString.Trim
        '
        C1EditorLetter.SaveXml(sCompName.ToString)
        '
        oField1.AutoHeight = C1.Win.FlexReport.AutoSizeBehavior.CanGrow
        oField1.Text = IO.File.ReadAllText(sCompName.ToString)

        If lRetFile = False Then
            RepVu = New FrmFlexViewer(C1RepLetter)
            RepVu.ShowDialog(Me)
            RepVu.Dispose()
        End If

        ' The report is disposed and cleared each time, and the next call builds a new one, so
        ' nothing from this run carries over.
        C1RepLetter.Dispose()
        C1RepLetter = Nothing
        bmpImage.Dispose()

        PrintDocumentLetter = sHTMFilePdfExt.ToString.Trim
    End Function

End Class
