Option Compare Text
Imports System.ComponentModel
Imports C1.Win.C1Input
''' <summary>
''' The report form: it takes an invoice date range and an optional labour code, then previews or
''' prints the INVLAB lines grouped by code.
''' </summary>
Public Class PrLabInv
    Private cLabSpell As String  ' Labour or Labor SPELLING
    '***************************************************************************
    '*
    '* SUBROUTINE NAME : LookLabNo
    '* PURPOSE         : Browse/Find Labour and populate the relevant fields.
    '* DATE CREATED    : OCT 29, 2012
    '*
    '***************************************************************************
    Private Sub LookLabNo()
        ' The text box takes whatever SysVar.iStrData holds after an OK from the browse. It is
        ' reset first so an earlier browse's value is not used.
        SysVar.iStrData = " "
        Dim LabNoPop As New LookLab(TxtLabNo.Text.ToString())
        If LabNoPop.ShowDialog() = DialogResult.OK Then
            TxtLabNo.Text = SysVar.iStrData.ToString()
        End If
        LabNoPop.Dispose()
    End Sub       ' END OF LookLabNo SUBROUTINE
    '***************************************************************************
    '* PROCEDURE NAME : PrLabInv_FormClosing
    '* PURPOSE        : Print Invoice Detail by Labour Code Form Closing Trap
    '* DATE CREATED   : OCT 29, 2012
    '***************************************************************************
    Private Sub PrLabInv_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cLabSpell = Nothing
        GC.Collect()
    End Sub   ' END OF PrLabInv_FormClosing
    '***************************************************************************
    '* PROCEDURE NAME : PrLabInv_KeyDown
    '* PURPOSE        : Print Invoice Detail by Labour Code Form KeyDown Events 
    '* DATE CREATED   : OCT 29, 2012
    '***************************************************************************
    Private Sub PrLabInv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' All controls on this form have ENTER keypress exception
        ' listed below.
        '
        ' Also defined the LookIn???? and LookExtra???? in the
        ' [Key_Down] event.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ' Enter is turned into Tab to move to the next control. SuppressKeyPress keeps the
            ' Enter from also reaching the focused control.
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub  ' END OF PrLabInv_KeyDown
    '***************************************************************************
    '* PROCEDURE NAME : PrLabInv_Load
    '* PURPOSE        : Print Invoice Detail by Labour Code Form Initialization
    '* DATE CREATED   : OCT 29, 2012
    '***************************************************************************
    Private Sub PrLabInv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cLabSpell = "Labour"
        ' This spelling is used in the tooltips, messages, viewer titles and the description
        ' column heading.
        If SysFunc.RetIsItUS() Then cLabSpell = "Labor"
        ' 
        ' FORM SETTINGS OF ALL NONNUMERIC FIELDS:
        '
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Invoice Detail by " + cLabSpell.ToString + " Code")
        ToolTip.SetToolTip(BtnPrint, "Print Invoice Detail by " + cLabSpell.ToString + " Code directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Invoice Detail by " + cLabSpell.ToString + " Code")
        ToolTip.SetToolTip(C1DFromDate, "Print From Invoice Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Invoice Date")
        ToolTip.SetToolTip(TxtLabNo, "Enter " + cLabSpell.ToString + " Code you are looking for. Press F5 or Double Click to Browse " + cLabSpell.ToString + " Code Table")
        ' Clear used variables:
        TxtLabNo.Clear()
        ' Set to uppercase:
        TxtLabNo.CharacterCasing = CharacterCasing.Upper
        ' Initialize Dates:
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, DateTime.Now.Date)
        ' The default range runs from 30 days before today through today, both at midnight.
        C1DToDate.Value = DateTime.Now.Date
        ' END OF ENTRY FORMATTING
        Cursor.Current = Cursors.Default
    End Sub       ' END OF PrLabInv_Load
    '***************************************************************************
    '*
    '* FUNCTION NAME   : ValidateRepDataInput
    '* RETURNS         : TRUE or FALSE
    '* PURPOSE         : Validation of the Report Data Entry
    '* COMMENTS        : Date Validation
    '*
    '***************************************************************************
    Private Function ValidateRepDataInput() As Boolean
        ' The To date is checked first, then the From date, then the range. Only the first failure
        ' is reported.
        Dim bValidate As Boolean = True
        Dim dFromRepDate As Date
        Dim dToRepDate As Date
        '
        ' Check To Date range:
        '
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Invoice Date!", vbOKOnly, "TO Invoice Date Validation")
            bValidate = False
        End If
        '
        ' Check From Date range:
        '
        If bValidate Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Invoice Date!", vbOKOnly, "From Invoice Date Validation")
                bValidate = False
            End If
        End If
        '
        ' Check Date Range:
        '
        If bValidate Then
            dFromRepDate = CDate(C1DFromDate.Value)
            dToRepDate = CDate(C1DToDate.Value)
            ' Only the date parts are compared, so a From date equal to the To date is accepted as
            ' a one-day range.
            If Date.Compare(dFromRepDate.Date, dToRepDate.Date) > 0 Then
                MsgBox("Error in Invoice Date Range!", vbOKOnly, "Invoice Date Range Validation")
                bValidate = False
            End If
        End If
        ValidateRepDataInput = bValidate
    End Function
    '**
    '* END OF FUNCTION ValidateRepDataInput
    '
    '***************************************************************************
    '*
    '* SUBROUTINE NAME : BtnSet
    '* PURPOSE         : Disable all buttons and other entry fields while printing
    '* COMMENTS        : This generic procedure should be in every program
    '* DATE CREATED    : OCT 29, 2012
    '*
    '***************************************************************************
    Private Sub BtnSet(ByVal lSet As Boolean)
        ' Every caller must call this again with True after the report is built, or the form stays
        ' locked.
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtLabNo.Enabled = lSet
    End Sub      ' END of BtnSet
    '***************************************************************************
    '*
    '* SUBROUTINE NAME : BtnExit_Click
    '* PURPOSE         : Exit the Invoice Detail by Labour Code
    '* DATE CREATED    : OCT 29, 2012
    '*
    '***************************************************************************
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ' When this form is shown with ShowDialog, setting DialogResult closes it and returns OK
        ' to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub    ' END OF BtnExit_Click
    '***************************************************************************
    '*
    '* SUBROUTINE NAME : BtnPreview_Click
    '* PURPOSE         : Preview Invoice Detail by Labour Code on the screen
    '* DATE CREATED    : OCT 29, 2012
    '*
    '***************************************************************************
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click

        If Not ValidateRepDataInput() Then
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)
        PrintInvLabList()
        Pdoc.Generate()
        ' The print path uses the same viewer with True as the third argument and shows it with
        ' Show rather than ShowDialog.
        Dim p As New PreviewNew(Pdoc, "Print Invoice Detail by " + cLabSpell.ToString + " Code", False)
        p.ShowDialog(Me)
        p.Dispose()
        ' PrintInvLabList adds a new table to Pdoc.Body on every run. Clearing after the viewer
        ' closes keeps the next preview or print from repeating the earlier report.
        Pdoc.Clear()
        GC.Collect()
        BtnSet(True)
        Cursor.Current = Cursors.Default
    End Sub     ' END OF BtnPreview_Click()
    '***************************************************************************
    '*
    '* SUBROUTINE NAME : BtnPrint_Click
    '* PURPOSE         : Print Invoice Detail by Labour Code directly to the printer
    '* DATE CREATED    : OCT 29, 2012
    '*
    '***************************************************************************
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If Not ValidateRepDataInput() Then
            Exit Sub
        End If
        BtnSet(False)
        Cursor.Current = Cursors.WaitCursor
        PrintInvLabList()
        Pdoc.Generate()
        Dim p As New PreviewNew(Pdoc, "Print Invoice Detail by " + cLabSpell.ToString + " Code", True)
        p.Show(Me)
        p.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()
        Cursor.Current = Cursors.Default
        BtnSet(True)
    End Sub
    '
    Private Sub TxtLabNo_DoubleClick(sender As Object, e As EventArgs) Handles TxtLabNo.DoubleClick
        LookLabNo()
    End Sub
    Private Sub TxtLabNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLabNo.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F5 Then
            e.Handled = True
            LookLabNo()
        End If
    End Sub
    '***************************************************************************
    '*
    '* SUBROUTINE NAME : TxtLabNo_Validating
    '* PURPOSE         : Validate the Labour Code and acquire the name for display
    '* COMMENTS        : NONE
    '* DATE CREATED    : OCT 29, 2012
    '*
    '***************************************************************************
    Private Sub TxtLabNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtLabNo.Validating
        Dim sLabNo As String = TxtLabNo.Text.ToString.Trim.ToUpper
        Dim sLabDesc As String
        LblLabCode.ResetText()
        If sLabNo.ToString.Trim.Length > 0 Then
            ' The code is padded to 20 characters, the TxtLabNo MaxLength, in the same way the
            ' report query pads it before comparing with LABNO.
            sLabNo = SysFunc.FillInSpace(sLabNo.ToString(), 20)
            sLabDesc = DBFOpen.ValidateIDReturnNameOrDecription("LABOUR", "LABNO", sLabNo.ToString, "DESCRIPT", "").ToString.Trim
            ' Return Labour Description
            If sLabDesc.ToString.Trim.Length > 0 Then
                LblLabCode.Text = sLabDesc.ToString.Trim
            Else
                MsgBox(cLabSpell.ToString + " Code NOT on file!", MsgBoxStyle.Critical, cLabSpell.ToString + " Code Validation")
                TxtLabNo.Clear()
                ' The box has just been cleared, so cancelling keeps focus here until the next
                ' Validating passes with an empty code, which means all codes.
                e.Cancel = True
            End If
        End If
    End Sub     ' END OF TxtLabNo_Validating()
    '***************************************************************************
    '*
    '* SUBROUTINE NAME : PrintInvLabList()
    '* PURPOSE         : Print Invoice Detail by Labour Code
    '* REFERENCE       : INVLAB file
    '* COMMENTS        : NONE
    '* DATE CREATED    : OCT 29, 2012
    '*
    '***************************************************************************

    Private Sub PrintInvLabList()

        ' This builds the whole report into Pdoc. It loads the labour codes, queries INVLAB for
        ' the date range and optional code, and writes a separator row, detail rows and a subtotal
        ' for each code. It ends with a summary row per code and a grand total.
        Dim i, m, INDREC As Integer
        Dim iLabNoTot As Integer
        Dim szLabNo As String
        Dim sInvHead As String
        Dim sLabtext As String
        Dim dTSvCpsAmt, dGSvCpsAmt As Double
        Dim szReadPath As String
        Dim INDTBL As VistaDB.DDA.IVistaDBTable
        Dim dTempLab(,) As String
        Dim dSvLab(,) As Double
        '
        ' Open Labour Code File:
        '
        INDTBL = DBFOpen.OpenOneFile("LABOUR")
        '
        ' GET TOTAL RECORDS TO BE PROCESSED HERE:
        '
        iLabNoTot = INDTBL.RowCount + 1
        ' CREATE ARRAY OF VALUES:
        ReDim dTempLab(iLabNoTot, 2)
        ' Both arrays are used from index 1; row and column 0 stay unused. Row 1 is the NO LABOUR
        ' CODE slot and the LABOUR rows fill 2 to RowCount+1, so iLabNoTot is exactly the last
        ' used row. For example, 5 labour codes give iLabNoTot 6 and rows 1 to 6. dTempLab holds
        ' code and description; dSvLab holds line count and price total.
        ReDim dSvLab(iLabNoTot, 2)
        ' Row 1 was filled just above, so the LABOUR rows start at 2.
        i = 2
        ' BUILD ARRAY OF VALUES FOR LABOUR CODES:
        dTempLab(1, 1) = "NO LABOUR CODE"
        dTempLab(1, 2) = " "
        dSvLab(1, 1) = 0
        dSvLab(1, 2) = 0
        INDTBL.ActiveIndex = "LABOUR_LABNO"
        INDTBL.First()
        Do While (Not (INDTBL.EndOfTable))
            ' Codes are stored trimmed because they are compared with trimmed INVLAB codes when a
            ' group starts.
            dTempLab(i, 1) = (DBFOpen.GetStrData(INDTBL, "LabNo")).ToString.Trim
            dTempLab(i, 2) = (DBFOpen.GetStrData(INDTBL, "Descript")).ToString.Trim
            dSvLab(i, 1) = 0
            dSvLab(i, 2) = 0
            i = i + 1
            INDTBL.Next()
        Loop
        ' CLOSE LABOUR CODE TABLE:
        INDTBL.Close()
        INDTBL.Dispose()
        '
        ' END OF LABOUR CODE TABLE PREPARATION:
        '
        szReadPath = TxtLabNo.Text.ToString.Trim
        If szReadPath.ToString.Length > 0 Then
            If szReadPath.ToString.Length < 20 Then
                ' An empty code stays empty, so no LABNO filter is added and all codes in the date
                ' range are reported.
                szReadPath = SysFunc.FillInSpace(szReadPath.ToString, 20)
            End If
        End If
        '
        LblMsg.Visible = True
        LblMsg.Text = "Processing Invoice List..."
        ' The work runs on the UI thread, so Refresh is needed for the message to paint before the
        ' sub returns.
        LblMsg.Refresh()

        '
        '********************************************
        '*
        '* BEGIN PREPARATION OF INVOICE DATA (INVLAB):
        '*
        '********************************************
        '
        Dim bRowFound As Boolean                ' INVOICE ROW DATA RETURNED
        Dim dFromRepDate, dToRepDate As Date    ' REPORT DATES
        Dim RepTable As C1.C1Preview.RenderTable
        Dim DsRecords As New DataSet
        ' Set Screen Input Date to Parameter Date:
        dFromRepDate = C1DFromDate.Value
        dToRepDate = C1DToDate.Value
        ' DEFINE:
        Dim sSqlString As String = "LABNO, DESCRIPT, PRICE, INVDATE, INVOICE, DETID"
        Dim sqlQuery As String = "SELECT " + sSqlString.ToString + " FROM INVLAB WHERE"
        ' CHECK/BUILD QUERY:
        sqlQuery = sqlQuery.ToString + " (INVDATE BETWEEN '" + SysFunc.RetDBFromDateFormatTime(dFromRepDate.Date) +
            "' AND '" + SysFunc.RetDBDateFormatTime(dToRepDate.Date) + "')"
        If szReadPath.ToString.Trim.Length > 0 Then
            sqlQuery = sqlQuery.ToString + " AND LABNO = " + SysFunc.PrepareStr(szReadPath.ToString)
        End If
        ' Sorting by LABNO is required because a group break is only detected between consecutive
        ' rows. If one code's rows were split, its separator and subtotal would print twice, and
        ' the second subtotal would include the first group's amounts, since dSvLab keeps adding
        ' to the same slot.
        sqlQuery += " ORDER BY LABNO, INVOICE"
        '
        ' LOAD DATA TABLE:
        '
        Cursor.Current = Cursors.WaitCursor
        Try
            ' *************************************************
            ' * LOAD INVLAB IN DATASET AS INVLAB
            ' *************************************************
            Dim DAdapter As New VistaDB.Provider.VistaDBDataAdapter() With {
                .SelectCommand = New VistaDB.Provider.VistaDBCommand(sqlQuery.ToString, SysVar.TConn)
            }
            ' The rows are read below through the table name INVLAB, so this name must match.
            DAdapter.Fill(DsRecords, "INVLAB")
            DAdapter.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Invoice Database Connection - SQL Error")
            If Not DsRecords.Tables.Contains("INVLAB") Then DsRecords.Tables.Add("INVLAB")
        End Try
        ' *************************************************
        ' * END OF LOADING DATA TABLES
        ' *************************************************
        '
        ' END OF INVOICE DATA:
        '
        '************************************
        '*
        '* REPORT SECTION
        '*
        '*
        '* Initialise tables
        '
        Cursor.Current = Cursors.Default
        RepTable = New C1.C1Preview.RenderTable(Pdoc)
        Dim TblRecords As New C1.C1Preview.RenderTable(Pdoc)
        '
        '* REPORT LAYOUT AND FONT STYLE
        '
        Pdoc.PageLayout.PageSettings.Landscape = False
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        '
        '* PAGE AND REPORT HEADER
        '
        Pdoc.Style.FontName = "Times New Roman"
        ' The header table is repeated on every page.
        Pdoc.PageLayout.PageHeader = RepTable
        ' Set column sizing so that they won't change with content
        RepTable.Cols(0).SizingMode = CType(2, C1.C1Preview.TableSizingModeEnum)
        RepTable.Cols(1).SizingMode = CType(2, C1.C1Preview.TableSizingModeEnum)
        RepTable.Cols(2).SizingMode = CType(2, C1.C1Preview.TableSizingModeEnum)
        ' Title header
        RepTable.Style.Spacing.Bottom = "2mm"
        RepTable.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        RepTable.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        RepTable.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        RepTable.Cells(0, 0).SpanCols = 3
        RepTable.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        RepTable.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        RepTable.Cells(0, 0).Style.FontSize = 12
        RepTable.Cells(0, 0).Style.FontBold = True
        RepTable.Cells(0, 0).Style.FontUnderline = True
        RepTable.Cells(1, 0).Text = "Date: " + Format(DateTime.Now.Date, "MMM dd, yyyy")
        RepTable.Cells(1, 0).Style.FontSize = 10
        RepTable.Cells(1, 0).Style.FontBold = True
        RepTable.Cells(1, 1).Text = "INVOICE DETAIL LIST BY LABOUR CODE"
        RepTable.Cells(1, 1).Style.FontSize = 10
        RepTable.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are tags that the print document fills in when the pages are
        ' generated.
        RepTable.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        RepTable.Cells(1, 2).Style.FontSize = 10
        RepTable.Cells(1, 2).Style.FontBold = True
        RepTable.Cells(2, 0).SpanCols = 3
        RepTable.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        RepTable.Cells(2, 0).Text = "From Invoice Date: " + Format(C1DFromDate.Value, "MMM dd, yyyy") + " TO: " + Format(C1DToDate.Value, "MMM dd, yyyy")
        RepTable.Cells(2, 0).Style.FontSize = 10
        RepTable.Cells(2, 0).Style.FontBold = True
        ' End of Page Header
        '
        ' DETAIL SECTION
        '
        ' ADD HEADER LINE INFORMATION:
        TblRecords.RowGroups(0, 1).PageHeader = True
        ' Row 0 repeats at the top of every page because row group (0, 1) is marked as a page
        ' header. Detail rows therefore start at row 1.
        TblRecords.Cells(0, 0).Text = "INV. DATE"
        TblRecords.Cells(0, 1).Text = "INVOICE"
        TblRecords.Cells(0, 2).Text = "TOTAL"
        TblRecords.Cells(0, 3).Text = cLabSpell.ToString.ToUpper + " DESCRIPTION"
        '
        ' SET COLUMNS IF NEED BE HERE!
        '
        TblRecords.Cols(0).Width = 1.0
        ' The four widths add up to 7.7. Keep the sum within the printable width left by the .3in
        ' side margins.
        TblRecords.Cols(1).Width = 0.9
        TblRecords.Cols(2).Width = 1.3
        TblRecords.Cols(3).Width = 4.5
        ' END OF SET COLUMNS
        '
        ' FORMAT HEADER LINE 1:
        '
        TblRecords.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9.0!, System.Drawing.FontStyle.Bold)
        TblRecords.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        TblRecords.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        TblRecords.Rows(0).Style.BackColor = Color.FromArgb(225, 225, 225)
        ' Right Align Amount Column
        TblRecords.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        ' PREPARE LABOUR CODE LINES:
        sInvHead = ""
        ' This flag keeps a subtotal from being printed before the first group.
        Dim bFirstTime As Boolean = True
        i = 1
        Dim iCodeIndex As Integer = 1
        For INDREC = 0 To DsRecords.Tables("INVLAB").Rows.Count() - 1
            szLabNo = ""
            ' A null LABNO is treated as an empty code and reported under NO LABOUR CODE.
            If (IsDBNull(DsRecords.Tables("INVLAB").Rows(INDREC).Item("LABNO"))) = False Then
                szLabNo = (DsRecords.Tables("INVLAB").Rows(INDREC).Item("LABNO")).ToString.Trim()
            End If
            ' CHECK FOR A CHANGE OF LABOUR CODE:
            If sInvHead.ToString.Trim <> szLabNo.ToString.Trim Then
                '
                ' Print Labour Code Total line, unless it is first time through:
                '
                If bFirstTime = False Then
                    ' FORMAT HEADER LINE 2:
                    TblRecords.Rows(i).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9.0!, System.Drawing.FontStyle.Bold)
                    ' create new line here for total:
                    TblRecords.Cells(i, 0).Text = "TOTAL:"
                    ' This subtotal belongs to the group that just ended. It must be written
                    ' before iCodeIndex is moved to the new code below.
                    TblRecords.Cells(i, 1).Text = Format(dSvLab(iCodeIndex, 1), "###,###,##0")
                    TblRecords.Cells(i, 2).Text = Format(dSvLab(iCodeIndex, 2), "$###,###,##0.00")
                    TblRecords.Cells(i, 3).Text = dTempLab(iCodeIndex, 1).ToString.Trim() + "   " + dTempLab(iCodeIndex, 2).ToString.Trim()
                    i = i + 1
                    TblRecords.Cells(i, 0).SpanCols = 4
                    ' This is a blank, shaded spacer row between code groups.
                    TblRecords.Cells(i, 0).Text = " "
                    TblRecords.Rows(i).Style.BackColor = Color.FromArgb(225, 225, 225)
                    i = i + 1
                End If
                '
                ' Labour Code has changed, set flag to print changes:
                '
                bFirstTime = False
                sInvHead = szLabNo.ToString.Trim()
                If sInvHead.ToString.Trim.Length = 0 Then
                    iCodeIndex = 1
                Else
                    ' RESET TO NO Labour code:
                    iCodeIndex = 1
                    ' There is no early exit, so if the same code occurs twice in the array, the
                    ' last match wins.
                    For m = 1 To iLabNoTot
                        If dTempLab(m, 1).ToString.Trim = sInvHead.ToString.Trim Then
                            iCodeIndex = m
                        End If
                    Next
                End If
                LblMsg.Text = "Processing " + cLabSpell.ToString + " Code: " + sInvHead.ToString.Trim
                LblMsg.Refresh()
                '
                ' print labour code separator:
                '
                TblRecords.Cells(i, 0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9.0!, System.Drawing.FontStyle.Bold)
                TblRecords.Rows(i).Style.BackColor = Color.FromArgb(225, 225, 225)
                TblRecords.Cells(i, 0).SpanCols = 4
                sLabtext = dTempLab(iCodeIndex, 1).ToString.Trim() + "   " + dTempLab(iCodeIndex, 2).ToString.Trim()
                TblRecords.Cells(i, 0).Text = sLabtext.ToString
                i = i + 1
            End If
            '
            ' SET Amounts:
            '
            Dim lInvNoTmp As Int64 = DsRecords.Tables("INVLAB").Rows(INDREC).Item("INVOICE")
            ' Print detail line:
            If (IsDBNull(DsRecords.Tables("INVLAB").Rows(INDREC).Item("INVDATE"))) = False Then
                TblRecords.Cells(i, 0).Text = Format(DsRecords.Tables("INVLAB").Rows(INDREC).Item("INVDATE"), "MMM dd, yyyy")
            End If
            TblRecords.Cells(i, 1).Text = lInvNoTmp
            TblRecords.Cells(i, 2).Text = Format(DsRecords.Tables("INVLAB").Rows(INDREC).Item("PRICE"), "$###,###,##0.00")
            TblRecords.Cells(i, 3).Text = DsRecords.Tables("INVLAB").Rows(INDREC).Item("DESCRIPT").ToString.Trim
            ' END OF DETAIL LINE:
            ' Increment counters and trigger flag:
            dSvLab(iCodeIndex, 1) += 1
            ' Column 1 counts the lines and column 2 adds their prices. For example, lines of
            ' 40.00, 25.50 and 10.00 give a count of 3 and a total of 75.50.
            dSvLab(iCodeIndex, 2) += DsRecords.Tables("INVLAB").Rows(INDREC).Item("PRICE")
            i = i + 1
            ' This stays False when the query returns no rows. In that case no group subtotal is
            ' printed, and the report has only the column header and a grand total of 0 and $0.00.
            bRowFound = True
        Next
        ' DONE WITH ALL RECORDS HERE:
        If bRowFound Then
            ' FORMAT HEADER LINE 2:
            TblRecords.Rows(i).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9.0!, System.Drawing.FontStyle.Bold)
            ' create new line here for total:
            TblRecords.Cells(i, 0).Text = "TOTAL:"
            ' The loop only writes a subtotal when the code changes, so the last group's subtotal
            ' is written here.
            TblRecords.Cells(i, 1).Text = Format(dSvLab(iCodeIndex, 1), "###,###,##0")
            TblRecords.Cells(i, 2).Text = Format(dSvLab(iCodeIndex, 2), "$###,###,##0.00")
            TblRecords.Cells(i, 3).Text = dTempLab(iCodeIndex, 1).ToString.Trim() + "   " + dTempLab(iCodeIndex, 2).ToString.Trim()
            i = i + 1
            TblRecords.Cells(i, 0).SpanCols = 4
            TblRecords.Cells(i, 0).Text = " "
            TblRecords.Rows(i).Style.BackColor = Color.FromArgb(225, 225, 225)
            i = i + 1
        End If
        '
        ' PRINT GRAND TOTALS:
        dTSvCpsAmt = 0
        dGSvCpsAmt = 0
        ' This is the summary block: one row for each code that has at least one line, in array
        ' order (NO LABOUR CODE first, then LABOUR index order), followed by the grand total. For
        ' example, code A with 3 lines totalling $75.50 and code B with 2 lines totalling $20.00
        ' give rows A and B, then TOTAL 5 and $95.50.
        For m = 1 To iLabNoTot
            If dSvLab(m, 1) > 0 Then
                ' GRAND TOTALS:
                TblRecords.Rows(i).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9.0!, System.Drawing.FontStyle.Bold)
                ' create new line here for total:
                TblRecords.Cells(i, 1).Text = Format(dSvLab(m, 1), "###,###,##0")
                TblRecords.Cells(i, 2).Text = Format(dSvLab(m, 2), "$###,###,##0.00")
                TblRecords.Cells(i, 3).Text = dTempLab(m, 1).ToString.Trim() + "   " + dTempLab(m, 2).ToString.Trim()
                dTSvCpsAmt += dSvLab(m, 1)
                dGSvCpsAmt += dSvLab(m, 2)
                i = i + 1
            End If
        Next
        ' PRINT GRAND TOTALS:
        '
        TblRecords.Rows(i).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9.0!, System.Drawing.FontStyle.Bold)
        ' Column 3 is left empty on the grand total row, unlike the per-code rows above it.
        TblRecords.Cells(i, 0).Text = "TOTAL:"
        TblRecords.Cells(i, 1).Text = Format(dTSvCpsAmt, "###,###,##0")
        TblRecords.Cells(i, 2).Text = Format(dGSvCpsAmt, "$###,###,##0.00")
        ' Add some style
        TblRecords.CellStyle.FontSize = 9
        TblRecords.CellStyle.Padding.All = "1mm"
        ' Add borders
        TblRecords.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        ' Add gridlines
        TblRecords.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Color.Black)
        TblRecords.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Color.Black)
        TblRecords.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Color.Black)
        ' Add table to document
        Pdoc.Body.Children.Add(TblRecords)
        ' END REPORT HERE:
        '
        DsRecords.Dispose()
        '*******************************
        '* CLEANUP HERE:
        '* CLEANUP PROCEDURES GO HERE:
        LblMsg.Visible = False
        GC.Collect()
    End Sub
    '
    ' END OF PROCEDURE
    '***************************************************************************

End Class
