' Builds and shows a printable list of customers who have closed, unvoided invoices flagged as bad
' debt, with each customer's outstanding balance. Both the Preview and Print buttons disable the
' buttons, call PrintBD to fill the shared Pdoc document, generate it, hand it to PreviewNew, and
' then clear Pdoc. PrintBD reads all customers in the chosen sort order and runs one invoice query
' per customer. It adds a row for each customer whose rounded balance is not zero, then adds a
' grand total row. The three checkboxes act as a single sort choice, and at most one of them stays
' checked.
Imports System.Math
Imports System.Data.SqlClient
Imports C1.C1Preview
Imports C1.C1Preview.Style

Public Class PrBadDebt

    ''' <summary>
    ''' Pdoc is shared by every report run, so it is released only when the form itself closes.
    ''' </summary>
    Private Sub PrBadDebt_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrBadDebt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus like Tab, and suppressing the key press stops the focused control from
        ' also acting on Enter.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrBadDebt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Bad Debt List by Customer")
        ToolTip.SetToolTip(BtnPrint, "Print Bad Debt List by Customer directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Bad Debt List by Customer")
        ToolTip.SetToolTip(ChkCustId, "Check - To Sort Report by Customer Code")
        ToolTip.SetToolTip(ChkName, "Check - To Sort Report by Customer Name")
        ToolTip.SetToolTip(ChkPhone, "Check - To Sort Report by Customer Telephone Number")
        Cursor.Current = Cursors.Default
    End Sub


    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        Cursor.Current = Cursors.WaitCursor
        ' The buttons stay disabled while the report is built, so a second click cannot start
        ' another build on the same Pdoc.
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        PrintBD()
        Pdoc.Generate()
        Dim PreView As New PreviewNew(Pdoc, "Bad Debt List by Customer", False)
        PreView.ShowDialog(Me)
        PreView.Dispose()
        ' PrintBD adds a new table to Pdoc.Body on every run, so clearing here keeps the next
        ' preview or print from repeating the earlier tables.
        Pdoc.Clear()
        GC.Collect()
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Cursor.Current = Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        Cursor.Current = Cursors.WaitCursor
        PrintBD()
        Pdoc.Generate()
        ' This passes True where the preview passes False, and it opens the window with Show
        ' instead of ShowDialog.
        Dim PreView As New PreviewNew(Pdoc, "Bad Debt List by Customer", True)
        PreView.Show(Me)
        PreView.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Cursor.Current = Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
    End Sub

    Private Sub ChkCustId_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkCustId.CheckedChanged
        ' Unchecking the other boxes fires their handlers, but those do nothing because their box
        ' is now unchecked, so the changes do not cascade. Unchecking the current box leaves no
        ' sort chosen.
        If ChkCustId.Checked Then
            ChkName.Checked = False
            ChkPhone.Checked = False
        End If
    End Sub

    Private Sub ChkName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkName.CheckedChanged
        If ChkName.Checked Then
            ChkCustId.Checked = False
            ChkPhone.Checked = False
        End If
    End Sub

    Private Sub ChkPhone_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkPhone.CheckedChanged
        If ChkPhone.Checked Then
            ChkCustId.Checked = False
            ChkName.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Fills Pdoc with a page header table and one body table, reading from the database through
    ''' TConn. It expects Pdoc to be empty, which the callers ensure by calling Clear after each
    ''' run.
    ''' </summary>
    Private Sub PrintBD()

        Dim DtSet As DataSet, DtSetI As DataSet, strSQLus As String, strSQLit As String, i As Integer, strCustId As String
        Dim DblAmt As Double, DblTAmt As Double, IntRow As Integer, LngCtr As Long
        ' theProof becomes the header repeated on every page, and theSummary holds the customer
        ' rows.
        Dim theProof As New RenderTable(Pdoc)
        Dim theSummary As New RenderTable(Pdoc)

        'PAGE SETUP
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        'PREPARE THE HEADER OF THE REPORT
        Pdoc.PageLayout.PageHeader = theProof
        theProof.Cols(0).SizingMode = TableSizingModeEnum.Stretch
        theProof.Cols(1).SizingMode = TableSizingModeEnum.Stretch
        theProof.Cols(2).SizingMode = TableSizingModeEnum.Stretch
        theProof.Style.Spacing.Bottom = "2mm"
        theProof.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        theProof.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        theProof.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        ' The header's row 0 spans all three columns for the client name. Row 1 has the date on
        ' the left, the title in the centre and the page counter on the right.
        theProof.Cells(0, 0).SpanCols = 3
        theProof.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        theProof.Cells(0, 0).Text = iClientName.ToString.Trim
        theProof.Cells(0, 0).Style.FontSize = 12
        theProof.Cells(0, 0).Style.FontBold = True
        theProof.Cells(0, 0).Style.FontUnderline = True
        theProof.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        theProof.Cells(1, 0).Style.FontSize = 10
        theProof.Cells(1, 0).Style.FontBold = True
        theProof.Cells(1, 1).Text = "BAD DEBT LIST BY CUSTOMER"
        theProof.Cells(1, 1).Style.FontSize = 10
        theProof.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that Pdoc fills in when it generates the pages.
        theProof.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        theProof.Cells(1, 2).Style.FontSize = 10
        theProof.Cells(1, 2).Style.FontBold = True

        'REPORT BODY
        'PROOF LIST DETAIL BODY

        theSummary.RowGroups(0, 1).PageHeader = True

        theSummary.Cells(0, 0).Text = "Customer Code"
        theSummary.Cells(0, 1).Text = "Customer Name"
        theSummary.Cells(0, 2).Text = "Telephone #"
        theSummary.Cells(0, 3).Text = "Cellular #"
        theSummary.Cells(0, 4).Text = "Contact"
        theSummary.Cells(0, 5).Text = "Balance"

        theSummary.Cols(0).Width = 1.4
        theSummary.Cols(1).Width = 2.3
        theSummary.Cols(2).Width = 1.0
        theSummary.Cols(3).Width = 1.0
        theSummary.Cols(4).Width = 1.5
        theSummary.Cols(5).Width = 1.1

        theSummary.Rows(0).Style.Font = New Font("Times New Roman", 9, FontStyle.Bold)
        theSummary.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        theSummary.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        theSummary.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        ' Data rows start at 1 because row 0 holds the titles. LngCtr counts the customers listed
        ' and DblTAmt is the running grand total.
        IntRow = 1
        LngCtr = 0
        DblTAmt = 0
        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..."
        LblMsg.Refresh()

        DtSet = New DataSet
        ' These are the columns selected by each per-customer invoice query built in the loop
        ' below.
        strSQLus = "CUST_ID, STATUS, BADDEBT, INVSTAT, VOID, OUTSTAND"
        strSQLit = "SELECT CUST_ID, COMPANY, PHONE, CELLNO, CONTACT FROM CUSTOMER"

        ' At most one box can be checked, so at most one ORDER BY clause is appended. If none is
        ' checked, no ORDER BY is added and the database chooses the order.
        If ChkCustId.Checked Then
            strSQLit = strSQLit.ToString & " ORDER BY CUST_ID"
        End If
        If ChkName.Checked Then
            strSQLit = strSQLit.ToString & " ORDER BY COMPANY"
        End If
        If ChkPhone.Checked Then
            strSQLit = strSQLit.ToString & " ORDER BY PHONE"
        End If

        Try
            Dim DACustomer As New VistaDB.Provider.VistaDBDataAdapter() With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(strSQLit.ToString, TConn)}
            DACustomer.Fill(DtSet, "CUSTOMER")
            DACustomer.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Customer Database Connection - SQL Error")
            ' If the query fails, an empty CUSTOMER table lets the loop run zero times. The report
            ' then prints only the headings and a zero total.
            If Not DtSet.Tables.Contains("CUSTOMER") Then DtSet.Tables.Add("CUSTOMER")
        End Try

        For j = 0 To DtSet.Tables("CUSTOMER").Rows.Count - 1

            DblAmt = 0
            strCustId = DtSet.Tables("CUSTOMER").Rows(j).Item("CUST_ID").ToString.Trim
            ' The query parameter uses the ID after FillInSpace with width 20, while the printed
            ' code cell uses the trimmed value from the row.
            strCustId = FillInSpace(strCustId.ToString, 20)

            strSQLit = "SELECT " & strSQLus.ToString
            strSQLit = strSQLit.ToString & " FROM INVOICE"
            strSQLit = strSQLit.ToString & " WHERE CUST_ID = @CUST_ID"
            ' 'DUE ' includes a trailing space, and all of these conditions must match for an
            ' invoice to be counted.
            strSQLit = strSQLit.ToString & " AND STATUS = 'DUE '"
            strSQLit = strSQLit.ToString & " AND VOID = False"
            strSQLit = strSQLit.ToString & " AND INVSTAT = 'CLOSED'"
            strSQLit = strSQLit.ToString & " AND BADDEBT = True"
            DtSetI = New DataSet
            Try
                Dim DAInvoice As New VistaDB.Provider.VistaDBDataAdapter() With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(strSQLit.ToString, TConn)}
                DAInvoice.SelectCommand.Parameters.AddWithValue("@CUST_ID", strCustId.ToString)
                DAInvoice.Fill(DtSetI, "INVOICE")
                DAInvoice.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
                ' An empty INVOICE table leaves DblAmt at 0, so a customer whose query fails is
                ' silently left out of the list.
                If Not DtSetI.Tables.Contains("INVOICE") Then DtSetI.Tables.Add("INVOICE")
            End Try
            For i = 0 To DtSetI.Tables("INVOICE").Rows.Count - 1
                DblAmt += DtSetI.Tables("INVOICE").Rows(i).Item("OUTSTAND")
            Next
            DtSetI.Dispose()
            ' The balance is rounded to cents before the zero test. For example, invoices of
            ' 120.50 and 79.25 give 199.75 and a row is printed, while 50.00 and -50.00 give 0 and
            ' the customer is skipped. A negative balance is still listed.
            DblAmt = Round(DblAmt, 2)
            If Not DblAmt = 0 Then
                LngCtr += 1
                LblMsg.Text = "Processing Customer: " & strCustId.ToString.Trim
                LblMsg.Refresh()
                ' Cells are addressed by IntRow, which only advances for listed customers, so
                ' skipped customers leave no gaps in the table.
                theSummary.Cells(IntRow, 0).Text = DtSet.Tables("CUSTOMER").Rows(j).Item("CUST_ID").ToString.Trim
                theSummary.Cells(IntRow, 1).Text = DtSet.Tables("CUSTOMER").Rows(j).Item("COMPANY").ToString.Trim
                theSummary.Cells(IntRow, 2).Text = ReturnPhoneFormat(DtSet.Tables("CUSTOMER").Rows(j).Item("PHONE").ToString)
                theSummary.Cells(IntRow, 3).Text = ReturnPhoneFormat(DtSet.Tables("CUSTOMER").Rows(j).Item("CELLNO").ToString)
                theSummary.Cells(IntRow, 4).Text = DtSet.Tables("CUSTOMER").Rows(j).Item("CONTACT").ToString.Trim
                theSummary.Cells(IntRow, 5).Text = Format(DblAmt, "$###,###,##0.00")
                theSummary.Cells(IntRow, 5).Style.TextAlignHorz = AlignHorzEnum.Right

                theSummary.Rows(IntRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)

                DblTAmt += DblAmt
                ' The total is rounded after each addition so that it stays at cent precision as
                ' it grows.
                DblTAmt = Round(DblTAmt, 2)
                IntRow = IntRow + 1
            End If
        Next
        DtSet.Dispose()

        ' After the loop, IntRow is the first unused row. That row is left blank and shaded as a
        ' separator, and the totals go in the next row. For example, three customers fill rows 1
        ' to 3, row 4 is shaded and row 5 holds the totals.
        theSummary.Rows(IntRow).Style.BackColor = Color.FromArgb(225, 225, 225)
        IntRow = IntRow + 1
        theSummary.Cells(IntRow, 0).Text = " TOTAL:"
        theSummary.Cells(IntRow, 1).Text = "Total Customers: " & Format(LngCtr, "###,###,##0")
        theSummary.Cells(IntRow, 5).Text = Format(DblTAmt, "$###,###,##0.00")
        theSummary.Cells(IntRow, 5).Style.TextAlignHorz = AlignHorzEnum.Right

        theSummary.Rows(IntRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

        ' These table-wide styles are set after the cells are filled and apply to every row,
        ' including the header and total rows.
        theSummary.CellStyle.FontSize = 9
        theSummary.CellStyle.Padding.All = "1mm"
        theSummary.Style.Borders.All = New LineDef("1pt", Color.Black)
        theSummary.Style.GridLines.All = New LineDef("1pt", Color.Black)
        theSummary.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        theSummary.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' Adding the table to the body is what makes it part of the document that Pdoc.Generate
        ' lays out in the callers.
        Pdoc.Body.Children.Add(theSummary)
        LblMsg.Visible = False
    End Sub
End Class
