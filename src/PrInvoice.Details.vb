' Builds the line-item tables of an invoice preview by filling C1 RenderTable objects from the
' INVPART, INVLAB and INVCALL tables for the current nInvoice. GetPartLabLines counts an invoice's
' part or labour rows. FillLabourDetail and FillPartsDetail use those counts to size string
' arrays, load the rows into the arrays and then write them into table rows.
' FillServiceDetailFormat2 writes service-call rows straight from its query and accumulates the
' class totals nServiceAmt, nTravelTime and nFormat2Lines as it goes. Every query runs inside the
' same Retry/Cancel loop. On Cancel that loop leaves an empty table, so the later row loops simply
' run zero times.
Option Compare Text

Imports C1.C1Preview

Partial Public Class PrInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read in this file only by FillPartsDetail, where True sorts parts by DETID alone instead of
    ''' by PARTGROUP then DETID.
    ''' </summary>
    Private lSyveNix As Boolean

    ''' <summary>
    ''' Returns the number of INVPART rows for nInvoice when cWh is "PARTS" after trimming, and the
    ''' INVLAB row count for any other value, such as "LABOUR". The count comes from stepping
    ''' through the filled rows, so it equals Rows.Count. After a cancelled query the count is 0.
    ''' </summary>
    Private Function GetPartLabLines(cWh As String) As Integer

        Dim nLineCount As Integer
        nLineCount = 0

        ' Option Compare Text already makes this comparison case-insensitive, so "parts" and
        ' "Parts" also take this branch.
        If cWh.ToString.Trim.ToUpper = "PARTS" Then

            'INVPART

            Dim lTryAgain As Boolean = True
            Dim InvPartDataSet As New DataSet
            ' Only the INVOICE column is selected because only the number of rows is used.
            Dim cSQLCmd As String = "SELECT INVOICE FROM INVPART WHERE INVOICE = " & nInvoice
            Dim r As Integer


            ' The loop ends after Fill succeeds or the user cancels. Each failure shows a message box
            ' and, on Retry, runs the same query again.
            Do While lTryAgain
                Try
                    Dim InvPartDataAdapter = New VistaDB.Provider.VistaDBDataAdapter With _
                                   {.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)}
                    InvPartDataAdapter.Fill(InvPartDataSet, "INVPART")
                    lTryAgain = False
                    InvPartDataAdapter.Dispose()
                Catch ex As Exception
                    ' Cancel ends the loop and Retry repeats the same query. The message box
                    ' blocks until the user picks one.
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Parts Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lTryAgain = False
                        ' The table is added so that Tables("INVPART") below finds an empty table
                        ' instead of a missing one. The count then becomes 0.
                        If Not InvPartDataSet.Tables.Contains("INVPART") Then InvPartDataSet.Tables.Add("INVPART")
                    End If
                End Try
            Loop

            For r = 0 To InvPartDataSet.Tables("INVPART").Rows.Count - 1
                nLineCount += 1
            Next r

            InvPartDataSet.Dispose()


        Else

            'INVLAB

            Dim lTryAgain As Boolean = True
            Dim InvLabDataSet As New DataSet
            Dim cSQLCmd As String = "SELECT INVOICE FROM INVLAB WHERE INVOICE = " & nInvoice
            Dim r As Integer


            Do While lTryAgain
                Try
                    Dim InvLabDataAdapter = New VistaDB.Provider.VistaDBDataAdapter With _
                                   {.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)}
                    InvLabDataAdapter.Fill(InvLabDataSet, "INVLAB")
                    lTryAgain = False
                    InvLabDataAdapter.Dispose()
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Labor Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lTryAgain = False
                        If Not InvLabDataSet.Tables.Contains("INVLAB") Then InvLabDataSet.Tables.Add("INVLAB")
                    End If
                End Try
            Loop

            For r = 0 To InvLabDataSet.Tables("INVLAB").Rows.Count - 1
                nLineCount += 1
            Next r

            InvLabDataSet.Dispose()


        End If

        Return nLineCount

    End Function

    ''' <summary>
    ''' Fills a three-column labour table with description, hours and amount. Row 0 is the header
    ''' and labour rows are written from row 2. The array is sized from GetPartLabLines("LABOUR")
    ''' before this method runs its own INVLAB query.
    ''' </summary>
    Private Function FillLabourDetail(rDetail As RenderTable) As RenderTable

        rDetail.CellStyle.Padding.All = "1mm"
        rDetail.Style.FontSize = 9
        ' Marks row 0 as a page header so the column titles repeat on each printed page.
        rDetail.RowGroups(0, 1).PageHeader = True

        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        rDetail.Rows(0).Style.GridLines.Top = LineDef.Default
        rDetail.Rows(0).Style.GridLines.Bottom = LineDef.Default
        rDetail.Cells(0, 0).Text = "DESCRIPTION OF WORK"
        rDetail.Cells(0, 1).Text = "HOURS"
        rDetail.Cells(0, 2).Text = "AMOUNT"

        ' Star sizing lets the description column take the width left after the fixed hours and
        ' amount columns.
        rDetail.Cols(0).SizingMode = TableSizingModeEnum.Star
        rDetail.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Left
        rDetail.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Cols(1).Width = 0.9
        rDetail.Cols(2).Width = 1.4
        rDetail.Rows(0).Style.FontBold = True

        rDetail.Cols(0).Style.WordWrap = True
        ' Data starts at row 2, so nothing in this method writes to row 1.
        Dim nCurrentRow As Integer = 2

        'Get Labour Detail
        Dim nLabLines As Integer = GetPartLabLines("LABOUR")

        ' Forces at least one row, so an invoice with no labour still prints one row of blank
        ' cells.
        If nLabLines = 0 Then
            nLabLines = 1
        End If

        Dim nEmp As Integer
        ' The array is used from index 1 in both dimensions, and row 0 and column 0 stay unused.
        ' For example, 3 labour rows give a 4 by 4 array with rows 1 to 3 filled.
        Dim LaBoUr(nLabLines, 3) As String
        For nEmp = 1 To nLabLines
            LaBoUr(nEmp, 1) = " "
            LaBoUr(nEmp, 2) = " "
            LaBoUr(nEmp, 3) = " "
        Next

        Dim lTryAgain As Boolean = True
        Dim InvLabDataSet As New DataSet
        ' This query must match the filter in GetPartLabLines. If it returned more rows than that
        ' count, the fill loop below would index past the array.
        Dim cSQLCmd As String = "SELECT INVOICE, DESCRIPT, HOURS, PRICE FROM INVLAB WHERE INVOICE = " & nInvoice
        Dim r As Integer


        Do While lTryAgain
            Try
                Dim InvLabDataAdapter = New VistaDB.Provider.VistaDBDataAdapter With _
                               {.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)}
                InvLabDataAdapter.Fill(InvLabDataSet, "INVLAB")
                lTryAgain = False
                InvLabDataAdapter.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Labor Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                    If Not InvLabDataSet.Tables.Contains("INVLAB") Then InvLabDataSet.Tables.Add("INVLAB")
                End If
            End Try
        Loop

        ' Array rows are filled from 1 upward. Any rows not reached keep the single-space
        ' placeholder, which Trim turns into an empty cell.
        nEmp = 1
        For r = 0 To InvLabDataSet.Tables("INVLAB").Rows.Count - 1
            LaBoUr(nEmp, 1) = InvLabDataSet.Tables("INVLAB").Rows(r)("DESCRIPT").ToString.Trim
            ' The hours format keeps thousands separators and up to two decimals without padding,
            ' so 2.5 prints as 2.5.
            LaBoUr(nEmp, 2) = Format(InvLabDataSet.Tables("INVLAB").Rows(r)("HOURS"), "###,###.##")
            ' For example, 1234.5 is formatted as $1,234.50.
            LaBoUr(nEmp, 3) = Format(InvLabDataSet.Tables("INVLAB").Rows(r)("PRICE"), "$###,###,##0.00")
            nEmp = nEmp + 1
        Next r

        InvLabDataSet.Dispose()

        ' The top and bottom lines are set only on the first data row. The horizontal lines of the
        ' later rows depend on lHoriZontal inside the loop.
        rDetail.Rows(nCurrentRow).Style.GridLines.Top = LineDef.Default

        If lHoriZontal = True Then
            rDetail.Rows(nCurrentRow).Style.GridLines.Bottom = LineDef.Default
        Else
            rDetail.Rows(nCurrentRow).Style.GridLines.Bottom = LineDef.Empty
        End If


        ' One table row is written per array row, from row 2 through row nLabLines + 1.
        For nEmp = 1 To nLabLines
            rDetail.Rows(nCurrentRow).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
            rDetail.Cells(nCurrentRow, 0).Text = LaBoUr(nEmp, 1).ToString.Trim
            rDetail.Cells(nCurrentRow, 1).Text = LaBoUr(nEmp, 2).ToString.Trim
            rDetail.Cells(nCurrentRow, 2).Text = LaBoUr(nEmp, 3).ToString.Trim

            ' Without horizontal lines, each data row's inner horizontal grid lines are cleared so
            ' the rows run together.
            If lHoriZontal = False Then
                rDetail.Rows(nCurrentRow).Style.GridLines.Horz = LineDef.Empty
            End If
            nCurrentRow = nCurrentRow + 1
        Next

        ' Padding is skipped only when the license code equals this fixed value.
        If SysVar.iLicCode.ToString.Trim <> "H432DG65DG761266" Then
            If nLabLines <= 2 Then
                ' This adds 3 - nLabLines extra rows, so short labour lists fill three data rows.
                ' One line gets two blank rows and two lines get one. The loop index is reused
                ' only as a counter.
                For nEmp = nLabLines To 2
                    rDetail.Cells(nCurrentRow, 1).Text = " "
                    nCurrentRow = nCurrentRow + 1
                Next
            End If
        End If

        Return rDetail

    End Function

    ''' <summary>
    ''' Builds a seven-column table. Parts go in columns 0 to 3 (qty, description, each, amount) and
    ''' labour goes in columns 4 to 6 (description, hours, amount). Each printed row pairs the nth
    ''' part with the nth labour line.
    ''' </summary>
    Private Function FillPartsDetail(rDetail As RenderTable) As RenderTable

        rDetail.CellStyle.Padding.All = "1mm"
        rDetail.Style.FontSize = 9
        rDetail.RowGroups(0, 1).PageHeader = True

        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        rDetail.Rows(0).Style.GridLines.Top = LineDef.Default
        rDetail.Rows(0).Style.GridLines.Bottom = LineDef.Default
        rDetail.Cells(0, 0).Text = "QTY"
        rDetail.Cells(0, 1).Text = "DESCRIPTION"
        rDetail.Cells(0, 2).Text = "EACH"
        rDetail.Cells(0, 3).Text = "AMOUNT"
        rDetail.Cells(0, 4).Text = "DESCRIPTION"
        rDetail.Cells(0, 5).Text = "HOURS"
        rDetail.Cells(0, 6).Text = "AMOUNT"

        ' Star sizing is applied to the numeric columns 0, 2, 3, 5 and 6. Columns 1 and 4 are not
        ' given a sizing mode here.
        rDetail.Cols(0).SizingMode = TableSizingModeEnum.Star
        rDetail.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Cols(2).SizingMode = TableSizingModeEnum.Star
        rDetail.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Cols(3).SizingMode = TableSizingModeEnum.Star
        rDetail.Cols(3).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Cols(5).SizingMode = TableSizingModeEnum.Star
        rDetail.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Cols(6).SizingMode = TableSizingModeEnum.Star
        rDetail.Cols(6).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Rows(0).Style.FontBold = True
        rDetail.Cols(1).Style.WordWrap = True
        rDetail.Cols(5).Style.WordWrap = True
        ' Unlike FillLabourDetail, data starts directly under the header in row 1.
        Dim nCurrentRow As Integer = 1

        'Get Parts
        Dim nPartLines As Integer = GetPartLabLines("PARTS")

        'Get Labour Detail
        Dim nLabLines As Integer = GetPartLabLines("LABOUR")

        ' The row count is the larger of the two lists, so both sides fit. For example, 3 parts
        ' and 5 labour lines give 5 rows, and parts cells in rows 4 and 5 stay blank.
        If nPartLines > nLabLines Then
            nLabLines = nPartLines
        End If

        If nLabLines = 0 Then
            nLabLines = 1
        End If

        Dim nEmp As Integer
        ' Columns 1 to 4 hold part text and columns 5 to 7 hold labour text. Index 0 in each
        ' dimension is unused.
        Dim PaRtS(nLabLines, 7) As String
        For nEmp = 1 To nLabLines
            PaRtS(nEmp, 1) = " "
            PaRtS(nEmp, 2) = " "
            PaRtS(nEmp, 3) = " "
            PaRtS(nEmp, 4) = " "
            PaRtS(nEmp, 5) = " "
            PaRtS(nEmp, 6) = " "
            PaRtS(nEmp, 7) = " "
        Next

        Dim lTryAgain As Boolean = True
        Dim InvPartDataSet As New DataSet
        ' DETID and PARTGROUP are selected only for sorting. Just QTY, DESCRIPT, EACH and PRICE
        ' are written to the array.
        Dim cSQLCmd As String = "SELECT INVOICE, DETID, PARTGROUP, QTY, DESCRIPT, EACH, PRICE FROM INVPART WHERE INVOICE = " & nInvoice
        Dim r As Integer

        ' When lSyveNix is set, parts print in DETID order only. Otherwise they are grouped by
        ' PARTGROUP first.
        If lSyveNix = True Then
            cSQLCmd = cSQLCmd & " ORDER BY DETID"
        Else
            cSQLCmd = cSQLCmd & " ORDER BY PARTGROUP, DETID"
        End If

        Do While lTryAgain
            Try
                Dim InvPartDataAdapter = New VistaDB.Provider.VistaDBDataAdapter With _
                               {.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)}
                InvPartDataAdapter.Fill(InvPartDataSet, "INVPART")
                lTryAgain = False
                InvPartDataAdapter.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Parts Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                    If Not InvPartDataSet.Tables.Contains("INVPART") Then InvPartDataSet.Tables.Add("INVPART")
                End If
            End Try
        Loop

        ' Parts fill array rows 1 upward in query order, which is the ORDER BY chosen above.
        nEmp = 1
        For r = 0 To InvPartDataSet.Tables("INVPART").Rows.Count - 1
            PaRtS(nEmp, 1) = Format(InvPartDataSet.Tables("INVPART").Rows(r)("QTY"), "###,###,###")
            PaRtS(nEmp, 2) = InvPartDataSet.Tables("INVPART").Rows(r)("DESCRIPT").ToString.Trim
            PaRtS(nEmp, 3) = Format(InvPartDataSet.Tables("INVPART").Rows(r)("EACH"), "$###,###,##0.00")
            PaRtS(nEmp, 4) = Format(InvPartDataSet.Tables("INVPART").Rows(r)("PRICE"), "$###,###,##0.00")
            nEmp = nEmp + 1
        Next r

        InvPartDataSet.Dispose()

        ' nEmp is reset so labour lines also start at array row 1, beside the first part.
        nEmp = 1
        Dim InvLabDataSet As New DataSet
        lTryAgain = True
        ' This query has no ORDER BY, so labour lines appear in whatever order the provider
        ' returns them.
        cSQLCmd = "SELECT INVOICE, HOURS, DESCRIPT, PRICE FROM INVLAB WHERE INVOICE = " & nInvoice

        Do While lTryAgain
            Try
                Dim InvLabDataAdapter = New VistaDB.Provider.VistaDBDataAdapter With _
                               {.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCmd.ToString, SysVar.TConn)}
                InvLabDataAdapter.Fill(InvLabDataSet, "INVLAB")
                lTryAgain = False
                InvLabDataAdapter.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Labor Detail Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                    If Not InvLabDataSet.Tables.Contains("INVLAB") Then InvLabDataSet.Tables.Add("INVLAB")
                End If
            End Try
        Loop

        ' Because nLabLines is at least the labour count, these writes stay within the array as
        ' long as both queries agree with GetPartLabLines.
        For r = 0 To InvLabDataSet.Tables("INVLAB").Rows.Count - 1
            PaRtS(nEmp, 5) = InvLabDataSet.Tables("INVLAB").Rows(r)("DESCRIPT").ToString.Trim
            PaRtS(nEmp, 6) = Format(InvLabDataSet.Tables("INVLAB").Rows(r)("HOURS"), "###,###.##")
            PaRtS(nEmp, 7) = Format(InvLabDataSet.Tables("INVLAB").Rows(r)("PRICE"), "$###,###,##0.00")
            nEmp = nEmp + 1
        Next r

        rDetail.Rows(nCurrentRow).Style.GridLines.Top = LineDef.Default

        If lHoriZontal = True Then
            rDetail.Rows(nCurrentRow).Style.GridLines.Bottom = LineDef.Default
        Else
            rDetail.Rows(nCurrentRow).Style.GridLines.Bottom = LineDef.Empty
        End If


        ' Empty positions on either side print as empty cells, because " " trims to an empty
        ' string.
        For nEmp = 1 To nLabLines
            rDetail.Rows(nCurrentRow).Style.Font = New Drawing.Font("TIMES NEW ROMAN", 9, FontStyle.Regular)
            rDetail.Cells(nCurrentRow, 0).Text = PaRtS(nEmp, 1).ToString.Trim
            rDetail.Cells(nCurrentRow, 1).Text = PaRtS(nEmp, 2).ToString.Trim
            rDetail.Cells(nCurrentRow, 2).Text = PaRtS(nEmp, 3).ToString.Trim
            rDetail.Cells(nCurrentRow, 3).Text = PaRtS(nEmp, 4).ToString.Trim
            rDetail.Cells(nCurrentRow, 4).Text = PaRtS(nEmp, 5).ToString.Trim
            rDetail.Cells(nCurrentRow, 5).Text = PaRtS(nEmp, 6).ToString.Trim
            rDetail.Cells(nCurrentRow, 6).Text = PaRtS(nEmp, 7).ToString.Trim

            If lHoriZontal = False Then
                rDetail.Rows(nCurrentRow).Style.GridLines.Horz = LineDef.Empty
            End If
            nCurrentRow = nCurrentRow + 1
        Next

        ' The same license check as in FillLabourDetail, but here the minimum is five data rows.
        If SysVar.iLicCode.ToString.Trim <> "H432DG65DG761266" Then
            If nLabLines < 5 Then
                ' With 1 to 4 lines this adds 5 - nLabLines blank rows, so the table always shows
                ' 5 rows. For example, 2 lines plus 3 padding rows makes 5. With 5 or more lines
                ' nothing is added. nPartLines is only a loop counter here, because its count was
                ' already folded into nLabLines.
                For nPartLines = nLabLines To 4
                    rDetail.Cells(nCurrentRow, 1).Text = " "
                    If lHoriZontal = False Then
                        rDetail.Rows(nCurrentRow).Style.GridLines.Horz = LineDef.Empty
                    End If
                    nCurrentRow = nCurrentRow + 1
                Next
            End If
        End If

        Return rDetail

    End Function

    ''' <summary>
    ''' Writes one row per INVCALL record for the invoice under a two-row header. While doing so it
    ''' rebuilds the service and travel subtotals.
    ''' </summary>
    Private Function FillServiceDetailFormat2(rDetail As RenderTable) As RenderTable

        ' Both totals are reset on each call, so calling this method again recomputes them instead
        ' of adding twice. nFormat2Lines is not reset here.
        nServiceAmt = 0.0 : nTravelTime = 0.0
        rDetail.CellStyle.Padding.All = "1mm"
        rDetail.Style.FontSize = 9
        ' Both the title row and the column-title row repeat at the top of each page.
        rDetail.RowGroups(0, 2).PageHeader = True

        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        ' The title cell spans all six columns so the centred text is centred across the whole
        ' table.
        rDetail.Cells(0, 0).SpanCols = 6
        rDetail.Cells(0, 0).Style.TextAlignHorz = AlignHorzEnum.Center

        rDetail.Rows(0).Style.GridLines.Bottom = LineDef.Default
        rDetail.Cells(0, 0).Text = "SERVICE CALL DETAIL"

        ' When lColor is set, the title text is red. Otherwise it stays black.
        If lColor Then
            rDetail.Rows(0).Style.TextColor = Color.Red
        Else
            rDetail.Rows(0).Style.TextColor = Color.Black
        End If

        rDetail.Rows(0).Style.FontBold = True

        rDetail.Cells(1, 0).Text = "Call Date"
        rDetail.Cells(1, 1).Text = "Service Type"
        rDetail.Cells(1, 2).Text = "Mileage/Hours"
        rDetail.Cells(1, 3).Text = "Description"
        rDetail.Cells(1, 4).Text = "Per Mileage/Hours"
        rDetail.Cells(1, 5).Text = "Amount"

        rDetail.Cells(1, 1).Style.TextAlignHorz = AlignHorzEnum.Center
        rDetail.Cells(1, 2).Style.TextAlignHorz = AlignHorzEnum.Center
        rDetail.Cells(1, 4).Style.TextAlignHorz = AlignHorzEnum.Center
        rDetail.Cells(1, 5).Style.TextAlignHorz = AlignHorzEnum.Center

        rDetail.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(4).Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Cols(5).Style.TextAlignHorz = AlignHorzEnum.Right

        rDetail.Rows(1).Style.TextColor = Color.Black
        rDetail.Rows(1).Style.BackColor = Color.LightGray
        rDetail.Cols(0).Width = 1.0
        rDetail.Cols(1).Width = 1.2
        rDetail.Cols(2).Width = 1.0
        rDetail.Cols(3).Width = 4.5
        rDetail.Cols(4).Width = 1.3
        rDetail.Cols(5).Width = 1.2
        rDetail.Rows(1).Style.FontBold = True
        rDetail.Rows(1).Style.FontBold = True
        rDetail.Rows(1).Style.GridLines.Top = LineDef.Default
        If lHoriZontal = True Then
            rDetail.Rows(1).Style.GridLines.Bottom = LineDef.Default
        Else
            rDetail.Rows(1).Style.GridLines.Bottom = LineDef.Empty
        End If

        rDetail.Cols(1).Style.WordWrap = True

        ' Rows 0 and 1 are headers, so call records start at row 2.
        Dim nCurrentRow As Integer = 2
        Dim lTryAgain As Boolean = True
        Dim InvCallDataSet As New DataSet
        Dim cSQLCmd1 As String = "SELECT INVOICE, SERVICEDATE, SERVICETYPE, SUBTOT, PST, GST, HOURS, PERHOUR, TOTAL, DESCRIPT"
        cSQLCmd1 = cSQLCmd1.ToString & " FROM INVCALL WHERE INVOICE = " & nInvoice
        Do While lTryAgain
            Try
                Dim InvCallDataAdapter = New VistaDB.Provider.VistaDBDataAdapter With _
                               {.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLCmd1.ToString, SysVar.TConn)}
                InvCallDataAdapter.Fill(InvCallDataSet, "INVCALL")
                lTryAgain = False
                InvCallDataAdapter.Dispose()
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Invoice Service Call Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lTryAgain = False
                    If Not InvCallDataSet.Tables.Contains("INVCALL") Then InvCallDataSet.Tables.Add("INVCALL")
                End If
            End Try
        Loop

        For r As Integer = 0 To InvCallDataSet.Tables("INVCALL").Rows.Count - 1
            ' A null SERVICEDATE leaves the date cell empty. Other dates print like "Mar 05,
            ' 2021".
            If IsDBNull(InvCallDataSet.Tables("INVCALL").Rows(r)("SERVICEDATE")) = False Then
                rDetail.Cells(nCurrentRow, 0).Text = Format(InvCallDataSet.Tables("INVCALL").Rows(r)("SERVICEDATE"), "MMM dd, yyyy")
            End If
            rDetail.Cells(nCurrentRow, 1).Text = InvCallDataSet.Tables("INVCALL").Rows(r)("SERVICETYPE").ToString.Trim
            ' Zero hours leave the cell blank instead of printing 0.00.
            If Not (InvCallDataSet.Tables("INVCALL").Rows(r)("HOURS") = 0) Then
                rDetail.Cells(nCurrentRow, 2).Text = Format(InvCallDataSet.Tables("INVCALL").Rows(r)("HOURS"), "###,##0.00")
            End If
            ' SUBTOT of rows whose type is "SERVICE" adds to nServiceAmt, and every other type
            ' adds to nTravelTime. For example, service rows of 80 and 20 plus one travel row of
            ' 15 give 100 and 15.
            If InvCallDataSet.Tables("INVCALL").Rows(r)("SERVICETYPE").ToString.Trim.ToUpper = "SERVICE" Then
                nServiceAmt += InvCallDataSet.Tables("INVCALL").Rows(r)("SUBTOT")
            Else
                nTravelTime += InvCallDataSet.Tables("INVCALL").Rows(r)("SUBTOT")
            End If
            rDetail.Cells(nCurrentRow, 3).Text = InvCallDataSet.Tables("INVCALL").Rows(r)("DESCRIPT").ToString.Trim
            ' As with hours, a zero per-hour rate is left blank. The amount column is always
            ' printed, even when it is zero.
            If Not (InvCallDataSet.Tables("INVCALL").Rows(r)("PERHOUR") = 0) Then
                rDetail.Cells(nCurrentRow, 4).Text = Format(InvCallDataSet.Tables("INVCALL").Rows(r)("PERHOUR"), "$###,##0.00")
            End If
            rDetail.Cells(nCurrentRow, 5).Text = Format(InvCallDataSet.Tables("INVCALL").Rows(r)("SUBTOT"), "$###,###,##0.00")
            rDetail.Rows(nCurrentRow).Style.FontBold = False
            If lHoriZontal = False Then
                rDetail.Rows(nCurrentRow).Style.GridLines.Horz = LineDef.Empty
            End If
            nCurrentRow = nCurrentRow + 1
            ' Counts each call row written. Because the counter is not reset here, it adds up
            ' across calls.
            nFormat2Lines += 1
        Next r

        InvCallDataSet.Dispose()

        Return rDetail

    End Function

End Class
