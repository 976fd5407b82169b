Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports VistaDB
Imports VistaDB.Provider

Imports System
Imports System.Data


Imports DrawingText = System.Drawing.Text
Imports Drawing2d = System.Drawing.Drawing2D
Imports Imaging = System.Drawing.Imaging
Imports System.Drawing.Printing
Imports C1.C1Preview

Public Class PrLetterH
    Dim cFileName As String

    Private Sub PrLetterH_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The print document is released here as the form closes.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrLetterH_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter acts as Tab on every control except the letter box, where it must stay a line
        ' break; KeyPreview lets the form see the key first.
        If Me.ActiveControl.Name.ToString.ToUpper <> "RLETTER" Then
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    Private Sub PrLetterH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadSysLogoFile()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        cFileName = ""
        ' Misspellings in the letter are marked while typing.
        C1SpellCheck.SetActiveSpellChecking(RLetter, True)
    End Sub

    ''' <summary>
    ''' Sets 0.4 inch margins on all sides, builds the letterhead and adds the letter text to the
    ''' document body.
    ''' </summary>
    Private Sub PrintLHead()
        Cursor.Current = Cursors.WaitCursor
        Pdoc.PageLayout.PageSettings.LeftMargin = ".4in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".4in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".4in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".4in"
        MakeHeader()
        ' The RTF keeps the fonts and styling chosen in the editor.
        Dim rich1 As New RenderRichText(RLetter.Rtf)                            'add letter text to body
        Pdoc.Body.Children.Add(rich1)
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds a table of logo, red underlined company name and italic address lines from SYSVALUE.
    ''' </summary>
    Private Sub MakeHeader()
        Dim rt As New RenderTable(Pdoc)                                         'create header table
        ' As the page header this table repeats on every page of the letter.
        Pdoc.PageLayout.PageHeader = rt                                         'place instance table in header
        rt.Style.Borders.Bottom = LineDef.Default                               'add border to bottom
        rt.Style.Spacing.Bottom = "3mm"                                          'add bottom spacing
        rt.Cols(0).SizingMode = TableSizingModeEnum.Auto                        'auto width for col 1
        rt.Cols(2).SizingMode = TableSizingModeEnum.Auto                        'auto width for col 3
        rt.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Center                   'set center justification for col 1
        rt.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Right                    'set right justification for col 2
        rt.Style.MeasureTrailingSpaces = True
        Dim DPath As String = ReturnUserDataPath.ToString                       'set initial data path

        Dim yLogo As New RenderImage                                            'instantiate render image
        ' DPath must end with a path separator because the file name is appended directly;
        ' Image.FromFile throws if Logo.Bmp is missing; the header keeps a copy, so the file is
        ' released at once.
        Using fImg As Image = Image.FromFile(DPath.ToString & "Logo.Bmp")      'load logo from data path
            yLogo.Image = New Bitmap(fImg)
        End Using
        yLogo.Height = "2cm"                                                    'specify height
        rt.Cells(0, 0).RenderObject = yLogo                                     'place in column 1
        ' The logo covers rows 0 to 3, beside the company name in row 0 and the address cell that
        ' spans rows 1 to 3.
        rt.Cells(0, 0).SpanRows = 4                                             'merge four rows
        rt.Cells(0, 1).Style.TextAlignHorz = AlignHorzEnum.Center               'justify center for company name
        rt.Cells(0, 1).Text = iClientName.ToString.Trim                         'add title
        rt.Cells(0, 1).Style.TextColor = Color.Red                              'set text color
        rt.Cells(0, 1).Style.FontSize = 18                                      'set font size
        rt.Cells(0, 1).Style.FontUnderline = True

        Dim Addr1 As String = ""                                                'instantiate addr1
        Dim Addr2 As String = ""                                                'instantiate addr2
        Dim Addr3 As String = ""                                                'instantiate addr3
        Dim Addr4 As String = ""                                                'instantiate addr4
        Dim TBool As Boolean = True
        Dim SDs As New DataSet()                                                'creste dataset for query
        Dim SQLQuery2 As String = "SELECT COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE FROM SYSVALUE"
        ' The loop ends when Fill succeeds or the user cancels, so a lasting connection or SQL error
        ' shows this message again on every Retry.
        While TBool = True                                                      'loop untiul get connection
            Try
                Dim VData As New VistaDBDataAdapter()                           'create data adapter
                VData.SelectCommand = New VistaDBCommand(SQLQuery2.ToString, TConn)             'pass query and connection
                VData.Fill(SDs, "SYSVALUE")                             'pass data set and dataviewname
                TBool = False                                                   'get out
                VData.Dispose()                                                 'dispose of of connection
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    TBool = False
                    If Not SDs.Tables.Contains("SYSVALUE") Then SDs.Tables.Add("SYSVALUE")
                End If
            End Try
        End While

        ' Addr1 to Addr4 are rebuilt on each row, so when SYSVALUE has several rows the last row's
        ' values reach the header; with no rows they stay empty.
        For Inty As Integer = 0 To SDs.Tables("SYSVALUE").Rows.Count - 1        'cycle through table rows
            Addr2 = SDs.Tables("SYSVALUE").Rows(Inty).Item("ADDR1").ToString.Trim
            If SDs.Tables("SYSVALUE").Rows(Inty).Item("ADDR2").ToString.Trim.Length > 0 Then
                Addr2 = Addr2 & "   " & SDs.Tables("SYSVALUE").Rows(Inty).Item("ADDR2").ToString.Trim
            End If                                                              'extract data and put into address
            Addr3 = SysFunc.CityProv(SDs.Tables("SYSVALUE").Rows(Inty).Item("CITY").ToString, SDs.Tables("SYSVALUE").Rows(Inty).Item("PROVINCE").ToString, "").ToString.Trim
            Addr3 = Addr3 & " " & SDs.Tables("SYSVALUE").Rows(Inty).Item("POSTALCODE").ToString.Trim
            Addr1 = "Telephone " & SysFunc.ReturnPhoneFormat(SDs.Tables("SYSVALUE").Rows(Inty).Item("PHONE").ToString).ToString.Trim
            If SDs.Tables("SYSVALUE").Rows(Inty).Item("FAX").ToString.Trim.Length > 0 Then
                Addr1 = Addr1 & "   FAX  " & SysFunc.ReturnPhoneFormat(SDs.Tables("SYSVALUE").Rows(Inty).Item("FAX").ToString).ToString.Trim
            End If
            Addr4 = ""
            If SDs.Tables("SYSVALUE").Rows(Inty).Item("EMAIL").ToString.Trim.Length > 0 Then
                Addr4 = Addr4 & SDs.Tables("SYSVALUE").Rows(Inty).Item("EMAIL").ToString.Trim
            End If
            If SDs.Tables("SYSVALUE").Rows(Inty).Item("WEBSITE").ToString.Trim.Length > 0 Then
                Addr4 = Addr4 & "  " & SDs.Tables("SYSVALUE").Rows(Inty).Item("WEBSITE").ToString.Trim
            End If
            Addr4 = Addr4.ToString.Trim
        Next
        SDs.Dispose()                                                           'dispose of dataset
        rt.Cells(1, 1).Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Cells(1, 1).Text = Addr2.ToString.Trim & vbCrLf & Addr3.ToString.Trim & vbCrLf & Addr1.ToString.Trim & vbCrLf & " " & vbCrLf & Addr4.ToString.Trim & vbCrLf
        rt.Cells(1, 1).Style.FontSize = 8
        rt.Cells(1, 1).SpanRows = 3
        rt.Cells(1, 1).Style.FontItalic = True
        rt.Cells(1, 1).Style.TextAlignVert = AlignVertEnum.Center
    End Sub

    Private Sub TSMenu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TSMenu.ItemClicked
        ' Buttons are told apart by their designer names, upper-cased, so a renamed button stops
        ' matching.
        Dim SObjectName As String = e.ClickedItem.Name.ToString.TrimEnd.ToUpper        'get object name
        If SObjectName = "TBOPENFILE" Then
            OpenRTFFile()
        ElseIf SObjectName = "TBSAVE" Then
            SaveRTFFile()
        ElseIf SObjectName = "TBFONTS" Then
            If FontShow.ShowDialog() = DialogResult.OK Then
                ' Only the selected text, or the insertion point when nothing is selected, takes
                ' the new font.
                RLetter.SelectionFont = FontShow.Font
            End If
            RLetter.Show()
            RLetter.Focus()
        ElseIf SObjectName = "TBPRINT" Then
            Cursor.Current = Cursors.WaitCursor
            PrintLHead()
            Pdoc.Generate()                                                     'speed generation of pages
            Dim PrObj As New PreviewNew(Pdoc, "Print Letter Head", True)
            PrObj.Show(Me)
            PrObj.Dispose()
            ' PrintLHead adds the letter to the body each time, so clearing here keeps the next
            ' print from repeating the letter text.
            Pdoc.Clear()                                                    'clear printing buffer
            GC.Collect()                                                        'get rid of recovered memory
            Me.Focus()
            Cursor.Current = System.Windows.Forms.Cursors.Default
        ElseIf SObjectName = "TBEMAIL" Then
            EMailDoc()
        ElseIf SObjectName = "TBEXIT" Then
            Me.Close()
        End If
    End Sub

    Private Sub EMailDoc()
        Dim Mpass As Microsoft.VisualBasic.MsgBoxResult                         'declare passvalue
        Mpass = MsgBox("E-Mail in PDF format?", MsgBoxStyle.YesNo, "E-Mail Document")
        If Mpass = MsgBoxResult.Yes Then
            Cursor.Current = Cursors.WaitCursor
            Dim WaitScreen As New FrmStatus
            WaitScreen.Show("Creating PDF File.... Please wait.....")
            PrintLHead()
            ' The PDF always goes to the same name in the user data path, replacing any earlier
            ' one, and the mail form is given only that name.
            Pdoc.Export(ReturnUserDataPath.ToString & "LETDOC.PDF", True)
            Pdoc.Clear()                                                        'clear printing buffer
            WaitScreen.Dispose()
            Dim MailAddress As String = ""                                      'mail recipient
            Dim MailBody As String = "Document Attached in PDF format"          'mail body
            Dim DocumentS As String = "Re: Document"                            'mail subject
            Dim eMailD As New EMail(MailAddress.ToString, " ", " ", MailBody.ToString, "LETDOC.PDF", DocumentS.ToString) 'pass mail variables
            eMailD.ShowDialog(Me)                                               'diaog mail
            eMailD.Dispose()                                                    'get rid of mail
            Cursor.Current = System.Windows.Forms.Cursors.Default
            GC.Collect()                                                        'kill off recovered memory
        End If
    End Sub

    Private Sub OpenRTFFile()
        cFileName = ""
        OpenFileDialog.Filter = "Letter|*.LET"                                  'file filter
        OpenFileDialog.Title = "Open Text File"                                 'dialog box title
        ' Substring(1, ...) drops the first character of iDataFilePath before using it as the
        ' start folder.
        OpenFileDialog.InitialDirectory = iDataFilePath.ToString.Substring(1, iDataFilePath.ToString.Length - 1) 'starting path
        If OpenFileDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' LoadFile with only a path reads RTF and throws on a file that is not valid RTF.
        RLetter.LoadFile(OpenFileDialog.FileName)
        '-------------- separate path from filename
        Dim FName As String = OpenFileDialog.FileName.ToString                  'set filename and path
        ' Scans from the end for the last backslash so only the name is kept, e.g.
        ' "C:\Docs\Smith.LET" gives "Smith.LET"; with no backslash cFileName stays empty.
        For Inty = FName.ToString.Trim.Length To 1 Step -1                      'loop through filename
            If Mid(FName, Inty, 1) = "\" Then
                Dim EndCount As String = Mid(FName, 1, Inty)                    'get end of string
                cFileName = Mid(FName, (Inty + 1))                              'extract name
                Exit For
            End If
        Next

    End Sub

    Private Sub SaveRTFFile()
        SaveFileDialog.Filter = "Letter|*.LET"                                  'file filter
        SaveFileDialog.Title = "Save Text File"                                 'dialog title
        SaveFileDialog.InitialDirectory = iDataFilePath.ToString.Substring(1, iDataFilePath.ToString.Length - 1) 'starting path
        cFileName = cFileName.ToString.Trim                                     'remove trailing spaces form name if any
        ' The name of the last opened file is offered again, otherwise Doc.LET.
        If cFileName.ToString.Length > 0 Then                                   'nothing in file field
            SaveFileDialog.FileName = cFileName.ToString                        'put name in file field
        Else
            SaveFileDialog.FileName = "Doc.LET"                                 'starting file name
        End If
        If SaveFileDialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub 'bail if cancelled
        If SaveFileDialog.FileName = "" Then Exit Sub                           'bail if no name
        ' SaveFile with only a path writes RTF, matching what OpenRTFFile reads.
        RLetter.SaveFile(SaveFileDialog.FileName.ToString)                      'save file
    End Sub
End Class
