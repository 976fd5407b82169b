' Edits, saves and prints one of three collection letters for a single collection record. Load
' opens the COLLET table, finds the record by nCollNum, and shows either the letter text stored in
' that record or a template file from the startup folder whose placeholders are filled from the
' collection and customer records. Toolbar buttons write the editor's RTF back to the record, save
' it to disk, edit it, or print it through a preview whose page header is built from a logo file
' and the SYSVALUE query. The table opened in Load is used by both loading and saving and is
' closed when the form closes. Option Compare Text makes "=" and "<>" string comparisons in this
' file case-insensitive.
Option Compare Text
Imports C1.C1Preview
Imports C1.C1Report
Imports C1.Win.C1SpellChecker
Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Engine
Imports VistaDB.Provider

Public Class FrmCeFile
    ''' <summary>
    ''' Key of the collection record; loading and saving both look up "COLLNUM:" plus this value.
    ''' </summary>
    Private nCollNum As Long
    ''' <summary>
    ''' Letter number 1 to 3. It picks the window title, the Collet column, the template file, the
    ''' date fields and the default save name; other values match none of those branches.
    ''' </summary>
    Private ReadOnly nWhich As Integer
    ''' <summary>
    ''' Opened in Load and closed in FormClosing. Find moves its current row, which the GetStrData
    ''' and PutString calls then read and write.
    ''' </summary>
    Private TCOLLECTTable As IVistaDBTable
    ''' <summary>
    ''' Set by MakeHeader on each print and disposed by PrintLHead once the preview closes.
    ''' </summary>
    Private imgLogo As Image

    ''' <summary>
    ''' Only stores the arguments; the table is not opened until Load.
    ''' </summary>
    Public Sub New(nId As Long, nW As Integer)

        ' This call is required by the designer.
        InitializeComponent()
        nCollNum = nId
        nWhich = nW
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Replaces only the first match, so a placeholder that appears twice in a template keeps its
    ''' second copy. With matchCase False the search ignores case, so "{outstanding}" also matches.
    ''' Errors go to a message box instead of being thrown, so one failed replacement does not stop
    ''' the ones after it.
    ''' </summary>
    Private Sub FindAndReplace(ByRef lookFor As String, ByRef replaceWith As String, ByRef matchCase As Boolean)
        Try
            Dim nIndex As Integer = 0
            Dim nStringType As StringComparison = IIf(matchCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            nIndex = RTLetter.Text.IndexOf(lookFor.ToString(), nStringType)

            ' Text not found: nothing changes and no message is shown.
            If nIndex < 0 Then
                Exit Sub
            End If

            RTLetter.Select(nIndex, lookFor.Length)
            ' A zero-length selection converts to False, so an empty search string replaces
            ' nothing.
            If RTLetter.SelectedText.Length() Then RTLetter.SelectedText = replaceWith.ToString()
            RTLetter.ScrollToCaret()
            nIndex = 0
            nStringType = StringComparison.CurrentCulture
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Find & Replace Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' If the record is not found, the editor stays empty. A non-blank Collet column is loaded as
    ''' it is, already filled in; a blank one loads the template and fills its placeholders.
    ''' </summary>
    Private Sub OpenDataBaseRTF()
        Dim bDefaultLetter As Boolean = False

        If TCOLLECTTable.Find("COLLNUM:" + nCollNum.ToString(), "COLLET_COLLNUM", False, False) = False Then
            Exit Sub
        End If

        If nWhich = 1 Then
            If DBFOpen.GetStrData(TCOLLECTTable, "Collet1").ToString().Trim().Length() = 0 Then
                bDefaultLetter = True
                RTLetter.LoadFile(Application.StartupPath + "\Collet1.RTF")
                ' The pattern groups thousands and keeps two decimals, e.g. 1234.5 becomes
                ' "$1,234.50".
                FindAndReplace("{OUTSTANDING}", Format(DBFOpen.GetDoubleData(TCOLLECTTable, "OutStanding"), "$##,###,##0.00"), False)


                If TCOLLECTTable.Get("FirstLetterDate").IsNull = False Then
                    ' A null letter date falls back to today's date.
                    FindAndReplace("{LETTERDATE}", Format(TCOLLECTTable.Get("FirstLetterDate").Value, "MMM dd, yyyy"), False)
                Else
                    FindAndReplace("{LETTERDATE}", Format(Now.Date(), "MMM dd, yyyy"), False)
                End If

            Else
                RTLetter.Rtf = DBFOpen.GetStrData(TCOLLECTTable, "Collet1").ToString()
            End If
        End If

        If nWhich = 2 Then
            If DBFOpen.GetStrData(TCOLLECTTable, "Collet2").ToString().Trim().Length() = 0 Then
                bDefaultLetter = True
                RTLetter.LoadFile(Application.StartupPath + "\Collet2.RTF")
                FindAndReplace("{OUTSTANDING}", Format(DBFOpen.GetDoubleData(TCOLLECTTable, "OutStanding"), "$##,###,##0.00"), False)


                If TCOLLECTTable.Get("SecondLetterDate").IsNull = False Then
                    FindAndReplace("{LETTERDATE}", Format(TCOLLECTTable.Get("SecondLetterDate").Value, "MMM dd, yyyy"), False)
                Else
                    FindAndReplace("{LETTERDATE}", Format(Now.Date(), "MMM dd, yyyy"), False)
                End If

                ' Only letter 2 also fills {FIRSTLETTERDATE}, again falling back to today when the
                ' date is null.
                If TCOLLECTTable.Get("FirstLetterDate").IsNull = False Then
                    FindAndReplace("{FIRSTLETTERDATE}", Format(TCOLLECTTable.Get("FirstLetterDate").Value, "MMM dd, yyyy"), False)
                Else
                    FindAndReplace("{FIRSTLETTERDATE}", Format(Now.Date(), "MMM dd, yyyy"), False)
                End If

            Else
                RTLetter.Rtf = DBFOpen.GetStrData(TCOLLECTTable, "Collet2").ToString()

            End If
        End If

        If nWhich = 3 Then
            If DBFOpen.GetStrData(TCOLLECTTable, "Collet3").ToString().Trim().Length() = 0 Then
                bDefaultLetter = True
                RTLetter.LoadFile(Application.StartupPath + "\Collet3.RTF")
                FindAndReplace("{OUTSTANDING}", Format(DBFOpen.GetDoubleData(TCOLLECTTable, "OutStanding"), "$##,###,##0.00"), False)


                If TCOLLECTTable.Get("ThirdLetterDate").IsNull = False Then
                    FindAndReplace("{LETTERDATE}", Format(TCOLLECTTable.Get("ThirdLetterDate").Value, "MMM dd, yyyy"), False)
                Else
                    FindAndReplace("{LETTERDATE}", Format(Now.Date(), "MMM dd, yyyy"), False)
                End If

            Else
                RTLetter.Rtf = DBFOpen.GetStrData(TCOLLECTTable, "Collet3").ToString()
            End If
        End If

        ' Customer placeholders are filled only for templates. Cust_Id is padded to 20 characters
        ' before the customer search. If no customer is found, the {D...} and {ACCOUNTBALANCE}
        ' markers stay in the text.
        If bDefaultLetter = True Then
            Dim nCustId As String = DBFOpen.GetStrData(TCOLLECTTable, "Cust_Id").ToString()
            nCustId = SysFunc.FillInSpace(nCustId.ToString(), 20)

            If SysVar.TCustomerTable.Find("CUST_ID:" + SysFunc.PrepareStr(nCustId.ToString()), "CUSTOMER_CUSTID", False, False) Then
                FindAndReplace("{DNAME}", DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString().Trim(), False)
                FindAndReplace("{DADDRESS}", DBFOpen.GetStrData(SysVar.TCustomerTable, "Addr1").ToString().Trim() + " " + DBFOpen.GetStrData(SysVar.TCustomerTable, "Addr2").ToString().Trim(), False)
                FindAndReplace("{DCITYPROVINCE}", SysFunc.CityProv(DBFOpen.GetStrData(SysVar.TCustomerTable, "City").ToString(), DBFOpen.GetStrData(SysVar.TCustomerTable, "Province").ToString(), DBFOpen.GetStrData(SysVar.TCustomerTable, "PostalCode").ToString()), False)
                ' This placeholder receives a label as well as the amount, unlike {OUTSTANDING},
                ' which receives the amount alone.
                FindAndReplace("{ACCOUNTBALANCE}", "PAST DUE ACCOUNT BALANCE:  " + Format(DBFOpen.GetDoubleData(TCOLLECTTable, "OutStanding"), "$##,###,##0.00"), False)
                FindAndReplace("{DCONTACT}", DBFOpen.GetStrData(SysVar.TCustomerTable, "Contact").ToString().Trim(), False)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Releases the editor, the print document and the table opened in Load; the table is closed
    ''' before it is disposed.
    ''' </summary>
    Private Sub FrmCeFile_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        nCollNum = 0
        RTLetter.Dispose()
        PDoc.Dispose()
        TCOLLECTTable.Close()
        TCOLLECTTable.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' KeyPreview lets the form see Enter before the focused control. Outside the letter editor,
    ''' the key is swallowed and replaced by a Tab keystroke.
    ''' </summary>
    Private Sub FrmCeFile_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not RTLetter.Focused Then
            ' Prevent the annoying "ding"!
            e.Handled = True
            ' SendKeys moves focus to the next control in tab order, as Tab would.
            SendKeys.Send("{Tab}")
        End If
    End Sub

    ''' <summary>
    ''' The table must be opened before OpenDataBaseRTF, which searches it. The title set here also
    ''' becomes the preview caption in PrintLHead. Spell checking starts after the letter text is
    ''' loaded.
    ''' </summary>
    Private Sub FrmCeFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TCOLLECTTable = DBFOpen.OpenOneFile("COLLET")
        Cursor.Current = Cursors.WaitCursor
        SysFunc.LoadSysLogoFile()

        If nWhich = 1 Then Text = "Collection Letter 1"
        If nWhich = 2 Then Text = "Collection Letter 2"
        If nWhich = 3 Then Text = "Collection Letter 3"
        OpenDataBaseRTF()
        C1SpellCheck.SetActiveSpellChecking(RTLetter, True)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the editor's current text, including edits that have not been saved. Margins, font
    ''' and the MakeHeader page header are set on each call. After the preview closes, the document
    ''' is cleared and the logo disposed, so the next print rebuilds both.
    ''' </summary>
    Private Sub PrintLHead()
        Cursor.Current = Cursors.WaitCursor
        PDoc.AllowNonReflowableDocs = True
        PDoc.PageLayout.PageSettings.LeftMargin = ".5in"
        PDoc.PageLayout.PageSettings.RightMargin = ".5in"
        PDoc.PageLayout.PageSettings.TopMargin = ".5in"
        PDoc.PageLayout.PageSettings.BottomMargin = ".5in"
        PDoc.Style.FontName = "Times New Roman"
        MakeHeader()
        Dim r As New RenderRichText(RTLetter.Rtf)
        PDoc.Body.Children.Add(r)

        PDoc.Generate()

        Dim bShowFullForm As Boolean = False
        Dim pBsns As New PreviewNew(PDoc, Text.ToString().Trim(), bShowFullForm)
        pBsns.ShowDialog(Me)
        pBsns.Dispose()
        ' Without clearing, the next print would add a second copy of the letter to the body.
        PDoc.Clear()
        imgLogo.Dispose()
        GC.Collect()
        Me.Focus()
    End Sub

    Private Sub ToolBar_ButtonClick(sender As Object, e As ToolBarButtonClickEventArgs) Handles ToolBar.ButtonClick
        ' Actions follow button position: 0 saves to the record, 1 saves to disk, 2 sets the font,
        ' 3 to 5 copy, paste and undo, 6 prints, 7 closes. Reordering the buttons changes which
        ' action each one runs.
        Select Case ToolBar.Buttons.IndexOf(e.Button)
            Case 0
                SaveRTFFile()
            Case 1
                SaveRTFToDisk()
            Case 2
                ' The font applies only to the current selection; cancelling leaves it unchanged.
                If FontShow.ShowDialog() = DialogResult.OK Then RTLetter.SelectionFont = FontShow.Font()
                RTLetter.Show()
                RTLetter.Focus()
            Case 3
                RTLetter.Copy()
                RTLetter.Show()
                RTLetter.Focus()
            Case 4
                RTLetter.Paste()
                RTLetter.Show()
                RTLetter.Focus()
            Case 5
                RTLetter.Undo()
                RTLetter.Show()
                RTLetter.Focus()
            Case 6
                PrintLHead()
                GC.Collect()
                Me.Focus()
            Case 7
                Me.Close()

        End Select
    End Sub

    ''' <summary>
    ''' Offers a default name per letter and starts in the common application data folder. SaveFile
    ''' writes rich text, so the file keeps its formatting.
    ''' </summary>
    Private Sub SaveRTFToDisk()
        SaveFileDialog.Filter = "RTF|*.RTF"
        SaveFileDialog.Title = "Save Text File"
        SaveFileDialog.InitialDirectory = Application.CommonAppDataPath
        Dim nFileName As String = ""
        If nWhich = 1 Then nFileName = "COLLECTION1.RTF"
        If nWhich = 2 Then nFileName = "COLLECTION2.RTF"
        If nWhich = 3 Then nFileName = "COLLECTION3.RTF"

        ' For a letter number outside 1 to 3, the dialog keeps whatever file name it last held.
        If nFileName.ToString().Length() > 0 Then SaveFileDialog.FileName = nFileName.ToString()
        If SaveFileDialog.ShowDialog() = DialogResult.OK AndAlso SaveFileDialog.FileName <> "" Then RTLetter.SaveFile(SaveFileDialog.FileName.ToString())

    End Sub

    ''' <summary>
    ''' Finds the record again by nCollNum before writing. If the lock fails, nothing is written.
    ''' The whole RTF is stored, placeholders already filled, so the next load uses the stored text
    ''' instead of the template.
    ''' </summary>
    Private Sub SaveitToDataFile()
        If TCOLLECTTable.Find("COLLNUM:" + nCollNum.ToString(), "COLLET_COLLNUM", False, False) = False Then
            Exit Sub
        End If

        If DBFOpen.LockRecord(TCOLLECTTable, "Collection Record") = False Then Exit Sub


        If nWhich = 1 Then TCOLLECTTable.PutString("Collet1", RTLetter.Rtf)
        If nWhich = 2 Then TCOLLECTTable.PutString("Collet2", RTLetter.Rtf)
        If nWhich = 3 Then TCOLLECTTable.PutString("Collet3", RTLetter.Rtf)
        TCOLLECTTable.Post()
        ' The row is unlocked by its id only after Post has written the change.
        TCOLLECTTable.Unlock(TCOLLECTTable.CurrentRow.RowId)
        MsgBox("Collection Letter saved", MsgBoxStyle.Information, "Save Collection Letter")


    End Sub

    ''' <summary>
    ''' The wait cursor stays on while SaveitToDataFile shows its confirmation box.
    ''' </summary>
    Private Sub SaveRTFFile()
        Cursor.Current = Cursors.WaitCursor
        SaveitToDataFile()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The table becomes the page header, so it repeats on every page. Column 0 holds the logo
    ''' across four rows; column 1 holds the centred client name over the contact block; columns 2
    ''' and 3 size to their content.
    ''' </summary>
    Private Sub MakeHeader()
        Dim tbl As New RenderTable(PDoc)
        PDoc.PageLayout.PageHeader = tbl

        tbl.Style.Borders.Bottom = LineDef.Default

        tbl.Style.Spacing.Bottom = ".5mm"
        tbl.Cols(0).SizingMode = TableSizingModeEnum.Auto
        tbl.Cols(2).SizingMode = TableSizingModeEnum.Auto
        tbl.Cols(3).SizingMode = TableSizingModeEnum.Auto
        tbl.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        tbl.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Trailing spaces are measured, so the space-only cells below give the auto-sized column 2
        ' a real width.
        tbl.Style.MeasureTrailingSpaces = True

        Dim nLogoLocation As String = ""
        nLogoLocation = SysFunc.ReturnUserDataPath().ToString()

        ' imgLogo is kept in a field so PrintLHead can dispose it, and release the file, after the
        ' preview closes.
        imgLogo = Image.FromFile(nLogoLocation.ToString & "Logo.Bmp")
        Dim img As New RenderImage With {
            .Image = imgLogo
        }

        img.Height = "2.25cm"
        ' The first two rows form a header group that repeats at the top of each page.
        tbl.RowGroups(0, 2).Header = TableHeaderEnum.Page
        tbl.Cells(0, 0).RenderObject = img
        tbl.Cells(0, 0).SpanRows = 4
        tbl.Cells(0, 1).Text = SysVar.iClientName.ToString().Trim()
        tbl.Cells(0, 1).Style.TextColor = Color.Red
        tbl.Cells(0, 1).Style.FontSize = 18.0!
        tbl.Cells(0, 1).Style.FontUnderline = True

        Dim nPhoneFax As String = ""
        Dim nCityProvince As String = ""
        Dim nAddress2 As String = ""
        Dim nInternetData As String = ""
        Dim bReadSuccessful As Boolean = True

        Dim tSysValueDataSet As New DataSet()
        Dim nSQLQuery As String
        Dim x As Integer

        nSQLQuery = "SELECT ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE FROM SYSVALUE"
        ' The query is repeated after each error message until Fill succeeds or the user cancels.
        While (bReadSuccessful)
            Try
                Using mSysValueAdapter As New VistaDBDataAdapter(), mSysValueCommand As New VistaDBCommand(nSQLQuery.ToString(), SysVar.TConn)
                    mSysValueAdapter.SelectCommand = mSysValueCommand
                    mSysValueAdapter.Fill(tSysValueDataSet, "SYSVALUE")
                    bReadSuccessful = False
                End Using
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    ' On cancel an empty SYSVALUE table is added, so the loop below runs zero
                    ' times and the contact block is four blank lines.
                    If Not tSysValueDataSet.Tables.Contains("SYSVALUE") Then tSysValueDataSet.Tables.Add("SYSVALUE")
                    bReadSuccessful = False
                End If
            End Try
        End While

        ' With several rows, the address, city and phone lines come from the last row, while email
        ' and website text builds up across all rows.
        For x = 0 To tSysValueDataSet.Tables("SYSVALUE").Rows.Count() - 1
            nAddress2 = tSysValueDataSet.Tables("SYSVALUE").Rows(x)("ADDR1").ToString().Trim()

            If tSysValueDataSet.Tables("SYSVALUE").Rows(x)("ADDR2").ToString().Trim().Length() > 0 Then nAddress2 = nAddress2 + "   " + tSysValueDataSet.Tables("SYSVALUE").Rows(x)("ADDR2").ToString().Trim()

            nCityProvince = SysFunc.CityProv(tSysValueDataSet.Tables("SYSVALUE").Rows(x)("CITY").ToString(), tSysValueDataSet.Tables("SYSVALUE").Rows(x)("PROVINCE").ToString(), "").ToString().Trim()
            ' The postal code is appended after a space, e.g. the CityProv result followed by " "
            ' and the code.
            nCityProvince = nCityProvince + " " + tSysValueDataSet.Tables("SYSVALUE").Rows(x)("POSTALCODE").ToString().Trim()
            nPhoneFax = "Telephone " + SysFunc.ReturnPhoneFormat(tSysValueDataSet.Tables("SYSVALUE").Rows(x)("PHONE").ToString()).ToString().Trim()

            If tSysValueDataSet.Tables("SYSVALUE").Rows(x)("FAX").ToString().Trim().Length() > 0 Then nPhoneFax = nPhoneFax + "   FAX  " + SysFunc.ReturnPhoneFormat(tSysValueDataSet.Tables("SYSVALUE").Rows(x)("FAX").ToString()).ToString().Trim()

            If tSysValueDataSet.Tables("SYSVALUE").Rows(x)("EMAIL").ToString().Trim().Length() > 0 Then nInternetData = nInternetData + tSysValueDataSet.Tables("SYSVALUE").Rows(x)("EMAIL").ToString().Trim()

            If tSysValueDataSet.Tables("SYSVALUE").Rows(x)("WEBSITE").ToString().Trim().Length() > 0 Then nInternetData = nInternetData + "  " + tSysValueDataSet.Tables("SYSVALUE").Rows(x)("WEBSITE").ToString().Trim()

            nInternetData = nInternetData.ToString().Trim()
        Next

        tSysValueDataSet.Dispose()

        tbl.Cells(1, 1).Style.FontSize = 8.0!
        ' The four contact lines share one cell, separated by line breaks, and span four rows
        ' beside the logo.
        tbl.Cells(1, 1).Text =
            nAddress2.ToString().Trim() + vbCrLf +
            nCityProvince.ToString().Trim() + vbCrLf +
            nPhoneFax.ToString().Trim() + vbCrLf +
            nInternetData.ToString().Trim()
        tbl.Cells(1, 1).SpanRows = 4
        tbl.Cells(1, 1).Style.FontItalic = True
        tbl.Cells(1, 1).Style.TextAlignVert = AlignVertEnum.Center
        tbl.Cells(1, 2).Text = "                   "
        tbl.Cells(2, 2).Text = "                   "
        tbl.Cells(3, 2).Text = "                   "


        tbl.Cols(2).Style.FontBold = True
        tbl.Cols(3).Style.FontBold = True
    End Sub
End Class
