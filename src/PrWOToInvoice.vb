' Builds a printable list of work orders that are uninvoiced and not cancelled, with order dates
' in a chosen range, optionally narrowed to one customer and unit. Preview and Print both follow
' the same path: they check the dates with PrValWorkDates, lock the controls with BtnSet, have
' PrWorkOrderList query WORDER and lay out the header and detail tables into the shared Pdoc, then
' generate it, pass it to a PreviewNew window and clear it. The customer code is checked against
' CUSTOMER while validating, and only a known customer enables the unit box. The customer lookup
' dialog returns its choice through SysVar.iStrData.
Imports System.ComponentModel
Imports C1.C1Preview
Imports VB = Microsoft.VisualBasic
Imports VistaDB
Imports VistaDB.Provider

Public Class PrWOToInvoice
#Region "Look up table for Customer Code"
    Private Sub LookCustomer()
        ' The lookup form writes its chosen ID into this shared variable, so it is reset first to
        ' keep an earlier lookup's value from being read back.
        SysVar.iStrData = " " 'initialize the Variable
        Dim vLookup As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        ' The shared value is copied only on OK; cancelling leaves whatever code was typed in the
        ' box.
        If vLookup.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString  'get the value from LookUp Form
        End If
        vLookup.Dispose()
    End Sub
#End Region

#Region "Validate Work Order Dates for Report"
    ''' <summary>
    ''' Stops at the first failure and shows one message: an empty To date, then an empty From date,
    ''' then From later than To. With both dates empty, only the To message appears. Comparing .Date
    ''' ignores the time, so a From and To on the same day always pass.
    ''' </summary>
    Private Function PrValWorkDates() As Boolean
        Dim lOkay As Boolean = True
        If C1DToDate.ValueIsDbNull = True Then
            MsgBox("Error in To Work Order Date!", MsgBoxStyle.OkOnly, "TO Work Order Date Validation")
            lOkay = False
        End If
        If lOkay = True Then
            If C1DFromDate.ValueIsDbNull = True Then
                MsgBox("Error in From Work Order Date!", MsgBoxStyle.OkOnly, "From Work Order Date Validation")
                lOkay = False
            End If
        End If
        If lOkay = True Then
            Dim dDate1 As Date = C1DFromDate.Value
            Dim dDate2 As Date = C1DToDate.Value
            If dDate1.Date > dDate2.Date Then
                MsgBox("Error in Work Order Date Range!", MsgBoxStyle.OkOnly, "Work Order Date Range Validation")
                lOkay = False
            End If
        End If
        Return lOkay
    End Function
#End Region

#Region "Work Order Button Set"
    ''' <summary>
    ''' Disables the inputs and buttons while a report is built and re-enables them afterwards, so a
    ''' second click cannot start another run into the same Pdoc.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
        ' The unit box comes back only when a customer code is present, which is the same rule the
        ' Validating handler applies.
        TxtUnitNo.Enabled = lSet AndAlso TxtCust_Code.Text.ToString.Trim.Length > 0
    End Sub
#End Region

#Region "Form Closing, Dispose C1 Print Preview Document"
    Private Sub PrWOToInvoice_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Preview and Print only clear Pdoc and reuse it, so it is released here when the form
        ' closes.
        Pdoc.Dispose() : GC.Collect()
    End Sub
#End Region

#Region "Form KeyDown"
    Private Sub PrWOToInvoice_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus like Tab, and suppressing the key press keeps Enter from also
            ' acting on the focused control.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True : e.Handled = True
        End If
    End Sub
#End Region

