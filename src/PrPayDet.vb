' Builds a printable list of accounts-payable payments for a payment-date range, optionally
' narrowed to one vendor code, and shows it in a preview window or sends it to print. Both report
' buttons follow the same order: ValidateRepDataInput, then BtnSet(False), then PrintPaySumDet,
' which fills the shared Pdoc document. After that come Pdoc.Generate, the PreviewNew window,
' Pdoc.Clear and finally BtnSet(True). PrintPaySumDet loads the payment types first, then the
' PAYCASH rows, then optional PAYDET invoice lines per payment, and ends with a grand total and a
' per-type breakdown. Vendor codes reach the text box through the LookVend dialog, which hands its
' answer back in the shared iStrData, and Pdoc is disposed when the form closes. Option Compare
' Text makes every = on strings in this file case-insensitive.
Option Compare Text

Imports C1.C1Preview

Public Class PrPayDet

#Region "Form Code"
    Private Sub LookVendor()
        Dim xLookUp As LookVend
        ' iStrData is reset before the dialog opens and is only read back when the dialog returns
        ' OK. A cancelled lookup therefore leaves the text box unchanged.
        iStrData = " "
        xLookUp = New LookVend(Me.TxtVendor.Text.ToString)
        If xLookUp.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.TxtVendor.Text = iStrData.ToString
        End If
        ' ShowDialog does not dispose the form it shows, so the lookup dialog is released here
        ' explicitly.
        xLookUp.Dispose()
    End Sub

#End Region

