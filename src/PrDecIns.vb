' Builds and shows a report of decal inspections whose inspection date falls in a user-chosen
' range, as a printed or previewed document. Preview and Print share one sequence:
' ValidateRepDataInput checks the two date pickers, BtnSet(False) locks the form, PrintDecList
' fills the shared document Pdoc with a page header and a listing table, Pdoc.Generate lays out
' the pages, and PreviewNew displays them. Afterwards Pdoc.Clear empties the document so the next
' run does not add a second table to the previous body, and BtnSet(True) unlocks the form. Pdoc
' lives as long as the form and is disposed when it closes.
Imports C1.C1Preview
Public Class PrDecIns

    ''' <summary>
    ''' Pdoc is shared by every report run, so it is disposed only here, once the form is closing;
    ''' GC.Collect then forces a collection.
    ''' </summary>
    Private Sub PrDecIns_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Pdoc.Dispose()
        GC.Collect()

    End Sub

    Private Sub PrDecIns_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Enter acts like Tab and moves focus to the next control; suppressing the key press keeps
        ' the Enter from also reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If

    End Sub

    Private Sub PrDecIns_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(BtnExit, "Close and Exit Print MVI Decal List by Inspection Date")
        ToolTip.SetToolTip(BtnPrint, "Print MVI Decal List by Inspection Date directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview MVI Decal List by Inspection Date")

        ToolTip.SetToolTip(C1DFromDate, "Print From MVI Decal Inspection Date")
        ToolTip.SetToolTip(C1DToDate, "Print To MVI Decal Inspection Date")

        'Set default dates
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Checks run in order (To date, From date, then range) and stop at the first failure, so at
    ''' most one message box appears. Only the date parts are compared, so equal dates are accepted
    ''' as a one-day range.
    ''' </summary>
    Private Function ValidateRepDataInput() As Boolean

        Dim bValidate As Boolean

        Dim bValue As Boolean = True

        'To Date
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To MVI Inspection Date!", MsgBoxStyle.OkOnly, "TO MVI Inspection Date Validation")
            bValue = False
        End If

        'From Date
        If bValue Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From MVI Inspection Date!", MsgBoxStyle.OkOnly, "From MVI Inspection Date Validation")
                bValue = False
            End If
        End If

        If bValue Then
            Dim StartDate As Date = C1DFromDate.Value
            Dim EndDate As Date = C1DToDate.Value

            If StartDate.Date > EndDate.Date Then
                MsgBox("Error in MVI Inspection Date Range!", MsgBoxStyle.OkOnly, "MVI Inspection Date Range Validation")
                bValue = False
            End If
        End If

        bValidate = bValue

        Return bValidate

    End Function

    ''' <summary>
    ''' Passing False disables every button and both date pickers while a report is built, which
    ''' stops a second run from starting on the shared Pdoc; passing True restores them.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)

        'Disabled all active on the form
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        ' Setting DialogResult closes the form when it was shown as a dialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click

        Dim Preview As PreviewNew

        If ValidateRepDataInput() Then

            Cursor.Current = Cursors.WaitCursor

            BtnSet(False)

            PrintDecList()

            'Generate/Preview MVI Decal List by Inspection Date Details
            Pdoc.Generate()

            ' ShowDialog blocks until the preview is closed, so the Dispose and Pdoc.Clear that
            ' follow run only after the user is done with it.
            Preview = New PreviewNew(Pdoc, "Print MVI Decal List by Inspection Date", False)
            Preview.ShowDialog(Me)
            Preview.Dispose()
            ' Clear drops the tables added by PrintDecList; without it the next run would append
            ' another listing to the same body.
            Pdoc.Clear()
            GC.Collect()

            BtnSet(True)

            Cursor.Current = Cursors.Default

        End If

    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        'Print MVI Decal List by Inspection Date details

        Dim Preview As PreviewNew

        If ValidateRepDataInput() Then

            Cursor.Current = Cursors.WaitCursor

            BtnSet(False)

            Cursor.Current = Cursors.WaitCursor

            PrintDecList()

            'Generate/Print MVI Decal List by Inspection Date details
            Pdoc.Generate()

            ' This is the preview sequence with True as the last PreviewNew argument and Show
            ' instead of ShowDialog, so the lines that follow run without waiting for the window
            ' to close.
            Preview = New PreviewNew(Pdoc, "Print MVI Decal List by Inspection Date", True)
            Preview.Show(Me)
            Preview.Dispose()
            Pdoc.Clear()
            GC.Collect()

            ' Returns focus to this form after the report window has been shown.
            Me.Focus()

            Cursor.Current = Cursors.Default

            BtnSet(True)

        End If

    End Sub

    ''' <summary>
    ''' Fills Pdoc with a landscape layout, a three-row page header (rtHead) and a body table (rt).
    ''' Row 0 of rt holds the column titles, one row follows for each DECINV record, then a blank
    ''' spacer row and a total row. It must run before Pdoc.Generate, which lays out what is added
    ''' here.
    ''' </summary>
    Private Sub PrintDecList()

        Dim TotRunningNo As Integer = 0
        Dim nRow As Integer

        Dim rtHead As New RenderTable(Pdoc)
        Dim rt As New RenderTable(Pdoc)

        'Set landscape mode
        Pdoc.PageLayout.PageSettings.Landscape = True

        'Set page margins
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"

        'Set preview font
        Pdoc.Style.FontName = "Times New Roman"

        'Define page header table
        Pdoc.PageLayout.PageHeader = rtHead

        'Set sizing and alignment of the first three columns
        'used for header page details
        'the format will be Left (1st), Center (2nd) and Right (3rd)
        rtHead.Cols(0).SizingMode = TableSizingModeEnum.Auto
        rtHead.Cols(1).SizingMode = TableSizingModeEnum.Auto
        rtHead.Cols(2).SizingMode = TableSizingModeEnum.Auto
        rtHead.Style.Spacing.Bottom = "2mm"
        rtHead.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        rtHead.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        rtHead.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        'Client Name Header
        rtHead.Cells(0, 0).SpanCols = 3
        rtHead.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rtHead.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        rtHead.Cells(0, 0).Style.FontSize = 12
        rtHead.Cells(0, 0).Style.FontBold = True
        rtHead.Cells(0, 0).Style.FontUnderline = True

        'Date
        rtHead.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        rtHead.Cells(1, 0).Style.FontSize = 10
        rtHead.Cells(1, 0).Style.FontBold = True

        'Report Name Header
        rtHead.Cells(1, 1).Text = "MVI DECAL LIST BY INSPECTION DATE"
        rtHead.Cells(1, 1).Style.FontSize = 10
        rtHead.Cells(1, 1).Style.FontBold = True

        'Page Number
        rtHead.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rtHead.Cells(1, 2).Style.FontSize = 10
        rtHead.Cells(1, 2).Style.FontBold = True

        'Print Options
        rtHead.Cells(2, 0).SpanCols = 3
        rtHead.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        rtHead.Cells(2, 0).Text = "From MVI Decal Inspection Date: " & _
                                          Format(C1DFromDate.Value, "MMM dd, yyyy") & _
                                          " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        rtHead.Cells(2, 0).Style.FontSize = 10
        rtHead.Cells(2, 0).Style.FontBold = True


        'Item Listing
        'Set heading style of 2nd table
        rt.RowGroups(0, 1).PageHeader = True  'Repeat in all page

        'Set content and width
        rt.Cells(0, 0).Text = "MVI DECAL #"
        rt.Cells(0, 1).Text = "INS. DATE"
        rt.Cells(0, 2).Text = "EXPIRY DATE"
        rt.Cells(0, 3).Text = "REGISTRATION #"
        rt.Cells(0, 4).Text = "PLATE #"
        rt.Cells(0, 5).Text = "OWNER"
        rt.Cells(0, 6).Text = "INSPECTOR"

        rt.Cols(0).Width = CType(1, Unit) 'DECAL
        rt.Cols(1).Width = CType(1, Unit) 'INSDATE
        rt.Cols(2).Width = CType(1, Unit) 'MVDATE 
        rt.Cols(3).Width = CType(1.5, Unit) 'REGNO 
        rt.Cols(4).Width = CType(1, Unit) 'PLATENO 
        rt.Cols(5).Width = CType(3, Unit) 'CUST_ID 
        rt.Cols(6).Width = CType(2.2, Unit) 'EMP_ID 

        'Set heading font and alignment
        rt.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        rt.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        rt.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center

        rt.Rows(0).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)

        ' Data rows start at 1 because row 0 holds the titles.
        nRow = 1

        Dim ToDate As Date = C1DToDate.Value
        Dim FromDate As Date = C1DFromDate.Value

        Dim oDs As New DataSet
        Dim sSQL As String

        Dim sDecal As String

        Dim j As Integer

        'Getting List from DECINV File
        Dim sDecInvSel As String = "DECAL, INSDATE, MVDATE, REGNO, PLATENO, CUST_ID, EMP_ID"

        sSQL = "SELECT " & sDecInvSel.ToString & _
               " FROM DECINV"

        ' Both bounds are inclusive, with the from-date formatted by RetDBFromDateFormatTime and
        ' the to-date by RetDBDateFormatTime, and rows come back sorted by inspection date, then
        ' decal.
        sSQL = sSQL.ToString & _
               " WHERE (INSDATE >= '" & SysFunc.RetDBFromDateFormatTime(FromDate.Date) & _
               "' AND INSDATE <= '" & SysFunc.RetDBDateFormatTime(ToDate.Date) & "')"

        sSQL = sSQL.ToString & _
               " ORDER BY INSDATE, DECAL"

        Try

            Dim dAdapter As New VistaDB.Provider.VistaDBDataAdapter
            dAdapter.SelectCommand = New VistaDB.Provider.VistaDBCommand(sSQL.ToString, SysVar.TConn)
            dAdapter.Fill(oDs, "DECINV")
            dAdapter.Dispose()

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "MVI Decal Database Connection - SQL Error")
            ' After a failed query an empty DECINV table is added, so the loop below runs zero
            ' times and the report still prints with "TOTAL: 0".
            If Not oDs.Tables.Contains("DECINV") Then oDs.Tables.Add("DECINV")

        End Try

        For j = 0 To oDs.Tables("DECINV").Rows.Count - 1

            rt.Cells(nRow, 0).Text = oDs.Tables("DECINV").Rows(j)("DECAL").ToString.Trim

            ' A null INSDATE or MVDATE leaves that cell blank rather than formatting a DBNull.
            If Not IsDBNull(oDs.Tables("DECINV").Rows(j)("INSDATE")) Then
                rt.Cells(nRow, 1).Text = Format(oDs.Tables("DECINV").Rows(j)("INSDATE"), "MMM dd, yyyy")
            End If

            If Not IsDBNull(oDs.Tables("DECINV").Rows(j)("MVDATE")) Then
                rt.Cells(nRow, 2).Text = Format(oDs.Tables("DECINV").Rows(j)("MVDATE"), "MMM dd, yyyy")
            End If

            rt.Cells(nRow, 3).Text = oDs.Tables("DECINV").Rows(j)("REGNO").ToString.Trim
            rt.Cells(nRow, 4).Text = oDs.Tables("DECINV").Rows(j)("PLATENO").ToString.Trim

            sDecal = oDs.Tables("DECINV").Rows(j)("CUST_ID").ToString.Trim
            ' The customer id is padded to a width of 20 by FillInSpace before the lookup, which
            ' returns the COMPANY field of the matching CUSTOMER row.
            sDecal = SysFunc.FillInSpace(sDecal.ToString, 20)

            rt.Cells(nRow, 5).Text = DBFOpen.ReturnNameOrDecription("CUSTOMER", "CUST_ID", sDecal.ToString, _
                                                                              "COMPANY", "").ToString.Trim

            sDecal = oDs.Tables("DECINV").Rows(j)("EMP_ID").ToString.Trim
            ' The staff id gets the same padding, and the lookup on STAFF.ID uses both LASTNAME
            ' and FIRSTNAME for the inspector cell.
            sDecal = SysFunc.FillInSpace(sDecal.ToString, 20)

            rt.Cells(nRow, 6).Text = DBFOpen.ReturnNameOrDecription("STAFF", "ID", sDecal.ToString, _
                                                                                    "LASTNAME", "FIRSTNAME").ToString.Trim

            'Set font
            rt.Rows(nRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Regular)

            nRow = nRow + 1
            ' TotRunningNo counts the printed records and ends equal to the table's row count.
            TotRunningNo = TotRunningNo + 1

        Next j

        'Footer
        rt.Cells(nRow, 0).SpanCols = 7
        rt.Cells(nRow, 0).Text = "   "
        nRow = nRow + 1

        rt.Cells(nRow, 0).SpanCols = 2
        rt.Cells(nRow, 0).Text = "TOTAL: " & CType(TotRunningNo, String)

        'Set font
        rt.Rows(nRow).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

        'Set font size to all cells
        rt.CellStyle.FontSize = 9
        rt.CellStyle.Padding.All = "1mm"

        'Set borders to 1pt black
        rt.Style.Borders.All = New LineDef(CType("1pt", Unit), Color.Black)
        rt.Style.GridLines.All = New LineDef(CType("1pt", Unit), Color.Black)
        rt.Style.GridLines.Horz = New LineDef(CType("1pt", Unit), Color.Black)
        rt.Style.GridLines.Vert = New LineDef(CType("1pt", Unit), Color.Black)

        ' The listing becomes part of the body, while rtHead is already attached as the page
        ' header, so Generate in the caller picks up both.
        Pdoc.Body.Children.Add(rt)

        'Dispose the data set
        oDs.Dispose()

    End Sub

End Class