#Region "Load Form"
    Private Sub PrWOToInvoice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Work Order To Invoice List")
        ToolTip.SetToolTip(BtnPrint, "Print Work Order To Invoice List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Work Order To Invoice List")
        ToolTip.SetToolTip(C1DFromDate, "Enter From Work Order Date to Select Work Orders from")
        ToolTip.SetToolTip(C1DToDate, "Enter TO Work Order Date to Select Work Orders to")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer list")
        ToolTip.SetToolTip(TxtUnitNo, "Enter Customer Unit Number to print for.")
        TxtCust_Code.Clear() : TxtUnitNo.Clear()
        TxtCust_Code.CharacterCasing = CharacterCasing.Upper
        TxtUnitNo.CharacterCasing = CharacterCasing.Upper
        TxtUnitNo.Enabled = False
        ' The default range is the 30 days before today plus today itself.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "Form Buttons"    
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes a form shown modally, and the FormClosing handler then
        ' releases Pdoc.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If PrValWorkDates() = True Then
            Cursor.Current = Cursors.WaitCursor
            ' The order matters: lock the controls, fill Pdoc with PrWorkOrderList, then Generate
            ' lays out the pages so the [PageNo] and [PageCount] tags can be filled.
            BtnSet(False) : PrWorkOrderList()
            Pdoc.Generate() : Dim vPreview As New PreviewNew(Pdoc, "Print Work Orders To Invoice List", False)
            ' Pdoc is cleared after the modal preview closes, so the next run does not add a
            ' second detail table to the old body.
            vPreview.ShowDialog(Me) : vPreview.Dispose() : Pdoc.Clear() : GC.Collect()
            BtnSet(True) : Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If PrValWorkDates() = True Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False) : PrWorkOrderList()
            ' Unlike Preview, this passes True as the third argument to PreviewNew and opens the
            ' window with Show.
            Pdoc.Generate() : Dim vPreview As New PreviewNew(Pdoc, "Print Work Orders To Invoice List", True)
            ' Show returns straight away, so the dispose, the clear and the collect run right
            ' after the window opens instead of waiting for it to close.
            vPreview.Show(Me) : vPreview.Dispose() : Pdoc.Clear() : GC.Collect()
            Me.Focus() : Cursor.Current = Cursors.Default : BtnSet(True)
        End If
    End Sub
#End Region

#Region "Form Control Events"

    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        ' The name label is cleared first so a blank or unknown code never leaves an earlier
        ' company name showing.
        Dim strVal As String = TxtCust_Code.Text.ToString.ToUpper.Trim : LblCustName.ResetText()
        If strVal.ToString.Trim.Length > 0 Then
            ' The code goes through FillInSpace with width 20, the same treatment PrWorkOrderList
            ' gives it before it becomes a query parameter.
            strVal = SysFunc.FillInSpace(strVal.ToString, 20)
            ' Looks up COMPANY for this CUST_ID; an empty or blank result is treated as "not on
            ' file".
            Dim cName As String = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", strVal.ToString, "COMPANY", "").ToString.Trim
            If cName.ToString.Trim.Length > 0 Then
                ' A valid code enables the unit box and empties it, so a unit typed for an earlier
                ' customer is dropped.
                LblCustName.Text = cName.ToString.Trim : TxtUnitNo.Enabled = True : TxtUnitNo.Clear()
            Else
                ' After clearing the bad code, e.Cancel keeps focus in the box; the unit box is
                ' also disabled and emptied.
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation") : TxtCust_Code.Clear() : TxtUnitNo.Enabled = False : TxtUnitNo.Clear() : e.Cancel = True
            End If
        Else
            TxtUnitNo.Enabled = False
        End If
    End Sub
#End Region

