' Builds and shows a report of core adjustment rows not yet marked complete, for a chosen
' received/adjustment date range, optionally narrowed to one vendor and one part code. The user
' fills the dates and codes. Each code can be picked through a lookup dialog that hands its choice
' back through SysVar.iStrData, and is checked against the PARTS or VENDOR table when the field
' loses focus. Preview and Print each validate the dates, call PrintOutStandingCore to fill the
' shared Pdoc document, generate it, show it in PreviewNew and then clear Pdoc for the next run.
' Option Compare Text makes every string "=" here case-insensitive, including the vendor and part
' group-break tests in the report loop.
Option Compare Text
Imports C1.C1Preview
Imports C1.Win.C1Input
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Color
Imports C1.Win.C1Report
Imports C1.Win.C1TrueDBGrid
Imports VistaDB
Imports VistaDB.DDA
Imports System.IO
Imports System.ComponentModel

Public Class PrCoreOut

#Region " Private Sub LookUp ID File "
    ''' <summary>
    ''' Opens the vendor lookup dialog, seeded with the current text, and copies the code left in
    ''' SysVar.iStrData into TxtVendor only when the dialog returns OK.
    ''' </summary>
    Private Sub LookVendor()
        ' Lookup Vendor Files (By Code or Name)
        SysVar.iStrData = " "
        Dim VendorChild As New LookVend(TxtVendor.Text.ToString())
        If VendorChild.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtVendor.Text = SysVar.iStrData.ToString()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' explicitly.
        VendorChild.Dispose()
    End Sub
    ''' <summary>
    ''' Same pattern as LookVendor, for the parts lookup dialog, writing the chosen code into
    ''' TxtPartNo.
    ''' </summary>
    Private Sub LookPartNo()
        ' Lookup Parts Files (By Code or Name)
        SysVar.iStrData = " "
        Dim PartNoChild As New LookParts(TxtPartNo.Text.ToString())
        If PartNoChild.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtPartNo.Text = SysVar.iStrData.ToString()
        End If
        PartNoChild.Dispose()
    End Sub

#End Region

#Region "Private Sub Form Load/Exit Procedures"
    ''' <summary>
    ''' Pdoc is reused by every preview and print while the form is open, so it is disposed only
    ''' here, as the form closes.
    ''' </summary>
    Private Sub PrCoreOut_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so the user moves from field to field. SuppressKeyPress stops the Enter
    ''' from also reaching the focused control. A form-level KeyDown sees keys typed in child
    ''' controls only when the form's KeyPreview is enabled.
    ''' </summary>
    Private Sub PrCoreOut_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the initial state: both code fields empty and forced to upper case, and a default range
    ''' from thirty days before today through today.
    ''' </summary>
    Private Sub PrCoreOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Outstanding Parts Core Inventory List")
        ToolTip.SetToolTip(BtnPrint, "Print Outstanding Parts Core Inventory List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Print Outstanding Parts Core Inventory Lis")
        ToolTip.SetToolTip(C1DFromDate, "Print From Received / Adjustment Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Received / Adjustment Date")
        ToolTip.SetToolTip(TxtPartNo, "Enter Part Code or leave blank for all - Press F5 or Double Click to Search / Browse Parts Inventory File")
        ToolTip.SetToolTip(TxtVendor, "Enter Vendor Code or leave blank for all - Press F5 or Double Click to Search / Browse Vendor List")
        TxtVendor.Clear()
        TxtVendor.CharacterCasing = CharacterCasing.Upper
        TxtPartNo.Clear()
        TxtPartNo.CharacterCasing = CharacterCasing.Upper
        ' Now.Date is midnight, so both defaults are whole days, matching the .Date comparisons
        ' used later.
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it was opened with ShowDialog. No other cleanup
    ''' happens here; Pdoc is released in FormClosing.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
#End Region