#Region "Form Events"
    Private Sub PrPayDet_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Pdoc is shared by both report buttons and is disposed only here. No report can be built
        ' after the form starts closing.
        Pdoc.Dispose()
        System.GC.Collect()

    End Sub

    Private Sub PrPayDet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter acts like Tab and moves focus to the next control. Suppressing the key
                ' stops it from also reaching the focused control or the form's default button.
                SendKeys.Send("{Tab}")
                e.SuppressKeyPress = True
                e.Handled = True
        End Select
    End Sub

    Private Sub PrPayDet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Payables Payment List")
        ToolTip.SetToolTip(Me.BtnPrint, "Print A/P Payments List directly to Printer")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview A/P Payments List")
        ToolTip.SetToolTip(Me.C1DFromDate, "Print From A/P Date Paid (Payment Date)")
        ToolTip.SetToolTip(Me.C1DToDate, "Print To A/P Date Paid (Payment Date)")
        ToolTip.SetToolTip(Me.TxtVendor, "Enter Vendor Code - Press F5 or Double Click to Search / Browse Vendor File")
        ' The default range runs from thirty days before today through today, with the time of day
        ' dropped on both ends.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "Functions - Validate / Controls"
    ''' <summary>
    ''' The checks run in order: To date, then From date, then the range. Each later check runs only
    ''' while xValid is still True, so the user sees one message at most. A From date equal to the
    ''' To date passes as a single-day range.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim xValid As Boolean = True
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Date Paid!", MsgBoxStyle.OkOnly, "TO Date Paid Validation")
            xValid = False
        End If
        If xValid Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Date Paid!", MsgBoxStyle.OkOnly, "From Date Paid Validation")
                xValid = False
            End If
        End If
        If xValid Then
            Dim xFDate As Date = CDate(C1DFromDate.Value)
            Dim xTDate As Date = CDate(C1DToDate.Value)

            If xFDate.Date > xTDate.Date Then
                MsgBox("Error in Date Paid Range!", MsgBoxStyle.OkOnly, "Date Paid Range Validation")
                xValid = False
            End If
        End If
        ValidateRepDataInput = xValid

    End Function

    ''' <summary>
    ''' Called with False while a report is being built, so no second build or vendor edit can start
    ''' before the first finishes. Called with True afterwards to re-enable the controls.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtVendor.Enabled = lSet
    End Sub

#End Region

#Region "Button Events"
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes a form shown with ShowDialog. No other cleanup happens here;
        ' FormClosing disposes Pdoc.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        Dim printPreview As PreviewNew

        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)

            PrintPaySumDet()

            ' PrintPaySumDet only adds content to Pdoc; Generate lays it out into pages before the
            ' preview shows it.
            Pdoc.Generate()
            printPreview = New PreviewNew(Pdoc, "Print Payable Payments by Date Paid", False)
            printPreview.ShowDialog(Me)
            printPreview.Dispose()
            ' Clearing the document after the preview closes lets the next run start with an empty
            ' body instead of adding a second table after the first.
            Pdoc.Clear()
            System.GC.Collect()

            BtnSet(True)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Dim printPreview As PreviewNew
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            Cursor.Current = Cursors.WaitCursor

            PrintPaySumDet()

            Pdoc.Generate()
            ' Unlike Preview, this passes True as the third argument and opens the window with
            ' Show rather than ShowDialog.
            printPreview = New PreviewNew(Pdoc, "Print Payable Payments by Payment Date", True)
            printPreview.Show(Me)
            printPreview.Dispose()
            Pdoc.Clear()
            System.GC.Collect()
            Me.Focus()
            Cursor.Current = Cursors.Default
            BtnSet(True)
        End If
    End Sub

#End Region

#Region "Other Input Controls Events - Vendor Code F5 Look Up Textbox"
    Private Sub TxtVendor_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub
    Private Sub TxtVendor_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVendor.KeyDown
        Select Case e.KeyCode
            Case Keys.F5
                e.Handled = True
                LookVendor()
        End Select
    End Sub
    ''' <summary>
    ''' An empty code passes without a lookup and means all vendors in the report. A non-empty code
    ''' is uppercased, trimmed and padded to 20 characters before the VENDOR lookup. An unknown code
    ''' clears the box and cancels validation, so focus stays in the box.
    ''' </summary>
    Private Sub TxtVendor_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
        Dim xCode As String
        xCode = Me.TxtVendor.Text.ToString.ToUpper.Trim
        LblVendName.ResetText()
        If xCode.ToString.Trim.Length > 0 Then
            xCode = FillInSpace(xCode.ToString, 20)
            Dim xStr As String = ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", xCode.ToString, "NAME", "").ToString.Trim
            If xStr.ToString.Trim.Length > 0 Then
                LblVendName.Text = xStr.ToString.Trim
            Else
                MsgBox("Vendor Code NOT on File.", MsgBoxStyle.Critical, "Vendor Code Validation")
                Me.TxtVendor.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

#End Region

