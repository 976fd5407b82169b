' Builds and shows a printable list of open customer deposits, for one customer or for all of
' them. The customer code box can be filled from a lookup dialog (F5 or double-click) and is
' checked against the CUSTOMER table when it loses focus. The preview and print buttons both call
' PrintDepList to fill the shared document Pdoc. They then generate it, hand it to a PreviewNew
' window and clear it, so each click starts from an empty document. Option Compare Text makes the
' "=" string tests case-insensitive, which the customer-change check inside PrintDepList relies
' on.
Option Compare Text
Imports C1.C1Preview
Imports VistaDB
Imports VistaDB.Provider
Public Class PrDeposit
#Region "Customer Lookup"
    ''' <summary>
    ''' Runs the customer lookup dialog and copies the chosen code into the box. The dialog's result
    ''' is read from the shared SysVar.iStrData. Setting it to " " beforehand means an OK without a
    ''' new value leaves " " rather than a code from an earlier lookup.
    ''' </summary>
    Private Sub LookCustomer()
        SysVar.iStrData = " "
        Dim LookC As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        '*************************************************************************
        If LookC.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        ' Disposed here because ShowDialog does not dispose a form when it closes.
        LookC.Dispose()
    End Sub
#End Region
    ''' <summary>
    ''' Pdoc is the form-level document that both buttons fill and clear, so it is released only
    ''' when the form closes.
    ''' </summary>
    Private Sub PrDeposit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub
    Private Sub PrDeposit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Turns Enter into Tab so the user moves through the fields with Enter. SuppressKeyPress
        ' keeps the original Enter from also reaching the focused control.
        If e.KeyCode = Keys.Return Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub PrDeposit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '********** Tool Tips ****************************************************
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Deposits List")
        ToolTip.SetToolTip(BtnPrint, "Print Deposits List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Deposits List")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")
        '*************************************************************************
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes a form shown modally, and the caller sees OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        '*************************************************************************
    End Sub
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        Dim PV1 As PreviewNew
        ' The buttons stay disabled while the report is built and shown, so a second click cannot
        ' start another build into the same Pdoc.
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False

        ''''' Create the output document
        Call PrintDepList()
        '
        Pdoc.Generate()
        '
        PV1 = New PreviewNew(Pdoc, "Print Deposits / Pre-Payments on File", False)
        ' Shown modally, so the Clear and button re-enable below run only after the preview window
        ' is closed.
        PV1.ShowDialog(Me)
        PV1.Dispose()
        '
        Pdoc.Clear()
        ' Order matters: PrintDepList fills Pdoc, Generate lays it out, the preview shows it, and
        ' Clear empties it so the next preview or print does not add a second copy of the tables.
        GC.Collect()
        '
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim PV2 As PreviewNew
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        '
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ''''' Create the output document
        Call PrintDepList()
        '*******************************************************
        'Printing Starts Here
        '
        Pdoc.Generate()
        '
        ''''' If you want the output document to autoprint, set the second parameter to True. 
        PV2 = New PreviewNew(Pdoc, "Print Deposits / Pre-Payments on file", True)
        ' The third argument is True here, where the preview button passes False. The window is
        ' shown modeless and disposed right after, then Pdoc is cleared the same way as for
        ' preview.
        PV2.Show(Me)
        PV2.Dispose()
        '
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
    End Sub
    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        Call LookCustomer()
    End Sub
    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            ' F5 is marked handled so the text box does no other processing of the key.
            Call LookCustomer()
        End If
    End Sub
    ''' <summary>
    ''' Runs when the box loses focus. A blank code is accepted and means "all customers". A
    ''' non-blank code is upper-cased, trimmed and passed through FillInSpace(…, 20), the same form
    ''' PrintDepList uses for its query. The code is then looked up for its COMPANY value.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim iStrData As String
        Dim iStrData2 As String
        '*************************************************************************
        iStrData = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()
        ' When the box is blank the name label is left cleared and no lookup is made.
        If iStrData.ToString.Trim.Length > 0 Then
            iStrData = FillInSpace(iStrData.ToString, 20)
            iStrData2 = ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", iStrData.ToString, "COMPANY", "").ToString.Trim
            If iStrData2.ToString.Trim.Length > 0 Then
                LblCustName.Text = iStrData2.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                ' An unknown code is cleared and the focus change is cancelled, so the user stays
                ' in the box. Since the box is now empty, the next attempt to leave it passes.
                e.Cancel = True
            End If
        End If
    End Sub
    '*************************************************************************************
    '*************************************************************************************
    '* Folling Procedure Loads Deposits List for Document to be viewed or printed.  
    '*************************************************************************************
    Private Sub PrintDepList()
        ' tbl1 becomes the page header repeated on every page; tbl2 holds the deposit rows, the
        ' customer subtotals and the grand total.
        Dim tbl1 As New RenderTable(Pdoc)
        Dim tbl2 As New RenderTable(Pdoc)
        '*************************************************************
        Dim iStrData As String
        Dim TempCust_ID As String
        Dim RowCtr As Integer
        Dim NewCust As Boolean
        Dim FirstCust As Boolean
        Dim i As Integer
        ' Both arrays are used at indexes 1 to 3 only (amount, applied, balance); index 0 is never
        ' touched.
        Dim CallTotal(3) As Double
        Dim GrandTotal(3) As Double
        Dim ColTotal As Integer
        '
        iStrData = TxtCust_Code.Text.ToString.Trim
        ' A code of 20 or more characters is used as typed; shorter ones go through FillInSpace to
        ' width 20 so the parameter matches how Validating looked the code up.
        If iStrData.ToString.Length > 0 And iStrData.ToString.Length < 20 Then
            iStrData = FillInSpace(iStrData.ToString, 20)
        End If
        '
        ' These properties define the printed area of the page.
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        '
        ' Add some page Headers.
        Pdoc.PageLayout.PageHeader = tbl1
        '
        With tbl1
            '
            ' Set up columns.
            .Cols(0).SizingMode = TableSizingModeEnum.Auto
            .Cols(1).SizingMode = TableSizingModeEnum.Auto
            .Cols(2).SizingMode = TableSizingModeEnum.Auto
            .Style.Spacing.Bottom = "2mm"
            ' Cell text alignment.
            .Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
            .Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
            .Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
            ' Span the first row across all columns and setup formatting.
            .Cells(0, 0).SpanCols = 3
            .Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
            .Cells(0, 0).Text = SysVar.iClientName.ToString.Trim 'Report Title, Or System Name
            .Cells(0, 0).Style.FontSize = 12
            .Cells(0, 0).Style.FontBold = True
            .Cells(0, 0).Style.FontUnderline = True
            '
            .Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy") 'Todays Date
            .Cells(1, 0).Style.FontSize = 10
            .Cells(1, 0).Style.FontBold = True
            .Cells(1, 1).Text = "CUSTOMER DEPOSITS LIST" 'Report Name
            .Cells(1, 1).Style.FontSize = 10
            .Cells(1, 1).Style.FontBold = True
            '
            .Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
            .Cells(1, 2).Style.FontSize = 10
            .Cells(1, 2).Style.FontBold = True
            '
        End With
        With tbl2
            ' Add a table header.
            .RowGroups(0, 1).PageHeader = True
            ' Set up some of the column headings.
            .Cells(0, 0).Text = "DATE"
            .Cells(0, 1).Text = "CUSTOMER CODE / NAME"
            .Cells(0, 2).Text = "AMOUNT"
            .Cells(0, 3).Text = "APPLIED"
            .Cells(0, 4).Text = "BALANCE"
            ' Set up column sizes.
            .Cols(0).Width = 1.1
            .Cols(1).Width = 3.2
            .Cols(2).Width = 1.4
            .Cols(3).Width = 1.2
            .Cols(4).Width = 1.2
            ' Set table header row formatting.
            .Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            .Rows(0).Style.TextAlignVert = AlignVertEnum.Center
            .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
            .Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        End With

        ' Row 0 holds the column titles, so data starts at row 1. RowCtr always points at the next
        ' empty row and is bumped after every row written.
        RowCtr = 1 'Row Counter will start at 1 because of Page Header.
        '
        NewCust = True
        FirstCust = False
        For i = 1 To 3
            GrandTotal(i) = 0.0
        Next i
        '
        LblMsg.Visible = True
        LblMsg.Text = "Processing Deposits List..."
        LblMsg.Refresh()
        Dim dsDeposit As New DataSet : Dim SQL As String
        Dim tadp1 As VistaDBDataAdapter

        Dim Fields As String = "CUST_ID, ZEROBAL, DEPDATE, PAYTYPE, AMOUNT, APPLIED, BALANCE"

        ' Only rows with ZEROBAL = False are read; with a code entered, only that customer's rows
        ' are read. ORDER BY CUST_ID is required because the loop below starts a new subtotal each
        ' time CUST_ID changes, so unsorted rows would split one customer into several groups.
        SQL = "SELECT " & Fields.ToString & " FROM DEPOSIT WHERE"
        If iStrData.ToString.Trim.Length > 0 Then
            SQL = SQL.ToString & " CUST_ID = @CustID AND ZEROBAL = False"
        Else
            SQL = SQL.ToString & " ZEROBAL = False"
        End If
        SQL = SQL.ToString & " ORDER BY CUST_ID"
        '
        Try
            tadp1 = New VistaDBDataAdapter
            tadp1.SelectCommand = New VistaDBCommand(SQL.ToString, SysVar.TConn)
            If iStrData.ToString.Trim.Length > 0 Then
                ' The code is passed as a parameter rather than pasted into the SQL text.
                tadp1.SelectCommand.Parameters.AddWithValue("@CustID", iStrData.ToString)
            End If
            tadp1.Fill(dsDeposit, "DEPOSIT")
            tadp1.Dispose()
        Catch emsg1 As Exception
            MsgBox(emsg1.Message, MsgBoxStyle.Critical, "Deposits Database Connection - SQL Error")
            ' After a failed query an empty DEPOSIT table is added, so the loop below runs zero
            ' times and the report still prints with $0.00 totals.
            If Not dsDeposit.Tables.Contains("DEPOSIT") Then dsDeposit.Tables.Add("DEPOSIT")
        End Try
        For i = 1 To 3
            CallTotal(i) = 0.0
        Next i
        TempCust_ID = ""
        ' Control-break loop. For customer A with rows 100.00 and 50.25 followed by customer B,
        ' B's first row triggers a subtotal row "CUSTOMER TOTALS: A" showing $150.25. The same row
        ' adds 150.25 to GrandTotal(1), resets CallTotal and switches TempCust_ID to B.
        For i = 0 To dsDeposit.Tables("DEPOSIT").Rows.Count - 1
            ' On the first row TempCust_ID is "" and NewCust is True, so no subtotal is printed;
            ' zero totals are added to the grand total and TempCust_ID takes the first code.
            If Not TempCust_ID.ToString.Trim.ToUpper = dsDeposit.Tables("DEPOSIT").Rows(i).Item("CUST_ID").ToString.Trim Then
                If NewCust = True Then
                    TempCust_ID = dsDeposit.Tables("DEPOSIT").Rows(i).Item("CUST_ID").ToString.Trim
                End If
                ' This next condition prints the Customer Total when the customer changes.
                If NewCust = False Then
                    tbl2.Cells(RowCtr, 0).SpanCols = 2
                    tbl2.Cells(RowCtr, 0).Text = " CUSTOMER TOTALS: " & TempCust_ID.ToString.Trim
                    ' "$###,###,##0.00" prints 1234.5 as $1,234.50 and 0 as $0.00.
                    tbl2.Cells(RowCtr, 2).Text = Format(CallTotal(1), "$###,###,##0.00")
                    tbl2.Cells(RowCtr, 3).Text = Format(CallTotal(2), "$###,###,##0.00")
                    tbl2.Cells(RowCtr, 4).Text = Format(CallTotal(3), "$###,###,##0.00")
                    tbl2.Cells(RowCtr, 2).Style.TextAlignHorz = AlignHorzEnum.Right
                    tbl2.Cells(RowCtr, 3).Style.TextAlignHorz = AlignHorzEnum.Right
                    tbl2.Cells(RowCtr, 4).Style.TextAlignHorz = AlignHorzEnum.Right
                    tbl2.Rows(RowCtr).Style.Font = New Font("Times New Roman", 9, FontStyle.Bold)
                    RowCtr = RowCtr + 1
                End If
                For ColTotal = 1 To 3
                    GrandTotal(ColTotal) = GrandTotal(ColTotal) + CallTotal(ColTotal)
                    GrandTotal(ColTotal) = System.Math.Round(GrandTotal(ColTotal), 2)
                Next ColTotal
                For ColTotal = 1 To 3
                    CallTotal(ColTotal) = 0.0
                Next ColTotal
                TempCust_ID = dsDeposit.Tables("DEPOSIT").Rows(i).Item("CUST_ID").ToString.Trim
            End If
            ' After the first row NewCust stays False for the rest of the loop, so every later
            ' change of customer prints a subtotal.
            NewCust = False
            LblMsg.Text = "Processing Customer: " & TempCust_ID.ToString.Trim
            LblMsg.Refresh()
            If Not IsDBNull(dsDeposit.Tables("DEPOSIT").Rows(i).Item("DEPDATE")) Then tbl2.Cells(RowCtr, 0).Text = Format(dsDeposit.Tables("DEPOSIT").Rows(i).Item("DEPDATE"), "MMM dd, yyyy")
            ' The padded form is used for the name lookup; the change test above trims both sides,
            ' so the padding does not make the next row look like a new customer.
            TempCust_ID = FillInSpace(TempCust_ID.ToString, 20)
            ' The company name is looked up once per deposit row, not once per customer.
            tbl2.Cells(RowCtr, 1).Text = TempCust_ID.ToString.Trim & "  " & ReturnNameOrDecription("CUSTOMER", "CUST_ID", TempCust_ID.ToString, "COMPANY", "").ToString.Trim
            tbl2.Cells(RowCtr, 2).Text = Format(dsDeposit.Tables("DEPOSIT").Rows(i).Item("AMOUNT"), "$###,###,##0.00")
            tbl2.Cells(RowCtr, 3).Text = Format(dsDeposit.Tables("DEPOSIT").Rows(i).Item("APPLIED"), "$###,###,##0.00")
            tbl2.Cells(RowCtr, 4).Text = Format(dsDeposit.Tables("DEPOSIT").Rows(i).Item("BALANCE"), "$###,###,##0.00")
            '
            CallTotal(1) += dsDeposit.Tables("DEPOSIT").Rows(i).Item("AMOUNT")
            CallTotal(2) += dsDeposit.Tables("DEPOSIT").Rows(i).Item("APPLIED")
            CallTotal(3) += dsDeposit.Tables("DEPOSIT").Rows(i).Item("BALANCE")
            tbl2.Cells(RowCtr, 2).Style.TextAlignHorz = AlignHorzEnum.Right
            tbl2.Cells(RowCtr, 3).Style.TextAlignHorz = AlignHorzEnum.Right
            tbl2.Cells(RowCtr, 4).Style.TextAlignHorz = AlignHorzEnum.Right
            tbl2.Rows(RowCtr).Style.Font = New Font("Times New Roman", 9, FontStyle.Regular)
            For ColTotal = 1 To 3
                CallTotal(ColTotal) = System.Math.Round(CallTotal(ColTotal), 2)
            Next ColTotal
            ' Adding the line to row Counter.
            RowCtr = RowCtr + 1
            ' FirstCust records that at least one row was written. This makes the subtotal after
            ' the loop appear only when there was data.
            FirstCust = True
        Next i
        ' Now for Last Customer.
        If FirstCust = True Then
            tbl2.Cells(RowCtr, 0).SpanCols = 2
            tbl2.Cells(RowCtr, 0).Text = " CUSTOMER TOTALS: " & TempCust_ID.ToString.Trim
            tbl2.Cells(RowCtr, 2).Text = Format(CallTotal(1), "$###,###,##0.00")
            tbl2.Cells(RowCtr, 3).Text = Format(CallTotal(2), "$###,###,##0.00")
            tbl2.Cells(RowCtr, 4).Text = Format(CallTotal(3), "$###,###,##0.00")
            tbl2.Cells(RowCtr, 2).Style.TextAlignHorz = AlignHorzEnum.Right
            tbl2.Cells(RowCtr, 3).Style.TextAlignHorz = AlignHorzEnum.Right
            tbl2.Cells(RowCtr, 4).Style.TextAlignHorz = AlignHorzEnum.Right
            tbl2.Rows(RowCtr).Style.Font = New Font("Times New Roman", 9, FontStyle.Bold)
            RowCtr = RowCtr + 1
            For ColTotal = 1 To 3
                GrandTotal(ColTotal) = GrandTotal(ColTotal) + CallTotal(ColTotal)
                GrandTotal(ColTotal) = System.Math.Round(GrandTotal(ColTotal), 2)
            Next ColTotal
            For ColTotal = 1 To 3
                CallTotal(ColTotal) = 0.0
            Next ColTotal
        End If ' Add a row for grand totals.
        ' A blank five-column row separates the last subtotal from the grand total. With no data
        ' this spacer lands on row 1 and the $0.00 grand total on row 2.
        tbl2.Cells(RowCtr, 0).SpanCols = 5
        tbl2.Cells(RowCtr, 0).Text = "  "
        RowCtr = RowCtr + 1
        tbl2.Cells(RowCtr, 0).SpanCols = 2
        tbl2.Cells(RowCtr, 0).Text = " TOTAL DEPOSITS ON FILE:"
        tbl2.Cells(RowCtr, 2).Text = Format(GrandTotal(1), "$###,###,##0.00")
        tbl2.Cells(RowCtr, 3).Text = Format(GrandTotal(2), "$###,###,##0.00")
        tbl2.Cells(RowCtr, 4).Text = Format(GrandTotal(3), "$###,###,##0.00")
        tbl2.Cells(RowCtr, 2).Style.TextAlignHorz = AlignHorzEnum.Right
        tbl2.Cells(RowCtr, 3).Style.TextAlignHorz = AlignHorzEnum.Right
        tbl2.Cells(RowCtr, 4).Style.TextAlignHorz = AlignHorzEnum.Right
        tbl2.Rows(RowCtr).Style.Font = New Font("Times New Roman", 9, FontStyle.Bold)
        '
        tbl2.CellStyle.FontSize = 9
        tbl2.CellStyle.Padding.All = "1mm"
        tbl2.Style.Borders.All = New LineDef("1pt", Color.Black)
        tbl2.Style.GridLines.All = New LineDef("1pt", Color.Black)
        tbl2.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        tbl2.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' The table joins the document body only now. Pdoc.Generate in the button handlers lays it
        ' out, and Clear removes it again after display.
        Pdoc.Body.Children.Add(tbl2)
        dsDeposit.Dispose()
        LblMsg.Visible = False
    End Sub
End Class
