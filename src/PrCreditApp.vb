' Builds and outputs a one-page customer credit application with a C1 print document. The form is
' either filled from a customer's CUSTAPP record or printed blank, with empty underlined fields.
' Load opens the CUSTAPP table and, for a blank form, prepares the legal wording from an RTF
' template held in a hidden rich text box. The preview, print and e-mail buttons each call
' PrintCrApp, which positions the table on the customer, rebuilds the page header and footer, and
' draws every label and value at fixed coordinates. Preview and print hand the document to a
' PreviewNew dialog and clear it afterwards, while e-mail exports it to CREDIT.PDF and opens an
' EMail dialog. The open table, the header logo and the customer id are form-level state shared by
' these steps and released when the form closes.
Imports C1.C1Preview
Imports C1.Win.C1Preview
Imports VistaDB
Imports VistaDB.Engine
Imports VistaDB.Provider
Imports VistaDB.DDA

''' <summary>
''' Pdoc is reused for every build, so each path clears it, either after showing it or before
''' building again.
''' </summary>
Public Class PrCreditApp
    ''' <summary>
    ''' Customer id passed to the constructor. PrintCrApp trims it, pads it and stores it back on
    ''' every build, so after the first build it holds the padded key rather than the caller's text.
    ''' </summary>
    Dim cCustId As String
    ''' <summary>
    ''' True for a blank form. Load then fills RichLegalText from the template, and PrintCrApp draws
    ''' only labels and underlines, with no values from the record.
    ''' </summary>
    Dim lBlank As Boolean
    ''' <summary>
    ''' CUSTAPP table opened in Load and closed in FormClosing. Whatever row it is positioned on
    ''' after the Find in PrintCrApp supplies every filled-in value.
    ''' </summary>
    Dim TAPPTable As IVistaDBTable
    ''' <summary>
    ''' Logo image used by the page header. Image.FromFile keeps the source file open until the
    ''' image is disposed, so it is disposed before each reload and again on close.
    ''' </summary>
    Dim hdrLogo As Image

    ''' <summary>
    ''' cCust must not be Nothing, because ToString is called on it. Both arguments are only stored
    ''' here; they take effect in Load and PrintCrApp.
    ''' </summary>
    Public Sub New(ByVal cCust As String, ByVal lB As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cCustId = cCust.ToString()
        lBlank = lB
    End Sub

    ''' <summary>
    ''' Releases the print document, the logo and the table. TAPPTable is assigned only in Load, so
    ''' this handler expects Load to have run before the form closes.
    ''' </summary>
    Private Sub PrCreditApp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        cCustId = Nothing
        lBlank = False
        Pdoc.Dispose()
        ' The Nothing test covers a form that closes before any build, when MakeHeader has never
        ' loaded a logo.
        If hdrLogo IsNot Nothing Then hdrLogo.Dispose()
        ' The table is closed before it is disposed, so the handle opened through
        ' DBFOpen.OpenOneFile is released first.
        TAPPTable.Close()
        TAPPTable.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrCreditApp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Turns Enter into Tab, so pressing Enter moves focus to the next control in tab order, as
        ' in a data-entry form.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            ' Suppressing the key press stops the Enter itself from reaching the focused control
            ' after the Tab has been queued.
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the table that every build reads from and, for a blank form only, prepares the legal
    ''' wording. No customer data is read here; the record is looked up only when a document is
    ''' built.
    ''' </summary>
    Private Sub PrCreditApp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TAPPTable = DBFOpen.OpenOneFile("CUSTAPP")
        ' The rich text box is never shown. It only holds and parses the RTF template, whose
        ' markup is read back through its Rtf property.
        RichLegalText.Visible = False

        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Customer Credit Application")
        ToolTip.SetToolTip(BtnPrint, "Print Customer Credit Application directly to printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Customer Credit Application")


        SysFunc.LoadSysLogoFile()

        If lBlank = True Then
            ' The template is read from CREDITAPP.RTF in the application's startup folder. It is
            ' loaded only for blank forms, because filled forms print the legal text stored in the
            ' record.
            RichLegalText.LoadFile(Application.StartupPath & "\CREDITAPP.RTF")
            ' The placeholder is replaced in the RTF markup, not in the displayed text, so it only
            ' matches where it appears unbroken by formatting codes in the file. Each assignment
            ' makes the control parse the markup again.
            RichLegalText.Rtf = RichLegalText.Rtf.ToString().Replace("COMPANY NAME", SysVar.iClientName.ToString().Trim())
            Dim cI As String = SysFunc.GetCompInit()
            ' The second placeholder takes the initials returned by SysFunc.GetCompInit, trimmed.
            RichLegalText.Rtf = RichLegalText.Rtf.ToString().Replace("COMPANY INITIALS", cI.ToString.Trim())
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes a form shown with ShowDialog, which raises FormClosing and
        ' releases the document, logo and table.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Builds the document and shows it modally. All four buttons are disabled first, so no second
    ''' build can start while Pdoc is being filled or shown, and they are re-enabled at the end.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        Cursor.Current = Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        BtnEMail.Enabled = False

        PrintCrApp()
        ' Generate runs after PrintCrApp has finished drawing and before the document is handed to
        ' the preview dialog.
        Pdoc.Generate()
        Dim PrevDlg As New PreviewNew(Pdoc, "Customer Credit Application", False)
        PrevDlg.ShowDialog(Me)
        PrevDlg.Dispose()

        ' Clearing after the dialog closes leaves Pdoc empty for the next build from any button.
        Pdoc.Clear()
        GC.Collect()

        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        BtnEMail.Enabled = True
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same build as preview, but the PreviewNew dialog is created with True and opened with Show
    ''' rather than ShowDialog. Buttons are disabled and re-enabled around it in the same way.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Cursor.Current = Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        BtnEMail.Enabled = False

        Cursor.Current = Cursors.WaitCursor

        PrintCrApp()

        Dim PrevDlg As New PreviewNew(Pdoc, "Print Customer Credit Application", True)
        PrevDlg.Show(Me)
        PrevDlg.Dispose()

        Pdoc.Clear()
        GC.Collect()

        ' Focus is set back on this form after the dialog has been shown.
        Me.Focus()
        Cursor.Current = Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        BtnEMail.Enabled = True
    End Sub

    ''' <summary>
    ''' Draws the whole application into Pdoc between StartDoc and EndDoc. It sets 0.3-inch margins,
    ''' positions TAPPTable on the customer, and installs a new header and footer before StartDoc.
    ''' Everything is then placed with RenderDirectText and RenderDirectLine at absolute X and Y,
    ''' with Y advanced by hand row by row, so nothing flows or wraps onto another row. Callers are
    ''' responsible for Generate, show or export, and for clearing.
    ''' </summary>
    Private Sub PrintCrApp()

        ' aFont (bold) is used for record values and some emphasised texts, and nFont (regular)
        ' for field labels. Nearly every draw call sets Pdoc.Style font and alignment first,
        ' because the shared Style keeps whatever the previous call left.
        Dim aFont As Font = New Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        Dim nFont As Font = New Font("TIMES NEW ROMAN", 10, FontStyle.Regular)

        ' Direct rendering at fixed positions produces a non-reflowable document, so that is
        ' allowed before anything is drawn.
        Pdoc.AllowNonReflowableDocs = True
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"

        ' Trimming before padding means each build pads the bare id, even though the previous
        ' build stored the padded value back in cCustId.
        cCustId = cCustId.ToString().Trim()

        cCustId = SysFunc.FillInSpace(cCustId.ToString(), 20)

        ' The search key is CUST_ID: followed by the id passed through SysFunc.PrepareStr, looked
        ' up on the CUSTAPP_CUSTID index. Every later field read takes the row the table is
        ' positioned on afterwards. The Find also runs for blank forms, although that branch reads
        ' no fields.
        TAPPTable.Find("CUST_ID:" & SysFunc.PrepareStr(cCustId.ToString()), "CUSTAPP_CUSTID", False, False)

        'Call the MakeHeader.
        Call MakeHeader()
        'Call the MakeFooter.
        Call MakeFooter()

        Pdoc.StartDoc()
        ' Y holds the top of the current row. The title at 1.3 is centered in a box from 0.6 to
        ' 8.1 wide and 0.25 high.
        Dim Y As Double = 1.3
        ' The title uses its own 14-point bold font; field rows switch back to nFont.
        Pdoc.Style.Font = New Font("TIMES NEW ROMAN", 14, FontStyle.Bold)
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Center
        Pdoc.RenderDirectText(0.6, Y, "  APPLICATION FOR ACCOUNT  ", 7.5, 0.25, Pdoc.Style)

        ' The first field row starts at 1.6. Its label is drawn before the blank/filled split, so
        ' both branches share it and carry on from the same Y.
        Y = 1.6
        Pdoc.Style.Font = nFont
        Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
        Pdoc.RenderDirectText(0.3, Y, "Legal Business Name: ", 1.25, 0.18, Pdoc.Style)

        ' Filled branch. Each row draws a label in nFont, the record value in aFont in a 0.18-high
        ' box at the same Y, and an underline at Y + 0.18 under the value. Rows step by 0.21, so
        ' the first rows sit at 1.6, 1.81, 2.02 and so on.
        If lBlank = False Then
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            ' In this branch lBlank is False, so the IIf always yields the record value. IIf
            ' evaluates both of its arguments anyway, so GetStrData runs regardless.
            Pdoc.RenderDirectText(1.62, Y, IIf(lBlank = True, "", DBFOpen.GetStrData(TAPPTable, "COMPANY").ToString().Trim()), 4.38, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(1.62, Y + 0.18, 5.76, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            ' Right-aligned labels in this column end at 6.49 (6.11 + 0.38). Values start at 6.55
            ' and their underline runs to 7.73.
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "Phone: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            ' Phone numbers are drawn in the form SysFunc.ReturnPhoneFormat returns for the stored
            ' text.
            Pdoc.RenderDirectText(6.55, Y, IIf(lBlank = True, "", SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(TAPPTable, "PHONE").ToString())), 1.18, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Address: ", 0.52, 0.18, Pdoc.Style)
            Dim cText As String = DBFOpen.GetStrData(TAPPTable, "Addr1").ToString().Trim()
            If DBFOpen.GetStrData(TAPPTable, "ADDR2").ToString().Trim().Length > 0 Then
                cText = cText.ToString() & "  " & DBFOpen.GetStrData(TAPPTable, "ADDR2").ToString().Trim()
            End If
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.82, Y, IIf(lBlank = True, "", cText.ToString().Trim()), 4.38, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(0.82, Y + 0.18, 5.03, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "Cell: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(6.55, Y, SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(TAPPTable, "CELLNO").ToString()), 1.18, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "City & Postal/Zip Code: ", 1.4, 0.18, Pdoc.Style)
            ' SysFunc.CityProv combines city, province and postal code into one string, which is
            ' drawn after trimming.
            cText = SysFunc.CityProv(DBFOpen.GetStrData(TAPPTable, "City").ToString(), DBFOpen.GetStrData(TAPPTable, "PROVINCE").ToString(), DBFOpen.GetStrData(TAPPTable, "POSTALCODE").ToString())
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(1.7, Y, cText.ToString().Trim(), 4.38, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(1.7, Y + 0.18, 5.87, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "FAX: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(6.55, Y, SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(TAPPTable, "FAX").ToString()), 1.18, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Principal's Name: ", 1.04, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(1.34, Y, DBFOpen.GetStrData(TAPPTable, "PrincipalName").ToString().Trim(), 2.43, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(1.34, Y + 0.18, 3.68, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(3.71, Y, "D.O.B: ", 0.4, 0.18, Pdoc.Style)
            ' DOB is drawn only when the field is not null, formatted as three-letter month,
            ' two-digit day and four-digit year. The underline is drawn in either case, so the row
            ' keeps its shape.
            If TAPPTable.Get("DOB").IsNull = False Then
                Pdoc.Style.Font = aFont
                Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
                Pdoc.RenderDirectText(4.11, Y, Format(TAPPTable.Get("DOB").Value, "MMM dd, yyyy"), 1.53, 0.18, Pdoc.Style)
            End If
            Pdoc.RenderDirectLine(4.11, Y + 0.18, 5.56, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "S.I.N: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left

            ' The SIN box is 1.04 wide, narrower than its 1.18 underline; the value goes through
            ' SysFunc.ReturnSinFormat.
            Pdoc.RenderDirectText(6.55, Y, SysFunc.ReturnSinFormat(DBFOpen.GetStrData(TAPPTable, "SINNO").ToString()), 1.04, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "E-mail: ", 0.49, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.79, Y, DBFOpen.GetStrData(TAPPTable, "EMail").ToString().Trim(), 2.43, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(0.79, Y + 0.18, 3.68, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(3.71, Y, "D/L #: ", 0.4, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(4.11, Y, DBFOpen.GetStrData(TAPPTable, "DLNUM").ToString(), 1.4, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(4.11, Y + 0.18, 5.56, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "Phone: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(6.55, Y, SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(TAPPTable, "PrincipalPhone").ToString()), 1.18, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Address: ", 0.52, 0.18, Pdoc.Style)
            ' The principal's address uses the same join rule as the business address, with a
            ' narrower 3.82 box because City follows on the same row.
            cText = DBFOpen.GetStrData(TAPPTable, "PrincipalAddr1").ToString().Trim()
            If DBFOpen.GetStrData(TAPPTable, "PRINCIPALADDR2").ToString().Trim().Length > 0 Then
                cText = cText.ToString() & "  " & DBFOpen.GetStrData(TAPPTable, "PRINCIPALADDR2").ToString().Trim()
            End If
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.82, Y, cText.ToString().Trim(), 3.82, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(0.82, Y + 0.18, 4.64, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(4.79, Y, "City: ", 0.36, 0.18, Pdoc.Style)
            ' The principal's city, province and postal code share one value box from 5.15 to the
            ' right edge at 7.73.
            cText = SysFunc.CityProv(DBFOpen.GetStrData(TAPPTable, "PrincipalCity").ToString(), DBFOpen.GetStrData(TAPPTable, "PrincipalPROVINCE").ToString(), DBFOpen.GetStrData(TAPPTable, "PrincipalPOSTALCODE").ToString())
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(5.15, Y, cText.ToString().Trim(), 2.78, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(5.15, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Employer/Contracted To: ", 1.4, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(1.74, Y, DBFOpen.GetStrData(TAPPTable, "EMPLOYER").ToString().Trim(), 4.38, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(1.74, Y + 0.18, 5.87, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "Phone: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(6.55, Y, SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(TAPPTable, "EMPLOYERPHONE").ToString()), 1.18, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Address: ", 0.52, 0.18, Pdoc.Style)
            ' The employer address follows the same two-line join, ending its underline at 5.2
            ' because nothing else shares this row.
            cText = DBFOpen.GetStrData(TAPPTable, "EmployerAddr1").ToString().Trim()
            If DBFOpen.GetStrData(TAPPTable, "EMPLOYERADDR2").ToString().Trim().Length > 0 Then
                cText = cText.ToString() & "  " & DBFOpen.GetStrData(TAPPTable, "EMPLOYERADDR2").ToString().Trim()
            End If
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.82, Y, cText.ToString().Trim(), 4.38, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(0.82, Y + 0.18, 5.2, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "City & Postal/Zip Code: ", 1.4, 0.18, Pdoc.Style)
            cText = SysFunc.CityProv(DBFOpen.GetStrData(TAPPTable, "EmployerCity").ToString(), DBFOpen.GetStrData(TAPPTable, "EMPLOYERPROVINCE").ToString(), DBFOpen.GetStrData(TAPPTable, "EMPLOYERPOSTALCODE").ToString())
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(1.7, Y, cText.ToString().Trim(), 4.38, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(1.7, Y + 0.18, 5.87, Y + 0.18, LineDef.Default)

            ' The credit-limit row appears only for a nonzero limit. When it is skipped, Y does
            ' not advance, so every row below moves up 0.21. The format gives 2500 as $2,500.00
            ' and 0.5 as $0.50.
            If DBFOpen.GetDoubleData(TAPPTable, "CrLimit") <> 0 Then
                Y += 0.21
                Pdoc.Style.Font = nFont
                Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
                Pdoc.RenderDirectText(0.3, Y, "Credit Limit: ", 0.8, 0.18, Pdoc.Style)
                cText = Format(DBFOpen.GetDoubleData(TAPPTable, "CrLimit"), "$###,###,##0.00")
                Pdoc.Style.Font = aFont
                Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
                Pdoc.RenderDirectText(1.1, Y, cText.ToString().Trim(), 4.38, 0.18, Pdoc.Style)
                Pdoc.RenderDirectLine(1.1, Y + 0.18, 2, Y + 0.18, LineDef.Default)
            End If

            ' A 0.24 step precedes the section heading, whose box is 0.3125 high. The first
            ' reference row starts a further 0.24 down.
            Y += 0.24
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, " TRADE REFERENCES ", 2.2, 0.3125, Pdoc.Style)

            'Trade Reference #1
            Y += 0.24
            ' The three trade-reference rows are identical except for the field suffix 1, 2 or 3,
            ' and each steps 0.21.
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Name: ", 0.42, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.72, Y, DBFOpen.GetStrData(TAPPTable, "TRADENAME1").ToString().Trim(), 4.38, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(0.72, Y + 0.18, 4.9, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "Phone: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(6.55, Y, SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(TAPPTable, "TRADE1PHONE").ToString()), 1.18, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            'Trade Reference #2
            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Name: ", 0.42, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.72, Y, DBFOpen.GetStrData(TAPPTable, "TRADENAME2").ToString().Trim(), 4.38, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(0.72, Y + 0.18, 4.9, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            ' This label box is 0.36 wide, against 0.38 in the other rows, so this right-aligned
            ' label ends 0.02 further left.
            Pdoc.RenderDirectText(6.11, Y, "Phone: ", 0.36, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(6.55, Y, SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(TAPPTable, "TRADE2PHONE").ToString()), 1.18, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            'Trade Reference #3
            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Name: ", 0.42, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.72, Y, DBFOpen.GetStrData(TAPPTable, "TRADENAME3").ToString().Trim(), 4.38, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(0.72, Y + 0.18, 4.9, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "Phone: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(6.55, Y, SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(TAPPTable, "TRADE3PHONE").ToString()), 1.18, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            'Bank
            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            ' Bank name and phone use the same layout as the trade references.
            Pdoc.RenderDirectText(0.3, Y, "BANK: ", 0.42, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.72, Y, DBFOpen.GetStrData(TAPPTable, "BANK").ToString().Trim(), 4.38, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(0.72, Y + 0.18, 4.9, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "Phone: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(6.55, Y, SysFunc.ReturnPhoneFormat(DBFOpen.GetStrData(TAPPTable, "BANKPHONE").ToString()), 1.18, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Address: ", 0.52, 0.18, Pdoc.Style)
            cText = DBFOpen.GetStrData(TAPPTable, "BANKAddr1").ToString().Trim()
            If DBFOpen.GetStrData(TAPPTable, "BANKADDR2").ToString().Trim().Length > 0 Then
                cText = cText.ToString() & "  " & DBFOpen.GetStrData(TAPPTable, "BANKADDR2").ToString().Trim()
            End If
            cText = cText.ToString() & "  " & SysFunc.CityProv(DBFOpen.GetStrData(TAPPTable, "BANKCity").ToString(), DBFOpen.GetStrData(TAPPTable, "BANKPROVINCE").ToString(), DBFOpen.GetStrData(TAPPTable, "BANKPOSTALCODE").ToString())
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.82, Y, cText.ToString().Trim(), 4.38, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(0.82, Y + 0.18, 5.1, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "A/C #: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            ' The account number is drawn without trimming, so any stored padding stays inside the
            ' value box.
            Pdoc.RenderDirectText(6.55, Y, DBFOpen.GetStrData(TAPPTable, "BANKACC").ToString(), 1.18, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            ' The label is the tax name held in SysVar.iPstText with " #: " appended, so the label
            ' width of 0.52 must fit that name.
            Pdoc.RenderDirectText(0.3, Y, SysVar.iPstText.ToString().Trim() & " #: ", 0.52, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.72, Y, DBFOpen.GetStrData(TAPPTable, "PSTNO").ToString().Trim(), 1.74, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(0.72, Y + 0.18, 2.46, Y + 0.18, LineDef.Default)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            ' A true PSTEXEMPT prints the tax name followed by EXEMPT. False prints PAY, three
            ' spaces and the tax name.
            Pdoc.RenderDirectText(2.57, Y, IIf(DBFOpen.GetBooleanData(TAPPTable, "PSTEXEMPT") = True, SysVar.iPstText.ToString().Trim() & " EXEMPT", "PAY   " & SysVar.iPstText.ToString().Trim()), 1.4, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(2.57, Y + 0.18, 3.96, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            ' POREQUIRED true prints YES; anything else prints NO.
            Pdoc.RenderDirectText(4.17, Y, "P.O. Required:  " & IIf(DBFOpen.GetBooleanData(TAPPTable, "POREQUIRED") = True, "YES", "NO"), 1.4, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(4.17, Y + 0.18, 5.56, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            ' GetTaxText receives GST and today's date, so the label shows whatever that helper
            ' returns for the day the form is built.
            Pdoc.RenderDirectText(0.3, Y, SysFunc.GetTaxText("GST", Now.Date()).ToString().Trim() & " #: ", 0.52, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.72, Y, DBFOpen.GetStrData(TAPPTable, "GSTNO").ToString().Trim(), 1.74, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(0.72, Y + 0.18, 2.46, Y + 0.18, LineDef.Default)
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            ' This label is drawn at 3.13, leaving room after the tax number underline that ends
            ' at 2.46.
            Pdoc.RenderDirectText(3.13, Y, "Persons authorized to make purchases: ", 2.12, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(5.25, Y, DBFOpen.GetStrData(TAPPTable, "PURCHASENAME").ToString(), 2.43, 0.18, Pdoc.Style)
            Pdoc.RenderDirectLine(5.25, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            ' A 0.35 gap separates the last field row from the legal text block.
            Y += 0.35
            ' The record's legal text is passed to RenderDirectRichText as rich text, 7.8 wide
            ' from X 0.3. When the field is null, nothing is drawn and the page ends with the
            ' fields.
            If TAPPTable.Get("LegalText").IsNull = False Then
                Pdoc.RenderDirectRichText(0.3, Y, CStr(TAPPTable.Get("LEGALTEXT").Value), 7.8)
            End If
        Else
            ' Blank branch. Y is still 1.6, so this first underline sits under the shared Legal
            ' Business Name label. Rows keep the filled branch's labels and spacing, but draw only
            ' underlines, most running to 5.87 rather than ending at the value-box width.
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(1.62, Y + 0.18, 5.87, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "Phone: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Address: ", 0.52, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(0.82, Y + 0.18, 5.87, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "Cell: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "City & Postal/Zip Code: ", 1.4, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(1.7, Y + 0.18, 5.87, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "FAX: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Principal's Name: ", 1.04, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(1.34, Y + 0.18, 3.68, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(3.71, Y, "D.O.B: ", 0.4, 0.18, Pdoc.Style)
            ' D.O.B here gets only a label and an underline, with no null check, because nothing
            ' is read from the record.
            Pdoc.RenderDirectLine(4.11, Y + 0.18, 5.56, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "S.I.N: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "E-mail: ", 0.49, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(0.79, Y + 0.18, 3.68, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(3.71, Y, "D/L #: ", 0.4, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(4.11, Y + 0.18, 5.56, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "Phone: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Address: ", 0.52, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(0.82, Y + 0.18, 4.64, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(4.79, Y, "City: ", 0.36, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(5.15, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Employer/Contracted To: ", 1.4, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(1.74, Y + 0.18, 5.87, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "Phone: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Address: ", 0.52, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(0.82, Y + 0.18, 5.87, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "City & Postal/Zip Code: ", 1.4, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(1.7, Y + 0.18, 5.87, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            ' Unlike the filled branch, the blank form always has a credit-limit row. Everything
            ' below it therefore sits 0.21 lower than on a filled form whose limit is zero.
            Pdoc.RenderDirectText(0.3, Y, "Credit Limit $$: ", 1.1, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(1.2, Y + 0.18, 3.0, Y + 0.18, LineDef.Default)

            Y += 0.24
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            ' The section heading and the reference rows mirror the filled branch's spacing of
            ' 0.24, 0.24 and then 0.21.
            Pdoc.RenderDirectText(0.3, Y, " TRADE REFERENCES ", 2.2, 0.3125, Pdoc.Style)

            'Trade Reference #1
            Y += 0.24
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Name: ", 0.42, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(0.72, Y + 0.18, 5.87, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "Phone: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            'Trade Reference #2
            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Name: ", 0.42, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(0.72, Y + 0.18, 5.87, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "Phone: ", 0.36, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            'Trade Reference #3
            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Name: ", 0.42, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(0.72, Y + 0.18, 5.87, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "Phone: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            'Bank
            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "BANK: ", 0.42, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(0.72, Y + 0.18, 5.87, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "Phone: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, "Address: ", 0.52, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(0.82, Y + 0.18, 5.87, Y + 0.18, LineDef.Default)

            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Right
            Pdoc.RenderDirectText(6.11, Y, "A/C #: ", 0.38, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(6.55, Y + 0.18, 7.73, Y + 0.18, LineDef.Default)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectText(0.3, Y, SysVar.iPstText.ToString().Trim() & " #: ", 0.52, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(0.72, Y + 0.18, 2.46, Y + 0.18, LineDef.Default)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            ' The YES and NO choices are printed as text for the applicant to mark, offset 0.09
            ' down from the row top.
            Pdoc.RenderDirectText(2.57, Y + 0.09, "EXEMPT: YES  NO", 2.5, 0.18, Pdoc.Style)

            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            ' The P.O. choices sit at X 6, further right than the filled branch's 4.17, with the
            ' same 0.09 offset.
            Pdoc.RenderDirectText(6, Y + 0.09, "P.O. Required:  YES   NO", 2.4, 0.18, Pdoc.Style)

            Y += 0.21
            Pdoc.Style.Font = nFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            ' Same GST label as the filled branch, from SysFunc.GetTaxText with today's date.
            Pdoc.RenderDirectText(0.3, Y, SysFunc.GetTaxText("GST", Now.Date()).ToString().Trim() & " #: ", 0.52, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(0.72, Y + 0.18, 2.46, Y + 0.18, LineDef.Default)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            ' The purchasers label is drawn 0.22 below this row and its underline 0.4 below, from
            ' 5.43 to 7.73, rather than on the row itself as in the filled branch.
            Pdoc.RenderDirectText(3.13, Y + 0.22, "Persons authorized to make purchases: ", 2.3, 0.18, Pdoc.Style)
            Pdoc.Style.Font = aFont
            Pdoc.Style.TextAlignHorz = AlignHorzEnum.Left
            Pdoc.RenderDirectLine(5.43, Y + 0.4, 7.73, Y + 0.4, LineDef.Default)

            Y += 0.35
            ' In blank mode the printed legal text is the RTF prepared in Load. It prints
            ' whenever that template holds text.
            If RichLegalText.TextLength > 0 Then
                Pdoc.RenderDirectRichText(0.3, Y, RichLegalText.Rtf, 7.8)
            End If
        End If

        ' EndDoc completes the document. The caller then generates, shows or exports it.
        Pdoc.EndDoc()
    End Sub


    ''' <summary>
    ''' Rebuilds the page header as a new table on every call and assigns it to the page layout,
    ''' replacing any header from an earlier build. Column 0 holds the logo; column 1 holds the
    ''' company name over the contact lines read from SYSVALUE.
    ''' </summary>
    Private Sub MakeHeader()
        Dim rt As New RenderTable(Pdoc)
        Pdoc.PageLayout.PageHeader = rt

        ' A bottom border under the header table, with 0.5 mm spacing below, separates it from the
        ' page body.
        rt.Style.Borders.Bottom = LineDef.Default
        rt.Style.Spacing.Bottom = ".5mm"

        ' Columns 0, 2 and 3 size to their content. Column 1 keeps its default sizing and centers
        ' the name and contact lines.
        rt.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rt.Cols(2).SizingMode = TableSizingModeEnum.Auto
        rt.Cols(3).SizingMode = TableSizingModeEnum.Auto

        rt.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        rt.Style.MeasureTrailingSpaces = True

        Dim cFilePath As String
        cFilePath = SysFunc.ReturnUserDataPath().ToString()
        ' The previous logo is disposed before Logo.Bmp is read again, since each build calls this
        ' method anew.
        If hdrLogo IsNot Nothing Then hdrLogo.Dispose()
        ' The path from ReturnUserDataPath is joined to Logo.Bmp with no separator added, so it
        ' must already end with one. A missing file makes Image.FromFile throw.
        hdrLogo = Image.FromFile(cFilePath.ToString() & "Logo.Bmp")
        Dim logo As New RenderImage With {.Image = hdrLogo}
        logo.Height = "2.25cm"

        ' Rows 0 to 1 form a row group marked as a page header.
        rt.RowGroups(0, 2).Header = TableHeaderEnum.Page
        rt.Cells(0, 0).RenderObject = logo
        ' The logo cell spans three rows beside the name row and the start of the contact cell.
        rt.Cells(0, 0).SpanRows = 3

        rt.Cells(0, 1).Text = SysVar.iClientName.ToString().Trim()
        rt.Cells(0, 1).Style.TextColor = Color.Red
        rt.Cells(0, 1).Style.FontSize = 18
        rt.Cells(0, 1).Style.FontUnderline = True
        rt.Cells(0, 1).Style.TextAlignHorz = AlignHorzEnum.Center

        Dim cT1, cT2, cT3, cT4 As String
        cT1 = ""
        cT2 = ""
        cT3 = ""
        cT4 = ""

        ' L1 keeps the retry loop running until a fill succeeds or the user chooses Cancel.
        Dim L1 As Boolean = True
        Dim mDataSet As New DataSet()
        Dim mysql As String = "SELECT ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE  FROM SYSVALUE"
        ' After each failed fill the error is shown and, on Retry, the query runs again. On
        ' Cancel the header text is built from no rows.
        While L1
            Try
                Dim myAdapter As New VistaDBDataAdapter
                myAdapter.SelectCommand = New VistaDBCommand(mysql.ToString(), SysVar.TConn)
                myAdapter.Fill(mDataSet, "SYSVALUE")
                L1 = False
                myAdapter.Dispose()
            Catch exc As Exception
                If MsgBox(exc.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    L1 = False
                    ' Adding an empty SYSVALUE table on Cancel lets the loop below run zero times,
                    ' instead of failing on a missing table. All four contact lines then stay
                    ' empty.
                    If Not mDataSet.Tables.Contains("SYSVALUE") Then mDataSet.Tables.Add("SYSVALUE")
                End If
            End Try
        End While
        ' With several SYSVALUE rows, the address, city and phone lines take the last row's
        ' values, while the e-mail/website line accumulates across rows.
        For I As Integer = 0 To mDataSet.Tables("SYSVALUE").Rows.Count - 1
            cT2 = mDataSet.Tables("SYSVALUE").Rows(I).Item("ADDR1").ToString().Trim()
            If mDataSet.Tables("SYSVALUE").Rows(I).Item("ADDR2").ToString().Trim().Length > 0 Then
                cT2 = cT2 & "   " & mDataSet.Tables("SYSVALUE").Rows(I).Item("ADDR2").ToString().Trim()
            End If
            ' City and province go through CityProv with an empty postal code, and the postal code
            ' is appended after a single space.
            cT3 = SysFunc.CityProv(mDataSet.Tables("SYSVALUE").Rows(I).Item("CITY").ToString(), mDataSet.Tables("SYSVALUE").Rows(I).Item("PROVINCE").ToString(), "").ToString().Trim()
            cT3 = cT3 & " " & mDataSet.Tables("SYSVALUE").Rows(I).Item("POSTALCODE").ToString().Trim()
            ' The Telephone prefix is always written, even when PHONE is empty. FAX is appended
            ' after three spaces only when present.
            cT1 = "Telephone " & SysFunc.ReturnPhoneFormat(mDataSet.Tables("SYSVALUE").Rows(I).Item("PHONE").ToString()).ToString().Trim()
            If mDataSet.Tables("SYSVALUE").Rows(I).Item("FAX").ToString().Trim().Length > 0 Then
                cT1 = cT1 & "   FAX  " & SysFunc.ReturnPhoneFormat(mDataSet.Tables("SYSVALUE").Rows(I).Item("FAX").ToString()).ToString().Trim()
            End If
            If mDataSet.Tables("SYSVALUE").Rows(I).Item("EMAIL").ToString().Trim().Length > 0 Then
                ' cT4 gets "E-mail Address: " and the address, then "  Website: " and the site,
                ' each only if present. The Trim on the next lines removes the leading spaces when
                ' only a website exists.
                cT4 = cT4 & "E-mail Address: " & mDataSet.Tables("SYSVALUE").Rows(I).Item("EMAIL").ToString().Trim()
            End If
            If mDataSet.Tables("SYSVALUE").Rows(I).Item("WEBSITE").ToString().Trim().Length > 0 Then
                cT4 = cT4 & "  Website: " & mDataSet.Tables("SYSVALUE").Rows(I).Item("WEBSITE").ToString().Trim()
            End If
            cT4 = cT4.ToString().Trim()
        Next
        mDataSet.Dispose()

        rt.Cells(1, 1).Style.FontSize = 8
        ' The contact cell holds four lines in this order: street, city with postal code,
        ' phone/fax, e-mail/website. Empty lines still take a line break.
        rt.Cells(1, 1).Text = cT2.ToString().Trim() & ControlChars.NewLine & cT3.ToString().Trim() & ControlChars.NewLine & cT1.ToString().Trim() & ControlChars.NewLine & cT4.ToString().Trim()
        ' The contact cell spans four rows under the name in column 1, in 8-point italic.
        rt.Cells(1, 1).SpanRows = 4
        rt.Cells(1, 1).Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Cells(1, 1).Style.FontItalic = True

        rt.Cols(2).Style.FontBold = True
        rt.Cols(3).Style.FontBold = True
    End Sub

    ''' <summary>
    ''' Replaces the page footer with a three-row table. Each row is one cell spanning three
    ''' columns: date and guarantor signature, a print-name line, and a centered reminder to attach
    ''' the truck registration. Blank and filled forms get the same footer.
    ''' </summary>
    Private Sub MakeFooter()
        Dim rt As New RenderTable(Pdoc)
        Pdoc.PageLayout.PageFooter = rt

        rt.Cells(0, 0).SpanCols = 3
        ' The footer text is fixed, 10-point bold and left-aligned, with 2 mm padding under each
        ' row.
        rt.Cells(0, 0).Text = "Date:______________________     Signature of Guarantor ______________________________________________"
        rt.Cells(0, 0).Style.FontSize = 10
        rt.Cells(0, 0).Style.FontBold = True
        rt.Cells(0, 0).Style.TextAlignVert = AlignVertEnum.Center
        rt.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Left
        rt.Cells(0, 0).CellStyle.Padding.Bottom = "2mm"

        rt.Cells(1, 0).SpanCols = 3
        ' The leading spaces push the Print Name line to the right, toward the signature line in
        ' the row above. A change of font or of the first row's text changes how they line up.
        rt.Cells(1, 0).Text = "                                                                                  Print Name______________________________________________"
        rt.Cells(1, 0).Style.FontSize = 10
        rt.Cells(1, 0).Style.FontBold = True
        rt.Cells(1, 0).Style.TextAlignVert = AlignVertEnum.Center
        rt.Cells(1, 0).Style.TextAlignHorz = AlignHorzEnum.Left
        rt.Cells(1, 0).CellStyle.Padding.Bottom = "2mm"

        rt.Cells(2, 0).SpanCols = 3
        rt.Cells(2, 0).Text = "PLEASE ATTACH COPY OF TRUCK REGISTRATION"
        rt.Cells(2, 0).Style.FontSize = 10
        rt.Cells(2, 0).Style.FontBold = True
        rt.Cells(2, 0).Style.TextAlignVert = AlignVertEnum.Center
        rt.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Cells(2, 0).CellStyle.Padding.Bottom = "2mm"

    End Sub

    ''' <summary>
    ''' After confirmation, builds the document, exports it as a PDF, looks up the customer's three
    ''' e-mail addresses and opens the EMail dialog with a fixed subject and message. Choosing No
    ''' does nothing.
    ''' </summary>
    Private Sub BtnEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEMail.Click
        If MsgBox("E-Mail Credit Application in PDF format?", MsgBoxStyle.YesNo, "E-Mail Credit Application") = MsgBoxResult.Yes Then
            BtnPreview.Enabled = False
            BtnExit.Enabled = False
            BtnPrint.Enabled = False
            BtnEMail.Enabled = False

            ' The document is cleared before building, so the export holds only this build.
            Pdoc.Clear()
            Cursor.Current = Cursors.WaitCursor

            Dim frmS As New FrmStatus
            ' The status form stays up while the document is built and exported, and is disposed
            ' right after the export.
            frmS.Show("Creating PDF File.... Please wait.....")
            'Print it.
            PrintCrApp()

            Cursor.Current = Cursors.WaitCursor
            ' The PDF is written as CREDIT.PDF in the user data path, the same folder the header
            ' logo is read from.
            Pdoc.Export(SysFunc.ReturnUserDataPath().ToString() & "CREDIT.PDF", True)
            Cursor.Current = Cursors.WaitCursor
            frmS.Dispose()
            Dim cE1 As String = ""
            Dim cE2 As String = ""
            Dim cE3 As String = ""
            ' An empty id skips the lookup, and the dialog opens with three blank addresses.
            If cCustId.ToString().Trim().Length > 0 Then
                ' cCustId already holds the form PrintCrApp left, and it is passed through
                ' FillInSpace again before being bound to @CustId.
                cCustId = SysFunc.FillInSpace(cCustId.ToString(), 20)
                Dim mDataSet As New DataSet()
                Dim mysql As String
                Dim mywhat As String = "CUST_ID, EMAIL, EMAIL2, EMAIL3"
                ' The id is bound as a parameter rather than written into the SQL text.
                mysql = "SELECT " & mywhat.ToString() & " FROM CUSTOMER WHERE CUST_ID = @CustId"
                Try
                    Dim myAdapter As New VistaDBDataAdapter
                    myAdapter.SelectCommand = New VistaDBCommand(mysql.ToString(), SysVar.TConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@CustId", cCustId.ToString())
                    myAdapter.Fill(mDataSet, "CUSTOMER")
                    myAdapter.Dispose()
                Catch exc As Exception
                    MsgBox(exc.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                    ' After the error message, an empty CUSTOMER table is added, so the loop below
                    ' finds no rows and all three addresses stay empty.
                    If Not mDataSet.Tables.Contains("CUSTOMER") Then mDataSet.Tables.Add("CUSTOMER")
                End Try
                ' If several rows match, the last row's addresses are used.
                For I As Integer = 0 To mDataSet.Tables("CUSTOMER").Rows.Count - 1
                    cE1 = mDataSet.Tables("CUSTOMER").Rows(I).Item("EMAIL").ToString().Trim()
                    cE2 = mDataSet.Tables("CUSTOMER").Rows(I).Item("EMAIL2").ToString().Trim()
                    cE3 = mDataSet.Tables("CUSTOMER").Rows(I).Item("EMAIL3").ToString().Trim()
                Next
                mDataSet.Dispose()
            End If
            Dim cS As String = "Credit Application Attached in PDF format"
            Dim cT As String = "Please fill in the blanks on the attached Credit Application Form and return to us via fax or e-mail"

            ' The attachment is passed as the bare name CREDIT.PDF, together with the three
            ' addresses, the subject and the message text.
            Dim EmailDlg As New EMail(cE1.ToString(), cE2.ToString(), cE3.ToString(), cS, "CREDIT.PDF", cT.ToString())
            EmailDlg.ShowDialog(Me)
            EmailDlg.Dispose()

            ' The form is repainted after the modal dialog closes, before the buttons are
            ' re-enabled.
            Me.Refresh()
            Cursor.Current = Cursors.Default
            BtnPreview.Enabled = True
            BtnExit.Enabled = True
            BtnEMail.Enabled = True
            BtnPrint.Enabled = True
            GC.Collect()
        End If
    End Sub

End Class
