' Builds and shows a report of core-part inventory transactions (receipts, adjustments and
' returns) over a date range, for one part or for all of them. The date pickers and part box feed
' the Preview and Print handlers. Each handler checks the dates, calls PrintPartTrans to fill the
' shared Pdoc document, generates it, hands it to a PreviewNew window and then clears it for the
' next run. The part box can be filled from the LookParts dialog, whose choice comes back through
' the shared SysVar.iStrData. Typing a code in the box is checked against the PARTS table.
Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports C1.C1Preview
Imports C1.C1Report
Imports VistaDB.DDA
Imports C1.Win.C1Input


Public Class PrCoreTrans

    ''' <summary>
    ''' Opens the LookParts dialog, seeded with the current text, and copies its pick from the
    ''' shared SysVar.iStrData. The shared value is set to a single space first, so a value left by
    ''' an earlier lookup cannot leak in. If the dialog returns OK without setting it, the box gets
    ''' that space.
    ''' </summary>
    Private Sub LookPartNo()
        SysVar.iStrData = " "
        Dim LookFrm As New LookParts(TxtPartNo.Text.ToString)
        If (LookFrm.ShowDialog() = DialogResult.OK) Then
            TxtPartNo.Text = SysVar.iStrData.ToString
        End If
        LookFrm.Dispose()
    End Sub

    ''' <summary>
    ''' Pdoc is the form's report document and is reused by every Preview and Print run. It is
    ''' disposed only here, when the form goes away.
    ''' </summary>
    Private Sub PrCoreTrans_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Enter is turned into a Tab keystroke so the user can move through the fields with Enter. The
    ''' original key press is suppressed so it has no other effect.
    ''' </summary>
    Private Sub PrCoreTrans_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the defaults for each opening. The range runs from 30 days before today through today,
    ''' with the time parts dropped. Upper casing keeps typed part codes in the same case as the
    ''' uppercased key that TxtPartNo_Validating checks.
    ''' </summary>
    Private Sub PrCoreTrans_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Parts Core Inventory Transactions List")
        ToolTip.SetToolTip(BtnPrint, "Print Parts Core Inventory Transactions List directly to Printer")
        ToolTip.SetToolTip(BtnPreview, "Preview Parts Core Inventory Transactions List")
        ToolTip.SetToolTip(C1DFromDate, "Print From Returned / Received / Adjustment Date")
        ToolTip.SetToolTip(C1DToDate, "Print To Returned / Received / Adjustment Date")
        ToolTip.SetToolTip(TxtPartNo, "Enter Part Code or leave blank for all - Press F5 or Double Click to Search / Browse Parts Inventory File")

        TxtPartNo.Clear()
        TxtPartNo.CharacterCasing = CharacterCasing.Upper
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it has been shown modally. It reports OK whether
    ''' or not anything was printed.
    ''' </summary>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Checks the To date first, then the From date, then their order. Only the date parts are
    ''' compared, so equal days with different times still pass, and a From date later than the To
    ''' date stops the run. The three buttons are disabled while the report is built and viewed, so
    ''' a second run cannot start on the same Pdoc.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        Dim TmpFromDate As DateTime
        Dim TmpToDate As DateTime

        If (C1DToDate.ValueIsDbNull) Then
            MsgBox("Error in To Returned / Received / Adjustment Date!", MsgBoxStyle.OkOnly, "TO Returned / Received / Adjustment Validation")
            Exit Sub
        End If
        If (C1DFromDate.ValueIsDbNull) Then
            MsgBox("Error in From Returned / Received / Adjustment Date!", MsgBoxStyle.OkOnly, "From Returned / Received / Adjustment Date Validation")
            Exit Sub
        End If
        TmpFromDate = C1DFromDate.Value
        TmpToDate = C1DToDate.Value
        If (DateTime.Compare(TmpFromDate.Date, TmpToDate.Date) > 0) Then
            MsgBox("Error in Returned / Received / Adjustment Date Range!", MsgBoxStyle.OkOnly, "Returned / Received / Adjustment Date Range Validation")
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False

        PrintPartTrans()
        ' Generate must come after PrintPartTrans, because that call sets the page header and adds
        ' the body table the layout is built from.
        Pdoc.Generate()
        Dim Pv As PreviewNew = New PreviewNew(Pdoc, "Parts Core Inventory Transactions Report", False)
        Pv.ShowDialog(Me)
        Pv.Dispose()
        ' PrintPartTrans adds a new detail table to the body on every call. Clearing here keeps
        ' the next run from showing the previous report's rows as well.
        Pdoc.Clear()
        GC.Collect()
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Uses the same three date checks as preview. It passes True rather than False to PreviewNew
    ''' and opens it with Show instead of ShowDialog; the tooltip describes this path as printing
    ''' directly.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Dim TmpFromDate As DateTime
        Dim TmpToDate As DateTime

        If (C1DToDate.ValueIsDbNull) Then
            MsgBox("Error in To Returned / Received / Adjustment Date!", MsgBoxStyle.OkOnly, "TO Returned / Received / Adjustment Date Validation")
            Exit Sub
        End If
        If (C1DFromDate.ValueIsDbNull) Then
            MsgBox("Error in From Returned / Received / Adjustment Date!", MsgBoxStyle.OkOnly, "From Returned / Received / Adjustment Date Validation")
            Exit Sub
        End If
        TmpFromDate = C1DFromDate.Value
        TmpToDate = C1DToDate.Value
        If (DateTime.Compare(TmpFromDate.Date, TmpToDate.Date) > 0) Then
            MsgBox("Error in Returned / Received / Adjustment Date Range!", MsgBoxStyle.OkOnly, "Returned / Received / Adjustment Date Range Validation")
            Exit Sub
        End If

        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        PrintPartTrans()
        Pdoc.Generate()
        Dim Pv As PreviewNew = New PreviewNew(Pdoc, "Parts Core Inventory Transactions Report", True)
        Pv.Show(Me)
        Pv.Dispose()
        ' Clears the document after printing for the same reason as in preview: each run adds
        ' another body table.
        Pdoc.Clear()
        GC.Collect()
        Me.Focus()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
    End Sub

    Private Sub TxtPartNo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPartNo.DoubleClick
        LookPartNo()
    End Sub

    Private Sub TxtPartNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPartNo.KeyDown
        ' F5 opens the same lookup as a double-click. Marking the key handled keeps it from
        ' reaching the text box.
        If e.KeyCode = Keys.F5 Then
            e.Handled = True
            LookPartNo()
        End If
    End Sub

    ''' <summary>
    ''' An empty box clears the description label and passes with no lookup. Otherwise the code is
    ''' put through SysFunc.FillInSpace with width 20, as PrintPartTrans does, and looked up by
    ''' PARTNO in PARTS to fetch DESCRIPT. If no description comes back, the box is cleared and a
    ''' message is shown. The event is not cancelled, so focus still moves on, and the report then
    ''' runs for all parts.
    ''' </summary>
    Private Sub TxtPartNo_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtPartNo.Validating
        Dim PartNo As String
        Dim PartDesc As String

        PartNo = TxtPartNo.Text.ToString.Trim().ToUpper
        LblPartNo.ResetText()
        If (PartNo.ToString.Trim().Length > 0) Then
            PartNo = SysFunc.FillInSpace(PartNo.ToString, 20)
            PartDesc = DBFOpen.ValidateIDReturnNameOrDecription("PARTS", "PARTNO", PartNo.ToString, "DESCRIPT", "").ToString.Trim
            If (PartDesc.ToString.Trim().Length > 0) Then
                LblPartNo.Text = PartDesc.ToString.Trim
            Else
                MsgBox("Part Code NOT on file. Please Enter a Part Code in Inventory!", MsgBoxStyle.Critical, "Part Code Validation")
                TxtPartNo.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills Pdoc in two parts: a three-column page header and a seven-column detail table. Row G
    ''' of the detail table is the next free row. For each core part, in index order, it lists
    ''' receipt, adjustment and return rows in that order, then a subtotal. PtQty and GtQty use only
    ''' indexes 1 and 2, for quantity and extended cost.
    ''' </summary>
    Private Sub PrintPartTrans()
        Dim G As Integer
        Dim PartNo As String = ""
        Dim PartDesc As String = ""
        Dim TotCost As Double = 0
        Dim GtQty() As Double = New Double(2) {}
        Dim TotQty() As Double = New Double(2) {}

        Dim TmpPartNo As String = ""
        TmpPartNo = TxtPartNo.Text.ToString.Trim()
        ' Only codes of 1 to 19 characters go through FillInSpace. A code of 20 or more characters
        ' is left as typed.
        If (TmpPartNo.ToString.Length > 0) And (TmpPartNo.ToString.Length < 20) Then
            TmpPartNo = SysFunc.FillInSpace(TmpPartNo.ToString, 20)
        End If

        Dim Rpt As New C1.C1Preview.RenderTable(Pdoc)
        Dim TblDetail As New C1.C1Preview.RenderTable(Pdoc)
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        ' Assigning Rpt as the page header makes its three rows print at the top of every page.
        Pdoc.PageLayout.PageHeader = Rpt

        Rpt.Cols(0).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        Rpt.Cols(1).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        Rpt.Cols(2).SizingMode = C1.C1Preview.TableSizingModeEnum.Auto
        Rpt.Style.Spacing.Bottom = "2mm"
        Rpt.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        Rpt.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        Rpt.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        Rpt.Cells(0, 0).SpanCols = 3
        Rpt.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        Rpt.Cells(0, 0).Text = SysVar.iClientName.ToString.Trim()
        Rpt.Cells(0, 0).Style.FontSize = 12.0F
        Rpt.Cells(0, 0).Style.FontBold = True
        Rpt.Cells(0, 0).Style.FontUnderline = True

        Rpt.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        Rpt.Cells(1, 0).Style.FontSize = 10.0F
        Rpt.Cells(1, 0).Style.FontBold = True
        Rpt.Cells(1, 1).Text = "Parts Core Transaction List"
        Rpt.Cells(1, 1).Style.FontSize = 10.0F
        Rpt.Cells(1, 1).Style.FontBold = True
        ' The bracketed PageNo and PageCount tags are filled in by the preview engine when the
        ' pages are laid out. That is why Generate has to run after this method.
        Rpt.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        Rpt.Cells(1, 2).Style.FontSize = 10.0F
        Rpt.Cells(1, 2).Style.FontBold = True

        Rpt.Cells(2, 0).SpanCols = 3
        Rpt.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        Rpt.Cells(2, 0).Text = "From Date: " & Format(C1DFromDate.Value(), "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value(), "MMM dd, yyyy")
        Rpt.Cells(2, 0).Style.FontSize = 10.0F
        Rpt.Cells(2, 0).Style.FontBold = True

        ' Marks row 0 as a repeating header, so the column titles appear again at the top of each
        ' page the detail table spills onto.
        TblDetail.RowGroups(0, 1).PageHeader = True
        TblDetail.Cells(0, 0).Text = "VENDOR"
        TblDetail.Cells(0, 1).Text = "DATE"
        TblDetail.Cells(0, 2).Text = "TYPE"
        TblDetail.Cells(0, 3).Text = "QUANTITY"
        TblDetail.Cells(0, 4).Text = "COST"
        TblDetail.Cells(0, 5).Text = "TOTAL COST"
        TblDetail.Cells(0, 6).Text = "INVOICE #"

        TblDetail.Cols(0).Width = 1.7
        TblDetail.Cols(1).Width = 0.9
        TblDetail.Cols(2).Width = 1.1
        TblDetail.Cols(3).Width = 0.9
        TblDetail.Cols(4).Width = 1.0
        TblDetail.Cols(5).Width = 1.1
        TblDetail.Cols(6).Width = 1.0

        TblDetail.Rows(0).Style.Font = New Font("TIMES NEW ROMAN", 8.0F, FontStyle.Bold)
        TblDetail.Rows(0).Style.TextAlignVert = C1.C1Preview.AlignVertEnum.Center
        TblDetail.Rows(0).Style.TextAlignHorz = C1.C1Preview.AlignHorzEnum.Center
        TblDetail.Rows(0).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)

        ' Row 0 holds the column titles, so data starts at row 1.
        G = 1
        Dim InvPartTable As IVistaDBTable = DBFOpen.OpenOneFile("PARTS")
        Dim InvReturnTable As IVistaDBTable = DBFOpen.OpenOneFile("PARTRDET")
        Dim InvAdjTable As IVistaDBTable = DBFOpen.OpenOneFile("COREADJ")
        Dim ToDate As DateTime
        Dim FrDate As DateTime
        Dim i As Int32
        Dim LoopCnt As Int32
        Dim PtQty(2) As Double

        For LoopCnt = 1 To 2
            TotQty(LoopCnt) = 0.0
        Next
        LblMsg.Visible = True
        LblMsg.Text = "Processing Parts Core Inventory Transaction List..."
        LblMsg.Refresh()
        ToDate = C1DToDate.Value
        FrDate = C1DFromDate.Value
        ' With a part code entered, Find positions the PARTS cursor on that code through the
        ' PARTS_PARTNO index. The loop below then stops after that one record. Without a code, the
        ' scan starts at the first part in index order.
        InvPartTable.ActiveIndex = "PARTS_PARTNO"
        If (TmpPartNo.ToString.Trim.Length > 0) Then
            InvPartTable.Find("PARTNO:" & SysFunc.PrepareStr(TmpPartNo.ToString), "PARTS_PARTNO", False, False)
        Else
            InvPartTable.First()
        End If
        Do While (Not InvPartTable.EndOfTable())
            ' Non-core parts add no rows at all, not even the spacer row written further down.
            If (DBFOpen.GetBooleanData(InvPartTable, "COREPART") = True) Then
                For LoopCnt = 1 To 2
                    PtQty(LoopCnt) = 0.0
                Next
                ' PartFnd is shared by the receipt, adjustment and return loops. The part's gray
                ' heading row is therefore written once, just before the first transaction from
                ' any of the three sources. A part with no transactions gets no heading.
                Dim PartFnd As Boolean = False
                PartNo = DBFOpen.GetStrData(InvPartTable, "PartNo").ToString
                ' Receipts come from the shared SysVar.TInvPartTable, not from a table opened
                ' here. Its filter is cleared again after the loop, so it is left unfiltered for
                ' its other users. The range includes both ends, with RetDBFromDateFormatTime for
                ' the start date and RetDBDateFormatTime for the end date.
                SysVar.TInvPartTable.ActiveIndex = "INVPART_PARTNO"
                SysVar.TInvPartTable.SetFilter("PARTNO = " & SysFunc.PrepareStr(PartNo.ToString) & " AND " & _
                                               "(INVDATE >= '" & SysFunc.RetDBFromDateFormatTime(FrDate.Date) & "' AND " & _
                                               "INVDATE <= '" & SysFunc.RetDBDateFormatTime(ToDate.Date) & "')", True)
                SysVar.TInvPartTable.First()
                Do While (Not SysVar.TInvPartTable.EndOfTable())
                    ' Receipt lines with a zero core quantity are skipped, so they neither print
                    ' nor count toward the totals.
                    If (DBFOpen.GetInt64Data(SysVar.TInvPartTable, "COREQTY") <> 0) Then
                        If (PartFnd = False) Then
                            PartFnd = True
                            LblMsg.Text = "Processing Part Code: " & PartNo.ToString.Trim
                            LblMsg.Refresh()
                            TblDetail.Rows(G).Style.BackColor = Color.FromArgb(225, 225, 225)
                            TblDetail.Cells(G, 0).SpanCols = 6
                            PartDesc = DBFOpen.GetStrData(InvPartTable, "PartNo").ToString.Trim & "  " & DBFOpen.GetStrData(InvPartTable, "Descript").ToString.Trim
                            TblDetail.Cells(G, 0).Text = PartDesc.ToString
                            TblDetail.Rows(G).Style.Font = New Font("TIMES NEW ROMAN", 9.0F, FontStyle.Bold)
                            G = G + 1
                        End If
                        TblDetail.Cells(G, 0).Text = " "
                        If (SysVar.TInvPartTable.Get("InvDate").IsNull) Then
                            TblDetail.Cells(G, 1).Text = " "
                        Else
                            TblDetail.Cells(G, 1).Text = Format(SysVar.TInvPartTable.Get("InvDate").Value, "MMM dd, yyyy")
                        End If
                        TblDetail.Cells(G, 2).Text = "RECEIVED"
                        TblDetail.Cells(G, 3).Text = Format(DBFOpen.GetInt64Data(SysVar.TInvPartTable, "CoreQty"), "###,###,##0")
                        TblDetail.Cells(G, 4).Text = Format(DBFOpen.GetDoubleData(InvPartTable, "CorePrice"), "$###,###,##0.00")
                        ' Receipt cost uses the part's current CorePrice from PARTS, not a price
                        ' stored on the receipt. For example, a CoreQty of 3 with a CorePrice of
                        ' 12.50 gives 37.50 in the total-cost column and adds 3 and 37.50 to
                        ' PtQty.
                        TotCost = DBFOpen.GetInt64Data(SysVar.TInvPartTable, "CoreQty") * DBFOpen.GetDoubleData(InvPartTable, "CorePrice")
                        i = DBFOpen.GetInt64Data(SysVar.TInvPartTable, "CoreQty")
                        PtQty(1) = PtQty(1) + i
                        PtQty(2) = PtQty(2) + TotCost
                        TblDetail.Cells(G, 5).Text = Format(TotCost, "$###,###,##0.00")
                        ' Only receipt rows fill the invoice column; adjustment and return rows
                        ' leave it blank.
                        TblDetail.Cells(G, 6).Text = DBFOpen.GetInt64Data(SysVar.TInvPartTable, "Invoice")
                        TblDetail.Cells(G, 3).Style.TextAlignHorz = AlignHorzEnum.Right
                        TblDetail.Cells(G, 4).Style.TextAlignHorz = AlignHorzEnum.Right
                        TblDetail.Cells(G, 5).Style.TextAlignHorz = AlignHorzEnum.Right
                        TblDetail.Rows(G).Style.Font = New Font("Times New Roman", 9.0F, FontStyle.Regular)
                        For LoopCnt = 1 To 2
                            ' Rounds the running sums to cents after every row, so small
                            ' floating-point errors do not build up across many lines.
                            PtQty(LoopCnt) = Math.Round(PtQty(LoopCnt), 2)
                        Next
                        G = G + 1
                    End If
                    SysVar.TInvPartTable.Next()
                Loop
                SysVar.TInvPartTable.ResetFilter()

                ' Adjustments are not checked for a core flag. Every adjustment for this part in
                ' the range is listed. Its quantity is used with its stored sign, so a negative
                ' adjustment lowers the subtotal.
                InvAdjTable.ActiveIndex = "COREADJ_ADJDATE"
                InvAdjTable.SetFilter("PARTNO = " & SysFunc.PrepareStr(PartNo.ToString) & " AND " & _
                                      "(ADJDATE >= '" & SysFunc.RetDBFromDateFormatTime(FrDate.Date) & "' AND " & _
                                      "ADJDATE <= '" & SysFunc.RetDBDateFormatTime(ToDate.Date) & "')", True)
                InvAdjTable.First()
                Do While (Not InvAdjTable.EndOfTable())
                    If (PartFnd = False) Then
                        PartFnd = True
                        LblMsg.Text = "Processing Part Code: " & PartNo.ToString.Trim
                        LblMsg.Refresh()
                        TblDetail.Rows(G).Style.BackColor = Color.FromArgb(225, 225, 225)
                        TblDetail.Cells(G, 0).SpanCols = 6
                        PartDesc = DBFOpen.GetStrData(InvPartTable, "PartNo").ToString.Trim & "  " & DBFOpen.GetStrData(InvPartTable, "Descript").ToString.Trim
                        TblDetail.Cells(G, 0).Text = PartDesc.ToString
                        TblDetail.Cells(G, 0).Style.Font = New Font("TIMES NEW ROMAN", 9.0F, FontStyle.Bold)
                        G = G + 1
                    End If
                    TblDetail.Cells(G, 0).Text = DBFOpen.GetStrData(InvAdjTable, "Vendor").ToString.Trim
                    If (InvAdjTable.Get("AdjDate").IsNull) Then
                        TblDetail.Cells(G, 1).Text = " "
                    Else
                        TblDetail.Cells(G, 1).Text = Format(InvAdjTable.Get("AdjDate").Value, "MMM dd, yyyy")
                    End If
                    TblDetail.Cells(G, 2).Text = "ADJUSTMENT"
                    TblDetail.Cells(G, 3).Text = Format(DBFOpen.GetInt64Data(InvAdjTable, "Qty"), "###,###,##0")
                    TblDetail.Cells(G, 4).Text = Format(DBFOpen.GetDoubleData(InvAdjTable, "Cost"), "$###,###,##0.00")
                    ' Adjustment cost is the row's own Qty times its own Cost. For example, a Qty
                    ' of -2 with a Cost of 10.00 adds -2 and -20.00 to PtQty.
                    TotCost = DBFOpen.GetInt64Data(InvAdjTable, "Qty") * DBFOpen.GetDoubleData(InvAdjTable, "Cost")
                    i = DBFOpen.GetInt64Data(InvAdjTable, "Qty")
                    PtQty(1) = PtQty(1) + i
                    PtQty(2) = PtQty(2) + TotCost
                    TblDetail.Cells(G, 5).Text = Format(TotCost, "$###,###,##0.00")
                    For LoopCnt = 1 To 2
                        PtQty(LoopCnt) = Math.Round(PtQty(LoopCnt), 2)
                    Next
                    TblDetail.Cells(G, 3).Style.TextAlignHorz = AlignHorzEnum.Right
                    TblDetail.Cells(G, 4).Style.TextAlignHorz = AlignHorzEnum.Right
                    TblDetail.Cells(G, 5).Style.TextAlignHorz = AlignHorzEnum.Right
                    TblDetail.Cells(G, 0).Style.Font = New Font("TIMES NEW ROMAN", 9.0F, FontStyle.Regular)
                    G = G + 1
                    InvAdjTable.Next()
                Loop
                InvAdjTable.ResetFilter()

                ' Returns are listed only when the return line itself has its COREPART flag set.
                ' Both quantity and money reduce the part's totals.
                InvReturnTable.ActiveIndex = "PARTRDET_PARTNO"
                InvReturnTable.SetFilter("PARTNO = " & SysFunc.PrepareStr(PartNo.ToString) & " AND " & _
                                         "(RETDATE >= '" & SysFunc.RetDBFromDateFormatTime(FrDate.Date) & "' AND " & _
                                         "RETDATE <= '" & SysFunc.RetDBDateFormatTime(ToDate.Date) & "')", True)
                InvReturnTable.First()
                Do While (Not InvReturnTable.EndOfTable())
                    If (DBFOpen.GetBooleanData(InvReturnTable, "COREPART") = True) Then
                        If (PartFnd = False) Then
                            PartFnd = True
                            LblMsg.Text = "Processing Part Code: " & PartNo.ToString.Trim
                            LblMsg.Refresh()
                            TblDetail.Rows(G).Style.BackColor = Color.FromArgb(225, 225, 225)
                            TblDetail.Cells(G, 0).SpanCols = 6
                            PartDesc = DBFOpen.GetStrData(InvPartTable, "PartNo").ToString.Trim & "  " & DBFOpen.GetStrData(InvPartTable, "Descript").ToString.Trim
                            TblDetail.Cells(G, 0).Text = PartDesc.ToString
                            TblDetail.Cells(G, 0).Style.Font = New Font("TIMES NEW ROMAN", 9.0F, FontStyle.Bold)
                            G = G + 1
                        End If
                        TblDetail.Cells(G, 0).Text = DBFOpen.GetStrData(InvReturnTable, "Vendor").ToString.Trim
                        If (InvReturnTable.Get("RetDate").IsNull) Then
                            TblDetail.Cells(G, 1).Text = " "
                        Else
                            TblDetail.Cells(G, 1).Text = Format(InvReturnTable.Get("RetDate").Value, "MMM dd, yyyy")
                        End If
                        TblDetail.Cells(G, 2).Text = "RETURNS"
                        ' The parentheses in this single-section format are literal text, so a
                        ' stored Qty of 2 is shown as "(2)" even though the stored value is
                        ' positive.
                        TblDetail.Cells(G, 3).Text = Format(DBFOpen.GetInt64Data(InvReturnTable, "Qty"), "(###,###,##0)")
                        TblDetail.Cells(G, 4).Text = Format(DBFOpen.GetDoubleData(InvReturnTable, "Price"), "$###,###,##0.00")
                        ' The money comes from the return's stored Total, negated, not from Qty
                        ' times Price. A Total of 30.00 adds -30.00 to PtQty(2). The second format
                        ' section then shows it as "($30.00)".
                        TotCost = DBFOpen.GetDoubleData(InvReturnTable, "Total") * -1
                        i = DBFOpen.GetInt64Data(InvReturnTable, "Qty") * -1
                        PtQty(1) = PtQty(1) + i
                        PtQty(2) = PtQty(2) + TotCost
                        TblDetail.Cells(G, 5).Text = Format(TotCost, "$###,###,##0.00;($###,###,##0.00)")
                        For LoopCnt = 1 To 2
                            PtQty(LoopCnt) = Math.Round(PtQty(LoopCnt), 2)
                        Next
                        TblDetail.Cells(G, 3).Style.TextAlignHorz = AlignHorzEnum.Right
                        TblDetail.Cells(G, 4).Style.TextAlignHorz = AlignHorzEnum.Right
                        TblDetail.Cells(G, 5).Style.TextAlignHorz = AlignHorzEnum.Right
                        TblDetail.Cells(G, 0).Style.Font = New Font("TIMES NEW ROMAN", 9.0F, FontStyle.Regular)
                        G = G + 1
                    End If
                    InvReturnTable.Next()
                Loop
                InvReturnTable.ResetFilter()
                ' This blank spanning row is written for every core part, even one with no
                ' transactions in range. Core parts with no activity therefore still add an empty
                ' row.
                TblDetail.Cells(G, 0).SpanCols = 6
                TblDetail.Cells(G, 0).Text = " "
                G = G + 1
                ' The subtotal row shows the summed quantity and cost. A gray blank row after it
                ' separates this part from the next.
                If (PartFnd = True) Then
                    TblDetail.Cells(G, 0).SpanCols = 2
                    TblDetail.Cells(G, 0).Text = "Core Part Code TOTALS:"
                    TblDetail.Cells(G, 3).Text = Format(PtQty(1), "###,###,##0")
                    TblDetail.Cells(G, 5).Text = Format(PtQty(2), "$###,###,##0.00")
                    TblDetail.Cells(G, 0).Style.Font = New Font("TIMES NEW ROMAN", 9.0F, FontStyle.Bold)
                    TblDetail.Cells(G, 3).Style.TextAlignHorz = AlignHorzEnum.Right
                    TblDetail.Cells(G, 5).Style.TextAlignHorz = AlignHorzEnum.Right
                    G = G + 1
                    For LoopCnt = 1 To 2
                        GtQty(LoopCnt) = GtQty(LoopCnt) + PtQty(LoopCnt)
                        GtQty(LoopCnt) = Math.Round(GtQty(LoopCnt), 2)
                    Next
                    TblDetail.Rows(G).Style.BackColor = Color.FromArgb(225, 225, 225)
                    TblDetail.Cells(G, 0).Text = " "
                    G = G + 1
                End If
                ' Cleared so the next part's first transaction writes its own heading.
                PartFnd = False
            End If
            ' When a single part was requested, the scan stops after that part, whether or not
            ' it is a core part.
            If (TmpPartNo.ToString.Trim.Length > 0) Then
                Exit Do
            End If
            InvPartTable.Next()
        Loop
        ' Font size, padding, borders and grid lines are applied once, after all rows exist, and
        ' cover the whole table.
        TblDetail.CellStyle.FontSize = 9.0F
        TblDetail.CellStyle.Padding.All = "1mm"
        TblDetail.Style.Borders.All = New C1.C1Preview.LineDef("1pt", System.Drawing.Color.Black)
        TblDetail.Style.GridLines.All = New C1.C1Preview.LineDef("1pt", System.Drawing.Color.Black)
        TblDetail.Style.GridLines.Horz = New C1.C1Preview.LineDef("1pt", System.Drawing.Color.Black)
        TblDetail.Style.GridLines.Vert = New C1.C1Preview.LineDef("1pt", System.Drawing.Color.Black)
        ' Only the three tables opened in this method are closed and disposed. The shared
        ' SysVar.TInvPartTable stays open and only has its filter reset.
        InvReturnTable.Close()
        InvReturnTable.Dispose()
        InvPartTable.Close()
        InvPartTable.Dispose()
        InvAdjTable.Close()
        InvAdjTable.Dispose()
        ' Each call adds another table to the body. The callers clear Pdoc after viewing so tables
        ' do not pile up from one run to the next.
        Pdoc.Body.Children.Add(TblDetail)
        LblMsg.Visible = False
        GC.Collect()
    End Sub

End Class
