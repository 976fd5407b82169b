''' <summary>
''' Builds and shows a landscape scheduled-maintenance report for a chosen date range, optionally
''' narrowed to one customer code and one unit number. Preview and Print both validate the inputs
''' and disable the controls. They then call PrintSchMaintList to fill the shared Pdoc, call
''' Generate, show PreviewNew, and Clear Pdoc so the next run starts empty. PrintSchMaintList reads
''' MAINTSCH rows in the range and, for each row, queries TRUCK with the customer and unit filters,
''' writing one table row per matching truck. The customer code can be picked through the LookCust
''' dialog (F5 or double click) and is checked against CUSTOMER when the field is left.
''' </summary>
Public Class PrSchMaint

    Private Sub LookCustomer()
        ' SysVar.iStrData is how LookCust hands back the chosen ID, so it is reset before the
        ' dialog opens and the value read afterwards comes from this lookup.
        SysVar.iStrData = " "
        'call customer lookup
        Dim LookC As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        ' The code is copied back only on OK, so cancelling leaves whatever the user had typed.
        If LookC.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        LookC.Dispose()
    End Sub

    Private Sub PrSchMaint_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc is disposed only here, once per form; between runs the buttons only Clear it, so
        ' the same document object is reused for every report.
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrSchMaint_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into Tab so the user moves from field to field, and SuppressKeyPress
        ' keeps the Enter from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrSchMaint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Vehicle Scheduled Maintenance List")
        ToolTip.SetToolTip(BtnPrint, "Print Vehicle Scheduled Maintenance List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Print Vehicle Scheduled Maintenance List")
        ToolTip.SetToolTip(C1DFromDate, "Print From Scheduled Maintenance Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Scheduled Maintenance Date")
        ToolTip.SetToolTip(TxtUnitNo, "Enter Unit Number to print only")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")

        TxtCust_Code.Clear()
        TxtUnitNo.Clear()
        '' Default values in the Date From and To fields
        C1DFromDate.Value = Now.Date
        ' The default window runs from today to 30 days ahead, so loading on day D gives D through
        ' D+30.
        C1DToDate.Value = DateAdd(DateInterval.Day, 30, Now.Date)

        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' The To date is checked first, then the From date, then the range, and checking stops at the
    ''' first failure, so at most one message is shown; equal From and To dates pass.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim FlagDate As Boolean = True
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Scheduled Maintenance Date!", MsgBoxStyle.OkOnly, "TO Scheduled Maintenance Date Validation")
            FlagDate = False
        End If
        If FlagDate Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Scheduled Maintenance Date!", MsgBoxStyle.OkOnly, "From Scheduled Maintenance Date Validation")
                FlagDate = False
            End If
        End If
        If FlagDate Then
            Dim StartDate As Date = CDate(C1DFromDate.Value)
            Dim EndDate As Date = CDate(C1DToDate.Value)
            ' Only the .Date parts are compared, so times of day cannot make a same-day range
            ' fail.
            If StartDate.Date > EndDate.Date Then
                MsgBox("Error in Scheduled Maintenance Date Range!", MsgBoxStyle.OkOnly, "Scheduled Maintenance Date Range Validation")
                FlagDate = False
            End If
        End If
        ValidateRepDataInput = FlagDate
    End Function
    ''' <summary>
    ''' All buttons and inputs are switched together so that no second run or field change can start
    ''' while Pdoc is being filled and shown.
    ''' </summary>
    Private Sub BtnSet(lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtCust_Code.Enabled = lSet
        TxtUnitNo.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            ' Finally re-enables the controls and restores the cursor even when building or
            ' showing the report throws; the exception still reaches the caller.
            Try
                PrintSchMaintList()
                Pdoc.Generate()
                Dim Preview As New PreviewNew(Pdoc, "Print Vehicle Scheduled Maintenance List", False)
                Preview.ShowDialog(Me)
                Preview.Dispose()
                ' Clear empties Pdoc so the next PrintSchMaintList builds a fresh body instead of
                ' adding to this one.
                Pdoc.Clear()
                GC.Collect()
            Finally
                BtnSet(True)
                Cursor.Current = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        If ValidateRepDataInput() Then
            Cursor.Current = Cursors.WaitCursor
            BtnSet(False)
            Try
                PrintSchMaintList()
                Pdoc.Generate()

                ' This path differs from Preview by passing True and by showing the form with Show
                ' instead of ShowDialog.
                Dim Preview As New PreviewNew(Pdoc, "Print Vehicle Scheduled Maintenance List", True)
                Preview.Show(Me)
                Preview.Dispose()
                Pdoc.Clear()
                GC.Collect()
                Me.Focus()
            Finally
                Cursor.Current = Cursors.Default
                BtnSet(True)
            End Try
        End If
    End Sub

    Private Sub TxtCust_Code_DoubleClick(sender As Object, e As EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    Private Sub TxtCust_Code_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    Private Sub TxtCust_Code_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        ' The code is upper-cased and trimmed, and an empty field is accepted, which only blanks
        ' the customer name label.
        Dim LookupID As String = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()
        If LookupID.ToString.Trim.Length > 0 Then
            LookupID = FillInSpace(LookupID.ToString, 20)
            ' The ID is run through FillInSpace with width 20, the same call made before every
            ' CUST_ID lookup in this form, and an empty COMPANY result is treated as not found.
            Dim ReturnDesc As String = ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", LookupID.ToString, "COMPANY", "").ToString.Trim
            If ReturnDesc.ToString.Trim.Length > 0 Then
                LblCustName.Text = ReturnDesc.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                ' Cancel keeps focus in the box; because the box has just been cleared, the next
                ' validation sees an empty code and lets focus go.
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub PrintSchMaintList()
        Dim LineCount As Integer, FCount As Long
        Dim FromDate As Date, EndDate As Date
        Dim rst As New DataSet
        Dim strSQL As String
        Dim wCustID As String = ""
        Dim lCustID As String = ""
        Dim lUnitNo As String = ""
        ' A blank customer code means no customer filter, and a non-blank one is padded to width
        ' 20 to match the CUST_ID parameter used below.
        lCustID = TxtCust_Code.Text.ToString.Trim
        If lCustID.ToString.Length > 0 Then
            If lCustID.ToString.Length < 20 Then lCustID = FillInSpace(lCustID.ToString, 20)
        End If
        ' The unit number follows the same rule at width 15: blank means no filter.
        lUnitNo = TxtUnitNo.Text.ToString.Trim
        If lUnitNo.ToString.Length > 0 Then
            If lUnitNo.ToString.Length > 0 Then
                lUnitNo = FillInSpace(lUnitNo.ToString, 15)
            End If
        End If

        LblMsg.Visible = True
        ' rh becomes the page header repeated on every page, and rt is the body table holding the
        ' heading row, the data rows and the total.
        Dim rh As New C1.C1Preview.RenderTable(Pdoc)
        Dim rt As New C1.C1Preview.RenderTable(Pdoc)
        ' Page Setup
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        '-----------------------------------------------------------------------------------------'
        ' Page Header-
        Pdoc.PageLayout.PageHeader = rh
        rh.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        rh.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        rh.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        rh.Style.Spacing.Bottom = "2mm"
        rh.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        rh.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rh.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        ' In the header table, row 0 spans all three columns to centre the client name, row 1
        ' holds the date, title and page number, and row 2 holds the selected range.
        rh.Cells(0, 0).SpanCols = 3
        rh.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rh.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rh.Cells(0, 0).Style.FontSize = 12
        rh.Cells(0, 0).Style.FontBold = True
        rh.Cells(0, 0).Style.FontUnderline = True

        rh.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        rh.Cells(1, 0).Style.FontSize = 10
        rh.Cells(1, 0).Style.FontBold = True
        rh.Cells(1, 1).Text = "SCHEDULED MAINTENANCE LIST"
        rh.Cells(1, 1).Style.FontSize = 10
        rh.Cells(1, 1).Style.FontBold = True
        ' The [PageNo] and [PageCount] tags are filled in by the preview library when the document
        ' is generated.
        rh.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rh.Cells(1, 2).Style.FontSize = 10
        rh.Cells(1, 2).Style.FontBold = True
        rh.Cells(2, 0).SpanCols = 3
        rh.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rh.Cells(2, 0).Text = "From Scheduled Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        rh.Cells(2, 0).Style.FontSize = 10
        rh.Cells(2, 0).Style.FontBold = True
        '-----------------------------------------------------------------------------------------'
        '-----------------------------------------------------------------------------------------'
        'Initialize the table....
        rt.RowGroups(0, 1).PageHeader = True
        rt.Cells(0, 0).Text = "Schedule Date"
        rt.Cells(0, 1).Text = "Maintenance Description"
        rt.Cells(0, 2).Text = "Customer Name"
        rt.Cells(0, 3).Text = "Unit #"
        rt.Cells(0, 4).Text = "Telephone #"

        ' set columns widths (in inches):
        rt.Cols(0).Width = 0.9
        rt.Cols(1).Width = 3.7
        rt.Cols(2).Width = 2.6
        rt.Cols(3).Width = 1.0
        rt.Cols(4).Width = 1.0

        '' formats the 1st 5 columns of the header row
        rt.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        rt.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        rt.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rt.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        ' Row 0 holds the column titles, so data starts at row 1; LineCount always points at the
        ' next free row, which is where the total ends up.
        LineCount = 1  ' start with line 1
        EndDate = CDate(C1DToDate.Value)
        FromDate = CDate(C1DFromDate.Value)

        ' The lower and upper bounds are formatted by two different helpers, and rows are ordered
        ' by SCHDATE then TRUCKID so the list prints in date order.
        strSQL = "SELECT * FROM MAINTSCH WHERE " &
            "(SCHDATE >= '" & RetDBFromDateFormatTime(FromDate.Date) & "' AND " &
            "SCHDATE <= '" & RetDBDateFormatTime(EndDate.Date) & "')"
        strSQL = strSQL.ToString & " ORDER BY SCHDATE, TRUCKID"

        Try
            Dim da As New VistaDB.Provider.VistaDBDataAdapter
            da.SelectCommand = New VistaDB.Provider.VistaDBCommand(strSQL.ToString, SysVar.TConn)
            da.Fill(rst, "MAINTSCH")
            da.Dispose()
        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical, "Maintenance Schedule Database Connection - SQL Error")
            ' On a query failure an empty MAINTSCH table is added, so the loop below runs zero
            ' times and the report still shows the headings and a total of 0.
            If Not rst.Tables.Contains("MAINTSCH") Then rst.Tables.Add("MAINTSCH")
        End Try

        Dim i, j As Integer, DesUnitNo As String
        With rst.Tables("MAINTSCH")
            For i = 0 To .Rows.Count - 1
                DesUnitNo = CStr(rst.Tables("MAINTSCH").Rows(i)("TRUCKID"))
                ' Schedule rows whose TRUCKID converts to 0 or less are skipped, and CDbl requires
                ' the column to hold a numeric value.
                If CDbl(DesUnitNo) > 0 Then
                    Dim rsd As New DataSet
                    strSQL = "SELECT * FROM TRUCK WHERE TRUCKID = " & DesUnitNo
                    ' The customer and unit filters are applied to TRUCK, not MAINTSCH, so a
                    ' schedule row whose truck does not match returns no TRUCK rows and prints
                    ' nothing.
                    If lCustID.ToString.Trim.Length > 0 Then
                        strSQL = strSQL.ToString & " AND CUST_ID = @CUST_ID"
                    End If
                    If lUnitNo.ToString.Trim.Length > 0 Then
                        strSQL = strSQL.ToString & " AND UNITNO = @UNITNO"
                    End If

                    Try
                        Dim da As New VistaDB.Provider.VistaDBDataAdapter
                        Dim cmd As New VistaDB.Provider.VistaDBCommand(strSQL.ToString, SysVar.TConn)
                        If lCustID.ToString.Trim.Length > 0 Then
                            cmd.Parameters.AddWithValue("@CUST_ID", lCustID.ToString)
                        End If
                        If lUnitNo.ToString.Trim.Length > 0 Then
                            cmd.Parameters.AddWithValue("@UNITNO", lUnitNo.ToString)
                        End If
                        da.SelectCommand = cmd
                        da.Fill(rsd, "TRUCK")
                        da.Dispose()
                    Catch exp As Exception
                        MsgBox(exp.Message, MsgBoxStyle.Critical, "Truck Maintenance Schedule Database Connection - SQL Error")
                        If Not rsd.Tables.Contains("TRUCK") Then rsd.Tables.Add("TRUCK")
                    End Try

                    With rsd.Tables("TRUCK")
                        For j = 0 To .Rows.Count - 1
                            ' FCount counts printed lines, one per matching TRUCK row; for
                            ' example, three schedule entries that each match one truck give
                            ' TOTAL: 3.
                            FCount = FCount + 1
                            LblMsg.Text = "Processing Scheduled Maintenance List: " & rsd.Tables("TRUCK").Rows(j).Item("CUST_ID").ToString.Trim
                            LblMsg.Refresh()
                            ' A null SCHDATE leaves the date cell blank while the rest of the row
                            ' is still filled.
                            If Not IsDBNull(rst.Tables("MAINTSCH").Rows(i)("SCHDATE")) Then
                                rt.Cells(LineCount, 0).Text = Format(rst.Tables("MAINTSCH").Rows(i)("SCHDATE"), "MMM dd, yyyy")
                            End If
                            rt.Cells(LineCount, 1).Text = rst.Tables("MAINTSCH").Rows(i)("MAINTDESC").ToString.Trim
                            wCustID = rsd.Tables("TRUCK").Rows(j).Item("CUST_ID").ToString.Trim
                            wCustID = FillInSpace(wCustID.ToString, 20)
                            ' The company name, and the phone number below, each come from a
                            ' separate CUSTOMER lookup using the truck's padded CUST_ID.
                            rt.Cells(LineCount, 2).Text = ReturnNameOrDecription("CUSTOMER", "CUST_ID", wCustID.ToString, "COMPANY", "").ToString.Trim
                            rt.Cells(LineCount, 3).Text = rsd.Tables("TRUCK").Rows(j).Item("UNITNO").ToString.Trim
                            If wCustID.ToString.Length > 0 Then
                                wCustID = FillInSpace(wCustID.ToString, 20)
                                rt.Cells(LineCount, 4).Text = ReturnPhoneFormat(ReturnNameOrDecription("CUSTOMER", "CUST_ID", wCustID.ToString, "PHONE", "").ToString)
                            End If
                            rt.Rows(LineCount).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                            LineCount = LineCount + 1
                        Next
                    End With
                    rsd.Dispose()
                End If
            Next i
        End With
        ' The total goes in the description column of the row after the last data row; with no
        ' data it lands in row 1.
        rt.Cells(LineCount, 1).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        rt.Cells(LineCount, 1).Text = "TOTAL: " & Format(FCount, "###,###,##0")

        'Fixup the table's style attributes -
        rt.CellStyle.FontSize = 9
        rt.CellStyle.Padding.All = "1mm"
        rt.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        rt.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        rt.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        rt.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)

        ' Only rt is added to the body, because rh is already attached through
        ' PageLayout.PageHeader.
        Pdoc.Body.Children.Add(rt)
        rst.Dispose()
        GC.Collect()
        LblMsg.Visible = False
    End Sub
End Class
