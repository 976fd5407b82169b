' Builds a landscape report of outstanding invoices grouped by customer, for one customer
' (optionally one unit) or for all customers, and shows it for preview or printing. The customer
' box is filled by typing or through a lookup dialog (F5 or double click) and is checked on
' Validating, which also unlocks the unit box. Preview and Print both call PrintOutList to fill
' the shared Pdoc document, generate it, hand it to PreviewNew and then clear it. PrintOutList
' selects candidate invoices with SQL, rereads each one through TInvoiceTable and TCustomerTable,
' and writes label rows, invoice rows, customer totals and grand totals into one table, with ColJ
' as its row cursor.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
imports System.Data
Imports VistaDB
Imports VistaDB.Provider

''' <summary>
''' TxtCust_Code and TxtUnitNo drive both the validation and the report query, and Pdoc is reused
''' across report runs and disposed only when the form closes.
''' </summary>
Public Class PrCustSales

    ''' <summary>
    ''' iStrData is the channel the lookup's result comes back through; it is reset to a single
    ''' space first so a value left from an earlier lookup cannot reach the box, and the box only
    ''' changes when the dialog returns OK.
    ''' </summary>
    Private Sub LookCustomer()
        iStrData = " "

        Dim LookCust As New LookCust(""+ TxtCust_Code.Text.ToString, "CUSTID")
        If LookCust.ShowDialog() = DialogResult.OK Then
            TxtCust_Code.Text = iStrData.ToString
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        LookCust.Dispose()

    End Sub

    ''' <summary>
    ''' Pdoc lives for the whole lifetime of the form across report runs, so it is released only
    ''' here.
    ''' </summary>
    Private Sub PrCustSales_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so the user can move through the fields with Enter; suppressing the key
    ''' stops the focused control from also receiving the Enter.
    ''' </summary>
    Private Sub PrCustSales_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Resets the inputs on each load: codes are forced to upper case, the unit box stays disabled
    ''' until TxtCust_Code passes validation, bad-debt invoices are excluded by default and
    ''' per-customer page breaks are on.
    ''' </summary>
    Private Sub PrCustSales_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        'SET ToolTip text
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Outstanding Invoice List by Customer")
        ToolTip.SetToolTip(BtnPrint, "Print Outstanding Invoice List by Customer directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Outstanding Invoice List by Customer")
        ToolTip.SetToolTip(ChkBadDebt, "Check - to include invoices marked as bad debt")
        ToolTip.SetToolTip(ChkPageBreak, "Check - Insert blank lines for comments after each customers outstanding Invoice list")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer list")
        ToolTip.SetToolTip(TxtUnitNo, "Enter Customer Unit Number to print for.")

        TxtCust_Code.Clear()
        TxtUnitNo.Clear()
        TxtCust_Code.CharacterCasing = CharacterCasing.Upper
        TxtUnitNo.CharacterCasing = CharacterCasing.Upper
        TxtUnitNo.Enabled = False
        ChkBadDebt.Checked = False
        ChkPageBreak.Checked = True
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it was opened with ShowDialog.
    ''' </summary>
    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Buttons and the customer box are locked while the report is built and viewed, so a second
    ''' run cannot start on the same Pdoc or with a changed filter; they are unlocked at the end of
    ''' this method once the viewer closes.
    ''' </summary>
    Private Sub BtnPreview_Click(sender As System.Object, e As System.EventArgs) Handles BtnPreview.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        TxtCust_Code.Enabled = False
        PrintOutList()
        ' Generate must run after PrintOutList has added the table and before the viewer receives
        ' Pdoc.
        Pdoc.Generate()
        Dim PrintPrev As New PreviewNew(Pdoc, "Print Outstanding Invoice List by Customer", False)
        PrintPrev.ShowDialog(Me)
        PrintPrev.Dispose()
        ' PrintOutList appends a new table to Pdoc.Body on every run, so clearing here keeps the
        ' next report from carrying this one's rows.
        Pdoc.Clear()
        GC.Collect()
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        TxtCust_Code.Enabled = True
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Follows the same sequence as BtnPreview_Click; the call differs only in passing True instead
    ''' of False as the last argument to PreviewNew, and Me.Focus() returns focus to this form after
    ''' the viewer closes.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrint.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        TxtCust_Code.Enabled = False
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        PrintOutList()
        Pdoc.Generate()
        Dim PrintPrev As New PreviewNew(Pdoc, "Print Outstanding Invoice List by Customer", True)
        PrintPrev.ShowDialog(Me)
        PrintPrev.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()
        System.Windows.Forms.Cursor.Current = Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        TxtCust_Code.Enabled = True
    End Sub

    Private Sub TxtCust_Code_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the customer box. A non-empty code is looked up in CUSTOMER and its
    ''' COMPANY value shown in LblCustName; a code with no match is cleared and e.Cancel keeps focus
    ''' in the box. An empty code is accepted and means all customers, so the unit box is disabled;
    ''' this is why a unit filter can only exist together with a customer code.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim TmpStr As String
        Dim TmpStr1 As String

        TmpStr = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()
        If TmpStr.ToString.Trim.Length > 0 Then
            ' The lookup uses the code after FillInSpace with width 20, the same width
            ' PrintOutList applies to the query parameter, so the two must change together.
            TmpStr1 = FillInSpace(TmpStr.ToString, 20)
            TmpStr = ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", TmpStr1.ToString, "COMPANY", "").ToString.Trim
            If TmpStr.ToString.Trim.Length > 0 Then
                LblCustName.Text = TmpStr.ToString.Trim
                ' The unit number is cleared whenever a customer is accepted, so a unit from a
                ' previous customer is never carried into the query.
                TxtUnitNo.Enabled = True
                TxtUnitNo.Clear()
                Exit Sub
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                TxtUnitNo.Enabled = False
                TxtUnitNo.Clear()
                e.Cancel = True
            End If
        Else
            TxtUnitNo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds the whole report into Pdoc: a page header, a 12-column table whose row 0 repeats on
    ''' each page, one block per customer (label row, invoice rows, separator, totals row) and, when
    ''' no customer was entered, a grand totals row. ColJ is the next free table row and each write
    ''' advances it, so blocks follow each other in loop order. Callers must call Pdoc.Generate
    ''' afterwards and clear Pdoc before the next run.
    ''' </summary>
    Private Sub PrintOutList()
        Dim ColJ As Integer
        Dim I As Integer
        Dim J As Integer
        Dim TempNum As Long
        Dim TmpCust As String
        Dim TmpStr1 As String
        Dim FoundBilling As Boolean
        Dim PrintLastTotals As Boolean
        ' LineTotals holds the current customer's running sums and GrndTotals the sum over
        ' finished customers; slots 1 to 8 map to table columns 3 to 10, slot 0 is never used and
        ' slots 9 and 10 are only zeroed, rounded and summed.
        Dim LineTotals(10) As Double
        Dim GrndTotals(10) As Double
        Dim FTInvTmpCust As Boolean
        Dim TmpCustId As String
        Dim TmpUnitno As String

        TmpCustId = Me.TxtCust_Code.Text.ToString.Trim
        ' Only codes shorter than 20 characters go through FillInSpace, so a 20-character code is
        ' used as typed; unit numbers follow the same rule at 15.
        If (TmpCustId.ToString.Length > 0 AndAlso TmpCustId.ToString.Length < 20) Then
            TmpCustId = FillInSpace(TmpCustId.ToString, 20)
        End If

        TmpUnitno = Me.TxtUnitNo.Text.ToString.Trim
        If (TmpUnitno.ToString.Length > 0 AndAlso TmpUnitno.ToString.Length < 15) Then
            TmpUnitno = FillInSpace(TmpUnitno.ToString, 15)
        End If

        ' Rdata becomes the page header and Table the body; both are created for Pdoc.
        Dim Rdata As New C1.C1Preview.RenderTable(Pdoc)
        Dim Table As New C1.C1Preview.RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"

        '******* PRINT HEADER HERE
        Pdoc.PageLayout.PageHeader = Rdata
        Rdata.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        Rdata.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        Rdata.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        Rdata.Style.Spacing.Bottom = "2mm"
        Rdata.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        Rdata.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        Rdata.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right


        '/2007_08_22
        '/to clean up title new format
        Rdata.Cells(0, 0).SpanCols = 3
        ' Row 0 spans all three header columns for the client name; row 1 then uses the three
        ' star-sized columns for date, title and page numbering.
        Rdata.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        Rdata.Cells(0, 0).Text = iClientName.ToString.Trim
        Rdata.Cells(0, 0).Style.FontSize = 12
        Rdata.Cells(0, 0).Style.FontBold = True
        Rdata.Cells(0, 0).Style.FontUnderline = True
        Rdata.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        Rdata.Cells(1, 0).Style.FontSize = 10
        Rdata.Cells(1, 0).Style.FontBold = True
        Rdata.Cells(1, 1).Text = "OUTSTANDING INVOICE LIST BY CUSTOMER"
        Rdata.Cells(1, 1).Style.FontSize = 10
        Rdata.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags the C1 preview engine replaces on each page when Pdoc
        ' is generated.
        Rdata.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        Rdata.Cells(1, 2).Style.FontSize = 10
        Rdata.Cells(1, 2).Style.FontBold = True

        '/set header to print at top of each page.
        '    Table, TableCellRange.rowRange.RowStart , TableCellRange.RowRange.RowCount
        Table.RowGroups(0, 1).PageHeader = True

        ' Row 0 is the column heading row, marked by the RowGroups call above to repeat at the top
        ' of every page; data rows therefore begin at row 1, which is why ColJ starts at 1.
        Table.Cells(0, 0).Text = "INV. DATE"
        Table.Cells(0, 1).Text = "INVOICE"
        Table.Cells(0, 2).Text = "UNIT #"
        Table.Cells(0, 3).Text = "PARTS"
        ' Only the spelling of this heading depends on RetIsItUS; the column data is the same
        ' either way.
        Table.Cells(0, 4).Text = IIf(RetIsItUS() = True, "LABOR", "LABOUR")
        Table.Cells(0, 5).Text = "SUB-TOTAL"
        ' The tax heading for column 6 comes from GetTaxText for today's date, and column 7's
        ' heading from the shared iPstText.
        Table.Cells(0, 6).Text = GetTaxText("GST", Now.Date).ToString.Trim
        Table.Cells(0, 7).Text = iPstText.ToString.Trim
        Table.Cells(0, 8).Text = "TOTAL"
        Table.Cells(0, 9).Text = "BALANCE"
        Table.Cells(0, 10).Text = "OUTSTANDING"
        Table.Cells(0, 11).Text = "PO #"

        Table.Cols(0).Width = 0.9
        Table.Cols(1).Width = 0.8
        Table.Cols(2).Width = 0.9
        Table.Cols(3).Width = 0.9
        Table.Cols(4).Width = 0.9
        Table.Cols(5).Width = 0.9
        Table.Cols(6).Width = 0.9
        Table.Cols(7).Width = 0.9
        Table.Cols(8).Width = 1.0
        Table.Cols(9).Width = 1.0
        Table.Cols(10).Width = 1.1
        Table.Cols(11).Width = 0.9

        Table.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, System.Drawing.FontStyle.Bold)
        Table.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        Table.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        ' The light gray fill (225,225,225) marks heading rows, customer label rows and the row
        ' after each totals row.
        Table.Rows(0).Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))

        Table.Cols(3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        Table.Cols(4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        Table.Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        Table.Cols(6).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        Table.Cols(7).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        Table.Cols(8).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        Table.Cols(9).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        Table.Cols(10).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        ColJ = 1

        '/transfer info to Printing 
        I = 0
        PrintLastTotals = False
        FTInvTmpCust = True

        ' Only the grand totals need clearing here; LineTotals is cleared when the first customer
        ' block opens.
        For J = 1 To 10
            GrndTotals(J) = 0.0
        Next J

        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..."
        LblMsg.Refresh()

        TInvoiceTable.ActiveIndex = "INVOICE_STATUS"

        Dim DsInvTmp As New DataSet
        Dim TmpFieldList1 As String
        Dim TmpSSLStmt As String
        Dim DaInvTmp As VistaDBDataAdapter

        TmpFieldList1 = "INVOICE, CUST_ID, STATUS, ACCT, UNITNO, TOTAL, BADDEBT"
        ' The SQL only selects candidate invoices, sorted by customer then invoice; the
        ' customer-break logic below depends on that order, because a customer whose invoices were
        ' not adjacent would get two separate blocks.
        TmpSSLStmt = "SELECT " & TmpFieldList1.ToString & " FROM INVOICE WHERE STATUS = 'DUE ' AND ACCT = True AND TOTAL <> 0"

        ' The unit condition is nested inside the customer condition, matching the form, where the
        ' unit box is only enabled after a valid customer.
        If TmpCustId.ToString.Trim.Length > 0 Then
            If TmpUnitno.ToString.Length > 0 Then
                TmpSSLStmt = TmpSSLStmt.ToString & " AND CUST_ID = @CustId AND  UNITNO = @UnitNo"
            Else
                TmpSSLStmt = TmpSSLStmt.ToString & " AND CUST_ID = @CustId"
            End If

        End If

        ' Bad debts are excluded in SQL here and again per record inside the loop.
        If ChkBadDebt.Checked = False Then
            TmpSSLStmt = TmpSSLStmt.ToString & " AND BADDEBT = False"
        End If

        TmpSSLStmt = TmpSSLStmt.ToString & " ORDER BY CUST_ID, INVOICE"

        Cursor.Current = Cursors.WaitCursor

        Try
            DaInvTmp = New VistaDBDataAdapter

            DaInvTmp.SelectCommand = New VistaDBCommand(TmpSSLStmt.ToString, TConn)
            ' Parameters are added under exactly the conditions that put @CustId and @UnitNo into
            ' the SQL text; the two blocks must stay in step or the command would hold a
            ' placeholder with no value.
            If TmpCustId.ToString.Trim.Length > 0 Then
                DaInvTmp.SelectCommand.Parameters.AddWithValue("@CustId", TmpCustId.ToString)
                If TmpUnitno.ToString.Length > 0 Then
                    DaInvTmp.SelectCommand.Parameters.AddWithValue("@UnitNo", TmpUnitno.ToString)
                End If
            End If
            '/ fill the dataset
            DaInvTmp.Fill(DsInvTmp, "INVOICE")

            DaInvTmp.Dispose()

        Catch TmpEx As Exception
            ' On a query failure the user sees the message and an empty INVOICE table is added so
            ' the code below still runs, giving a report with only headers and, for all customers,
            ' zero grand totals.
            MsgBox(TmpEx.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            If Not DsInvTmp.Tables.Contains("INVOICE") Then DsInvTmp.Tables.Add("INVOICE")
        End Try


        If DsInvTmp.Tables("INVOICE").DefaultView.Count >= 0 Then
            TmpCust = ""
            ' Each selected row only supplies an invoice number; every printed value is read from
            ' TInvoiceTable after Find positions it on that invoice, and rows that Find cannot
            ' locate are skipped.
            For I = 0 To (DsInvTmp.Tables("INVOICE").DefaultView.Count - 1)

                TempNum = DsInvTmp.Tables("INVOICE").DefaultView.Item(I).Item("INVOICE")
                If TInvoiceTable.Find("INVOICE:" & TempNum, "INVOICE_INVOICE", False, False) Then
                    FoundBilling = True
                    '/check to see if void equals true.
                    '/do not print out Void Invoices
                    If GetBooleanData(TInvoiceTable, "Void") = True Then
                        ' Void invoices are dropped here because the SQL does not filter on that
                        ' field.
                        FoundBilling = False
                    End If

                    '/if chkBaddebt is NOT checked - do NOT include Bad DEBT INvoices.
                    If ChkBadDebt.Checked = False Then
                        If GetBooleanData(TInvoiceTable, "BadDebt") = True Then
                            FoundBilling = False
                        End If
                    End If

                    ' Two branches can open a customer block: the change branch handles every
                    ' customer after the first and closes the previous block, while the
                    ' FTInvTmpCust branch handles only the first. Both run before the invoice row
                    ' is written so the label row comes first.
                    If FoundBilling = True Then

                        '/check for company change
                        If TmpCust.ToString.Trim <> GetStrData(TInvoiceTable, "Cust_Id").ToString.Trim And FTInvTmpCust = False Then
                            '/print out previous totals.
                            Table.Cells(ColJ, 0).SpanCols = 12
                            ' The row just spanned stays empty as a separator between the last
                            ' invoice row and the totals row.
                            ColJ = ColJ + 1

                            Table.Cells(ColJ, 0).SpanCols = 2
                            Table.Rows(ColJ).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, System.Drawing.FontStyle.Bold)

                            Table.Cells(ColJ, 0).Text = " CUSTOMER TOTALS:"
                            ' On the totals row, LineTotals slots 1 to 8 go to columns 3 to 10.
                            Table.Cells(ColJ, 3).Text = Format(LineTotals(1), "$###,###,##0.00")
                            Table.Cells(ColJ, 4).Text = Format(LineTotals(2), "$###,###,##0.00")
                            Table.Cells(ColJ, 5).Text = Format(LineTotals(3), "$###,###,##0.00")
                            Table.Cells(ColJ, 6).Text = Format(LineTotals(4), "$###,###,##0.00")
                            Table.Cells(ColJ, 7).Text = Format(LineTotals(5), "$###,###,##0.00")
                            Table.Cells(ColJ, 8).Text = Format(LineTotals(6), "$###,###,##0.00")
                            Table.Cells(ColJ, 9).Text = Format(LineTotals(7), "$###,###,##0.00")
                            Table.Cells(ColJ, 10).Text = Format(LineTotals(8), "$###,###,##0.00")
                            ColJ = ColJ + 1

                            '/add the LineTotals to GRAND TOTALS

                            For J = 1 To 10
                                ' Grand totals are rounded to cents after each customer is added,
                                ' in the same way as the line totals.
                                GrndTotals(J) = GrndTotals(J) + LineTotals(J)
                                GrndTotals(J) = Math.Round(GrndTotals(J), 2)
                            Next J

                            Table.Rows(ColJ).Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
                            ColJ = ColJ + 1
                            ' Only for the all-customers report with page breaks wanted: five
                            ' blank full-width rows leave room for comments, then the next row,
                            ' the new customer's label, is forced onto a new page.
                            If ChkPageBreak.Checked = True AndAlso TmpCustId.ToString.Trim.Length = 0 Then
                                Table.Cells(ColJ, 0).SpanCols = 12
                                Table.Cells(ColJ, 0).Text = "  "
                                ColJ = ColJ + 1
                                Table.Cells(ColJ, 0).SpanCols = 12
                                Table.Cells(ColJ, 0).Text = "  "
                                ColJ = ColJ + 1
                                Table.Cells(ColJ, 0).SpanCols = 12
                                Table.Cells(ColJ, 0).Text = "  "
                                ColJ = ColJ + 1
                                Table.Cells(ColJ, 0).SpanCols = 12
                                Table.Cells(ColJ, 0).Text = "  "
                                ColJ = ColJ + 1
                                Table.Cells(ColJ, 0).SpanCols = 12
                                Table.Cells(ColJ, 0).Text = "  "
                                ColJ = ColJ + 1
                                Table.Rows(ColJ).PageBreakBehavior = C1.C1Preview.PageBreakBehaviorEnum.MustBreak
                            End If


                            '/reset for next company totals.
                            For J = 1 To 10
                                LineTotals(J) = 0.0
                            Next J

                            ' TmpCust is the customer of the block now open; each record's Cust_Id
                            ' is compared against it after trimming.
                            TmpCust = GetStrData(TInvoiceTable, "Cust_Id").ToString

                            LblMsg.Text = "Processing Customer: " & TmpCust.ToString.Trim
                            LblMsg.Refresh()

                            Table.Cells(ColJ, 0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, System.Drawing.FontStyle.Bold)
                            Table.Rows(ColJ).Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))

                            ' The label cell spans 11 of the 12 columns.
                            Table.Cells(ColJ, 0).SpanCols = 11
                            '/fill in new mailng label
                            TmpStr1 = ""
                            If TCustomerTable.Find("CUST_ID:" & PrepareStr(TmpCust.ToString), "CUSTOMER_CUSTID", False, False) Then
                                TmpStr1 = GetStrData(TCustomerTable, "Company").ToString.Trim & "  " & TmpCust.ToString.Trim
                            End If
                            '/check to see if UNIT # field is blank - skip it if so.
                            If TmpUnitno.ToString.Length > 0 Then
                                ' The label holds company and code, then the unit number from the
                                ' filter rather than the invoice's own unit, the contact if any,
                                ' and telephone, fax and cell numbers through ReturnPhoneFormat.
                                TmpStr1 = TmpStr1.ToString & "   UNIT #: " & TmpUnitno.ToString.Trim
                            End If
                            '/check for contact name - NOT required.
                            If GetStrData(TCustomerTable, "Contact").ToString.Trim.Length > 0 Then
                                TmpStr1 = TmpStr1.ToString & "   " & GetStrData(TCustomerTable, "Contact").ToString.Trim
                            End If

                            TmpStr1 = TmpStr1.ToString & "   TELEPHONE: " & ReturnPhoneFormat(GetStrData(TCustomerTable, "Phone").ToString) & "   FAX: " & ReturnPhoneFormat(GetStrData(TCustomerTable, "Fax").ToString) & "   CELL: " & ReturnPhoneFormat(GetStrData(TCustomerTable, "CellNo").ToString)

                            Table.Cells(ColJ, 0).Text = TmpStr1.ToString
                            ColJ = ColJ + 1

                        End If

                        ' Runs once, for the first kept invoice: it clears LineTotals and writes
                        ' the first customer's label row. The label building repeats the change
                        ' branch, so an edit to one should be copied to the other.
                        If FTInvTmpCust = True Then
                            FTInvTmpCust = False

                            For J = 1 To 10
                                LineTotals(J) = 0.0
                            Next J

                            TmpCust = GetStrData(TInvoiceTable, "Cust_Id").ToString

                            LblMsg.Text = "Processing Customer: " & TmpCust.ToString.Trim
                            LblMsg.Refresh()

                            Table.Cells(ColJ, 0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, System.Drawing.FontStyle.Bold)
                            Table.Rows(ColJ).Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))

                            Table.Cells(ColJ, 0).SpanCols = 11
                            '/fill in new mailng label
                            TmpStr1 = ""
                            If TCustomerTable.Find("CUST_ID:" & PrepareStr(TmpCust.ToString), "CUSTOMER_CUSTID", False, False) Then
                                TmpStr1 = GetStrData(TCustomerTable, "Company").ToString.Trim & "  " & TmpCust.ToString.Trim
                            End If
                            '/check to see if UNIT # field is blank - skip it if so.
                            If TmpUnitno.ToString.Length > 0 Then
                                TmpStr1 = TmpStr1.ToString & "   UNIT #: " & TmpUnitno.ToString.Trim
                            End If
                            '/check for contact name - NOT required.
                            If GetStrData(TCustomerTable, "Contact").ToString.Trim.Length > 0 Then
                                TmpStr1 = TmpStr1.ToString & "   " & GetStrData(TCustomerTable, "Contact").ToString.Trim
                            End If

                            TmpStr1 = TmpStr1.ToString & "   TELEPHONE: " & ReturnPhoneFormat(GetStrData(TCustomerTable, "Phone").ToString) & "   FAX: " & ReturnPhoneFormat(GetStrData(TCustomerTable, "Fax").ToString) & "   CELL: " & ReturnPhoneFormat(GetStrData(TCustomerTable, "CellNo").ToString)

                            Table.Cells(ColJ, 0).Text = TmpStr1.ToString
                            ColJ = ColJ + 1
                        End If

                        '/GET FIELD DATA and print it here.
                        If TInvoiceTable.Get("InvDate").IsNull Then
                            Table.Cells(ColJ, 0).Text = " "
                        Else
                            Table.Cells(ColJ, 0).Text = Format(TInvoiceTable.Get("InvDate").Value, "MMM dd, yyyy")
                        End If
                        Table.Cells(ColJ, 1).Text = TempNum
                        Table.Cells(ColJ, 2).Text = GetStrData(TInvoiceTable, "UnitNo").ToString.Trim
                        Table.Cells(ColJ, 3).Text = Format(GetDoubleData(TInvoiceTable, "Parts"), "$###,###,##0.00")
                        Table.Cells(ColJ, 4).Text = Format(GetDoubleData(TInvoiceTable, "Labour"), "$###,###,##0.00")
                        Table.Cells(ColJ, 5).Text = Format(GetDoubleData(TInvoiceTable, "SubTot"), "$###,###,##0.00")
                        Table.Cells(ColJ, 6).Text = Format(GetDoubleData(TInvoiceTable, "Gst"), "$###,###,##0.00")
                        Table.Cells(ColJ, 7).Text = Format(GetDoubleData(TInvoiceTable, "Pst"), "$###,###,##0.00")
                        Table.Cells(ColJ, 8).Text = Format(GetDoubleData(TInvoiceTable, "Total"), "$###,###,##0.00")
                        Table.Cells(ColJ, 9).Text = Format(GetDoubleData(TInvoiceTable, "Outstand"), "$###,###,##0.00")

                        'ADD THE LINES TO the line Totals
                        LineTotals(1) = LineTotals(1) + GetDoubleData(TInvoiceTable, "Parts")
                        LineTotals(2) = LineTotals(2) + GetDoubleData(TInvoiceTable, "Labour")
                        LineTotals(3) = LineTotals(3) + GetDoubleData(TInvoiceTable, "SubTot")
                        LineTotals(4) = LineTotals(4) + GetDoubleData(TInvoiceTable, "Gst")
                        LineTotals(5) = LineTotals(5) + GetDoubleData(TInvoiceTable, "Pst")
                        LineTotals(6) = LineTotals(6) + GetDoubleData(TInvoiceTable, "Total")
                        ' Slots 7 and 8 both accumulate the outstanding amount; slot 8 is also
                        ' printed on each invoice row as a running figure, so outstanding amounts
                        ' of 100.00 then 50.25 show 100.00 and then 150.25 in column 10.
                        LineTotals(7) = LineTotals(7) + GetDoubleData(TInvoiceTable, "OutStand")
                        LineTotals(8) = LineTotals(8) + GetDoubleData(TInvoiceTable, "Outstand")

                        '/now to round off these numbers so they are the same as the printout
                        '/so there arent any off by one penny totals.
                        For J = 1 To 10
                            ' Rounding after every addition keeps sums in step with the printed
                            ' cents: rows of 1.004 and 2.004 print as 1.00 and 2.00 and the total
                            ' becomes 1.00 then 3.00, where the unrounded 3.008 would print as
                            ' 3.01.
                            LineTotals(J) = Math.Round(LineTotals(J), 2)
                        Next J

                        ' Set once any invoice is printed, so the closing totals block after the
                        ' loop is written only when a customer block was opened.
                        PrintLastTotals = True

                        Table.Cells(ColJ, 10).Text = Format(LineTotals(8), "$###,###,##0.00")

                        Table.Cells(ColJ, 11).Text = GetStrData(TInvoiceTable, "PONum").ToString.Trim
                        Table.Rows(ColJ).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, System.Drawing.FontStyle.Regular)
                        ColJ = ColJ + 1
                    End If
                End If
            Next I

            ' Closes the last customer block, which no customer change inside the loop can close;
            ' its layout matches the change branch.
            If PrintLastTotals = True Then
                '/print out previous totals
                Table.Cells(ColJ, 0).SpanCols = 12

                ColJ = ColJ + 1
                Table.Cells(ColJ, 0).SpanCols = 2
                Table.Rows(ColJ).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, System.Drawing.FontStyle.Bold)

                Table.Cells(ColJ, 0).Text = " CUSTOMER TOTALS:"
                Table.Cells(ColJ, 3).Text = Format(LineTotals(1), "$###,###,##0.00")
                Table.Cells(ColJ, 4).Text = Format(LineTotals(2), "$###,###,##0.00")
                Table.Cells(ColJ, 5).Text = Format(LineTotals(3), "$###,###,##0.00")
                Table.Cells(ColJ, 6).Text = Format(LineTotals(4), "$###,###,##0.00")
                Table.Cells(ColJ, 7).Text = Format(LineTotals(5), "$###,###,##0.00")
                Table.Cells(ColJ, 8).Text = Format(LineTotals(6), "$###,###,##0.00")
                Table.Cells(ColJ, 9).Text = Format(LineTotals(7), "$###,###,##0.00")
                Table.Cells(ColJ, 10).Text = Format(LineTotals(8), "$###,###,##0.00")
                ColJ = ColJ + 1

                '/add the LineTotals to GRAND TOTALS
                For J = 1 To 10
                    GrndTotals(J) = GrndTotals(J) + LineTotals(J)
                    GrndTotals(J) = Math.Round(GrndTotals(J), 2)
                Next J

                Table.Rows(ColJ).Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
                ColJ = ColJ + 1
                If ChkPageBreak.Checked = True AndAlso TmpCustId.ToString.Trim.Length = 0 Then
                    Table.Cells(ColJ, 0).SpanCols = 12
                    Table.Cells(ColJ, 0).Text = "  "
                    ColJ = ColJ + 1
                    Table.Cells(ColJ, 0).SpanCols = 12
                    Table.Cells(ColJ, 0).Text = "  "
                    ColJ = ColJ + 1
                    Table.Cells(ColJ, 0).SpanCols = 12
                    Table.Cells(ColJ, 0).Text = "  "
                    ColJ = ColJ + 1
                    Table.Cells(ColJ, 0).SpanCols = 12
                    Table.Cells(ColJ, 0).Text = "  "
                    ColJ = ColJ + 1
                    Table.Cells(ColJ, 0).SpanCols = 12
                    Table.Cells(ColJ, 0).Text = "  "
                    ColJ = ColJ + 1
                    ' When this runs, the forced break falls on the row the grand totals block
                    ' uses next, so the grand totals begin on their own page.
                    Table.Rows(ColJ).PageBreakBehavior = C1.C1Preview.PageBreakBehaviorEnum.MustBreak
                End If
            End If
        End If

        ' Grand totals appear only for the all-customers report; with a customer code, that
        ' customer's totals row is the last line.
        If TmpCustId.ToString.Trim.Length = 0 Then
            'print out Grand Totals
            Table.Cells(ColJ, 0).SpanCols = 12
            ColJ = ColJ + 1
            Table.Rows(ColJ).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, System.Drawing.FontStyle.Bold)
            Table.Cells(ColJ, 0).SpanCols = 2
            Table.Cells(ColJ, 0).Text = " GRAND TOTALS:"
            Table.Cells(ColJ, 3).Text = Format(GrndTotals(1), "$###,###,##0.00")
            Table.Cells(ColJ, 4).Text = Format(GrndTotals(2), "$###,###,##0.00")
            Table.Cells(ColJ, 5).Text = Format(GrndTotals(3), "$###,###,##0.00")
            Table.Cells(ColJ, 6).Text = Format(GrndTotals(4), "$###,###,##0.00")
            Table.Cells(ColJ, 7).Text = Format(GrndTotals(5), "$###,###,##0.00")
            Table.Cells(ColJ, 8).Text = Format(GrndTotals(6), "$###,###,##0.00")
            Table.Cells(ColJ, 9).Text = Format(GrndTotals(7), "$###,###,##0.00")
            Table.Cells(ColJ, 10).Text = Format(GrndTotals(8), "$###,###,##0.00")
        End If

        '****
        Table.CellStyle.FontSize = 9
        ' Styling is applied to the whole table after all rows exist.
        Table.CellStyle.Padding.All = "1mm"
        Table.Style.Borders.All = New C1.C1Preview.LineDef("1pt", System.Drawing.Color.Black)
        Table.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", System.Drawing.Color.Black)
        Table.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", System.Drawing.Color.Black)
        Table.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", System.Drawing.Color.Black)

        ' The table is appended to Pdoc.Body; nothing in this method clears Pdoc, so callers clear
        ' it between runs.
        Pdoc.Body.Children.Add(Table)

        ' Only the dataset is released here; the table is now a child of Pdoc.Body.
        DsInvTmp.Dispose()
        LblMsg.Visible = False

        GC.Collect()


    End Sub

End Class
