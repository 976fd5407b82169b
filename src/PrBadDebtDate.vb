' Builds a landscape report of written-off invoices whose write-off date falls in a chosen range,
' optionally limited to one customer, and shows it for preview or printing. Preview and Print both
' check the dates with PrValBDDates, lock the inputs with BtnSet, fill the shared Pdoc through
' PrBadDebtList, generate it, pass it to PreviewNew, and then clear Pdoc so the next run starts
' empty. PrBadDebtList loads matching INVOICE rows into a DataSet, writes one grid row per invoice
' plus a totals row, and attaches the grid to Pdoc's body. The customer box is filled from the
' LookCust dialog through the shared SysVar.iStrData and is checked against the CUSTOMER table
' when it loses focus.
Imports System
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports C1.C1Preview

Public Class PrBadDebtDate

    Private Sub LookCustomer()
        ' The chosen code comes back through the shared SysVar.iStrData, so that value is reset
        ' here before the dialog opens.
        SysVar.iStrData = " "
        ' The current box text is passed to the lookup as its starting value.
        Dim iLookCust As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        If iLookCust.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        iLookCust.Dispose()
    End Sub

    ''' <summary>
    ''' Returns True only if both dates hold a value and From is not after To. Each later check runs
    ''' only while lValidDataEntered is still True, so at most one message is shown. Only the date
    ''' parts are compared, so From and To set to the same day pass even if their times differ.
    ''' </summary>
    Private Function PrValBDDates() As Boolean
        Dim lValidDataEntered As Boolean = True
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Write-Off (Bad Debt) Date!", MsgBoxStyle.OkOnly, "TO Write-Off (Bad Debt) Date Validation")
            lValidDataEntered = False
        End If
        If lValidDataEntered AndAlso C1DFromDate.ValueIsDbNull Then
            MsgBox("Error in From Write-Off (Bad Debt) Date!", MsgBoxStyle.OkOnly, "From Write-Off (Bad Debt) Date Validation")
            lValidDataEntered = False
        End If
        If lValidDataEntered Then
            Dim iFromDate As DateTime = CDate(C1DFromDate.Value)
            Dim iToDate As DateTime = CDate(C1DToDate.Value)
            If iFromDate.Date > iToDate.Date Then
                MsgBox("Error in Write-Off (Bad Debt) Date Range!", MsgBoxStyle.OkOnly, "Write-Off (Bad Debt) Date Range Validation")
                lValidDataEntered = False
            End If
        End If
        PrValBDDates = lValidDataEntered
    End Function

    ''' <summary>
    ''' Turns the buttons and inputs off or on together, so a second Preview or Print cannot start
    ''' while Pdoc is being built.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
    End Sub

    Private Sub PrBadDebtDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Bad Debt List by Write-Off Date (Bad Debt Date)")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Bad Debt List by Write-Off Date (Bad Debt Date) directly to Printer")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview Bad Debt List by Write-Off Date (Bad Debt Date)")
        ToolTip.SetToolTip(Me.TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer list")
        ToolTip.SetToolTip(Me.C1DFromDate, "Enter From Write-Off (Bad Debt) Date to Select Written Off Invoices from")
        ToolTip.SetToolTip(Me.C1DToDate, "Enter TO Write-Off (Bad Debt) Date to Select Written Off Invoices to")
        TxtCust_Code.Clear()
        TxtCust_Code.CharacterCasing = CharacterCasing.Upper
        ' The default range covers the last 30 days: From is today minus 30 days and To is today,
        ' both with no time part.
        C1DFromDate.Value = VB.DateAdd(VB.DateInterval.Day, -30, VB.Now.Date)
        C1DToDate.Value = VB.Now.Date
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub PrBadDebtDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into Tab so it moves focus to the next control. SuppressKeyPress
            ' keeps the Enter from reaching the focused control.
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrBadDebtDate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc is disposed only when the form closes, because each Preview or Print run reuses it
        ' and only clears it.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        ' ShowDialog is modal, so Pdoc.Clear and re-enabling the controls happen only after the
        ' viewer is closed.
        If Me.PrValBDDates = True Then
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            BtnSet(False)
            PrBadDebtList()
            Pdoc.Generate()
            Dim iPrev As New PreviewNew(Pdoc, "Print Bad Debt List by Write-Off Date (Bad Debt Date)", False)
            iPrev.ShowDialog(Me)
            iPrev.Dispose()
            Pdoc.Clear()
            GC.Collect()
            BtnSet(True)
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        ' Follows the same steps as Preview, except that PreviewNew receives True and is opened
        ' with Show instead of ShowDialog.
        If Me.PrValBDDates = True Then
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            BtnSet(False)
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            PrBadDebtList()
            Pdoc.Generate()
            Dim iPrev As New PreviewNew(Pdoc, "Print Bad Debt List by Write-Off Date (Bad Debt Date)", True)
            iPrev.Show(Me)
            iPrev.Dispose()
            Pdoc.Clear()
            GC.Collect()
            Me.Focus()
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            BtnSet(True)
        End If
    End Sub

    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    ''' <summary>
    ''' An empty box is accepted and just clears the name label. A non-empty code is looked up in
    ''' CUSTOMER by CUST_ID to get COMPANY. An empty result counts as not found: the box is cleared
    ''' and e.Cancel keeps focus in it.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim str_validate As String
        str_validate = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()
        If str_validate.ToString.Trim.Length > 0 Then
            ' The code goes through SysFunc.FillInSpace with 20 before the lookup, the same form
            ' PrBadDebtList uses for its query parameter.
            str_validate = SysFunc.FillInSpace(str_validate.ToString, 20)
            Dim Str_Name As String = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", str_validate.ToString, "COMPANY", "").ToString.Trim
            If Str_Name.ToString.Trim.Length > 0 Then
                LblCustName.Text = Str_Name.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    Private Sub PrBadDebtList()
        Dim StrInvoice, StrCust_ID, StrSearch, StrTemp As String
        Dim Row_cnt, CNT_1 As Integer

        StrCust_ID = TxtCust_Code.Text.ToString.Trim
        ' Only codes shorter than 20 go through FillInSpace; longer ones are used as typed. An
        ' empty box means no customer filter.
        If (StrCust_ID.ToString.Length > 0) AndAlso (StrCust_ID.ToString.Length < 20) Then
            StrCust_ID = SysFunc.FillInSpace(StrCust_ID.ToString, 20)
        End If

        ' rt0 becomes the page header drawn on every page, and rt1 is the invoice grid that forms
        ' the body.
        Dim rt0 As New C1.C1Preview.RenderTable(Pdoc)
        Dim rt1 As New C1.C1Preview.RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        'HEADER
        Pdoc.PageLayout.PageHeader = rt0 : rt0.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        rt0.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto : rt0.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        rt0.Style.Spacing.Bottom = "2mm"

        rt0.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        rt0.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rt0.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        ' Row 0 spans all three columns to hold the client name. Row 1 holds the run date, the
        ' title and the page number. Row 2 spans again to show the selected range.
        rt0.Cells(0, 0).SpanCols = 3
        rt0.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rt0.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rt0.Cells(0, 0).Style.FontSize = 12 : rt0.Cells(0, 0).Style.FontBold = True
        rt0.Cells(0, 0).Style.FontUnderline = True

        rt0.Cells(1, 0).Text = "Date: " & Format(VB.Now, "MMM dd, yyyy  HH:mm")
        rt0.Cells(1, 0).Style.FontSize = 10 : rt0.Cells(1, 0).Style.FontBold = True
        rt0.Cells(1, 1).Text = "BAD DEBT LIST"
        rt0.Cells(1, 1).Style.FontSize = 10 : rt0.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that C1 Preview replaces with the real numbers when
        ' the document is generated.
        rt0.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rt0.Cells(1, 2).Style.FontSize = 10 : rt0.Cells(1, 2).Style.FontBold = True

        rt0.Cells(2, 0).SpanCols = 3
        rt0.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rt0.Cells(2, 0).Text = "From Bad Debt (Write-Off) Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        rt0.Cells(2, 0).Style.FontSize = 10 : rt0.Cells(2, 0).Style.FontBold = True

        ' Marks grid row 0, the column titles, as a header that repeats at the top of every page
        ' the grid spans.
        rt1.RowGroups(0, 1).PageHeader = True 'Set headers to repeat on each page
        rt1.Cells(0, 0).Text = "INVOICE #" : rt1.Cells(0, 1).Text = "INVOICE DATE" : rt1.Cells(0, 2).Text = "BAD DEBT DATE"
        rt1.Cells(0, 3).Text = "CUSTOMER" : rt1.Cells(0, 4).Text = "INVOICE TOTAL" : rt1.Cells(0, 5).Text = "AMOUNT PAID" : rt1.Cells(0, 6).Text = "OUTSTANDING"

        ' The seven column widths add up to 10.6 units, and the customer column takes the largest
        ' share.
        rt1.Cols(0).Width = 0.9
        rt1.Cols(1).Width = 1.1
        rt1.Cols(2).Width = 1.1
        rt1.Cols(3).Width = 3.6
        rt1.Cols(4).Width = 1.3
        rt1.Cols(5).Width = 1.3
        rt1.Cols(6).Width = 1.3

        rt1.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        rt1.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        rt1.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rt1.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        rt1.Cols(4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        rt1.Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        rt1.Cols(6).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        ' Row_cnt starts at 1 because row 0 holds the column titles. ArrTotal slots 1 to 3 hold
        ' the TOTAL, AMT_PAID and OUTSTAND sums; slot 0 is not used.
        Row_cnt = 1 : Dim ArrTotal(3) As Double
        Dim DtFromDate As Date = CDate(C1DFromDate.Value)
        Dim DtToDate As Date = CDate(C1DToDate.Value)

        For CNT_1 = 1 To 3
            ArrTotal(CNT_1) = 0
        Next

        LblMsg.Visible = True
        LblMsg.Text = "Processing Bad Debt List..."
        LblMsg.Refresh()

        Dim DSetINVMAIN As New DataSet
        StrSearch = "CUST_ID, INVOICE, BADDEBT, ASOFBD, VOID, INVDATE, TOTAL, AMT_PAID, OUTSTAND"
        ' Selects invoices that are bad debt, not void, have a STATUS of 'DUE ' including its
        ' trailing space, and have ASOFBD within the range. The lower bound uses
        ' RetDBFromDateFormatTime and the upper bound uses RetDBDateFormatTime. Results are
        ' ordered by write-off date.
        StrTemp = "SELECT " & StrSearch.ToString & " FROM INVOICE WHERE BADDEBT = True"
        StrTemp = StrTemp.ToString & " AND (ASOFBD >= '" & SysFunc.RetDBFromDateFormatTime(DtFromDate.Date) & "' AND ASOFBD <= '" & SysFunc.RetDBDateFormatTime(DtToDate.Date) & "')"
        StrTemp = StrTemp.ToString & " AND VOID = False AND STATUS = 'DUE '"
        If StrCust_ID.ToString.Trim.Length > 0 Then
            ' The customer filter is added only when a code was entered, and its value is bound as
            ' a parameter below.
            StrTemp = StrTemp.ToString & " AND CUST_ID = @CUST_ID"
        End If
        StrTemp = StrTemp.ToString & " ORDER BY ASOFBD"

        Dim Row As Integer
        Try
            Dim DBAdapter As New VistaDB.Provider.VistaDBDataAdapter
            DBAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(StrTemp.ToString, SysVar.TConn)
            If StrCust_ID.ToString.Trim.Length > 0 Then
                DBAdapter.SelectCommand.Parameters.AddWithValue("@CUST_ID", StrCust_ID.ToString)
            End If
            DBAdapter.Fill(DSetINVMAIN, "INVOICE")
            DBAdapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            ' After a query error the message is shown and an empty INVOICE table is added if
            ' missing. The loop below then runs zero times, and the report shows only the titles
            ' and a totals row of zeros.
            If Not DSetINVMAIN.Tables.Contains("INVOICE") Then DSetINVMAIN.Tables.Add("INVOICE")
        End Try

        For Row = 0 To DSetINVMAIN.Tables("INVOICE").Rows.Count - 1
            ' The invoice number is converted to Long and then stored in the String StrInvoice by
            ' implicit conversion.
            StrInvoice = CType(DSetINVMAIN.Tables("INVOICE").Rows(Row)("INVOICE"), Long)
            LblMsg.Text = "Processing Invoice #: " & StrInvoice
            LblMsg.Refresh()
            rt1.Cells(Row_cnt, 0).Text = StrInvoice
            ' A null invoice date or write-off date leaves that cell blank and does not stop the
            ' row.
            If Not IsDBNull(DSetINVMAIN.Tables("INVOICE").Rows(Row)("INVDATE")) Then
                rt1.Cells(Row_cnt, 1).Text = Format((DSetINVMAIN.Tables("INVOICE").Rows(Row)("INVDATE")), "MMM dd, yyyy")
            End If
            If Not IsDBNull(DSetINVMAIN.Tables("INVOICE").Rows(Row)("ASOFBD")) Then
                rt1.Cells(Row_cnt, 2).Text = Format((DSetINVMAIN.Tables("INVOICE").Rows(Row)("ASOFBD")), "MMM dd, yyyy")
            End If

            ' The company name is looked up for each row using the code after FillInSpace. The
            ' cell shows the trimmed code, two spaces, then the name.
            StrCust_ID = DSetINVMAIN.Tables("INVOICE").Rows(Row)("CUST_ID").ToString.Trim
            StrCust_ID = SysFunc.FillInSpace(StrCust_ID.ToString, 20)
            rt1.Cells(Row_cnt, 3).Text = StrCust_ID.ToString.Trim & "  " & DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", StrCust_ID.ToString, "COMPANY", "").ToString.Trim

            rt1.Cells(Row_cnt, 4).Text = Format(DSetINVMAIN.Tables("INVOICE").Rows(Row)("TOTAL"), "#,###,##0.00")
            rt1.Cells(Row_cnt, 5).Text = Format(DSetINVMAIN.Tables("INVOICE").Rows(Row)("AMT_PAID"), "#,###,##0.00")
            rt1.Cells(Row_cnt, 6).Text = Format(DSetINVMAIN.Tables("INVOICE").Rows(Row)("OUTSTAND"), "#,###,##0.00")

            ' The sums add the raw column values. For example, invoices with TOTAL 100 and 50 give
            ' a TOTAL cell of $150.00 in the last row.
            ArrTotal(1) += DSetINVMAIN.Tables("INVOICE").Rows(Row)("TOTAL")
            ArrTotal(2) += DSetINVMAIN.Tables("INVOICE").Rows(Row)("AMT_PAID")
            ArrTotal(3) += DSetINVMAIN.Tables("INVOICE").Rows(Row)("OUTSTAND")

            Row_cnt = Row_cnt + 1
        Next

        ' After the loop Row_cnt equals the invoice count plus one, so the totals row sits just
        ' below the last invoice. With no invoices it lands in row 1, directly under the titles.
        rt1.Cells(Row_cnt, 3).Text = "TOTAL"
        rt1.Cells(Row_cnt, 4).Text = Format(ArrTotal(1), "$##,###,##0.00")
        rt1.Cells(Row_cnt, 5).Text = Format(ArrTotal(2), "$##,###,##0.00")
        rt1.Cells(Row_cnt, 6).Text = Format(ArrTotal(3), "$##,###,##0.00")
        rt1.Rows(Row_cnt).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        ' A cell font size of 8 and 1mm padding are set for the whole grid after filling; the
        ' title and totals rows were given their own fonts above.
        rt1.CellStyle.FontSize = 8 : rt1.CellStyle.Padding.All = "1mm"
        rt1.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        rt1.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        rt1.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        rt1.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)
        ' The grid joins the document body only here. The caller's Pdoc.Generate then lays it out
        ' into pages with the header.
        Pdoc.Body.Children.Add(rt1)
        DSetINVMAIN.Dispose()
        LblMsg.Visible = False
        GC.Collect()

    End Sub

End Class