#Region "Private Sub Button Procedures"
    ''' <summary>
    ''' Checks the To date, then the From date, then the range. Equal From and To dates pass and
    ''' give a single-day report.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Received / Adjustment Date!", MsgBoxStyle.OkOnly, "TO Received / Adjustment Validation")
            Exit Sub
        End If
        If C1DFromDate.ValueIsDbNull Then
            MsgBox("Error in From Received / Adjustment Date!", MsgBoxStyle.OkOnly, "From Received / Adjustment Date Validation")
            Exit Sub
        End If
        Dim hdate, kdate As Date
        hdate = CDate(C1DFromDate.Value)
        kdate = CDate(C1DToDate.Value)
        ' Only the date parts are compared, so a time of day held in either control cannot reject
        ' a same-day range.
        If hdate.Date > kdate.Date Then
            MsgBox("Error in Received / Adjustment Date Range!", MsgBoxStyle.OkOnly, "Received / Adjustment Date Range Validation")
            Exit Sub
        End If

        ' The buttons stay disabled while the report is built and previewed, so a second click
        ' cannot start another run on the same Pdoc.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        ' PrintOutStandingCore must run before Generate, because it attaches the page header and
        ' the body table that Generate lays out.
        PrintOutStandingCore()
        Pdoc.Generate()
        Dim PrintPreview As New PreviewNew(Pdoc, "Outstanding Parts Core Inventory List", False)
        PrintPreview.ShowDialog(Me)
        PrintPreview.Dispose()
        ' Each run adds a fresh detail table to Pdoc.Body. Without this Clear, the next run's
        ' document would also contain the previous run's table.
        Pdoc.Clear()
        GC.Collect()
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Uses the same validation and build steps as BtnPreview_Click. It differs only in passing
    ''' True to PreviewNew and showing that form with Show instead of ShowDialog.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Received / Adjustment Date!", MsgBoxStyle.OkOnly, "TO Received / Adjustment Date Validation")
            Exit Sub
        End If
        If C1DFromDate.ValueIsDbNull Then
            MsgBox("Error in From Received / Adjustment Date!", MsgBoxStyle.OkOnly, "From Received / Adjustment Date Validation")
            Exit Sub
        End If

        Dim hdate, kdate As Date
        hdate = CDate(C1DFromDate.Value)
        kdate = CDate(C1DToDate.Value)
        If hdate.Date > kdate.Date Then
            MsgBox("Error in Received / Adjustment Date Range!", MsgBoxStyle.OkOnly, "Received / Adjustment Date Range Validation")
            Exit Sub
        End If

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        PrintOutStandingCore()
        Pdoc.Generate()
        Dim PrintPreview As New PreviewNew(Pdoc, "Outstanding Parts Core Inventory List", True)
        PrintPreview.Show(Me)
        PrintPreview.Dispose()
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()
        Cursor.Current = System.Windows.Forms.Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
    End Sub
#End Region

#Region " Private Sub Validate Procedures"
    Private Sub TxtPartNo_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPartNo.DoubleClick
        LookPartNo()
    End Sub

    Private Sub TxtPartNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPartNo.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookPartNo()
        End If
    End Sub

    ''' <summary>
    ''' An empty part code is accepted and means all parts. Otherwise the code is looked up in PARTS
    ''' by PARTNO and its DESCRIPT is shown in LblPartNo. When no description comes back, the user
    ''' is warned and the field is cleared. e.Cancel is never set, so focus still moves on, leaving
    ''' the field blank.
    ''' </summary>
    Private Sub TxtPartNo_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TxtPartNo.Validating
        Dim lStrPartNo, lStrPartNoDesc, lStrPart As String
        lStrPartNo = TxtPartNo.Text.ToString().Trim().ToUpper
        LblPartNo.ResetText()
        If lStrPartNo.ToString().Trim.Length > 0 Then
            ' The code is passed through SysFunc.FillInSpace at width 20 before the lookup, the
            ' same treatment PrintOutStandingCore gives it before filtering.
            lStrPartNo = SysFunc.FillInSpace(lStrPartNo.ToString(), 20)
            lStrPart = "PARTNO"
            lStrPartNoDesc = DBFOpen.ValidateIDReturnNameOrDecription("PARTS", lStrPart, lStrPartNo.ToString(), "DESCRIPT", "").ToString.Trim
            If lStrPartNoDesc.ToString.Trim.Length > 0 Then
                LblPartNo.Text = lStrPartNoDesc.ToString().Trim
                Exit Sub
            Else
                MsgBox("Part Code NOT on file. Please Enter a Part Code in Inventory!", MsgBoxStyle.Critical, "Part Code Validation")
                TxtPartNo.Clear()
            End If
        End If
    End Sub

    Private Sub TxtVendor_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtVendor.DoubleClick
        LookVendor()
    End Sub
    Private Sub TxtVendor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtVendor.KeyDown
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookVendor()
        End If
    End Sub
    ''' <summary>
    ''' Same flow as TxtPartNo_Validating, but checked against the VENDOR table's VENDOR key, with
    ''' the NAME column shown in LblVendor.
    ''' </summary>
    Private Sub TxtVendor_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
        Dim lStrVendorNo, lStrVendorNmae, lStrVendor As String
        lStrVendorNo = TxtVendor.Text.ToString().Trim().ToUpper
        LblVendor.ResetText()
        If lStrVendorNo.ToString().Trim.Length > 0 Then
            lStrVendorNo = SysFunc.FillInSpace(lStrVendorNo.ToString(), 20)
            lStrVendor = "VENDOR"
            lStrVendorNmae = DBFOpen.ValidateIDReturnNameOrDecription("VENDOR", lStrVendor, lStrVendorNo.ToString(), "NAME", "").ToString.Trim
            If lStrVendorNmae.ToString.Trim.Length > 0 Then
                LblVendor.Text = lStrVendorNmae.ToString().Trim
                Exit Sub
            Else
                MsgBox("Vendor (Supplier) Code NOT on file!", MsgBoxStyle.Critical, "Vendor Code Validation")
                TxtVendor.Clear()
            End If
        End If
    End Sub

