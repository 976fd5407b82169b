''' <summary>
''' A form that lets the user choose a note date range for one employee, then builds a report of
''' that employee's notes for preview or printing. The employee id passed to the Friend constructor
''' is kept in cEmpId. The Preview and Print buttons both check the two date pickers and disable all
''' buttons. They then call PrintEmpNotes to fill Pdoc, call Generate, hand Pdoc to PreviewNew, and
''' finally Clear it so the next run starts from a cleared document. PrintEmpNotes reads both
''' pickers directly, so it relies on the checks done before it is called. Closing the form disposes
''' Pdoc, so the report cannot be rebuilt afterwards.
''' </summary>
Public Class PrEmpNotes
    ''' <summary>
    ''' Set only by the Friend constructor. PrintEmpNotes overwrites it with its trimmed and
    ''' possibly padded form, and FormClosing sets it to Nothing.
    ''' </summary>
    Private cEmpId As String
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Chains to the parameterless constructor so the designer controls, including Pdoc and the
    ''' pickers, exist before the id is stored.
    ''' </summary>
    Friend Sub New(ByVal cEmp As String)
        Me.New()
        Me.cEmpId = cEmp.ToString
    End Sub
    Private Sub PrEmpNotes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.cEmpId = Nothing
        Me.Pdoc.Dispose()
        GC.Collect()
    End Sub
    Private Sub PrEmpNotes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus as Tab does. Suppressing the key press stops the Enter from also
        ' reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub
    Private Sub PrEmpNotes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Employee Notes")
        Me.ToolTip.SetToolTip(Me.BtnPrint, "Print Employee Notes directly to Printer")
        Me.ToolTip.SetToolTip(Me.BtnPreview, "Preview Employee Notes")
        Me.ToolTip.SetToolTip(Me.C1DFromDate, "Print From Note Date")
        Me.ToolTip.SetToolTip(Me.C1DToDate, "Print To Note Date")
        ' The default range is the last 30 days: From is today minus 30 days and To is today, both
        ' at midnight.
        Me.C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now).Date
        Me.C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Setting DialogResult to OK closes the form when it was shown modally.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub BtnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        ' The To picker is checked before the From picker, so if both are empty only the To error
        ' is shown.
        If Me.C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Note Date!", MsgBoxStyle.OkOnly, "TO Note Date Validation")
            Exit Sub
        End If
        If Me.C1DFromDate.ValueIsDbNull Then
            MsgBox("Error in From Note Date!", MsgBoxStyle.OkOnly, "From Note Date Validation")
            Exit Sub
        End If
        Dim dFrom As Date = CDate(Me.C1DFromDate.Value)
        Dim dTo As Date = CDate(Me.C1DToDate.Value)
        ' The comparison uses only the date parts, so a one-day range is accepted and only a From
        ' day later than the To day is rejected.
        If Date.Compare(dFrom.Date, dTo.Date) > 0 Then
            MsgBox("Error in Note Date Range!", MsgBoxStyle.OkOnly, "Note Date Range Validation")
            Exit Sub
        Else
            Cursor.Current = Cursors.WaitCursor
            ' All three buttons stay disabled while the document is built and shown, so a second
            ' click cannot add more content to Pdoc.
            Me.BtnPreview.Enabled = False : Me.BtnExit.Enabled = False : Me.BtnPrint.Enabled = False
            Call PrintEmpNotes()
            ' Generate has to run after PrintEmpNotes adds the tables and before the preview reads
            ' the pages.
            Me.Pdoc.Generate()
            Dim PV As New PreviewNew(Me.Pdoc, "Print Employee Notes", False)
            PV.ShowDialog(Me)
            PV.Dispose()
            ' Clearing after the preview means the next Preview or Print builds its content on a
            ' cleared document.
            Me.Pdoc.Clear()
            GC.Collect()
            Me.BtnPreview.Enabled = True : Me.BtnExit.Enabled = True : Me.BtnPrint.Enabled = True
            Cursor.Current = Cursors.Default
        End If
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If Me.C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Note Date!", MsgBoxStyle.OkOnly, "TO Note Date Validation")
            Exit Sub
        End If
        If Me.C1DFromDate.ValueIsDbNull Then
            MsgBox("Error in From Note Date!", MsgBoxStyle.OkOnly, "From Note Date Validation")
            Exit Sub
        End If
        Dim dFrom As Date = CDate(Me.C1DFromDate.Value)
        Dim dTo As Date = CDate(Me.C1DToDate.Value)
        If Date.Compare(dFrom.Date, dTo.Date) > 0 Then
            MsgBox("Error in Note Date Range!", MsgBoxStyle.OkOnly, "Note Date Range Validation")
            Exit Sub
        Else
            Cursor.Current = Cursors.WaitCursor
            Me.BtnPreview.Enabled = False : Me.BtnExit.Enabled = False : Me.BtnPrint.Enabled = False
            Cursor.Current = Cursors.WaitCursor
            Call PrintEmpNotes()
            Me.Pdoc.Generate()
            Dim PV As New PreviewNew(Me.Pdoc, "Print Employee Notes", True)
            PV.Show(Me)
            PV.Dispose()
            Me.Pdoc.Clear()
            GC.Collect()
            Me.Focus()
            Cursor.Current = Cursors.Default
            Me.BtnPreview.Enabled = True : Me.BtnExit.Enabled = True : Me.BtnPrint.Enabled = True
        End If
    End Sub
    Private Sub PrintEmpNotes()
        ' The id is trimmed, and only ids of 1 to 19 characters go through FillInSpace with width
        ' 20. Empty ids and ids of 20 or more characters stay as trimmed. Trimming first means a
        ' later run re-pads the stored value the same way.
        Me.cEmpId = Me.cEmpId.ToString.Trim()
        If Me.cEmpId.ToString.Length > 0 AndAlso Me.cEmpId.ToString.Length < 20 Then
            Me.cEmpId = FillInSpace(Me.cEmpId.ToString(), 20)
        End If
        Dim i As Integer, nTotals As Double
        ' The looked-up name appears in header row 3 next to the id.
        Dim cEmp As String = ReturnNameOrDecription("STAFF", "ID", Me.cEmpId.ToString(), "LASTNAME", "FIRSTNAME").ToString().Trim()
        ' rt0 becomes the page header shown on every page, and rt1 holds the notes in the body.
        Dim rt0 As New C1.C1Preview.RenderTable(Me.Pdoc)
        Dim rt1 As New C1.C1Preview.RenderTable(Me.Pdoc)
        Me.Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Me.Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Me.Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Me.Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Me.Pdoc.Style.FontName = "Times New Roman"
        Me.Pdoc.PageLayout.PageHeader = rt0
        rt0.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        rt0.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        rt0.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        rt0.Style.Spacing.Bottom = "2mm"
        rt0.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        rt0.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rt0.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        ' Rows 0, 2 and 3 span all three columns and are centred. Row 1 holds the date on the
        ' left, the title in the middle and the page counter on the right. The [PageNo] and
        ' [PageCount] tags are replaced by the preview engine when the document is generated.
        rt0.Cells(0, 0).SpanCols = 3
        rt0.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rt0.Cells(0, 0).Text = SysVar.iClientName.ToString().Trim()
        rt0.Cells(0, 0).Style.FontSize = 12
        rt0.Cells(0, 0).Style.FontBold = True
        rt0.Cells(0, 0).Style.FontUnderline = True
        rt0.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        rt0.Cells(1, 0).Style.FontSize = 10
        rt0.Cells(1, 0).Style.FontBold = True
        rt0.Cells(1, 1).Text = "EMPLOYEE NOTES"
        rt0.Cells(1, 1).Style.FontSize = 10
        rt0.Cells(1, 1).Style.FontBold = True
        rt0.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        rt0.Cells(1, 2).Style.FontSize = 10
        rt0.Cells(1, 2).Style.FontBold = True
        rt0.Cells(2, 0).SpanCols = 3
        rt0.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rt0.Cells(2, 0).Text = "From Note Date: " & Format(Me.C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(Me.C1DToDate.Value, "MMM dd, yyyy")
        rt0.Cells(2, 0).Style.FontSize = 10
        rt0.Cells(2, 0).Style.FontBold = True
        rt0.Cells(3, 0).SpanCols = 3
        rt0.Cells(3, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rt0.Cells(3, 0).Text = "EMPLOYEE NAME: " & cEmp.ToString().Trim() & "  " & Me.cEmpId.ToString.Trim()
        rt0.Cells(3, 0).Style.FontSize = 10
        rt0.Cells(3, 0).Style.FontBold = True
        ' Marks row 0 of rt1 as a table header, so the column titles repeat on each page the table
        ' runs onto.
        rt1.RowGroups(0, 1).PageHeader = True
        rt1.Cells(0, 0).Text = "NOTE DATE"
        rt1.Cells(0, 1).Text = "NOTES"
        rt1.Cols(0).Width = 1
        rt1.Cols(1).Width = 7.1
        rt1.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        rt1.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        rt1.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        rt1.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        ' Data starts at row 1 because row 0 holds the column titles. nTotals counts the data
        ' rows.
        i = 1 : nTotals = 0
        Dim dTo As Date = CDate(Me.C1DToDate.Value)
        Dim dFrom As Date = CDate(Me.C1DFromDate.Value)
        Dim ds0 As New DataSet
        Dim cFld As String = "STAFFID, NOTEDATE, NOTES"
        Dim cSel As String = "SELECT " & cFld.ToString() & " FROM EMPNOTE WHERE STAFFID = @STAFFID"
        ' Both bounds are inclusive and come from the date parts of the pickers. Only the staff id
        ' is passed as a parameter.
        cSel = cSel.ToString & " AND (NOTEDATE >= '" & RetDBFromDateFormatTime(dFrom.Date) & "' AND NOTEDATE <= '" & RetDBDateFormatTime(dTo.Date) & "')"
        cSel = cSel.ToString & " ORDER BY STAFFID, NOTEDATE"
        Dim iCount As Integer
        Try
            Dim da0 As New VistaDB.Provider.VistaDBDataAdapter With {.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSel.ToString(), SysVar.TConn)}
            da0.SelectCommand.Parameters.AddWithValue("@STAFFID", Me.cEmpId.ToString())
            da0.Fill(ds0, "EMPNOTE")
            da0.Dispose()
        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical, "Employee Notes/Comments Database Connection - SQL Error")
            ' On a query error an empty EMPNOTE table is added, so the loop runs zero times and
            ' the report still prints with a total of 0.
            If Not ds0.Tables.Contains("EMPNOTE") Then ds0.Tables.Add("EMPNOTE")
        End Try
        For iCount = 0 To ds0.Tables("EMPNOTE").Rows.Count - 1
            ' A null note date leaves the date cell blank, while the note text is still written.
            If Not IsDBNull(ds0.Tables("EMPNOTE").Rows(iCount)("NOTEDATE")) Then
                rt1.Cells(i, 0).Text = Format(ds0.Tables("EMPNOTE").Rows(iCount)("NOTEDATE"), "MMM dd, yyyy")
            End If
            rt1.Cells(i, 1).Text = ds0.Tables("EMPNOTE").Rows(iCount)("NOTES").ToString().Trim()
            rt1.Rows(i).Style.Font = New System.Drawing.Font("Times New Roman", 9, FontStyle.Regular)
            i = i + 1
            nTotals = nTotals + 1
        Next
        ' After the loop, i points to the first free row. A blank spacer row goes there and the
        ' totals row follows. For example, 3 notes fill rows 1 to 3, row 4 is blank, and row 5
        ' reads "TOTAL RECORDS: 3".
        rt1.Cells(i, 0).SpanCols = 2
        rt1.Cells(i, 0).Text = "   "
        i = i + 1
        rt1.Cells(i, 0).SpanCols = 2
        rt1.Cells(i, 0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
        ' The format puts in thousands separators and keeps at least one digit, so 1234 prints as
        ' "1,234" and 0 as "0".
        rt1.Cells(i, 0).Text = " TOTAL RECORDS: " & Format(nTotals, "###,###,##0")
        rt1.CellStyle.FontSize = 9
        rt1.CellStyle.Padding.All = "1mm"
        rt1.Style.Borders.All = New C1.C1Preview.LineDef("1pt", System.Drawing.Color.Black)
        rt1.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        rt1.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        rt1.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)
        ' Only rt1 is added to the body, because rt0 already reaches every page through
        ' PageHeader.
        Me.Pdoc.Body.Children.Add(rt1)
        ' The DataSet can be disposed here because every value has already been copied into rt1 as
        ' text.
        ds0.Dispose()
    End Sub


End Class
