' Option Compare Text makes every = and <> string comparison in this class case-insensitive,
' including the employee-change test in the report loop. The form takes a service date range and
' an optional employee ID, then builds a landscape table of EMPHOURS rows in Pdoc, grouped by
' employee with subtotals and a grand total, for preview or direct printing. Each button handler
' validates the inputs, disables the controls, calls PrintHourList to fill Pdoc, hands Pdoc to
' PreviewNew, then clears Pdoc so the next run starts empty. The ID box can be filled from a
' lookup dialog, which returns its choice through the shared SysVar.iStrData, and is checked
' against STAFF when focus leaves it.
Option Compare Text

Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic
Imports VistaDB.Provider

Public Class PrEmpHours

    Private Sub LookEmpID()
        ' The shared slot is reset before the dialog opens, so a leftover value from an earlier
        ' lookup is not picked up. It is read back only when the dialog returns OK.
        SysVar.iStrData = " "
        ' The current box text is passed so the lookup can start from what the user already typed.
        Dim izEmp As New LookEmp(Me.TxtEmpId.Text.ToString)
        If izEmp.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.TxtEmpId.Text = SysVar.iStrData.ToString.Trim
        End If
        izEmp.Dispose()
    End Sub

    Private Sub PrEmpHours_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pdoc lives as long as the form, so it is released only here, not after each report run.
        Me.Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub PrEmpHours_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Turns Enter into Tab so Enter moves to the next control. Suppressing the key stops the
        ' Enter from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    Private Sub PrEmpHours_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Technician Hours by Invoice")
        Me.ToolTip.SetToolTip(Me.BtnPrint, "Print Technician Hours by Invoice directly to Printer")
        Me.ToolTip.SetToolTip(Me.BtnPreview, "Preview Technician Hours by Invoice List")
        Me.ToolTip.SetToolTip(Me.C1DFromDate, "Print From Service Date")
        Me.ToolTip.SetToolTip(Me.C1DToDate, "Print To Service Date")
        Me.ToolTip.SetToolTip(Me.TxtEmpId, "Enter Employee ID - Press F5 or Double Click to Search / Browse Employee File")

        ' Upper-casing the input means IDs typed in lower case reach the STAFF lookup and the
        ' query in upper case.
        Me.TxtEmpId.Clear()
        Me.TxtEmpId.CharacterCasing = CharacterCasing.Upper

        ' The range defaults to the last 30 days, ending today. Both ends are date-only values,
        ' with no time part.
        Me.C1DFromDate.Value = VB.DateAdd(DateInterval.Day, -30, VB.Now.Date)
        Me.C1DToDate.Value = VB.Now.Date
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Checks run in order (To date, From date, then range), and only the first failure is shown.
    ''' Equal From and To dates pass, giving a one-day report.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean
        Dim lOk As Boolean = True
        Dim lFromDate, lToDate As Date

        If Me.C1DToDate.ValueIsDbNull Then
            VB.MsgBox("Error in To Service Date!", MsgBoxStyle.OkOnly, "TO Service Date Validation")
            lOk = False
        End If
        If lOk Then
            If Me.C1DFromDate.ValueIsDbNull Then
                VB.MsgBox("Error in From Service Date!", MsgBoxStyle.OkOnly, "From Service Date Validation")
                lOk = False
            End If
        End If
        If lOk Then
            lFromDate = Me.C1DFromDate.Value
            lToDate = Me.C1DToDate.Value
            If lFromDate.Date > lToDate.Date Then
                VB.MsgBox("Error in Service Date Range!", MsgBoxStyle.OkOnly, "Service Date Range Validation")
                lOk = False
            End If
        End If

        Return lOk

    End Function

    ''' <summary>
    ''' Turns the buttons and inputs off (False) or back on (True) together, so the user cannot
    ''' start another run or close the form while Pdoc is being filled.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        Me.BtnPreview.Enabled = lSet
        Me.BtnExit.Enabled = lSet
        Me.BtnPrint.Enabled = lSet
        Me.C1DFromDate.Enabled = lSet
        Me.C1DToDate.Enabled = lSet
        Me.TxtEmpId.Enabled = lSet
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult closes the form when it was shown as a dialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click

        If ValidateRepDataInput() = False Then
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)
        ' PrintHourList only adds content to Pdoc. Generate lays out the pages, so it must come
        ' after PrintHourList and before Pdoc is handed to the preview.
        PrintHourList()
        Me.Pdoc.Generate()
        Dim GenRep As New PreviewNew(Me.Pdoc, "Technicians Hours by Invoice", False)
        ' ShowDialog blocks until the preview is closed, so Pdoc is not cleared while it is still
        ' on show.
        GenRep.ShowDialog(Me)
        GenRep.Dispose()
        ' Without Clear, the next run would add a second table to the body already built.
        Me.Pdoc.Clear()
        GC.Collect()
        BtnSet(True)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click

        If ValidateRepDataInput() = False Then
            Exit Sub
        End If
        BtnSet(False)
        Cursor.Current = Cursors.WaitCursor
        PrintHourList()
        Me.Pdoc.Generate()
        ' Same as the preview path, except the third argument is True and the window is opened
        ' with Show rather than ShowDialog.
        Dim lReportOut As New PreviewNew(Me.Pdoc, "Technicians Hours by Invoice", True)
        lReportOut.Show(Me)
        lReportOut.Dispose()
        Me.Pdoc.Clear()
        GC.Collect()
        Me.Focus()
        Cursor.Current = Cursors.Default
        BtnSet(True)

    End Sub

    Private Sub TxtEmpId_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtEmpId.DoubleClick

        LookEmpID()

    End Sub

    Private Sub TxtEmpId_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtEmpId.KeyDown

        ' F5 and a double-click open the same lookup dialog.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookEmpID()
        End If

    End Sub

    ''' <summary>
    ''' An empty ID is accepted and means all employees. A non-empty ID must match a STAFF record;
    ''' otherwise the box is cleared and e.Cancel keeps focus in it.
    ''' </summary>
    Private Sub TxtEmpId_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtEmpId.Validating
        Dim lId, lNameOrDes As String

        lId = Me.TxtEmpId.Text.ToString.ToUpper.Trim
        Me.LblEmpName.ResetText()
        If lId.ToString.Trim.Length > 0 Then
            ' FillInSpace with width 20 puts the ID into the same form PrintHourList uses for the
            ' EMPID filter.
            lId = SysFunc.FillInSpace(lId.ToString, 20)
            lNameOrDes = DBFOpen.ValidateIDReturnNameOrDecription("STAFF", "ID", lId.ToString, "FIRSTNAME", "LASTNAME").ToString.Trim
            ' An empty trimmed result from the lookup is treated as "not on file".
            If lNameOrDes.ToString.Trim.Length > 0 Then
                Me.LblEmpName.Text = lNameOrDes.ToString.Trim
            Else
                VB.MsgBox("Employee ID NOT on File.", MsgBoxStyle.Critical, "Employee ID Validation")
                Me.TxtEmpId.Clear()
                e.Cancel = True
            End If

        End If

    End Sub

    Private Sub PrintHourList()
        Dim ixRow As Integer
        Dim sUserId, saveUserId, sCompName As String
        Dim dEmpTotals(2), dGrandTotals(2) As Double

        sUserId = Me.TxtEmpId.Text.ToString.Trim
        ' FillInSpace is applied only to IDs of 1 to 19 characters. A blank ID stays blank, so the
        ' EMPID filter below is left out.
        If sUserId.ToString.Length > 0 AndAlso sUserId.ToString.Length < 20 Then
            sUserId = SysFunc.FillInSpace(sUserId.ToString, 20)
        End If

        ' rtbl becomes the page header repeated on every page. htbl holds the column titles and
        ' all detail, subtotal and total rows.
        Dim rtbl As New C1.C1Preview.RenderTable(Pdoc)
        Dim htbl As New C1.C1Preview.RenderTable(Pdoc)
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.PageLayout.PageHeader = rtbl
        rtbl.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        rtbl.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        rtbl.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        rtbl.Style.Spacing.Bottom = "2mm"
        rtbl.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        rtbl.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rtbl.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        rtbl.Cells(0, 0).SpanCols = 3
        rtbl.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rtbl.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rtbl.Cells(0, 0).Style.FontSize = 12
        rtbl.Cells(0, 0).Style.FontBold = True
        rtbl.Cells(0, 0).Style.FontUnderline = True
        rtbl.Cells(1, 0).Text = "Date: " & Format(VB.Now.Date, "MMM dd, yyyy")
        rtbl.Cells(1, 0).Style.FontSize = 10
        rtbl.Cells(1, 0).Style.FontBold = True
        rtbl.Cells(1, 1).Text = "TECHNICIAN HOURS LIST BY INVOICE"
        rtbl.Cells(1, 1).Style.FontSize = 10
        rtbl.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that the C1 preview engine fills in per page at
        ' Generate time.
        rtbl.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rtbl.Cells(1, 2).Style.FontSize = 10
        rtbl.Cells(1, 2).Style.FontBold = True

        rtbl.Cells(2, 0).SpanCols = 3
        rtbl.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rtbl.Cells(2, 0).Text = "From Service Date: " & Format(Me.C1DFromDate.Value, "MMM dd, yyyy") & " TO: " _
                & Format(Me.C1DToDate.Value, "MMM dd, yyyy")
        rtbl.Cells(2, 0).Style.FontSize = 10
        rtbl.Cells(2, 0).Style.FontBold = True

        ' Marks row 0 of htbl as a header, so the column titles repeat at the top of each page.
        htbl.RowGroups(0, 1).PageHeader = True
        htbl.Cells(0, 0).Text = "INVOICE"
        htbl.Cells(0, 1).Text = "SERVICE DATE"
        htbl.Cells(0, 2).Text = "HOURS"
        htbl.Cells(0, 3).Text = "RATE"
        htbl.Cells(0, 4).Text = "TOTAL"
        htbl.Cells(0, 5).Text = "SERVICE DESCRIPTION"

        htbl.Cols(0).Width = 0.9
        htbl.Cols(1).Width = 1
        htbl.Cols(2).Width = 0.9
        htbl.Cols(3).Width = 0.9
        htbl.Cols(4).Width = 1.1
        htbl.Cols(5).Width = 5.55
        htbl.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        htbl.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        htbl.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        htbl.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        htbl.Cols(5).Style.WordWrap = True

        Dim lFirstRec, lWriteEmployeeTotal As Boolean
        Dim lFromDate, lToDate As Date
        Dim ixCol As Integer

        ' Row 0 holds the column titles, so data starts at row 1. ixRow always points at the next
        ' free row.
        ixRow = 1
        lFirstRec = True
        lWriteEmployeeTotal = False

        For ixCol = 1 To 2
            dGrandTotals(ixCol) = 0
        Next

        Me.LblMsg.Visible = True
        Me.LblMsg.Text = "Processing Hours List..."
        Me.LblMsg.Refresh()
        lToDate = Me.C1DToDate.Value
        lFromDate = Me.C1DFromDate.Value

        Dim DS As New DataSet
        Dim strQry, sTmp As String
        Dim ix As Integer

        sTmp = "EMPID, INVOICE, HOURDATE, HOURS, RATE, TOTAL, SERVICEDESC"
        strQry = "SELECT " & sTmp.ToString & " FROM EMPHOURS WHERE "
        strQry = strQry.ToString & " (HOURDATE >= '" & SysFunc.RetDBFromDateFormatTime(lFromDate.Date) _
                 & "' AND HOURDATE <= '" & SysFunc.RetDBDateFormatTime(lToDate.Date) & "')"
        If sUserId.ToString.Trim.Length > 0 Then
            strQry = strQry.ToString & " AND EMPID = @EMPID"
        End If
        ' Sorting by EMPID first keeps each employee's rows together, which the single pass below
        ' needs to write one heading and one subtotal per employee.
        strQry = strQry.ToString & " ORDER BY EMPID, HOURDATE, INVOICE"
        Try
            Dim DA As New VistaDBDataAdapter
            DA.SelectCommand = New VistaDBCommand(strQry.ToString, SysVar.TConn)
            If sUserId.ToString.Trim.Length > 0 Then
                ' The ID is bound as a parameter, in the same FillInSpace form as in the STAFF
                ' lookup.
                DA.SelectCommand.Parameters.AddWithValue("@EMPID", sUserId.ToString)
            End If
            DA.Fill(DS, "EMPHOURS")
            DA.Dispose()
        Catch ex As Exception
            VB.MsgBox(ex.Message, MsgBoxStyle.Critical, "Employee Hours Database Connection - SQL Error")
            ' On a query error, an empty EMPHOURS table is added so the loop below runs zero
            ' times. The report then prints only the blank row and grand totals of 0.00.
            If Not DS.Tables.Contains("EMPHOURS") Then DS.Tables.Add("EMPHOURS")
        End Try

        saveUserId = ""
        For ix = 0 To DS.Tables("EMPHOURS").Rows.Count - 1

            ' A change of EMPID starts a new group. saveUserId is trimmed before the comparison
            ' because it is reformatted with FillInSpace further down.
            If saveUserId.ToString.Trim.ToUpper <> DS.Tables("EMPHOURS").Rows(ix)("EMPID").ToString.Trim Then
                If lFirstRec = True Then
                    saveUserId = DS.Tables("EMPHOURS").Rows(ix)("EMPID").ToString.Trim
                End If
                ' Before every group except the first, the previous employee's subtotal row is
                ' written. For example, after rows with 2.50 h / $50.00 and 1.25 h / $25.00, it
                ' shows 3.75 and $75.00.
                If lFirstRec = False Then
                    htbl.Cells(ixRow, 0).SpanCols = 2
                    htbl.Cells(ixRow, 0).Text = " EMPLOYEE TOTALS: " & saveUserId.ToString.Trim
                    htbl.Cells(ixRow, 2).Text = Format(dEmpTotals(1), "###,###,##0.00")
                    htbl.Cells(ixRow, 4).Text = Format(dEmpTotals(2), "$###,###,##0.00")
                    htbl.Cells(ixRow, 2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                    htbl.Cells(ixRow, 4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                    htbl.Rows(ixRow).Style.Font = New Font("Times New Roman", 8, FontStyle.Bold)
                    ixRow = ixRow + 1
                End If
                saveUserId = DS.Tables("EMPHOURS").Rows(ix)("EMPID").ToString.Trim

                Me.LblMsg.Text = "Processing Employee: " & saveUserId.ToString.Trim
                Me.LblMsg.Refresh()

                htbl.Cells(ixRow, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                htbl.Rows(ixRow).Style.BackColor = Color.FromArgb(225, 225, 225)
                htbl.Cells(ixRow, 0).SpanCols = 6
                ' The FillInSpace form is used for the STAFF name lookup. The heading shows the
                ' name followed by the trimmed ID.
                saveUserId = SysFunc.FillInSpace(saveUserId.ToString, 20)
                sCompName = DBFOpen.ReturnNameOrDecription("STAFF", "ID", saveUserId.ToString, "LASTNAME", "FIRSTNAME").ToString.Trim _
                            & "   " & saveUserId.ToString.Trim
                htbl.Cells(ixRow, 0).Text = sCompName.ToString
                ixRow = ixRow + 1

                ' Adds the previous employee's totals to the grand totals and then zeroes them.
                ' For the first group, the totals are still zero, so nothing changes.
                For ixCol = 1 To 2
                    dGrandTotals(ixCol) += dEmpTotals(ixCol)
                    dGrandTotals(ixCol) = Math.Round(dGrandTotals(ixCol), 2)
                Next
                For ixCol = 1 To 2
                    dEmpTotals(ixCol) = 0
                Next

            End If

            lFirstRec = False
            htbl.Cells(ixRow, 0).Text = DS.Tables("EMPHOURS").Rows(ix)("INVOICE")
            If Not IsDBNull(DS.Tables("EMPHOURS").Rows(ix)("HOURDATE")) Then
                htbl.Cells(ixRow, 1).Text = Format(DS.Tables("EMPHOURS").Rows(ix)("HOURDATE"), "MMM dd, yyyy")
            End If
            htbl.Cells(ixRow, 2).Text = Format(DS.Tables("EMPHOURS").Rows(ix)("HOURS"), "###,###,##0.00")
            htbl.Cells(ixRow, 3).Text = Format(DS.Tables("EMPHOURS").Rows(ix)("RATE"), "$###,###,##0.00")
            htbl.Cells(ixRow, 4).Text = Format(DS.Tables("EMPHOURS").Rows(ix)("TOTAL"), "$###,###,##0.00")
            htbl.Cells(ixRow, 5).Text = DS.Tables("EMPHOURS").Rows(ix)("SERVICEDESC").ToString.Trim

            ' Only indices 1 (hours) and 2 (money total) of the three-slot arrays are used. They
            ' are rounded to two places after each row.
            dEmpTotals(1) += DS.Tables("EMPHOURS").Rows(ix)("HOURS")
            dEmpTotals(2) += DS.Tables("EMPHOURS").Rows(ix)("TOTAL")

            htbl.Cells(ixRow, 2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
            htbl.Cells(ixRow, 3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
            htbl.Cells(ixRow, 4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
            htbl.Rows(ixRow).Style.Font = New Font("Times New Roman", 8, FontStyle.Regular)

            For ixCol = 1 To 2
                dEmpTotals(ixCol) = Math.Round(dEmpTotals(ixCol), 2)
            Next

            ixRow = ixRow + 1
            lWriteEmployeeTotal = True

        Next

        ' True only when at least one row was read. The last employee gets no change of ID inside
        ' the loop, so its subtotal and its addition to the grand totals happen here.
        If lWriteEmployeeTotal Then
            htbl.Cells(ixRow, 0).SpanCols = 2
            htbl.Cells(ixRow, 0).Text = " EMPLOYEE TOTALS:"
            htbl.Cells(ixRow, 2).Text = Format(dEmpTotals(1), "###,###,##0.00")
            htbl.Cells(ixRow, 4).Text = Format(dEmpTotals(2), "$###,###,##0.00")
            htbl.Cells(ixRow, 2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
            htbl.Cells(ixRow, 4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
            htbl.Rows(ixRow).Style.Font = New Font("Times New Roman", 8, FontStyle.Bold)
            ixRow = ixRow + 1

            For ixCol = 1 To 2
                dGrandTotals(ixCol) = dGrandTotals(ixCol) + dEmpTotals(ixCol)
                dGrandTotals(ixCol) = Math.Round(dGrandTotals(ixCol), 2)
            Next

            ' A grey row with no text is left after the last subtotal.
            htbl.Rows(ixRow).Style.BackColor = Color.FromArgb(225, 225, 225)
            ixRow = ixRow + 1

        End If

        htbl.Cells(ixRow, 0).SpanCols = 6
        htbl.Cells(ixRow, 0).Text = "   "
        ixRow = ixRow + 1

        ' Grand totals are the sum of the rounded employee subtotals. With the example above plus
        ' a second employee at 4.00 h / $80.00, they show 7.75 and $155.00.
        htbl.Cells(ixRow, 0).SpanCols = 2
        htbl.Cells(ixRow, 0).Text = " GRAND TOTALS:"
        htbl.Cells(ixRow, 2).Text = Format(dGrandTotals(1), "###,###,##0.00")
        htbl.Cells(ixRow, 4).Text = Format(dGrandTotals(2), "$###,###,##0.00")
        htbl.Cells(ixRow, 2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        htbl.Cells(ixRow, 4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        htbl.Rows(ixRow).Style.Font = New Font("Times New Roman", 8, FontStyle.Bold)

        ' Font size, padding, borders and grid lines are set once for the whole table after all
        ' rows are placed. Rows given their own font earlier keep that font.
        htbl.CellStyle.FontSize = 9
        htbl.CellStyle.Padding.All = "1mm"
        htbl.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        htbl.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        htbl.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        htbl.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)
        Pdoc.Body.Children.Add(htbl)

        DS.Dispose()
        Me.LblMsg.Visible = False
        GC.Collect()

    End Sub

End Class