#Region "Report Generation"

    Private Sub PrintPaySumDet()
        Dim I, J As Integer
        Dim lSDate As Boolean
        Dim CashRec As DataSet
        Dim xPayTotal As Double
        Dim xiPayType, xPayTypeCount As Integer
        Dim xCode As String
        Dim xdate1, xdate2 As Date
        Dim xPayTrans As Long
        Dim xSPayCount As Long
        Dim PayTypeArray() As String
        Dim PayTypeTotal() As Double
        Dim xsql, xStr As String
        Dim xVend, xDesc As String

        xiPayType = 0
        xCode = Me.TxtVendor.Text.ToString.Trim 'Vendor Code 
        ' A non-empty code is padded to 20 characters to match the width used for vendor lookups.
        ' An empty code stays empty and later means no VENDOR filter in the query.
        If xCode.ToString.Trim.Length > 0 Then
            If xCode.ToString.Trim.Length < 20 Then
                xCode = FillInSpace(xCode.ToString, 20)
            End If
        End If
        'GET PAY COUNT
        lSDate = True
        Dim PayTypeRec As New DataSet
        ' The pay type query is retried after each error message until it succeeds; Cancel ends
        ' the report. lSDate only serves as the loop flag here.
        While lSDate
            Try
                Dim PayTypeAdapter As New VistaDB.Provider.VistaDBDataAdapter
                PayTypeAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand("SELECT * FROM PAYTYPE ORDER BY PAYTYPE", TConn)
                PayTypeAdapter.Fill(PayTypeRec, "PAYTYPE")
                lSDate = False
                PayTypeAdapter.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payment Type Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    PayTypeRec.Dispose()
                    Exit Sub
                End If
            End Try
        End While
        For I = 0 To PayTypeRec.Tables("PAYTYPE").Rows.Count - 1
            xiPayType = xiPayType + 1
        Next I
        ' With an empty PAYTYPE table the arrays still get slot 1, holding a blank type, so the
        ' breakdown prints one unnamed line. Payments whose type is blank add to that line.
        If xiPayType = 0 Then 'ADD AT LEAST 1
            xiPayType = 1
        End If
        ' The arrays are used from index 1 up, and ReDim(n) gives indexes 0 to n, so index 0 stays
        ' unused. For example, three pay types fill slots 1, 2 and 3, ordered by PAYTYPE.
        ReDim PayTypeArray(xiPayType)
        ReDim PayTypeTotal(xiPayType)
        PayTypeArray(1) = ""
        xSPayCount = 1
        'GET PAY COUPOUNT AND FILL ARRAY
        For I = 0 To PayTypeRec.Tables("PAYTYPE").Rows.Count - 1
            PayTypeArray(xSPayCount) = PayTypeRec.Tables("PAYTYPE").Rows(I)("PAYTYPE").ToString
            PayTypeTotal(xSPayCount) = 0
            xSPayCount = xSPayCount + 1
        Next I
        PayTypeRec.Dispose()
        Dim recHead1 As C1.C1Preview.RenderTable = New C1.C1Preview.RenderTable(Pdoc)
        Dim renderTbl As C1.C1Preview.RenderTable = New C1.C1Preview.RenderTable(Pdoc)


        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        'SET PAGE HEADER
        Pdoc.PageLayout.PageHeader = recHead1
        recHead1.Cols(0).SizingMode = CType(2, TableSizingModeEnum)
        recHead1.Cols(1).SizingMode = CType(2, TableSizingModeEnum)
        recHead1.Cols(2).SizingMode = CType(2, TableSizingModeEnum)
        recHead1.Style.Spacing.Bottom = "2mm"
        recHead1.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        recHead1.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        recHead1.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        'DB NAME HEADER
        recHead1.Cells(0, 0).SpanCols = 3
        recHead1.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        recHead1.Cells(0, 0).Text = iClientName.ToString.Trim
        recHead1.Cells(0, 0).Style.FontSize = 12
        recHead1.Cells(0, 0).Style.FontBold = True
        recHead1.Cells(0, 0).Style.FontUnderline = True

        recHead1.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        recHead1.Cells(1, 0).Style.FontSize = 10
        recHead1.Cells(1, 0).Style.FontBold = True

        recHead1.Cells(1, 1).Text = "A/P Payments List"
        recHead1.Cells(1, 1).Style.FontSize = 10
        recHead1.Cells(1, 1).Style.FontBold = True

        ' [PageNo] and [PageCount] are C1Preview tags that the document fills in with page numbers
        ' when it is generated.
        recHead1.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        recHead1.Cells(1, 2).Style.FontSize = 10
        recHead1.Cells(1, 2).Style.FontBold = True

        recHead1.Cells(2, 0).SpanCols = 3
        recHead1.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        recHead1.Cells(2, 0).Text = "From Payment Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        recHead1.Cells(2, 0).Style.FontSize = 10
        recHead1.Cells(2, 0).Style.FontBold = True

        ' Marks table row 0 as a header row group, so the column titles repeat at the top of each
        ' page.
        renderTbl.RowGroups(0, 1).PageHeader = True

        renderTbl.Cells(0, 0).Text = "Vendor Code"
        renderTbl.Cells(0, 1).Text = "Vendor Name"
        renderTbl.Cells(0, 2).Text = "Pay. Date"
        renderTbl.Cells(0, 3).Text = "Payment Type"
        renderTbl.Cells(0, 4).Text = "Cheq. Date"
        renderTbl.Cells(0, 5).Text = "Cheque #"
        renderTbl.Cells(0, 6).Text = "Amount"
        renderTbl.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        renderTbl.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        renderTbl.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        renderTbl.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        renderTbl.Cols(0).Width = 1.5
        renderTbl.Cols(1).Width = 3.1
        renderTbl.Cols(2).Width = 0.9
        renderTbl.Cols(3).Width = 1.6
        renderTbl.Cols(4).Width = 0.9
        renderTbl.Cols(5).Width = 1.5
        renderTbl.Cols(6).Width = 1.1
        renderTbl.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        ' Row 0 holds the column titles, so payment rows start at 1.
        I = 1
        xPayTotal = 0
        LblMsg.Visible = True
        LblMsg.Text = "Processing A/P Payments List..."
        LblMsg.Refresh()

        xdate2 = C1DToDate.Value
        xdate1 = C1DFromDate.Value
        CashRec = New DataSet
        xStr = "VENDOR, PAYDATE, PAYTRANS, PAYDATE, PAYTYPE, CHEQDATE, CHEQNO, AMOUNT, NOTES"
        ' The date bounds are written into the SQL text through two different formatting helpers,
        ' one for the From date and one for the To date. Both ends are inclusive. The vendor code,
        ' when present, goes in as the @VENDOR parameter instead.
        xsql = "SELECT " + xStr.ToString + " FROM PAYCASH WHERE (PAYDATE >= '" & RetDBFromDateFormatTime(xdate1.Date) & "' AND PAYDATE <= '" & RetDBDateFormatTime(xdate2.Date) & "')"
        If xCode.ToString.Trim.Length > 0 Then
            xsql = xsql.ToString + " AND VENDOR = @VENDOR"
        End If
        xsql = xsql.ToString + " ORDER BY PAYDATE, VENDOR"

        Try
            Dim CashAdapter As New VistaDB.Provider.VistaDBDataAdapter
            CashAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(xsql.ToString, TConn)
            If xCode.ToString.Trim.Length > 0 Then
                CashAdapter.SelectCommand.Parameters.AddWithValue("@VENDOR", xCode.ToString)
            End If
            CashAdapter.Fill(CashRec, "PAYCASH")
            CashAdapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "A/P Payments Database Connection - SQL Error")
            ' If the query fails, an empty PAYCASH table is added so the loop below runs zero
            ' times. The report then still prints, with totals of $0.00.
            If Not CashRec.Tables.Contains("PAYCASH") Then CashRec.Tables.Add("PAYCASH")
        End Try

        For J = 0 To CashRec.Tables("PAYCASH").Rows.Count - 1
            xVend = CashRec.Tables("PAYCASH").Rows(J)("VENDOR").ToString.Trim
            ' PAYTRANS links the payment to its PAYDET invoice lines in the detail query further
            ' down.
            xPayTrans = CLng(CashRec.Tables("PAYCASH").Rows(J)("PAYTRANS"))
            xDesc = ""
            ' A payment with a blank vendor code gets a blank name and is not looked up.
            If xVend.ToString.Trim.Length > 0 Then
                xVend = FillInSpace(xVend.ToString, 20)
                xDesc = ReturnNameOrDecription("VENDOR", "VENDOR", xVend.ToString, "NAME", "").ToString.Trim
            End If
            LblMsg.Text = "Processing A/P Payments List for: " & xDesc.ToString.Trim
            LblMsg.Refresh()
            renderTbl.Cells(I, 0).Text = CashRec.Tables("PAYCASH").Rows(J)("VENDOR").ToString.Trim
            renderTbl.Cells(I, 1).Text = xDesc.ToString.Trim
            If IsDBNull(CashRec.Tables("PAYCASH").Rows(J)("PAYDATE")) = False Then
                renderTbl.Cells(I, 2).Text = Format(CashRec.Tables("PAYCASH").Rows(J)("PAYDATE"), "MMM dd, yyyy")
            End If
            renderTbl.Cells(I, 3).Text = CashRec.Tables("PAYCASH").Rows(J)("PAYTYPE").ToString.Trim
            If IsDBNull(CashRec.Tables("PAYCASH").Rows(J)("CHEQDATE")) = False Then
                renderTbl.Cells(I, 4).Text = Format(CashRec.Tables("PAYCASH").Rows(J)("CHEQDATE"), "MMM dd, yyyy")
            End If
            renderTbl.Cells(I, 5).Text = CashRec.Tables("PAYCASH").Rows(J)("CHEQNO").ToString.Trim
            renderTbl.Cells(I, 6).Text = Format(CashRec.Tables("PAYCASH").Rows(J)("AMOUNT"), "$###,###,##0.00")
            renderTbl.Rows(I).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            ' A non-empty note takes an extra row under the payment, with one merged cell spanning
            ' columns 2 to 6.
            If CashRec.Tables("PAYCASH").Rows(J)("NOTES").ToString.Trim.Length > 0 Then
                I = I + 1
                renderTbl.Cells(I, 2).SpanCols = 5
                renderTbl.Cells(I, 2).Text = CashRec.Tables("PAYCASH").Rows(J)("NOTES").ToString.Trim
                renderTbl.Rows(I).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
            End If
            ' The running total is rounded to cents after each addition, so floating-point drift
            ' cannot build up over many rows. For example, 0.10 + 0.20 is stored as 0.3.
            xPayTotal = xPayTotal + CashRec.Tables("PAYCASH").Rows(J)("AMOUNT")
            xPayTotal = Math.Round(xPayTotal, 2)
            ' Types are compared trimmed and, under Option Compare Text, case-insensitively, and
            ' the first match wins. A payment whose type is not in PAYTYPE counts toward the grand
            ' total but toward no breakdown line. In that case the breakdown total can be lower
            ' than the grand total.
            For xPayTypeCount = 1 To xiPayType
                If PayTypeArray(xPayTypeCount).ToString.Trim = CashRec.Tables("PAYCASH").Rows(J)("PAYTYPE").ToString.Trim Then
                    PayTypeTotal(xPayTypeCount) = PayTypeTotal(xPayTypeCount) + CashRec.Tables("PAYCASH").Rows(J)("AMOUNT")
                    PayTypeTotal(xPayTypeCount) = Math.Round(PayTypeTotal(xPayTypeCount), 2)
                    Exit For
                End If
            Next xPayTypeCount
            I = I + 1

            ' Runs one PAYDET query per payment. On error the user may retry. Unlike the pay-type
            ' query, Cancel here does not end the report: it leaves an empty PAYDET table and the
            ' report continues.
            If ChkDetail.Checked Then
                lSDate = True
                Dim CashDetRec1 As New DataSet
                While lSDate
                    Try
                        Dim CashDetRecAdapter As New VistaDB.Provider.VistaDBDataAdapter
                        CashDetRecAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand("SELECT PAYTRANS, INVOICENUM, AMOUNT FROM PAYDET WHERE PAYTRANS = " & xPayTrans & " ORDER BY INVOICENUM", TConn)
                        CashDetRecAdapter.Fill(CashDetRec1, "PAYDET")
                        lSDate = False
                        CashDetRecAdapter.Dispose()
                    Catch ex As Exception
                        If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Payment DetailType Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                            lSDate = False
                            If Not CashDetRec1.Tables.Contains("PAYDET") Then CashDetRec1.Tables.Add("PAYDET")
                        End If
                    End Try
                End While

                ' Each invoice line fills only the Cheque # and Amount columns, so it sits under
                ' the payment it belongs to. xPayTypeCount is borrowed as a row counter here, and
                ' the breakdown loop below resets it.
                For xPayTypeCount = 0 To CashDetRec1.Tables("PAYDET").Rows.Count - 1
                    renderTbl.Cells(I, 5).Text = CashDetRec1.Tables("PAYDET").Rows(xPayTypeCount)("INVOICENUM").ToString.Trim
                    renderTbl.Cells(I, 6).Text = Format(CashDetRec1.Tables("PAYDET").Rows(xPayTypeCount)("AMOUNT"), "$###,###,##0.00")
                    renderTbl.Rows(I).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                    I = I + 1
                Next xPayTypeCount


                CashDetRec1.Dispose()
            End If
        Next J

        ' Grand total of every listed payment, including types that have no breakdown line.
        renderTbl.Cells(I, 0).Text = " TOTAL PAYMENT:"
        renderTbl.Cells(I, 6).Text = Format(xPayTotal, "$###,###,##0.00")
        renderTbl.Rows(I).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        I = I + 1

        ' Two shaded rows spanning all seven columns separate the payment list from the breakdown.
        renderTbl.Cells(I, 0).SpanCols = 7
        renderTbl.Rows(I).Style.BackColor = Color.FromArgb(225, 225, 225)
        renderTbl.Cells(I, 0).Text = "  "
        I = I + 1
        renderTbl.Cells(I, 0).SpanCols = 7
        renderTbl.Rows(I).Style.BackColor = Color.FromArgb(225, 225, 225)
        renderTbl.Cells(I, 0).Text = " "
        I = I + 1
        renderTbl.Cells(I, 0).SpanCols = 7
        renderTbl.Cells(I, 0).Text = "PAYMENT BREAKDOWN"
        I = I + 1
        xPayTotal = 0
        ' Each breakdown row merges columns 0 to 2 as empty space, puts the type name in column 3
        ' and merges columns 4 to 6 for the amount. xPayTotal was reset above and is rebuilt here
        ' from the per-type totals only, rounded the same way as before.
        For xPayTypeCount = 1 To xiPayType
            renderTbl.Cells(I, 0).SpanCols = 3
            renderTbl.Cells(I, 3).Text = PayTypeArray(xPayTypeCount).ToString.Trim
            renderTbl.Cells(I, 4).SpanCols = 3
            renderTbl.Cells(I, 4).Text = Format(PayTypeTotal(xPayTypeCount), "$###,###,##0.00")
            renderTbl.Rows(I).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            I = I + 1
            xPayTotal = xPayTotal + PayTypeTotal(xPayTypeCount)
            xPayTotal = Math.Round(xPayTotal, 2)
        Next xPayTypeCount
        ' A blank full-width row before the breakdown total.
        renderTbl.Cells(I, 0).SpanCols = 7
        I = I + 1
        renderTbl.Cells(I, 3).Text = "TOTAL PAYMENT:"
        renderTbl.Cells(I, 4).SpanCols = 3
        renderTbl.Cells(I, 4).Text = Format(xPayTotal, "$###,###,##0.00")
        renderTbl.Rows(I).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        renderTbl.CellStyle.FontSize = 9
        renderTbl.CellStyle.Padding.All = "1mm"

        renderTbl.Style.Borders.All = New LineDef("1pt", Color.Black)
        renderTbl.Style.GridLines.All = New LineDef("1pt", Color.Black)
        renderTbl.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        renderTbl.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' The table is only added to the document body here. Callers must still call Pdoc.Generate
        ' before showing it.
        Pdoc.Body.Children.Add(renderTbl)
        LblMsg.Visible = False
        CashRec.Dispose()
        System.GC.Collect()

    End Sub


#End Region

End Class
