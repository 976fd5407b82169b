' Builds a single payment receipt for one transaction number as a C1 print document, then sends it
' to a preview window for printing or previewing, or exports it to PDF and opens an e-mail form
' with it attached. Load opens the CASH and TRANS tables, moves CASH to this transaction's record
' and reads its DedPay flag into lDeduct. Every button then calls PrintReceipt, which clears the
' document and rebuilds the page header, the page footer and the body. The body combines a
' customer block, a payment-info block and a detail table of paid invoices and fees. The CASH
' record reached in Load stays current for the life of the form and is read by every builder, so
' Load must run before any button, and FormClosing releases both tables.
Option Compare Text
Imports C1.C1Preview
Public Class PrPayRec
    ''' <summary>
    ''' DedPay flag of the CASH record, read once in Load. When True, the receipt shows the insured
    ''' party rather than the company and adds a claim number, and it leaves out the tax totals line
    ''' and the "Payment From" line.
    ''' </summary>
    Dim lDeduct As Boolean
    ''' <summary>
    ''' Transaction number the receipt is for. It is the search key into CASH and TRANS and the
    ''' filter for the FEES query, and it stays 0 if the default constructor is used.
    ''' </summary>
    Dim nTransNo As Long
    ''' <summary>
    ''' Opened in Load and moved only there, by Find. All later reads of Cust_Id, Amount, PayType,
    ''' CheqNo and dates assume that position has not changed.
    ''' </summary>
    Dim TARCASHTable As VistaDB.DDA.IVistaDBTable
    ''' <summary>
    ''' Unlike CASH, this table is moved by each builder with its own Find. FillPayDetail also walks
    ''' it forward with Next, so no method may rely on where another one left it.
    ''' </summary>
    Dim TARTRANSTable As VistaDB.DDA.IVistaDBTable

    ''' <summary>
    ''' The default constructor leaves nTransNo at 0, so Load would look for transaction 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Chains to Me.New first so that the designer components, including Pdoc and the buttons,
    ''' exist before the transaction number is stored.
    ''' </summary>
    Friend Sub New(ByVal nTr As Long)
        Me.New()
        nTransNo = nTr
    End Sub
    ''' <summary>
    ''' Rebuilds the whole document on every call, which lets Print, Preview and E-Mail all share
    ''' it.
    ''' </summary>
    Private Sub PrintReceipt()
        ' Clearing first stops a second print or preview from appending another copy of the
        ' receipt to the previous one.
        Pdoc.Clear()
        Pdoc.AllowNonReflowableDocs = True
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.Style.TextColor = Color.Blue
        ' Header and footer are page-layout objects, so they repeat on every page. The body is
        ' added last and restarts page numbering at 1.
        MakeHeader()
        MakeFooter()
        MakeBody()
    End Sub
    ''' <summary>
    ''' Assumes Load has run, because the two table fields are only assigned there. The document and
    ''' both tables are released here rather than after each print.
    ''' </summary>
    Private Sub PrPayRec_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        lDeduct = False
        nTransNo = 0
        Pdoc.Dispose()
        TARCASHTable.Close()
        TARCASHTable.Dispose()
        TARTRANSTable.Close()
        TARTRANSTable.Dispose()
        System.GC.Collect()
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so that Enter moves focus to the next control. SuppressKeyPress and
    ''' Handled keep the Enter itself from reaching the focused control.
    ''' </summary>
    Private Sub PrPayRec_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the tables before anything reads them and fixes the CASH record that the whole receipt
    ''' is built from.
    ''' </summary>
    Private Sub PrPayRec_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TARCASHTable = DBFOpen.OpenOneFile("CASH")
        TARTRANSTable = DBFOpen.OpenOneFile("TRANS")
        SysFunc.LoadSysLogoFile()
        ToolTip.SetToolTip(BtnPrint, "Print Payment Receipt directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Payment Receipt")
        ToolTip.SetToolTip(BtnEMail, "E-Mail Payment Receipt")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Payment Receipt Screen")

        TARCASHTable.ActiveIndex = "CASH_TRANSNO"
        ' The key has the form "TRANSNO:<number>", for example "TRANSNO:1234" for transaction
        ' 1234. No other method moves TARCASHTable after this, so this record stays current.
        TARCASHTable.Find("TRANSNO:" & CStr(nTransNo), "CASH_TRANSNO", False, False)
        ' Read once here. Each builder reads the field instead of going back to the table.
        lDeduct = DBFOpen.GetBooleanData(TARCASHTable, "DedPay")

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' All four buttons are disabled while the document is generated and shown, so a second click
    ''' cannot rebuild Pdoc in the middle of the job.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim frmPView As PreviewNew

        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        BtnEMail.Enabled = False

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        PrintReceipt()
        ' Generate must run after PrintReceipt has filled the document and before the viewer gets
        ' it. This handler passes True where BtnPreview passes False.
        Pdoc.Generate()
        frmPView = New PreviewNew(Pdoc, "Print Payment Receipt", True)
        frmPView.Show(Me)
        frmPView.Dispose()

        ' The next action calls PrintReceipt, which rebuilds everything, so the generated pages
        ' are not kept.
        Pdoc.Clear()
        System.GC.Collect()
        Me.Focus()
        System.Windows.Forms.Cursor.Current = Cursors.Default

        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        BtnEMail.Enabled = True
    End Sub
    ''' <summary>
    ''' Same steps as BtnPrint, but the viewer is shown with ShowDialog. Because the modal viewer
    ''' blocks this form, the buttons are not disabled here.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        Dim frmPView As PreviewNew

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        PrintReceipt()
        Pdoc.Generate()
        frmPView = New PreviewNew(Pdoc, "Print Payment Receipt", False)
        frmPView.ShowDialog(Me)
        frmPView.Dispose()

        Pdoc.Clear()
        System.GC.Collect()

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Setting DialogResult closes a form shown modally. Cleanup then happens in FormClosing.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Page header table. Column 0 holds the logo, column 1 the client name and address block, and
    ''' columns 2 and 3 are bold columns that only reserve space.
    ''' </summary>
    Private Sub MakeHeader()
        Dim tbl As New RenderTable(Pdoc)
        Pdoc.PageLayout.PageHeader = tbl

        tbl.Style.Borders.Bottom = LineDef.Default
        tbl.Style.Spacing.Bottom = ".5mm"

        ' define columns for invoice data
        tbl.Cols(0).SizingMode = TableSizingModeEnum.Auto
        tbl.Cols(2).SizingMode = TableSizingModeEnum.Auto
        tbl.Cols(3).SizingMode = TableSizingModeEnum.Auto
        tbl.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        tbl.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        ' The space-only strings written to column 2 below keep their width only because trailing
        ' spaces are measured.
        tbl.Style.MeasureTrailingSpaces = True                  ' this is to allow for the leading spaces in cells
        ' add logo
        Dim sCompLogoFile As String = SysFunc.ReturnUserDataPath.ToString
        Dim img As New C1.C1Preview.RenderImage
        ' Copying into a new Bitmap inside Using releases the file when fImg is disposed, while
        ' img keeps its own copy of the image.
        Using fImg As Drawing.Image = Drawing.Image.FromFile(sCompLogoFile.ToString & "Logo.Bmp")
            img.Image = New Drawing.Bitmap(fImg)
        End Using

        img.Height = "2.25cm"
        Dim ct As RenderTable = tbl
        ' Marks rows 0 and 1 as header rows that repeat on each page.
        ct.RowGroups(0, 2).Header = TableHeaderEnum.Page
        ct.Cells(0, 0).RenderObject = img
        ' The logo spans rows 0 to 3, so it covers column 0 of the address rows below.
        ct.Cells(0, 0).SpanRows = 4
        ct.Cells(0, 1).Text = SysVar.iClientName.ToString.Trim
        ct.Cells(0, 1).Style.TextColor = Color.Red
        ct.Cells(0, 1).Style.FontSize = 18
        ct.Cells(0, 1).Style.FontUnderline = True

        ' The defaults stay empty if the SYSVALUE query is cancelled, and the address cell then
        ' prints blank lines.
        Dim sTel2 As String = ""
        Dim sComp2 As String = ""
        Dim sCity As String = ""
        Dim sWeb As String = ""
        Dim bOpen As Boolean = True
        Dim iSys As Integer
        Dim rSY As New DataSet
        Dim sSQL As String = "SELECT COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE, GSTNO, PRINTNAMEONINVOICE, INVHEAD FROM SYSVALUE"

        ' Retries the query until it succeeds or the user picks Cancel. On Cancel an empty
        ' SYSVALUE table is added, so the loop below sees zero rows instead of failing on a
        ' missing table.
        While bOpen = True
            Try
                Dim sysDA As New VistaDB.Provider.VistaDBDataAdapter
                sysDA.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQL.ToString, SysVar.TConn)
                sysDA.Fill(rSY, "SYSVALUE")
                bOpen = False
                sysDA.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bOpen = False
                    If Not rSY.Tables.Contains("SYSVALUE") Then rSY.Tables.Add("SYSVALUE")
                End If
            End Try
        End While

        ' Each row overwrites the address, city and telephone values, but the e-mail and website
        ' text is appended across rows. With one row where EMAIL is empty and WEBSITE is "W", sWeb
        ' becomes "  W", which is then trimmed to "W".
        For iSys = 0 To rSY.Tables("SYSVALUE").Rows.Count - 1
            sComp2 = rSY.Tables("SYSVALUE").Rows(iSys)("ADDR1").ToString.Trim
            If rSY.Tables("SYSVALUE").Rows(iSys)("ADDR2").ToString.Trim.Length > 0 Then
                sComp2 = sComp2 & "   " & rSY.Tables("SYSVALUE").Rows(iSys)("ADDR2").ToString.Trim
            End If
            ' CityProv gets an empty postal-code argument here. The postal code is appended
            ' separately after a single space.
            sCity = SysFunc.CityProv(rSY.Tables("SYSVALUE").Rows(iSys)("CITY").ToString, rSY.Tables("SYSVALUE").Rows(iSys)("PROVINCE").ToString, "").ToString.Trim
            sCity = sCity & " " & rSY.Tables("SYSVALUE").Rows(iSys)("POSTALCODE").ToString.Trim
            ' The "Telephone " prefix is written even when PHONE is empty. The FAX part is added
            ' only when a fax number exists.
            sTel2 = "Telephone " & SysFunc.ReturnPhoneFormat(rSY.Tables("SYSVALUE").Rows(iSys)("PHONE").ToString).ToString.Trim
            If rSY.Tables("SYSVALUE").Rows(iSys)("FAX").ToString.Trim.Length > 0 Then
                sTel2 = sTel2 & "   FAX  " & SysFunc.ReturnPhoneFormat(rSY.Tables("SYSVALUE").Rows(iSys)("FAX").ToString).ToString.Trim
            End If
            If rSY.Tables("SYSVALUE").Rows(iSys)("EMAIL").ToString.Trim.Length > 0 Then
                sWeb = sWeb & rSY.Tables("SYSVALUE").Rows(iSys)("EMAIL").ToString.Trim
            End If
            If rSY.Tables("SYSVALUE").Rows(iSys)("WEBSITE").ToString.Trim.Length > 0 Then
                sWeb = sWeb & "  " & rSY.Tables("SYSVALUE").Rows(iSys)("WEBSITE").ToString.Trim
            End If
            sWeb = sWeb.ToString.Trim
        Next
        rSY.Dispose()

        ct.Cells(1, 1).Style.FontSize = 8
        ' Four lines joined by CRLF are placed in one cell spanning rows 1 to 4 beside the logo.
        ct.Cells(1, 1).Text = sComp2.ToString.Trim & vbCrLf & sCity.ToString.Trim & vbCrLf & sTel2.ToString.Trim & vbCrLf & sWeb.ToString.Trim
        ct.Cells(1, 1).SpanRows = 4
        ct.Cells(1, 1).Style.FontItalic = True
        ct.Cells(1, 1).Style.TextAlignVert = AlignVertEnum.Center

        ' These blank strings give the auto-sized column 2 a fixed width, which keeps the header's
        ' right side open.
        ct.Cells(1, 2).Text = "                   "
        ct.Cells(2, 2).Text = "                   "
        ct.Cells(3, 2).Text = "                   "
        ct.Cols(2).Style.FontBold = True
        ct.Cols(3).Style.FontBold = True
    End Sub

    ''' <summary>
    ''' The outer table has a title in row 0 that spans both columns. Row 1 holds the customer block
    ''' in column 0 and the payment-info block in column 1. The detail table is added after it as a
    ''' separate body object.
    ''' </summary>
    Private Sub MakeBody()
        Dim TBL As New RenderTable(Pdoc)
        ' Page numbers restart at 1 where this table begins, and the footer's [PageNo] uses that
        ' numbering.
        TBL.PageNumberingChange = New PageNumberingChange(PageNumberingChangeModeEnum.SetValue, 1)
        With TBL
            .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
            .Rows(0).CellStyle.Padding.All = "1mm"
            .RowGroups(0, 2).Header = TableHeaderEnum.Page
            .Rows(0).Style.Borders.Top = LineDef.Default
            .Rows(0).Style.Borders.Bottom = LineDef.Default
            .Rows(0).Style.Borders.Right = LineDef.Default
            .Rows(0).Style.Borders.Left = LineDef.Default
            .Cells(0, 1).Style.Borders.Left = LineDef.Default
            .Rows(0).Style.BackColor = Color.LightGray
            .Cells(0, 0).SpanCols = 2
            ' Str puts a leading space in front of positive numbers, so Trim is needed. For
            ' example, transaction 57 gives "Receipt #: 57".
            .Cells(0, 0).Text = "CUSTOMER AND PAYMENT         Receipt #: " + Str(nTransNo).ToString.Trim
            .Rows(0).Style.FontBold = True
            .Rows(0).Style.FontSize = 14
            .Rows(0).Style.TextColor = Color.Red
        End With

        Dim rCust As New RenderTable(Pdoc)                      ' Customer Info
        ' Each Fill function sets up the table it is given and returns that same table.
        rCust = FillCustInfo(rCust)

        Dim rVehInfo As New RenderTable(Pdoc)                   ' Vehicle info table
        rVehInfo = FillVehicleInfo(rVehInfo)

        TBL.Cells(1, 0).RenderObject = rCust
        TBL.Cells(1, 1).RenderObject = rVehInfo

        Dim rDetail As New RenderTable(Pdoc)
        rDetail = FillPayDetail(rDetail)
        rDetail.Style.GridLines.All = LineDef.Default
        rDetail.Style.GridLines.Horz = LineDef.Default
        rDetail.Style.GridLines.Vert = LineDef.Default

        ' The order of the two Add calls sets the order on the page: the summary first, then the
        ' detail grid.
        Pdoc.Body.Children.Add(TBL)
        Pdoc.Body.Children.Add(rDetail)
    End Sub
    ''' <summary>
    ''' Detail grid with a header row, one row per TRANS record of this transaction, then fee rows,
    ''' blank padding, the total, any outstanding balance and the tax line. Along the way it adds up
    ''' the GST and PST that belong to the payment.
    ''' </summary>
    Private Function FillPayDetail(ByVal rDetail As RenderTable) As RenderTable
        rDetail.CellStyle.Padding.All = "1mm"
        rDetail.Style.FontSize = 10
        ' Row 0 repeats as a column header on each page the grid runs onto.
        rDetail.RowGroups(0, 1).Header = TableHeaderEnum.Page
        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        rDetail.Cells(0, 0).Text = "INVOICE"
        rDetail.Cells(0, 1).Text = "DATE PAID"
        rDetail.Cells(0, 2).Text = "CHEQUE # / REF. #"
        rDetail.Cells(0, 3).Text = "AMOUNT PAID"

        rDetail.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rDetail.Cols(1).SizingMode = TableSizingModeEnum.Auto
        rDetail.Cols(3).SizingMode = TableSizingModeEnum.Auto
        rDetail.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Rows(0).Style.FontBold = True

        Dim i As Integer = 1
        Dim iCompGst As Double = 0
        Dim iCompPst As Double = 0
        Dim obj As Long
        Dim apply As Double
        Dim gst As Double
        Dim pst As Double

        ' Find goes to the first TRANS record with this TransNo. The loop then follows the index
        ' while TransNo still matches, which relies on that index keeping one transaction's
        ' records together.
        TARTRANSTable.ActiveIndex = "TRANS_TRANSNO"
        TARTRANSTable.Find("TRANSNO:" & CStr(nTransNo), "TRANS_TRANSNO", False, False)
        Do While DBFOpen.GetInt64Data(TARTRANSTable, "TransNo") = nTransNo And Not TARTRANSTable.EndOfTable
            ' get tax components for AR Payment and put into CASH record - NOT CREDIT CARD FEES - THOSE ARE TAXED SEPARATELY
            apply = DBFOpen.GetDoubleData(TARTRANSTable, "Total") * -1      ' apply amount - what we want to apply tax against
            obj = DBFOpen.GetInt64Data(TARTRANSTable, "Invoice")            ' invoice of THIS TRANSACTION

            ' If the invoice is not found, nothing is added to the tax totals, but the payment row
            ' is still printed.
            If SysVar.TInvoiceTable.Find("INVOICE:" & CStr(obj), "INVOICE_INVOICE", False, False) Then
                ' This is an exact Double comparison with the invoice total. When the payment
                ' equals the total, the invoice's full GST and PST are counted.
                If apply = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Total") Then       ' This means we have paid in FULL
                    iCompGst += DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Gst")
                    iCompPst += DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Pst")
                ElseIf apply <> 0 And DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Total") <> 0 Then        ' This does partials based on amount applied
                    apply = apply / DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Total")
                    gst = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Gst")
                    pst = DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Pst")
                    If gst <> 0 Then
                        gst = gst * apply
                    End If
                    If pst <> 0 Then
                        pst = pst * apply
                    End If
                    iCompGst += gst
                    iCompPst += pst

                End If
            End If
            ' apply was overwritten with the ratio above, so the amount column reads Total from
            ' the table again rather than using apply.
            rDetail.Cells(i, 0).Text = DBFOpen.GetInt64Data(TARTRANSTable, "Invoice")
            rDetail.Rows(i).Style.TextColor = Color.Blue
            If Not TARTRANSTable.Get("TransDate").IsNull Then
                rDetail.Cells(i, 1).Text = Format(TARTRANSTable.Get("TransDate").Value, "MMM dd, yyyy")
            End If
            rDetail.Cells(i, 2).Text = DBFOpen.GetStrData(TARTRANSTable, "CheqNo").ToString.Trim
            rDetail.Cells(i, 3).Text = Format(((DBFOpen.GetDoubleData(TARTRANSTable, "Total") * -1)), "$###,###,##0.00")
            rDetail.Rows(i).Style.TextColor = Color.Blue
            rDetail.Rows(i).Style.FontBold = False
            i += 1
            ' Without this Next the Do loop would keep reading the same record.
            TARTRANSTable.Next()
        Loop

        Dim dTotalFees As Double = 0
        Dim bOpen As Boolean = True
        Dim iFee As Integer
        Dim rFee As New DataSet
        ' nTransNo is a Long, so the number goes straight into the SQL text. Failures are handled
        ' by the same retry-or-cancel loop as in MakeHeader.
        Dim sSQL As String = "SELECT * FROM FEES WHERE TRANSTYPE = 'AR' AND TRANSNO = " & nTransNo
        While bOpen = True
            Try
                Dim sysDA As New VistaDB.Provider.VistaDBDataAdapter
                sysDA.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQL.ToString, SysVar.TConn)
                sysDA.Fill(rFee, "FEES")
                bOpen = False
                sysDA.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Credit Card Processing Fees Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    bOpen = False
                    If Not rFee.Tables.Contains("FEES") Then rFee.Tables.Add("FEES")
                End If
            End Try
        End While

        ' Fee rows leave the invoice column blank. Fee GST and PST are added at full value, not
        ' prorated, and FEETOTAL is summed so it can be added to the grand total.
        For iFee = 0 To rFee.Tables("FEES").Rows.Count - 1
            If Not IsDBNull(rFee.Tables("FEES").Rows(iFee).Item("TRANSDATE")) Then
                rDetail.Cells(i, 1).Text = Format(rFee.Tables("FEES").Rows(iFee).Item("TRANSDATE"), "MMM dd, yyyy")
            End If
            rDetail.Cells(i, 2).Text = rFee.Tables("FEES").Rows(iFee).Item("PAYTYPE").ToString.Trim & "  -  Processing Fee"
            rDetail.Cells(i, 3).Text = Format(rFee.Tables("FEES").Rows(iFee).Item("FEETOTAL"), "$###,###,##0.00")
            rDetail.Rows(i).Style.TextColor = Color.Blue
            rDetail.Rows(i).Style.FontBold = False
            iCompGst += rFee.Tables("FEES").Rows(iFee).Item("GST")
            iCompPst += rFee.Tables("FEES").Rows(iFee).Item("PST")
            dTotalFees += rFee.Tables("FEES").Rows(iFee).Item("FEETOTAL")
            i += 1
        Next
        rFee.Dispose()
        ' x keeps the first free row, and rows up to 16 are filled with a blank so the grid always
        ' has at least 17 rows. For example, two payments and one fee give i = 4, so rows 4 to 16
        ' are padded and i ends at 17.
        Dim x As Integer = i
        If i < 16 Then
            For x = i To 16
                rDetail.Cells(i, 1).Text = " "
                i += 1
            Next
        End If
        ' A full-width empty row separates the lines above from the total.
        rDetail.Cells(i, 0).SpanCols = 4
        i += 1
        rDetail.Cells(i, 2).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cells(i, 2).Text = "TOTAL PAYMENT:"
        ' Total paid is the CASH Amount plus all fee totals, so Amount 100 with fees of 3 prints
        ' "$103.00". The format gives thousands separators, so 1234.5 prints as "$1,234.50".
        rDetail.Cells(i, 3).Text = Format((DBFOpen.GetDoubleData(TARCASHTable, "Amount") + dTotalFees), "$###,###,##0.00")
        rDetail.Rows(i).Style.TextColor = Color.Blue
        rDetail.Rows(i).Style.FontBold = True
        i += 1
        rDetail.Cells(x, 2).Text = " "
        ' The extra step leaves one empty row between the total and the balance line.
        i += 1
        ' Fill in any amount still outstanding by customer
        If DBFOpen.GetStrData(TARCASHTable, "Cust_Id").ToString.Trim.Length > 0 Then
            Dim dBal As Double = SysFunc.GetCustomerBalance(SysFunc.FillInSpace(DBFOpen.GetStrData(TARCASHTable, "Cust_Id").ToString.Trim.ToString, 20).ToString)
            If dBal > 0 Then
                rDetail.Cells(i, 2).Style.TextAlignHorz = AlignHorzEnum.Right
                rDetail.Cells(i, 2).Text = "Amount Outstanding after this payment: "
                rDetail.Cells(i, 3).Text = Format((dBal), "$###,###,##0.00")
                rDetail.Rows(i).Style.TextColor = Color.Blue
                rDetail.Rows(i).Style.FontBold = True
                i += 1
            End If
        End If

        ' If we are not deducting GST or PST change totals to include amounts for wording below
        If Not lDeduct Then
            rDetail.Cells(i, 0).SpanCols = 4
            rDetail.Cells(i, 0).Text = " TOTAL " & SysVar.iGstText.ToString.Trim & " Paid: " & Format(iCompGst, "$###,###,##0.00") & "    TOTAL " & SysVar.iPstText.ToString.Trim & " Paid: " & Format(iCompPst, "$###,###,##0.00")
            rDetail.Rows(i).Style.TextColor = Color.Blue
            rDetail.Rows(i).Style.FontBold = True
        End If

        Return rDetail
    End Function
    ''' <summary>
    ''' Fills up to six address lines and a telephone number from one of three sources. With no
    ''' customer id, it uses the invoice's company or insured fields depending on lDeduct. With a
    ''' customer id and lDeduct, it uses the invoice's insured fields. Otherwise it uses the
    ''' CUSTOMER record.
    ''' </summary>
    Private Function FillCustInfo(ByVal rCust As RenderTable) As RenderTable

        Dim sCust(6) As String
        Dim sTelephone As String = ""
        Dim sCity As String = ""
        Dim sPaidBy As String = " "
        Dim K1 As Integer
        For K1 = 1 To 6
            sCust(K1) = " "
        Next
        If DBFOpen.GetStrData(TARCASHTable, "Cust_Id").ToString.Trim.Length = 0 Then
            ' The invoice used is the one on the first TRANS record of this transaction. Find
            ' names its index, so the ActiveIndex set elsewhere does not matter here.
            If TARTRANSTable.Find("TRANSNO:" & CStr(nTransNo), "TRANS_TRANSNO", False, False) = True Then             ' get invoice data
                Dim iInvoice As Long = DBFOpen.GetInt64Data(TARTRANSTable, "Invoice")

                Dim rInvoice As New DataSet
                Dim sRetrieve As String
                Dim sRetrieve1 As String = "INVOICE, COMPANY, COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, INSURED, INSADDR1, INSADDR2, INSCITY, INSPROVINCE, INSPOSTALCODE, INSPHONE"
                sRetrieve = "SELECT " & sRetrieve1.ToString & " FROM INVOICE WHERE INVOICE = " & iInvoice
                Dim I2 As Integer

                Try
                    Dim sysDA As New VistaDB.Provider.VistaDBDataAdapter
                    sysDA.SelectCommand = New VistaDB.Provider.VistaDBCommand(sRetrieve.ToString, SysVar.TConn)
                    sysDA.Fill(rInvoice, "INVOICE")
                    sysDA.Dispose()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
                    If Not rInvoice.Tables.Contains("INVOICE") Then rInvoice.Tables.Add("INVOICE")
                End Try
                ' K1 restarts at 1 for each row, so if more than one row came back, the last row
                ' wins.
                For I2 = 0 To rInvoice.Tables("INVOICE").Rows.Count - 1
                    K1 = 1
                    If lDeduct = False Then
                        sCust(K1) = rInvoice.Tables("INVOICE").Rows(I2)("COMPANY").ToString.Trim
                        K1 += 1
                        sPaidBy = rInvoice.Tables("INVOICE").Rows(I2)("COMPANY").ToString.Trim
                        ' Optional second name and second address lines take a slot only when they
                        ' are present, so the following lines move up.
                        If rInvoice.Tables("INVOICE").Rows(I2)("COMP2").ToString.Trim.Length > 0 Then
                            sCust(K1) = rInvoice.Tables("INVOICE").Rows(I2)("COMP2").ToString.Trim
                            K1 += 1
                        End If
                        sCust(K1) = rInvoice.Tables("INVOICE").Rows(I2)("ADDR1").ToString.Trim
                        K1 += 1
                        If rInvoice.Tables("INVOICE").Rows(I2)("ADDR2").ToString.Trim.Length > 0 Then
                            sCust(K1) = rInvoice.Tables("INVOICE").Rows(I2)("ADDR2").ToString.Trim
                            K1 += 1
                        End If
                        sCity = SysFunc.CityProv(rInvoice.Tables("INVOICE").Rows(I2)("CITY").ToString, rInvoice.Tables("INVOICE").Rows(I2)("PROVINCE").ToString, rInvoice.Tables("INVOICE").Rows(I2)("POSTALCODE").ToString.Trim)
                        ' The city line is kept only when CityProv returns more than one character
                        ' after trimming. K1 is not advanced, because nothing else follows it.
                        If sCity.ToString.Trim.Length > 1 Then
                            sCust(K1) = sCity.ToString.Trim
                        End If
                        sTelephone = SysFunc.ReturnPhoneFormat(rInvoice.Tables("INVOICE").Rows(I2)("PHONE").ToString)
                    Else
                        sCust(K1) = rInvoice.Tables("INVOICE").Rows(I2)("INSURED").ToString.Trim
                        K1 += 1
                        sPaidBy = rInvoice.Tables("INVOICE").Rows(I2)("INSURED").ToString.Trim
                        sCust(K1) = rInvoice.Tables("INVOICE").Rows(I2)("INSADDR1").ToString.Trim
                        K1 += 1
                        If rInvoice.Tables("INVOICE").Rows(I2)("INSADDR2").ToString.Trim.Length > 0 Then
                            sCust(K1) = rInvoice.Tables("INVOICE").Rows(I2)("INSADDR2").ToString.Trim
                            K1 += 1
                        End If
                        sCity = SysFunc.CityProv(rInvoice.Tables("INVOICE").Rows(I2)("INSCITY").ToString, rInvoice.Tables("INVOICE").Rows(I2)("INSPROVINCE").ToString, rInvoice.Tables("INVOICE").Rows(I2)("INSPOSTALCODE").ToString)
                        If sCity.ToString.Trim.Length > 1 Then
                            sCust(K1) = sCity.ToString.Trim
                        End If
                        sTelephone = SysFunc.ReturnPhoneFormat(rInvoice.Tables("INVOICE").Rows(I2)("INSPHONE").ToString)
                    End If
                Next
                rInvoice.Dispose()
            End If
        Else        ' Payment From Customer and for AR Paid by Customer
            ' Deducted payments with a customer id still take the name and address from the
            ' invoice's insured fields rather than from the customer.
            If lDeduct Then
                If TARTRANSTable.Find("TRANSNO:" & CStr(nTransNo), "TRANS_TRANSNO", False, False) = True Then             ' get invoice data
                    Dim iInvoice As Long = DBFOpen.GetInt64Data(TARTRANSTable, "Invoice")

                    Dim rInvoice1 As New DataSet
                    Dim sRetrieve2 As String
                    Dim sRetrieve3 As String = "INVOICE, INSURED, INSADDR1, INSADDR2, INSCITY, INSPROVINCE, INSPOSTALCODE, INSPHONE"
                    sRetrieve2 = "SELECT " & sRetrieve3.ToString & " FROM INVOICE WHERE INVOICE = " & iInvoice
                    Dim I2 As Integer

                    Try
                        Dim sysDA As New VistaDB.Provider.VistaDBDataAdapter
                        sysDA.SelectCommand = New VistaDB.Provider.VistaDBCommand(sRetrieve2.ToString, SysVar.TConn)
                        sysDA.Fill(rInvoice1, "INVOICE")
                        sysDA.Dispose()
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
                        If Not rInvoice1.Tables.Contains("INVOICE") Then rInvoice1.Tables.Add("INVOICE")
                    End Try
                    For I2 = 0 To rInvoice1.Tables("INVOICE").Rows.Count - 1
                        K1 = 1
                        sCust(K1) = rInvoice1.Tables("INVOICE").Rows(I2)("INSURED").ToString.Trim
                        K1 += 1
                        sPaidBy = rInvoice1.Tables("INVOICE").Rows(I2)("INSURED").ToString.Trim
                        sCust(K1) = rInvoice1.Tables("INVOICE").Rows(I2)("INSADDR1").ToString.Trim
                        K1 += 1
                        If rInvoice1.Tables("INVOICE").Rows(I2)("INSADDR2").ToString.Trim.Length > 0 Then
                            sCust(K1) = rInvoice1.Tables("INVOICE").Rows(I2)("INSADDR2").ToString.Trim
                            K1 += 1
                        End If
                        sCity = SysFunc.CityProv(rInvoice1.Tables("INVOICE").Rows(I2)("INSCITY").ToString, rInvoice1.Tables("INVOICE").Rows(I2)("INSPROVINCE").ToString, rInvoice1.Tables("INVOICE").Rows(I2)("INSPOSTALCODE").ToString)
                        If sCity.ToString.Trim.Length > 1 Then
                            sCust(K1) = sCity.ToString.Trim
                        End If
                        sTelephone = SysFunc.ReturnPhoneFormat(rInvoice1.Tables("INVOICE").Rows(I2)("INSPHONE").ToString)
                    Next
                    rInvoice1.Dispose()
                End If
            Else
                Dim sCust_Id As String = DBFOpen.GetStrData(TARCASHTable, "Cust_Id").ToString.Trim
                sCust_Id = SysFunc.FillInSpace(sCust_Id.ToString, 20)

                Dim rCust1 As New DataSet
                Dim sRetrieve2 As String
                Dim sRetrieve3 As String = "CUST_ID, COMPANY, COMP2, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE"
                sRetrieve2 = "SELECT " & sRetrieve3.ToString & " FROM CUSTOMER WHERE CUST_ID = @CUSTID"
                Dim I2 As Integer

                Try
                    Dim sysDA As New VistaDB.Provider.VistaDBDataAdapter
                    sysDA.SelectCommand = New VistaDB.Provider.VistaDBCommand(sRetrieve2.ToString, SysVar.TConn)
                    ' The customer id is passed as a parameter, already padded by FillInSpace, so
                    ' it must match the stored key.
                    sysDA.SelectCommand.Parameters.AddWithValue("@CUSTID", sCust_Id.ToString)
                    sysDA.Fill(rCust1, "CUSTOMER")
                    sysDA.Dispose()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                    If Not rCust1.Tables.Contains("CUSTOMER") Then rCust1.Tables.Add("CUSTOMER")
                End Try
                For I2 = 0 To rCust1.Tables("CUSTOMER").Rows.Count - 1
                    K1 = 1
                    sCust(K1) = rCust1.Tables("CUSTOMER").Rows(I2)("COMPANY").ToString.Trim
                    K1 += 1
                    If rCust1.Tables("CUSTOMER").Rows(I2)("COMP2").ToString.Trim.Length > 0 Then
                        sCust(K1) = rCust1.Tables("CUSTOMER").Rows(I2)("COMP2").ToString.Trim
                        K1 += 1
                    End If

                    sCust(K1) = rCust1.Tables("CUSTOMER").Rows(I2)("ADDR1").ToString.Trim
                    K1 += 1
                    If rCust1.Tables("CUSTOMER").Rows(I2)("ADDR2").ToString.Trim.Length > 0 Then
                        sCust(K1) = rCust1.Tables("CUSTOMER").Rows(I2)("ADDR2").ToString.Trim
                        K1 += 1
                    End If

                    ' At most five lines are used here (company, second name, two address lines
                    ' and city), so sCust(6) stays blank on this path.
                    sCity = SysFunc.CityProv(rCust1.Tables("CUSTOMER").Rows(I2)("CITY").ToString, rCust1.Tables("CUSTOMER").Rows(I2)("PROVINCE").ToString, rCust1.Tables("CUSTOMER").Rows(I2)("POSTALCODE").ToString)
                    If sCity.ToString.Trim.Length > 1 Then
                        sCust(K1) = sCity.ToString
                    End If
                    sTelephone = SysFunc.ReturnPhoneFormat(rCust1.Tables("CUSTOMER").Rows(I2)("PHONE").ToString)
                Next
                rCust1.Dispose()
            End If
        End If
        ' now print lines
        Dim x As Integer = 1
        rCust.Cells(0, 0).Text = " "
        rCust.Cells(x, 0).Text = sCust(1).ToString.Trim
        x += 1
        rCust.Cells(x, 0).Text = sCust(2).ToString.Trim
        x += 1
        rCust.Cells(x, 0).Text = sCust(3).ToString.Trim
        x += 1
        rCust.Cells(x, 0).Text = sCust(4).ToString.Trim
        x += 1
        If sCust(5).ToString.Trim.Length > 0 Then
            rCust.Cells(x, 0).Text = sCust(5).ToString.Trim
            x += 1
        End If
        If sCust(6).ToString.Trim.Length > 0 Then
            rCust.Cells(x, 0).Text = sCust(6).ToString.Trim
            x += 1
        End If
        ' The telephone line is placed in a bottom-aligned cell after a blank row. With no phone
        ' number, that cell stays empty.
        If sTelephone.ToString.ToString.Trim.Length > 0 Then
            sCity = "Telephone: " & sTelephone.ToString.Trim & vbCrLf
        Else
            sCity = ""
        End If
        rCust.Cells(x, 0).Text = " "
        x += 1
        sCity = sCity.ToString
        rCust.Cells(x, 0).Text = sCity.ToString
        rCust.Cells(x, 0).Style.TextAlignVert = AlignVertEnum.Bottom
        x += 1
        rCust.Cells(x, 0).Text = " "
        x += 1
        ' The CASH PaidBy value wins when it is set. Otherwise the company name read from the
        ' invoice is used, and on the CUSTOMER path that leaves the name blank.
        If Not lDeduct Then
            If DBFOpen.GetStrData(TARCASHTable, "PaidBy").ToString.Trim.Length > 0 Then
                sPaidBy = DBFOpen.GetStrData(TARCASHTable, "PaidBy").ToString.Trim
            End If
            rCust.Cells(x, 0).Text = "Payment From:  " & sPaidBy.ToString.Trim
        End If
        rCust.Style.FontBold = True
        Return rCust
    End Function
    ''' <summary>
    ''' Builds the right-hand payment block: type, reference, date, cheque date (for cheques only),
    ''' total paid, claim number when deducted, and the PST number. The PST number and claim number
    ''' come from the invoice on the first TRANS record, and the customer's PSTNO takes precedence
    ''' over the invoice's when it is set.
    ''' </summary>
    Private Function FillVehicleInfo(ByVal vInfo As RenderTable) As RenderTable

        Dim sPST1 As String = ""
        Dim sClaimNo As String = ""
        Dim iInvoice As Long = 0
        ' If no TRANS record is found, iInvoice stays 0 and the query below looks for invoice 0.
        If TARTRANSTable.Find("TRANSNO:" & CStr(nTransNo), "TRANS_TRANSNO", False, False) = True Then             ' get invoice data
            iInvoice = DBFOpen.GetInt64Data(TARTRANSTable, "Invoice")
        End If

        Dim rInvoice3 As New DataSet
        Dim sRetrieve2 As String
        Dim sRetrieve3 As String = "INVOICE, PSTNO, CLAIMNO"
        sRetrieve2 = "SELECT " & sRetrieve3.ToString & " FROM INVOICE WHERE INVOICE = " & iInvoice
        Dim I2 As Integer
        Try
            Dim sysDA As New VistaDB.Provider.VistaDBDataAdapter
            sysDA.SelectCommand = New VistaDB.Provider.VistaDBCommand(sRetrieve2.ToString, SysVar.TConn)
            sysDA.Fill(rInvoice3, "INVOICE")
            sysDA.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            If Not rInvoice3.Tables.Contains("INVOICE") Then rInvoice3.Tables.Add("INVOICE")
        End Try
        For I2 = 0 To rInvoice3.Tables("INVOICE").Rows.Count - 1
            sPST1 = rInvoice3.Tables("INVOICE").Rows(I2)("PSTNO").ToString.Trim
            If lDeduct = True Then
                sClaimNo = rInvoice3.Tables("INVOICE").Rows(I2)("CLAIMNO").ToString.Trim
            End If
        Next
        rInvoice3.Dispose()

        ' A non-empty customer PSTNO replaces the one taken from the invoice.
        If DBFOpen.GetStrData(TARCASHTable, "Cust_Id").ToString.Trim.Length > 0 Then
            Dim sCust_Id As String = DBFOpen.GetStrData(TARCASHTable, "Cust_Id").ToString.Trim
            sCust_Id = SysFunc.FillInSpace(sCust_Id.ToString, 20)
            Dim sPstNoFromCust As String = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", sCust_Id.ToString, "PSTNO", "").ToString.Trim
            If sPstNoFromCust.ToString.Trim.Length > 0 Then
                sPST1 = sPstNoFromCust.ToString.Trim
            End If
        End If
        vInfo.Cols(0).SizingMode = TableSizingModeEnum.Auto
        vInfo.Cols(0).CellStyle.Padding.Left = "1mm"
        vInfo.Cols(1).CellStyle.Padding.Left = "2mm"
        vInfo.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        vInfo.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Left

        vInfo.Cols(0).Style.FontBold = True
        vInfo.Cols(1).Style.FontBold = True
        vInfo.Cells(0, 0).Text = " "
        vInfo.Cells(1, 0).Text = "Payment Type: "
        vInfo.Cells(1, 1).Text = DBFOpen.GetStrData(TARCASHTable, "PayType").ToString.Trim
        vInfo.Cells(2, 0).Text = "Cheque/Ref. #: "
        vInfo.Cells(2, 1).Text = DBFOpen.GetStrData(TARCASHTable, "CheqNo").ToString.Trim
        vInfo.Cells(3, 0).Text = "Payment Date: "
        If Not TARCASHTable.Get("TransDate").IsNull Then
            vInfo.Cells(3, 1).Text = Format(TARCASHTable.Get("TransDate").Value, "MMM dd, yyyy")
        End If
        Dim x As Integer = 4
        ' Option Compare Text makes this test case-insensitive, so "Cheque" matches too.
        If DBFOpen.GetStrData(TARCASHTable, "PayType").ToString.Trim = "CHEQUE" Then
            vInfo.Cells(x, 0).Text = "Cheque Date: "
            If Not TARCASHTable.Get("CheqDate").IsNull Then
                vInfo.Cells(x, 1).Text = Format(TARCASHTable.Get("CheqDate").Value, "MMM dd, yyyy")
            End If
            x += 1
        End If
        ' This is the CASH Amount alone. The detail grid's total also adds processing fees, so the
        ' two figures differ when there are fees.
        vInfo.Cells(x, 0).Text = "Total Payment: "
        vInfo.Cells(x, 1).Text = Format(DBFOpen.GetDoubleData(TARCASHTable, "Amount"), "$###,###,##0.00")
        x += 1

        If lDeduct = True Then
            vInfo.Cells(x, 0).Text = "Claim No.: "
            vInfo.Cells(x, 1).Text = sClaimNo.ToString.Trim
            x += 1
        End If
        If sPST1.ToString.Trim.Length > 0 Then
            vInfo.Cells(x, 0).Text = SysVar.iPstText.ToString.Trim & " No.: "
            vInfo.Cells(x, 1).Text = sPST1.ToString.Trim
            x += 1
        End If
        ' Pads through row 6 so the block has at least seven rows. For example, a non-cheque
        ' payment with a PST number ends at x = 6, and only row 6 gets padding.
        If x <= 6 Then
            For i As Integer = x To 6
                vInfo.Cells(i, 0).Text = "  "
            Next
        End If
        vInfo.Style.FontBold = True
        vInfo.Style.FontSize = 10
        Return vInfo
    End Function
    ''' <summary>
    ''' The footer has three cells: the GST registration number on the left when a GST label is
    ''' configured, the outstanding customer balance in the centre when it is above zero, and the
    ''' page counter on the right.
    ''' </summary>
    Private Sub MakeFooter()
        Dim tbl As New RenderTable(Pdoc)
        Pdoc.PageLayout.PageFooter = tbl
        If SysVar.iGstText.ToString.Trim.Length > 0 Then
            tbl.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Left
            tbl.Cells(0, 0).Text = SysVar.iGstText.ToString.Trim & " #: " & DBFOpen.ReturnSysValueString("GSTNO").ToString.Trim
            tbl.Cells(0, 0).Style.FontBold = True
            tbl.Cells(0, 0).Style.FontSize = 10
        End If
        If DBFOpen.GetStrData(TARCASHTable, "Cust_Id").ToString.Trim.Length > 0 Then
            Dim dTotalBal As Double = SysFunc.GetCustomerBalance(SysFunc.FillInSpace(DBFOpen.GetStrData(TARCASHTable, "Cust_Id").ToString.Trim.ToString, 20).ToString)
            If dTotalBal > 0 Then
                tbl.Cells(0, 1).Text = "Amount Outstanding after this payment: " & Format((dTotalBal), "$###,###,##0.00")
                tbl.Cells(0, 1).Style.TextAlignHorz = AlignHorzEnum.Center
                tbl.Cells(0, 1).Style.FontBold = True
                tbl.Cells(0, 1).Style.FontSize = 10
            End If
        End If
        ' [PageNo] and [PageCount] are C1 tags that are replaced with numbers when the document is
        ' generated.
        tbl.Cells(0, 2).Text = "Page: " & "[PageNo]" & " of " & "[PageCount]"
        tbl.Cells(0, 2).Style.TextAlignHorz = AlignHorzEnum.Right
        tbl.Cells(0, 2).Style.FontBold = True
        tbl.Cells(0, 2).Style.FontSize = 10
    End Sub
    ''' <summary>
    ''' Runs only after the user confirms. The buttons are disabled and re-enabled inside the Yes
    ''' branch, so declining leaves them as they were.
    ''' </summary>
    Private Sub BtnEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEMail.Click
        If MsgBox("E-Mail Payment Receipt in PDF format?", MsgBoxStyle.YesNo, "E-Mail Payment Receipt") = MsgBoxResult.Yes Then
            BtnPreview.Enabled = False
            BtnExit.Enabled = False
            BtnPrint.Enabled = False
            BtnEMail.Enabled = False
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim wait As FrmStatus = New FrmStatus
            wait.Show("Creating PDF File.... Please wait.....")

            ' Export generates the rebuilt document itself, so no separate Generate call is made.
            ' The file is always PAYREC.PDF in the user data path, and each export replaces the
            ' last one.
            PrintReceipt()
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' export as PDF
            Pdoc.Export(SysFunc.ReturnUserDataPath.ToString & "PAYREC.PDF", True)       ' save the PDF file here
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            wait.Dispose()

            Dim sToEmail As String = ""
            Dim sToEmail2 As String = ""
            Dim sToEmail3 As String = ""
            ' Recipient addresses come from the CUSTOMER record only when the payment has a
            ' customer id. Otherwise all three stay empty and are filled in on the e-mail form.
            If DBFOpen.GetStrData(TARCASHTable, "Cust_Id").ToString.Trim.Length > 0 Then             ' AR, CM, CS, PI
                Dim sCust_Id3 As String = DBFOpen.GetStrData(TARCASHTable, "Cust_Id").ToString.Trim
                sCust_Id3 = SysFunc.FillInSpace(sCust_Id3.ToString, 20)
                Dim rCust3 As New DataSet
                Dim sRetrieve4 As String
                Dim sRetrieve5 As String = "CUST_ID, EMAIL, EMAIL2, EMAIL3"
                sRetrieve4 = "SELECT " & sRetrieve5.ToString & " FROM CUSTOMER WHERE CUST_ID = @CUSTID"
                Dim i2 As Integer
                Try
                    Dim sysDA As New VistaDB.Provider.VistaDBDataAdapter
                    sysDA.SelectCommand = New VistaDB.Provider.VistaDBCommand(sRetrieve4.ToString, SysVar.TConn)
                    sysDA.SelectCommand.Parameters.AddWithValue("@CUSTID", sCust_Id3.ToString)
                    sysDA.Fill(rCust3, "CUSTOMER")
                    sysDA.Dispose()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
                    If Not rCust3.Tables.Contains("CUSTOMER") Then rCust3.Tables.Add("CUSTOMER")
                End Try
                For i2 = 0 To rCust3.Tables("CUSTOMER").Rows.Count - 1
                    sToEmail = rCust3.Tables("CUSTOMER").Rows(i2)("EMAIL").ToString.Trim
                    sToEmail2 = rCust3.Tables("CUSTOMER").Rows(i2)("EMAIL2").ToString.Trim
                    sToEmail3 = rCust3.Tables("CUSTOMER").Rows(i2)("EMAIL3").ToString.Trim
                Next
                rCust3.Dispose()
            End If
            Dim sSubj As String = "Payment Receipt Attached in PDF format"
            Dim sSubject As String = "Re: Payment Receipt Notification"
            ' The e-mail form gets the bare file name "PAYREC.PDF", not the full path used by
            ' Export above.
            Dim frmMail As New EMail(sToEmail.ToString, sToEmail2.ToString, sToEmail3.ToString, sSubj, "PAYREC.PDF", sSubject.ToString)
            frmMail.ShowDialog(Me)
            frmMail.Dispose()
            Me.Refresh()
            System.Windows.Forms.Cursor.Current = Cursors.Default

            BtnPreview.Enabled = True
            BtnExit.Enabled = True
            BtnEMail.Enabled = True
            BtnPrint.Enabled = True
        End If
    End Sub

End Class
