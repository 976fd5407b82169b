' Builds the printed invoice body in a C1 preview document, plus a boxed inspection block drawn at
' fixed page positions. MakeBody and MakeLabourBody create each RenderTable, pass it to a Fill
' helper that returns the table to use, and then render the blocks to Pdoc in a fixed order:
' header, work requested, service, detail heading, detail tables, and a signature and totals
' footer. FillWORequest loads WORDDET rows by order number. FillSigNature builds its text from
' SysVar.TInvoiceTable through DBFOpen and then positions that table on nInvoice again. The code
' relies on form state held in Pdoc, cInvFormat, lHoriZontal, lColor, nInvoice and the checkboxes,
' and under Option Compare Text every string "=" and "<>" test in this file ignores case.
Option Compare Text

Imports C1.C1Preview
Imports C1.C1Preview.RenderText
Imports C1.C1Preview.RenderArea
Imports VistaDB
Imports VistaDB.DDA
Imports VistaDB.Provider

Partial Public Class PrInvoice
    Inherits System.Windows.Forms.Form

#Region "Body"

    ''' <summary>
    ''' Builds and renders the full invoice body, with the layout chosen by cInvFormat. Formats 1
    ''' and 3 fill a single table through FillPartsDetail under a "PARTS DETAIL | LABOR DETAIL"
    ''' heading. Every other value builds separate labour and parts tables, but the parts table is
    ''' rendered only for FORMAT 2 or 4. For example, a value of "Format 5" fills both tables and
    ''' renders only the labour one.
    ''' </summary>
    Private Sub MakeBody()

        ' Both amounts are set to zero at the start of every body build.
        nServiceAmt = 0.0
        nTravelTime = 0.0

        ' True when INVCALL has a row whose INVOICE equals nInvoice. This one value decides both
        ' whether the service table is filled and whether it is rendered.
        Dim lCheck As Boolean = DBFOpen.CheckIfRecordExistsInt64("INVCALL", "INVOICE", nInvoice)

        Dim rHead As C1.C1Preview.RenderTable
        rHead = New RenderTable(Pdoc)

        ' Page numbering restarts at 1 where this table begins.
        rHead.PageNumberingChange = New PageNumberingChange(PageNumberingChangeModeEnum.Set, 1)
        With rHead
            .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
            .Rows(0).CellStyle.Padding.All = "1mm"
            ' Rows 0 and 1 form a page header group, so the heading row and the customer/vehicle
            ' row repeat at the top of each page the table spans.
            .RowGroups(0, 2).Header = TableHeaderEnum.Page
            .RowGroups(0, 2).PageHeader = True
            .Rows(0).Style.Borders.Top = LineDef.Default
            .Rows(0).Style.Borders.Bottom = LineDef.Default
            .Rows(0).Style.Borders.Right = LineDef.Default
            .Rows(0).Style.Borders.Left = LineDef.Default
            ' The left border on cell (0,1) draws the divider between the two heading captions.
            .Cells(0, 1).Style.Borders.Left = LineDef.Default
            .Rows(0).Style.BackColor = Color.LightGray
            .Cells(0, 0).Text = "CUSTOMER INFORMATION"
            .Cells(0, 1).Text = "VEHICLE INFORMATION"
            .Rows(0).Style.TextColor = Color.Black
            .Rows(0).Style.FontBold = True
        End With

        Dim rCust As C1.C1Preview.RenderTable
        rCust = New RenderTable(Pdoc)
        ' Each Fill helper receives the new table, and the variable is replaced by whatever table
        ' the helper returns.
        rCust = FillCustInfo(rCust)

        Dim rVehicle As C1.C1Preview.RenderTable
        rVehicle = New RenderTable(Pdoc)
        rVehicle = FillVehicleInfo(rVehicle)

        ' Placing the filled tables in row 1 puts customer and vehicle details side by side under
        ' their captions.
        rHead.Cells(1, 0).RenderObject = rCust
        rHead.Cells(1, 1).RenderObject = rVehicle

        'blank line
        Dim rBlank As C1.C1Preview.RenderTable
        rBlank = New RenderTable(Pdoc)
        rBlank.Style.Spacing.Top = "2mm"

        ' Row 0 repeats on each page, so the detail heading stays visible above continued detail
        ' rows.
        rBlank.RowGroups(0, 1).PageHeader = True
        rBlank.RowGroups(0, 1).Header = TableHeaderEnum.Page

        ' All grid lines are turned on first, and the outer edges of row 0 are then cleared. The
        ' remaining lines frame the heading text.
        rBlank.Style.GridLines.All = LineDef.Default
        rBlank.Rows(0).Style.GridLines.Left = LineDef.Empty
        rBlank.Rows(0).Style.GridLines.Right = LineDef.Empty
        ' Only formats 1 and 3 give this table caption text. In other formats it renders with no
        ' text, serving only as spacing and lines.
        If cInvFormat = "FORMAT 1" Or cInvFormat = "FORMAT 3" Then
            rBlank.Rows(1).Style.GridLines.Left = LineDef.Empty
            rBlank.Rows(1).Style.GridLines.Right = LineDef.Empty
            rBlank.Rows(1).Style.GridLines.Vert = LineDef.Empty

            With rBlank
                .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
                .Rows(0).CellStyle.Padding.All = "1mm"
                .Rows(0).Style.Borders.Top = LineDef.Default
                .Rows(0).Style.Borders.Bottom = LineDef.Default
                .Cells(0, 1).Style.Borders.Left = LineDef.Default
                .Cells(0, 0).Text = "PARTS DETAIL"

                ' The caption spelling follows SysFunc.RetIsItUS.
                If SysFunc.RetIsItUS Then
                    .Cells(0, 1).Text = "LABOR DETAIL"
                Else
                    .Cells(0, 1).Text = "LABOUR DETAIL"
                End If

                .Rows(0).Style.TextColor = Color.Black

            End With

        End If

        ' Row 1 is 1mm high, leaving a thin gap under the caption row.
        rBlank.Rows(1).Height = "1mm"
        rBlank.Rows(0).Style.FontBold = True

        'WORK REQUESTED

        Dim rWorReq As C1.C1Preview.RenderTable
        rWorReq = New RenderTable(Pdoc)

        ' An order number of zero or less means no work order, and the work requested table is
        ' then skipped.
        Dim nOrdNum As Long = DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "OrderNum")
        Dim lWorReq As Boolean = False

        If ChkWorkRequested.Checked And nOrdNum > 0 Then
            ' This result is kept in lWorReq and reused at render time, so the existence check
            ' does not run again.
            lWorReq = DBFOpen.CheckIfRecordExistsInt64("WORDDET", "ORDERNUM", nOrdNum)
            If lWorReq Then

                ' lHoriZontal decides whether horizontal lines are drawn between rows; vertical
                ' lines are drawn in both cases.
                If Not lHoriZontal Then
                    rWorReq.Style.GridLines.All = LineDef.Default
                    rWorReq.Style.GridLines.Horz = LineDef.Empty
                    rWorReq.Style.GridLines.Vert = LineDef.Default
                Else
                    rWorReq.Style.GridLines.All = LineDef.Default
                    rWorReq.Style.GridLines.Horz = LineDef.Default
                    rWorReq.Style.GridLines.Vert = LineDef.Default
                End If

                rWorReq = FillWORequest(rWorReq, nOrdNum)
            End If
        End If

        'LABOR DETAIL'

        Dim rLabDetail As C1.C1Preview.RenderTable
        rLabDetail = New RenderTable(Pdoc)

        Dim rPartsDetail As C1.C1Preview.RenderTable
        rPartsDetail = New RenderTable(Pdoc)

        Dim rService As C1.C1Preview.RenderTable
        rService = New RenderTable(Pdoc)

        ' In formats 1 and 3, FillPartsDetail fills rLabDetail, and rPartsDetail stays an unused
        ' empty table.
        If cInvFormat = "FORMAT 1" Or cInvFormat = "FORMAT 3" Then

            rLabDetail = FillPartsDetail(rLabDetail)

            If Not lHoriZontal Then
                rLabDetail.Style.GridLines.All = LineDef.Default
                rLabDetail.Style.GridLines.Horz = LineDef.Empty
                rLabDetail.Style.GridLines.Vert = LineDef.Default

                'SERVICE DETAIL'

                If lCheck Then
                    ' Every format branch uses FillServiceDetailFormat2 for the service table.
                    rService = FillServiceDetailFormat2(rService)
                    rService.Style.GridLines.All = LineDef.Default
                    rService.Style.GridLines.Horz = LineDef.Empty
                    rService.Style.GridLines.Vert = LineDef.Default
                End If
            Else
                rLabDetail.Style.GridLines.All = LineDef.Default
                rLabDetail.Style.GridLines.Horz = LineDef.Default
                rLabDetail.Style.GridLines.Vert = LineDef.Default

                If lCheck Then
                    rService = FillServiceDetailFormat2(rService)
                    rService.Style.GridLines.All = LineDef.Default
                    rService.Style.GridLines.Horz = LineDef.Default
                    rService.Style.GridLines.Vert = LineDef.Default
                End If
            End If

        Else
            ' Reached for any cInvFormat other than FORMAT 1 or FORMAT 3, compared without regard
            ' to case.
            If Not lHoriZontal Then

                rLabDetail = FillLabourDetailFormat2(rLabDetail)
                rLabDetail.Style.GridLines.All = LineDef.Default
                rLabDetail.Style.GridLines.Horz = LineDef.Empty
                rLabDetail.Style.GridLines.Vert = LineDef.Default

                rPartsDetail = FillPartsDetailFormat2(rPartsDetail)
                rPartsDetail.Style.GridLines.All = LineDef.Default
                rPartsDetail.Style.GridLines.Horz = LineDef.Empty
                rPartsDetail.Style.GridLines.Vert = LineDef.Default

                'SERVICE DETAIL'

                If lCheck Then
                    rService = FillServiceDetailFormat2(rService)
                    rService.Style.GridLines.All = LineDef.Default
                    rService.Style.GridLines.Horz = LineDef.Empty
                    rService.Style.GridLines.Vert = LineDef.Default
                End If

            Else

                rLabDetail = FillLabourDetailFormat2(rLabDetail)
                rLabDetail.Style.GridLines.All = LineDef.Default
                rLabDetail.Style.GridLines.Horz = LineDef.Default
                rLabDetail.Style.GridLines.Vert = LineDef.Default

                rPartsDetail = FillPartsDetailFormat2(rPartsDetail)
                rPartsDetail.Style.GridLines.All = LineDef.Default
                rPartsDetail.Style.GridLines.Horz = LineDef.Default
                rPartsDetail.Style.GridLines.Vert = LineDef.Default

                'SERVICE DETAIL'

                If lCheck Then
                    rService = FillServiceDetailFormat2(rService)
                    rService.Style.GridLines.All = LineDef.Default
                    rService.Style.GridLines.Horz = LineDef.Default
                    rService.Style.GridLines.Vert = LineDef.Default
                End If
            End If

        End If

        'SIGNATURE AREA'

        Dim rTotal As C1.C1Preview.RenderTable
        Dim rSignature As C1.C1Preview.RenderTable

        Dim rBlank2 As C1.C1Preview.RenderTable
        ' This outer table holds the signature paragraph in column 0 and the totals in column 1,
        ' 3mm below the details.
        rBlank2 = New RenderTable(Pdoc)
        rBlank2.Style.Spacing.Top = "3mm"

        rSignature = New RenderTable(Pdoc)
        rSignature = FillSigNature(rSignature)

        rTotal = New RenderTable(Pdoc)
        rTotal.Style.GridLines.All = LineDef.Default
        ' Grid lines are set before FillTotals runs, and FillTotals receives the table in that
        ' state.
        rTotal = FillTotals(rTotal)

        rBlank2.Cells(0, 0).RenderObject = rSignature
        rBlank2.Cells(0, 1).RenderObject = rTotal

        ' With column 1 and the totals table set to automatic sizing, the totals column shrinks to
        ' fit its content.
        rBlank2.Cols(1).SizingMode = TableSizingModeEnum.Auto
        rTotal.Width = Unit.Auto
        rTotal.ColumnSizingMode = TableSizingModeEnum.Auto

        'RENDER BODY

        Pdoc.RenderBlock(rHead)

        ' Blocks render in this order: header, work requested, service, detail heading, labour or
        ' combined detail, parts (formats 2 and 4 only), then the footer.
        If ChkWorkRequested.Checked And nOrdNum > 0 Then
            If lWorReq Then
                Pdoc.RenderBlock(rWorReq)
            End If
        End If

        ' The service table is filled and rendered under the same lCheck condition. An unfilled
        ' rService is never emitted.
        If lCheck Then
            Pdoc.RenderBlock(rService)
        End If

        Pdoc.RenderBlock(rBlank)

        Pdoc.RenderBlock(rLabDetail)

        ' Only these two formats build a separate parts table worth rendering.
        If cInvFormat = "FORMAT 2" Or cInvFormat = "FORMAT 4" Then
            Pdoc.RenderBlock(rPartsDetail)
        End If

        Pdoc.RenderBlock(rBlank2)

    End Sub

    ''' <summary>
    ''' Builds a labour-only body with the same header and footer as MakeBody. It has no format
    ''' branching, no service or parts tables, and no caption text in the detail heading.
    ''' FillWORequest runs even when the order number is zero, and its table is rendered only if the
    ''' check at render time finds WORDDET rows.
    ''' </summary>
    Private Sub MakeLabourBody()

        Dim rHead As C1.C1Preview.RenderTable
        rHead = New RenderTable(Pdoc)

        rHead.PageNumberingChange = New PageNumberingChange(PageNumberingChangeModeEnum.Set, 1)
        With rHead
            .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
            .Rows(0).CellStyle.Padding.All = "1mm"
            .RowGroups(0, 2).Header = TableHeaderEnum.Page
            .RowGroups(0, 2).PageHeader = True
            .Rows(0).Style.Borders.Top = LineDef.Default
            .Rows(0).Style.Borders.Bottom = LineDef.Default
            .Rows(0).Style.Borders.Right = LineDef.Default
            .Rows(0).Style.Borders.Left = LineDef.Default
            .Cells(0, 1).Style.Borders.Left = LineDef.Default
            .Rows(0).Style.BackColor = Color.LightGray
            .Cells(0, 0).Text = "CUSTOMER INFORMATION"
            .Cells(0, 1).Text = "VEHICLE INFORMATION"
            .Rows(0).Style.FontBold = True

            ' When lColor is set, the header captions print in red.
            If lColor Then
                .Rows(0).Style.TextColor = Color.Red
            Else
                .Rows(0).Style.TextColor = Color.Black
            End If

        End With

        Dim rCust As C1.C1Preview.RenderTable
        rCust = New RenderTable(Pdoc)

        rCust = FillCustInfo(rCust)

        Dim rVehicle As C1.C1Preview.RenderTable
        rVehicle = New RenderTable(Pdoc)
        rVehicle = FillVehicleInfo(rVehicle)

        rHead.Cells(1, 0).RenderObject = rCust
        rHead.Cells(1, 1).RenderObject = rVehicle


        'blank line
        Dim rBlank As C1.C1Preview.RenderTable
        rBlank = New RenderTable(Pdoc)
        rBlank.Style.Spacing.Top = "2mm"

        ' Here rBlank gets no caption text, so both of its rows carry only lines and the 1mm gap.
        rBlank.RowGroups(0, 1).PageHeader = True
        rBlank.RowGroups(0, 1).Header = TableHeaderEnum.Page

        rBlank.Style.GridLines.All = LineDef.Default
        rBlank.Rows(0).Style.GridLines.Left = LineDef.Empty
        rBlank.Rows(0).Style.GridLines.Right = LineDef.Empty
        rBlank.Rows(1).Style.GridLines.Left = LineDef.Empty
        rBlank.Rows(1).Style.GridLines.Right = LineDef.Empty
        rBlank.Rows(1).Style.GridLines.Vert = LineDef.Empty
        rBlank.Rows(1).Height = "1mm"
        rBlank.Rows(0).Style.FontBold = True

        'WORK REQUESTED

        Dim rWorReq As C1.C1Preview.RenderTable
        rWorReq = New RenderTable(Pdoc)

        Dim nOrdNum As Long = DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "OrderNum")

        If Not lHoriZontal Then
            rWorReq.Style.GridLines.All = LineDef.Default
            rWorReq.Style.GridLines.Horz = LineDef.Empty
            rWorReq.Style.GridLines.Vert = LineDef.Default
        Else
            rWorReq.Style.GridLines.All = LineDef.Default
            rWorReq.Style.GridLines.Horz = LineDef.Default
            rWorReq.Style.GridLines.Vert = LineDef.Default
        End If

        ' FillWORequest runs before any existence check. If no WORDDET rows match, the table has
        ' only its heading row.
        rWorReq = FillWORequest(rWorReq, nOrdNum)

        'LABOR DETAIL'

        Dim rLabDetail As C1.C1Preview.RenderTable
        rLabDetail = New RenderTable(Pdoc)
        ' FillLabourDetail is used here, unlike the Format2 fill helpers in MakeBody.
        rLabDetail = FillLabourDetail(rLabDetail)

        If Not lHoriZontal Then
            rLabDetail.Style.GridLines.All = LineDef.Default
            rLabDetail.Style.GridLines.Horz = LineDef.Empty
            rLabDetail.Style.GridLines.Vert = LineDef.Default
        Else
            rLabDetail.Style.GridLines.All = LineDef.Default
            rLabDetail.Style.GridLines.Horz = LineDef.Default
            rLabDetail.Style.GridLines.Vert = LineDef.Default
        End If

        'SIGNATURE AREA'

        Dim rTotal As C1.C1Preview.RenderTable
        Dim rSignature As C1.C1Preview.RenderTable

        Dim rBlank2 As C1.C1Preview.RenderTable
        rBlank2 = New RenderTable(Pdoc)
        rBlank2.Style.Spacing.Top = "3mm"

        rSignature = New RenderTable(Pdoc)
        rSignature = FillSigNature(rSignature)

        rTotal = New RenderTable(Pdoc)
        rTotal.Style.GridLines.All = LineDef.Default
        ' Totals are filled the same way as in MakeBody, and both footers are laid out
        ' identically.
        rTotal = FillTotals(rTotal)

        rBlank2.Cells(0, 0).RenderObject = rSignature
        rBlank2.Cells(0, 1).RenderObject = rTotal

        rBlank2.Cols(1).SizingMode = TableSizingModeEnum.Auto
        rTotal.Width = Unit.Auto
        rTotal.ColumnSizingMode = TableSizingModeEnum.Auto

        'RENDER BODY

        Pdoc.RenderBlock(rHead)

        ' The WORDDET existence check happens here at render time, after the table has already
        ' been filled.
        If ChkWorkRequested.Checked And nOrdNum > 0 Then
            If DBFOpen.CheckIfRecordExistsInt64("WORDDET", "ORDERNUM", nOrdNum) Then
                Pdoc.RenderBlock(rWorReq)
            End If
        End If


        Pdoc.RenderBlock(rBlank)
        Pdoc.RenderBlock(rLabDetail)
        Pdoc.RenderBlock(rBlank2)

    End Sub

    ''' <summary>
    ''' Formats and fills the work requested table, then returns the same table. Row 0 is a gray
    ''' bold caption spanning two columns, and each WORDDET row for the order adds one spanned line
    ''' of JOBDET text from row 1 onward. RowGroups(0, 2) covers rows 0 and 1, so the first job line
    ''' repeats on each page together with the caption.
    ''' </summary>
    Private Function FillWORequest(rDetail As C1.C1Preview.RenderTable, nOrdNum As Long) As C1.C1Preview.RenderTable

        rDetail.CellStyle.Padding.All = "1mm"

        rDetail.Style.FontSize = 9
        rDetail.RowGroups(0, 2).Header = TableHeaderEnum.Page
        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray

        rDetail.Cells(0, 0).SpanCols = 2
        rDetail.Cells(0, 0).Text = "WORK REQUESTED / PARTS"
        rDetail.Rows(0).Style.GridLines.Top = LineDef.Default
        rDetail.Rows(0).Style.GridLines.Bottom = LineDef.Default
        rDetail.Cols(0).SizingMode = TableSizingModeEnum.Auto

        rDetail.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        rDetail.Rows(0).Style.FontBold = True

        Dim nRow As Integer = 1

        Dim lError As Boolean = True
        Dim ds As DataSet = New DataSet()
        ' ORDERNUM is compared against the Long value written as a numeric literal.
        Dim cSql As String = "SELECT * FROM WORDDET WHERE ORDERNUM = " & nOrdNum

        ' Repeats the query until it succeeds or the user cancels. Each failure shows a message box
        ' offering to retry.
        While lError = True
            Try
                Dim dataadapter As New VistaDBDataAdapter()
                dataadapter.SelectCommand = New VistaDBCommand(cSql.ToString, SysVar.TConn)
                dataadapter.Fill(ds, "WORDDET")
                lError = False
                dataadapter.Dispose()
            Catch ex As Exception
                ' On Cancel, an empty WORDDET table is added if Fill never created one. The loop
                ' below then sees zero rows instead of finding no table.
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Work Order Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lError = False
                    If Not ds.Tables.Contains("WORDDET") Then ds.Tables.Add("WORDDET")
                End If
            End Try
        End While

        Dim ii As Integer
        ' When there are no rows, the upper bound is -1 and the loop body never runs.
        For ii = 0 To ds.Tables("WORDDET").Rows.Count - 1

            rDetail.Cells(nRow, 0).SpanCols = 2
            rDetail.Cells(nRow, 0).Text = ds.Tables("WORDDET").Rows(ii).Item("JOBDET").ToString.Trim

            rDetail.Cells(nRow, 0).Style.TextColor = Color.Black
            ' Each job line uses bold 9pt Times New Roman, replacing the table's plain 9pt font
            ' for that cell.
            rDetail.Cells(nRow, 0).Style.Font = New Font("TIMES NEW ROMAN", 9, FontStyle.Bold)

            If Not lHoriZontal Then
                ' Without horizontal mode, the line under each job row is cleared, so all job
                ' lines appear as one block.
                rDetail.Rows(nRow).Style.GridLines.Horz = LineDef.Empty
            End If

            nRow = nRow + 1

        Next
        ds.Dispose()

        Return rDetail

    End Function

    ''' <summary>
    ''' Composes a single paragraph and places it in cell (0,0) of rSig. In order, it holds the tax
    ''' note, terms with any overdue charge, an "Invoiced by" line, the mechanic, the work order and
    ''' P/O line, notes, and the outstanding balance. Segments added with sty are bold; the terms
    ''' line is not.
    ''' </summary>
    Private Function FillSigNature(rSig As C1.C1Preview.RenderTable) As C1.C1Preview.RenderTable
        Dim rPara As New RenderParagraph(Pdoc)
        Dim sty As C1.C1Preview.Style = rPara.Style.Children.Add()
        sty.FontBold = True

        ' Both GST and HST text lead to GetTaxText("GST", ...). The invoice date is used when
        ' present, and today's date when InvDate is null.
        If SysVar.iGstText.ToString.Trim.ToUpper = "GST" Or SysVar.iGstText.ToString.Trim.ToUpper = "HST" Then
            If Not SysVar.TInvoiceTable.Get("InvDate").IsNull Then
                rPara.Content.AddText("All items subject to " & SysFunc.GetTaxText("GST", CDate(SysVar.TInvoiceTable.Get("InvDate").Value)).ToString.Trim & vbCrLf, sty)
            Else
                rPara.Content.AddText("All items subject to " & SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & vbCrLf, sty)
            End If
        End If

        ' A positive Interest value is appended after the terms. For example, 1234.5 formats as
        ' "$1,234.50", and 0 or less leaves the terms alone.
        If DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Interest") > 0 Then
            rPara.Content.AddText(cInvTerms.ToString.Trim & "         Overdue Charges Included: " & Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Interest"), "$###,###,##0.00") & vbCrLf & vbCrLf)
        Else
            rPara.Content.AddText(cInvTerms.ToString.Trim & vbCrLf & vbCrLf)
        End If

        rPara.Content.AddText("Invoiced by: ________________________________" & vbCrLf & vbCrLf, sty)

        If ChkMech.Checked Then
            rPara.Content.AddText("Service By: " & DBFOpen.GetStrData(SysVar.TInvoiceTable, "Mech").ToString.Trim & vbCrLf & vbCrLf, sty)
        End If

        ' CLng needs the Invoice field to hold numeric text, and text that does not convert raises
        ' an exception here.
        Dim cPO As String = DBFOpen.ReturnPONumbersByInvoice(CLng(DBFOpen.GetStrData(SysVar.TInvoiceTable, "Invoice"))).ToString.Trim
        Dim cOrdNum As String = ""

        If DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "OrderNum") > 0 Then
            ' For example, OrderNum 1234 gives "Work Order #: 1234". When there is no order number
            ' but P/O numbers exist, the text starts with two spaces, which the Trim before output
            ' removes.
            cOrdNum = "Work Order #: " & Format(DBFOpen.GetInt64Data(SysVar.TInvoiceTable, "OrderNum"), "########0")
        End If

        If cPO.ToString.Trim.Length > 0 Then
            cOrdNum = cOrdNum + "  Parts P/O #: " & cPO.ToString.Trim
        End If

        If cOrdNum.ToString.Trim.Length > 0 Then
            rPara.Content.AddText(cOrdNum.ToString.Trim & vbCrLf & vbCrLf, sty)
        End If

        If TxtNotes.Text.ToString.Trim.Length > 0 Then
            rPara.Content.AddText(TxtNotes.Text.ToString.Trim & vbCrLf, sty)
        End If

        ' The balance line needs all of these: the print is not a statement, the outstanding box
        ' is checked, a customer id is present, and the invoice status is CLOSED. When IsItSTCInv
        ' is true, one more line break follows the balance.
        If cStat.ToString.Trim.ToUpper <> "STATEMENT" Then
            If ChkOutstanding.Checked And DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString.Trim.Length > 0 Then
                If DBFOpen.GetStrData(SysVar.TInvoiceTable, "InvStat").ToString.Trim = "CLOSED" Then
                    If IsItSTCInv() Then
                        rPara.Content.AddText("Total outstanding - including this Invoice: " & Format(SysFunc.GetCustomerBalance(DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString), "$###,###,##0.00") & vbCrLf & vbCrLf, sty)
                    Else
                        rPara.Content.AddText("Total outstanding - including this Invoice: " & Format(SysFunc.GetCustomerBalance(DBFOpen.GetStrData(SysVar.TInvoiceTable, "Cust_Id").ToString), "$###,###,##0.00") & vbCrLf, sty)
                    End If
                End If
            End If

        End If

        ' Positions SysVar.TInvoiceTable on invoice nInvoice again before returning, so later
        ' reads take that invoice's fields.
        SysVar.TInvoiceTable.Find("INVOICE:" & nInvoice, "INVOICE_INVOICE", False, False)
        rSig.Cells(0, 0).RenderObject = rPara
        rSig.Cells(0, 0).Style.TextAlignVert = AlignVertEnum.Center
        ' The paragraph is centered vertically in its cell, with line spacing set to 150.
        rSig.Cells(0, 0).Style.LineSpacing = 150

        Return rSig

    End Function

#End Region


    ''' <summary>
    ''' Draws a bold rectangle with corners (1.2, 7.7) and (4.2, 8.7) in document units, and writes
    ''' five text lines inside it at fixed offsets. The two title lines use whatever Pdoc.Style
    ''' holds on entry. After that, the shared style is set to black and bold, and it ends blue with
    ''' FontBold still true, which affects later text rendered with Pdoc.Style.
    ''' </summary>
    Private Sub STCBox()

        Pdoc.RenderDirectLine(1.2, 7.7, 4.2, 7.7, LineDef.DefaultBold)
        Pdoc.RenderDirectLine(1.2, 7.7, 1.2, 8.7, LineDef.DefaultBold)
        Pdoc.RenderDirectLine(4.2, 7.7, 4.2, 8.7, LineDef.DefaultBold)
        Pdoc.RenderDirectLine(1.2, 8.7, 4.2, 8.7, LineDef.DefaultBold)

        Pdoc.RenderDirectText(1.3, 7.75, "NEW JERSEY MOTOR VEHICLE SERVICES", 3.8, 0.14, Pdoc.Style)
        Pdoc.RenderDirectText(1.3, 7.88, "PRIVATE INSPECTION FACILITY CENTER", 3.8, 0.14, Pdoc.Style)

        Pdoc.Style.TextColor = Color.Black
        Pdoc.Style.FontBold = True

        Dim cText As String = "PIF LICENSE #:  " & cPifNum.ToString.Trim
        Pdoc.RenderDirectText(1.3, 8.1, cText.ToString, 3.8, 0.14, Pdoc.Style)

        cText = "STICKER NUMBER:  " & DBFOpen.GetStrData(SysVar.TInvoiceTable, "Inspection_No").ToString.Trim
        Pdoc.RenderDirectText(1.3, 8.3, cText.ToString, 3.8, 0.14, Pdoc.Style)

        ' With a null inspection date, only the "DATE:" label prints. Otherwise the date uses the
        ' pattern "MMM dd,yyyy".
        If Not SysVar.TInvoiceTable.Get("Inspection_Date").IsNull Then
            cText = "DATE:  " & Format(SysVar.TInvoiceTable.Get("Inspection_Date").Value, "MMM dd,yyyy")
        Else
            cText = "DATE:  "
        End If
        Pdoc.RenderDirectText(1.3, 8.5, cText.ToString, 3.8, 0.14, Pdoc.Style)

        ' Only the text color is changed here; the bold setting from above stays on the shared
        ' style.
        Pdoc.Style.TextColor = Color.Blue


    End Sub

End Class
