' Builds a landscape parts-payable invoice report for one vendor and a received-date range, with
' an optional single payable invoice number. Preview and Print both run the same sequence:
' ValInputRepData, then BtnSet(False), then PrintVendorInvList fills the shared print document
' Pdoc from INADJ rows read over TConn, then Pdoc.Generate, PreviewNew, Pdoc.Clear and
' BtnSet(True). Pdoc is cleared after each run so the next run does not add a second table to the
' body. Vendor search passes its result back through the shared iStrData. Option Compare Text
' makes the `<>` string comparisons below case-insensitive.
Option Compare Text

Imports C1.C1Preview
Imports System.IO
Imports System.ComponentModel
Imports VistaDB.Provider

Public Class PrPartsPayInv
#Region "Controls Setup"
    ''' <summary>
    ''' Resets iStrData before opening LookVend, seeded with the current text, and copies iStrData
    ''' into the box only on OK, so a cancelled search leaves the vendor code unchanged.
    ''' </summary>
    Private Sub LookVendor()
        iStrData = " "
        Dim LVU As New LookVend(TxtVendor.Text.ToString)
        If LVU.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            TxtVendor.Text = iStrData.ToString
        End If
        LVU.Dispose()
    End Sub
#End Region

#Region "Input Validation"
    ''' <summary>
    ''' Checks run in a fixed order and each one is skipped once an earlier one has failed, so at
    ''' most one message appears. The dates are compared on their `.Date` part, so equal from and to
    ''' days pass. The invoice number is not checked because blank means all invoices.
    ''' </summary>
    Private Function ValInputRepData() As Boolean
        Dim lRetValue As Boolean = True
        If C1DToDate.ValueIsDbNull Then
            MsgBox("Error in To Purchased / Received Date!", MsgBoxStyle.OkOnly, "TO Purchased / Received Date Validation")
            lRetValue = False
        End If

        If lRetValue Then
            If C1DFromDate.ValueIsDbNull Then
                MsgBox("Error in From Purchased / Received Date!", MsgBoxStyle.OkOnly, "From Purchased / Received Date Validation")
                lRetValue = False
            End If
        End If

        If lRetValue Then
            Dim lStartDate As Date = C1DFromDate.Value
            Dim lEndDate As Date = C1DToDate.Value
            If lStartDate.Date > lEndDate.Date Then
                MsgBox("Error in Purchased / Received Date Range!", MsgBoxStyle.OkOnly, "Purchased / Received Date Range Validation")
                lRetValue = False
            End If
        End If

        If lRetValue Then
            If TxtVendor.Text.ToString.Trim.Length = 0 Then
                MsgBox("Vendor Code Required!", MsgBoxStyle.OkOnly, "Vendor Code Validation")
                lRetValue = False
            End If
        End If
        Return lRetValue
    End Function

#End Region

#Region "Buttons / Form Functions"
    ''' <summary>
    ''' Turns every input and button off while a report is being built, so no field can change and
    ''' no second run can start part way through.
    ''' </summary>
    Private Sub BtnSet(ByVal lSet As Boolean)
        BtnPreview.Enabled = lSet
        BtnExit.Enabled = lSet
        BtnPrint.Enabled = lSet
        C1DFromDate.Enabled = lSet
        C1DToDate.Enabled = lSet
        TxtVendor.Enabled = lSet
        TxtInvoiceNum.Enabled = lSet
    End Sub

    ''' <summary>
    ''' The default range runs from 30 days before today to today. Upper-casing both boxes keeps
    ''' typed codes in the same case as the padded keys used in the lookups and the query.
    ''' </summary>
    Private Sub PrPartsPayInv_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        'screen setup
        ToolTip.SetToolTip(Me.BtnExit, "Close and Exit Print Parts Payable Invoice Detail")
        ToolTip.SetToolTip(Me.BtnPrint, "Print Parts Payable Invoice Detail directly to Printer")
        ToolTip.SetToolTip(Me.BtnPreview, "Preview Parts Payable Invoice Detail")
        ToolTip.SetToolTip(Me.C1DFromDate, "Print From Purchased / Received Date")
        ToolTip.SetToolTip(Me.C1DToDate, "Print To Purchased / Received Date")
        ToolTip.SetToolTip(Me.TxtVendor, "Enter Vendor Code (Required) - Press F5 or Double Click to Search / Browse Vendor File")
        ToolTip.SetToolTip(Me.TxtInvoiceNum, "Enter Vendor Payable Invoice. Leave blank for all")

        TxtVendor.Clear()
        TxtInvoiceNum.Clear()
        TxtVendor.CharacterCasing = CharacterCasing.Upper
        TxtInvoiceNum.CharacterCasing = CharacterCasing.Upper
        C1DFromDate.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        C1DToDate.Value = Now.Date
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Moves focus to the next control on Enter. SuppressKeyPress keeps the Enter key from also
    ''' reaching the focused control.
    ''' </summary>
    Private Sub PrPartsPayInv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Pdoc is disposed here and never recreated in this form, so no report can be built after
    ''' closing begins.
    ''' </summary>
    Private Sub PrPartsPayInv_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        GC.Collect()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Returns before any state changes if validation fails, so the buttons stay enabled.
    ''' Pdoc.Clear runs after the preview closes so the next run starts from an empty document.
    ''' </summary>
    Private Sub BtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPreview.Click
        If ValInputRepData() = False Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)

        PrintVendorInvList()

        Pdoc.Generate()
        Dim PRE As New PreviewNew(Pdoc, "Print Parts Payable Invoice Detail", False)
        PRE.ShowDialog(Me)
        PRE.Dispose()
        Pdoc.Clear()
        GC.Collect()

        BtnSet(True)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same sequence as Preview, but PreviewNew gets True as its third argument and is opened with
    ''' Show instead of ShowDialog.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        If ValInputRepData() = False Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        BtnSet(False)

        PrintVendorInvList()

        Pdoc.Generate()
        Dim PRE As New PreviewNew(Pdoc, "Print Parts Payable Invoice Detail", True)
        PRE.Show(Me)
        PRE.Dispose()
        Pdoc.Clear()
        GC.Collect()
        ' Gives focus back to this form after the preview window is opened.
        Me.Focus()
        Cursor.Current = Cursors.Default

        BtnSet(True)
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
    ''' An empty box is accepted here, since ValInputRepData enforces the required check. A
    ''' non-empty code is padded to 20 characters, the same padding used for the query parameter,
    ''' before the name lookup. An unknown code clears the box and sets Cancel, so focus stays in
    ''' the field.
    ''' </summary>
    Private Sub TxtVendor_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TxtVendor.Validating
        Dim lVendor As String = TxtVendor.Text.ToString.ToUpper.Trim
        LblVendName.ResetText()
        If lVendor.ToString.Trim.Length > 0 Then
            lVendor = FillInSpace(lVendor.ToString, 20)
            Dim VendorName As String = ValidateIDReturnNameOrDecription("VENDOR", "VENDOR", lVendor.ToString, "NAME", "").ToString.Trim
            If VendorName.ToString.Trim.Length > 0 Then
                LblVendName.Text = VendorName.ToString.Trim
            Else
                MsgBox("Vendor Code NOT on File.", MsgBoxStyle.Critical, "Vendor Code Validation")
                TxtVendor.Clear()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lays out two tables: MRect as the repeating page header and MRect1 as the body grid. It runs
    ''' one filtered INADJ query and writes one group per payable invoice into MRect1, then adds
    ''' MRect1 to Pdoc.Body. The caller must call Generate afterwards.
    ''' </summary>
    Private Sub PrintVendorInvList()
        Dim I As Integer
        Dim lVendor As String = TxtVendor.Text.ToString.Trim
        ' Padding is applied only to codes shorter than 20 characters. A longer code is sent
        ' unchanged.
        If lVendor.ToString.Length > 0 Then
            If lVendor.ToString.Length < 20 Then lVendor = FillInSpace(lVendor.ToString, 20)
        End If

        Dim lInvNum As String = TxtInvoiceNum.Text.ToString.Trim
        If lInvNum.ToString.Length > 0 Then
            If lInvNum.ToString.Length < 20 Then lInvNum = FillInSpace(lInvNum.ToString, 20)
        End If

        Dim MRect As RenderTable = New RenderTable(Pdoc)
        Dim MRect1 As New RenderTable(Pdoc)

        'PAGE HEADER          
        Pdoc.PageLayout.PageSettings.Landscape = True
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"

        Pdoc.PageLayout.PageHeader = MRect

        MRect.Cols(0).SizingMode = TableSizingModeEnum.Auto
        MRect.Cols(1).SizingMode = TableSizingModeEnum.Auto
        MRect.Cols(2).SizingMode = TableSizingModeEnum.Auto

        MRect.Style.Spacing.Bottom = "2mm"
        MRect.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        MRect.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Center
        MRect.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        ' Rows 0 and 2 span all three header columns so the client name and the date range are
        ' centred across the page. Row 1 uses the left, centre and right column alignments.
        MRect.Cells(0, 0).SpanCols = 3
        MRect.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        MRect.Cells(0, 0).Text = iClientName.ToString.Trim
        MRect.Cells(0, 0).Style.FontSize = 12
        MRect.Cells(0, 0).Style.FontBold = True
        MRect.Cells(0, 0).Style.FontUnderline = True

        MRect.Cells(1, 0).Text = "Date: " & Format(Now.Date, "MMM dd, yyyy")
        MRect.Cells(1, 0).Style.FontSize = 10
        MRect.Cells(1, 0).Style.FontBold = True

        MRect.Cells(1, 1).Text = "Parts Payable Invoice Detail"
        MRect.Cells(1, 1).Style.FontSize = 10
        MRect.Cells(1, 1).Style.FontBold = True

        ' [PageNo] and [PageCount] are tags that the C1 document replaces with page numbers when
        ' it renders.
        MRect.Cells(1, 2).Text = "Page: [PageNo] of  [PageCount]"
        MRect.Cells(1, 2).Style.FontSize = 10
        MRect.Cells(1, 2).Style.FontBold = True

        MRect.Cells(2, 0).SpanCols = 3
        MRect.Cells(2, 0).Style.TextAlignHorz = AlignHorzEnum.Center
        MRect.Cells(2, 0).Text = "From Purchase/Rec Date: " & Format(C1DFromDate.Value, "MMM dd, yyyy") & " TO: " & Format(C1DToDate.Value, "MMM dd, yyyy")
        MRect.Cells(2, 0).Style.FontSize = 10
        MRect.Cells(2, 0).Style.FontBold = True

        ' Marking row 0 as a page-header row group repeats the column captions at the top of every
        ' page the body table spans.
        MRect1.RowGroups(0, 1).PageHeader = True
        MRect1.Cells(0, 0).Text = "PART CODE"
        MRect1.Cells(0, 1).Text = "DESCRIPTION"
        MRect1.Cells(0, 2).Text = "QUANTITY"
        MRect1.Cells(0, 3).Text = "PO#"
        MRect1.Cells(0, 4).Text = "COST"
        MRect1.Cells(0, 5).Text = "TOTAL COST"
        MRect1.Cells(0, 6).Text = "PAYABLE AMOUNT"
        MRect1.Cells(0, 7).Text = "W/O#"

        MRect1.Rows(0).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 8, FontStyle.Bold)
        MRect1.Rows(0).Style.TextAlignVert = AlignVertEnum.Center
        MRect1.Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
        MRect1.Rows(0).Style.BackColor = System.Drawing.Color.FromArgb(225, 225, 225)

        ' The eight column widths add up to 9.6 units. The text alignments right-align the
        ' quantity and money columns.
        MRect1.Cols(0).Width = 1.5
        MRect1.Cols(1).Width = 3
        MRect1.Cols(2).Width = 0.7
        MRect1.Cols(3).Width = 1
        MRect1.Cols(4).Width = 0.9
        MRect1.Cols(5).Width = 0.9
        MRect1.Cols(6).Width = 0.9
        MRect1.Cols(7).Width = 0.7

        MRect1.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        MRect1.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        MRect1.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right
        MRect1.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right

        LblMsg.Visible = True
        LblMsg.Text = "Processing Vendor Parts Invoice List..."
        LblMsg.Refresh()

        Dim lPartNo As String

        Dim lStartDate As Date = C1DFromDate.Value
        Dim lEndDate As Date = C1DToDate.Value

        Dim DUpdate As Double
        ' The dates are written into the SQL text through the RetDB helpers, while the vendor and
        ' invoice go in as parameters. A blank invoice box selects every row whose PAYINVBLANK is
        ' False; a filled one matches the padded invoice exactly. Only rows with PAYABLEPOSTED set
        ' are included.
        Dim lSQLStr As String = "SELECT * FROM INADJ WHERE "
        lSQLStr = lSQLStr.ToString & "VENDOR = @VENDOR"
        lSQLStr = lSQLStr.ToString & " AND (DATEREC >= '" & RetDBFromDateFormatTime(lStartDate.Date) & "' AND DATEREC <= '" & RetDBDateFormatTime(lEndDate.Date) & "')"
        If lInvNum.ToString.Trim.Length > 0 Then
            lSQLStr = lSQLStr.ToString & " AND PAYABLEINVOICE = @PAYABLEINVOICE"
        Else
            lSQLStr = lSQLStr.ToString & " AND PAYINVBLANK = False"
        End If
        lSQLStr = lSQLStr.ToString & " AND PAYABLEPOSTED  = True"
        ' Sorting by vendor and then invoice keeps each invoice's rows together, which the
        ' group-break test in the loop depends on.
        lSQLStr = lSQLStr.ToString & " ORDER BY VENDOR, PAYABLEINVOICE"

        Dim Tdf As Boolean = True
        Dim Rs As New DataSet
        ' The fill is retried until it succeeds or the user cancels, and each failure shows the
        ' error and, on Retry, runs the query again.
        While Tdf = True
            Dim MyCommand As New VistaDBDataAdapter()
            Try
                MyCommand.SelectCommand = New VistaDBCommand(lSQLStr.ToString, TConn)
                MyCommand.SelectCommand.Parameters.AddWithValue("@VENDOR", lVendor.ToString)
                If lInvNum.ToString.Trim.Length > 0 Then
                    MyCommand.SelectCommand.Parameters.AddWithValue("@PAYABLEINVOICE", lInvNum.ToString)
                End If
                ' A fresh DataSet on each attempt means a failed attempt leaves no partial rows
                ' behind for the next try.
                Rs = New DataSet
                MyCommand.Fill(Rs, "INADJ")
                Tdf = False
            Catch ex As System.Exception
                If MsgBox(ex.Message, MsgBoxStyle.RetryCancel + MsgBoxStyle.Critical, "Vendor Payables Invoice Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    Tdf = False
                    ' On Cancel an empty INADJ table is added, so the loop below runs zero times
                    ' and the report prints only its headers.
                    If Not Rs.Tables.Contains("INADJ") Then Rs.Tables.Add("INADJ")
                End If
            Finally
                If MyCommand.SelectCommand IsNot Nothing Then MyCommand.SelectCommand.Dispose()
                MyCommand.Dispose()
            End Try
        End While

        ' lRpt starts at 1 because row 0 of MRect1 holds the column captions. lPayInvNum starts
        ' empty, so the first record opens a group unless its own invoice number is blank.
        Dim lRpt As Integer = 1
        Dim lPayInvNum As String = ""
        Dim lVoucherNum As String
        For I = 0 To Rs.Tables("INADJ").Rows.Count - 1
            lVoucherNum = Rs.Tables("INADJ").Rows(I)("PAYABLEINVOICE").ToString.Trim
            Dim ADJID As Long = Rs.Tables("INADJ").Rows(I)("ADJID")

            ' A change of invoice number inserts a bold row spanning all eight columns. It shows
            ' the vendor, the invoice and the received date taken from the first record of that
            ' invoice.
            If lPayInvNum.ToString.Trim.ToUpper <> lVoucherNum.ToString.Trim.ToUpper Then
                MRect1.Cells(lRpt, 0).SpanCols = 8
                lPartNo = "VENDOR:  " & Rs.Tables("INADJ").Rows(I)("VENDOR").ToString.Trim
                lPartNo = lPartNo.ToString & "     INVOICE: " & Rs.Tables("INADJ").Rows(I)("PAYABLEINVOICE").ToString.Trim
                If IsDBNull(Rs.Tables("INADJ").Rows(I)("DATEREC")) = False Then
                    lPartNo = lPartNo.ToString & "     DATE RECEIVED: " & Format(Rs.Tables("INADJ").Rows(I)("DATEREC"), "MMM dd, yyyy")
                End If
                MRect1.Cells(lRpt, 0).Text = lPartNo.ToString
                MRect1.Rows(lRpt).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Bold)
                lRpt = lRpt + 1

                LblMsg.Text = "Processing Vendor Parts Invoice: " & lVoucherNum.ToString
                LblMsg.Refresh()
                lPayInvNum = lVoucherNum.ToString
            End If

            ' The raw part number is printed, then lPartNo is reused to hold the description found
            ' with the 20-character padded key. The notes test further down compares against that
            ' description.
            MRect1.Cells(lRpt, 0).Text = Rs.Tables("INADJ").Rows(I)("PARTNO").ToString.Trim
            lPartNo = Rs.Tables("INADJ").Rows(I)("PARTNO").ToString.Trim
            lPartNo = FillInSpace(lPartNo.ToString, 20)
            lPartNo = ReturnNameOrDecription("PARTS", "PARTNO", lPartNo.ToString, "DESCRIPT", "").ToString.Trim
            MRect1.Cells(lRpt, 1).Text = lPartNo.ToString.Trim

            MRect1.Cells(lRpt, 2).Text = Format(Rs.Tables("INADJ").Rows(I)("QTY"), "###,###,##0")
            MRect1.Cells(lRpt, 3).Text = Rs.Tables("INADJ").Rows(I)("PONUM")
            MRect1.Cells(lRpt, 4).Text = Format(Rs.Tables("INADJ").Rows(I)("COST"), "$###,###,##0.00")
            ' A zero AMOUNT means the total cost is derived. For example, QTY 3 and COST 10.00
            ' plus COREQTY 1 and CORECOST 5.00 give 35.00. Any other AMOUNT is printed as stored.
            If Rs.Tables("INADJ").Rows(I)("AMOUNT") = 0 Then
                DUpdate = Rs.Tables("INADJ").Rows(I)("QTY") * Rs.Tables("INADJ").Rows(I)("COST")
                DUpdate = DUpdate + (Rs.Tables("INADJ").Rows(I)("COREQTY") * Rs.Tables("INADJ").Rows(I)("CORECOST"))
            Else
                DUpdate = Rs.Tables("INADJ").Rows(I)("AMOUNT")
            End If

            MRect1.Cells(lRpt, 5).Text = Format(DUpdate, "$###,###,##0.00")
            MRect1.Cells(lRpt, 6).Text = Format(Rs.Tables("INADJ").Rows(I)("TOTAL"), "$###,###,##0.00")
            ' The work order column is left empty when WORDERNUM is 0 or less.
            If Rs.Tables("INADJ").Rows(I)("WORDERNUM") > 0 Then
                MRect1.Cells(lRpt, 7).Text = Rs.Tables("INADJ").Rows(I)("WORDERNUM")
            End If
            MRect1.Rows(lRpt).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)

            lRpt = lRpt + 1

            ' A notes line is added under the item only when NOTES is non-empty and differs from
            ' the part description. It spans columns 1 to 4 and is left aligned.
            If Rs.Tables("INADJ").Rows(I)("NOTES").ToString.Trim.Length > 0 Then
                If lPartNo.ToString.Trim.ToUpper <> Rs.Tables("INADJ").Rows(I)("NOTES").ToString.Trim.ToUpper Then
                    MRect1.Cells(lRpt, 1).SpanCols = 4
                    MRect1.Cells(lRpt, 1).Style.TextAlignHorz = AlignHorzEnum.Left
                    MRect1.Cells(lRpt, 1).Text = Rs.Tables("INADJ").Rows(I)("NOTES").ToString.Trim
                    MRect1.Rows(lRpt).Style.Font = New System.Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
                    lRpt = lRpt + 1
                End If
            End If
        Next

        ' These styles are set after the rows exist and apply to the whole body table: 9-point
        ' cells, 1mm padding and 1pt black borders and grid lines.
        MRect1.CellStyle.FontSize = 9
        MRect1.CellStyle.Padding.All = "1mm"
        MRect1.Style.Borders.All = New LineDef("1pt", System.Drawing.Color.Black)
        MRect1.Style.GridLines.All = New LineDef("1pt", System.Drawing.Color.Black)
        MRect1.Style.GridLines.Horz = New LineDef("1pt", System.Drawing.Color.Black)
        MRect1.Style.GridLines.Vert = New LineDef("1pt", System.Drawing.Color.Black)

        Pdoc.Body.Children.Add(MRect1)

        ' The DataSet is no longer needed once MRect1 holds all the text, so it is disposed and
        ' the progress label is hidden.
        Rs.Dispose()
        LblMsg.Visible = False

        GC.Collect()
    End Sub
#End Region
End Class
