' Builds a report for one payables payment with C1Preview and shows it in a preview window or
' exports it as a PDF to attach to an e-mail. The constructor stores the payment transaction
' number. Load opens the PAYCASH table, positions it on that transaction and reads the vendor
' code. Every later report step reads its payment fields from that same positioned record, so Load
' must run before any button builds the report. Each button calls PrintReceipt, which clears the
' shared Pdoc document and rebuilds the header, footer and body; the body joins a vendor block
' queried from VENDOR, a payment block from the PAYCASH record and a detail grid queried from
' PAYDET. Option Compare Text makes string comparisons here case-insensitive.
Option Compare Text
Imports C1.C1Preview

Public Class PrApRec

    ''' <summary>
    ''' Payment transaction number given to the constructor. It is used in the PAYCASH lookup key,
    ''' the PAYDET query and the report title.
    ''' </summary>
    Dim nTransNo As Long
    ''' <summary>
    ''' Vendor code read from the PAYCASH record in Load. FillCustInfo and the e-mail handler
    ''' upper-case it and pass it through SysFunc.FillInSpace with width 20 before using it as a
    ''' VENDOR key.
    ''' </summary>
    Dim cVendorCode As String
    ''' <summary>
    ''' PAYCASH table opened in Load and kept positioned on the current payment until FormClosing
    ''' closes it.
    ''' </summary>
    Dim TPCASHTable As VistaDB.DDA.IVistaDBTable

    Sub New(ByVal nT As Long)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        nTransNo = nT

    End Sub
    ''' <summary>
    ''' Clear drops the previous run's content so repeated clicks don't add pages to the old
    ''' document. Callers must still run Generate or Export afterwards.
    ''' </summary>
    Private Sub PrintReceipt()
        Pdoc.Clear()
        Pdoc.AllowNonReflowableDocs = True
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.Style.TextColor = Color.Blue
        MakeHeader()
        MakeFooter()
        MakeBody()
    End Sub
    ''' <summary>
    ''' Releases the document and the PAYCASH table opened in Load; neither is usable after this
    ''' point.
    ''' </summary>
    Private Sub PrApRec_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        nTransNo = 0

        Pdoc.Dispose()

        TPCASHTable.Close()
        TPCASHTable.Dispose()

        ' clean up
        GC.Collect()

    End Sub
    ''' <summary>
    ''' Turns Enter into Tab so that Enter moves focus to the next control. Suppressing the key
    ''' press stops the Enter itself from reaching the focused control.
    ''' </summary>
    Private Sub PrApRec_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then

            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True

        End If
    End Sub
    Private Sub PrApRec_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' opens needed tables  
        TPCASHTable = DBFOpen.OpenOneFile("PAYCASH")
        SysFunc.LoadSysLogoFile()

        ToolTip.SetToolTip(BtnPrint, "Print Payment List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Payment List")
        ToolTip.SetToolTip(BtnEMail, "E-Mail Payment List")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Payment List Screen")

        ' The index is set before Find so that the key below is searched in PAYCASH_PAYTRANS
        ' order.
        TPCASHTable.ActiveIndex = "PAYCASH_PAYTRANS"

        ' For example, transaction 42 gives the key "PAYTRANS:42". The Vendor, PayType, CheqNo,
        ' PayDate, CheqDate and Amount values read later all come from the record this Find
        ' positions on.
        Dim cPayTrans As String = "PAYTRANS:" & CStr(nTransNo)
        TPCASHTable.Find(cPayTrans, "PAYCASH_PAYTRANS", False, False)

        cVendorCode = DBFOpen.GetStrData(TPCASHTable, "Vendor").ToString

        ' Restores the normal cursor after the table has been opened and searched.
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' The buttons are disabled while the document is built so a second click can't start
        ' another build on the same Pdoc. They are enabled again at the end.
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        BtnEMail.Enabled = False

        Cursor.Current = Cursors.WaitCursor
        PrintReceipt()
        ' Generate lays out the pages before the document is handed to PreviewNew.
        Pdoc.Generate()

        Dim PrintPreview As New PreviewNew(Pdoc, "Print Payment List", True)
        PrintPreview.Show(Me)

        PrintPreview.Dispose()
        ' Clearing frees the generated content; the next click rebuilds it through PrintReceipt.
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()
        Cursor.Current = Cursors.Default

        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        BtnEMail.Enabled = True

    End Sub
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click

        Cursor.Current = Cursors.WaitCursor
        PrintReceipt()
        Pdoc.Generate()

        Dim PrintPreview As New PreviewNew(Pdoc, "Print Payment List", False)
        ' ShowDialog blocks until the preview closes, so the Dispose and Clear below run only
        ' after the user is done with it.
        PrintPreview.ShowDialog(Me)

        PrintPreview.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Cursor.Current = Cursors.Default

    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' When the form is shown as a dialog, setting DialogResult closes it and returns OK to the
        ' caller, and FormClosing then cleans up.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub BtnEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEMail.Click

        Dim cVendorEMail As String = ""
        Dim cCCEMail As String = ""
        Dim cBCCEMail As String = ""
        Dim cdesc1 As String = ""
        Dim cdesc2 As String = ""

        ' Nothing happens on No; the buttons are disabled only in the Yes branch.
        If MsgBox("E-Mail Payment List in PDF format?", vbYesNo, "E-Mail Payment List") = vbYes Then

            BtnPreview.Enabled = False
            BtnExit.Enabled = False
            BtnPrint.Enabled = False
            BtnEMail.Enabled = False

            Cursor.Current = Cursors.WaitCursor

            'Create PDF
            Dim mform As New FrmStatus
            ' The status form stays up while the document is built and exported, and is disposed
            ' right after Export.
            mform.Show("Creating PDF File.... Please wait.....")
            PrintReceipt()

            Cursor.Current = Cursors.WaitCursor
            ' The file name PAYLST.PDF in the user data folder is the same name passed to the
            ' e-mail form below as the attachment.
            Pdoc.Export(SysFunc.ReturnUserDataPath.ToString & "PAYLST.PDF", True)

            Cursor.Current = Cursors.WaitCursor

            mform.Dispose()

            ' get vendor e-mail from vendor table
            If cVendorCode.ToString.Trim.Length > 0 Then

                cVendorCode = cVendorCode.ToString.Trim.ToUpper
                cVendorCode = SysFunc.FillInSpace(cVendorCode.ToString, 20)

                ' fill email address
                cVendorEMail = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", cVendorCode.ToString, "EMAIL", "")

            End If

            cdesc1 = "Payment List Attached in PDF format"
            cdesc2 = "Re: Payment List Notification"

            'EMail
            Dim EMailer As EMail = New EMail(cVendorEMail.ToString, cCCEMail.ToString, cBCCEMail.ToString, cdesc1, "PAYLST.PDF", cdesc2.ToString)
            EMailer.ShowDialog(Me)
            EMailer.Dispose()

            Me.Refresh()
            Cursor.Current = Cursors.Default

            BtnPreview.Enabled = True
            BtnExit.Enabled = True
            BtnEMail.Enabled = True
            BtnPrint.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Builds the page header as a table. The logo spans rows 0-3 of column 0, the client name sits
    ''' in row 0 of column 1, and the company address block from SYSVALUE spans rows 1-4 of column
    ''' 1.
    ''' </summary>
    Private Sub MakeHeader()

        Dim t As New RenderTable(Pdoc)
        Pdoc.PageLayout.PageHeader = t

        t.Style.Borders.Bottom = LineDef.Default
        t.Style.Spacing.Bottom = ".5mm"

        t.Cols(0).SizingMode = TableSizingModeEnum.Compound
        t.Cols(2).SizingMode = TableSizingModeEnum.Compound
        t.Cols(3).SizingMode = TableSizingModeEnum.Compound

        t.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        t.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        t.Style.MeasureTrailingSpaces = True

        Dim cUserDataPath As String = SysFunc.ReturnUserDataPath.ToString

        Dim image As New RenderImage

        ' Image.FromFile keeps the file locked until the image is disposed. Copying into a new
        ' Bitmap and disposing the original inside Using releases Logo.Bmp. A missing file throws
        ' here, and this method doesn't catch it.
        Using fImg As System.Drawing.Image = System.Drawing.Bitmap.FromFile(cUserDataPath.ToString & "Logo.Bmp")
            image.Image = New System.Drawing.Bitmap(fImg)
        End Using
        image.Height = New Unit("2.25cm")

        ' Rows 0 and 1 are marked as a page-level table header.
        t.RowGroups(0, 2).Header = TableHeaderEnum.Page
        t.Cells(0, 0).RenderObject = image

        t.Cells(0, 0).SpanRows = 4

        t.Cells(0, 1).Text = SysVar.iClientName.ToString.Trim
        t.Cells(0, 1).Style.TextColor = Color.Red
        t.Cells(0, 1).Style.FontSize = 18.0F
        t.Cells(0, 1).Style.FontUnderline = True



        Dim cPhone As String = ""
        Dim cAddress1 As String = ""
        Dim cAddress2 As String = ""
        Dim cEMailWeb As String = ""
        Dim lDataRead As Boolean = True
        Dim nCol As Integer

        Dim dSysValue As New DataSet
        Dim cSQLCmd As String = "SELECT ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE, GSTNO FROM SYSVALUE"

        ' open table using SQL Select instead of Vistadb Open Table
        While lDataRead = True
            ' The loop ends when Fill succeeds or the user cancels. Each failure shows its message
            ' and on Retry the same query runs again.
            Try

                Dim DataAdapter As New VistaDB.Provider.VistaDBDataAdapter
                With DataAdapter
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)
                    .Fill(dSysValue, "SYSVALUE")
                    lDataRead = False
                    .Dispose()
                End With

            Catch ExcepErr As Exception
                ' On Cancel an empty SYSVALUE table is added, so the loop below finds zero rows.
                ' The address cell then gets only line breaks instead of failing on a missing
                ' table.
                If MsgBox(ExcepErr.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lDataRead = False
                    If Not dSysValue.Tables.Contains("SYSVALUE") Then dSysValue.Tables.Add("SYSVALUE")
                End If
            End Try
        End While
        With dSysValue
            ' Each row overwrites the address and phone strings, so the last SYSVALUE row supplies
            ' them. ADDR2 is appended to ADDR1 after three spaces: "A" and "B" give "A   B".
            For nCol = 0 To .Tables("SYSVALUE").Rows.Count - 1
                ' get address
                cAddress1 = .Tables("SYSVALUE").Rows(nCol).Item("ADDR1").ToString.Trim
                If .Tables("SYSVALUE").Rows(nCol).Item("ADDR2").ToString.Trim.Length > 0 Then
                    cAddress1 &= "   " & .Tables("SYSVALUE").Rows(nCol).Item("ADDR2").ToString.Trim
                End If

                cAddress2 = SysFunc.CityProv(.Tables("SYSVALUE").Rows(nCol).Item("CITY").ToString(), .Tables("SYSVALUE").Rows(nCol).Item("PROVINCE").ToString(), "").ToString.Trim
                cAddress2 &= " " & .Tables("SYSVALUE").Rows(nCol).Item("POSTALCODE").ToString.Trim

                ' phones and website
                cPhone = "Telephone " & SysFunc.ReturnPhoneFormat(.Tables("SYSVALUE").Rows(nCol).Item("PHONE").ToString).ToString.Trim
                If .Tables("SYSVALUE").Rows(nCol).Item("FAX").ToString.Trim.Length > 0 Then
                    cPhone &= "   FAX  " & SysFunc.ReturnPhoneFormat(.Tables("SYSVALUE").Rows(nCol).Item("FAX").ToString).ToString.Trim
                End If

                ' email and web
                If .Tables("SYSVALUE").Rows(nCol).Item("EMAIL").ToString.Trim.Length > 0 Then
                    cEMailWeb &= "E-mail Address: " & .Tables("SYSVALUE").Rows(nCol).Item("EMAIL").ToString.Trim
                End If
                If .Tables("SYSVALUE").Rows(nCol).Item("WEBSITE").ToString.Trim.Length > 0 Then
                    cEMailWeb &= "  Website: " & .Tables("SYSVALUE").Rows(nCol).Item("WEBSITE").ToString.Trim
                End If
                ' Trim removes the leading spaces of "  Website:" when no e-mail text came before
                ' it.
                cEMailWeb = cEMailWeb.ToString.Trim

            Next
        End With
        ' cleanup
        dSysValue.Dispose()

        ' spans 4 rows
        t.Cells(1, 1).Style.FontSize = 8
        ' Four CRLF-joined lines: street, city/province/postal code, phones, then e-mail and
        ' website.
        t.Cells(1, 1).Text = cAddress1.ToString.Trim & vbCrLf & cAddress2.ToString.Trim & vbCrLf & cPhone.ToString.Trim & vbCrLf & cEMailWeb.ToString.Trim

        t.Cells(1, 1).SpanRows = 4

        t.Cells(1, 1).Style.FontItalic = True
        t.Cells(1, 1).Style.TextAlignVert = AlignVertEnum.Center

        ' The all-space strings, measured because of MeasureTrailingSpaces, give column 2 a width
        ' even though it shows no visible text.
        t.Cells(1, 2).Text = "                   "
        t.Cells(2, 2).Text = "                   "
        t.Cells(3, 2).Text = "                   "

        t.Cols(2).Style.FontBold = True
        t.Cols(3).Style.FontBold = True

    End Sub
    ''' <summary>
    ''' The body is a two-column outer table: row 0 is the title spanning both columns, and row 1
    ''' holds the vendor block on the left and the payment block on the right. The payment detail
    ''' grid follows it in the body.
    ''' </summary>
    Private Sub MakeBody()


        Dim t As RenderTable
        t = New RenderTable(Pdoc)
        ' Page numbering restarts at 1 with this table; the footer's [PageNo] counts from there.
        t.PageNumberingChange = New PageNumberingChange(PageNumberingChangeModeEnum.FirstPage, 1)

        With t
            .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
            .Rows(0).CellStyle.Padding.All = New Unit("1mm")

            .RowGroups(0, 2).Header = TableHeaderEnum.Page
            .Rows(0).Style.Borders.Top = LineDef.Default
            .Rows(0).Style.Borders.Bottom = LineDef.Default
            .Rows(0).Style.Borders.Right = LineDef.Default
            .Rows(0).Style.Borders.Left = LineDef.Default
            .Cells(0, 1).Style.Borders.Left = LineDef.Default
            .Rows(0).Style.BackColor = Color.LightGray
            .Cells(0, 0).SpanCols = 2
            ' Str puts a leading space before a non-negative number, and Trim removes it.
            .Cells(0, 0).Text = "VENDOR AND PAYMENT         Payment #: " & Str(nTransNo).ToString.Trim
            .Rows(0).Style.FontBold = True
            .Rows(0).Style.FontSize = 14.0F
            .Rows(0).Style.TextColor = Color.Red
        End With

        ' add sub tables - 
        Dim tsub1 As New RenderTable(Pdoc)
        tsub1 = FillCustInfo(tsub1)

        ' add Vehicle Information table and populate
        Dim tsub2 As New RenderTable(Pdoc)
        tsub2 = FillVehicleInfo(tsub2)

        t.Cells(1, 0).RenderObject = tsub1
        t.Cells(1, 1).RenderObject = tsub2

        Dim rDetail As New RenderTable(Pdoc)
        rDetail = FillPayDetail(rDetail)

        rDetail.Style.GridLines.All = LineDef.Default
        rDetail.Style.GridLines.Horz = LineDef.Default
        rDetail.Style.GridLines.Vert = LineDef.Default

        Pdoc.Body.Children.Add(t)
        Pdoc.Body.Children.Add(rDetail)

    End Sub
    ''' <summary>
    ''' Fills the detail grid in order: header row 0, one row per PAYDET line of this transaction
    ''' sorted by invoice number, blank filler rows, a spanning spacer row, then the total row.
    ''' </summary>
    Private Function FillPayDetail(ByVal rDetail As RenderTable) As RenderTable

        Dim nCtr, i As Integer
        Dim nItem As Long

        rDetail.CellStyle.Padding.All = New Unit("1mm")
        rDetail.Style.FontSize = 10

        rDetail.RowGroups(0, 4).Header = TableHeaderEnum.Page

        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        rDetail.Cells(0, 0).Text = "VENDOR INVOICE"
        rDetail.Cells(0, 1).Text = "DATE PAID"
        rDetail.Cells(0, 2).Text = "CHEQUE # / REF. #"
        rDetail.Cells(0, 3).Text = "AMOUNT PAID"

        rDetail.Cols(0).SizingMode = TableSizingModeEnum.Compound
        rDetail.Cols(1).SizingMode = TableSizingModeEnum.Compound
        rDetail.Cols(3).SizingMode = TableSizingModeEnum.Compound

        rDetail.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Rows(0).Style.FontBold = True

        nCtr = 1

        ' fill with payment detail
        Dim lData2 As Boolean = True
        Dim dPayDet As New DataSet
        ' nTransNo is a Long, so it goes into the SQL text as a plain number.
        Dim cSQLCmd As String = "SELECT PAYTRANS, INVOICENUM, PAYDATE, PAYID, AMOUNT FROM PAYDET " &
                                         "WHERE PAYTRANS = " & nTransNo & " ORDER BY INVOICENUM"

        ' open table using SQL
        While lData2 = True
            ' As in MakeHeader, the query repeats until Fill succeeds or the user cancels.
            Try
                Dim DataAdapter As New VistaDB.Provider.VistaDBDataAdapter
                With DataAdapter
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)
                    .Fill(dPayDet, "PAYDET")
                    lData2 = False
                    .Dispose()
                End With
            Catch ExcepErr As Exception
                If MsgBox(ExcepErr.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payables Payment Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lData2 = False
                    ' On Cancel an empty PAYDET table lets the loop below run zero times, leaving
                    ' only filler rows and the total.
                    If Not dPayDet.Tables.Contains("PAYDET") Then dPayDet.Tables.Add("PAYDET")
                End If
            End Try
        End While

        With dPayDet
            For i = 0 To .Tables("PAYDET").Rows.Count - 1

                rDetail.Cells(nCtr, 0).Text = .Tables("PAYDET").Rows(i).Item("INVOICENUM").ToString().Trim
                rDetail.Rows(nCtr).Style.TextColor = Color.Blue
                ' A null PAYDATE leaves the date cell empty rather than formatting a null.
                If IsDBNull(.Tables("PAYDET").Rows(i).Item("PAYDATE")) = False Then
                    rDetail.Cells(nCtr, 1).Text = Format(.Tables("PAYDET").Rows(i).Item("PAYDATE"), "MMM dd, yyyy")
                End If

                ' get cash info
                Dim cPayInfo As String = DBFOpen.GetStrData(TPCASHTable, "CheqNo").ToString.Trim & "    "

                nItem = .Tables("PAYDET").Rows(i).Item("PAYID")
                cPayInfo &= DBFOpen.ReturnNameOrDecription64("PAYABLE", "PAYID", nItem, "DESCRIPT", "").ToString.Trim

                rDetail.Cells(nCtr, 2).Text = cPayInfo.ToString.Trim
                ' Amounts are negated for display, so a stored -1234.5 prints as "$1,234.50".
                rDetail.Cells(nCtr, 3).Text = Format(.Tables("PAYDET").Rows(i).Item("AMOUNT") * -1, "$###,###,##0.00")

                rDetail.Rows(nCtr).Style.TextColor = Color.Blue
                rDetail.Rows(nCtr).Style.FontBold = False
                nCtr += 1
            Next
        End With
        ' cleanup
        dPayDet.Dispose()

        ' fills balance out with empty rows 
        For i = nCtr To 16
            ' Pads the grid up to row 16. With three detail lines (rows 1-3, nCtr = 4), rows 4 to
            ' 16 get a blank cell and nCtr ends at 17. With 16 or more lines no padding is added.
            rDetail.Cells(nCtr, 1).Text = " "
            nCtr += 1
        Next
        ' The row after the padding spans all four columns as a spacer. In the three-line example
        ' it is row 17, and the total goes on row 18.
        rDetail.Cells(nCtr, 0).SpanCols = 4
        nCtr += 1

        ' Adds total payment amount
        rDetail.Cells(nCtr, 2).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cells(nCtr, 2).Text = "TOTAL PAYMENT:"

        ' The total is the PAYCASH record's Amount as stored, not a sum of the detail rows and not
        ' negated.
        rDetail.Cells(nCtr, 3).Text = Format(DBFOpen.GetDoubleData(TPCASHTable, "Amount"), "$###,###,##0.00")
        rDetail.Rows(nCtr).Style.TextColor = Color.Blue
        rDetail.Rows(nCtr).Style.FontBold = True

        Return rDetail
    End Function
    ''' <summary>
    ''' Builds the vendor block as a one-column table: a blank row, then name, address and city
    ''' lines, a blank row, the telephone row and a final blank row.
    ''' </summary>
    Private Function FillCustInfo(ByVal rVendor As RenderTable) As RenderTable

        Dim cCustInfo(6), cPhone, cAddress2 As String
        Dim nItem, nTCtr, nctr As Integer

        cPhone = ""
        cAddress2 = ""

        ' cCustInfo has indices 0 to 6. Slots 1 to 6 start as one space, so lines with no data
        ' print blank and fail the length checks below.
        For nTCtr = 1 To 6
            cCustInfo(nTCtr) = " "
        Next

        ' VENDOR
        Dim dVendor As New DataSet
        Dim lData As Boolean = True
        cVendorCode = cVendorCode.ToString.Trim.ToUpper
        cVendorCode = SysFunc.FillInSpace(cVendorCode.ToString, 20)
        Dim cSQLCmd As String = "SELECT VENDOR, NAME, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE FROM VENDOR WHERE VENDOR = " & SysFunc.PrepareStr(cVendorCode.ToString)

        ' open table using SQL
        While lData = True
            ' As in MakeHeader, the query repeats until Fill succeeds or the user cancels.
            Try
                Dim DataAdapter As New VistaDB.Provider.VistaDBDataAdapter
                With DataAdapter
                    .SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)
                    .Fill(dVendor, "VENDOR")
                    lData = False
                    .Dispose()
                End With
            Catch ExcepErr As Exception
                If MsgBox(ExcepErr.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Vendor Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lData = False
                    ' On Cancel an empty VENDOR table leaves every slot as a space, which prints
                    ' blank lines.
                    If Not dVendor.Tables.Contains("VENDOR") Then dVendor.Tables.Add("VENDOR")
                End If
            End Try
        End While

        With dVendor
            ' Slots fill in order: name in 1, ADDR1 in 2, ADDR2 in 3 only when non-blank, then the
            ' city line. With ADDR2 blank, the city line moves up to slot 3 and slot 4 stays a
            ' space.
            For nctr = 0 To .Tables("VENDOR").Rows.Count - 1


                ' 1st address line
                nItem = 1
                cCustInfo(nItem) = .Tables("VENDOR").Rows(nctr).Item("NAME").ToString.Trim

                nItem += 1
                cCustInfo(nItem) = .Tables("VENDOR").Rows(nctr).Item("ADDR1").ToString.Trim
                nItem += 1

                ' if address 2 add to item
                If .Tables("VENDOR").Rows(nctr).Item("ADDR2").ToString.Trim.Length > 0 Then
                    cCustInfo(nItem) = .Tables("VENDOR").Rows(nctr).Item("ADDR2").ToString.Trim
                    nItem += 1
                End If

                ' city
                cAddress2 = SysFunc.CityProv(.Tables("VENDOR").Rows(nctr).Item("CITY").ToString(), .Tables("VENDOR").Rows(nctr).Item("PROVINCE").ToString(), .Tables("VENDOR").Rows(nctr).Item("POSTALCODE").ToString())
                ' Length > 1 drops the city line when the result is empty or a single character.
                If cAddress2.ToString.Trim.Length > 1 Then
                    cCustInfo(nItem) = cAddress2.ToString.Trim
                End If

                ' phone
                cPhone = SysFunc.ReturnPhoneFormat(.Tables("VENDOR").Rows(nctr).Item("PHONE").ToString())
            Next
        End With
        ' cleanup
        dVendor.Dispose()

        nItem = 1

        rVendor.Cells(0, 0).Text = " "

        ' name
        rVendor.Cells(nItem, 0).Text = cCustInfo(1).ToString.Trim
        nItem += 1
        ' address line 1
        rVendor.Cells(nItem, 0).Text = cCustInfo(2).ToString.Trim
        nItem += 1
        ' address line 2
        rVendor.Cells(nItem, 0).Text = cCustInfo(3).ToString.Trim
        nItem += 1
        ' city line
        rVendor.Cells(nItem, 0).Text = cCustInfo(4).ToString.Trim
        nItem += 1
        ' print 5th line if it exists
        If cCustInfo(5).ToString.Trim.Length > 0 Then
            rVendor.Cells(nItem, 0).Text = cCustInfo(5).ToString.Trim
            nItem += 1
        End If
        ' print 6th line if it exists
        If cCustInfo(6).ToString.Trim.Length > 0 Then
            rVendor.Cells(nItem, 0).Text = cCustInfo(6).ToString.Trim
            nItem += 1
        End If

        ' telephone line

        If cPhone.ToString.ToString.Trim.Length > 0 Then
            ' The trailing CRLF adds an empty line under the phone text inside its bottom-aligned
            ' cell.
            cAddress2 = "Telephone: " & cPhone.ToString.Trim & vbCrLf
        Else
            cAddress2 = ""
        End If

        ' blank row 
        rVendor.Cells(nItem, 0).Text = " "

        nItem += 1

        cAddress2 = cAddress2.ToString
        rVendor.Cells(nItem, 0).Text = cAddress2.ToString
        rVendor.Cells(nItem, 0).Style.TextAlignVert = AlignVertEnum.Bottom

        nItem += 1
        ' one more blank row
        rVendor.Cells(nItem, 0).Text = " "

        rVendor.Style.FontBold = True
        Return rVendor

    End Function
    ''' <summary>
    ''' Builds the payment block from the PAYCASH record as a two-column table of labels and values
    ''' filling rows 0 to 6.
    ''' </summary>
    Private Function FillVehicleInfo(ByVal vInfo As RenderTable) As RenderTable
        vInfo.Cols(0).SizingMode = TableSizingModeEnum.Compound
        vInfo.Cols(0).CellStyle.Padding.Left = New Unit("1mm")
        vInfo.Cols(1).CellStyle.Padding.Left = New Unit("2mm")
        vInfo.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        vInfo.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Left
        vInfo.Cols(0).Style.FontBold = True
        vInfo.Cols(1).Style.FontBold = True

        Dim nRow As Integer

        ' begin with blank row
        vInfo.Cells(0, 0).Text = " "
        'Pay type/ reference field
        vInfo.Cells(1, 0).Text = "Payment Type: "
        vInfo.Cells(1, 1).Text = DBFOpen.GetStrData(TPCASHTable, "PayType").ToString.Trim

        ' cheq No field
        vInfo.Cells(2, 0).Text = "Cheque/Ref. #: "
        vInfo.Cells(2, 1).Text = DBFOpen.GetStrData(TPCASHTable, "CheqNo").ToString.Trim

        ' DATE Paid
        vInfo.Cells(3, 0).Text = "Payment Date: "
        ' A null PayDate leaves the value cell empty rather than formatting a null.
        If TPCASHTable.Get("PayDate").IsNull = False Then
            vInfo.Cells(3, 1).Text = Format(TPCASHTable.Get("PayDate").Value, "MMM dd, yyyy")
        End If
        ' Option Compare Text makes the PayType comparison below case-insensitive, so "Cheque"
        ' also gets the cheque date row.
        nRow = 4
        ' a cheque payment needs an additional row for the cheque date
        If DBFOpen.GetStrData(TPCASHTable, "PayType").ToString.Trim = "CHEQUE" Then
            ' cheque date field
            vInfo.Cells(nRow, 0).Text = "Cheque Date: "
            If TPCASHTable.Get("CheqDate").IsNull = False Then
                vInfo.Cells(nRow, 1).Text = Format(TPCASHTable.Get("CheqDate").Value, "MMM dd, yyyy")
            End If
            nRow += 1
        End If

        ' The total lands on row 4 without the cheque date row, and on row 5 with it.
        vInfo.Cells(nRow, 0).Text = "Total Payment: "
        vInfo.Cells(nRow, 1).Text = Format(DBFOpen.GetDoubleData(TPCASHTable, "Amount"), "$###,###,##0.00")
        nRow += 1

        ' assuming only 7 rows are needed on the payment info section
        ' so fill with blank rows at this point
        If nRow <= 6 Then
            ' Fills the remaining rows through row 6: rows 5 and 6 after a non-cheque payment, or
            ' row 6 after a cheque. Either way the block ends with seven rows.
            For nRow = nRow To 6
                vInfo.Cells(nRow, 0).Text = "  "
            Next
        End If

        ' Change font to make slightly smaller.
        vInfo.Style.FontBold = True
        vInfo.Style.FontSize = 10
        Return vInfo
    End Function
    ''' <summary>
    ''' Column 2 of the footer holds C1Preview's [PageNo] and [PageCount] tags, which C1Preview
    ''' replaces with page numbers when it lays out the pages.
    ''' </summary>
    Private Sub MakeFooter()

        Dim t As New RenderTable(Pdoc)
        Pdoc.PageLayout.PageFooter = t

        t.Cells(0, 2).Text = "Page: [PageNo] of [PageCount]"

        t.Cells(0, 2).Style.TextAlignHorz = AlignHorzEnum.Right
        t.Cells(0, 2).Style.FontBold = True
        t.Cells(0, 2).Style.FontSize = 10

    End Sub
End Class
