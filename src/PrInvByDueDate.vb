' Builds a landscape report of non-void invoices whose due date falls in a chosen range, grouped
' by customer with per-customer and grand totals. The report can be limited to one customer and
' can include bad-debt invoices. The form collects and validates the inputs. Preview and Print
' both run ValidateRepDataInput, lock the controls with BtnSet, fill the shared document Pdoc
' through PrintInvListDue, generate it and pass it to PreviewNew, then clear Pdoc so the next run
' starts empty. Option Compare Text makes the = and <> string comparisons here case-insensitive,
' including the customer-change test in PrintInvListDue.
Option Compare Text
Imports System.Data.Common
Imports System.ComponentModel
Imports C1.C1Preview

Public Class PrInvByDueDate

    ''' <summary>
    ''' Opens the customer lookup seeded with the current text. The shared iStrData is reset first
    ''' so a value from an earlier lookup is not reused. The text box takes iStrData only when the
    ''' dialog returns OK, so Cancel leaves the code unchanged.
    ''' </summary>
    Private Sub LookCustomer()
        iStrData = " "
        Dim FLook As New LookCust(TxtCust_Code.Text.ToString(), "CUSTID")
        Dim Response As DialogResult = FLook.ShowDialog()
        If (Response = Windows.Forms.DialogResult.OK) Then
            TxtCust_Code.Text = iStrData.ToString
        End If
        FLook.Dispose()
    End Sub

    ''' <summary>
    ''' Releases the print document used by this form when the form closes.
    ''' </summary>
    Private Sub PrInvByDueDate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrInvByDueDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Turns Enter into Tab so the user can move through the fields with Enter; suppressing the
        ' key press keeps the Enter itself from reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrInvByDueDate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Invoice List by Invoice Due Date")
        ToolTip.SetToolTip(BtnPrint, "Print Invoice List by Invoice Due Date directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Invoice List by Invoice Due Date")

        ToolTip.SetToolTip(C1DFromDate, "Print From Invoice due Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Invoice Due Date")

        ToolTip.SetToolTip(ChkBadDebt, "Include Invoice(s) Marked as Bad Debt")

        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")

        'set defaults
        TxtCust_Code.Clear()
        ' Codes are forced to upper case as they are typed, matching the upper-cased value checked
        ' in TxtCust_Code_Validating.
        TxtCust_Code.CharacterCasing = CharacterCasing.Upper

        ' The default range runs from 30 days before today through today.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Checks To first, then From, then their order, stopping at the first failure so only one
    ''' message is shown. Times are dropped before comparing, so From equal to To is accepted as a
    ''' one-day range.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim lRetVal As Boolean = True

        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Due Date!", MsgBoxStyle.OkOnly, "TO Invoice Due Date Validation")
            lRetVal = False
        End If

        If lRetVal Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Invoice Due Date!", MsgBoxStyle.OkOnly, "From Invoice Due Date Validation")
                lRetVal = False
            End If
        End If

        If lRetVal Then
            ' Both values are known to be non-null here, because either earlier check would have
            ' set lRetVal to False.
            Dim StartDate As Date = CDate(C1DFromDate.Value)
            Dim EndDate As Date = CDate(C1DToDate.Value)

            If StartDate.Date > EndDate.Date Then
                MsgBox("Error in Invoice Due Date Range!", MsgBoxStyle.OkOnly, "Invoice Due Date Range Validation")
                lRetVal = False
            End If
        End If

        Return lRetVal
    End Function

    ''' <summary>
    ''' Disables the buttons and the date and customer inputs while a report is being built, so a
    ''' second click cannot start another run on the same Pdoc.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog and tells the
        ' caller it ended normally.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() = True Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            ' Order matters: PrintInvListDue adds content to Pdoc, Generate lays it out, and the
            ' preview must finish before Clear empties the document. Without Clear, the next run
            ' would add a second table to the same document.
            PrintInvListDue()
            Pdoc.Generate()
            Dim FPR As New PreviewNew(Pdoc, "Invoice List by Invoice Due Date", False)
            FPR.ShowDialog(Me)
            FPR.Dispose()
            Pdoc.Clear()
            GC.Collect()
            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() = True Then
            BtnSet(False)
            Cursor.Current = Cursors.WaitCursor
            PrintInvListDue()
            Pdoc.Generate()
            ' Uses the same build, generate and clear sequence as BtnPreview_Click, with True as
            ' the third PreviewNew argument and the form shown with Show instead of ShowDialog.
            Dim FPR As New PreviewNew(Pdoc, "Invoice List by Invoice Due Date", True)
            FPR.Show(Me)
            FPR.Dispose()
            Pdoc.Clear()
            GC.Collect()
            ' Focus returns to this form once the output form has been shown.
            Me.Focus()
            Cursor.Current = Cursors.Default
            BtnSet(True)
        End If
    End Sub

    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            ' F5 and double-click both open the same lookup.
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        ' An empty code is allowed and means all customers. A non-empty code is trimmed,
        ' upper-cased and padded with FillInSpace to 20 characters before the CUSTOMER lookup, the
        ' same width PrintInvListDue uses.
        Dim iClient_ID As String = TxtCust_Code.Text.ToString().ToUpper().Trim

        LblCustName.ResetText()

        If iClient_ID.ToString().Trim.Length > 0 Then
            iClient_ID = FillInSpace(iClient_ID.ToString(), 20)
            Dim iClient_Name As String = ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", iClient_ID.ToString(), "COMPANY", "").ToString().Trim

            If iClient_Name.ToString().Trim.Length > 0 Then
                LblCustName.Text = iClient_Name.ToString().Trim
            Else
                ' An unknown code is cleared and e.Cancel keeps focus in the box, so the user must
                ' enter a valid code or leave it blank to move on.
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                e.Cancel = True  'restore focus - make focus control still active instead
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills Pdoc with a page header and one table. Row 0 holds column headings repeated on every
    ''' page. Each customer then gets a shaded name row, one row per invoice and a totals row,
    ''' followed at the end by a blank row and grand totals. Rows follow the query order, which is
    ''' sorted by customer so each customer forms one contiguous group.
    ''' </summary>
    Private Sub PrintInvListDue()
        Dim iRowCnt As Integer
        Dim sCustomer As String
        Dim iCustomerID As String
        Dim iCustID As String
        ' Slots 1 to 7 hold parts, labour, service calls, subtotal, supplies, total and
        ' outstanding balance, printed in table columns 3 to 9; slot 0 is not used. dLineTot is
        ' the current customer's running sum and dGrandTot the sum over finished customers.
        Dim dLineTot(7) As Double
        Dim dGrandTot(7) As Double

        iCustomerID = TxtCust_Code.Text.ToString().Trim
        ' Codes shorter than 20 characters are padded to the width used in TxtCust_Code_Validating
        ' before they go into the query; an empty code leaves the query unfiltered by customer.
        If iCustomerID.ToString().Length > 0 Then
            If iCustomerID.ToString().Length < 20 Then
                iCustomerID = FillInSpace(iCustomerID.ToString(), 20)
            End If
        End If
        'Setup Report Heading
        Dim PrHead As New RenderTable(Pdoc)
        Dim PrTable As New RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        ' PrHead is the page header, so it is drawn on each page. Row 0 holds iClientName across
        ' all three columns, row 1 the date, title and page number, and row 2 the chosen due-date
        ' range.
        Pdoc.PageLayout.PageHeader = PrHead
        PrHead.Cols(0).SizingMode = TableSizingModeEnum.Star
        PrHead.Cols(1).SizingMode = TableSizingModeEnum.Star
        PrHead.Cols(2).SizingMode = TableSizingModeEnum.Star

        PrHead.Style.Spacing.Bottom = "2mm"

        PrHead.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        PrHead.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        PrHead.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        'Company at top
        PrHead.Cells(0, 0).SpanCols = 3
        PrHead.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        PrHead.Cells(0, 0).Text = iClientName.ToString().Trim
        PrHead.Cells(0, 0).Style.FontSize = 12
        PrHead.Cells(0, 0).Style.FontBold = True
        PrHead.Cells(0, 0).Style.FontUnderline = True
        '
        PrHead.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        PrHead.Cells(1, 0).Style.FontSize = 10
        PrHead.Cells(1, 0).Style.FontBold = True
        PrHead.Cells(1, 1).Text = "INVOICE LIST BY INVOICE DUE DATE"
        PrHead.Cells(1, 1).Style.FontSize = 10
        PrHead.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags the print document replaces with numbers when the
        ' pages are laid out.
        PrHead.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        PrHead.Cells(1, 2).Style.FontSize = 10
        PrHead.Cells(1, 2).Style.FontBold = True
        '
        PrHead.Cells(2, 0).SpanCols = 3
        PrHead.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        PrHead.Cells(2, 0).Text = "From Invoice Due Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        PrHead.Cells(2, 0).Style.FontSize = 10
        PrHead.Cells(2, 0).Style.FontBold = True

        ' Marks row 0 as a header group so the column titles repeat at the top of every page the
        ' table spans.
        PrTable.RowGroups(0, 1).PageHeader = True

        PrTable.Cells(0, 0).Text = "DUE DATE"
        PrTable.Cells(0, 1).Text = "INVOICE"
        PrTable.Cells(0, 2).Text = "INV. DATE"
        PrTable.Cells(0, 3).Text = "PARTS"
        ' The spelling of the labour heading follows RetIsItUS; the data field read below is
        ' LABOUR either way.
        PrTable.Cells(0, 4).Text = IIf(RetIsItUS = True, "LABOR", "LABOUR")
        PrTable.Cells(0, 5).Text = "SERVICE CALLS"
        PrTable.Cells(0, 6).Text = "SUB-TOTAL"
        PrTable.Cells(0, 7).Text = "SUPPLIES"
        PrTable.Cells(0, 8).Text = "TOTAL"
        PrTable.Cells(0, 9).Text = "BALANCE"

        PrTable.Cols(0).Width = 1.0
        PrTable.Cols(1).Width = 0.8
        PrTable.Cols(2).Width = 1.0
        PrTable.Cols(3).Width = 1.0
        PrTable.Cols(4).Width = 1.0
        PrTable.Cols(5).Width = 1.0
        PrTable.Cols(6).Width = 1.0
        PrTable.Cols(7).Width = 1.0
        PrTable.Cols(8).Width = 1.0
        PrTable.Cols(9).Width = 1.0

        PrTable.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        PrTable.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        PrTable.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        PrTable.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        PrTable.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        PrTable.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        PrTable.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        PrTable.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        PrTable.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right
        PrTable.Cols(8).Style.TextAlignHorz = AlignHorzEnum.Right
        PrTable.Cols(9).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Row 0 holds the headings, so data starts at row 1. For customer A with two invoices and
        ' B with one, the rows are: A name 1, details 2-3, A totals 4, B name 5, detail 6, B
        ' totals 7, blank 8, grand totals 9.
        iRowCnt = 1

        'get invoice data 
        Dim dStartDate As Date
        Dim dEndDate As Date

        Dim bNewCustomer As Boolean
        Dim bPrintedCustLine As Boolean

        Dim lCol As Long

        bNewCustomer = True
        bPrintedCustLine = False
        For lCol = 1 To 7
            dGrandTot(lCol) = 0
        Next lCol

        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..."
        LblMsg.Refresh()

        ' The names are the reverse of their roles: dStartDate takes the To date and is the upper
        ' bound, while dEndDate takes the From date and is the lower bound. Both bounds are
        ' inclusive in the query.
        dStartDate = C1DToDate.Value
        dEndDate = C1DFromDate.Value

        Dim ds As New DataSet

        'Set up SQL statement Invoice record
        Dim lField As String = "CUST_ID, INVOICE, INVDATE, DUEDATE, PARTS, LABOUR, SUBTOT, SUPPLIES, TOTAL, OUTSTAND, VOID, BADDEBT, SERVICECALL"
        ' The query always excludes void invoices and excludes bad debts unless ChkBadDebt is
        ' checked. It sorts by customer first, which the group-change test below needs; without
        ' that order one customer could be split into several groups.
        Dim SqlStr As String = "SELECT " & lField.ToString & " FROM INVOICE WHERE"

        If iCustomerID.ToString.Trim.Length > 0 Then
            'we have a data range
            SqlStr = SqlStr.ToString & " CUST_ID = " & PrepareStr(iCustomerID.ToString()) & " AND (DUEDATE >= '" & RetDBFromDateFormatTime(dEndDate.Date) & "' AND DUEDATE <= '" & RetDBDateFormatTime(dStartDate.Date) & "')"
        Else
            'we have a data range
            SqlStr = SqlStr.ToString & " (DUEDATE >= '" & RetDBFromDateFormatTime(dEndDate.Date) & "' AND DUEDATE <= '" & RetDBDateFormatTime(dStartDate.Date) & "')"
        End If

        SqlStr = SqlStr.ToString & " AND VOID = False"

        If ChkBadDebt.Checked = False Then
            SqlStr = SqlStr.ToString & " AND BADDEBT = False"
        End If

        SqlStr = SqlStr.ToString & " ORDER BY CUST_ID, DUEDATE, INVOICE"

        Dim i As Integer

        Try
            ' The adapter reads through the connection TConn into an INVOICE table in ds.
            Dim adapter As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(SqlStr.ToString(), TConn)}
            adapter.Fill(ds, "INVOICE")
            adapter.Dispose()
        Catch myerror As Exception
            MsgBox(myerror.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            ' If the query fails, an empty INVOICE table is added so the loop runs zero times and
            ' the report still prints, with zero grand totals.
            If Not ds.Tables.Contains("INVOICE") Then ds.Tables.Add("INVOICE")
        End Try

        ' Starts empty so the first row always counts as a customer change.
        iCustID = ""

        For i = 0 To ds.Tables("INVOICE").Rows.Count - 1
            'first change group
            If iCustID.ToString.Trim.ToUpper <> ds.Tables("INVOICE").Rows(i)("CUST_ID").ToString().Trim Then
                ' bNewCustomer is True only for the first row; it stops a totals row from being
                ' written before any customer has been read.
                If bNewCustomer Then
                    iCustID = ds.Tables("INVOICE").Rows(i)("CUST_ID").ToString().Trim
                End If
                'first time thru skip else totals - end of customers
                If Not bNewCustomer Then
                    ' Writes the finished customer's totals before the next customer's heading;
                    ' iCustID still holds the previous code here.
                    PrTable.Cells(iRowCnt, 0).SpanCols = 2
                    PrTable.Rows(iRowCnt).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
                    PrTable.Cells(iRowCnt, 0).Text = " CUSTOMER TOTALS: " & iCustID.ToString().Trim

                    PrTable.Cells(iRowCnt, 3).Text = Format(dLineTot(1), "$###,###,##0.00")
                    PrTable.Cells(iRowCnt, 4).Text = Format(dLineTot(2), "$###,###,##0.00")
                    PrTable.Cells(iRowCnt, 5).Text = Format(dLineTot(3), "$###,###,##0.00")
                    PrTable.Cells(iRowCnt, 6).Text = Format(dLineTot(4), "$###,###,##0.00")
                    PrTable.Cells(iRowCnt, 7).Text = Format(dLineTot(5), "$###,###,##0.00")
                    PrTable.Cells(iRowCnt, 8).Text = Format(dLineTot(6), "$###,###,##0.00")
                    PrTable.Cells(iRowCnt, 9).Text = Format(dLineTot(7), "$###,###,##0.00")
                    iRowCnt += 1
                End If
                ' From here on iCustID is the new customer. It is padded to 20 characters below
                ' for the name lookup, but the change test trims it, so the padding does not cause
                ' false changes.
                iCustID = ds.Tables("INVOICE").Rows(i)("CUST_ID").ToString().Trim
                LblMsg.Text = "Processing Customer: " & iCustID.ToString().Trim
                LblMsg.Refresh()

                PrTable.Cells(iRowCnt, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                PrTable.Rows(iRowCnt).Style.BackColor = Color.FromArgb(225, 225, 225)
                ' The name row spans all ten columns and is shaded like the heading row.
                PrTable.Cells(iRowCnt, 0).SpanCols = 10

                iCustID = FillInSpace(iCustID.ToString, 20)
                sCustomer = ReturnNameOrDecription("CUSTOMER", "CUST_ID", iCustID.ToString, "COMPANY", "").ToString().Trim & "  " & iCustID.ToString().Trim
                PrTable.Cells(iRowCnt, 0).Text = sCustomer.ToString

                iRowCnt += 1

                ' The previous customer's sums are added into the grand totals and then cleared;
                ' on the first change dLineTot is still all zero, so nothing is added. Rounding to
                ' 2 places after each add keeps the Double sums at whole cents.
                For lCol = 1 To 7
                    dGrandTot(lCol) = dGrandTot(lCol) + dLineTot(lCol)
                    dGrandTot(lCol) = Math.Round(dGrandTot(lCol), 2)
                Next lCol

                For lCol = 1 To 7
                    dLineTot(lCol) = 0
                Next lCol

            End If

            bNewCustomer = False

            'detail pages
            If Not IsDBNull(ds.Tables("INVOICE").Rows(i)("DUEDATE")) Then
                ' A null due date or invoice date leaves the cell blank. Amounts use the pattern
                ' "$###,###,##0.00", so 1234.5 prints as "$1,234.50" and 0 as "$0.00".
                PrTable.Cells(iRowCnt, 0).Text = Format(ds.Tables("INVOICE").Rows(i)("DUEDATE"), "MMM dd, yyyy")
            End If
            PrTable.Cells(iRowCnt, 1).Text = ds.Tables("INVOICE").Rows(i)("INVOICE")
            If Not IsDBNull(ds.Tables("INVOICE").Rows(i)("INVDATE")) Then
                PrTable.Cells(iRowCnt, 2).Text = Format(ds.Tables("INVOICE").Rows(i)("INVDATE"), "MMM dd, yyyy")
            End If
            PrTable.Cells(iRowCnt, 3).Text = Format(ds.Tables("INVOICE").Rows(i)("PARTS"), "$###,###,##0.00")
            PrTable.Cells(iRowCnt, 4).Text = Format(ds.Tables("INVOICE").Rows(i)("LABOUR"), "$###,###,##0.00")
            PrTable.Cells(iRowCnt, 5).Text = Format(ds.Tables("INVOICE").Rows(i)("SERVICECALL"), "$###,###,##0.00")
            PrTable.Cells(iRowCnt, 6).Text = Format(ds.Tables("INVOICE").Rows(i)("SUBTOT"), "$###,###,##0.00")
            PrTable.Cells(iRowCnt, 7).Text = Format(ds.Tables("INVOICE").Rows(i)("SUPPLIES"), "$###,###,##0.00")
            PrTable.Cells(iRowCnt, 8).Text = Format(ds.Tables("INVOICE").Rows(i)("TOTAL"), "$###,###,##0.00")
            PrTable.Cells(iRowCnt, 9).Text = Format(ds.Tables("INVOICE").Rows(i)("OUTSTAND"), "$###,###,##0.00")

            PrTable.Rows(iRowCnt).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Regular)

            ' Each amount is added to the customer's running sums, and each sum is then rounded to
            ' cents so floating-point drift does not build up over many invoices.
            dLineTot(1) += ds.Tables("INVOICE").Rows(i)("PARTS")
            dLineTot(2) += ds.Tables("INVOICE").Rows(i)("LABOUR")
            dLineTot(3) += ds.Tables("INVOICE").Rows(i)("SERVICECALL")
            dLineTot(4) += ds.Tables("INVOICE").Rows(i)("SUBTOT")
            dLineTot(5) += ds.Tables("INVOICE").Rows(i)("SUPPLIES")
            dLineTot(6) += ds.Tables("INVOICE").Rows(i)("TOTAL")
            dLineTot(7) += ds.Tables("INVOICE").Rows(i)("OUTSTAND")

            For lCol = 1 To 7
                dLineTot(lCol) = Math.Round(dLineTot(lCol), 2)
            Next lCol

            iRowCnt += 1
            bPrintedCustLine = True

        Next

        ' The last customer's totals are never written inside the loop, because that happens only
        ' when a later customer appears. bPrintedCustLine is True once at least one invoice has
        ' been read, so an empty result skips this block.
        If bPrintedCustLine = True Then
            'last customer totals
            PrTable.Cells(iRowCnt, 0).SpanCols = 2
            PrTable.Rows(iRowCnt).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)

            PrTable.Cells(iRowCnt, 0).Text = " CUSTOMER TOTALS: " & iCustID.ToString().Trim

            PrTable.Cells(iRowCnt, 3).Text = Format(dLineTot(1), "$###,###,##0.00")
            PrTable.Cells(iRowCnt, 4).Text = Format(dLineTot(2), "$###,###,##0.00")
            PrTable.Cells(iRowCnt, 5).Text = Format(dLineTot(3), "$###,###,##0.00")
            PrTable.Cells(iRowCnt, 6).Text = Format(dLineTot(4), "$###,###,##0.00")
            PrTable.Cells(iRowCnt, 7).Text = Format(dLineTot(5), "$###,###,##0.00")
            PrTable.Cells(iRowCnt, 8).Text = Format(dLineTot(6), "$###,###,##0.00")
            PrTable.Cells(iRowCnt, 9).Text = Format(dLineTot(7), "$###,###,##0.00")

            iRowCnt += 1

            For lCol = 1 To 7
                dGrandTot(lCol) = dGrandTot(lCol) + dLineTot(lCol)
                dGrandTot(lCol) = Math.Round(dGrandTot(lCol), 2)
            Next lCol
        End If

        'blank line
        PrTable.Cells(iRowCnt, 0).SpanCols = 10
        ' A spacer row spanning the full width separates the last customer from the grand totals,
        ' which are printed even when no invoices matched.
        PrTable.Cells(iRowCnt, 0).Text = "  "
        iRowCnt += 1
        '
        PrTable.Rows(iRowCnt).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        PrTable.Cells(iRowCnt, 0).SpanCols = 2
        PrTable.Cells(iRowCnt, 0).Text = " GRAND TOTALS:"

        PrTable.Cells(iRowCnt, 3).Text = Format(dGrandTot(1), "$###,###,##0.00")
        PrTable.Cells(iRowCnt, 4).Text = Format(dGrandTot(2), "$###,###,##0.00")
        PrTable.Cells(iRowCnt, 5).Text = Format(dGrandTot(3), "$###,###,##0.00")
        PrTable.Cells(iRowCnt, 6).Text = Format(dGrandTot(4), "$###,###,##0.00")
        PrTable.Cells(iRowCnt, 7).Text = Format(dGrandTot(5), "$###,###,##0.00")
        PrTable.Cells(iRowCnt, 8).Text = Format(dGrandTot(6), "$###,###,##0.00")
        PrTable.Cells(iRowCnt, 9).Text = Format(dGrandTot(7), "$###,###,##0.00")

        'Format Report
        PrTable.CellStyle.FontSize = 9

        ' Cell, border and grid styles are set after the rows are filled and apply to the whole
        ' table.
        PrTable.CellStyle.Padding.All = "1mm"
        PrTable.Style.Borders.All = New LineDef("1pt", Color.Black)
        PrTable.Style.GridLines.All = New LineDef("1pt", Color.Black)
        PrTable.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        PrTable.Style.GridLines.Vert = New LineDef("1pt", Color.Black)

        ' Adding the table to the body is what puts the rows into Pdoc; the caller still has to
        ' call Generate before showing it.
        Pdoc.Body.Children.Add(PrTable)
        ds.Dispose()
        LblMsg.Visible = False
        GC.Collect()
    End Sub

End Class
