''' <summary>
''' Form that takes a range of appointment start dates and an optional customer and unit filter,
''' then lists matching SCHED rows in a landscape C1 report, either previewed or sent to the
''' printer. Both buttons follow the same path: PrValStartDates must pass, BtnSet(False) locks the
''' inputs, PrAppointMentList builds the shared Pdoc, Pdoc.Generate renders it, and PreviewNew
''' displays it. Pdoc is then cleared and the inputs are unlocked. Validation has to come first
''' because the report build casts both date values with CDate. Pdoc is reused for every run and is
''' only disposed when the form closes.
''' </summary>
Public Class PrAppointments

    ''' <summary>
    ''' The lookup dialog starts from the current text. The chosen ID is read back from the shared
    ''' SysVar.iStrData only when the dialog returns OK, and that value is reset to a space
    ''' beforehand.
    ''' </summary>
    Private Sub LookCustomer()
        SysVar.iStrData = " "
        Dim VbL As New LookCust(TxtCust_Code.Text.ToString, "CUSTID")
        If VbL.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtCust_Code.Text = SysVar.iStrData.ToString
        End If
        VbL.Dispose()
    End Sub

    ''' <summary>
    ''' Defaults to a window that starts today and ends 30 days later; both text filters start
    ''' empty.
    ''' </summary>
    Private Sub PrAppointments_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Vehicle Appointments List")
        ToolTip.SetToolTip(BtnPrint, "Print Appointments List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Print Appointments List")

        ToolTip.SetToolTip(C1DFromDate, "Print From Appointment Start Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Appointment Start Date")
        ToolTip.SetToolTip(TxtUnitNo, "Enter Unit Number to Print only")
        ToolTip.SetToolTip(TxtCust_Code, "Enter Customer Code - Press F5 or Double Click to Search / Browse Customer File")

        TxtCust_Code.Clear()
        TxtUnitNo.Clear()

        C1DFromDate.Value = Now.Date
        C1DToDate.Value = DateAdd(DateInterval.Day, 30, Now.Date)

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Enables or disables every button and filter together, so the criteria cannot change and a
    ''' second run cannot start while Pdoc is being built.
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

    ''' <summary>
    ''' Turns Enter into Tab so Enter moves focus to the next control. Suppressing the key stops the
    ''' control from also receiving the Enter keypress.
    ''' </summary>
    Private Sub PrAppointments_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Pdoc is disposed only here, because each report run merely clears it.
    ''' </summary>
    Private Sub PrAppointments_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it is shown modally.
    ''' </summary>
    Private Sub BtnExit_Click(sender As Object, e As System.EventArgs) Handles BtnExit.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub


    ''' <summary>
    ''' Checks the To date, then the From date, then their order, and stops at the first failure so
    ''' only one message appears. Only the date parts are compared, so equal days with different
    ''' times pass. Returns True only when all three checks pass.
    ''' </summary>
    Private Function PrValStartDates() As Boolean
        Dim lValDateOk As Boolean = True

        If C1DToDate.ValueIsDbNull = True Then
            MsgBox("Error in To Appointments Date!", MsgBoxStyle.OkOnly, "TO Appointment Date Validation")
            lValDateOk = False
        End If

        If lValDateOk = True Then
            If C1DFromDate.ValueIsDbNull = True Then
                MsgBox("Error in From Appointment Date!", MsgBoxStyle.OkOnly, "From Appointment Date Validation")
                lValDateOk = False
            End If
        End If

        If lValDateOk = True Then
            Dim vDtFrom As Date = CDate(C1DFromDate.Value)
            Dim vDtTo As Date = CDate(C1DToDate.Value)
            If vDtFrom.Date > vDtTo.Date Then
                MsgBox("Error in Appointment Date Range!", MsgBoxStyle.OkOnly, "Appointment Date Range Validation")
                lValDateOk = False
            End If
        End If

        PrValStartDates = lValDateOk
    End Function

    ''' <summary>
    ''' The preview is modal, so Pdoc.Clear and the re-enable run only after the user closes the
    ''' preview window.
    ''' </summary>
    Private Sub BtnPreview_Click(sender As Object, e As System.EventArgs) Handles BtnPreview.Click
        If PrValStartDates() = False Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        BtnSet(False)
        PrAppointMentList()

        Pdoc.Generate()
        Dim frmPreview = New PreviewNew(Pdoc, "Print Vehicle Appointment List", False)
        frmPreview.ShowDialog(Me)
        frmPreview.Dispose()

        Pdoc.Clear()
        GC.Collect()

        BtnSet(True)
        Cursor.Current = Cursors.Default
    End Sub


    ''' <summary>
    ''' Builds the same document as the preview, but shows PreviewNew modelessly with its last
    ''' argument True, then disposes it and clears Pdoc straight away.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As System.EventArgs) Handles BtnPrint.Click
        If PrValStartDates() = False Then Exit Sub

        BtnSet(False)
        Cursor.Current = Cursors.WaitCursor
        PrAppointMentList()
        Pdoc.Generate()
        Dim frmPreview = New PreviewNew(Pdoc, "Print Vehicle Appointment List", True)
        frmPreview.Show(Me)

        frmPreview.Dispose()

        ' clear the document and release memory
        Pdoc.Clear()
        GC.Collect()

        Me.Focus()
        Cursor.Current = Cursors.Default

        BtnSet(True)
    End Sub

    Private Sub TxtCust_Code_DoubleClick(sender As Object, e As System.EventArgs) Handles TxtCust_Code.DoubleClick
        LookCustomer()
    End Sub

    ''' <summary>
    ''' Marking the key handled keeps F5 from reaching the text box after the lookup runs.
    ''' </summary>
    Private Sub TxtCust_Code_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtCust_Code.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookCustomer()
        End If
    End Sub

    ''' <summary>
    ''' The code is uppercased, trimmed and padded to 20 characters before the CUSTOMER lookup,
    ''' which returns COMPANY. An unknown code clears the box and cancels validation, so focus stays
    ''' here. A blank code just clears the name label and passes.
    ''' </summary>
    Private Sub TxtCust_Code_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtCust_Code.Validating
        Dim lCustID As String = TxtCust_Code.Text.ToString.ToUpper.Trim
        LblCustName.ResetText()

        If lCustID.ToString.Trim.Length > 0 Then
            lCustID = SysFunc.FillInSpace(lCustID.ToString, 20)

            Dim lCustDescript As String = DBFOpen.ValidateIDReturnNameOrDecription("CUSTOMER", "CUST_ID", lCustID.ToString, "COMPANY", "").ToString.Trim

            If lCustDescript.ToString.Trim.Length > 0 Then
                LblCustName.Text = lCustDescript.ToString.Trim
            Else
                MsgBox("Customer Code NOT on File.", MsgBoxStyle.Critical, "Customer Code Validation")
                TxtCust_Code.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the whole report into Pdoc: a three-row page header, a bordered grid with a repeating
    ''' column header, two grid rows per appointment, and a final total row. It does not call
    ''' Generate; the caller does that.
    ''' </summary>
    Private Sub PrAppointMentList()
        Dim i As Integer, RowIdx As Integer = 0, TotAppts As Long = 0

        Dim vDtFrom As Date = CDate(C1DFromDate.Value)
        Dim vDtTo As Date = CDate(C1DToDate.Value)

        ' Padded to 20 characters, the same width used in validation. A code of 20 or more
        ' characters is used as typed.
        Dim lWhereCust As String = TxtCust_Code.Text.ToString.Trim
        If lWhereCust.ToString.Length > 0 AndAlso lWhereCust.ToString.Length < 20 Then
            lWhereCust = SysFunc.FillInSpace(lWhereCust.ToString, 20)
        End If

        ' The unit number is padded to 15 characters before it is compared with UNITNO.
        Dim lUnit As String = TxtUnitNo.Text.ToString.Trim
        If lUnit.ToString.Length > 0 AndAlso lUnit.ToString.Length > 0 Then
            lUnit = SysFunc.FillInSpace(lUnit.ToString, 15)
        End If

        ' Tbl becomes the page header drawn on every page; gReportHDisplay is the body grid that
        ' holds the data.
        Dim Tbl As New C1.C1Preview.RenderTable(Pdoc)
        Dim gReportHDisplay As New C1.C1Preview.RenderTable(Pdoc)

        ' Landscape View
        Pdoc.PageLayout.PageSettings.Landscape = True
        ' set document's default regions
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"

        ' Header
        Pdoc.PageLayout.PageHeader = Tbl
        Tbl.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        Tbl.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        Tbl.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto

        Tbl.Style.Spacing.Bottom = "2mm"
        Tbl.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        Tbl.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        Tbl.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        ' Row 1 (2cols)
        Tbl.Cells(0, 0).SpanCols = 3
        Tbl.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        Tbl.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        Tbl.Cells(0, 0).Style.FontSize = 12
        Tbl.Cells(0, 0).Style.FontBold = True
        Tbl.Cells(0, 0).Style.FontUnderline = True
        ' Row 2 (3cols)
        Tbl.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        Tbl.Cells(1, 0).Style.FontSize = 10
        Tbl.Cells(1, 0).Style.FontBold = True
        Tbl.Cells(1, 1).Text = "APPOINTMENTS LIST"
        Tbl.Cells(1, 1).Style.FontSize = 10
        Tbl.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are C1 tags that are filled in per page when the document is
        ' generated.
        Tbl.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        Tbl.Cells(1, 2).Style.FontSize = 10
        Tbl.Cells(1, 2).Style.FontBold = True

        ' Row 3 (3cols)
        Tbl.Cells(2, 0).SpanCols = 3
        Tbl.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        Tbl.Cells(2, 0).Text = "From Appointment Start Date: " _
                       & Format(C1DFromDate.Value, "MMM dd, yyyy") _
                       & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        Tbl.Cells(2, 0).Style.FontSize = 10
        Tbl.Cells(2, 0).Style.FontBold = True

        ' Table for data
        gReportHDisplay.RowGroups(0, 1).PageHeader = True
        gReportHDisplay.Cells(0, 0).Text = "Start Date"
        gReportHDisplay.Cells(0, 1).Text = "End Date"
        gReportHDisplay.Cells(0, 2).Text = "Unit #"
        gReportHDisplay.Cells(0, 3).Text = "Customer Name"
        gReportHDisplay.Cells(0, 4).Text = "Telephone #"

        gReportHDisplay.Cols(0).Width = 1.5
        gReportHDisplay.Cols(1).Width = 1.5
        gReportHDisplay.Cols(2).Width = 1.0
        gReportHDisplay.Cols(3).Width = 3.2
        gReportHDisplay.Cols(4).Width = 1.1

        gReportHDisplay.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        gReportHDisplay.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        gReportHDisplay.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        gReportHDisplay.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)

        ' Data starts under the title row at index 1.
        RowIdx = 1

        LblMsg.Visible = True
        LblMsg.Text = "Processing Appointment List..."
        LblMsg.Refresh()

        Dim VtblS As New DataSet
        Dim lFields As String
        Dim lSQLString As String
        Dim vDbSched As VistaDB.Provider.VistaDBDataAdapter

        ' Only row 1, columns 1 to 5, of this array are used. It is passed into
        ' GetCustomerPrintData and replaced by what that call returns.
        Dim gArr(1, 5) As String
        lFields = "CUST_ID, STARTDATE, ENDDATE, DESCRIPTION, UNITNO"

        lSQLString = "SELECT " & lFields.ToString & " FROM SCHED WHERE"

        ' BETWEEN makes both ends inclusive on STARTDATE. The lower bound uses the "From"
        ' formatting helper and the upper bound a different helper.
        lSQLString = lSQLString.ToString & " (STARTDATE BETWEEN " & "'" & SysFunc.RetDBFromDateFormatTime(vDtFrom.Date) & "'" & _
            " AND " & "'" & SysFunc.RetDBDateFormatTime(vDtTo.Date) & "')"

        ' The unit condition is nested inside the customer condition, so a unit number entered
        ' without a customer code does not narrow the query.
        If lWhereCust.ToString.Trim.Length > 0 Then
            lSQLString = lSQLString.ToString & " AND CUST_ID = " & SysFunc.PrepareStr(lWhereCust.ToString)

            If lUnit.ToString.Length > 0 Then
                lSQLString = lSQLString.ToString & " AND UNITNO = " & SysFunc.PrepareStr(lUnit.ToString)
            End If
        End If

        ' Sorting by start date first gives a chronological list, with customer and unit breaking
        ' ties.
        lSQLString = lSQLString.ToString & "  ORDER BY STARTDATE, CUST_ID, UNITNO"

        ' If the query fails, the message is shown and an empty SCHED table is added. The loop
        ' then runs zero times and the report still prints with a total of 0.
        Try
            vDbSched = New VistaDB.Provider.VistaDBDataAdapter
            vDbSched.SelectCommand = New VistaDB.Provider.VistaDBCommand(lSQLString.ToString, SysVar.TConn)
            vDbSched.Fill(VtblS, "SCHED")
            vDbSched.Dispose()
        Catch ex As Exception           '   VistaDB.VistaDBException
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Appointments Database Connection - SQL Error")
            If Not VtblS.Tables.Contains("SCHED") Then VtblS.Tables.Add("SCHED")
        End Try

        ' Each appointment takes two grid rows: a bold row with dates, unit, customer and phone,
        ' and below it a description row spanning columns 1 to 4. For example, three appointments
        ' fill rows 1 to 6, and the total lands on row 7.
        For i = 0 To VtblS.Tables("SCHED").Rows.Count - 1
            If IsDBNull(VtblS.Tables("SCHED").Rows(i).Item("STARTDATE")) = False Then
                gReportHDisplay.Cells(RowIdx, 0).Text = Format(VtblS.Tables("SCHED").Rows(i).Item("STARTDATE"), "MMM dd,yyyy hh:mm:ss tt")
            End If
            If IsDBNull(VtblS.Tables("SCHED").Rows(i).Item("ENDDATE")) = False Then
                gReportHDisplay.Cells(RowIdx, 1).Text = Format(VtblS.Tables("SCHED").Rows(i).Item("ENDDATE"), "MMM dd,yyyy hh:mm:ss tt")
            End If
            gReportHDisplay.Cells(RowIdx, 2).Text = VtblS.Tables("SCHED").Rows(i).Item("UNITNO").ToString.Trim
            Dim lCustNo As String = VtblS.Tables("SCHED").Rows(i).Item("CUST_ID").ToString.Trim
            ' With a blank CUST_ID, the customer and phone cells stay empty and no lookup is made.
            If lCustNo.ToString.Length > 0 Then
                lCustNo = SysFunc.FillInSpace(lCustNo.ToString, 20)

                ' These are cleared for each row so a previous customer's name or phone cannot
                ' carry over into this one.
                gArr(1, 1) = ""         ' cust name
                gArr(1, 2) = ""         ' phone 1
                gArr(1, 3) = ""         ' fax
                gArr(1, 4) = ""         ' phone 2
                gArr(1, 5) = ""         ' other fields for additional data if needed

                gArr = DBFOpen.GetCustomerPrintData(gArr, lCustNo.ToString)

                ' The padded ID is trimmed back for display, then three spaces are placed before
                ' the company name.
                gReportHDisplay.Cells(RowIdx, 3).Text = lCustNo.ToString.Trim & "   " & gArr(1, 1).ToString.Trim
                gReportHDisplay.Cells(RowIdx, 4).Text = SysFunc.ReturnPhoneFormat(gArr(1, 2).ToString)
            End If

            gReportHDisplay.Rows(RowIdx).Style.Font = New Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
            RowIdx += 1           '   MultiRow for Description
            gReportHDisplay.Cells(RowIdx, 1).SpanCols = 4
            gReportHDisplay.Cells(RowIdx, 1).Text = VtblS.Tables("SCHED").Rows(i).Item("DESCRIPTION").ToString.Trim
            TotAppts += 1
            RowIdx += 1           '   Next Row for Next Schedule
        Next

        ' RowIdx now points one past the last description row. The total spans all five columns
        ' and counts appointments, not grid rows.
        gReportHDisplay.Cells(RowIdx, 0).SpanCols = 5
        gReportHDisplay.Rows(RowIdx).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        gReportHDisplay.Cells(RowIdx, 0).Text = "TOTAL: " & Format(TotAppts, "###,###,##0")

        gReportHDisplay.CellStyle.FontSize = 9
        gReportHDisplay.CellStyle.Padding.All = "1mm"

        ' Borders and grid lines are all 1pt black, so every cell, including the description rows,
        ' is boxed.
        gReportHDisplay.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        gReportHDisplay.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        gReportHDisplay.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        gReportHDisplay.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)

        ' The grid is added to the body last, after its content and styles are complete.
        Pdoc.Body.Children.Add(gReportHDisplay)

        LblMsg.Visible = False
        VtblS.Dispose()
        GC.Collect()
    End Sub

End Class
