' Builds and prints a fax cover sheet from the form's recipient, fax number, sender, company,
' subject and message fields. Preview and Print both call PrintLHead to fill the shared C1
' document Pdoc, then generate it, hand it to PreviewNew and clear it, so each run starts from an
' empty document. PrintLHead calls MakeHeader to build the page header, which shows the logo and
' the sender's details read from SysVar.TSysValueTable. It then nests the tables built by
' FillInToMessPart and FillInFromMessPart inside one bordered table and adds the message below it.
' LogoImg is shared between MakeHeader and FormClosing, which each dispose the previous image.
Option Compare Text
Imports C1.C1Preview
Imports C1.Win.C1List
Imports C1.Win
Imports System.Drawing.Printing
Public Class PrFaxCover
    ''' <summary>
    ''' Kept as a field so the bitmap stays alive while Pdoc renders it; it is replaced on every
    ''' header build and disposed when the form closes.
    ''' </summary>
    Private LogoImg As System.Drawing.Image

    Private Sub PrFaxCover_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc is disposed here, so it cannot be printed again once the form starts closing.
        Pdoc.Dispose()
        If LogoImg IsNot Nothing Then LogoImg.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrFaxCover_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus like Tab in every control except TxtMessage, where the key is left
            ' to the message box; Option Compare Text also makes this name comparison
            ' case-insensitive.
            If ActiveControl.Name.ToString.Trim.ToUpper <> "TXTMESSAGE" Then
                SendKeys.Send("{Tab}")
                e.SuppressKeyPress = True
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub PrFaxCover_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SysFunc.LoadSysLogoFile()

        ToolTip.SetToolTip(BtnPrint, "Print Fax Cover Sheet directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Fax Cover Sheet in print format")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Fax Cover Sheet screen")
        ToolTip.SetToolTip(TxtTo, "Enter Fax recipients name")
        ToolTip.SetToolTip(TdbFax, "Enter FAX Number to send to")
        ToolTip.SetToolTip(TxtFrom, "Enter Senders Name")
        ToolTip.SetToolTip(TxtSubject, "Enter Fax Subject")
        ToolTip.SetToolTip(TxtMessage, "Enter Fax Header Message")

        ' The mask "(999) 999-9999" is exactly 14 characters, which matches MaxLength.
        TdbFax.MaxLength = 14
        TdbFax.EditMask = "(999) 999-9999"
        TdbFax.Value = SysFunc.RetClientDefault("PHONE")

        TxtFrom.Text = SysVar.iUserName.ToString.Trim
        ' With literals not saved, Value holds only the digits, so "(555) 123-4567" is kept as ten
        ' characters, and FillInToMessPart's length test counts digits.
        TdbFax.MaskInfo.SaveLiterals = False
        ' Called before any printing, so the later GetStrData reads from TSysValueTable see the
        ' record this call selects.
        SysVar.TSysValueTable.First()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        PrintLHead()
        Pdoc.Generate()
        Dim PrnPrev As New PreviewNew(Pdoc, "Print Fax Cover Sheet", False)
        ' ShowDialog blocks until the preview closes; only then are the preview disposed and Pdoc
        ' cleared. Without the Clear, the next PrintLHead would append a second copy of the body.
        PrnPrev.ShowDialog(Me)
        PrnPrev.Dispose()
        Pdoc.Clear()
        GC.Collect()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' All three buttons stay disabled while the document is built and handed off, so repeated
        ' clicks cannot start a second build on the same Pdoc. They are re-enabled at the end.
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        PrintLHead()
        Pdoc.Generate()
        ' The third argument is True here and False in the preview path.
        Dim PrnPrev As New PreviewNew(Pdoc, "Print Fax Cover Sheet", True)
        PrnPrev.Show(Me)
        PrnPrev.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
    End Sub

    Private Sub PrintLHead()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Each margin is 0.4 inch, and the settings are reapplied on every build.
        Pdoc.PageLayout.PageSettings.LeftMargin = CType(".4in", Unit)
        Pdoc.PageLayout.PageSettings.RightMargin = CType(".4in", Unit)
        Pdoc.PageLayout.PageSettings.TopMargin = CType(".4in", Unit)
        Pdoc.PageLayout.PageSettings.BottomMargin = CType(".4in", Unit)

        ' MakeHeader replaces the page header on each call, so building the document repeatedly
        ' does not stack headers.
        MakeHeader()
        ' to from message
        Dim ToP As New RenderTable(Pdoc)
        ' Two proportional columns share the page width equally between the To and From blocks.
        ToP.Cols(0).SizingMode = TableSizingModeEnum.Proportional
        ToP.Cols(1).SizingMode = TableSizingModeEnum.Proportional
        ToP.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        ToP.Rows(0).Style.FontBold = True
        ' Rows 0 and 1 (the title and the To/From row) repeat at the top of each page if the table
        ' breaks across pages.
        ToP.RowGroups(0, 2).Header = TableHeaderEnum.Page
        ToP.Rows(0).Style.Borders.Top = LineDef.Default
        ToP.Rows(0).Style.Borders.Bottom = LineDef.Default
        ToP.Rows(0).Style.Borders.Left = LineDef.Default
        ToP.Rows(0).Style.Borders.Right = LineDef.Default
        ToP.Rows(0).Style.Borders.All = LineDef.Default
        ToP.Rows(0).CellStyle.Padding.All = CType("1mm", Unit)

        ' The title spans both columns, so it is centred across the full width.
        ToP.Cells(0, 0).SpanCols = 2
        ToP.Cells(0, 0).Text = "FACSIMILE COVER SHEET"
        ToP.Cells(0, 0).Style.BackColor = Color.FromArgb(225, 225, 225)
        ToP.Cells(0, 0).Style.TextColor = Color.Blue
        ToP.Cells(0, 0).Style.FontSize = 18
        ToP.Cells(0, 0).Style.Borders.Bottom = LineDef.Default

        Dim TTo As New RenderTable(Pdoc)
        ' The function fills and returns the same table, and the result is nested into cell (1,0).
        TTo = FillInToMessPart(TTo)
        ' Row 1 has no borders of its own, so only the nested tables give that row its look.
        ToP.Rows(1).Style.Borders.Top = LineDef.Empty
        ToP.Rows(1).Style.Borders.Bottom = LineDef.Empty
        ToP.Rows(1).Style.Borders.Left = LineDef.Empty
        ToP.Rows(1).Style.Borders.Right = LineDef.Empty
        ToP.Rows(1).CellStyle.Padding.All = CType("1mm", Unit)

        ToP.Cells(1, 0).RenderObject = TTo
        Dim TFrom As New RenderTable(Pdoc)
        TFrom = FillInFromMessPart(TFrom)
        ToP.Cells(1, 1).RenderObject = TFrom
        ' The MESSAGE banner also spans both columns, like the title row.
        ToP.Cells(2, 0).SpanCols = 2
        ToP.Rows(2).Style.TextAlignHorz = AlignHorzEnum.Center
        ToP.Rows(2).Style.Borders.Top = LineDef.Default
        ToP.Rows(2).Style.Borders.Bottom = LineDef.Default
        ToP.Rows(2).Style.Borders.Left = LineDef.Default
        ToP.Rows(2).Style.Borders.Right = LineDef.Default

        ToP.Cells(2, 0).Text = "MESSAGE"
        ToP.Cells(2, 0).Style.BackColor = Color.FromArgb(225, 225, 225)
        ToP.Cells(2, 0).Style.TextColor = Color.Blue
        ToP.Cells(2, 0).Style.FontSize = 14
        ToP.Rows(2).Style.FontBold = True

        Dim Message As New RenderTable(Pdoc)
        ' message text header 
        Message.Cols(0).Width = CType(7.5, Unit)
        Message.Cells(0, 0).Style.WordWrap = True
        ' The message is trimmed and wraps within the fixed column width.
        Message.Cells(0, 0).Text = TxtMessage.Text.ToString.Trim

        Message.CellStyle.FontSize = 9
        Message.CellStyle.Padding.All = CType("1mm", Unit)
        Message.Style.Borders.All = LineDef.Empty
        Message.Style.GridLines.All = LineDef.Empty
        Message.Style.GridLines.Horz = LineDef.Empty
        Message.Style.GridLines.Vert = LineDef.Empty

        ' The order of the Add calls sets the print order: the bordered To/From table first, then
        ' the free message text.
        Pdoc.Body.Children.Add(ToP)
        Pdoc.Body.Children.Add(Message)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds a three-column page header. Column 0 holds the logo spanning four rows, column 1
    ''' holds the company name above an address block, and column 2 is right-aligned.
    ''' </summary>
    Private Sub MakeHeader()

        Dim AddressL As String
        Dim PhoneL As String

        Dim Header As New RenderTable(Pdoc)

        Pdoc.PageLayout.PageHeader = Header
        Header.Style.Borders.Bottom = LineDef.Default
        Header.Style.Spacing.Bottom = CType(".5mm", Unit)
        Header.Cols(0).SizingMode = TableSizingModeEnum.Proportional
        Header.Cols(2).SizingMode = TableSizingModeEnum.Proportional
        Header.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Center
        Header.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        Header.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        Header.Style.MeasureTrailingSpaces = True

        Dim LogoFileL As String = SysFunc.ReturnUserDataPath().ToString()
        If LogoImg IsNot Nothing Then LogoImg.Dispose()
        ' The file name is appended directly to the user data path, so that path must end with a
        ' separator. FromFile throws if Logo.Bmp is missing, and the previous image is disposed
        ' first so it is not leaked.
        LogoImg = System.Drawing.Image.FromFile(LogoFileL.ToString & "Logo.Bmp")
        Dim Rimg As New C1.C1Preview.RenderImage With {
            .Image = LogoImg
        }
        Rimg.Height = CType("2cm", Unit) 'Need to set the height otherwise it adjusts to the page size
        Header.Cells(0, 0).RenderObject = Rimg
        ' The logo cell spans the header's four rows, alongside the company name row and the
        ' three-row address block.
        Header.Cells(0, 0).SpanRows = 4

        Header.Cells(0, 1).Style.TextAlignHorz = AlignHorzEnum.Center
        Header.Cells(0, 1).Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "Company").ToString.Trim
        Header.Cells(0, 1).Style.TextColor = Color.Red
        Header.Cells(0, 1).Style.FontSize = 18
        Header.Cells(0, 1).Style.FontUnderline = True

        Dim WebsiteL As String = ""
        Dim EMailL As String = ""
        ' The address joins its parts with three spaces and skips empty ones. For example, Addr1
        ' "12 Main St" and Addr2 "Unit 4" give "12 Main St   Unit 4", and the city line is
        ' appended the same way.
        AddressL = DBFOpen.GetStrData(SysVar.TSysValueTable, "Addr1").ToString.Trim
        If DBFOpen.GetStrData(SysVar.TSysValueTable, "Addr2").ToString.Trim.Length > 0 Then
            AddressL = AddressL.ToString & "   " & DBFOpen.GetStrData(SysVar.TSysValueTable, "Addr2").ToString.Trim
        End If
        Dim CityProvL As String = SysFunc.CityProv(DBFOpen.GetStrData(SysVar.TSysValueTable, "City").ToString.Trim, DBFOpen.GetStrData(SysVar.TSysValueTable, "Province").ToString.Trim, DBFOpen.GetStrData(SysVar.TSysValueTable, "PostalCode").ToString.Trim)
        If CityProvL.ToString.Trim.Length > 0 Then
            AddressL = AddressL.ToString.Trim & "   " & CityProvL.ToString.Trim
        End If
        ' The Telephone label is always printed, while the FAX part is appended only when a fax
        ' value exists.
        PhoneL = "Telephone " & SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TSysValueTable, "Phone").ToString)
        If DBFOpen.GetStrData(SysVar.TSysValueTable, "Fax").ToString.Trim.Length > 0 Then
            PhoneL = PhoneL.ToString & "   FAX  " & SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TSysValueTable, "Fax").ToString)
        End If

        ' Email and website stay empty strings when blank, so their lines print empty rather than
        ' failing.
        If DBFOpen.GetStrData(SysVar.TSysValueTable, "EMail").ToString.Trim.Length > 0 Then
            EMailL = DBFOpen.GetStrData(SysVar.TSysValueTable, "EMail").ToString.Trim
        End If
        If DBFOpen.GetStrData(SysVar.TSysValueTable, "WebSite").ToString.Trim.Length > 0 Then
            WebsiteL = DBFOpen.GetStrData(SysVar.TSysValueTable, "WebSite").ToString.Trim
        End If

        EMailL = EMailL.ToString.Trim

        Header.Cells(1, 1).Style.TextAlignHorz = AlignHorzEnum.Center
        ' The five lines are: address, phones, a single-space spacer, email and website. The block
        ' spans three rows beside the logo.
        Header.Cells(1, 1).Text = AddressL.ToString & vbCrLf & PhoneL.ToString & vbCrLf & " " & vbCrLf & EMailL.ToString & vbCrLf & WebsiteL.ToString
        Header.Cells(1, 1).Style.FontSize = 8
        Header.Cells(1, 1).SpanRows = 3
        Header.Cells(1, 1).Style.FontItalic = True
        Header.Cells(1, 1).Style.TextAlignVert = AlignVertEnum.Center
        Header.Cells(1, 2).Text = "  "

    End Sub

    ''' <summary>
    ''' Column widths of 0.9 and 3.1 total 4, the same total as the From table. Labels are
    ''' right-aligned in blue, and values are left-aligned in larger black bold text.
    ''' </summary>
    Private Function FillInToMessPart(ByVal rTo As RenderTable) As RenderTable
        rTo.Cols(0).Width = CType(0.9, Unit)
        rTo.Cols(1).Width = CType(3.1, Unit)
        rTo.Cols(0).CellStyle.Padding.All = CType("1mm", Unit)
        rTo.Cols(1).CellStyle.Padding.All = CType("1mm", Unit)
        rTo.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        rTo.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Left
        rTo.Cols(0).Style.TextColor = Color.Blue
        rTo.Cols(0).Style.FontBold = True
        rTo.Cols(0).Style.FontSize = 10
        rTo.Cols(1).Style.FontSize = 12
        rTo.Cols(1).Style.FontBold = True
        rTo.Cols(1).Style.TextColor = Color.Black

        rTo.Cells(0, 0).Text = "TO: "
        rTo.Cells(0, 1).Text = TxtTo.Text.ToString.Trim
        rTo.Cells(1, 0).Text = "FAX #: "

        ' A number of more than five digits is formatted; anything shorter, including an empty
        ' field, prints a single space so the row keeps its height.
        If TdbFax.Value.ToString.Trim.Length > 5 Then
            rTo.Cells(1, 1).Text = SysFunc.ReturnPhoneFormat(CStr(TdbFax.Value))
        Else
            rTo.Cells(1, 1).Text = " "
        End If

        rTo.Cells(2, 0).Text = "COMPANY: "
        rTo.Cells(2, 1).Text = TxtCompany.Text.ToString.Trim
        ' Row 3 is a blank spacer that separates COMPANY from SUBJECT.
        rTo.Cells(3, 0).Text = "  "
        rTo.Cells(3, 1).Text = " "
        rTo.Cells(4, 0).Text = "SUBJECT: "
        rTo.Cells(4, 1).Text = TxtSubject.Text.ToString.Trim

        Return rTo
    End Function

    Private Function FillInFromMessPart(ByVal rFrom As RenderTable) As RenderTable
        ' The label column here is wider (1.2) than in the To table so that "TELEPHONE #:" fits,
        ' and the widths still total 4.
        rFrom.Cols(0).Width = CType(1.2, Unit)
        rFrom.Cols(1).Width = CType(2.8, Unit)
        rFrom.Cols(0).CellStyle.Padding.All = CType("1mm", Unit)
        rFrom.Cols(1).CellStyle.Padding.All = CType("1mm", Unit)
        rFrom.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        rFrom.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Left
        rFrom.Cols(0).Style.TextColor = Color.Blue
        rFrom.Cols(0).Style.FontBold = True
        rFrom.Cols(0).Style.FontSize = 10
        rFrom.Cols(1).Style.FontSize = 12
        rFrom.Cols(1).Style.FontBold = True
        rFrom.Cols(1).Style.TextColor = Color.Black

        rFrom.Cells(0, 0).Text = "FROM: "
        rFrom.Cells(0, 1).Text = TxtFrom.Text.ToString.Trim
        rFrom.Cells(1, 0).Text = "FAX #:  "
        ' The sender's fax and phone come from the system value table rather than the form, and
        ' both are formatted even when empty.
        rFrom.Cells(1, 1).Text = SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TSysValueTable, "Fax").ToString)
        rFrom.Cells(2, 0).Text = "TELEPHONE #: "
        rFrom.Cells(2, 1).Text = SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TSysValueTable, "Phone").ToString)

        Return rFrom
    End Function

    End Class
