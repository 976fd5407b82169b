' Builds a landscape invoice report for one customer and then shows it in a preview, hands it to
' the print path, or exports it to a PDF and opens an e-mail dialog. The report lists invoices
' with status DUE that are closed, not void and not bad debt, and ends with a totals row. The
' customer id in cCust comes from the constructor and is reformatted with FillInSpace to width 20
' on load and again before each use. Each button calls PrintCInvList, which calls MakeHeader and
' adds a table to Pdoc's body, then calls Pdoc.Generate. Afterwards Pdoc.Clear empties the
' document, so the next click starts from an empty body.
Imports C1.C1Preview

Public Class PrByCust

    ''' <summary>
    ''' Customer id used for the SQL filter, the customer lookup and the report banner. Load,
    ''' PrintCInvList and BtnEMail_Click all call ToString on it, so it must be set before the form
    ''' loads.
    ''' </summary>
    Dim cCust As String

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Chaining to Me.New runs InitializeComponent first, so the designer controls and Pdoc exist
    ''' before any handler runs. cC must not be Nothing, because ToString is called on it.
    ''' </summary>
    Friend Sub New(ByVal cC As String)
        Me.New()
        cCust = cC.ToString()
    End Sub

    Private Sub PrByCust_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cCust = Nothing
        ' Pdoc is disposed here, so no report action can run once the form starts closing.
        Pdoc.Dispose()
    End Sub

    Private Sub PrBadDebt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter behaves like Tab and moves focus to the next control. Suppressing the key press
        ' stops the Enter from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrByCust_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Customer Outstanding Invoice List")
        ToolTip.SetToolTip(BtnPrint, "Print Customer Outstanding Invoice List directly to Printer")
        ToolTip.SetToolTip(BtnEMail, "E-Mail Customer Outstanding Invoice List")
        ToolTip.SetToolTip(BtnPreview, "Preview Customer Outstanding Invoice List")
        ToolTip.SetToolTip(ChkInvDate, "Check - Print in Invoice Date Order")
        ToolTip.SetToolTip(ChkInvoiceNo, "Check - Print in Invoice Number Order")

        LoadSysLogoFile()

        ' Trimming before FillInSpace means ids that differ only in surrounding spaces produce the
        ' same 20-wide value.
        cCust = cCust.ToString().Trim()
        cCust = FillInSpace(cCust.ToString(), 20)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ChkInvDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkInvDate.CheckedChanged
        ' Setting the other box to False raises its CheckedChanged handler, which does nothing for
        ' an unchecked box, so the two handlers never loop. Both boxes may be unchecked;
        ' PrintCInvList then sorts by invoice number.
        If ChkInvDate.Checked = True Then ChkInvoiceNo.Checked = False
    End Sub

    Private Sub ChkInvoiceNo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkInvoiceNo.CheckedChanged
        If ChkInvoiceNo.Checked = True Then ChkInvDate.Checked = False
    End Sub

    ''' <summary>
    ''' Turns every action control on or off together, so a second report cannot start while one is
    ''' being built or shown.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        BtnEMail.Enabled = lSet
        ChkInvoiceNo.Enabled = lSet
        ChkInvDate.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' On a form shown with ShowDialog, setting DialogResult closes it, and FormClosing then
        ' disposes Pdoc.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)

        ' The order matters: PrintCInvList fills Pdoc, Generate lays it out into pages, and only
        ' then can the viewer display it.
        PrintCInvList()
        Pdoc.Generate()

        Dim oPrv As New PreviewNew(Pdoc, "Print Customer Outstanding List", False)
        oPrv.ShowDialog(Me)
        oPrv.Dispose()
        ' Clear runs after the modal viewer returns. PrintCInvList only adds to Pdoc.Body, so
        ' without this call the next click would render the table twice.
        Pdoc.Clear()
        GC.Collect()
        BtnSet(True)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Follows the same build, generate and clear sequence as preview, but passes True to
    ''' PreviewNew and opens it with Show instead of ShowDialog.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BtnSet(False)
        Cursor.Current = Cursors.WaitCursor
        PrintCInvList()
        Pdoc.Generate()

        Dim oPrv As New PreviewNew(Pdoc, "Print Customer Outstanding List", True)
        oPrv.Show(Me)
        oPrv.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()

        Cursor.Current = Cursors.Default
        BtnSet(True)
    End Sub

    ''' <summary>
    ''' Builds the page header as a table and installs it as Pdoc's PageHeader, so it repeats on
    ''' every page. Column 0 holds the logo across rows 0–3. Column 1 holds the client name in row 0
    ''' and the company contact block across rows 1–4. Column 2 holds the title, page counter and
    ''' date in rows 1–3.
    ''' </summary>
    Private Sub MakeHeader()
        Dim r As RenderTable = New RenderTable(Pdoc)
        Pdoc.PageLayout.PageHeader = r

        r.Style.Borders.Bottom = LineDef.Default
        r.Style.Spacing.Bottom = ".5mm"

        r.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        r.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        r.Cols(3).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto

        r.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        r.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        r.Style.MeasureTrailingSpaces = True
        ' The returned path is used directly as a prefix to Logo.Bmp, with no separator added. A
        ' missing or unreadable file makes Image.FromFile throw, and nothing here catches it.
        Dim cSPath As String = ReturnUserDataPath().ToString()
        Dim img As RenderImage
        ' Image.FromFile keeps the file open until disposal. Copying into a new Bitmap lets the
        ' Using block release the file while the render image keeps its own pixels.
        Using fImg As Image = Image.FromFile(cSPath.ToString() + "Logo.Bmp")
            img = New RenderImage() With {.Image = New Bitmap(fImg)}
        End Using
        img.Height = "2.25cm"

        r.RowGroups(0, 2).Header = C1.C1Preview.TableHeaderEnum.Page
        r.Cells(0, 0).RenderObject = img
        r.Cells(0, 0).SpanRows = 4
        r.Cells(0, 1).Text = iClientName.ToString().Trim()
        r.Cells(0, 1).Style.TextColor = Color.Red
        r.Cells(0, 1).Style.FontSize = 18
        r.Cells(0, 1).Style.FontUnderline = True

        'GET SYSVALUE INFO NEEDED 
        Dim cAddr1 As String = ""
        Dim cCPCT As String = ""
        Dim cPhone As String = ""
        Dim cEmail As String = ""
        Dim lFound As Boolean = True
        Dim SYSVALUE As New DataSet

        Dim cSysStr As String = "SELECT ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE FROM SYSVALUE"
        ' The loop ends after a successful Fill or when the user cancels. Every failure shows the
        ' error and offers to try the same query again.
        While lFound = True
            Try
                Dim dASysT As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSysStr.ToString(), TConn)}
                dASysT.Fill(SYSVALUE, "SYSVALUE")
                lFound = False
                dASysT.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    ' On Cancel, an empty SYSVALUE table is added so the loop below finds the
                    ' table and runs zero times. The header then shows a blank contact block
                    ' instead of failing.
                    If Not SYSVALUE.Tables.Contains("SYSVALUE") Then SYSVALUE.Tables.Add("SYSVALUE")
                    lFound = False
                End If
            End Try
        End While

        ' Each row overwrites the address and phone strings, so with several SYSVALUE rows the
        ' last row's values end up in the header. cEmail is only replaced when that row has an
        ' EMAIL value.
        For x As Integer = 0 To SYSVALUE.Tables("SYSVALUE").Rows.Count - 1
            cAddr1 = SYSVALUE.Tables("SYSVALUE").Rows(x)("ADDR1").ToString().Trim()
            ' Example: ADDR1 "12 Main St" and ADDR2 "Unit 4" give "12 Main St   Unit 4"; a blank
            ' ADDR2 leaves just "12 Main St".
            If SYSVALUE.Tables("SYSVALUE").Rows(x)("ADDR2").ToString().Trim().Length > 0 Then cAddr1 = cAddr1 + "   " + SYSVALUE.Tables("SYSVALUE").Rows(x)("ADDR2").ToString().Trim()
            cCPCT = CityProv(SYSVALUE.Tables("SYSVALUE").Rows(x)("CITY").ToString(), SYSVALUE.Tables("SYSVALUE").Rows(x)("PROVINCE").ToString(), "").ToString().Trim()
            cCPCT = cCPCT + " " + SYSVALUE.Tables("SYSVALUE").Rows(x)("POSTALCODE").ToString().Trim()
            cPhone = "Telephone " + ReturnPhoneFormat(SYSVALUE.Tables("SYSVALUE").Rows(x)("PHONE").ToString()).ToString().Trim()
            If SYSVALUE.Tables("SYSVALUE").Rows(x)("FAX").ToString().Trim().Length > 0 Then cPhone = cPhone + "   FAX  " + ReturnPhoneFormat(SYSVALUE.Tables("SYSVALUE").Rows(x)("FAX").ToString()).ToString().Trim()
            If SYSVALUE.Tables("SYSVALUE").Rows(x)("EMAIL").ToString().Trim().Length > 0 Then cEmail = "E-mail Address: " + SYSVALUE.Tables("SYSVALUE").Rows(x)("EMAIL").ToString().Trim()
            ' With a blank EMAIL and WEBSITE "abc.ca", cEmail becomes "  Website: abc.ca", and the
            ' Trim below removes the leading spaces.
            If SYSVALUE.Tables("SYSVALUE").Rows(x)("WEBSITE").ToString().Trim().Length > 0 Then cEmail = cEmail + "  Website: " + SYSVALUE.Tables("SYSVALUE").Rows(x)("WEBSITE").ToString().Trim()
            cEmail = cEmail.ToString().Trim()
        Next
        SYSVALUE.Dispose()

        r.Cells(1, 1).Style.FontSize = 8
        r.Cells(1, 1).Text = cAddr1.ToString().Trim() + ControlChars.CrLf + cCPCT.ToString().Trim() + ControlChars.CrLf + cPhone.ToString().Trim() + ControlChars.CrLf + cEmail.ToString().Trim()
        r.Cells(1, 1).SpanRows = 4
        r.Cells(1, 1).Style.FontItalic = True
        r.Cells(1, 1).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        r.Cells(1, 2).Text = "CUSTOMER OUTSTANDING INVOICE LIST"
        ' [PageNo] and [PageCount] are C1Preview text tags, replaced with the real numbers when
        ' the document is generated.
        r.Cells(2, 2).Text = "Page: [PageNo] of  [PageCount]"
        r.Cells(3, 2).Text = "Date: " + Format(Now.Date, "MMM dd, yyyy")
        r.Cols(2).Style.FontBold = True
        r.Cols(3).Style.FontBold = True

    End Sub

    ''' <summary>
    ''' Fills Pdoc with an 11-column table. Row 0 holds the headings, repeated on each page. Row 1
    ''' is a customer banner, followed by one row per invoice, then a blank spacer row and a totals
    ''' row. Totals(1)–(6) feed columns 2–7, and Totals(8) and (9) feed columns 8 and 9.
    ''' Pdoc.Generate must follow before the document is shown or exported.
    ''' </summary>
    Private Sub PrintCInvList()
        Dim Row As Integer
        Dim Column As Long
        Dim TotTax As Double
        Dim cTemp As String

        Dim Totals(9) As Double

        Dim Table1 As RenderTable = New RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        ' MakeHeader replaces the page header on each call, so repeated reports do not stack
        ' headers.
        Call MakeHeader()

        cCust = cCust.ToString().Trim()
        If cCust.ToString().Length < 20 Then cCust = FillInSpace(cCust.ToString(), 20)

        ' Marks row 0 as a page header of the table, so the column titles repeat at the top of
        ' each page the table spans.
        Table1.RowGroups(0, 1).PageHeader = True
        Table1.Cells(0, 0).Text = "INV. DATE"
        Table1.Cells(0, 1).Text = "INVOICE"
        Table1.Cells(0, 2).Text = "PARTS"
        ' The heading spelling follows RetIsItUS: LABOR when it returns True, LABOUR otherwise.
        Table1.Cells(0, 3).Text = IIf(RetIsItUS() = True, "LABOR", "LABOUR")

        Table1.Cells(0, 4).Text = "SUB-TOTAL"
        Table1.Cells(0, 5).Text = GetTaxText("GST", Now.Date).ToString().Trim()
        Table1.Cells(0, 6).Text = iPstText.ToString().Trim()
        Table1.Cells(0, 7).Text = "OTHER TAX (TOTAl)"
        Table1.Cells(0, 8).Text = "TOTAL"
        Table1.Cells(0, 9).Text = "BALANCE"
        Table1.Cells(0, 10).Text = "ACCUMULATED"
        Table1.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)

        'CHANGE CELL WIDTH
        Table1.Cols(0).Width = 0.9
        Table1.Cols(1).Width = 0.7
        Table1.Cols(2).Width = 1.0
        Table1.Cols(3).Width = 1.0
        Table1.Cols(4).Width = 1.0
        Table1.Cols(5).Width = 0.8
        Table1.Cols(6).Width = 0.8
        Table1.Cols(7).Width = 1.0
        Table1.Cols(8).Width = 1.1
        Table1.Cols(9).Width = 1.0
        Table1.Cols(10).Width = 1.2
        Table1.Rows(0).Style.Font = New Font("Times New Roman", 8, FontStyle.Bold)
        Table1.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        Table1.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        Table1.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        Row = 1

        For TotCount As Long = 1 To 9
            Totals(TotCount) = 0.0
        Next

        Dim INVOICE As New DataSet
        Dim cInvStr As String = "CUST_ID, INVOICE, BADDEBT, VOID, INVDATE, TOTAL, AMT_PAID, OUTSTAND, SUBTOT, PARTS, LABOUR, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, INVSTAT"

        Dim cSQLStr As String = "SELECT " + cInvStr.ToString() + " FROM INVOICE WHERE STATUS = 'DUE '"
        ' The customer filter is added only when the id is not blank. A blank id lists due
        ' invoices for every customer, still ordered by CUST_ID first.
        If cCust.ToString().Trim().Length > 0 Then cSQLStr = cSQLStr.ToString() + " AND CUST_ID = " + PrepareStr(cCust.ToString())
        cSQLStr = cSQLStr.ToString() + " AND VOID = False AND INVSTAT = 'CLOSED' AND BADDEBT = False"

        If ChkInvDate.Checked = True Then
            cSQLStr = cSQLStr.ToString() + " ORDER BY CUST_ID, INVDATE"
        Else
            cSQLStr = cSQLStr.ToString() + " ORDER BY CUST_ID, INVOICE"
        End If

        Try
            Dim dA As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLStr.ToString(), TConn)}
            dA.Fill(INVOICE, "INVOICE")
            dA.Dispose()
        Catch ex As Exception
            ' Unlike the other queries in this form, this one is not retried. On failure an empty
            ' INVOICE table is added, so the report prints headings, the banner and zero totals.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            If Not INVOICE.Tables.Contains("INVOICE") Then INVOICE.Tables.Add("INVOICE")
        End Try

        Table1.Rows(Row).Style.BackColor = Color.FromArgb(225, 225, 225)
        Table1.Cells(Row, 0).SpanCols = 11
        cTemp = ""
        ' The banner row spans all 11 columns. If the customer is not found, cTemp stays empty and
        ' the banner prints blank.
        If TCustomerTable.Find("CUST_ID:" + PrepareStr(cCust.ToString()), "CUSTOMER_CUSTID", False, False) = True Then
            cTemp = GetStrData(TCustomerTable, "Company").ToString().Trim() + "  " + cCust.ToString().Trim()
            ' A phone value is shown only when its trimmed length is over 3 characters, so short
            ' or placeholder values are left out.
            If GetStrData(TCustomerTable, "Phone").ToString().Trim().Length > 3 Then cTemp = cTemp.ToString().Trim() + "  Telephone: " + ReturnPhoneFormat(GetStrData(TCustomerTable, "Phone")).ToString().Trim()
            If GetStrData(TCustomerTable, "CellNo").ToString().Trim().Length > 3 Then cTemp = cTemp.ToString().Trim() + "  Cellular: " + ReturnPhoneFormat(GetStrData(TCustomerTable, "CellNo")).ToString().Trim()
        End If
        Table1.Cells(Row, 0).Text = cTemp.ToString()
        Table1.Rows(Row).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        Row += 1

        For Count As Integer = 0 To INVOICE.Tables("INVOICE").Rows.Count - 1
            ' INVOICE must not be null here, because CLng is applied to it directly; INVDATE is
            ' the only column checked for DBNull.
            Column = CLng(INVOICE.Tables("INVOICE").Rows(Count)("INVOICE"))
            If IsDBNull(INVOICE.Tables("INVOICE").Rows(Count)("INVDATE")) = False Then
                Table1.Cells(Row, 0).Text = Format(INVOICE.Tables("INVOICE").Rows(Count)("INVDATE"), "MMM dd, yyyy")
            End If
            Table1.Cells(Row, 1).Text = CStr(Column)
            Table1.Cells(Row, 2).Text = Format(INVOICE.Tables("INVOICE").Rows(Count)("PARTS"), "$###,###,##0.00")
            Table1.Cells(Row, 3).Text = Format(INVOICE.Tables("INVOICE").Rows(Count)("LABOUR"), "$###,###,##0.00")
            Table1.Cells(Row, 4).Text = Format(INVOICE.Tables("INVOICE").Rows(Count)("SUBTOT"), "$###,###,##0.00")
            Table1.Cells(Row, 5).Text = Format(INVOICE.Tables("INVOICE").Rows(Count)("GST"), "$###,###,##0.00")
            Table1.Cells(Row, 6).Text = Format(INVOICE.Tables("INVOICE").Rows(Count)("PST"), "$###,###,##0.00")

            ' The four OTHERTAX fields are added as late-bound objects into one Double. For
            ' example, 1.50 + 0 + 0.25 + 0 gives 1.75, which fills column 7 and is added to
            ' Totals(6).
            TotTax = INVOICE.Tables("INVOICE").Rows(Count)("OTHERTAX1") + INVOICE.Tables("INVOICE").Rows(Count)("OTHERTAX2") + INVOICE.Tables("INVOICE").Rows(Count)("OTHERTAX3") + INVOICE.Tables("INVOICE").Rows(Count)("OTHERTAX4")

            Table1.Cells(Row, 7).Text = Format(TotTax, "$###,###,##0.00")
            Table1.Cells(Row, 8).Text = Format(INVOICE.Tables("INVOICE").Rows(Count)("TOTAL"), "$###,###,##0.00")
            Table1.Cells(Row, 9).Text = Format(INVOICE.Tables("INVOICE").Rows(Count)("OUTSTAND"), "$###,###,##0.00")

            Table1.Cells(Row, 2).Style.TextAlignHorz = AlignHorzEnum.Right
            Table1.Cells(Row, 3).Style.TextAlignHorz = AlignHorzEnum.Right
            Table1.Cells(Row, 4).Style.TextAlignHorz = AlignHorzEnum.Right
            Table1.Cells(Row, 5).Style.TextAlignHorz = AlignHorzEnum.Right
            Table1.Cells(Row, 6).Style.TextAlignHorz = AlignHorzEnum.Right
            Table1.Cells(Row, 7).Style.TextAlignHorz = AlignHorzEnum.Right
            Table1.Cells(Row, 8).Style.TextAlignHorz = AlignHorzEnum.Right
            Table1.Cells(Row, 9).Style.TextAlignHorz = AlignHorzEnum.Right
            Table1.Cells(Row, 10).Style.TextAlignHorz = AlignHorzEnum.Right
            Table1.Rows(Row).Style.Font = New Font("Times New Roman", 8, FontStyle.Regular)

            Totals(1) = Totals(1) + INVOICE.Tables("INVOICE").Rows(Count)("PARTS")
            Totals(2) = Totals(2) + INVOICE.Tables("INVOICE").Rows(Count)("LABOUR")
            Totals(3) = Totals(3) + INVOICE.Tables("INVOICE").Rows(Count)("SUBTOT")
            Totals(4) = Totals(4) + INVOICE.Tables("INVOICE").Rows(Count)("GST")
            Totals(5) = Totals(5) + INVOICE.Tables("INVOICE").Rows(Count)("PST")
            Totals(6) = Totals(6) + TotTax
            Totals(8) = Totals(8) + INVOICE.Tables("INVOICE").Rows(Count)("TOTAL")
            Totals(9) = Totals(9) + INVOICE.Tables("INVOICE").Rows(Count)("OUTSTAND")
            ' Column 10 shows the running sum of OUTSTAND up to and including this row.
            ' Outstanding values of 100.00 and then 40.50 show $100.00 and then $140.50.
            Table1.Cells(Row, 10).Text = Format(Totals(9), "$###,###,##0.00")

            ' Rounding every total to 2 places after each row stops binary drift from building up;
            ' for example, 0.1 + 0.2 becomes 0.3. Math.Round defaults to round-half-to-even.
            ' Column 10 was written before this rounding, but Format shows 2 decimals anyway.
            For ChkCount As Long = 1 To 9
                Totals(ChkCount) = Math.Round(Totals(ChkCount), 2)
            Next
            Row += 1
        Next

        'DO THE TOTALS 
        Table1.Cells(Row, 0).SpanCols = 10
        Row += 1

        ' The label spans the date and invoice columns, so the money totals line up under columns
        ' 2–9.
        Table1.Cells(Row, 0).SpanCols = 2
        Table1.Cells(Row, 0).Text = " CUSTOMER TOTALS:"
        Table1.Cells(Row, 2).Text = Format(Totals(1), "$###,###,##0.00")
        Table1.Cells(Row, 3).Text = Format(Totals(2), "$###,###,##0.00")
        Table1.Cells(Row, 4).Text = Format(Totals(3), "$###,###,##0.00")
        Table1.Cells(Row, 5).Text = Format(Totals(4), "$###,###,##0.00")
        Table1.Cells(Row, 6).Text = Format(Totals(5), "$###,###,##0.00")
        Table1.Cells(Row, 7).Text = Format(Totals(6), "$###,###,##0.00")
        Table1.Cells(Row, 8).Text = Format(Totals(8), "$###,###,##0.00")
        Table1.Cells(Row, 9).Text = Format(Totals(9), "$###,###,##0.00")

        Table1.Cells(Row, 2).Style.TextAlignHorz = AlignHorzEnum.Right
        Table1.Cells(Row, 3).Style.TextAlignHorz = AlignHorzEnum.Right
        Table1.Cells(Row, 4).Style.TextAlignHorz = AlignHorzEnum.Right
        Table1.Cells(Row, 5).Style.TextAlignHorz = AlignHorzEnum.Right
        Table1.Cells(Row, 6).Style.TextAlignHorz = AlignHorzEnum.Right
        Table1.Cells(Row, 7).Style.TextAlignHorz = AlignHorzEnum.Right
        Table1.Cells(Row, 8).Style.TextAlignHorz = AlignHorzEnum.Right
        Table1.Cells(Row, 9).Style.TextAlignHorz = AlignHorzEnum.Right
        Table1.Rows(Row).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)

        Table1.CellStyle.FontSize = 8
        Table1.CellStyle.Padding.All = "1mm"

        Table1.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        Table1.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        Table1.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        Table1.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)

        ' Pdoc.Body keeps growing across calls until Clear is called, which is why every caller
        ' clears Pdoc after using the generated document.
        Pdoc.Body.Children.Add(Table1)
        INVOICE.Dispose()
    End Sub

    ''' <summary>
    ''' Asks for confirmation first. It then builds and exports the report as OUTSTAND.PDF in the
    ''' user data path, looks up the customer's three e-mail addresses, and opens the EMail dialog
    ''' with the file name, message and subject.
    ''' </summary>
    Private Sub BtnEMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEMail.Click
        If MsgBox("E-Mail Customer Outstanding List in PDF format?", MsgBoxStyle.YesNo, "E-Mail Customer Outstanding List") = MsgBoxResult.Yes Then
            BtnSet(False)
            Cursor.Current = Cursors.WaitCursor
            Dim oFS As New FrmStatus()
            oFS.Show("Creating PDF File.... Please wait.....")
            PrintCInvList()
            Pdoc.Generate()
            ' The export uses the same ReturnUserDataPath prefix as the logo, and the EMail dialog
            ' below receives only the bare file name OUTSTAND.PDF.
            Pdoc.Export(ReturnUserDataPath().ToString() + "OUTSTAND.PDF", True)
            Pdoc.Clear()
            Cursor.Current = Cursors.WaitCursor
            oFS.Dispose()

            Dim cEmail As String = ""
            Dim cEMail2 As String = ""
            Dim cEMail3 As String = ""
            ' The id is reformatted to width 20 the same way as for the invoice query, so the
            ' CUSTOMER lookup matches it.
            cCust = FillInSpace(cCust.ToString(), 20)
            Dim cSQLStr As String = "SELECT CUST_ID, EMAIL, EMAIL2, EMAIL3 FROM CUSTOMER WHERE"
            cSQLStr = cSQLStr.ToString() + " CUST_ID = " + PrepareStr(cCust.ToString())

            Dim bFound As Boolean = True
            Dim CUST As New DataSet
            ' The loop ends after a successful Fill or when the user cancels. Every failure shows
            ' the error and offers to try the same query again.
            While bFound = True
                Try
                    Dim dA As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLStr.ToString(), TConn)}
                    dA.Fill(CUST, "CUSTOMER")
                    bFound = False
                    dA.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        If Not CUST.Tables.Contains("CUSTOMER") Then CUST.Tables.Add("CUSTOMER")
                        bFound = False
                    End If
                End Try
            End While


            ' Each row overwrites all three addresses, so the last matching row wins. With no row,
            ' or after Cancel, all three stay empty strings and the dialog opens with no
            ' recipients. Addresses are trimmed and lowercased.
            For Count As Integer = 0 To CUST.Tables("CUSTOMER").Rows.Count - 1
                cEmail = CUST.Tables("CUSTOMER").Rows(Count)("EMAIL").ToString().Trim().ToLower()
                cEMail2 = CUST.Tables("CUSTOMER").Rows(Count)("EMAIL2").ToString().Trim().ToLower()
                cEMail3 = CUST.Tables("CUSTOMER").Rows(Count)("EMAIL3").ToString().Trim().ToLower()
            Next
            CUST.Dispose()

            Dim cMessage As String = "Customer Outstanding List Attached in PDF format"
            Dim cSubject As String = "Re: Customer Outstanding List"
            Dim oEmail1 As EMail = New EMail(cEmail.ToString(), cEMail2.ToString(), cEMail3.ToString(), cMessage.ToString(), "OUTSTAND.PDF", cSubject.ToString())
            oEmail1.ShowDialog(Me)
            oEmail1.Dispose()
            Me.Refresh()
            Cursor.Current = Cursors.Default
            BtnSet(True)
            GC.Collect()
        End If
    End Sub

End Class
