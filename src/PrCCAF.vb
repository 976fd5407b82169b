' Builds a one-page credit card authorization form in the C1 print document Pdoc and lets the user
' preview it, print it, or export it to a PDF and pass it to an e-mail dialog. Each button handler
' disables all four buttons, has PrintCrApp fill Pdoc, hands the result to a preview window or
' exports it, and then re-enables the buttons. PrintCrApp attaches the header from MakeHeader and
' the footer from MakeFooter before it starts the document, then draws each line at a fixed
' position. The customer ID and amount given to the constructor are shared by all paths. The ID is
' padded to width 20 before each lookup, and a zero amount prints a blank dollar line.
Imports VB = Microsoft.VisualBasic
Imports C1.C1Preview
Imports C1.Win.C1Sizer
Imports VistaDB.Engine
Imports VistaDB.Provider
Public Class PrCCAF
    ''' <summary>
    ''' Customer key for both the table lookup and the e-mail query; a blank value makes the form
    ''' print empty billing-address lines and skips the e-mail address lookup. After any print or
    ''' e-mail it holds the 20-wide padded form.
    ''' </summary>
    Private cCustID As String
    ''' <summary>
    ''' Amount printed on the authorization line; exactly zero means print a blank to fill in
    ''' instead.
    ''' </summary>
    Private nAmt As Double

    Sub New(ByVal cCust As String, ByVal nD As Double)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        cCustID = cCust.ToString
        nAmt = nD
    End Sub

    ''' <summary>
    ''' Clears the state and releases Pdoc when the form closes, so no handler here can build
    ''' another document after this runs.
    ''' </summary>
    Private Sub PrCCAF_FormClosing(ByVal sender As Object,
                                   ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cCustID = Nothing
        nAmt = Nothing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrCCAF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Turns Enter into Tab so Enter moves focus to the next control. Suppressing the key press
        ' keeps the Enter from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrCCAF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Customer Credit Card Authorization")
        ToolTip.SetToolTip(BtnPrint, "Print Customer Credit Card Authorization directly to printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Customer Credit Card Authorization")
        ToolTip.SetToolTip(BtnEMail, "E-Mail Customer Credit Card Authorization")

        ' Runs before any print path can run. MakeHeader later loads Logo.Bmp from the user data
        ' folder with Image.FromFile, which throws if that file is not there.
        SysFunc.LoadSysLogoFile()

        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub BtnEMail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnEMail.Click
        Dim nYesNo As MsgBoxResult
        nYesNo = MsgBox("E-Mail Credit Card Authorization Form in PDF format?",
                        MsgBoxStyle.YesNo, "E-Mail Credit Card Authorization Form")
        ' Any answer but Yes leaves before the buttons are disabled, so there is nothing to
        ' restore.
        If nYesNo <> MsgBoxResult.Yes Then Exit Sub
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        BtnEMail.Enabled = False

        ' Clears earlier content so the export holds only the form that PrintCrApp builds next.
        Pdoc.Clear()

        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim FRefresh As New FrmStatus
        FRefresh.Show("Creating PDF File.... Please wait.....")
        PrintCrApp()
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Writes the PDF under the user data folder; the same file name is later given to the
        ' e-mail dialog as the attachment.
        Pdoc.Export(SysFunc.ReturnUserDataPath().ToString & "CFORM.PDF", True)
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        FRefresh.Dispose()

        Dim cEMail1 As String = "" 'This is To email 1
        Dim cEMail2 As String = "" 'This is To email 2
        Dim cEMail3 As String = "" 'This is To email 3

        Dim cSub As String
        Dim cMess As String
        Dim nRow As Integer
        Dim cString As String = ""
        ' The address query runs only for a non-blank ID; otherwise all three recipient fields
        ' stay empty and the dialog opens with no addresses.
        If cCustID.ToString.Trim.Length > 0 Then
            ' Pads the ID to width 20, the same width PrintCrApp uses for its own lookup, so the
            ' parameter is compared in that form.
            cCustID = SysFunc.FillInSpace(cCustID.ToString, 20)
            Dim cDs As New DataSet
            Dim cResults As String = "CUST_ID, EMAIL, EMAIL2, EMAIL3"
            cString = "SELECT " & cResults.ToString &
                " FROM CUSTOMER WHERE CUST_ID = @CustID"
            Try
                Dim MyDA As New VistaDBDataAdapter With {
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cString.ToString, SysVar.TConn)
                }
                ' The ID is bound as a parameter rather than spliced into the SQL text.
                MyDA.SelectCommand.Parameters.AddWithValue("@CustID", cCustID.ToString)

                MyDA.Fill(cDs, "CUSTOMER")
                MyDA.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                ' On a query failure, an empty CUSTOMER table is added so the loop below sees zero
                ' rows instead of failing on a missing table.
                If Not cDs.Tables.Contains("CUSTOMER") Then cDs.Tables.Add("CUSTOMER")
            End Try

            ' If several rows match, the last row's addresses are kept; with no rows, all three
            ' stay empty.
            For nRow = 0 To cDs.Tables("CUSTOMER").Rows.Count - 1
                cEMail1 = cDs.Tables("CUSTOMER").Rows(nRow).Item("EMAIL").ToString.Trim
                cEMail2 = cDs.Tables("CUSTOMER").Rows(nRow).Item("EMAIL2").ToString.Trim
                cEMail3 = cDs.Tables("CUSTOMER").Rows(nRow).Item("EMAIL3").ToString.Trim
            Next
            cDs.Dispose()
        End If

        cSub = "Credit Card Authorization Form Attached in PDF format"
        cMess = "Please fill in the blanks on the attached Credit Card Authorization Form and return to us " &
            "via fax or e-mail"

        ' Passes the three addresses, the subject, the attachment name matching the exported file,
        ' and the message body to the e-mail dialog.
        Dim FEMail = New EMail(cEMail1.ToString, cEMail2.ToString, cEMail3.ToString,
        cSub, "CFORM.PDF", cMess.ToString)
        FEMail.ShowDialog(Me)
        FEMail.Dispose()
        Me.Refresh()
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnEMail.Enabled = True
        BtnPrint.Enabled = True
        GC.Collect()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPreview.Click
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnEMail.Enabled = False
        BtnPrint.Enabled = False

        ' Fills Pdoc before the preview window receives it; the print handler passes the same
        ' document with the last argument True.
        PrintCrApp()

        Dim FPreview As PreviewNew = New PreviewNew(Pdoc, "Customer Credit Card Authorization", False)
        FPreview.ShowDialog(Me)
        FPreview.Dispose()
        ' ShowDialog blocks until the preview closes, so the document is cleared only after the
        ' user is done with it.
        Pdoc.Clear()
        GC.Collect()

        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        BtnEMail.Enabled = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrint.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        BtnEMail.Enabled = False

        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' Builds the document in the same way as for preview; the window below gets it with the
        ' flag True and is shown without blocking.
        PrintCrApp()
        Dim Fprint As PreviewNew = New PreviewNew(Pdoc, "Print Customer Credit Card Authorization", True)
        Fprint.Show(Me)
        Fprint.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        BtnEMail.Enabled = True
    End Sub

    Private Sub PrintCrApp()
        ' Moves the system-values table to its first record before the header, footer and body
        ' read company, fax and e-mail values from it.
        SysVar.TSysValueTable.First()
        Dim cFont10 As Font = New Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        Dim cFont10R As Font = New Font("TIMES NEW ROMAN", 10, FontStyle.Regular)

        ' Margins are given as inch strings and are set on each build, since every handler calls
        ' this method again.
        Pdoc.AllowNonReflowableDocs = True
        Pdoc.PageLayout.PageSettings.LeftMargin = ".4in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".4in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".5in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".5in"

        ' Trimming before padding means the stored ID, already padded by an earlier call, is
        ' padded again from its bare value each time.
        cCustID = cCustID.ToString.Trim
        cCustID = SysFunc.FillInSpace(cCustID.ToString, 20)

        ' Positions the customer table on the ID through the CUSTOMER_CUSTID index; later
        ' GetStrData calls on TCustomerTable read from that position.
        SysVar.TCustomerTable.Find("CUST_ID:" & SysFunc.PrepareStr(cCustID.ToString),
            "CUSTOMER_CUSTID", False, False)

        ' Header and footer are attached to the page layout before StartDoc so the pages drawn
        ' below carry them.
        MakeHeader()
        MakeFooter()

        Pdoc.StartDoc()

        ' jTop is the running top offset, advanced by a fixed step before each line; starting at
        ' 2.8 keeps the body clear of the header. Every line uses left 0.6 and width 7.5.
        Dim jTop As Double = 2.8
        Pdoc.Style.Font = New Font("TIMES NEW ROMAN", 16, FontStyle.Bold)
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Center
        Pdoc.RenderDirectText(0.6, jTop, "  CREDIT CARD AUTHORIZATION FORM  ", 7.5, 0.25, Pdoc.Style)

        jTop = 3.3
        Pdoc.Style.Font = New Font("TIMES NEW ROMAN", 12, FontStyle.Bold)
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
        Pdoc.RenderDirectText(0.6, jTop, "Instructions", 3, 0.25, Pdoc.Style)

        jTop = jTop + 0.24
        Pdoc.Style.Font = cFont10
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
        Pdoc.RenderDirectText(0.6, jTop, "1. Complete the form by printing legibly with a dark pen, all billing and card " &
                 "information in the blanks below.", 7.5, 0.18, Pdoc.Style)

        jTop = jTop + 0.21
        Pdoc.Style.Font = cFont10
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
        Pdoc.RenderDirectText(0.6, jTop, "2. Sign with credit card holder's signature on the line indicated.",
           7.5, 0.18, Pdoc.Style)

        ' Builds the end of instruction 3: with an EMail value V it reads " or e-mail at V.", and
        ' with no value it is just ".". MakeFooter builds the same text for the footer.
        Dim cEMAIL As String = DBFOpen.GetStrData(SysVar.TSysValueTable, "EMail").ToString.Trim
        If cEMAIL.ToString.Trim.Length > 0 Then
            cEMAIL = " or e-mail at " & cEMAIL.ToString.Trim & "."
        Else
            cEMAIL = "."
        End If
        jTop = jTop + 0.21
        Pdoc.Style.Font = cFont10
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
        Pdoc.RenderDirectText(0.6, jTop, "3. Fax this form back to us at " &
    SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TSysValueTable, "Fax")).ToString.Trim & cEMAIL.ToString,
    7.5, 0.18, Pdoc.Style)

        ' The larger step of 0.55 leaves a gap between the instructions and the authorization
        ' text.
        jTop = jTop + 0.55
        Pdoc.Style.Font = cFont10R
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
        Pdoc.RenderDirectText(0.6, jTop, "I, _________________________________________, hereby authorize " &
    DBFOpen.GetStrData(SysVar.TSysValueTable, "COMPANY").ToString.Trim,
    7.5, 0.2, Pdoc.Style)

        jTop = jTop + 0.23
        Pdoc.Style.Font = cFont10R
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
        ' Zero prints an underline to fill in. Otherwise the format gives thousands separators and
        ' two decimals, so 1234.5 prints as $1,234.50. The 0.45 height leaves room for the text to
        ' wrap onto a second line.
        If nAmt = 0 Then
            Pdoc.RenderDirectText(0.6, jTop, "to charge my credit card account in the amount of $__________________ " &
     "(including shipping and/or taxes, if applicable)",
        7.5, 0.45, Pdoc.Style)
        Else
            Pdoc.RenderDirectText(0.6, jTop, "to charge my credit card account in the amount of " & VB.Format(nAmt, "$###,###,##0.00") &
" (including shipping and/or taxes, if applicable)",
        7.5, 0.45, Pdoc.Style)
        End If

        ' Card type, number, expiry and CVC lines are always blanks to fill in; no customer data
        ' goes into them.
        jTop = jTop + 0.55
        Pdoc.Style.Font = New Font("TIMES NEW ROMAN", 12, FontStyle.Bold)
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
        Pdoc.RenderDirectText(0.6, jTop, "Type of Card: VISA / MASTERCARD / AMEX / DISCOVER - (Please circle one)",
           7.5, 0.18, Pdoc.Style)

        jTop = jTop + 0.25
        Pdoc.Style.Font = cFont10R
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
        Pdoc.RenderDirectText(0.6, jTop, "CREDIT CARD NUMBER: _____________________________________________________",
           7.5, 0.18, Pdoc.Style)

        jTop = jTop + 0.25
        Pdoc.Style.Font = cFont10R
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
        Pdoc.RenderDirectText(0.6, jTop, "Expiration Date: _____________________________________________________",
   7.5, 0.18, Pdoc.Style)

        jTop = jTop + 0.25
        Pdoc.Style.Font = cFont10R
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
        Pdoc.RenderDirectText(0.6, jTop, "CVC Code: ________________ (last three digits on the number on the back of " &
           "the card / for AMEX four digits on the front of the card)",
        7.5, 0.4, Pdoc.Style)

        jTop = jTop + 0.55
        Pdoc.Style.Font = New Font("TIMES NEW ROMAN", 14, FontStyle.Bold)
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
        Pdoc.RenderDirectText(0.6, jTop, "CREDIT CARD BILLING ADDRESS", 4, 0.25, Pdoc.Style)

        jTop = jTop + 0.35
        ' A known customer gets company, address, city line and telephone from the table. A blank
        ' ID gets four underlines and a blank telephone line, so the signature position differs
        ' between the two cases.
        If cCustID.Trim.Length > 0 Then
            Pdoc.Style.Font = cFont10
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.6, jTop, DBFOpen.GetStrData(SysVar.TCustomerTable, "Company").ToString().Trim(),
                7.5, 0.18, Pdoc.Style)

            jTop = jTop + 0.2
            Pdoc.Style.Font = cFont10
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.6, jTop, DBFOpen.GetStrData(SysVar.TCustomerTable, "Addr1").ToString().Trim(),
                7.5, 0.18, Pdoc.Style)

            ' Addr2 gets its own line only when it has a value; otherwise the city line moves up
            ' by one 0.2 step.
            If DBFOpen.GetStrData(SysVar.TCustomerTable, "Addr2").ToString().Trim().Length > 0 Then
                jTop = jTop + 0.2
                Pdoc.Style.Font = cFont10
                Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
                Pdoc.RenderDirectText(0.6, jTop, DBFOpen.GetStrData(SysVar.TCustomerTable, "Addr2").ToString().Trim(),
                            7.5, 0.18, Pdoc.Style)
            End If
            ' cEMAIL is reused here as scratch text for the combined city, province and postal
            ' code line.
            cEMAIL = SysFunc.CityProv(DBFOpen.GetStrData(SysVar.TCustomerTable, "City").ToString,
                         DBFOpen.GetStrData(SysVar.TCustomerTable, "Province").ToString,
                         DBFOpen.GetStrData(SysVar.TCustomerTable, "PostalCode").ToString).ToString.Trim
            jTop = jTop + 0.2
            Pdoc.Style.Font = cFont10
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.6, jTop, cEMAIL.ToString.Trim(), 7.5, 0.18, Pdoc.Style)

            ' A stored phone number is formatted; an empty one prints an underline so the
            ' cardholder can write it in.
            If DBFOpen.GetStrData(SysVar.TCustomerTable, "Phone").ToString().Trim().Length > 0 Then
                cEMAIL = "Telephone: " & SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TCustomerTable, "Phone")).ToString.Trim
            Else
                cEMAIL = "Telephone: _____________________________________"
            End If

            jTop = jTop + 0.25
            Pdoc.Style.Font = cFont10
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.6, jTop, cEMAIL.ToString.Trim, 7.5, 0.18, Pdoc.Style)
        Else
            Pdoc.Style.Font = cFont10
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.6, jTop, "________________________________________________________________________",
                7.5, 0.18, Pdoc.Style)

            jTop = jTop + 0.2
            Pdoc.Style.Font = cFont10
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.6, jTop, "________________________________________________________________________",
                7.5, 0.18, Pdoc.Style)

            jTop = jTop + 0.2
            Pdoc.Style.Font = cFont10
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.6, jTop, "________________________________________________________________________",
                7.5, 0.18, Pdoc.Style)

            jTop = jTop + 0.2
            Pdoc.Style.Font = cFont10
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.6, jTop, "________________________________________________________________________",
                7.5, 0.18, Pdoc.Style)

            ' Same blank telephone line as the known-customer case with no phone, placed 0.25
            ' below the last underline.
            cEMAIL = "Telephone: _____________________________________"
            jTop = jTop + 0.25
            Pdoc.Style.Font = cFont10
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.6, jTop, cEMAIL.ToString.Trim, 7.5, 0.18, Pdoc.Style)
        End If

        ' The 0.75 step leaves writing room above the signature line; the date line follows 0.35
        ' below it.
        jTop = jTop + 0.75
        Pdoc.Style.Font = cFont10
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
        Pdoc.RenderDirectText(0.6, jTop, "Cardholder's Signature:_____________________________________________________________________",
           7.5, 0.18, Pdoc.Style)

        jTop = jTop + 0.35
        Pdoc.Style.Font = cFont10
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
        Pdoc.RenderDirectText(0.6, jTop, "Date: ____________________________________________",
           7.5, 0.18, Pdoc.Style)

        ' Ends the document; the calling handler then previews, prints or exports Pdoc.
        Pdoc.EndDoc()
    End Sub

    Private Sub MakeHeader()
        ' Three-column table used as the page header: the logo sits in the middle column, and the
        ' company name and contact lines span all three columns below it.
        Dim hdr As RenderTable = New RenderTable(Pdoc)

        ' Put the table in the page header and give it a border.
        Pdoc.PageLayout.PageHeader = hdr
        hdr.Style.Borders.Bottom = LineDef.Default
        hdr.Style.Spacing.Bottom = ".7mm"

        ' Set the column sizing mode and alignment.
        hdr.Cols(0).SizingMode = TableSizingModeEnum.Auto
        hdr.Cols(1).SizingMode = TableSizingModeEnum.Auto
        hdr.Cols(2).SizingMode = TableSizingModeEnum.Auto
        hdr.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        hdr.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        hdr.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Make the table as wide as is needed to show all text without wrapping.
        hdr.Style.MeasureTrailingSpaces = True
        Dim cPath As String = SysFunc.ReturnUserDataPath().ToString
        ' Add a company logo.
        Dim logo As RenderImage = New RenderImage()
        ' The file image is copied into a new Bitmap so the Using block can dispose the loaded
        ' image and release the file, while the copy stays with the header.
        Using bmpLogo As Image = Image.FromFile(cPath.ToString & "Logo.Bmp")
            logo.Image = New Bitmap(bmpLogo)
        End Using
        logo.Height = "3.0cm"
        logo.Width = "3.50cm"

        ' Add cells filled with information about the report.
        hdr.RowGroups(0, 3).Header = TableHeaderEnum.Page
        hdr.Cells(0, 1).SpanRows = 3
        hdr.Cells(0, 1).Style.TextAlignHorz = AlignHorzEnum.Right
        hdr.Cells(0, 1).RenderObject = logo
        ' Row 3 spans all three columns with the company name in large red underlined text.
        hdr.Cells(3, 0).SpanCols = 3
        hdr.Cells(3, 0).Text = DBFOpen.GetStrData(SysVar.TSysValueTable, "Company").ToString.Trim
        hdr.Cells(3, 0).Style.TextColor = Color.Red
        hdr.Cells(3, 0).Style.FontSize = 18
        hdr.Cells(3, 0).Style.FontUnderline = True
        hdr.Cells(3, 0).Style.TextAlignHorz = AlignHorzEnum.Center

        Dim cWK1 As String
        Dim cWK2 As String
        Dim cWK3 As String
        Dim cWK4 As String = ""
        ' cWK2 joins Addr1, a non-blank Addr2 and the city line with three spaces, so an empty
        ' Addr2 adds no extra gap.
        cWK2 = DBFOpen.GetStrData(SysVar.TSysValueTable, "Addr1").ToString.Trim
        If DBFOpen.GetStrData(SysVar.TSysValueTable, "Addr2").ToString.Trim.Length > 0 Then
            cWK2 = cWK2.ToString & "   " & DBFOpen.GetStrData(SysVar.TSysValueTable, "Addr2").ToString.Trim
        End If

        cWK3 = SysFunc.CityProv(DBFOpen.GetStrData(SysVar.TSysValueTable, "City").ToString.Trim,
            DBFOpen.GetStrData(SysVar.TSysValueTable, "Province").ToString.Trim,
            DBFOpen.GetStrData(SysVar.TSysValueTable, "PostalCode").ToString.Trim)
        If cWK3.ToString.Trim.Length > 0 Then
            cWK2 = cWK2.ToString.Trim & "   " & cWK3.ToString.Trim
        End If

        ' The telephone label is always added, even if the phone value is empty; the fax part is
        ' added only when a fax number is stored.
        cWK1 = "Telephone " & SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TSysValueTable, "Phone").ToString)

        If DBFOpen.GetStrData(SysVar.TSysValueTable, "Fax").ToString.Trim.Length > 0 Then
            cWK1 = cWK1.ToString & "   FAX  " & SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TSysValueTable, "Fax").ToString)
        End If

        If DBFOpen.GetStrData(SysVar.TSysValueTable, "EMail").ToString.Trim.Length > 0 Then
            cWK4 = DBFOpen.GetStrData(SysVar.TSysValueTable, "EMail").ToString.Trim
        End If

        ' E-mail and website are joined with two spaces; the trim after this removes that leading
        ' gap when only a website is stored.
        If DBFOpen.GetStrData(SysVar.TSysValueTable, "WebSite").ToString.Trim.Length > 0 Then
            cWK4 = cWK4.ToString & "  " & DBFOpen.GetStrData(SysVar.TSysValueTable, "WebSite").ToString.Trim
        End If
        cWK4 = cWK4.ToString.Trim
        hdr.Cells(4, 0).SpanCols = 3
        hdr.Cells(4, 0).Style.FontSize = 9
        ' The three contact lines are joined with CRLF in one cell under the company name, in 9
        ' point bold italic.
        hdr.Cells(4, 0).Text = cWK2.ToString & vbCrLf &
            cWK1.ToString & vbCrLf & cWK4.ToString
        hdr.Cells(4, 0).SpanRows = 4
        hdr.Cells(4, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        hdr.Cells(4, 0).Style.FontItalic = True
        hdr.Cells(4, 0).Style.FontBold = True
        hdr.Cols(0).Style.FontBold = True
        hdr.Cols(1).Style.FontBold = True
        hdr.Cols(2).Style.FontBold = True
    End Sub
    Private Sub MakeFooter()
        ' Two-cell table used as the page footer: a confidentiality notice naming the company,
        ' then a fax and e-mail return line.
        Dim Ftr As RenderTable = New RenderTable(Pdoc)

        ' Put the table in the page Footer
        Pdoc.PageLayout.PageFooter = Ftr

        ' Add cells filled with information about the report.
        Ftr.Cells(0, 0).SpanCols = 3
        ' The notice cell spans three columns and rows 0 to 2, so the return line goes in row 3.
        Ftr.Cells(0, 0).SpanRows = 3
        Ftr.Cells(0, 0).Text = "Your completion of this authorization form helps us to protect you, " &
            "our valued customers, from credit card fraud. " &
            "All information entered on this form will be kept strictly confidential by " &
    DBFOpen.GetStrData(SysVar.TSysValueTable, "Company").ToString.Trim & ". Applicant agrees that all information provided is " &
            "accurate and complete."
        Ftr.Cells(0, 0).Style.FontSize = 10
        Ftr.Cells(0, 0).Style.FontBold = True
        Ftr.Cells(0, 0).Style.TextAlignVert = AlignVertEnum.Center
        Ftr.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Left
        Ftr.Cells(0, 0).CellStyle.Padding.Bottom = "2mm"

        Dim cEmail5 As String = DBFOpen.GetStrData(SysVar.TSysValueTable, "EMail").ToString.Trim
        If cEmail5.ToString.Trim.Length > 0 Then
            cEmail5 = " or e-mail at " & cEmail5.ToString.Trim & "."
        Else
            cEmail5 = "."
        End If

        Ftr.Cells(3, 0).SpanCols = 3
        ' The suffix is either " or e-mail at V." or "."; trimming removes its leading space, so
        ' the fax number runs straight into "or e-mail".
        Ftr.Cells(3, 0).Text = "Complete and fax to:  " &
            SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(SysVar.TSysValueTable, "Fax")).ToString.Trim & cEmail5.ToString.Trim
        Ftr.Cells(3, 0).Style.FontSize = 12
        Ftr.Cells(3, 0).Style.FontBold = True
        Ftr.Cells(3, 0).Style.TextAlignVert = AlignVertEnum.Center
        Ftr.Cells(3, 0).Style.TextAlignHorz = AlignHorzEnum.Left
        Ftr.Cells(3, 0).CellStyle.Padding.Bottom = "2mm"
    End Sub
End Class