#Region "Work Order List Print Sub"
    Private Sub PrWorkOrderList()
        ' The text is trimmed but not upper-cased here; CharacterCasing.Upper, set at load,
        ' already makes entry upper case. Only non-blank values are widened (customer to 20, unit
        ' to 15). A blank value stays empty and later means no filter.
        Dim strVal As String = TxtCust_Code.Text.ToString.Trim
        If strVal.ToString.Length > 0 Then
            If strVal.ToString.Length < 20 Then
                strVal = SysFunc.FillInSpace(strVal.ToString, 20)
            End If
        End If
        Dim strUnit As String = TxtUnitNo.Text.ToString.Trim
        If strUnit.ToString.Length > 0 Then
            If strUnit.ToString.Length < 15 Then
                strUnit = SysFunc.FillInSpace(strUnit.ToString, 15)
            End If
        End If
        ' tbl1 becomes the page header repeated on every page, and tblDetail goes into the body.
        Dim tbl1 As New RenderTable(Pdoc), tblDetail As New RenderTable(Pdoc)
        Pdoc.PageLayout.PageSettings.Landscape = False
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in" : Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in" : Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.PageLayout.PageHeader = tbl1
        tbl1.Cols(0).SizingMode = TableSizingModeEnum.Star
        tbl1.Cols(1).SizingMode = TableSizingModeEnum.Star
        tbl1.Cols(2).SizingMode = TableSizingModeEnum.Star
        tbl1.Style.Spacing.Bottom = "2mm"
        tbl1.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        tbl1.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        tbl1.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        ' Header row 0 spans all three star columns for the client name. Row 1 holds the date, the
        ' title and the page number, and row 2 spans again for the date range.
        tbl1.Cells(0, 0).SpanCols = 3
        tbl1.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        tbl1.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        tbl1.Cells(0, 0).Style.FontSize = 12
        tbl1.Cells(0, 0).Style.FontBold = True
        tbl1.Cells(0, 0).Style.FontUnderline = True
        tbl1.Cells(1, 0).Text = "Date: " & VB.Format(Now, "MMM dd, yyyy hh:mm:ss tt")
        tbl1.Cells(1, 0).Style.FontSize = 10
        tbl1.Cells(1, 0).Style.FontBold = True
        tbl1.Cells(1, 1).Text = "WORK ORDERS TO INVOICE LIST"
        tbl1.Cells(1, 1).Style.FontSize = 10
        tbl1.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that are filled in when Pdoc.Generate lays out the
        ' pages.
        tbl1.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        tbl1.Cells(1, 2).Style.FontSize = 10
        tbl1.Cells(1, 2).Style.FontBold = True
        tbl1.Cells(2, 0).SpanCols = 3
        tbl1.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        tbl1.Cells(2, 0).Text = "From Work Order Date: " & VB.Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & VB.Format(C1DToDate.Value, "MMM dd, yyyy")
        tbl1.Cells(2, 0).Style.FontSize = 10
        tbl1.Cells(2, 0).Style.FontBold = True
        'now define table
        tblDetail.RowGroups(0, 1).PageHeader = True
        ' Row 0 holds the column headings, and the row group set above repeats it at the top of
        ' each page.
        tblDetail.Cells(0, 0).Text = "CUSTOMER" : tblDetail.Cells(0, 1).Text = "UNIT #" : tblDetail.Cells(0, 2).Text = "P/O #"
        tblDetail.Cells(0, 3).Text = "W/O DATE" : tblDetail.Cells(0, 4).Text = "WORK ORDER" : tblDetail.Cells(0, 5).Text = "TOTAL"
        tblDetail.Cols(0).Width = 3.5 : tblDetail.Cols(1).Width = 1.1 : tblDetail.Cols(2).Width = 1.2 : tblDetail.Cols(3).Width = 1.0 : tblDetail.Cols(4).Width = 0.9
        tblDetail.Cols(5).Width = 1.2
        'this makes it bold
        tblDetail.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        tblDetail.Rows(0).Style.TextAlignVert = AlignVertEnum.Center : tblDetail.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        tblDetail.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        tblDetail.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        ' xMonths counts the detail rows printed. iCounter starts at 1 because row 0 holds the
        ' headings.
        Dim iCounter As Integer = 1, dFrom As Date, dTo As Date, strTotal As String, xMonths As Integer = 0
        Dim xAssignedUser As String = SysVar.iUserId.ToString.Trim.ToUpper
        dFrom = C1DFromDate.Value : dTo = C1DToDate.Value
        LblMsg.Visible = True : LblMsg.Text = "Processing Work Order List..." : LblMsg.Refresh()
        Dim DS1 As New DataSet, RetFields As String
        RetFields = "CUST_ID, ORDERNUM, ASSIGNEDUSER, ORDDATE, INVOICE, UNITNO, COMPANY, CANCELLEDWO, PONUM, TOTAL"
        ' The base filter keeps rows with INVOICE = 0, CANCELLEDWO = False and ORDDATE between the
        ' two formatted bounds. The bounds are placed in the SQL as text, while customer, unit and
        ' user are added as parameters.
        strTotal = "SELECT " & RetFields.ToString & " FROM WORDER WHERE INVOICE = 0"
        strTotal = strTotal.ToString & " AND (ORDDATE >= '" & SysFunc.RetDBFromDateFormatTime(dFrom.Date) & _
                   "' AND ORDDATE <= '" & SysFunc.RetDBDateFormatTime(dTo.Date) & "') AND CANCELLEDWO = False"
        Dim lCustParam As Boolean = False, lUnitParam As Boolean = False, lUserParam As Boolean = False
        ' The unit filter is added only inside the customer branch, so a unit without a customer
        ' is ignored. This matches the form, where the unit box is enabled only for a known
        ' customer.
        If strVal.ToString.Trim.Length > 0 Then
            strTotal = strTotal.ToString & " AND CUST_ID = @CustId" : lCustParam = True
            If strUnit.ToString.Length > 0 Then
                strTotal = strTotal.ToString & " AND  UNITNO = @UnitNo" : lUnitParam = True
            End If
        End If
        ' When AssignedWOUser returns False, only orders whose ASSIGNEDUSER equals the current
        ' user ID, widened to 10, are listed.
        If SysFunc.AssignedWOUser() = False Then
            xAssignedUser = SysFunc.FillInSpace(xAssignedUser.ToString, 10)
            strTotal = strTotal.ToString & " AND ASSIGNEDUSER = @AssignedUser" : lUserParam = True
        End If
        ' Sorting by COMPANY keeps each customer's orders together in the printed list.
        strTotal = strTotal.ToString & " ORDER BY COMPANY"
        Dim j As Integer
        Dim da As New VistaDBDataAdapter(strTotal.ToString, SysVar.TConn)
        Try
            ' The flags record which placeholders were added to the SQL, so exactly those
            ' parameters are bound.
            If lCustParam Then da.SelectCommand.Parameters.AddWithValue("@CustId", strVal.ToString)
            If lUnitParam Then da.SelectCommand.Parameters.AddWithValue("@UnitNo", strUnit.ToString)
            If lUserParam Then da.SelectCommand.Parameters.AddWithValue("@AssignedUser", xAssignedUser.ToString)
            da.Fill(DS1, "WORDER")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Work Order Database Connection - SQL Error")
            ' On a failed query the error is shown and an empty WORDER table is added. The loop
            ' then runs zero times and the report still prints, with a count of 0.
            If Not DS1.Tables.Contains("WORDER") Then DS1.Tables.Add("WORDER")
        Finally
            da.SelectCommand.Dispose() : da.Dispose()
        End Try
        For j = 0 To DS1.Tables("WORDER").Rows.Count - 1
            Dim xOrderNo As Long = DS1.Tables("WORDER").Rows(j).Item("ORDERNUM")
            Dim xCust_Id As String = DS1.Tables("WORDER").Rows(j).Item("CUST_ID").ToString.Trim
            LblMsg.Text = "Processing Customer: " & xCust_Id.ToString.Trim : LblMsg.Refresh()
            Dim xCustName As String = DS1.Tables("WORDER").Rows(j).Item("COMPANY").ToString.Trim & "  " & xCust_Id.ToString.Trim
            tblDetail.Cells(iCounter, 0).Text = xCustName.ToString.Trim
            tblDetail.Cells(iCounter, 1).Text = DS1.Tables("WORDER").Rows(j).Item("UNITNO").ToString.Trim
            tblDetail.Cells(iCounter, 2).Text = DS1.Tables("WORDER").Rows(j).Item("PONUM").ToString.Trim
            ' A null ORDDATE leaves the date cell blank instead of formatting it.
            If IsDBNull(DS1.Tables("WORDER").Rows(j).Item("ORDDATE")) = False Then
                tblDetail.Cells(iCounter, 3).Text = VB.Format(DS1.Tables("WORDER").Rows(j).Item("ORDDATE"), "MMM dd, yyyy")
            End If
            tblDetail.Cells(iCounter, 4).Text = DS1.Tables("WORDER").Rows(j).Item("ORDERNUM") 'orderNum
            ' The total gets a dollar sign, thousands separators and two decimals; for example,
            ' 1234.5 becomes $1,234.50.
            tblDetail.Cells(iCounter, 5).Text = VB.Format(DS1.Tables("WORDER").Rows(j).Item("TOTAL"), "$###,###,##0.00")
            tblDetail.Rows(iCounter).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
            xMonths = xMonths + 1
            iCounter = iCounter + 1
        Next
        ' After the data rows come one blank spanning row and then the count row. With 3 orders,
        ' rows 1–3 hold data, row 4 is blank and row 5 reads "TOTAL WORK ORDERS TO INVOICE: 3".
        tblDetail.Cells(iCounter, 0).SpanCols = 6
        tblDetail.Cells(iCounter, 0).Text = " "
        iCounter = iCounter + 1
        tblDetail.Cells(iCounter, 0).SpanCols = 6 : tblDetail.Cells(iCounter, 0).Text = "TOTAL WORK ORDERS TO INVOICE: " & xMonths
        tblDetail.Rows(iCounter).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        tblDetail.CellStyle.FontSize = 9 : tblDetail.CellStyle.Padding.All = "1mm"
        'better to put the borders here, instead of above
        'that way we don't have to go into the borders of every cell
        tblDetail.Style.Borders.All = New LineDef("1pt", Color.Black)
        tblDetail.Style.GridLines.All = New LineDef("1pt", Color.Black)
        tblDetail.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        tblDetail.Style.GridLines.Vert = New LineDef("1pt", Color.Black)
        ' Only the table is added here; the caller runs Pdoc.Generate afterwards.
        Pdoc.Body.Children.Add(tblDetail)
        ' The cell text has already been copied out of DS1, so the data set can be released before
        ' the document is generated.
        DS1.Dispose() : LblMsg.Visible = False : GC.Collect()
    End Sub
#End Region

End Class
