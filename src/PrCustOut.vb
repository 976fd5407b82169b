' Builds a landscape report of customers whose open invoices leave a non-zero balance, each with
' the date and amount of their latest cash receipt, and either previews or prints it. The Preview
' and Print handlers share one flow: they call PrintOutList to fill the form's Pdoc document,
' generate it, pass it to PreviewNew, and then clear it so the next run starts from an empty body.
' PrintOutList reads customers in the order picked by three check boxes that uncheck one another.
' For each customer it calls GetCustomerOut to total the invoices, then queries CASH for the
' latest receipt. Every query retries until it succeeds or the user picks Cancel, in which case an
' empty table is used and the report simply has fewer rows.
Imports VistaDB.Provider
Imports VistaDB
Imports C1.Win.C1Preview
Imports C1.C1Preview
Imports System.Drawing.Printing
Public Class PrCustOut

    ''' <summary>
    ''' Pdoc is disposed here, so it cannot be reused once the form starts closing.
    ''' </summary>
    Private Sub PrCustOut_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Pdoc.Dispose()
        System.GC.Collect()

    End Sub

    Private Sub PrCustOut_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into Tab so it moves focus to the next control, and the original key
        ' press is suppressed so the focused control never receives it.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub
    Private Sub PrCustOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Customer Outstanding Balance List")
        ToolTip.SetToolTip(BtnPrint, "Print Customer Outstanding Balance List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Customer Outstanding Balance List")
        ToolTip.SetToolTip(ChkCustId, "Check - To Sort Report by Customer Code")
        ToolTip.SetToolTip(ChkName, "Check - To Sort Report by Customer Name")
        ToolTip.SetToolTip(ChkPhone, "Check - To Sort Report by Customer Telephone Number")
        ToolTip.SetToolTip(ChkBadDebt, "Include Invoices Marked as Bad Debt")

        Cursor.Current = Cursors.Default

    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        ' When the form is shown with ShowDialog, setting DialogResult closes it and returns OK to
        ' the caller.
        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click

        Cursor.Current = Cursors.WaitCursor
        ' All three buttons stay disabled while Pdoc is being filled and shown, so a second click
        ' cannot start another build on the same document.
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False

        PrintOutList()

        ' Generate lays out the pages, which resolves the page-number tags placed in the header by
        ' PrintOutList.
        Pdoc.Generate()
        Dim PrePrn As New PreviewNew(Pdoc, "Print Customers with Outstanding Balance", False)
        PrePrn.ShowDialog(Me)
        PrePrn.Dispose()
        ' PrintOutList adds a new table to Pdoc.Body each time it runs, so without Clear a second
        ' preview or print would contain the report twice.
        Pdoc.Clear()
        System.GC.Collect()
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

        PrintOutList()

        Pdoc.Generate()
        ' This differs from the preview path only in the last argument passed to PreviewNew.
        Dim PrePrn As New PreviewNew(Pdoc, "Print Customers with outstanding Balance", True)
        PrePrn.ShowDialog(Me)
        PrePrn.Dispose()
        Pdoc.Clear()
        System.GC.Collect()
        ' Returns focus to this form after the dialog closes.
        Me.Focus()

        Cursor.Current = Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True

    End Sub
    ''' <summary>
    ''' Fills Pdoc with a repeating page header and one bordered table holding a header row, one row
    ''' per customer with a balance, a shaded spacer row and a total row. The caller must generate
    ''' the document afterwards and clear it after use.
    ''' </summary>
    Private Sub PrintOutList()

        Dim cCUSTID As String
        Dim iRow As Integer
        Dim iCust As Integer
        Dim nOUT, nTOTOUT, nAMT As Double
        Dim dLastPay As Date
        Dim BULState As Boolean

        Dim rt As New RenderTable(Pdoc)
        Dim rtBody As New RenderTable(Pdoc)


        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"

        ' Setting rt as the page header repeats it at the top of every page.
        Pdoc.PageLayout.PageHeader = rt

        ' Star sizing divides the page width equally among the three header columns.
        rt.Cols(0).SizingMode = TableSizingModeEnum.Star
        rt.Cols(1).SizingMode = TableSizingModeEnum.Star
        rt.Cols(2).SizingMode = TableSizingModeEnum.Star


        rt.Style.Spacing.Bottom = "2mm"
        rt.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Near
        rt.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Far


        ' Row 0 spans all three columns so the client name is centred across the page.
        rt.Cells(0, 0).SpanCols = 3
        rt.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rt.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rt.Cells(0, 0).Style.FontSize = 12
        rt.Cells(0, 0).Style.FontBold = True
        rt.Cells(0, 0).Style.FontUnderline = True

        rt.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        rt.Cells(1, 0).Style.FontSize = 10
        rt.Cells(1, 0).Style.FontBold = True

        rt.Cells(1, 1).Text = "CUSTOMERS WITH OUTSTANDING BALANCE LIST"
        rt.Cells(1, 1).Style.FontSize = 10
        rt.Cells(1, 1).Style.FontBold = True


        ' [PageNo] and [PageCount] are tags that the C1 engine replaces when the document is
        ' generated.
        rt.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rt.Cells(1, 2).Style.FontSize = 10
        rt.Cells(1, 2).Style.FontBold = True

        rtBody.Cells(0, 0).Text = "Customer Code"
        rtBody.Cells(0, 1).Text = "Customer Name"
        rtBody.Cells(0, 2).Text = "Telephone #"
        rtBody.Cells(0, 3).Text = "Cellular #"
        rtBody.Cells(0, 4).Text = "Contact"
        rtBody.Cells(0, 5).Text = "Balance"
        rtBody.Cells(0, 6).Text = "Last Payment Date"
        rtBody.Cells(0, 7).Text = "Last Payment Amount"

        ' Marks row 0 as a table header, so the column titles repeat on every page the table runs
        ' onto.
        rtBody.RowGroups(0, 1).PageHeader = True

        rtBody.Cols(0).Width = 1.4
        rtBody.Cols(1).Width = 2.6
        rtBody.Cols(2).Width = 1.1
        rtBody.Cols(3).Width = 1.1
        rtBody.Cols(4).Width = 1.8
        rtBody.Cols(5).Width = 1.2
        rtBody.Cols(6).Width = 1.0
        rtBody.Cols(7).Width = 1.0


        rtBody.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        rtBody.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        rtBody.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center

        rtBody.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        ' Data rows start at 1 because row 0 holds the column titles.
        iRow = 1
        nTOTOUT = 0
        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..."
        LblMsg.Refresh()

        BULState = True
        Dim InvDs As New DataSet

        Dim cSQL As String = "SELECT CUST_ID, COMPANY, PHONE, CELLNO, CONTACT FROM CUSTOMER "
        Dim cTempStr As String = " ORDER BY CUST_ID"
        ' The order defaults to CUST_ID. If both Name and Phone were somehow checked, Phone would
        ' win because it is tested last. The Name clause has no leading space, but cSQL already
        ' ends with one, so the query still forms correctly.
        If ChkName.Checked = True Then
            cTempStr = "ORDER BY COMPANY"
        End If
        If ChkPhone.Checked = True Then
            cTempStr = " ORDER BY PHONE"
        End If
        cSQL = cSQL.ToString & cTempStr.ToString

        ' The fill is repeated until it succeeds or the user cancels. Each failure shows the error
        ' and, on Retry, runs the same query again.
        While BULState = True

            ' A new adapter is created for each attempt, and the Finally block disposes it whether
            ' or not the fill succeeded.
            Dim INVApt As New VistaDBDataAdapter
            Try
                INVApt.SelectCommand = New VistaDBCommand(cSQL.ToString, SysVar.TConn)

                INVApt.Fill(InvDs, "CUSTOMER")

                BULState = False

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Customer Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    BULState = False
                    ' On Cancel, an empty CUSTOMER table is added so the loop below finds zero
                    ' rows. The report then shows only the spacer row and a total of $0.00.
                    If Not InvDs.Tables.Contains("CUSTOMER") Then InvDs.Tables.Add("CUSTOMER")
                End If

            Finally
                INVApt.SelectCommand.Dispose() : INVApt.Dispose()
            End Try

        End While


        For iCust = 0 To InvDs.Tables("CUSTOMER").Rows.Count - 1

            cCUSTID = InvDs.Tables("CUSTOMER").Rows(iCust).Item("CUST_ID").ToString.Trim
            ' The ID is passed through FillInSpace with 20, and this same value is used as the key
            ' for both the invoice and CASH lookups.
            cCUSTID = FillInSpace(cCUSTID.ToString, 20)
            nOUT = GetCustomerOut(cCUSTID.ToString)

            ' Balances from -0.10 to 0.05 inclusive are treated as zero, so the customer is
            ' skipped. For example, 0.03 and -0.08 are dropped, while -0.11 and 0.06 are listed.
            If nOUT >= -0.1 And nOUT <= 0.05 Then
                nOUT = 0
            End If

            If nOUT <> 0 Then
                LblMsg.Text = "Processing Customer: " & cCUSTID.ToString.Trim
                LblMsg.Refresh()

                ' These values remain if the customer has no dated receipt. nAMT stays 0, which
                ' leaves the two payment columns blank.
                dLastPay = Now.Date
                nAMT = 0

                Dim CashDs As New DataSet

                BULState = True

                While BULState = True

                    Dim CashApt As New VistaDBDataAdapter
                    Try
                        CashApt.SelectCommand = New VistaDBCommand("SELECT CUST_ID, TRANSDATE, AMOUNT FROM CASH WHERE CUST_ID = @CUSTID ORDER BY TRANSDATE", SysVar.TConn)
                        CashApt.SelectCommand.Parameters.AddWithValue("@CUSTID", cCUSTID.ToString)
                        CashApt.Fill(CashDs, "CASH")
                        BULState = False

                    Catch ex As Exception

                        If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Receipts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                            BULState = False
                            If Not CashDs.Tables.Contains("CASH") Then CashDs.Tables.Add("CASH")
                        End If

                    Finally
                        CashApt.SelectCommand.Dispose() : CashApt.Dispose()
                    End Try

                End While

                ' Receipts are ordered by TRANSDATE ascending, so each dated row overwrites the
                ' previous one. With an earlier and a later receipt, the later one's date and
                ' amount are kept. Rows with a null date are ignored.
                For L = 0 To CashDs.Tables("CASH").Rows.Count - 1
                    If Not IsDBNull(CashDs.Tables("CASH").Rows(L).Item("TRANSDATE")) Then

                        dLastPay = CashDs.Tables("CASH").Rows(L).Item("TRANSDATE")
                        nAMT = CashDs.Tables("CASH").Rows(L).Item("AMOUNT")

                    End If

                Next L

                CashDs.Dispose()

                ' The printed code is the trimmed database value, not the padded lookup key.
                rtBody.Cells(iRow, 0).Text = InvDs.Tables("CUSTOMER").Rows(iCust).Item("CUST_ID").ToString.Trim
                rtBody.Cells(iRow, 1).Text = InvDs.Tables("CUSTOMER").Rows(iCust).Item("COMPANY").ToString.Trim
                rtBody.Cells(iRow, 2).Text = ReturnPhoneFormat(InvDs.Tables("CUSTOMER").Rows(iCust).Item("PHONE").ToString).ToString.Trim
                rtBody.Cells(iRow, 3).Text = ReturnPhoneFormat(InvDs.Tables("CUSTOMER").Rows(iCust).Item("CELLNO").ToString).ToString.Trim
                rtBody.Cells(iRow, 4).Text = InvDs.Tables("CUSTOMER").Rows(iCust).Item("CONTACT").ToString.Trim
                rtBody.Cells(iRow, 5).Text = Format(nOUT, "$###,###,##0.00")
                rtBody.Cells(iRow, 5).Style.TextAlignHorz = AlignHorzEnum.Far
                rtBody.Cells(iRow, 5).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                ' The last-payment columns are filled only when the kept amount is positive. A
                ' zero or negative receipt leaves them blank even though a date was found.
                If nAMT > 0 Then
                    rtBody.Cells(iRow, 6).Text = Format(dLastPay, "MMM dd,yyyy")
                    rtBody.Cells(iRow, 7).Text = Format(nAMT, "$###,###,##0.00")
                    rtBody.Cells(iRow, 7).Style.TextAlignHorz = AlignHorzEnum.Far
                End If
                rtBody.Rows(iRow).Style.Font = New Font("Times New Roman", 9, FontStyle.Regular)
                nTOTOUT += nOUT
                ' Rounding after each addition keeps the total at cents and removes floating-point
                ' residue. For example, 0.1 + 0.2 becomes 0.3 instead of 0.30000000000000004.
                nTOTOUT = Math.Round(nTOTOUT, 2)
                iRow += 1
            End If

        Next iCust
        InvDs.Dispose()

        ' After the loop, iRow points just past the last customer. That row is shaded and left
        ' empty as a separator, and the total goes one row below. With three customers, rows 1–3
        ' are data, row 4 is the grey spacer and row 5 is the total.
        rtBody.Rows(iRow).Style.BackColor = Color.FromArgb(225, 225, 225)
        iRow += 1
        rtBody.Cells(iRow, 0).SpanCols = 2
        rtBody.Cells(iRow, 0).Text = " TOTAL Outstanding:"

        rtBody.Cells(iRow, 5).Text = Format(nTOTOUT, "$###,###,##0.00")
        rtBody.Cells(iRow, 5).Style.TextAlignHorz = AlignHorzEnum.Far
        rtBody.Rows(iRow).Style.Font = New Font("Times New Roman", 9, FontStyle.Bold)

        ' These table-wide styles are set after the cells are filled and apply to the whole table,
        ' including the title row.
        rtBody.CellStyle.FontSize = 9
        rtBody.CellStyle.Padding.All = "1mm"
        rtBody.Style.Borders.All = New LineDef("1pt", Color.Black)
        rtBody.Style.GridLines.All = New LineDef("1pt", Color.Black)
        rtBody.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        rtBody.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        Pdoc.Body.Children.Add(rtBody)

        LblMsg.Visible = False

    End Sub
    ''' <summary>
    ''' Returns the sum of OUTSTAND over the customer's invoices that have STATUS 'DUE ' (with its
    ''' trailing space), INVSTAT 'CLOSED' and are not void. Bad-debt invoices are left out unless
    ''' ChkBadDebt is checked. The result is 0 when no rows match or the user cancels the query.
    ''' </summary>
    Private Function GetCustomerOut(ByVal cCust As String) As Double

        ' The key is trimmed, upper-cased and passed through FillInSpace again, so the lookup uses
        ' the same form no matter how the caller padded it.
        cCust = cCust.ToString.Trim.ToUpper
        cCust = FillInSpace(cCust.ToString, 20)
        Dim nOut As Double
        Dim lFound As Boolean
        Dim nTotalOut As Double
        Dim I As Integer

        Dim cSQLStr As String = "SELECT STATUS, CUST_ID, BADDEBT, INVSTAT, VOID, OUTSTAND FROM INVOICE " & _
        "WHERE CUST_ID = @CUSTID AND STATUS = 'DUE '"
        cSQLStr = cSQLStr.ToString & " AND INVSTAT = 'CLOSED' AND VOID = False"
        If ChkBadDebt.Checked = False Then
            cSQLStr = cSQLStr.ToString & " AND BADDEBT = FALSE"
        End If

        lFound = True
        Dim INVOk As New DataSet

        While lFound = True

            Dim INVApt As New VistaDBDataAdapter
            Try
                INVApt.SelectCommand = New VistaDBCommand(cSQLStr.ToString, SysVar.TConn)
                INVApt.SelectCommand.Parameters.AddWithValue("@CUSTID", cCust.ToString)
                INVApt.Fill(INVOk, "INVOICE")
                lFound = False

            Catch ex As Exception

                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lFound = False
                    ' On Cancel, an empty INVOICE table is added so the summing loop runs zero
                    ' times and the function returns 0.
                    If Not INVOk.Tables.Contains("INVOICE") Then INVOk.Tables.Add("INVOICE")
                End If

            Finally
                INVApt.SelectCommand.Dispose() : INVApt.Dispose()
            End Try

        End While

        For I = 0 To INVOk.Tables("INVOICE").Rows.Count - 1
            ' nTotalOut starts at the Double default of 0, so a customer with no matching invoices
            ' yields 0 and is skipped by the caller.
            nTotalOut += INVOk.Tables("INVOICE").Rows(I).Item("OUTSTAND")
        Next I
        nOut = nTotalOut

        INVOk.Dispose()

        Return nOut

    End Function
    Private Sub ChkCustId_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCustId.CheckedChanged

        ' Checking one sort option unchecks the other two. Unchecking raises their CheckedChanged
        ' events, but the False branch does nothing, so the handlers do not recurse. Leaving all
        ' three unchecked falls back to CUST_ID order.
        If ChkCustId.Checked = True Then
            ChkName.Checked = False
            ChkPhone.Checked = False
        End If

    End Sub
    Private Sub ChkName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkName.CheckedChanged

        If ChkName.Checked = True Then
            ChkCustId.Checked = False
            ChkPhone.Checked = False
        End If

    End Sub
    Private Sub ChkPhone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPhone.CheckedChanged

        If ChkPhone.Checked = True Then
            ChkCustId.Checked = False
            ChkName.Checked = False
        End If

    End Sub

End Class
