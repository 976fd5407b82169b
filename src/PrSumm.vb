' Builds and shows a sales summary report for an invoice date range, optionally limited to one
' customer. The customer code can be picked through LookCust (F5 or double-click) and is checked
' against the CUSTOMER table when focus leaves the box. Both the Preview and Print buttons
' validate the dates, lock the inputs, call PrintSumm to fill the shared Pdoc document, generate
' it, hand it to PreviewNew and then clear it. PrintSumm runs three queries: in-range invoices,
' in-range payment transactions, and bad-debt invoices marked in range. It adds them into one
' totals array and lays that array out as a two-column table. Option Compare Text makes VB string
' comparisons in this file case-insensitive.
Option Compare Text

Imports C1.C1Preview
Imports C1.Win.C1Input
Imports VistaDB.Provider
Imports System.IO
Imports System.Windows.Forms
Imports C1.Win.FlexReport

''' <summary>
''' Pdoc is the one document shared by every handler: PrintSumm fills it, the button handlers
''' generate and clear it, and FormClosing disposes it.
''' </summary>
Public Class PrSumm

    ''' <summary>
    ''' Sets SysVar.iStrData to a single space before the lookup. On OK the textbox takes whatever
    ''' iStrData then holds, so it gets that space unless LookCust stored a code there.
    ''' </summary>
    Private Sub LookCustomer()
        SysVar.iStrData = " "
        ' ---------------------------------------------------------------------------
        ' CLICK ON TEXTBOX/VIEW FOR DOUBLE CLICK FUNCTION CALL
        ' ---------------------------------------------------------------------------
        Dim LookCust As New LookCust(Me.TxtCust_Code.Text.ToString(), "CUSTID")
        If LookCust.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.TxtCust_Code.Text = SysVar.iStrData.ToString()
        End If ' LOOKCUST.SHOWDIALOG=DIALOGRESULT.OK
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        LookCust.Dispose()
        LookCust = Nothing
    End Sub

    ''' <summary>
    ''' Pdoc is disposed here, so no report can be built after the form starts closing.
    ''' </summary>
    Private Sub PrSumm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrSumm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into a Tab so it moves focus to the next control. Suppressing the key
        ' stops the Enter itself from reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrSumm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Invoice Sales Summary List")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Invoice Sales Summary List directly to Printer")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview Invoice Sales Summary List")
        ToolTip.SetToolTip(Me.C1DFromDate, "Print From Invoice Date")
        ToolTip.SetToolTip(Me.C1DToDate, "Print To Invoice Date")
        ToolTip.SetToolTip(Me.TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")

        ' The default range runs from 30 days before today to today, both ends included.
        Me.TxtCust_Code.Clear()
        Me.C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        Me.C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks in a fixed order: To date, then From date, then their order. Each check runs only if
    ''' the earlier ones passed, so the user sees at most one message. It returns True only when all
    ''' three pass.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim lValidateReturn As Boolean = True
        If Me.C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Date!", MsgBoxStyle.OkOnly, "TO Invoice Date Validation")
            lValidateReturn = False
        End If
        If lValidateReturn Then
            If Me.C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Invoice Date!", MsgBoxStyle.OkOnly, "From Invoice Date Validation")
                lValidateReturn = False
            End If
        End If
        If lValidateReturn Then
            Dim lFromDate As Date = CDate(C1DFromDate.Value)
            Dim lToDate As Date = CDate(C1DToDate.Value)
            ' Only the date parts are compared, so From equal to To is allowed and gives a one-day
            ' report.
            If Date.Compare(lFromDate.Date, lToDate.Date) > 0 Then
                MsgBox("Error in Invoice Date Range!", MsgBoxStyle.OkOnly, "Invoice Date Range Validation")
                lValidateReturn = False
            End If
        End If
        Return lValidateReturn
    End Function

    ''' <summary>
    ''' Called with False before a report is built and True afterwards. This keeps the range and
    ''' customer from being changed, or a second run started, while Pdoc is being filled.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        Me.BtnPreview.Enabled = lSet
        Me.BtnExit.Enabled = lSet
        Me.BtnPrint.Enabled = lSet

        Me.C1DFromDate.Enabled = lSet
        Me.C1DToDate.Enabled = lSet
        Me.TxtCust_Code.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was opened with ShowDialog. The caller sees
        ' OK however the form is left this way.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' The steps must run in this order: validate, lock inputs, fill Pdoc, Generate, show the modal
    ''' preview, then Clear.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            Me.BtnSet(False)

            Call PrintSumm()

            ' Generate must come after PrintSumm, because the page header and body table only
            ' exist once PrintSumm has added them.
            Pdoc.Generate()
            Dim pDialog As PreviewNew = New PreviewNew(Pdoc, "Print Sales Summary", False)
            pDialog.ShowDialog(Me)
            pDialog.Dispose()

            ' PrintSumm adds a new body table on every run. Clearing Pdoc here makes the next run
            ' start from an empty document instead of appending a second copy.
            Pdoc.Clear()
            GC.Collect()

            Me.BtnSet(True)
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Follows the same sequence as the preview button, but passes True as PreviewNew's third
    ''' argument and opens it with Show instead of ShowDialog.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            Me.BtnSet(False)

            Call PrintSumm()

            Pdoc.Generate()
            Dim pDialog As PreviewNew = New PreviewNew(Pdoc, "Print Sales Summary", True)
            pDialog.Show(Me)
            pDialog.Dispose()

            Pdoc.Clear()
            GC.Collect()
            ' Gives focus back to this form after the printing dialog is opened.
            Me.Focus()
            Cursor.Current = Cursors.Default
            Me.BtnSet(True)
        End If
    End Sub

    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        ' F5 and double-click both open the same lookup. Handled keeps F5 from going on to the
        ' textbox.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    ''' <summary>
    ''' An empty box is accepted and means all customers. For a non-empty code, the uppercased,
    ''' trimmed text goes through SysFunc.FillInSpace with width 20, the same width PrintSumm uses,
    ''' before the COMPANY lookup. The textbox keeps the text as typed; only the lookup uses the
    ''' uppercased copy.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim lString As String = Me.TxtCust_Code.Text.ToString().ToUpper().Trim()
        ' The name label is cleared first, so a failed or empty entry never leaves an earlier
        ' customer's name showing.
        Me.LblCustName.ResetText()
        If lString.ToString().Trim().Length > 0 Then
            lString = SysFunc.FillInSpace(lString.ToString(), 20)
            Dim lDescr As String
            lDescr = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", lString.ToString(), "COMPANY", "").ToString().Trim
            If lDescr.ToString().Trim().Length > 0 Then
                Me.LblCustName.Text = lDescr.ToString().Trim()
            Else
                ' An empty COMPANY result counts as an unknown code. The box is cleared and Cancel
                ' keeps focus in it.
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                Me.TxtCust_Code.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills Pdoc with a page header table (sTable) and a body table (sTable1). The body holds sums
    ''' from INVOICE and TRANS for the chosen range and customer, minus the unpaid share of bad
    ''' debts.
    ''' </summary>
    Private Sub PrintSumm()
        Dim lRows As Integer
        Dim lStr1 As String
        Dim lStr2 As String
        Dim lStr3 As String
        Dim lFactor As Double
        ' Slots used (0 is unused): 1 PARTS, 2 LABOUR, 3 SUPPLIES, 4 DISCOUNT, 5 SUBTOT, 6
        ' INTEREST, 7 GST, 8 PST, 9 OTHERTAX1, 10 OTHERTAX2, 11 TOTAL, 12 amount paid, 13
        ' OUTSTAND, 14 OTHERTAX3, 15 OTHERTAX4, 16 LEVY.
        Dim lTotal(16) As Double
        '
        lStr2 = Me.TxtCust_Code.Text.ToString().Trim()
        If lStr2.ToString().Length > 0 Then
            If lStr2.ToString().Length < 20 Then
                lStr2 = SysFunc.FillInSpace(lStr2.ToString(), 20)
            End If
        End If
        '
        Dim sTable As New C1.C1Preview.RenderTable(Pdoc)
        Dim sTable1 As New C1.C1Preview.RenderTable(Pdoc)
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        ' As the page header, sTable is repeated at the top of every generated page.
        Pdoc.PageLayout.PageHeader = sTable
        ' --------------------
        sTable.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Proportional
        sTable.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Proportional
        sTable.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Proportional
        sTable.Style.Spacing.Bottom = "2mm"
        '
        sTable.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Near
        sTable.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        sTable.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        '
        sTable.Cells(0, 0).SpanCols = 3
        sTable.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        sTable.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim()
        sTable.Cells(0, 0).Style.FontSize = 12
        sTable.Cells(0, 0).Style.FontBold = True
        sTable.Cells(0, 0).Style.FontUnderline = True
        '
        sTable.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        sTable.Cells(1, 0).Style.FontSize = 10
        sTable.Cells(1, 0).Style.FontBold = True
        '
        sTable.Cells(1, 1).Text = "SALES SUMMARY"
        sTable.Cells(1, 1).Style.FontSize = 10
        sTable.Cells(1, 1).Style.FontBold = True
        '
        sTable.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        sTable.Cells(1, 2).Style.FontSize = 10
        sTable.Cells(1, 2).Style.FontBold = True
        '
        sTable.Cells(2, 0).SpanCols = 3
        sTable.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        sTable.Cells(2, 0).Text = "From Invoice Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        sTable.Cells(2, 0).Style.FontSize = 10
        sTable.Cells(2, 0).Style.FontBold = True
        '
        sTable.Cells(3, 0).SpanCols = 3
        sTable.Cells(3, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        sTable.Cells(3, 0).Text = "Total Invoiced for the Period MINUS Bad Debts Marked PLUS Bad Debts Received"
        sTable.Cells(3, 0).Style.FontSize = 10
        sTable.Cells(3, 0).Style.FontBold = True
        '
        ' --------------------
        sTable1.RowGroups(0, 1).PageHeader = True
        '
        sTable1.Cells(0, 0).Text = "DESCRIPTION"
        sTable1.Cells(0, 1).Text = "VALUE"
        sTable1.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        sTable1.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        sTable1.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        sTable1.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        '
        sTable1.Cols(0).Width = 4
        sTable1.Cols(1).Width = 1.5
        '
        sTable1.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        sTable1.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Far
        '
        lRows = 1
        '
        Dim lTotInv As Double = 0.0
        '
        Dim lCtr As Integer
        ' Resets slots 1 to 16 to zero; slot 0 is never read.
        For lCtr = 1 To 16
            lTotal(lCtr) = 0
        Next lCtr
        '
        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice Sales Summary List..."
        ' Refresh repaints the label right away, because the queries below keep the UI thread busy
        ' until the table is built.
        LblMsg.Refresh()
        '
        Dim lToDate As Date = CDate(C1DToDate.Value)
        Dim lFromDate As Date = Me.C1DFromDate.Value
        '
        Dim lDs As New DataSet
        lStr1 = "CUST_ID, INVOICE, INVDATE, UNITNO, VOID, PARTS, LABOUR, DISCOUNT, SUBTOT, SUPPLIES, INTEREST, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, TOTAL, OUTSTAND, BADDEBT, LEVY"
        lStr3 = "SELECT " & lStr1.ToString & " FROM INVOICE WHERE (INVDATE >= '" & SysFunc.RetDBFromDateFormatTime(lFromDate.Date) & "' AND INVDATE <= '" & SysFunc.RetDBDateFormatTime(lToDate.Date) & "')"
        If lStr2.ToString.Trim.Length > 0 Then
            lStr3 = lStr3.ToString & " AND CUST_ID = " & SysFunc.PrepareStr(lStr2.ToString)
        End If
        lStr3 = lStr3.ToString & " AND VOID = False"
        ' If the fill fails, an empty INVOICE table is added after the message. The loop below
        ' then runs zero times and the report still builds, with zero totals.
        Try                                 '* Server
            Dim Vdasales As New VistaDB.Provider.VistaDBDataAdapter
            Vdasales.SelectCommand = New VistaDB.Provider.VistaDBCommand(lStr3.ToString, SysVar.TConn)
            Vdasales.Fill(lDs, "INVOICE")
            Vdasales.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            If Not lDs.Tables.Contains("INVOICE") Then lDs.Tables.Add("INVOICE")
        End Try
        ' Each row adds one to the invoice count and adds its columns to the matching slots. Item
        ' returns Object, so each addition relies on late-bound conversion to Double.
        For lX As Integer = 0 To (lDs.Tables("INVOICE").Rows.Count - 1)
            lTotInv = lTotInv + 1
            lTotal(1) += lDs.Tables("INVOICE").Rows(lX).Item("PARTS")
            lTotal(2) += lDs.Tables("INVOICE").Rows(lX).Item("LABOUR")
            lTotal(3) += lDs.Tables("INVOICE").Rows(lX).Item("SUPPLIES")
            lTotal(4) += lDs.Tables("INVOICE").Rows(lX).Item("DISCOUNT")
            lTotal(5) += lDs.Tables("INVOICE").Rows(lX).Item("SUBTOT")
            lTotal(6) += lDs.Tables("INVOICE").Rows(lX).Item("INTEREST")
            lTotal(7) += lDs.Tables("INVOICE").Rows(lX).Item("GST")
            lTotal(8) += lDs.Tables("INVOICE").Rows(lX).Item("PST")
            lTotal(9) += lDs.Tables("INVOICE").Rows(lX).Item("OTHERTAX1")
            lTotal(10) += lDs.Tables("INVOICE").Rows(lX).Item("OTHERTAX2")
            lTotal(11) += lDs.Tables("INVOICE").Rows(lX).Item("TOTAL")
            lTotal(13) += lDs.Tables("INVOICE").Rows(lX).Item("OUTSTAND")
            lTotal(14) += lDs.Tables("INVOICE").Rows(lX).Item("OTHERTAX3")
            lTotal(15) += lDs.Tables("INVOICE").Rows(lX).Item("OTHERTAX4")
            lTotal(16) += lDs.Tables("INVOICE").Rows(lX).Item("LEVY")

            ' All slots are rounded to cents after each invoice. Math.Round rounds halves to even
            ' by default, so a running total of 0.125 becomes 0.12, not 0.13.
            For lCtr = 1 To 16
                lTotal(lCtr) = Math.Round(lTotal(lCtr), 2)
            Next lCtr
        Next lX
        lDs.Dispose()
        '
        ' ----------------------------------
        Dim lDsTrans As New DataSet
        lStr1 = "CUST_ID, TRANSDATE, TRANSTYPE, TOTAL"
        lStr3 = "SELECT " & lStr1.ToString & " FROM TRANS WHERE (TRANSDATE >= '" & SysFunc.RetDBFromDateFormatTime(lFromDate.Date) & "' AND TRANSDATE <= '" & SysFunc.RetDBDateFormatTime(lToDate.Date) & "')"
        If lStr2.ToString.Trim.Length > 0 Then
            lStr3 = lStr3.ToString & " AND CUST_ID = " & SysFunc.PrepareStr(lStr2.ToString)
        End If
        ' Only TRANSTYPE 'P' (payment) rows are counted toward the amount paid.
        lStr3 = lStr3.ToString & " AND TRANSTYPE = 'P'"
        Try
            Dim Vdasales As New VistaDB.Provider.VistaDBDataAdapter
            Vdasales.SelectCommand = New VistaDB.Provider.VistaDBCommand(lStr3.ToString, SysVar.TConn)
            Vdasales.Fill(lDsTrans, "TRANS")
            Vdasales.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice A/R Transaction Database Connection - SQL Error")
            If Not lDsTrans.Tables.Contains("TRANS") Then lDsTrans.Tables.Add("TRANS")
        End Try
        For lX As Integer = 0 To (lDsTrans.Tables("TRANS").Rows.Count - 1)
            ' TRANS totals are negated before being added, so the amount paid is the sign-flipped
            ' sum of type 'P' rows in the date range. This is the only source of slot 12.
            lTotal(12) += (lDsTrans.Tables("TRANS").Rows(lX).Item("TOTAL") * -1)
            ' Slot 12 is rounded after each row in the same way as the invoice totals.
            lTotal(12) = Math.Round(lTotal(12), 2)
        Next lX
        lDsTrans.Dispose()
        '
        ' ----------------------------------
        Dim lDsPaidInv As New DataSet
        lStr1 = "CUST_ID, INVOICE, INVDATE, VOID, PARTS, LABOUR, DISCOUNT, SUBTOT, SUPPLIES, INTEREST, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, TOTAL, OUTSTAND, LEVY, BADDEBT, AMT_PAID, ASOFBD"
        lStr3 = "SELECT " & lStr1.ToString & " FROM INVOICE WHERE BADDEBT = True AND (ASOFBD >= '" & SysFunc.RetDBFromDateFormatTime(lFromDate.Date) & "' AND ASOFBD <= '" & SysFunc.RetDBDateFormatTime(lToDate.Date) & "')"
        If lStr2.ToString.Trim.Length > 0 Then
            lStr3 = lStr3.ToString & " AND CUST_ID = " & SysFunc.PrepareStr(lStr2.ToString)
        End If
        lStr3 = lStr3.ToString & " AND VOID = False"
        Try                                 '* Server
            Dim Vdasales As New VistaDB.Provider.VistaDBDataAdapter
            Vdasales.SelectCommand = New VistaDB.Provider.VistaDBCommand(lStr3.ToString, SysVar.TConn)
            Vdasales.Fill(lDsPaidInv, "INVOICE")
            Vdasales.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            If Not lDsPaidInv.Tables.Contains("INVOICE") Then lDsPaidInv.Tables.Add("INVOICE")
        End Try
        For lX As Integer = 0 To (lDsPaidInv.Tables("INVOICE").Rows.Count - 1)
            ' Calculation for Paid Fraction
            lFactor = 1
            ' The factor is the unpaid share of the invoice, and AMT_PAID is negated before use.
            ' Example: TOTAL 200 and AMT_PAID -50 give 50/200 = 0.25, so the factor is 1 - 0.25 =
            ' 0.75. With PARTS 80, that removes 60 from slot 1. When AMT_PAID is 0, the factor
            ' stays 1 and the whole invoice is removed.
            If lDsPaidInv.Tables("INVOICE").Rows(lX).Item("AMT_PAID") = 0 Then
                ' Keep default lFactor value as 1 = $0 PAID
            Else
                lFactor = (lDsPaidInv.Tables("INVOICE").Rows(lX).Item("AMT_PAID") * -1)
                lFactor = lFactor / lDsPaidInv.Tables("INVOICE").Rows(lX).Item("TOTAL")
                lFactor = 1 - lFactor
            End If
            ' --------------------------------
            lTotal(1) -= (lDsPaidInv.Tables("INVOICE").Rows(lX).Item("PARTS") * lFactor)
            lTotal(2) -= (lDsPaidInv.Tables("INVOICE").Rows(lX).Item("LABOUR") * lFactor)
            lTotal(3) -= (lDsPaidInv.Tables("INVOICE").Rows(lX).Item("SUPPLIES") * lFactor)
            lTotal(4) -= (lDsPaidInv.Tables("INVOICE").Rows(lX).Item("DISCOUNT") * lFactor)
            lTotal(5) -= (lDsPaidInv.Tables("INVOICE").Rows(lX).Item("SUBTOT") * lFactor)
            lTotal(6) -= (lDsPaidInv.Tables("INVOICE").Rows(lX).Item("INTEREST") * lFactor)
            lTotal(7) -= (lDsPaidInv.Tables("INVOICE").Rows(lX).Item("GST") * lFactor)
            lTotal(8) -= (lDsPaidInv.Tables("INVOICE").Rows(lX).Item("PST") * lFactor)
            lTotal(9) -= (lDsPaidInv.Tables("INVOICE").Rows(lX).Item("OTHERTAX1") * lFactor)
            lTotal(10) -= (lDsPaidInv.Tables("INVOICE").Rows(lX).Item("OTHERTAX2") * lFactor)
            lTotal(11) -= (lDsPaidInv.Tables("INVOICE").Rows(lX).Item("TOTAL") * lFactor)
            lTotal(13) -= (lDsPaidInv.Tables("INVOICE").Rows(lX).Item("OUTSTAND") * lFactor)
            lTotal(14) -= (lDsPaidInv.Tables("INVOICE").Rows(lX).Item("OTHERTAX3") * lFactor)
            lTotal(15) -= (lDsPaidInv.Tables("INVOICE").Rows(lX).Item("OTHERTAX4") * lFactor)
            lTotal(16) -= (lDsPaidInv.Tables("INVOICE").Rows(lX).Item("LEVY") * lFactor)

            For lCtr = 1 To 16
                lTotal(lCtr) = Math.Round(lTotal(lCtr), 2)
            Next lCtr
        Next lX
        lDsPaidInv.Dispose()

        ' ------------------------------------------------
        Dim LabourStr As String = "Labour"
        ' Only the spelling of the labour row label depends on SysFunc.RetIsItUS.
        If (SysFunc.RetIsItUS()) Then
            LabourStr = "Labor"
        End If

        ' A grey row spanning both columns, showing the company name followed by the code, is
        ' added only when a customer filter is set.
        If lStr2.ToString.Trim.Length > 0 Then
            LblMsg.Text = "Processing Customer: " & lStr2.ToString.Trim()
            LblMsg.Refresh()
            sTable1.Cells(lRows, 0).SpanCols = 2
            '
            lStr2 = SysFunc.FillInSpace(lStr2.ToString(), 20)
            lStr3 = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", lStr2.ToString(), "COMPANY", "").ToString().Trim() & "  " & lStr2.ToString().Trim()
            sTable1.Cells(lRows, 0).Text = lStr3.ToString()
            sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            sTable1.Rows(lRows).Style.BackColor = Color.FromArgb(225, 225, 225)
            lRows = lRows + 1
        End If

        '
        sTable1.Cells(lRows, 0).Text = "Total Number of Invoices: "
        sTable1.Cells(lRows, 1).Text = Format(lTotInv, "###,###,##0")
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        lRows = lRows + 1
        '
        sTable1.Cells(lRows, 0).Text = "Total Parts $$: "
        sTable1.Cells(lRows, 1).Text = Format(lTotal(1), "$###,###,##0.00")
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        lRows = lRows + 1
        '
        sTable1.Cells(lRows, 0).Text = "Total " & LabourStr.ToString.Trim() & " $$: "
        sTable1.Cells(lRows, 1).Text = Format(lTotal(2), "$###,###,##0.00")
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        lRows = lRows + 1
        '
        sTable1.Cells(lRows, 0).Text = "Total Shop Supplies $$: "
        sTable1.Cells(lRows, 1).Text = Format(lTotal(3), "$###,###,##0.00")
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        lRows = lRows + 1
        '
        sTable1.Cells(lRows, 0).Text = "Total Environment Handling Fee/Levy $$: "
        sTable1.Cells(lRows, 1).Text = Format(lTotal(16), "$###,###,##0.00")
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        lRows = lRows + 1
        '
        sTable1.Cells(lRows, 0).Text = "Minus Total Discount $$: "
        sTable1.Cells(lRows, 1).Text = Format(lTotal(4), "$###,###,##0.00")
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        lRows = lRows + 1
        '
        sTable1.Rows(lRows).Style.BackColor = Color.FromArgb(225, 225, 225)
        lRows = lRows + 1
        sTable1.Cells(lRows, 0).Text = "Sub-Total $$: "
        sTable1.Cells(lRows, 1).Text = Format(lTotal(5), "$###,###,##0.00")
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        lRows = lRows + 1
        '
        sTable1.Cells(lRows, 0).Text = "Total Overdue Interest Charged $$: "
        sTable1.Cells(lRows, 1).Text = Format(lTotal(6), "$###,###,##0.00")
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        lRows = lRows + 1
        '
        sTable1.Cells(lRows, 0).Text = SysFunc.GetTaxText("GST", CDate(C1DToDate.Text).Date).ToString().Trim() & " $$: "
        sTable1.Cells(lRows, 1).Text = Format(lTotal(7), "$###,###,##0.00")
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        lRows = lRows + 1
        '
        If lTotal(8) <> 0 Then
            sTable1.Cells(lRows, 0).Text = SysVar.iPstText.ToString().Trim() & " $$: "
            sTable1.Cells(lRows, 1).Text = Format(lTotal(8), "$###,###,##0.00")
            sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            lRows = lRows + 1
        End If
        '
        sTable1.Cells(lRows, 0).Text = SysVar.iOtherTax1Text.ToString().Trim() & " $$: "
        sTable1.Cells(lRows, 1).Text = Format(lTotal(9), "$###,###,##0.00")
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        lRows = lRows + 1
        '
        sTable1.Cells(lRows, 0).Text = SysVar.iOtherTax2Text.ToString().Trim() & " $$: "
        sTable1.Cells(lRows, 1).Text = Format(lTotal(10), "$###,###,##0.00")
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        lRows = lRows + 1
        '
        sTable1.Cells(lRows, 0).Text = SysVar.iOtherTax3Text.ToString().Trim() & " $$: "
        sTable1.Cells(lRows, 1).Text = Format(lTotal(14), "$###,###,##0.00")
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        lRows = lRows + 1
        '
        sTable1.Cells(lRows, 0).Text = SysVar.iOtherTax4Text.ToString().Trim() & " $$: "
        sTable1.Cells(lRows, 1).Text = Format(lTotal(15), "$###,###,##0.00")
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        lRows = lRows + 1
        '
        sTable1.Rows(lRows).Style.BackColor = Color.FromArgb(225, 225, 225)
        lRows = lRows + 1
        sTable1.Cells(lRows, 0).Text = "Total $$: "
        sTable1.Cells(lRows, 1).Text = Format(lTotal(11), "$###,###,##0.00")
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        lRows = lRows + 1
        '
        sTable1.Rows(lRows).Style.BackColor = Color.FromArgb(225, 225, 225)
        lRows = lRows + 1
        sTable1.Cells(lRows, 0).Text = "Amount Paid $$: "
        sTable1.Cells(lRows, 1).Text = Format(lTotal(12), "$###,###,##0.00")
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        lRows = lRows + 1
        '
        sTable1.Cells(lRows, 0).Text = "Amount Outstanding $$: "
        sTable1.Cells(lRows, 1).Text = Format(lTotal(13), "$###,###,##0.00")
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        lRows = lRows + 1
        '
        lRows = lRows + 1
        sTable1.Cells(lRows, 0).Text = " "
        lRows = lRows + 1
        '
        lRows = lRows + 1
        sTable1.Cells(lRows, 0).Text = " "
        lRows = lRows + 1
        ' The footnote spans both columns and two rows, which adds rows to the table beyond the
        ' last one written.
        sTable1.Cells(lRows, 0).SpanCols = 2
        sTable1.Cells(lRows, 0).SpanRows = 2
        sTable1.Cells(lRows, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        sTable1.Cells(lRows, 0).Text = "Sales Summary of Invoices created within the Invoice Date Range selected. Transactions from Invoices created before or after are not included."
        sTable1.Rows(lRows).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        '
        sTable1.CellStyle.FontSize = 9
        sTable1.CellStyle.Padding.All = "1mm"
        sTable1.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Drawing.Color.Black)
        sTable1.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Drawing.Color.Black)
        sTable1.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Drawing.Color.Black)
        sTable1.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Drawing.Color.Black)
        ' Adding the table to the body is what gives the caller's Generate call something to
        ' render.
        Pdoc.Body.Children.Add(sTable1)
        '
        LblMsg.Visible = False
        GC.Collect()
    End Sub

End Class