#End Region

#Region "Print Outstanding Core Adjustments by Vendor for Selected Date Range"
    ''' <summary>
    ''' Fills Pdoc with two tables. lRTab becomes the page header on every page; lRTabDet holds the
    ''' column titles and data and is added to the body. Detail rows are read from COREADJ with a
    ''' control break. Each vendor's rows are grouped into part runs, each part run ends with a part
    ''' subtotal row, each vendor ends with a vendor total row, and one grand total row closes the
    ''' table.
    ''' </summary>
    Private Sub PrintOutStandingCore()
        Dim lIntRow As Integer
        Dim lStrVendor, lStrFile, lStrKey, lStrPartNo, lStrExpression, lStrSelect, lStrKeyPart, lStrDescript As String
        Dim lDblTransAmt(2), wAmount, lDblTransQty(2), lDblTotalQty(2) As Double
        Dim lLngCtr As Long

        lStrPartNo = TxtPartNo.Text.ToString().Trim()
        ' A code of 20 or more characters is used as typed, without FillInSpace; a blank code
        ' stays blank and adds no condition to the filter.
        If lStrPartNo.ToString.Length > 0 AndAlso lStrPartNo.ToString.Length < 20 Then
            lStrPartNo = SysFunc.FillInSpace(lStrPartNo.ToString(), 20)
        End If

        lStrVendor = TxtVendor.Text.ToString().Trim()
        If lStrVendor.ToString.Length > 0 AndAlso lStrVendor.ToString.Length < 20 Then
            lStrVendor = SysFunc.FillInSpace(lStrVendor.ToString(), 20)
        End If

        Dim lRTab As New C1.C1Preview.RenderTable(Pdoc)
        Dim lRTabDet As New C1.C1Preview.RenderTable(Pdoc)

        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        Pdoc.PageLayout.PageHeader = lRTab
        ' Star sizing splits the page width evenly across the three header columns: left-aligned
        ' date, centred title, right-aligned page number.
        lRTab.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        lRTab.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Star
        lRTab.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Star

        lRTab.Style.Spacing.Bottom = "2mm"
        lRTab.Cols(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Left
        lRTab.Cols(1).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        lRTab.Cols(2).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right

        lRTab.Cells(0, 0).SpanCols = 3
        lRTab.Cells(0, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        lRTab.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim
        lRTab.Cells(0, 0).Style.FontSize = 12
        lRTab.Cells(0, 0).Style.FontBold = True
        lRTab.Cells(0, 0).Style.FontUnderline = True

        lRTab.Cells(1, 0).Text = "Date: " & Format(Now().Date, "MMM dd, yyyy")
        lRTab.Cells(1, 0).Style.FontSize = 10
        lRTab.Cells(1, 0).Style.FontBold = True
        lRTab.Cells(1, 1).Text = "Outstanding Parts Core List"
        lRTab.Cells(1, 1).Style.FontSize = 10
        lRTab.Cells(1, 1).Style.FontBold = True
        ' [PageNo] and [PageCount] are C1Preview tags that are replaced with the real numbers when
        ' the document is generated.
        lRTab.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        lRTab.Cells(1, 2).Style.FontSize = 10
        lRTab.Cells(1, 2).Style.FontBold = True

        lRTab.Cells(2, 0).SpanCols = 3
        lRTab.Cells(2, 0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        lRTab.Cells(2, 0).Text = "From Rec/Adj. Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        lRTab.Cells(2, 0).Style.FontSize = 10
        lRTab.Cells(2, 0).Style.FontBold = True

        ' Marks row 0 as a table header, so the column titles repeat at the top of every page the
        ' table spans.
        lRTabDet.RowGroups(0, 1).PageHeader = True
        lRTabDet.Cells(0, 0).Text = "VENDOR"
        lRTabDet.Cells(0, 1).Text = "DATE"
        lRTabDet.Cells(0, 2).Text = "PART CODE"
        lRTabDet.Cells(0, 3).Text = "QUANTITY"
        lRTabDet.Cells(0, 4).Text = "COST"
        lRTabDet.Cells(0, 5).Text = "TOTAL COST"

        ' The six widths add up to 7.4 in the document's units.
        lRTabDet.Cols(0).Width = 1.9
        lRTabDet.Cols(1).Width = 0.9
        lRTabDet.Cols(2).Width = 1.6
        lRTabDet.Cols(3).Width = 0.9
        lRTabDet.Cols(4).Width = 1
        lRTabDet.Cols(5).Width = 1.1

        lRTabDet.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        lRTabDet.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        lRTabDet.Rows(0).Style.BackColor = System.Drawing.Color.FromArgb(&HE1, &HE1, &HE1)
        lRTabDet.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

        ' Row 0 holds the column titles, so data starts at row 1. The counter advances after every
        ' detail, part subtotal, vendor total and grand total row.
        lIntRow = 1
#Region " Print Parts Outstanding Core Inventory "
        lStrFile = "COREADJ"
        Dim CoreTable As IVistaDBTable
        Dim lDteFrom, lDteThru As Date
        lStrSelect = ""
        CoreTable = DBFOpen.OpenOneFile(lStrFile)
        ' The arrays are declared with bounds 0 to 2, but only slots 1 and 2 are used: slot 1
        ' holds quantity and slot 2 holds cost amount.
        For lLngCtr = 1 To 2
            lDblTransAmt(lLngCtr) = 0
        Next
        LblMsg.Visible = True
        LblMsg.Text = "Processing Parts Core Inventory Transaction List..."
        LblMsg.Refresh()
        lDteThru = CDate(C1DToDate.Value)
        lDteFrom = CDate(C1DFromDate.Value)
        ' Rows are read in COREADJ_VENDOR index order. The break loops below assume that all rows
        ' for one vendor, and all rows for one part within that vendor, arrive together. If a part
        ' reappears after a different part, it starts a second subtotal group for the same vendor.
        CoreTable.ActiveIndex = "COREADJ_VENDOR"
        ' Example: vendor given and part blank gives "VENDOR = <prepared vendor> AND (ADJDATE ...)
        ' AND COMPLETE = False". With both blank, only the date and COMPLETE conditions remain.
        If lStrVendor.ToString.Trim.Length > 0 Then
            lStrSelect = "VENDOR = " & SysFunc.PrepareStr(lStrVendor.ToString)
        End If
        If lStrPartNo.ToString.Trim.Length > 0 Then
            If lStrSelect.ToString.Trim.Length > 0 Then
                lStrSelect = lStrSelect.ToString & " AND PARTNO = " & SysFunc.PrepareStr(lStrPartNo.ToString)
            Else
                lStrSelect = "PARTNO = " & SysFunc.PrepareStr(lStrPartNo.ToString)
            End If
        End If
        If lStrSelect.ToString.Trim.Length > 0 Then
            ' The lower bound is formatted with RetDBFromDateFormatTime and the upper bound with
            ' RetDBDateFormatTime, and both limits are inclusive. Rows whose COMPLETE flag is true
            ' are always excluded.
            lStrSelect = lStrSelect.ToString & " AND " &
                "(ADJDATE >= '" & SysFunc.RetDBFromDateFormatTime(lDteFrom.Date) & "' AND ADJDATE <= '" & SysFunc.RetDBDateFormatTime(lDteThru.Date) & "') AND COMPLETE = False"
        Else
            lStrSelect = "(ADJDATE >= '" & SysFunc.RetDBFromDateFormatTime(lDteFrom.Date) & "' AND ADJDATE <= '" & SysFunc.RetDBDateFormatTime(lDteThru.Date) & "') AND COMPLETE = False"
        End If
        CoreTable.SetFilter(lStrSelect.ToString(), True)
        CoreTable.First()
        ' Three nested loops handle the grouping. The outer loop fixes a vendor key, the middle
        ' loop fixes a part key, and the inner loop prints rows until the table ends or either key
        ' changes. The key tests trim both sides.
        Do While Not CoreTable.EndOfTable
            lStrKey = DBFOpen.GetStrData(CoreTable, "VENDOR").ToString
            For lLngCtr = 1 To 2
                lDblTotalQty(lLngCtr) = 0
            Next
            Do While Not CoreTable.EndOfTable And DBFOpen.GetStrData(CoreTable, "VENDOR").ToString.Trim = lStrKey.ToString.Trim
                For lLngCtr = 1 To 2
                    lDblTransQty(lLngCtr) = 0
                Next
                lStrKeyPart = DBFOpen.GetStrData(CoreTable, "PARTNO").ToString
                Do While Not CoreTable.EndOfTable And DBFOpen.GetStrData(CoreTable, "VENDOR").ToString.Trim = lStrKey.ToString.Trim And DBFOpen.GetStrData(CoreTable, "PARTNO").ToString.Trim = lStrKeyPart.ToString.Trim
                    lRTabDet.Cells(lIntRow, 0).Text = DBFOpen.GetStrData(CoreTable, "VENDOR").ToString.Trim
                    ' A null adjustment date prints as a blank cell instead of a formatted date.
                    If CoreTable.Get("AdjDate").IsNull Then
                        lRTabDet.Cells(lIntRow, 1).Text = " "
                    Else
                        lRTabDet.Cells(lIntRow, 1).Text = Format(CoreTable.Get("AdjDate").Value, "MMM dd, yyyy")
                    End If
                    lRTabDet.Cells(lIntRow, 2).Text = DBFOpen.GetStrData(CoreTable, "PARTNO").ToString.Trim
                    lRTabDet.Cells(lIntRow, 3).Text = Format(DBFOpen.GetInt64Data(CoreTable, "QtyIN"), "###,###,##0")
                    lRTabDet.Cells(lIntRow, 4).Text = Format(DBFOpen.GetDoubleData(CoreTable, "Cost"), "$###,###,##0.00")
                    ' Line cost is quantity times unit cost; for example, 3 units at 12.50 gives
                    ' 37.50. That amount goes into the part's running cost, and the quantity goes
                    ' into its running quantity.
                    wAmount = DBFOpen.GetInt64Data(CoreTable, "QtyIn") * DBFOpen.GetDoubleData(CoreTable, "Cost")
                    lDblTransQty(1) += DBFOpen.GetInt64Data(CoreTable, "QtyIn")
                    lDblTransQty(2) += wAmount
                    lRTabDet.Cells(lIntRow, 5).Text = Format(wAmount, "$###,###,##0.00")
                    lRTabDet.Cells(lIntRow, 3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                    lRTabDet.Cells(lIntRow, 4).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                    lRTabDet.Cells(lIntRow, 5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                    lRTabDet.Rows(lIntRow).Style.Font = New System.Drawing.Font("Times New Roman", 9, FontStyle.Regular)
                    ' The part running totals are rounded to two decimals after every row, so the
                    ' sums carried upward are already rounded.
                    For lLngCtr = 1 To 2
                        lDblTransQty(lLngCtr) = Math.Round(lDblTransQty(lLngCtr), 2)
                    Next
                    lIntRow += 1
                    CoreTable.Next()
                Loop
                ' The part subtotal row spans the vendor, date and part columns. It shows quantity
                ' and total cost, and leaves the unit cost column empty.
                lRTabDet.Cells(lIntRow, 0).SpanCols = 3
                lRTabDet.Cells(lIntRow, 0).Text = lStrKey.ToString.Trim & "    " & lStrKeyPart.ToString.Trim & "   TOTALS"
                lRTabDet.Cells(lIntRow, 3).Text = Format(lDblTransQty(1), "###,###,##0")
                lRTabDet.Cells(lIntRow, 5).Text = Format(lDblTransQty(2), "$###,###,##0.00")
                lRTabDet.Cells(lIntRow, 3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                lRTabDet.Cells(lIntRow, 5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
                lRTabDet.Rows(lIntRow).Style.Font = New System.Drawing.Font("Times New Roman", 9, FontStyle.Bold)
                ' The part subtotals are rolled into the vendor totals here. After the vendor
                ' loop, the vendor totals are rolled into the grand totals, each rounded to two
                ' decimals.
                lDblTotalQty(1) += lDblTransQty(1)
                lDblTotalQty(2) += lDblTransQty(2)
                For lLngCtr = 1 To 2
                    lDblTotalQty(lLngCtr) = Math.Round(lDblTotalQty(lLngCtr), 2)
                Next
                lIntRow += 1
            Loop
            lRTabDet.Cells(lIntRow, 0).SpanCols = 3
            lRTabDet.Cells(lIntRow, 0).Text = lStrKey.ToString.Trim & "     TOTALS"
            lRTabDet.Cells(lIntRow, 3).Text = Format(lDblTotalQty(1), "###,###,##0")
            lRTabDet.Cells(lIntRow, 5).Text = Format(lDblTotalQty(2), "$###,###,##0.00")
            lRTabDet.Cells(lIntRow, 3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
            lRTabDet.Cells(lIntRow, 5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
            lRTabDet.Rows(lIntRow).Style.Font = New System.Drawing.Font("Times New Roman", 9, FontStyle.Bold)
            lDblTransAmt(1) += lDblTotalQty(1)
            lDblTransAmt(2) += lDblTotalQty(2)
            For lLngCtr = 1 To 2
                lDblTransAmt(lLngCtr) = Math.Round(lDblTransAmt(lLngCtr), 2)
            Next
            lIntRow += 1
        Loop
        ' The grand total row is always written. When no rows match the filter, the table holds
        ' only the titles and a TOTAL row showing 0 and $0.00.
        lRTabDet.Cells(lIntRow, 0).SpanCols = 3
        lRTabDet.Cells(lIntRow, 0).Text = "TOTAL"
        lRTabDet.Cells(lIntRow, 3).Text = Format(lDblTransAmt(1), "###,###,##0")
        lRTabDet.Cells(lIntRow, 5).Text = Format(lDblTransAmt(2), "$###,###,##0.00")
        lRTabDet.Cells(lIntRow, 3).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        lRTabDet.Cells(lIntRow, 5).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Right
        lRTabDet.Rows(lIntRow).Style.Font = New System.Drawing.Font("Times New Roman", 9, FontStyle.Bold)
        ' The filter is cleared before the table is closed and disposed below.
        CoreTable.ResetFilter()

        ' These styles apply to the table as a whole, so setting them after the rows are filled
        ' still affects every cell; row-level fonts set earlier take precedence over the 9-point
        ' cell size.
        lRTabDet.CellStyle.FontSize = 9
        lRTabDet.CellStyle.Padding.All = "1mm"

        lRTabDet.Style.Borders.All = New C1.C1Preview.LineDef("1pt", Black)
        lRTabDet.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", Black)
        lRTabDet.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", Black)
        lRTabDet.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", Black)
        CoreTable.Close()
        CoreTable.Dispose()
#End Region
        ' Only the detail table goes into the body; the header table is already attached through
        ' PageLayout.PageHeader.
        Pdoc.Body.Children.Add(lRTabDet)
        LblMsg.Visible = False
        GC.Collect()
    End Sub
#End Region

End Class
