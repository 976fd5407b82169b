' Collects a customer code, a work-order date range and a "work requested" option, then builds a
' C1 print document of work orders with INVOICE = 0 that are not cancelled and shows it in a
' PreviewNew window. Preview and Print follow the same order: PrValWorkDates, then
' PrOpenWorkOrderList to fill Pdoc, then Pdoc.Generate, then PreviewNew, then Pdoc.Clear.
' PrOpenWorkOrderList queries WORDER through a VistaDB data adapter on SysVar.TConn and writes one
' or more table rows per work order, adding job detail lines read from WORDDET when the check box
' is set. The customer lookup dialog hands its choice back through SysVar.iStrData, and Pdoc is
' disposed when the form closes.
Imports C1.C1Preview
Imports VistaDB.DDA
Imports VistaDB.Provider

Public Class PrWoOpenList

    ''' <summary>
    ''' Resets SysVar.iStrData to a single space before opening LookCust, which is seeded with the
    ''' current text; the text box is overwritten from SysVar.iStrData only when the dialog returns
    ''' OK.
    ''' </summary>
    Private Sub LookCustomer()
        SysVar.iStrData = " "
        Dim iRes = New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        If iRes.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        iRes.Dispose()
    End Sub

    ''' <summary>
    ''' Each check runs only if the earlier ones passed, so at most one message is shown. Only the
    ''' Date parts are compared, so from Mar 5 10:00 and to Mar 5 08:00 still pass.
    ''' </summary>
    Private Function PrValWorkDates() As Boolean
        Dim I As Boolean = True
        If C1DToDate.ValueIsDbNull = True Then
            MsgBox("Error in To Work Order Date!", MsgBoxStyle.OkOnly, "TO Work Order Date Validation")
            I = False
        End If
        If I = True Then
            If C1DFromDate.ValueIsDbNull = True Then
                MsgBox("Error in From Work Order Date!", MsgBoxStyle.OkOnly, "From Work Order Date Validation")
                I = False
            End If
        End If
        If I = True Then
            Dim iFromDate As Date = C1DFromDate.Value
            Dim iToDate As Date = C1DToDate.Value
            If iFromDate.Date > iToDate.Date Then
                MsgBox("Error in Work Order Date Range!", MsgBoxStyle.OkOnly, "Work Order Date Range Validation")
                I = False
            End If
        End If
        Return I
    End Function

    ''' <summary>
    ''' The default range runs from 30 days before today to today; on Mar 31 it is Mar 1 to Mar 31.
    ''' </summary>
    Private Sub PrWoOpenList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Open Work Order List")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Open Work Order List directly to Printer")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview Open Work Order List")
        ToolTip.SetToolTip(Me.TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer list")
        ToolTip.SetToolTip(C1DFromDate, "Enter From Work Order Date to Select Work Orders from")
        ToolTip.SetToolTip(ChkWORequest, "Check to print Work requested on every Work Order in the list")
        ToolTip.SetToolTip(C1DToDate, "Enter TO Work Order Date to Select Work Orders to")

        TxtCust_Code.Clear()
        ' Typed codes are forced to upper case, which matches the ToUpper applied when the code is
        ' validated.
        TxtCust_Code.CharacterCasing = CharacterCasing.Upper
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Enter moves focus as Tab would. SuppressKeyPress stops the Enter from also reaching the
    ''' focused control.
    ''' </summary>
    Private Sub PrWoOpenList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Pdoc is disposed here, so the document cannot be generated again after the form has closed.
    ''' </summary>
    Private Sub PrWoOpenList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' When the form is shown with ShowDialog, setting DialogResult closes it.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        ' Inputs and buttons stay disabled while the document is built and previewed, so the
        ' filter cannot change and a second build cannot start in the middle.
        If PrValWorkDates() = True Then
            Cursor.Current = Cursors.WaitCursor
            BtnPreview.Enabled = False
            BtnExit.Enabled = False
            BtnPrint.Enabled = False
            TxtCust_Code.Enabled = False
            ChkWORequest.Enabled = False
            PrOpenWorkOrderList()
            Pdoc.Generate()
            ' ShowDialog blocks until the preview closes. Only after that is Pdoc cleared, so the
            ' next build does not add a second table to the old body.
            Dim iRes As New PreviewNew(Pdoc, "Print Open Work Order List", False)
            iRes.ShowDialog(Me)
            iRes.Dispose()
            Pdoc.Clear()
            GC.Collect()
            BtnPreview.Enabled = True
            BtnExit.Enabled = True
            BtnPrint.Enabled = True
            TxtCust_Code.Enabled = True
            ChkWORequest.Enabled = True
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as preview, except that PreviewNew gets True as its third argument and is
    ''' opened with Show. Me.Focus brings focus back to this form afterwards.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If PrValWorkDates() = True Then
            Cursor.Current = Cursors.WaitCursor
            BtnPreview.Enabled = False
            BtnExit.Enabled = False
            BtnPrint.Enabled = False
            TxtCust_Code.Enabled = False
            ChkWORequest.Enabled = False
            PrOpenWorkOrderList()
            Pdoc.Generate()
            Dim iRes As New PreviewNew(Pdoc, "Print Open Work Order List", True)
            iRes.Show(Me)
            iRes.Dispose()
            Pdoc.Clear()
            GC.Collect()
            Me.Focus()
            Cursor.Current = Cursors.Default
            BtnPreview.Enabled = True
            BtnExit.Enabled = True
            BtnPrint.Enabled = True
            TxtCust_Code.Enabled = True
            ChkWORequest.Enabled = True
        End If
    End Sub

    Private Sub TxtCust_Code_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    ''' <summary>
    ''' F5 opens the same lookup as a double click. e.Handled marks the key as processed.
    ''' </summary>
    Private Sub TxtCust_Code_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    ''' <summary>
    ''' A blank code is accepted and means all customers. A non-blank code goes through
    ''' SysFunc.FillInSpace with width 20, the same form used for the query parameter. An empty
    ''' COMPANY result counts as not found: the text is cleared and e.Cancel keeps focus in the box,
    ''' and the now-blank box passes on the next try.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim iValidate As String
        iValidate = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()
        If iValidate.ToString.Length > 0 Then
            iValidate = SysFunc.FillInSpace(iValidate.ToString, 20)
            Dim xDesc As String = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", iValidate.ToString, "COMPANY", "")
            If xDesc.ToString.Trim.Length > 0 Then
                LblCustName.Text = xDesc.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds both tables in Pdoc from the current inputs: table2 is the page header and table1 is
    ''' the body grid. The caller must Generate and later Clear Pdoc.
    ''' </summary>
    Private Sub PrOpenWorkOrderList()
        Dim iCustCode As String
        Dim x As Integer

        iCustCode = TxtCust_Code.Text.ToString.Trim
        If iCustCode.ToString.Length > 0 Then
            ' Codes of 20 characters or more are used as typed; shorter ones go through
            ' FillInSpace with width 20, as in validation.
            If iCustCode.ToString.Length < 20 Then
                iCustCode = SysFunc.FillInSpace(iCustCode.ToString, 20)
            End If
        End If

        '   create the table(s)
        'declare the table
        Dim table2 As New RenderTable(Pdoc)
        Dim table1 As New RenderTable(Pdoc)

        '   set the page layout
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        '   the page header will contain
        Pdoc.PageLayout.PageHeader = table2

        '   set column alignment
        table2.Cols(0).SizingMode = TableSizingModeEnum.Stretch
        table2.Cols(1).SizingMode = TableSizingModeEnum.Stretch
        table2.Cols(2).SizingMode = TableSizingModeEnum.Stretch

        '   add space between Header and next row
        table2.Style.Spacing.Bottom = "2mm"

        '   set the alignment for rows
        table2.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        table2.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        table2.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        '   fill the cells
        'company name
        table2.Cells(0, 0).SpanCols = 3
        table2.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        table2.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        table2.Cells(0, 0).Style.FontSize = 12
        table2.Cells(0, 0).Style.FontBold = True
        table2.Cells(0, 0).Style.FontUnderline = True

        'date time
        table2.Cells(1, 0).Text = "Date: " & Format(Now, "MMM dd, yyyy  HH:mm")
        table2.Cells(1, 0).Style.FontSize = 10
        table2.Cells(1, 0).Style.FontBold = True

        'report
        table2.Cells(1, 1).Text = "OPEN WORK ORDER LIST"
        table2.Cells(1, 1).Style.FontSize = 10
        table2.Cells(1, 1).Style.FontBold = True

        'page number
        table2.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        table2.Cells(1, 2).Style.FontSize = 10
        table2.Cells(1, 2).Style.FontBold = True

        'From Work Order Date
        table2.Cells(2, 0).SpanCols = 3
        table2.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        ' The printed range comes straight from the date pickers, which PrValWorkDates has already
        ' checked.
        table2.Cells(2, 0).Text = "From Work Order Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        table2.Cells(2, 0).Style.FontSize = 10
        table2.Cells(2, 0).Style.FontBold = True

        '****************
        'Table1 headers
        '****************

        table1.RowGroups(0, 1).PageHeader = True

        '   write headers
        table1.Cells(0, 0).Text = "CUSTOMER"
        table1.Cells(0, 1).Text = "W/O #"
        table1.Cells(0, 2).Text = "TELEPHONE #"
        table1.Cells(0, 3).Text = "W/O DATE"
        table1.Cells(0, 4).Text = "UNIT #"
        table1.Cells(0, 5).Text = "PLATE #"
        table1.Cells(0, 6).Text = "VIN"
        table1.Cells(0, 7).Text = "PICK-UP DATE"
        table1.Cells(0, 8).Text = "P/O #"
        table1.Cells(0, 9).Text = "MAKE"

        'column width
        table1.Cols(0).Width = 2.6
        table1.Cols(1).Width = 0.7
        table1.Cols(2).Width = 1.1
        table1.Cols(3).Width = 1.0
        table1.Cols(4).Width = 0.6
        table1.Cols(5).Width = 0.7
        table1.Cols(6).Width = 1.6
        table1.Cols(7).Width = 1.2
        table1.Cols(8).Width = 0.8
        table1.Cols(9).Width = 1.2

        table1.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        table1.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        table1.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        table1.Rows(0).Style.BackColor = Color.FromArgb(&HE1, &HE1, &HE1)

        'start row
        Dim iRow As Integer = 1

        ' WORDDET is opened once, reused for every work order, and closed at the end of the
        ' method.
        Dim iWODet As IVistaDBTable = DBFOpen.OpenOneFile("WORDDET")
        Dim iWorder As Long
        Dim iFDate As Date = C1DFromDate.Value
        Dim iTDate As Date = C1DToDate.Value
        LblMsg.Visible = True
        LblMsg.Text = "Processing Open Work Order List..."
        LblMsg.Refresh()

        Dim iDSet As New DataSet
        Dim strCmd As String
        Dim SqlFields As String
        Dim iTechUserId As String
        iTechUserId = SysVar.iUserId.ToString.Trim.ToUpper

        SqlFields = "CUST_ID, ORDERNUM, INVOICE, ORDDATE, ASSIGNEDUSER, COMPANY, PHONE, UNITNO, PLATENO, VEH_ID, " _
            & "PICKUPDATE, PONUM, MAKE, REMARKS, CANCELLEDWO"
        ' The date bounds are formatted by two different SysFunc routines and placed into the SQL
        ' text. Customer and user go in as parameters further down.
        strCmd = "SELECT " & SqlFields.ToString & " FROM WORDER WHERE INVOICE = 0"
        strCmd = strCmd.ToString & " AND (ORDDATE >= '" & SysFunc.RetDBFromDateFormatTime(iFDate.Date) _
                 & "' AND ORDDATE <= '" & SysFunc.RetDBDateFormatTime(iTDate.Date) & "')"

        Dim iByCustomer As Boolean = iCustCode.ToString.Trim.Length > 0
        ' The customer filter is added only when a code was entered.
        If iByCustomer Then
            strCmd = strCmd.ToString & " AND CUST_ID = @CustId"
        End If

        ' The user filter applies when SysFunc.AssignedWOUser returns False. The current user id
        ' then goes through FillInSpace with width 10 before it is bound.
        Dim iByUser As Boolean = Not SysFunc.AssignedWOUser()
        If iByUser Then
            iTechUserId = SysFunc.FillInSpace(iTechUserId.ToString, 10)
            strCmd = strCmd.ToString & " AND ASSIGNEDUSER = @AssignedUser"
        End If

        ' Cancelled orders are excluded, and rows come back oldest order date first.
        strCmd = strCmd.ToString & " AND CANCELLEDWO = False"
        strCmd = strCmd.ToString & " ORDER BY ORDDATE"

        ' If the query fails, a message is shown and iDSet gets no WORDER table. The Contains
        ' check then skips the loop, and only the header row is added to the document.
        Try
            Dim da As New VistaDBDataAdapter(strCmd.ToString, SysVar.TConn)
            If iByCustomer Then
                da.SelectCommand.Parameters.AddWithValue("@CustId", iCustCode.ToString)
            End If
            If iByUser Then
                da.SelectCommand.Parameters.AddWithValue("@AssignedUser", iTechUserId.ToString)
            End If
            da.Fill(iDSet, "WORDER")
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Work Order Database Connection - SQL Error")
        End Try

        If iDSet.Tables.Contains("WORDER") Then
            With iDSet.Tables("WORDER")
                For x = 0 To .Rows.Count - 1
                    '***** PROCESSING WORK ORDERS
                    iWorder = .Rows(x).Item("ORDERNUM")
                    ' The label is refreshed on every row so it repaints during a long loop.
                    LblMsg.Text = "Processing W/O #: " & iWorder
                    LblMsg.Refresh()

                    'customer name
                    table1.Cells(iRow, 0).Text = .Rows(x).Item("COMPANY").ToString.Trim

                    'W/O #
                    table1.Cells(iRow, 1).Text = iWorder

                    'TELEPHONE #
                    table1.Cells(iRow, 2).Text = SysFunc.ReturnPhoneFormat(.Rows(x).Item("PHONE").ToString).ToString.Trim

                    'date 
                    If Not IsDBNull(.Rows(x).Item("ORDDATE")) Then
                        table1.Cells(iRow, 3).Text = Format(.Rows(x).Item("ORDDATE"), "MMM dd, yyyy")
                    End If

                    'Unit #
                    table1.Cells(iRow, 4).Text = .Rows(x).Item("UNITNO").ToString.Trim

                    'Plate #
                    table1.Cells(iRow, 5).Text = .Rows(x).Item("PLATENO").ToString.Trim

                    'VIN #
                    table1.Cells(iRow, 6).Text = .Rows(x).Item("VEH_ID").ToString.Trim

                    'PICK-UP DATE
                    If Not IsDBNull(.Rows(x).Item("PICKUPDATE")) Then
                        table1.Cells(iRow, 7).Text = Format(.Rows(x).Item("PICKUPDATE"), "MMM dd, yyyy")
                    End If

                    'P/O #
                    table1.Cells(iRow, 8).Text = .Rows(x).Item("PONUM").ToString.Trim

                    'Make
                    table1.Cells(iRow, 9).Text = .Rows(x).Item("MAKE").ToString.Trim

                    ' With requests printed, the main row is bold to set it apart from the regular
                    ' 9-point detail rows below it.
                    If ChkWORequest.Checked = True Then
                        table1.Rows(iRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
                    Else
                        table1.Rows(iRow).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Regular)
                    End If

                    ' iRow moves past the main row before any remark or detail rows are written.
                    iRow = iRow + 1

                    'Print remark
                    If .Rows(x).Item("REMARKS").ToString.Trim.Length > 0 Then
                        ' Remark text starts at column 2 and spans 8 columns, covering columns 2
                        ' to 9 and leaving customer and W/O # blank.
                        table1.Cells(iRow, 2).SpanCols = 8
                        table1.Cells(iRow, 2).Text = .Rows(x).Item("REMARKS").ToString.Trim
                        table1.Rows(iRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                        iRow = iRow + 1
                    End If

                    If ChkWORequest.Checked = True Then
                        Dim iReqDet As String
                        iWODet.ActiveIndex = "WORDDET_ORDERNUM"
                        ' Find places the cursor on the first WORDDET record for this order in the
                        ' WORDDET_ORDERNUM index. The loop then reads records in order until
                        ' OrderNum changes or the table ends. For example, three detail records
                        ' for an order move iRow from 6 to 9.
                        If iWODet.Find("ORDERNUM:" & iWorder, "WORDDET_ORDERNUM", False, False) Then
                            Do Until DBFOpen.GetInt64Data(iWODet, "OrderNum") <> iWorder Or iWODet.EndOfTable = True
                                iReqDet = DBFOpen.GetStrData(iWODet, "JobDet")
                                table1.Cells(iRow, 2).SpanCols = 8
                                table1.Cells(iRow, 2).Text = iReqDet.ToString.Trim
                                table1.Rows(iRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                                iRow = iRow + 1

                                iWODet.Next()
                            Loop
                        End If
                    End If
                Next
            End With
        End If

        'assign default cell style
        table1.CellStyle.FontSize = 9
        table1.CellStyle.Padding.All = "1mm"

        '   format the table borders
        table1.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        '   format the table grid lines
        table1.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        table1.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        table1.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)
        ' Adds the grid to the body. Layout happens when the caller runs Pdoc.Generate.
        Pdoc.Body.Children.Add(table1)
        ' Releases the dataset and the WORDDET handle and hides the progress label.
        iDSet.Dispose()
        iWODet.Close()
        iWODet.Dispose()
        LblMsg.Visible = False
        GC.Collect()

    End Sub
End Class
