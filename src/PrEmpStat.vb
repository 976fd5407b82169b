' Lets the user pick a service date range and an optional employee ID, then builds a landscape
' report setting each employee's recorded hours and cost against the labor billed on invoices.
' Preview and Print both check the dates and call PrintHourList to fill the form-level Pdoc
' document. They then generate it, hand it to a PreviewNew window and clear Pdoc so the next run
' starts empty. PrintHourList reads EMPHOURS through SysVar.TConn sorted by employee, and walks
' the rows as a control break. For each employee it writes a header row, detail rows and a totals
' row, and it ends with grand totals. Billed figures come from SysVar.TInvLabTable, and the
' employee box is checked against STAFF or browsed through LookEmp.
Option Compare Text
#Region "Imports"
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports VistaDB.DDA
Imports VistaDB.Provider
Imports C1.Win.C1List
Imports C1.Win.C1Input
Imports C1.C1Preview
#End Region

Public Class PrEmpStat

    ''' <summary>
    ''' LookEmp hands its choice back through the shared SysVar.iStrData, so that value is reset to
    ''' a single space before the dialog opens. Only on OK is the trimmed value copied into
    ''' TxtEmpId, so a cancelled search leaves the box unchanged. The dialog is disposed either way.
    ''' </summary>
    Private Sub LookEmpID()
        'Display Screen of Employees, Allow User To Select One
        SysVar.iStrData = " "
        Dim iSearchEmp As New LookEmp(TxtEmpId.Text.ToString())
        If iSearchEmp.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtEmpId.Text = SysVar.iStrData.ToString().Trim()
        End If
        iSearchEmp.Dispose()
    End Sub

    ''' <summary>
    ''' Pdoc is shared by every preview and print run made from this form, so it is disposed only
    ''' when the form closes.
    ''' </summary>
    Private Sub PrEmpStat_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Close Up Forms and Tables
        Pdoc.Dispose()
        System.GC.Collect()
    End Sub

    Private Sub PrEmpStat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Turns Enter into Tab so the user can move through the fields with Enter; suppressing the
        ' key stops the focused control from also acting on it.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrEmpStat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set Tooltip Headers
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Employee Hours (Cost) by Invoice")
        ToolTip.SetToolTip(BtnPrint, "Print Employee Hours (Cost) by Invoice directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Print Employee Hours (Cost) by Invoice List")
        ToolTip.SetToolTip(C1DFromDate, "Print From Service Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Service Date")
        ToolTip.SetToolTip(TxtEmpId, "Enter Employee ID - Press F5 or Double Click to Search / Browse Employee File")
        'Clear Form Fields
        TxtEmpId.Clear()
        ' IDs are forced to upper case as they are typed, matching the upper-cased value used when
        ' the ID is validated.
        TxtEmpId.CharacterCasing = CharacterCasing.Upper
        ' The default range is the 30 days before today through today, compared by date only.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        'Exit Form
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        'Preview Invoice Hour Report
        Dim iToDate As Date
        Dim iFromDate As Date
        ' Both dates must be present before the range check, because CDate on an empty value would
        ' fail.
        If C1DToDate.ValueIsDbNull = True Then
            MsgBox("Error in To Service Date!", MsgBoxStyle.OkOnly, "TO Service Date Validation")
            Exit Sub
        End If
        If C1DFromDate.ValueIsDbNull = True Then
            MsgBox("Error in From Service Date!", MsgBoxStyle.OkOnly, "From Service Date Validation")
            Exit Sub
        End If
        iFromDate = CDate(C1DFromDate.Value)
        iToDate = CDate(C1DToDate.Value)
        ' Only the date parts are compared, so From and To may be the same day.
        If iFromDate.Date > iToDate.Date Then
            MsgBox("Error in Service Date Range!", MsgBoxStyle.OkOnly, "Service Date Range Validation")
            Exit Sub
        End If
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' The buttons stay disabled while the report is built, so a second click cannot start
        ' another run on the same Pdoc.
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        PrintHourList()
        ' Generate must follow PrintHourList, which only adds content to Pdoc; preview and print
        ' need the generated pages.
        Pdoc.Generate()
        Dim Pvw As New PreviewNew(Pdoc, "Employee Hours (Cost) by Invoice", False)
        Pvw.ShowDialog(Me)
        Pvw.Dispose()
        ' Clearing after the window closes removes this run's header and table, so the next
        ' PrintHourList call starts from an empty document.
        Pdoc.Clear()
        System.GC.Collect()
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        'Print Invoice Hour Report
        Dim iToDate As Date
        Dim iFromDate As Date
        ' Same validation as the preview path; any change to the date rules has to be made in both
        ' handlers.
        If C1DToDate.ValueIsDbNull = True Then
            MsgBox("Error in To Service Date!", MsgBoxStyle.OkOnly, "TO Service Date Validation")
            Exit Sub
        End If
        If C1DFromDate.ValueIsDbNull = True Then
            MsgBox("Error in From Service Date!", MsgBoxStyle.OkOnly, "From Service Date Validation")
            Exit Sub
        End If
        iFromDate = CDate(C1DFromDate.Value)
        iToDate = CDate(C1DToDate.Value)
        If iFromDate.Date > iToDate.Date Then
            MsgBox("Error in Service Date Range!", MsgBoxStyle.OkOnly, "Service Date Range Validation")
            Exit Sub
        End If
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        PrintHourList()
        Pdoc.Generate()
        Dim Pvw As New PreviewNew(Pdoc, "Employee Hours (Cost) by Invoice", True)
        ' Show returns at once, unlike ShowDialog in the preview path, so the disposal and
        ' Pdoc.Clear below run straight after the window opens.
        Pvw.Show(Me)
        Pvw.Dispose()
        Pdoc.Clear()
        System.GC.Collect()
        Me.Focus()
        Windows.Forms.Cursor.Current = Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
    End Sub


    Private Sub TxtEmpId_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEmpId.DoubleClick
        'Display Employee Form
        LookEmpID()
    End Sub

    Private Sub TxtEmpId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEmpId.KeyDown
        'Display Employee Form
        If e.KeyCode = System.Windows.Forms.Keys.F5 Then
            ' Marking the key handled stops the text box from processing F5 itself.
            e.Handled = True
            LookEmpID()
        End If
    End Sub

    Private Sub TxtEmpId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtEmpId.Validating
        'Validate Employee
        Dim sEMPID As String
        ' An empty ID passes validation and means the report covers all employees.
        sEMPID = TxtEmpId.Text.ToString.ToUpper().Trim()
        ' The name label is cleared first, so a name from an earlier ID never stays next to a new
        ' or empty one.
        LblEmpName.ResetText()
        If sEMPID.ToString.Trim.Length > 0 Then
            ' The trimmed ID is run through SysFunc.FillInSpace with a width of 20 before the
            ' STAFF lookup.
            sEMPID = SysFunc.FillInSpace(sEMPID.ToString, 20)
            ' Get Description
            Dim sDscrp As String = DBFOpen.ValidateIDReturnNameOrDecription("STAFF", "ID", sEMPID.ToString(), "FIRSTNAME", "LASTNAME").ToString().Trim()
            If sDscrp.ToString.Trim.Length > 0 Then
                LblEmpName.Text = sDscrp.ToString().Trim()
            Else
                ' An unknown ID is cleared and the move is cancelled, so focus stays in the box.
                ' The now empty box then passes on the next attempt.
                MsgBox("Employee ID NOT on File.", MsgBoxStyle.Critical, "Employee ID Validation")
                TxtEmpId.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the whole report into Pdoc from the current form values. The page header and the data
    ''' table go into Pdoc, and the caller must call Generate afterwards.
    ''' </summary>
    Private Sub PrintHourList()
        Dim i, iCount, iRow As Integer
        Dim iLastEmp, sKey, sEmpName As String
        ' Indexes 1 to 5 hold hours, cost total, billed hours, billed total and difference: Crate
        ' for the current employee, Grand for the whole report. Index 0 is never used.
        Dim Crate(5), Grand(5) As Double
        Dim InvHours, InvPrice As Double
        Dim VInv As Long
        Dim VDetid As Long
        'Get Report Employee Id
        iLastEmp = TxtEmpId.Text.ToString.Trim
        ' IDs shorter than 20 characters are widened with SysFunc.FillInSpace; an empty box stays
        ' empty, so no employee filter is added below.
        If iLastEmp.ToString.Length > 0 And iLastEmp.ToString.Length < 20 Then iLastEmp = SysFunc.FillInSpace(iLastEmp.ToString, 20)
        Dim Layout = New RenderTable(Pdoc)
        Dim TblData = New RenderTable(Pdoc)
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        ' Layout becomes the page header and is drawn on every page. Its rows are the client name
        ' across all three columns, then date, title and page number, then the chosen date range.
        Pdoc.PageLayout.PageHeader = Layout
        Layout.Cols(0).SizingMode = TableSizingModeEnum.Auto
        Layout.Cols(1).SizingMode = TableSizingModeEnum.Auto
        Layout.Cols(2).SizingMode = TableSizingModeEnum.Auto
        Layout.Style.Spacing.Bottom = "2mm"
        Layout.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        Layout.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        Layout.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        Layout.Cells(0, 0).SpanCols = 3
        Layout.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        Layout.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        Layout.Cells(0, 0).Style.FontSize = 12
        Layout.Cells(0, 0).Style.FontBold = True
        Layout.Cells(0, 0).Style.FontUnderline = True
        Layout.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        Layout.Cells(1, 0).Style.FontSize = 10
        Layout.Cells(1, 0).Style.FontBold = True
        Layout.Cells(1, 1).Text = "Employee Hours (Cost) by Invoice"
        Layout.Cells(1, 1).Style.FontSize = 10
        Layout.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that C1 preview fills in when the document is
        ' generated.
        Layout.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        Layout.Cells(1, 2).Style.FontSize = 10
        Layout.Cells(1, 2).Style.FontBold = True
        Layout.Cells(2, 0).SpanCols = 3
        Layout.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        Layout.Cells(2, 0).Text = "From Service Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        Layout.Cells(2, 0).Style.FontSize = 10
        Layout.Cells(2, 0).Style.FontBold = True
        'Set Table Row Headers
        TblData.RowGroups(0, 1).PageHeader = True
        TblData.Cells(0, 0).Text = "INVOICE"
        TblData.Cells(0, 1).Text = "SERVICE DATE"
        TblData.Cells(0, 2).Text = "HOURS"
        TblData.Cells(0, 3).Text = "RATE"
        TblData.Cells(0, 4).Text = "TOTAL"
        TblData.Cells(0, 5).Text = "BILLED HOURS"
        TblData.Cells(0, 6).Text = "BILLED RATE"
        TblData.Cells(0, 7).Text = "BILLED TOTAL"
        TblData.Cells(0, 8).Text = "DIFFERENCE"
        TblData.Cells(0, 9).Text = "CUSTOMER"
        TblData.Cols(0).Width = 0.9
        TblData.Cols(1).Width = 1.0
        TblData.Cols(2).Width = 0.9
        TblData.Cols(3).Width = 0.9
        TblData.Cols(4).Width = 1.0
        TblData.Cols(5).Width = 1.0
        TblData.Cols(6).Width = 1.0
        TblData.Cols(7).Width = 1.0
        TblData.Cols(8).Width = 1.0
        TblData.Cols(9).Width = 1.5
        TblData.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        TblData.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        TblData.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        TblData.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        TblData.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        TblData.Cols(3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        TblData.Cols(4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        TblData.Cols(5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        TblData.Cols(6).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        TblData.Cols(7).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        TblData.Cols(8).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        ' Data starts at row 1 because row 0 holds the column titles; iRow is raised after every
        ' row written.
        iRow = 1
        ' This table object is opened here and closed at the end of the method; the report rows
        ' themselves come from the SQL query below.
        Dim TInvoiceHours As IVistaDBTable = DBFOpen.OpenOneFile("EMPHOURS")
        Dim ToDate As Date
        Dim FromDate As Date
        Dim k As Integer
        Dim iFirst As Boolean = True
        Dim LastInv As Boolean = False
        ' Clears Grand(1) to Grand(5); Crate relies on a new Double array starting at zero.
        iCount = 1
        Do
            Grand(iCount) = 0.0
            iCount = iCount + 1
        Loop Until iCount > 5
        '--
        LblMsg.Visible = True
        LblMsg.Text = "Processing Hours List..."
        LblMsg.Refresh()
        '--
        ToDate = CDate(C1DToDate.Value)
        FromDate = CDate(C1DFromDate.Value)
        Dim myDS As New DataSet
        Dim iFields As String = "EMPID, INVOICE, HOURDATE, HOURS, RATE, TOTAL, SERVICEDESC, DETID"
        Dim sqlCmd As String = "SELECT " & iFields.ToString & " FROM EMPHOURS WHERE "
        ' Both bounds are inclusive (>= and <=), and each date is formatted by its own SysFunc
        ' helper for the database text.
        sqlCmd = sqlCmd.ToString & " (HOURDATE >= '" & SysFunc.RetDBFromDateFormatTime(FromDate.Date) & "' AND HOURDATE <= '" & SysFunc.RetDBDateFormatTime(ToDate.Date) & "')"
        If iLastEmp.ToString.Trim.Length > 0 Then
            ' The employee filter is added only when an ID was entered, with the value passed
            ' through SysFunc.PrepareStr.
            sqlCmd = sqlCmd.ToString & " AND EMPID = " & SysFunc.PrepareStr(iLastEmp.ToString)
        End If
        ' The control break below depends on EMPID order: one employee's rows must be adjacent, or
        ' the employee would get several header and totals blocks.
        sqlCmd = sqlCmd.ToString & " ORDER BY EMPID, HOURDATE, INVOICE"
        Try
            Dim custDataAdapter As VistaDBDataAdapter = New VistaDBDataAdapter()
            custDataAdapter.SelectCommand = New VistaDBCommand((sqlCmd.ToString), SysVar.TConn)
            custDataAdapter.Fill(myDS, "EMPHOURS")
            custDataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Employee Hours Database Connection - SQL Error")
            ' On a query error an empty EMPHOURS table is added, so the loop runs zero times and
            ' the report shows only zero grand totals.
            If Not myDS.Tables.Contains("EMPHOURS") Then myDS.Tables.Add("EMPHOURS")
        End Try
        ' Starting empty makes the first row always count as a new employee.
        sEmpName = ""
        For i = 0 To myDS.Tables("EMPHOURS").Rows.Count - 1 Step 1
            ' The trimmed comparison ignores the padding added to sEmpName below, and Option
            ' Compare Text makes it case-insensitive.
            If sEmpName.ToString.Trim.ToUpper <> myDS.Tables("EMPHOURS").Rows(i)("EMPID").ToString.Trim Then
                'Display Total If Not First
                If iFirst = False Then
                    TblData.Cells(iRow, 0).SpanCols = 2
                    TblData.Cells(iRow, 0).Text = " EMPLOYEE TOTALS:"
                    TblData.Cells(iRow, 2).Text = Format(Crate(1), "###,###,##0.00")
                    TblData.Cells(iRow, 4).Text = Format(Crate(2), "$###,###,##0.00")
                    TblData.Cells(iRow, 5).Text = Format(Crate(3), "###,###,##0.00")
                    TblData.Cells(iRow, 7).Text = Format(Crate(4), "$###,###,##0.00")
                    TblData.Cells(iRow, 8).Text = Format(Crate(5), "$###,###,##0.00")
                    TblData.Rows(iRow).Style.Font = New Font("Times New Roman", 8, FontStyle.Bold)
                    iRow = iRow + 1
                End If
                sEmpName = myDS.Tables("EMPHOURS").Rows(i)("EMPID").ToString.Trim
                LblMsg.Text = "Processing Employee: " & sEmpName.ToString.Trim
                LblMsg.Refresh()
                ' The employee header row spans all 10 columns with a grey background.
                TblData.Cells(iRow, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                TblData.Rows(iRow).Style.BackColor = Color.FromArgb(225, 225, 225)
                TblData.Cells(iRow, 0).SpanCols = 10
                ' Get Description(N) Name From Table
                sEmpName = SysFunc.FillInSpace(sEmpName.ToString, 20)
                ' The header shows the STAFF last and first name, then three spaces, then the
                ' trimmed ID.
                sKey = DBFOpen.ReturnNameOrDecription("STAFF", "ID", sEmpName.ToString(), "LASTNAME", "FIRSTNAME").ToString().Trim() & "   " & sEmpName.ToString.Trim()
                TblData.Cells(iRow, 0).Text = sKey.ToString
                iRow = iRow + 1
                ' The finished employee's Crate values are added into Grand before Crate is
                ' cleared. At the first break Crate is still zero, so nothing is added.
                For k = 1 To 5 Step 1
                    Grand(k) += Crate(k)
                    Grand(k) = Math.Round(Grand(k), 2)
                Next
                For k = 1 To 5 Step 1
                    Crate(k) = 0.0
                Next
            End If
            iFirst = False
            InvHours = 0.0
            InvPrice = 0.0
            TblData.Cells(iRow, 0).Text = CStr(myDS.Tables("EMPHOURS").Rows(i)("INVOICE"))
            If IsDBNull(myDS.Tables("EMPHOURS").Rows(i)("HOURDATE")) = False Then
                TblData.Cells(iRow, 1).Text = Format(myDS.Tables("EMPHOURS").Rows(i)("HOURDATE"), "MMM dd, yyyy")
            End If
            TblData.Cells(iRow, 2).Text = Format(myDS.Tables("EMPHOURS").Rows(i)("HOURS"), "###,###,##0.00")
            TblData.Cells(iRow, 3).Text = Format(myDS.Tables("EMPHOURS").Rows(i)("RATE"), "$###,###,##0.00")
            TblData.Cells(iRow, 4).Text = Format(myDS.Tables("EMPHOURS").Rows(i)("TOTAL"), "$###,###,##0.00")
            ' These CLng conversions need DETID and INVOICE to be non-null numbers in every row.
            VDetid = CLng(myDS.Tables("EMPHOURS").Rows(i)("DETID"))
            VInv = CLng(myDS.Tables("EMPHOURS").Rows(i)("INVOICE"))
            'Get Service Labor For Invoice or Detail This Day
            If VDetid > 0 Then
                If SysVar.TInvLabTable.Find("DETID:" & CStr(VDetid), "INVLAB_DETID", False, False) = True Then
                    TblData.Cells(iRow, 5).Text = Format(DBFOpen.GetDoubleData(SysVar.TInvLabTable, "Hours"), "###,###,##0.00")
                    TblData.Cells(iRow, 6).Text = Format(DBFOpen.GetDoubleData(SysVar.TInvLabTable, "Each"), "$###,###,##0.00")
                    TblData.Cells(iRow, 7).Text = Format(DBFOpen.GetDoubleData(SysVar.TInvLabTable, "Price"), "$###,###,##0.00")
                    Crate(3) += DBFOpen.GetDoubleData(SysVar.TInvLabTable, "Hours")
                    Crate(4) += DBFOpen.GetDoubleData(SysVar.TInvLabTable, "Price")
                    InvPrice = DBFOpen.GetDoubleData(SysVar.TInvLabTable, "Price")
                End If
            ElseIf VInv > 0 Then
                ' The INVLAB_INVOICE index is made active so Next walks the labor rows of one
                ' invoice in order. Summing stops when the invoice number changes or the table
                ' ends.
                SysVar.TInvLabTable.ActiveIndex = "INVLAB_INVOICE"
                If SysVar.TInvLabTable.Find("INVOICE:" & CStr(VInv), "INVLAB_INVOICE", False, False) = True Then
                    Do Until DBFOpen.GetInt64Data(SysVar.TInvLabTable, "Invoice") <> VInv Or SysVar.TInvLabTable.EndOfTable = True
                        InvHours = InvHours + DBFOpen.GetDoubleData(SysVar.TInvLabTable, "Hours")
                        InvPrice = InvPrice + DBFOpen.GetDoubleData(SysVar.TInvLabTable, "Price")
                        SysVar.TInvLabTable.Next()
                    Loop
                End If
                ' The billed rate column stays blank here. For example, labor rows of 2 hours at
                ' $80 and 1.5 hours at $60 show 3.50 hours and $140.00.
                TblData.Cells(iRow, 5).Text = Format(InvHours, "###,###,##0.00")
                TblData.Cells(iRow, 7).Text = Format(InvPrice, "$###,###,##0.00")
                Crate(3) += InvHours
                Crate(4) += InvPrice
            End If
            ' Difference is billed price minus recorded TOTAL: billed $140 against a $120 total
            ' gives $20.00, and a row with no billed match shows -$120.00.
            InvPrice = InvPrice - CDbl(myDS.Tables("EMPHOURS").Rows(i)("TOTAL"))
            Crate(5) += InvPrice
            TblData.Cells(iRow, 8).Text = Format(InvPrice, "$###,###,##0.00")
            If VInv > 0 Then
                ' The customer column is filled only when the row has an invoice, using CUST_ID
                ' from the INVOICE table.
                TblData.Cells(iRow, 9).Text = DBFOpen.ReturnNameOrDecription64("INVOICE", "INVOICE", VInv, "CUST_ID", "").ToString().Trim()
            End If
            Crate(1) += CDbl(myDS.Tables("EMPHOURS").Rows(i)("HOURS"))
            Crate(2) += CDbl(myDS.Tables("EMPHOURS").Rows(i)("TOTAL"))
            ' Running totals are rounded to cents after every row, so the sums match the
            ' two-decimal figures shown.
            For k = 1 To 5 Step 1
                Crate(k) = Math.Round(Crate(k), 2)
            Next
            iRow = iRow + 1
            ' A non-empty service description gets its own row under the detail line, spanning
            ' columns 1 to 9.
            If myDS.Tables("EMPHOURS").Rows(i)("SERVICEDESC").ToString.Trim.Length > 0 Then
                TblData.Cells(iRow, 1).SpanCols = 9
                TblData.Cells(iRow, 1).Text = myDS.Tables("EMPHOURS").Rows(i)("SERVICEDESC").ToString.Trim
                iRow = iRow + 1
            End If
            ' Set once any row is printed, so the last employee's totals appear only when the
            ' query returned data.
            LastInv = True
        Next i
        'Print Last Employee Totals and End Report
        If LastInv = True Then
            ' An empty row spanning all columns separates the last detail line from the employee
            ' totals.
            TblData.Cells(iRow, 0).SpanCols = 10
            iRow = iRow + 1
            TblData.Cells(iRow, 0).SpanCols = 2
            TblData.Cells(iRow, 0).Text = " EMPLOYEE TOTALS:"
            TblData.Cells(iRow, 2).Text = Format(Crate(1), "###,###,##0.00")
            TblData.Cells(iRow, 4).Text = Format(Crate(2), "$###,###,##0.00")
            TblData.Cells(iRow, 5).Text = Format(Crate(3), "###,###,##0.00")
            TblData.Cells(iRow, 7).Text = Format(Crate(4), "$###,###,##0.00")
            TblData.Cells(iRow, 8).Text = Format(Crate(5), "$###,###,##0.00")
            TblData.Rows(iRow).Style.Font = New Font("Times New Roman", 8, FontStyle.Bold)
            iRow = iRow + 1
            ' The last employee's totals have no further break to add them into Grand, so they are
            ' added here.
            For k = 1 To 5 Step 1
                Grand(k) += Crate(k)
                Grand(k) = Math.Round(Grand(k), 2)
            Next
        End If
        'Print Grand Totals
        TblData.Cells(iRow, 0).SpanCols = 2
        TblData.Cells(iRow, 0).Text = " GRAND TOTALS:"
        TblData.Cells(iRow, 2).Text = Format(Grand(1), "###,###,##0.00")
        TblData.Cells(iRow, 4).Text = Format(Grand(2), "$###,###,##0.00")
        TblData.Cells(iRow, 5).Text = Format(Grand(3), "###,###,##0.00")
        TblData.Cells(iRow, 7).Text = Format(Grand(4), "$###,###,##0.00")
        TblData.Cells(iRow, 8).Text = Format(Grand(5), "$###,###,##0.00")
        TblData.Rows(iRow).Style.Font = New Font("Times New Roman", 8, FontStyle.Bold)
        TblData.Cells(iRow, 0).SpanCols = 10
        TblData.Cells(iRow, 0).Text = "  "
        iRow = iRow + 1
        TblData.Cells(iRow, 0).SpanCols = 2
        TblData.Cells(iRow, 0).Text = " GRAND TOTALS:"
        TblData.Cells(iRow, 2).Text = Format(Grand(1), "###,###,##0.00")
        TblData.Cells(iRow, 4).Text = Format(Grand(2), "$###,###,##0.00")
        TblData.Cells(iRow, 5).Text = Format(Grand(3), "###,###,##0.00")
        TblData.Cells(iRow, 7).Text = Format(Grand(4), "$###,###,##0.00")
        TblData.Cells(iRow, 8).Text = Format(Grand(5), "$###,###,##0.00")
        TblData.Rows(iRow).Style.Font = New Font("Times New Roman", 8, FontStyle.Bold)
        ' Font, padding, borders and grid lines are applied to the whole table after it is filled;
        ' each line is 1pt black.
        TblData.CellStyle.FontSize = 9
        TblData.CellStyle.Padding.All = "1mm"
        TblData.Style.Borders.All = New LineDef("1pt", Color.Black)
        TblData.Style.GridLines.All = New LineDef("1pt", Color.Black)
        TblData.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        TblData.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' Adding the table to the body is what puts the report content into Pdoc; the header was
        ' already attached through PageLayout.
        Pdoc.Body.Children.Add(TblData)
        '--
        'Close Table
        '--
        myDS.Dispose()
        TInvoiceHours.Close()
        TInvoiceHours.Dispose()
        LblMsg.Visible = False
        System.GC.Collect()
    End Sub
End Class
