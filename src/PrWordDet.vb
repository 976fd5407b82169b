' Builds a landscape work order detail report for a chosen date range, optionally narrowed to one
' customer and unit. The form lets the user enter that range, checks it, and shows the report in a
' preview window. Each preview or print click runs the same steps in order: ValidateRepDataInput,
' then BtnSet(False), then PrintWorkWorderDetailList, which fills the form's Pdoc document. After
' that come Pdoc.Generate, the preview window and Pdoc.Clear, so each run starts from an empty
' document. Option Compare Text makes every = and <> on strings here ignore case, which includes
' the customer ID match that groups the report rows.
Option Compare Text

Imports C1.C1Preview
Imports VistaDB.Provider

''' <summary>
''' Pdoc is the one report document for this form. PrintWorkWorderDetailList fills it, the button
''' handlers generate and clear it, and FormClosing disposes it.
''' </summary>
Public Class PrWordDet
    '
    Private Sub LookCustomer()
        '
        SysVar.iStrData = " "
        '
        Dim LookUpFrm As LookCust = New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        '
        If LookUpFrm.ShowDialog() = DialogResult.OK Then TxtCust_Code.Text = SysVar.iStrData.ToString()
        '
        LookUpFrm.Dispose()
        '
    End Sub
    '
    Private Sub PrWordDet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '
        Pdoc.Dispose()
        '
        GC.Collect()
        '
    End Sub
    '
    Private Sub PrWordDet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '
        If e.KeyCode = Keys.Return Then ' ENTER KEY
            '
            System.Windows.Forms.SendKeys.Send("{Tab}")
            ' Sending Tab moves focus to the next control. Suppressing the key press stops the
            ' Enter from also reaching the focused control. This form-level handler only sees keys
            ' typed into child controls when the form's KeyPreview is on.
            e.SuppressKeyPress = True
            e.Handled = True
            Exit Sub
            '
        End If
        '
    End Sub
    '
    Private Sub PrWordDet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Work Order Detail List")
        ToolTip.SetToolTip(BtnPrint, "Print Work Order Detail List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Work Order List")
        ToolTip.SetToolTip(C1DFromDate, "Enter From Work Order Date to Select Work Orders from")
        ToolTip.SetToolTip(C1DToDate, "Enter TO Work Order Date to Select Work Orders to")
        ' The F5 and double-click hints match the TxtCust_Code KeyDown and DoubleClick handlers,
        ' which both open the customer lookup.
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer list")
        ToolTip.SetToolTip(TxtUnitNo, "Enter Customer Unit Number to print for.")
        '
        TxtCust_Code.Clear()
        ' Both boxes start empty, so the report runs for every customer until a code is entered
        ' and validated.
        TxtUnitNo.Clear()
        ' Forcing upper case keeps typed codes in the same case that the validation step sends to
        ' the customer lookup.
        TxtCust_Code.CharacterCasing = CharacterCasing.Upper
        TxtUnitNo.CharacterCasing = CharacterCasing.Upper
        ' The unit box stays disabled until TxtCust_Code_Validating finds the customer, because
        ' the query only applies a unit filter together with a customer filter.
        TxtUnitNo.Enabled = False
        '
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        ' The default range is thirty days back from today through today. The From value is today
        ' minus 30 days, so 31 calendar days are covered.
        C1DToDate.Value = Now.Date
        '
        Cursor.Current = Cursors.Default
        '
    End Sub
    '
    Private Function ValidateRepDataInput() As Boolean
        '
        Dim Result As Boolean = True
        'Start of fields validataion area
        If C1DToDate.ValueIsDbNull = True Then
            ' The checks run in a fixed order and each later check runs only while Result is still
            ' True. So the user sees only the first error found.
            MsgBox("Error in To Work Order Date!", MsgBoxStyle.OkOnly, "TO Work Order Date Validation")
            Result = False
        End If
        '
        If Result = True Then
            ' The From date is checked only after the To date has passed.
            If C1DFromDate.ValueIsDbNull = True Then
                MsgBox("Error in From Work Order Date!", MsgBoxStyle.OkOnly, "From Work Order Date Validation")
                Result = False
            End If
        End If
        '
        If Result = True Then
            ' The date values are read only once both controls are known to be non-null, so these
            ' assignments never see a DBNull.
            Dim DFromDate As Date : DFromDate = C1DFromDate.Value
            Dim DToDate As Date : DToDate = C1DToDate.Value
            ' Only the date parts are compared, so the time of day is ignored. A From date equal
            ' to the To date is allowed and gives a one-day report.
            If DFromDate.Date > DToDate.Date Then
                MsgBox("Error in Work Order Date Range!", MsgBoxStyle.OkOnly, "Work Order Date Range Validation")
                Result = False
            End If
        End If
        ' End of fields validatation area
        Return Result
        '
    End Function
    '
    Private Sub BtnSet(ByVal lSet As Boolean)

        ' Inputs stay disabled while the report is built so the range or customer cannot change
        ' during generation; the same call with True enables them again, the unit box only when
        ' a customer code is entered.
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
        ' With lSet True and a blank customer code, the unit box stays disabled. Its enabled state
        ' follows the code box, just as it does after validation.
        TxtUnitNo.Enabled = lSet AndAlso TxtCust_Code.Text.ToString.Trim.Length > 0

    End Sub
    '
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        '
        DialogResult = DialogResult.OK
        '
    End Sub
    '
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        '
        If ValidateRepDataInput() = True Then '--- Validate Report Input Data
            '
            Cursor.Current = Cursors.WaitCursor
            '
            BtnSet(False)
            '
            PrintWorkWorderDetailList()
            '
            Pdoc.Generate()
            '
            Dim PrevDia As PreviewNew = New PreviewNew(Pdoc, "Print Work Order Detail List", False)
            '
            PrevDia.ShowDialog(Me)
            ' The preview is modal, so the dialog is disposed only after the user closes it.
            PrevDia.Dispose()
            ' Clearing is needed because PrintWorkWorderDetailList adds a new table to Pdoc.Body
            ' each time. Without it a second preview would show both tables.
            Pdoc.Clear()
            GC.Collect()
            '
            BtnSet(True)
            Cursor.Current = Cursors.Default
            '
        End If
        '
    End Sub
    '
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        '
        If ValidateRepDataInput() = True Then '--- Validate Report Input Data
            '
            Cursor.Current = Cursors.WaitCursor
            '
            BtnSet(False)
            '
            PrintWorkWorderDetailList()
            '
            Pdoc.Generate()
            '
            Dim PrevDia As PreviewNew = New PreviewNew(Pdoc, "Print Work Order Detail List", True)
            '
            PrevDia.Show(Me)
            ' The third PreviewNew argument is True here and False in the preview button; that is
            ' the only difference in how the two buttons set up the window.
            PrevDia.Dispose()
            ' Clearing the document lets the next click build into an empty body.
            Pdoc.Clear()
            GC.Collect()
            '
            Me.Focus()
            Cursor.Current = Cursors.Default
            ' Here the controls are re-enabled after the cursor is restored, the reverse of the
            ' preview handler's order.
            BtnSet(True)
            '
        End If
        '
    End Sub
    '
    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        '
        LookCustomer()
        '
    End Sub
    '
    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        ' F5 is marked handled so the textbox does not process the key itself. The lookup then
        ' runs with the current text as its starting value.
        If e.KeyCode = Keys.F5 Then
            'Open Customer Look Up
            e.Handled = True
            ' LookCustomer sets SysVar.iStrData to a blank before the lookup opens. It copies that
            ' value into the box only when the lookup returns OK, so a cancelled lookup keeps the
            ' old text.
            LookCustomer()
        End If
    End Sub
    '
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        '
        Dim CustId As String = TxtCust_Code.Text.ToString.ToUpper().Trim()
        ' An empty CustName after the lookup means the code was not found.
        Dim CustName As String = ""
        '
        LblCustName.ResetText()
        '
        If CustId.ToString.Trim.Length > 0 Then
            '
            CustId = SysFunc.FillInSpace(CustId.ToString, 20)
            '
            CustName = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", CustId.ToString, "COMPANY", "").ToString.Trim
            '
            If CustName.ToString.Trim.Length > 0 Then

                ' A found code shows the company name and opens unit entry. Clearing the unit
                ' drops any unit typed for a previous customer.
                LblCustName.Text = CustName.ToString.Trim : TxtUnitNo.Enabled = True
                TxtUnitNo.Clear()
                '
            Else
                '
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                ' The unknown code is cleared along with the unit, so the unit filter cannot run
                ' against a customer that is not on file.
                TxtCust_Code.Clear() : TxtUnitNo.Enabled = False : TxtUnitNo.Clear()
                ' Cancel keeps focus in the code box. Since the box is now empty, the next
                ' Validating takes the blank branch and lets focus move on.
                e.Cancel = True
                '
            End If
            '
        Else
            '
            TxtUnitNo.Enabled = False
            '
        End If
        '
    End Sub
    '
    Private Sub PrintWorkWorderDetailList()
        '
        Dim TotRowCount As Integer = 0, Lp As Long = 0
        ' CustId and CustUnt hold the report filters taken from the form. CustName holds the
        ' heading text built for each customer group.
        Dim CustName As String = "", CustId As String = "", CustUnt As String = ""
        ' Slots 1 to 6 hold parts, labour, subtotal, GST, PST and the other taxes. Slot 8 holds
        ' the total and slot 10 holds supplies. The per-customer array is added into the grand
        ' array at each customer break.
        Dim GTotDolAmtsValues(10) As Double, TotDolAmtsValues(10) As Double
        '
        '*********************************************************************************
        '   SET FIELD VARIABLES AND INITIALIZE ALL THE REQUIRED VARIABLES
        '*********************************************************************************
        '
        CustId = TxtCust_Code.Text.ToString.Trim
        ' A non-blank ID shorter than 20 goes through SysFunc.FillInSpace with width 20, the same
        ' width the validation step uses before its lookup.
        If CustId.ToString.Length > 0 Then If CustId.ToString.Length < 20 Then CustId = SysFunc.FillInSpace(CustId.ToString, 20)
        CustUnt = TxtUnitNo.Text.ToString.Trim
        ' The unit uses width 15 in the same way. A blank unit stays empty, so the query then adds
        ' no unit filter.
        If CustUnt.ToString.Length > 0 Then If CustUnt.ToString.Length < 15 Then CustUnt = SysFunc.FillInSpace(CustUnt.ToString, 15)
        '
        '*********************************************************************************
        '   CREATE THE HEADER AND FIRST TABLE LAYOUT - HEADER
        '*********************************************************************************
        '
        Dim RptTable As New RenderTable(Pdoc)
        ' RptTable becomes the page header and prints on every page. OutTable holds all the detail
        ' rows and goes into the document body at the end.
        Dim OutTable As New RenderTable(Pdoc)
        '
        Pdoc.PageLayout.PageSettings.Landscape = True : Pdoc.PageLayout.PageSettings.BottomMargin = ".3in" : Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        ' These margins and the Times New Roman base font apply to the whole document, header
        ' included.
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in" : Pdoc.PageLayout.PageSettings.LeftMargin = ".3in" : Pdoc.Style.FontName = "Times New Roman"
        '
        Pdoc.PageLayout.PageHeader = RptTable
        '
        RptTable.Cols(0).SizingMode = TableSizingModeEnum.Proportional
        ' Three proportional columns split the header width equally. Their left, centre and right
        ' alignments place the date, the title and the page number.
        RptTable.Cols(1).SizingMode = TableSizingModeEnum.Proportional
        RptTable.Cols(2).SizingMode = TableSizingModeEnum.Proportional
        RptTable.Style.Spacing.Bottom = "2mm"
        RptTable.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        RptTable.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        RptTable.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        '
        RptTable.Cells(0, 0).SpanCols = 3
        ' Row 0 spans all three columns, so the client name is centred across the full page.
        RptTable.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        RptTable.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        RptTable.Cells(0, 0).Style.FontSize = 12
        RptTable.Cells(0, 0).Style.FontBold = True
        RptTable.Cells(0, 0).Style.FontUnderline = True
        '
        RptTable.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        RptTable.Cells(1, 0).Style.FontSize = 10
        RptTable.Cells(1, 0).Style.FontBold = True
        RptTable.Cells(1, 1).Text = "WORK ORDER DETAIL LIST"
        RptTable.Cells(1, 1).Style.FontSize = 10
        RptTable.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are C1 Preview tags that are filled in when the document is
        ' generated. That is why the callers run Pdoc.Generate before showing the document.
        RptTable.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        RptTable.Cells(1, 2).Style.FontSize = 10
        RptTable.Cells(1, 2).Style.FontBold = True
        '
        RptTable.Cells(2, 0).SpanCols = 3
        RptTable.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        ' The range text comes straight from the controls, which ValidateRepDataInput has already
        ' checked for null.
        RptTable.Cells(2, 0).Text = "From Work Order Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        RptTable.Cells(2, 0).Style.FontSize = 10
        RptTable.Cells(2, 0).Style.FontBold = True
        '
        OutTable.RowGroups(0, 1).PageHeader = True
        ' Row 0, set above as a page-header row group, repeats at the top of every page that the
        ' table covers. It holds 13 headings for columns 0 to 12.
        OutTable.Cells(0, 0).Text = "W/O DATE"
        OutTable.Cells(0, 1).Text = "W/O #"
        OutTable.Cells(0, 2).Text = "PARTS"
        ' The labour heading spelling depends on SysFunc.RetIsItUS.
        OutTable.Cells(0, 3).Text = IIf(SysFunc.RetIsItUS(), "LABOR", "LABOUR")
        OutTable.Cells(0, 4).Text = "SUB-TOTAL"
        ' The GST heading comes from SysFunc.GetTaxText for the To date. That date is read by
        ' CDate from the control's text, so the text must be a date that CDate can parse.
        OutTable.Cells(0, 5).Text = SysFunc.GetTaxText("GST", CDate(C1DToDate.Text)).ToString.Trim
        OutTable.Cells(0, 6).Text = SysVar.iPstText.ToString.Trim
        OutTable.Cells(0, 7).Text = "OTHER TAX (TOTAL)"
        OutTable.Cells(0, 8).Text = "SUPPLIES"
        OutTable.Cells(0, 9).Text = "TOTAL"
        OutTable.Cells(0, 10).Text = "GL CODE"
        OutTable.Cells(0, 11).Text = "P/O #"
        OutTable.Cells(0, 12).Text = "UNIT #"
        ' The column widths add up to 10.85 in the document's unit.
        OutTable.Cols(0).Width = 0.9
        OutTable.Cols(1).Width = 0.8
        OutTable.Cols(2).Width = 0.7
        OutTable.Cols(3).Width = 0.7
        OutTable.Cols(4).Width = 0.8
        OutTable.Cols(5).Width = 0.7
        OutTable.Cols(6).Width = 0.8
        OutTable.Cols(7).Width = 1.05
        OutTable.Cols(8).Width = 0.9
        OutTable.Cols(9).Width = 1.0
        OutTable.Cols(10).Width = 0.7
        OutTable.Cols(11).Width = 1
        OutTable.Cols(12).Width = 0.8
        ' The heading row gets a 7-point bold font and the same light grey shading used later for
        ' the customer rows.
        OutTable.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 7, FontStyle.Bold)
        OutTable.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        OutTable.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        OutTable.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        ' Columns 2 to 9 hold money amounts and are right-aligned so the decimal points line up.
        OutTable.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        OutTable.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right
        OutTable.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        OutTable.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        OutTable.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right
        OutTable.Cols(7).Style.TextAlignHorz = AlignHorzEnum.Right
        OutTable.Cols(8).Style.TextAlignHorz = AlignHorzEnum.Right
        OutTable.Cols(9).Style.TextAlignHorz = AlignHorzEnum.Right
        '
        Dim TotRowIndex As Integer = 1
        ' The user ID is trimmed and upper-cased. It is used only if the assigned-user filter
        ' below applies.
        Dim UserName As String = SysVar.iUserId.ToString.Trim.ToUpper
        '
        '*********************************************************************************
        '   INITIALIZE ALL THE VARIABLES REQUIRED FOR THE REPORT GENERATION
        '*********************************************************************************
        '
        For Lp = 1 To 10
            GTotDolAmtsValues(Lp) = 0
        Next
        '
        LblMsg.Visible = True : LblMsg.Text = "Processing Work Order List..." : LblMsg.Refresh()
        '
        Dim ToDate As Date = C1DToDate.Value, FromDate As Date = C1DFromDate.Value, PresentValue As Double
        ''
        ''*********************************************************************************
        ''   SELECT RECORDSET ACCORDING TO THE DATE AND USER SECURITY AND CREATE THE DATASET OBJECT
        ''*********************************************************************************
        ''
        Dim CurDs As New DataSet, SelectStatement As String
        '
        Dim SelectCommand As String = "ORDERNUM, ORDDATE, CANCELLEDWO, CUST_ID, UNITNO, ASSIGNEDUSER, PARTS, LABOUR, " & _
                                      "SUBTOT, GST, PST, OTHERTAX1, OTHERTAX2, OTHERTAX3, OTHERTAX4, SUPPLIES, " & _
                                      "TOTAL, GLCODE, PONUM, COMPANY"
        '
        SelectStatement = "SELECT " & SelectCommand.ToString & " FROM WORDER WHERE (ORDDATE >= '" & SysFunc.RetDBFromDateFormatTime(FromDate.Date) & "'" & _
                                             " AND ORDDATE <= '" & SysFunc.RetDBDateFormatTime(ToDate.Date) & "')"
        ' The unit filter is added only inside the customer branch. A unit entered without a
        ' customer is ignored, and BtnSet and validation keep the unit box disabled in that case
        ' anyway.
        If CustId.ToString.Trim.Length > 0 Then
            '
            If CustUnt.ToString.Trim.Length > 0 Then
                ' With customer ABC and unit 7, the WHERE clause becomes the date range AND
                ' CUST_ID = the prepared ABC AND UNITNO = the prepared 7. The cancelled-order test
                ' is added after it.
                SelectStatement = SelectStatement.ToString & " AND CUST_ID = " & SysFunc.PrepareStr(CustId.ToString) & " AND UNITNO = " & SysFunc.PrepareStr(CustUnt.ToString)
            Else
                SelectStatement = SelectStatement.ToString & " AND CUST_ID = " & SysFunc.PrepareStr(CustId.ToString)
            End If
            '
        End If
        '
        SelectStatement = SelectStatement.ToString & " AND CANCELLEDWO = False"
        '
        If SysFunc.AssignedWOUser() = False Then
            '
            UserName = SysFunc.FillInSpace(UserName.ToString, 10)
            ' When SysFunc.AssignedWOUser returns False, only orders whose ASSIGNEDUSER equals the
            ' current user ID, padded to width 10, are listed.
            SelectStatement = SelectStatement.ToString & " AND ASSIGNEDUSER = " & SysFunc.PrepareStr(UserName.ToString)
            '
        End If
        '
        SelectStatement = SelectStatement.ToString & " ORDER BY CUST_ID, UNITNO, ORDDATE, ORDERNUM"
        '
        Try
            '
            Dim DataAdapter As New VistaDBDataAdapter
            With DataAdapter
                '
                .SelectCommand = New VistaDBCommand(SelectStatement.ToString, SysVar.TConn)
                ' Fill creates the WORDER table in CurDs, and the loop below reads it by that
                ' name.
                .Fill(CurDs, "WORDER")
                .Dispose()
                '
            End With
            '
        Catch ErrorObject As Exception
            ' On a query error the message is shown, but the report still builds.
            MsgBox(ErrorObject.Message, MsgBoxStyle.Critical, "Work Orders Database Connection - SQL Error")
            ' The empty WORDER table gives a row count of 0, so TotRowCount becomes -1. The
            ' grouping loop is then skipped and the report shows only headings and zero grand
            ' totals.
            If Not CurDs.Tables.Contains("WORDER") Then CurDs.Tables.Add("WORDER")
        End Try
        '
        TotRowCount = CurDs.Tables("WORDER").Rows.Count - 1
        '
        '*********************************************************************************
        '   NOW SET UP THE CONTROL BREAKS AND INTERGRATE THE CODE TO THE TABLE OBJECT
        '*********************************************************************************
        '
        Dim RowIndex As Integer = 0, LastCustId As String = ""
        '
        Do Until RowIndex > TotRowCount
            '
            For Lp = 1 To 10
                ' The per-customer totals are reset at each customer break. The grand totals are
                ' reset once, before the loop.
                TotDolAmtsValues(Lp) = 0
            Next
            '
            LastCustId = CurDs.Tables("WORDER").Rows(RowIndex).Item("CUST_ID").ToString.Trim
            ' The status label shows the customer being processed, and Refresh repaints it during
            ' this long method.
            LblMsg.Text = "Processing Customer: " & LastCustId.ToString.Trim : LblMsg.Refresh()
            OutTable.Cells(TotRowIndex, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
            OutTable.Rows(TotRowIndex).Style.BackColor = Color.FromArgb(225, 225, 225)
            ' The customer heading row is shaded and its first cell spans 12 columns.
            OutTable.Cells(TotRowIndex, 0).SpanCols = 12
            '
            If LastCustId.ToString.Trim.Length > 0 Then
                '
                LastCustId = SysFunc.FillInSpace(LastCustId.ToString, 20)
                ' A non-blank ID is shown as the CUSTOMER company name followed by the trimmed ID,
                ' for example the name, two spaces, then ABC. A blank ID uses the COMPANY value
                ' stored on the work order instead.
                CustName = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", LastCustId.ToString, "COMPANY", "").ToString.Trim & "  " & LastCustId.ToString.Trim
                '
            Else
                '
                CustName = CurDs.Tables("WORDER").Rows(RowIndex).Item("COMPANY").ToString.Trim
                '
            End If
            ' When a unit filter is active, the heading also shows that unit, because every listed
            ' order belongs to it.
            If CustUnt.ToString.Length > 0 Then CustName = CustName.ToString & "   UNIT #: " & CustUnt.ToString.Trim
            '
            OutTable.Cells(TotRowIndex, 0).Text = CustName.ToString
            ' Rows are now read while their trimmed CUST_ID equals this group's trimmed ID. Under
            ' Option Compare Text that match ignores case. A customer with two orders starting at
            ' row 1 takes the heading at row 1, orders at rows 2 and 3, totals at 4 and a spacer
            ' at 5, so the next customer starts at 6.
            TotRowIndex = TotRowIndex + 1
            '
            Do While LastCustId.ToString.Trim = CurDs.Tables("WORDER").Rows(RowIndex).Item("CUST_ID").ToString.Trim
                '
                '*********************************************************************************
                '   GATHER THE DATA FOR THE REPORT GENERATION
                '*********************************************************************************
                '
                If Not IsDBNull(CurDs.Tables("WORDER").Rows(RowIndex).Item("ORDDATE")) Then
                    ' A null order date leaves the date cell blank instead of failing the Format
                    ' call.
                    OutTable.Cells(TotRowIndex, 0).Text = Format(CurDs.Tables("WORDER").Rows(RowIndex).Item("ORDDATE"), "MMM dd, yyyy")
                End If
                OutTable.Cells(TotRowIndex, 1).Text = CurDs.Tables("WORDER").Rows(RowIndex).Item("ORDERNUM")
                OutTable.Cells(TotRowIndex, 2).Text = Format(CurDs.Tables("WORDER").Rows(RowIndex).Item("PARTS"), "$###,###,##0.00")
                OutTable.Cells(TotRowIndex, 3).Text = Format(CurDs.Tables("WORDER").Rows(RowIndex).Item("LABOUR"), "$###,###,##0.00")
                OutTable.Cells(TotRowIndex, 4).Text = Format(CurDs.Tables("WORDER").Rows(RowIndex).Item("SUBTOT"), "$###,###,##0.00")
                OutTable.Cells(TotRowIndex, 5).Text = Format(CurDs.Tables("WORDER").Rows(RowIndex).Item("GST"), "$###,###,##0.00")
                OutTable.Cells(TotRowIndex, 6).Text = Format(CurDs.Tables("WORDER").Rows(RowIndex).Item("PST"), "$###,###,##0.00")
                ' The four other-tax columns are combined into one amount. For example 1.50, 0,
                ' 2.25 and 0 give 3.75, which is shown in column 7 and added into total slot 6.
                PresentValue = CurDs.Tables("WORDER").Rows(RowIndex).Item("OTHERTAX1") + CurDs.Tables("WORDER").Rows(RowIndex).Item("OTHERTAX2") +
                               CurDs.Tables("WORDER").Rows(RowIndex).Item("OTHERTAX3") + CurDs.Tables("WORDER").Rows(RowIndex).Item("OTHERTAX4")
                OutTable.Cells(TotRowIndex, 7).Text = Format(PresentValue, "$###,###,##0.00")
                OutTable.Cells(TotRowIndex, 8).Text = Format(CurDs.Tables("WORDER").Rows(RowIndex).Item("SUPPLIES"), "$###,###,##0.00")
                OutTable.Cells(TotRowIndex, 9).Text = Format(CurDs.Tables("WORDER").Rows(RowIndex).Item("TOTAL"), "$###,###,##0.00")
                OutTable.Cells(TotRowIndex, 10).Text = CurDs.Tables("WORDER").Rows(RowIndex).Item("GLCODE").ToString.Trim
                OutTable.Cells(TotRowIndex, 11).Text = CurDs.Tables("WORDER").Rows(RowIndex).Item("PONUM").ToString.Trim
                OutTable.Cells(TotRowIndex, 12).Text = CurDs.Tables("WORDER").Rows(RowIndex).Item("UNITNO").ToString.Trim
                ' Detail rows use a 7-point regular font, which sets them apart from the bold
                ' heading and total rows.
                OutTable.Rows(TotRowIndex).Style.Font = New Font("TIMES NEW ROMAN", 7, FontStyle.Regular)
                '
                '*********************************************************************************
                '   GATHER TOTALS FOR THE REPORT GENERATION
                '*********************************************************************************
                '
                TotDolAmtsValues(1) += CurDs.Tables("WORDER").Rows(RowIndex).Item("PARTS")
                ' Each amount is added into its fixed slot. Supplies go into slot 10 and the total
                ' into slot 8, and the totals rows read them back from those same slots.
                TotDolAmtsValues(2) += CurDs.Tables("WORDER").Rows(RowIndex).Item("LABOUR")
                TotDolAmtsValues(3) += CurDs.Tables("WORDER").Rows(RowIndex).Item("SUBTOT")
                TotDolAmtsValues(4) += CurDs.Tables("WORDER").Rows(RowIndex).Item("GST")
                TotDolAmtsValues(5) += CurDs.Tables("WORDER").Rows(RowIndex).Item("PST")
                TotDolAmtsValues(6) += PresentValue
                TotDolAmtsValues(8) += CurDs.Tables("WORDER").Rows(RowIndex).Item("TOTAL")
                TotDolAmtsValues(10) += CurDs.Tables("WORDER").Rows(RowIndex).Item("SUPPLIES")
                '
                For Lp = 1 To 10
                    ' Rounding to cents after each row keeps binary drift from building up. For
                    ' example 0.1 plus 0.2 is stored as 0.30000000000000004 and becomes 0.3 again
                    ' here.
                    TotDolAmtsValues(Lp) = Math.Round(TotDolAmtsValues(Lp), 2)
                    TotDolAmtsValues(Lp) = Math.Round(TotDolAmtsValues(Lp), 2)
                Next
                '
                TotRowIndex = TotRowIndex + 1
                ' The end-of-data check must come before the loop test runs again. Otherwise the
                ' test would read Rows(RowIndex) one past the last row.
                RowIndex = RowIndex + 1
                '
                If RowIndex > TotRowCount Then
                    '
                    Exit Do
                    '
                End If
                '
            Loop
            '
            '*********************************************************************************
            '   GATHER GRAND TOTALS FOR THE REPORT GENERATION
            '*********************************************************************************
            '
            OutTable.Cells(TotRowIndex, 0).SpanCols = 2
            ' The label spans the date and order number columns, so the amounts start in column 2
            ' under their headings.
            OutTable.Rows(TotRowIndex).Style.Font = New Font("TIMES NEW ROMAN", 7, FontStyle.Bold)
            OutTable.Cells(TotRowIndex, 0).Text = " CUSTOMER TOTALS:"
            OutTable.Cells(TotRowIndex, 2).Text = Format(TotDolAmtsValues(1), "$###,###,##0.00")
            OutTable.Cells(TotRowIndex, 3).Text = Format(TotDolAmtsValues(2), "$###,###,##0.00")
            OutTable.Cells(TotRowIndex, 4).Text = Format(TotDolAmtsValues(3), "$###,###,##0.00")
            OutTable.Cells(TotRowIndex, 5).Text = Format(TotDolAmtsValues(4), "$###,###,##0.00")
            OutTable.Cells(TotRowIndex, 6).Text = Format(TotDolAmtsValues(5), "$###,###,##0.00")
            OutTable.Cells(TotRowIndex, 7).Text = Format(TotDolAmtsValues(6), "$###,###,##0.00")
            ' Column 8 (supplies) reads slot 10 and column 9 (total) reads slot 8, to match how
            ' the slots were filled.
            OutTable.Cells(TotRowIndex, 8).Text = Format(TotDolAmtsValues(10), "$###,###,##0.00")
            OutTable.Cells(TotRowIndex, 9).Text = Format(TotDolAmtsValues(8), "$###,###,##0.00")
            TotRowIndex = TotRowIndex + 1
            For Lp = 1 To 10
                ' The rounded customer totals are added into the grand totals, which are rounded
                ' again so the final sum stays in whole cents.
                GTotDolAmtsValues(Lp) += TotDolAmtsValues(Lp)
                GTotDolAmtsValues(Lp) = Math.Round(GTotDolAmtsValues(Lp), 2)
            Next
            ' An empty shaded row separates one customer group from the next.
            OutTable.Rows(TotRowIndex).Style.BackColor = Color.FromArgb(225, 225, 225)
            TotRowIndex = TotRowIndex + 1
            '
        Loop
        '
        OutTable.Cells(TotRowIndex, 0).SpanCols = 13 : OutTable.Cells(TotRowIndex, 0).Text = "  " : TotRowIndex = TotRowIndex + 1
        ' This row follows a blank full-width spacer row and sets out the grand totals the same
        ' way as each customer totals row.
        OutTable.Rows(TotRowIndex).Style.Font = New Font("TIMES NEW ROMAN", 7, FontStyle.Bold)
        OutTable.Cells(TotRowIndex, 0).SpanCols = 2
        OutTable.Cells(TotRowIndex, 0).Text = " GRAND TOTALS:"
        OutTable.Cells(TotRowIndex, 2).Text = Format(GTotDolAmtsValues(1), "$###,###,##0.00")
        OutTable.Cells(TotRowIndex, 3).Text = Format(GTotDolAmtsValues(2), "$###,###,##0.00")
        OutTable.Cells(TotRowIndex, 4).Text = Format(GTotDolAmtsValues(3), "$###,###,##0.00")
        OutTable.Cells(TotRowIndex, 5).Text = Format(GTotDolAmtsValues(4), "$###,###,##0.00")
        OutTable.Cells(TotRowIndex, 6).Text = Format(GTotDolAmtsValues(5), "$###,###,##0.00")
        OutTable.Cells(TotRowIndex, 7).Text = Format(GTotDolAmtsValues(6), "$###,###,##0.00")
        ' The grand totals use the same slot-to-column mapping as the customer rows, so supplies
        ' come from slot 10 and the total from slot 8.
        OutTable.Cells(TotRowIndex, 8).Text = Format(GTotDolAmtsValues(10), "$###,###,##0.00")
        OutTable.Cells(TotRowIndex, 9).Text = Format(GTotDolAmtsValues(8), "$###,###,##0.00")
        '
        '*********************************************************************************
        '   SET AND CUSTOMISE THE DOCUMENT BODY FOR ALL THE SECTIONS OF THE REPORT
        '*********************************************************************************
        '
        OutTable.CellStyle.FontSize = 7
        ' The cell font size, padding, borders and grid lines apply to the whole table, including
        ' rows written above.
        OutTable.CellStyle.Padding.All = "1mm"
        OutTable.Style.Borders.All = New LineDef("1pt", Color.Black)
        OutTable.Style.GridLines.All = New LineDef("1pt", Color.Black)
        OutTable.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        OutTable.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' The table is added to the body, not put in place of what is there. This is why both
        ' buttons call Pdoc.Clear before the next run.
        Pdoc.Body.Children.Add(OutTable)
        '
        CurDs.Dispose()
        ' The status label is hidden once the table is built, before the caller generates and
        ' shows the document.
        LblMsg.Visible = False
        GC.Collect()
        '
    End Sub
    '
End Class
