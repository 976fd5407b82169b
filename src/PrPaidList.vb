' A Windows form that builds a landscape print document listing the PAID invoices for one customer
' within an invoice-date range, optionally limited to one unit number. The constructor stores the
' customer code, and Load shows it with its company name and sets the dates to the last 30 days.
' Preview and Print each take the same path: validate the inputs, disable the controls, call
' PrintPaidInvoiceList to fill Pdoc's page header and body table from an INVOICE query, generate,
' hand Pdoc to PreviewNew, then clear Pdoc. Before each name lookup and before the query, the
' customer code is passed through SysFunc.FillInSpace with width 20.
Imports System.ComponentModel
Imports VistaDB.Provider
Imports C1.C1Preview

Public Class PrPaidList
    ''' <summary>
    ''' Customer code passed to the constructor, trimmed and upper-cased; Load replaces it with the
    ''' FillInSpace result used for the name lookup.
    ''' </summary>
    Dim cCustomer As String

    ''' <summary>
    ''' cCust must not be Nothing, since ToString is called on it before anything else.
    ''' </summary>
    Public Sub New(ByVal cCust As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cCustomer = cCust.ToString.Trim.ToUpper()
    End Sub

    ''' <summary>
    ''' Opens the customer browse dialog, seeded with the current text, and copies its result back
    ''' only when it returns OK.
    ''' </summary>
    Private Sub LookCustomer()
        ' The browse dialog passes its selection back through SysVar.iStrData, so the shared value
        ' is reset before the dialog opens.
        SysVar.iStrData = " "
        Dim CustomerBrowse As New LookCust(Me.TxtCust_Code.Text.ToString(), "CUSTID")
        If CustomerBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.TxtCust_Code.Text = SysVar.iStrData.ToString()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        CustomerBrowse.Dispose()
    End Sub

    ''' <summary>
    ''' Pdoc is owned by this form and is released when the form closes.
    ''' </summary>
    Private Sub PrPaidList_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrPaidList_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' Enter acts like Tab, moving focus to the next control; SuppressKeyPress keeps the Enter
        ' key from reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrPaidList_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Paid Invoice List by Customer by Invoice Date")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Paid Invoice List by Customer by Invoice Date directly to Printer")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview Paid Invoice List by Invoice Paid")
        ToolTip.SetToolTip(C1DFromDate, "Enter From Invoice Date to Select Paid Invoices from")
        ToolTip.SetToolTip(C1DToDate, "Enter TO Invoice Date to Select Paid Invoices to")
        ToolTip.SetToolTip(Me.TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer list")
        ToolTip.SetToolTip(Me.TxtUnitNo, "Enter Customer Unit Number to print Paid List for")

        TxtCust_Code.CharacterCasing = CharacterCasing.Upper
        TxtUnitNo.CharacterCasing = CharacterCasing.Upper

        ' The text box shows the plain code, while the FillInSpace width-20 form is the one used
        ' as the CUST_ID key for the COMPANY lookup.
        Me.TxtCust_Code.Text = cCustomer.ToString().Trim()
        cCustomer = SysFunc.FillInSpace(cCustomer.ToString(), 20)
        Me.LblCustName.Text = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", cCustomer.ToString(), "COMPANY", "").ToString().Trim()

        ' The date range defaults to the 30 days ending today, with both ends inclusive in the
        ' query.
        Me.C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now().Date)
        Me.C1DToDate.Value = Now().Date()
        Me.TxtUnitNo.Text = ""

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks run in order, and each later check runs only while the result is still True, so at
    ''' most one message is shown. The order is: To date present, From date present, From not after
    ''' To (time of day ignored, equal dates allowed), then customer code not blank. The unit number
    ''' is optional.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        ValidateRepDataInput = True

        If Me.C1DToDate.ValueIsDbNull() Then               ' Error No To Date entered
            MsgBox("Error in To Invoice Paid!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            ValidateRepDataInput = False
        End If

        If ValidateRepDataInput Then
            If Me.C1DFromDate.ValueIsDbNull() Then          ' Error No From Date entered
                MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
                ValidateRepDataInput = False
            End If
        End If

        If ValidateRepDataInput Then
            Dim pvD1 As Date = CDate(Me.C1DFromDate.Value)
            Dim pvD2 As Date = CDate(Me.C1DToDate.Value)
            If Date.Compare(pvD1.Date, pvD2.Date) > 0 Then    ' Input From Date is > than To Date Input
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                ValidateRepDataInput = False
            End If
        End If

        If ValidateRepDataInput Then
            If Me.TxtCust_Code.Text.ToString().Trim().Length = 0 Then
                MsgBox("Customer Code Required!", MsgBoxStyle.OkOnly, "Customer Code Validation")
                ValidateRepDataInput = False
            End If
        End If

    End Function

    ''' <summary>
    ''' Enables or disables every button and input together, so no second report can start and no
    ''' input can change while Pdoc is being built.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        Me.BtnPreview.Enabled = lSet
        Me.BtnExit.Enabled = lSet
        Me.BtnPrint.Enabled = lSet
        Me.C1DFromDate.Enabled = lSet
        Me.C1DToDate.Enabled = lSet
        Me.TxtCust_Code.Enabled = lSet
        Me.TxtUnitNo.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Pdoc must be filled and then generated before PreviewNew receives it.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(lSet:=False)

            PrintPaidInvoiceList()
            Pdoc.Generate()

            Dim PrevDlg As New PreviewNew(Pdoc, "Print Paid Invoice List by Customer", False)
            PrevDlg.ShowDialog(Me)
            PrevDlg.Dispose()
            ' PrintPaidInvoiceList appends its table to Pdoc.Body, so without Clear the next run
            ' would add a second table after the first.
            Pdoc.Clear()
            GC.Collect()
            BtnSet(lSet:=True)
            Cursor.Current = Cursors.Default

        End If
    End Sub

    ''' <summary>
    ''' Same steps as BtnPreview_Click, except that PreviewNew gets True as its last argument, is
    ''' opened with Show instead of ShowDialog, and focus returns to this form afterwards.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() Then
            BtnSet(lSet:=False)
            Cursor.Current = Cursors.WaitCursor

            PrintPaidInvoiceList()
            Pdoc.Generate()

            Dim PrevDlg As New PreviewNew(Pdoc, "Print Paid Invoice List by Customer", True)
            PrevDlg.Show(Me)
            PrevDlg.Dispose()
            Pdoc.Clear()
            GC.Collect()
            Me.Focus()

            Cursor.Current = Cursors.Default
            BtnSet(lSet:=True)

        End If
    End Sub

    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    ''' <summary>
    ''' A blank code passes here with the name label cleared, so the required-code rule is left to
    ''' ValidateRepDataInput.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TxtCust_Code.Validating
        Dim lcCust As String = Me.TxtCust_Code.Text.ToString().ToUpper().Trim()
        Me.LblCustName.ResetText()

        If lcCust.ToString().Trim().Length > 0 Then
            lcCust = SysFunc.FillInSpace(lcCust.ToString(), 20)
            ' The code is looked up in the FillInSpace width-20 form, the same key form used by
            ' Load and by the report query.
            Dim cCustName As String = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", lcCust.ToString(), "COMPANY", "").ToString().Trim()

            If cCustName.ToString().Trim().Length > 0 Then
                Me.LblCustName.Text = cCustName.ToString().Trim()
            Else
                ' For an unknown code the box is cleared and e.Cancel keeps focus in it; because
                ' the box is now empty, the next Validating pass succeeds.
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                Me.TxtCust_Code.Clear()
                e.Cancel = True
                Return
            End If

        End If
    End Sub

    ''' <summary>
    ''' Builds the whole report into Pdoc. rTable becomes the page header, with the client name,
    ''' date, title, page count, date range and customer. dTable holds a column-header row, one row
    ''' per PAID invoice and a closing totals row. Only dTable is added to the body.
    ''' </summary>
    Private Sub PrintPaidInvoiceList()

        Dim cCust, cUnit As String
        Dim nRow As Integer
        ' Only indices 1 to 8 are used, in order for Parts, Labour, Service Call, GST, PST, other
        ' tax, Supplies and Total, which fill columns 3 to 10.
        Dim aTots(8) As Double

        cCust = Me.TxtCust_Code.Text.ToString().Trim()
        cUnit = Me.TxtUnitNo.Text.ToString().Trim().ToUpper()

        ' Codes of 20 or more characters are used unchanged; shorter ones go through FillInSpace
        ' with width 20 to match the key form used in Load and Validating.
        If cCust.ToString().Length > 0 Then
            If cCust.ToString().Length < 20 Then
                cCust = SysFunc.FillInSpace(cCust.ToString(), 20)
            End If
        End If

        ' The unit number follows the same rule with width 15, and is skipped entirely when blank.
        If cUnit.ToString().Length > 0 Then
            If cUnit.ToString().Length < 15 Then
                cUnit = SysFunc.FillInSpace(cUnit.ToString(), 15)
            End If
        End If


        Dim rTable As New RenderTable(Pdoc)
        Dim dTable As New RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        '  Start Page Header definition
        Pdoc.PageLayout.PageHeader = rTable
        ' The three header columns size themselves automatically and are aligned left, center and
        ' right, so date, title and page number sit across the top.
        rTable.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rTable.Cols(1).SizingMode = TableSizingModeEnum.Auto
        rTable.Cols(2).SizingMode = TableSizingModeEnum.Auto

        rTable.Style.Spacing.Bottom = "2mm"


        rTable.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        rTable.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rTable.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        rTable.Cells(0, 0).SpanCols = 3
        rTable.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rTable.Cells(0, 0).Text = SysVar.iClientName.ToString().Trim()
        rTable.Cells(0, 0).Style.FontSize = 12
        rTable.Cells(0, 0).Style.FontBold = True
        rTable.Cells(0, 0).Style.FontUnderline = True

        rTable.Cells(1, 0).Text = "Date: " + Format(Now().Date, "MMM dd, yyyy")
        rTable.Cells(1, 0).Style.FontSize = 10
        rTable.Cells(1, 0).Style.FontBold = True

        rTable.Cells(1, 1).Text = "PAID INVOICE LIST BY CUSTOMER"
        rTable.Cells(1, 1).Style.FontSize = 10
        rTable.Cells(1, 1).Style.FontBold = True

        ' [PageNo] and [PageCount] are C1 document tags that are filled in when the document is
        ' generated.
        rTable.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rTable.Cells(1, 2).Style.FontSize = 10
        rTable.Cells(1, 2).Style.FontBold = True

        rTable.Cells(2, 0).SpanCols = 3
        rTable.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rTable.Cells(2, 0).Text = "From Invoice Date: " + Format(Me.C1DFromDate.Value, "MMM dd, yyyy") + " TO: " + Format(Me.C1DToDate.Value, "MMM dd, yyyy")
        rTable.Cells(2, 0).Style.FontSize = 10
        rTable.Cells(2, 0).Style.FontBold = True

        rTable.Cells(3, 0).SpanCols = 3
        rTable.Cells(3, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rTable.Cells(3, 0).Text = "Customer:: " + Me.TxtCust_Code.Text.ToString().Trim() + "  " + Me.LblCustName.Text.ToString().Trim()
        rTable.Cells(3, 0).Style.FontSize = 10
        rTable.Cells(3, 0).Style.FontBold = True

        ' Makes row 0, the column captions, repeat at the top of every page the detail table runs
        ' onto.
        dTable.RowGroups(0, 1).PageHeader = True


        dTable.Cells(0, 0).Text = "INVOICE DATE"
        dTable.Cells(0, 1).Text = "INVOICE"
        dTable.Cells(0, 2).Text = "UNIT #"
        dTable.Cells(0, 3).Text = "PARTS"
        ' The caption spelling depends on SysFunc.RetIsItUS.
        dTable.Cells(0, 4).Text = IIf(SysFunc.RetIsItUS(), "LABOR", "LABOUR")
        dTable.Cells(0, 5).Text = "SERVICE CALL"
        ' The GST caption comes from SysFunc.GetTaxText for the To date. It parses C1DToDate.Text,
        ' not Value, so the control's text must be a readable date.
        dTable.Cells(0, 6).Text = SysFunc.GetTaxText("GST", CDate(C1DToDate.Text).Date).ToString().Trim()
        dTable.Cells(0, 7).Text = SysVar.iPstText.ToString().Trim()
        dTable.Cells(0, 8).Text = "OTHER TAX (TOTAL)"
        dTable.Cells(0, 9).Text = "SUPPLIES"
        dTable.Cells(0, 10).Text = "TOTAL"


        dTable.Cols(0).Width = 0.9
        dTable.Cols(1).Width = 0.7
        dTable.Cols(2).Width = 0.8
        dTable.Cols(3).Width = 0.8
        dTable.Cols(4).Width = 0.8
        dTable.Cols(5).Width = 0.8
        dTable.Cols(6).Width = 0.8
        dTable.Cols(7).Width = 0.8
        dTable.Cols(8).Width = 0.8
        dTable.Cols(9).Width = 0.9
        dTable.Cols(10).Width = 1
        dTable.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        dTable.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        dTable.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        dTable.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        dTable.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        dTable.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        dTable.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        dTable.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        dTable.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right
        dTable.Cols(8).Style.TextAlignHorz = AlignHorzEnum.Right
        dTable.Cols(9).Style.TextAlignHorz = AlignHorzEnum.Right
        dTable.Cols(10).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Data rows start at 1 because row 0 holds the captions.
        nRow = 1


        Dim dDateFrom As Date = CDate(Me.C1DFromDate.Value)
        Dim dDateTo As Date = CDate(Me.C1DToDate.Value)
        Dim nTax As Double


        For nI As Integer = 1 To 8
            aTots(nI) = 0.0
        Next

        Me.LblMsg.Visible = True
        Me.LblMsg.Text = "Processing Paid Invoice List..."
        Me.LblMsg.Refresh()

        Dim ds As New DataSet
        Dim cFields As String = "CUST_ID, INVOICE, INVDATE, UNITNO, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, LEVY, SUPPLIES, TOTAL, PARTS, LABOUR, SERVICECALL, AMT_PAID, STATUS"
        Dim cSelect1 As String = "SELECT " + cFields.ToString() + " FROM INVOICE WHERE"
        ' The date range is written into the SQL text through two different SysFunc helpers for
        ' the From and To ends. Customer and unit are added below as parameters.
        cSelect1 = cSelect1 + " (INVDATE >= '" + SysFunc.RetDBFromDateFormatTime(dDateFrom.Date) + "' AND INVDATE <= '" + SysFunc.RetDBDateFormatTime(dDateTo.Date) + "')"

        ' ValidateRepDataInput requires a customer code before this method runs, so the CUST_ID
        ' condition is always present when called from the buttons.
        If cCust.ToString().Trim().Length > 0 Then
            cSelect1 = cSelect1 + " AND CUST_ID = @CUST_ID"
        End If

        If cUnit.ToString().Trim().Length > 0 Then
            cSelect1 = cSelect1 + " AND UNITNO = @UNITNO"
        End If

        ' Only invoices whose STATUS is PAID are listed, oldest invoice date first.
        cSelect1 = cSelect1 + " AND STATUS = 'PAID' ORDER BY INVDATE"

        Try
            Dim selectCMD1 As New VistaDBCommand(cSelect1.ToString(), SysVar.TConn)
            If cCust.ToString().Trim().Length > 0 Then
                selectCMD1.Parameters.AddWithValue("@CUST_ID", cCust.ToString())
            End If
            If cUnit.ToString().Trim().Length > 0 Then
                selectCMD1.Parameters.AddWithValue("@UNITNO", cUnit.ToString())
            End If
            Dim selectadapter1 As New VistaDBDataAdapter
            selectadapter1.SelectCommand = selectCMD1
            selectadapter1.Fill(ds, "INVOICE")
            selectadapter1.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            ' If the query fails, an empty INVOICE table is added so the loop below runs zero
            ' times and the report still prints its header and a totals row of zeros.
            If Not ds.Tables.Contains("INVOICE") Then ds.Tables.Add("INVOICE")
        End Try

        For i As Integer = 0 To ds.Tables("INVOICE").Rows.Count - 1
            Me.LblMsg.Text = "Processing Invoice: " & ds.Tables("INVOICE").Rows.Item(i)("INVOICE")
            Me.LblMsg.Refresh()

            ' A row with no invoice date leaves the date cell blank; the other fields are written
            ' as they are.
            If Not (IsDBNull(ds.Tables("INVOICE").Rows.Item(i)("INVDATE"))) Then
                dTable.Cells(nRow, 0).Text = Format(ds.Tables("INVOICE").Rows.Item(i)("INVDATE"), "MMM dd, yyyy")
            End If
            dTable.Cells(nRow, 1).Text = ds.Tables("INVOICE").Rows.Item(i)("INVOICE")
            dTable.Cells(nRow, 2).Text = ds.Tables("INVOICE").Rows.Item(i)("UNITNO").ToString().Trim()
            ' Amounts use the pattern "$###,###,##0.00", so 1234.5 prints as $1,234.50 and 0
            ' prints as $0.00.
            dTable.Cells(nRow, 3).Text = Format(ds.Tables("INVOICE").Rows.Item(i)("PARTS"), "$###,###,##0.00")
            dTable.Cells(nRow, 4).Text = Format(ds.Tables("INVOICE").Rows.Item(i)("LABOUR"), "$###,###,##0.00")
            dTable.Cells(nRow, 5).Text = Format(ds.Tables("INVOICE").Rows.Item(i)("SERVICECALL"), "$###,###,##0.00")
            dTable.Cells(nRow, 6).Text = Format(ds.Tables("INVOICE").Rows.Item(i)("GST"), "$###,###,##0.00")
            dTable.Cells(nRow, 7).Text = Format(ds.Tables("INVOICE").Rows.Item(i)("PST"), "$###,###,##0.00")

            ' The other-tax column is OTHERTAX1 to OTHERTAX4 plus LEVY, for example 1.00 + 0 + 0 +
            ' 0 + 0.50 = 1.50.
            nTax = ds.Tables("INVOICE").Rows.Item(i)("OTHERTAX1") + ds.Tables("INVOICE").Rows.Item(i)("OTHERTAX2") + ds.Tables("INVOICE").Rows.Item(i)("OTHERTAX3") + ds.Tables("INVOICE").Rows.Item(i)("OTHERTAX4")
            nTax = nTax + ds.Tables("INVOICE").Rows.Item(i)("LEVY")

            dTable.Cells(nRow, 8).Text = Format(nTax, "$###,###,##0.00")
            dTable.Cells(nRow, 9).Text = Format(ds.Tables("INVOICE").Rows.Item(i)("SUPPLIES"), "$###,###,##0.00")
            dTable.Cells(nRow, 10).Text = Format(ds.Tables("INVOICE").Rows.Item(i)("TOTAL"), "$###,###,##0.00")
            dTable.Rows(nRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Regular)

            ' Running totals add up the raw column values, not the formatted text, and the same
            ' nTax shown in column 8 goes into aTots(6).
            aTots(1) += ds.Tables("INVOICE").Rows.Item(i)("PARTS")
            aTots(2) += ds.Tables("INVOICE").Rows.Item(i)("LABOUR")
            aTots(3) += ds.Tables("INVOICE").Rows.Item(i)("SERVICECALL")
            aTots(4) += ds.Tables("INVOICE").Rows.Item(i)("GST")
            aTots(5) += ds.Tables("INVOICE").Rows.Item(i)("PST")
            aTots(6) += nTax
            aTots(7) += ds.Tables("INVOICE").Rows.Item(i)("SUPPLIES")
            aTots(8) += ds.Tables("INVOICE").Rows.Item(i)("TOTAL")
            dTable.Rows(nRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Regular)

            nRow += 1

        Next

        ' After the loop nRow is one past the last data row; with no invoices it is row 1, so the
        ' totals row follows the captions directly. Its label spans the date, invoice and unit
        ' columns.
        dTable.Cells(nRow, 0).SpanCols = 3
        dTable.Rows(nRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        dTable.Cells(nRow, 0).Text = " CUSTOMER TOTALS:"
        dTable.Cells(nRow, 3).Text = Format(aTots(1), "$###,###,##0.00")
        dTable.Cells(nRow, 4).Text = Format(aTots(2), "$###,###,##0.00")
        dTable.Cells(nRow, 5).Text = Format(aTots(3), "$###,###,##0.00")
        dTable.Cells(nRow, 6).Text = Format(aTots(4), "$###,###,##0.00")
        dTable.Cells(nRow, 7).Text = Format(aTots(5), "$###,###,##0.00")
        dTable.Cells(nRow, 8).Text = Format(aTots(6), "$###,###,##0.00")
        dTable.Cells(nRow, 9).Text = Format(aTots(7), "$###,###,##0.00")
        dTable.Cells(nRow, 10).Text = Format(aTots(8), "$###,###,##0.00")

        ' These table-wide styles are set after the cells are filled and apply to every cell,
        ' including the caption and totals rows.
        dTable.CellStyle.FontSize = 8
        dTable.CellStyle.Padding.All = "1mm"


        dTable.Style.Borders.All = New LineDef("1pt", Color.Black)
        dTable.Style.GridLines.All = New LineDef("1pt", Color.Black)
        dTable.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        dTable.Style.GridLines.Vert = New LineDef("1pt", Color.Black)

        ' The detail table is the only body content; rTable was attached earlier as the page
        ' header.
        Pdoc.Body.Children.Add(dTable)
        ds.Dispose()

        ' The progress label was shown while rows were processed and is hidden once the document
        ' content is complete.
        Me.LblMsg.Visible = False
        GC.Collect()
    End Sub


End Class
