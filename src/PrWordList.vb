' Collects a work-order date range, an optional customer code and an optional unit number, then
' builds a work order summary table from the WORDER table into the shared Pdoc document for
' preview or printing. The customer code is filled from a lookup dialog (F5 or double click) and
' checked against CUSTOMER on Validating, which decides whether the unit number box is usable.
' Preview and Print validate the dates, lock the controls, call PrintWorkWorderList to fill Pdoc,
' call Generate, hand Pdoc to PreviewNew, then Clear Pdoc and unlock. Pdoc is filled and emptied
' on every run and is disposed when the form closes.
Imports C1.Win.C1Input
Imports System.Math
Imports C1.C1Preview
Imports C1.Win.C1Input.EditButtons
Imports C1.Win.C1Input.DropDownControlBase
Imports VB = Microsoft.VisualBasic

Public Class PrWordList
    '-------------------------------------------------------------------------------
    '   Name: LookCustomer()
    '   Type: sub
    '   Help: Search and Populate Customer Code
    '-------------------------------------------------------------------------------
    Private Sub LookCustomer()

        ' The chosen code is read back from SysVar.iStrData after an OK result, so it is reset
        ' first to drop any value left by an earlier lookup.
        SysVar.iStrData = " " ' set this vaiable before using
        Dim frmCode As New LookCust(Me.TxtCust_Code.Text.ToString, "CUSTID")
        If frmCode.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only an OK result replaces the text; a cancelled lookup keeps whatever was typed.
            ' Setting Text does not validate it here, because TxtCust_Code_Validating runs only
            ' when focus leaves the box.
            Me.TxtCust_Code.Text = SysVar.iStrData.ToString
        End If

        ' A form shown with ShowDialog is not disposed on close, so it is released here.
        frmCode.Dispose()

    End Sub
    '-------------------------------------------------------------------------------
    '   Name: PrWordList_FormClosing()
    '   Type: control
    '   Help: On Form Exit, dispose of the form and related objeccts
    '-------------------------------------------------------------------------------
    Private Sub PrWordList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Pdoc is not recreated anywhere in this class, so no report can be built on this form
        ' after closing.
        Me.Pdoc.Dispose()
        GC.Collect()

    End Sub
    '-------------------------------------------------------------------------------
    '   Name: PrWordList_KeyDown()
    '   Type: control
    '   Help: On Form Active, sendkeys TAB keys for Enter Key
    '-------------------------------------------------------------------------------
    Private Sub PrWordList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control in tab order, and SuppressKeyPress stops the
            ' Enter keystroke from also reaching the focused control.
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub
    '-------------------------------------------------------------------------------
    '   Name: PrWordList_Load()
    '   Type: control
    '   Help: On Form Load - Set Up Form Display
    '-------------------------------------------------------------------------------
    Private Sub PrWordList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Set tooltip messages 
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Work Order Summary List")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Work Order Summary List directly to Printer")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview Work Order List")
        ToolTip.SetToolTip(Me.C1DFromDate, "Enter From Work Order Date to Select Work Orders from")
        ToolTip.SetToolTip(Me.C1DToDate, "Enter TO Work Order Date to Select Work Orders to")
        ToolTip.SetToolTip(Me.TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer list")
        ToolTip.SetToolTip(Me.TxtUnitNo, "Enter Customer Unit Number to print for.")

        ' Clear Controls
        Me.TxtCust_Code.Clear()
        Me.TxtUnitNo.Clear()
        Me.TxtCust_Code.CharacterCasing = CharacterCasing.Upper
        Me.TxtUnitNo.CharacterCasing = CharacterCasing.Upper

        ' The unit number stays locked until a customer code passes TxtCust_Code_Validating, which
        ' enables it.
        Me.TxtUnitNo.Enabled = False
        ' The default range runs from 30 days before today to today, both ends being dates with no
        ' time part.
        Me.C1DFromDate.Value = (DateAdd(DateInterval.Day, -30, Now.Date))
        Me.C1DToDate.Value = Now.Date
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

    End Sub
    Private Function ValidateRepDataInput() As Boolean
        '-------------------------------------------------------------------------------
        '   Name: ValidateRepDataInput()
        '   Type: function
        '   Help: Evaluate Input Data for proper form and values
        '   Call: Input Data values are returned by the function ValidateRepDataInput
        '-------------------------------------------------------------------------------
        Dim flagvar As Boolean = True

        If Me.C1DToDate.ValueIsDbNull = True Then
            MsgBox("Error in To Work Order Date!", MsgBoxStyle.OkOnly, "TO Work Order Date Validation")
            flagvar = False
        End If

        If flagvar = True Then
            If Me.C1DFromDate.ValueIsDbNull = True Then
                MsgBox("Error in From Work Order Date!", MsgBoxStyle.OkOnly, "From Work Order Date Validation")
                flagvar = False
            End If
        End If

        If flagvar = True Then
            Dim SDate As Date
            Dim EDate As Date

            ' Only the .Date parts are compared, so time of day is ignored and equal dates are
            ' accepted as a one-day range.
            SDate = CDate(Me.C1DFromDate.Value)
            EDate = CDate(Me.C1DToDate.Value)
            If SDate.Date > EDate.Date Then
                MsgBox("Error in Work Order Date Range!", MsgBoxStyle.OkOnly, "Work Order Date Range Validation")
                flagvar = False
            End If
        End If

        ValidateRepDataInput = flagvar

    End Function
    Private Sub BtnSet(ByVal lSet As Boolean)
        '---------------------------------------------------------------------
        'Name :    BtnSet(lSet As Boolean)
        'Type: sub 
        'Help: (1)Enable/Disable Buttons 'SELECTION'
        '----------------------------------------------------------------------

        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet

        Me.C1DFromDate.Enabled = lSet
        Me.C1DToDate.Enabled = lSet
        Me.TxtCust_Code.Enabled = lSet
        ' The unit box is re-enabled only while the customer box holds non-blank text, so
        ' unlocking the form after a run does not unlock it without a customer.
        Me.TxtUnitNo.Enabled = lSet AndAlso Me.TxtCust_Code.Text.Trim.Length > 0

    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        '------------------------------------------------------------
        'Name :    BtnExit_Click(sender As Object, e As System.EventArgs)
        'Type: sub 
        'Help: (1)Unload Form
        '------------------------------------------------------------
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        '------------------------------------------------------------
        'Name :    BtnPreview_Click(sender As Object, e As System.EventArgs)
        'Type : sub
        'Help : (1)Preview
        '------------------------------------------------------------
        If ValidateRepDataInput() = True Then
            ' The controls are locked before the table is built so the date and customer inputs
            ' cannot change mid-build.
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            Call BtnSet(False)

            ' The table has to be added to Pdoc before Generate, which lays out the pages and
            ' resolves the page number tags in the header.
            Call PrintWorkWorderList()
            Pdoc.Generate()
            Dim frmPre As New PreviewNew(Pdoc, "Print Work Order Summary List", False)
            frmPre.ShowDialog(Me)
            frmPre.Dispose()
            ' Clearing Pdoc after the preview closes means the next run's table is not appended
            ' below this one.
            Pdoc.Clear()
            GC.Collect()

            Call BtnSet(True)
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

        End If

    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        '------------------------------------------------------------
        'Name :    BtnPrint_Click(sender As Object, e As System.EventArgs)
        'Type: sub 
        'Help: (1)Print
        '------------------------------------------------------------
        If ValidateRepDataInput() = True Then
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            Call BtnSet(False)

            Call PrintWorkWorderList()
            Pdoc.Generate()
            ' This follows the same build, Generate and Clear sequence as the preview, but passes
            ' True as the last PreviewNew argument and opens the form with Show.
            Dim frmPre As New PreviewNew(Pdoc, "Print Work Order Summary List", True)
            frmPre.Show(Me)
            frmPre.Dispose()
            Pdoc.Clear()
            GC.Collect()

            ' Focus is returned to this form once the preview form has been handed the document.
            Me.Focus()
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            Call BtnSet(True)

        End If

    End Sub
    '-------------------------------------------------------------------------------
    '   Name: TxtCust_Code_DoubleClick()
    '   Type: control
    '   Help: LookUp Customer Code if Double Clicked
    '-------------------------------------------------------------------------------
    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        Call LookCustomer()

    End Sub
    '-------------------------------------------------------------------------------
    '   Name: TxtCust_Code_KeyDown()
    '   Type: control
    '   Help: LookUp Customer Code if KeyDown F5
    '-------------------------------------------------------------------------------
    Private Sub TxtCust_Code_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown

        If e.KeyCode = Keys.F5 Then
            ' Handled is set so F5 is treated as consumed by this handler.
            e.Handled = True
            Call LookCustomer()
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '   Name: TxtCust_Code_Validating()
    '   Type: control
    '   Help: Validate Customer Code
    '-------------------------------------------------------------------------------
    Private Sub TxtCust_Code_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating

        ' The code is upper-cased and trimmed before any check.
        Dim lcCodeID As String = Me.TxtCust_Code.Text.ToString.ToUpper.Trim
        Dim lcFieldValue As String

        Me.LblCustName.ResetText()

        If lcCodeID.ToString.Trim.Length > 0 Then
            ' The code goes through SysFunc.FillInSpace with width 20, the same form
            ' PrintWorkWorderList uses for CUST_ID, so lookups here and in the report match.
            lcCodeID = SysFunc.FillInSpace(lcCodeID.ToString, 20)
            lcFieldValue = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", lcCodeID.ToString, "COMPANY", "").ToString.Trim
            ' An empty COMPANY result is taken to mean the customer is not on file.
            If lcFieldValue.ToString.Trim.Length > 0 Then
                Me.LblCustName.Text = lcFieldValue.ToString.Trim
                Me.TxtUnitNo.Enabled = True
                Me.TxtUnitNo.Clear()
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                Me.TxtCust_Code.Clear()
                Me.TxtUnitNo.Enabled = False
                Me.TxtUnitNo.Clear()
                ' Cancelling keeps focus in the box, but the text has just been cleared, so the
                ' next time focus leaves the blank branch runs and validation passes with the unit
                ' box locked.
                e.Cancel = True
            End If
        Else
            ' A blank code is allowed and leaves the report unfiltered by customer.
            Me.TxtUnitNo.Enabled = False
        End If

    End Sub
    Private Sub PrintWorkWorderList()
        '---------------------------------------------------------------------
        'Name :     PrintWorkWorderList()
        'Type:  Sub
        'Help:  Print work order list
        'Call:  When Preview or Print button clicked
        '---------------------------------------------------------------------

        Dim i, j As Integer
        Dim lcCustName, lcCustomer As String
        Dim lcCust_Code As String = Me.TxtCust_Code.Text.ToString.Trim

        ' The code goes through FillInSpace only when it is shorter than 20 characters, and the
        ' unit number below only when shorter than 15.
        If lcCust_Code.ToString.Length > 0 Then
            If lcCust_Code.ToString.Length < 20 Then
                lcCust_Code = SysFunc.FillInSpace(lcCust_Code.ToString, 20)
            End If
        End If

        Dim lcUnitNo As String = Me.TxtUnitNo.Text.ToString.Trim

        If lcUnitNo.ToString.Length > 0 Then
            If lcUnitNo.ToString.Length < 15 Then
                lcUnitNo = SysFunc.FillInSpace(lcUnitNo.ToString, 15)
            End If
        End If

        ' RndHead becomes the page header repeated on every page, while RndDetail is the body
        ' table holding one row per work order.
        Dim RndHead As New RenderTable(Me.Pdoc)
        Dim RndDetail As New RenderTable(Me.Pdoc)

        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        Pdoc.PageLayout.PageHeader = RndHead
        RndHead.Cols(0).SizingMode = TableSizingModeEnum.Weighted
        RndHead.Cols(1).SizingMode = TableSizingModeEnum.Weighted
        RndHead.Cols(2).SizingMode = TableSizingModeEnum.Weighted

        RndHead.Style.Spacing.Bottom = "2mm" ' spacing between table and detail

        RndHead.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        RndHead.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        RndHead.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Row 0 spans all three columns so the client name is centred across the page.
        RndHead.Cells(0, 0).SpanCols = 3
        RndHead.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        RndHead.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        RndHead.Cells(0, 0).Style.FontSize = 12
        RndHead.Cells(0, 0).Style.FontBold = True
        RndHead.Cells(0, 0).Style.FontUnderline = True

        RndHead.Cells(1, 0).Text = "Date: " + Format(Now.Date, "MMM dd, yyyy")
        RndHead.Cells(1, 0).Style.FontSize = 10
        RndHead.Cells(1, 0).Style.FontBold = True
        RndHead.Cells(1, 1).Text = "WORK ORDER SUMMARY LIST"
        RndHead.Cells(1, 1).Style.FontSize = 10
        RndHead.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that C1 preview fills in on each page when the
        ' document is generated.
        RndHead.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        RndHead.Cells(1, 2).Style.FontSize = 10
        RndHead.Cells(1, 2).Style.FontBold = True

        RndHead.Cells(2, 0).SpanCols = 3
        RndHead.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        RndHead.Cells(2, 0).Text = "From Work Order Date: " + Format(Me.C1DFromDate.Value, "MMM dd, yyyy") + " TO: " + Format(Me.C1DToDate.Value, "MMM dd, yyyy")
        RndHead.Cells(2, 0).Style.FontSize = 10
        RndHead.Cells(2, 0).Style.FontBold = True

        ' Marking row 0 as a page header repeats the column titles at the top of every page the
        ' table runs onto.
        RndDetail.RowGroups(0, 1).PageHeader = True

        RndDetail.Cells(0, 0).Text = "CUSTOMER"
        RndDetail.Cells(0, 1).Text = "UNIT #"
        RndDetail.Cells(0, 2).Text = "P/O #"
        RndDetail.Cells(0, 3).Text = "W/O DATE"
        RndDetail.Cells(0, 4).Text = "WORK ORDER"
        RndDetail.Cells(0, 5).Text = "INVOICE #"

        ' Table Column Size
        RndDetail.Cols(0).Width = 2.9
        RndDetail.Cols(1).Width = 0.9
        RndDetail.Cols(2).Width = 1.1
        RndDetail.Cols(3).Width = 0.8
        RndDetail.Cols(4).Width = 0.7
        RndDetail.Cols(5).Width = 0.7

        RndDetail.Rows(0).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 10, FontStyle.Bold)
        RndDetail.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        RndDetail.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        RndDetail.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        '----------------------------------------------------------------------------
        'Row Counter [Used in statement for Cells(counter, #)]
        '----------------------------------------------------------------------------
        i = 1

        Dim STDate As Date
        Dim EDDate As Date
        Dim lcAssignedUser As String = SysVar.iUserId.ToString.Trim.ToUpper

        STDate = CDate(Me.C1DFromDate.Value)
        EDDate = CDate(Me.C1DToDate.Value)

        Me.LblMsg.Visible = True
        Me.LblMsg.Text = "Processing Work Order List..."
        ' Refresh forces the label to repaint, since the query and loop run on the UI thread
        ' without returning to the message loop.
        Me.LblMsg.Refresh()

        Dim ds As New DataSet
        Dim lcFields As String = "ORDERNUM, ORDDATE, CANCELLEDWO, CUST_ID, UNITNO, ASSIGNEDUSER, PONUM, COMPANY, INVOICE"
        ' The dates are formatted by two different SysFunc helpers and concatenated into the SQL
        ' as quoted literals.
        Dim SQLstr As String = "SELECT " & lcFields.ToString & " FROM WORDER WHERE (ORDDATE >= " & "'" & SysFunc.RetDBFromDateFormatTime(STDate.Date) & "'" & " AND ORDDATE <= " & "'" & SysFunc.RetDBDateFormatTime(EDDate.Date) & "'" & ")"

        ' A unit number filter is added only together with a customer code; a unit number with no
        ' customer adds no filter.
        If lcCust_Code.ToString.Trim.Length > 0 Then
            If lcUnitNo.ToString.Trim.Length > 0 Then
                SQLstr = SQLstr.ToString & " AND CUST_ID = " + SysFunc.PrepareStr(lcCust_Code.ToString) & " AND UNITNO = " + SysFunc.PrepareStr(lcUnitNo.ToString)
            Else
                SQLstr = SQLstr.ToString & " AND CUST_ID = " + SysFunc.PrepareStr(lcCust_Code.ToString)
            End If
        End If

        ' When SysFunc.AssignedWOUser() returns False, only orders whose ASSIGNEDUSER equals the
        ' current user id (put through FillInSpace with width 10) are selected.
        If SysFunc.AssignedWOUser() = False Then
            lcAssignedUser = SysFunc.FillInSpace(lcAssignedUser.ToString, 10)
            SQLstr = SQLstr.ToString & " AND ASSIGNEDUSER = " + SysFunc.PrepareStr(lcAssignedUser.ToString)
        End If

        ' Cancelled orders are left out, and the ordering groups rows by customer, then unit, then
        ' date, then order number.
        SQLstr = SQLstr.ToString & " AND CANCELLEDWO = False"
        SQLstr = SQLstr.ToString & " ORDER BY CUST_ID, UNITNO, ORDDATE, ORDERNUM"

        Try
            Dim da As New VistaDB.Provider.VistaDBDataAdapter
            da.SelectCommand = New VistaDB.Provider.VistaDBCommand(SQLstr.ToString, SysVar.TConn)
            da.Fill(ds, "WORDER")
            da.Dispose()
        Catch ex As Exception
            ' On a query failure the message is shown and an empty WORDER table is added, so the
            ' loop below runs zero times and the report prints only its headers.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Work Orders Database Connection - SQL Error")
            If Not ds.Tables.Contains("WORDER") Then ds.Tables.Add("WORDER")
        End Try

        ' Each row costs one extra CUSTOMER lookup when it has a customer code.
        For j = 0 To ds.Tables("WORDER").Rows.Count - 1
            Me.LblMsg.Text = "Processing Customer: " + ds.Tables("WORDER").Rows(j).Item("CUST_ID").ToString.Trim
            Me.LblMsg.Refresh()
            ' When CUST_ID is filled, the cell shows the looked-up name, two spaces, then the
            ' code. When it is blank, the COMPANY value stored on the order is shown instead.
            If ds.Tables("WORDER").Rows(j).Item("CUST_ID").ToString.Trim.Length > 0 Then
                lcCustomer = ds.Tables("WORDER").Rows(j).Item("CUST_ID").ToString.Trim
                lcCustomer = SysFunc.FillInSpace(lcCustomer.ToString, 20)
                lcCustName = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", lcCustomer.ToString, "COMPANY", "").ToString.Trim + "  " + lcCustomer.ToString.Trim
            Else
                lcCustName = ds.Tables("WORDER").Rows(j).Item("COMPANY").ToString.Trim
            End If
            RndDetail.Cells(i, 0).Text = lcCustName.ToString.Trim
            RndDetail.Cells(i, 1).Text = ds.Tables("WORDER").Rows(j).Item("UNITNO").ToString.Trim
            RndDetail.Cells(i, 2).Text = ds.Tables("WORDER").Rows(j).Item("PONUM").ToString.Trim
            ' A null order date leaves the cell empty, while the text columns turn a DBNull into
            ' an empty string through ToString.
            If Not IsDBNull(ds.Tables("WORDER").Rows(j).Item("ORDDATE")) Then
                RndDetail.Cells(i, 3).Text = Format(ds.Tables("WORDER").Rows(j).Item("ORDDATE"), "MMM dd, yyyy")
            End If
            RndDetail.Cells(i, 4).Text = CStr(ds.Tables("WORDER").Rows(j).Item("ORDERNUM"))
            ' The "#########" pattern prints the invoice as plain digits with no separators, so
            ' 12345 shows as "12345" and 0 shows as an empty cell.
            RndDetail.Cells(i, 5).Text = Format(ds.Tables("WORDER").Rows(j).Item("INVOICE"), "#########")
            RndDetail.Rows(i).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 10, FontStyle.Regular)
            i = i + 1
        Next

        ' Table Style
        RndDetail.CellStyle.FontSize = 10
        RndDetail.CellStyle.Padding.All = "1mm"

        RndDetail.Style.Borders.All = New LineDef("1pt", Color.Black)
        RndDetail.Style.GridLines.All = New LineDef("1pt", Color.Black)
        RndDetail.Style.GridLines.Horz = New LineDef("1pt", Color.Black)
        RndDetail.Style.GridLines.Vert = New LineDef("1pt", Color.Black)

        ' The table is added to the body only once here; pages are laid out later, when the caller
        ' runs Generate.
        Me.Pdoc.Body.Children.Add(RndDetail)

        ds.Dispose()
        ' The progress label is hidden only after the table is added, so it stays visible for the
        ' whole query and row loop.
        Me.LblMsg.Visible = False
        GC.Collect()

    End Sub
End Class
