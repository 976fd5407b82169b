' A Windows form that builds a sublet job request for one invoice and one sublet record, then
' previews it, prints it or exports it to PDF for e-mail. Load opens the SUBLET table and moves
' the shared invoice table and the sublet table onto the ids given to the constructor; the render
' builders then read those current rows. PrHead fills the C1 document by calling MakeHeader,
' MakeFooter and MakeBody once for each checked copy (vendor, office, accounting), setting cWhich
' before each pass. Each button handler calls PrHead, hands Pdoc to a preview form or exports it,
' then clears Pdoc so the next run starts empty. Closing the form disposes the document and closes
' the table.
Imports VistaDB.Engine
Imports VistaDB.Provider
Imports C1.C1Preview
Public Class PrSublet
    ''' <summary>
    ''' Invoice number from the constructor; it is used for the invoice lookup in Load, the
    ''' REFERENCE # cell and the e-mail subject.
    ''' </summary>
    Dim nInvoice As Long
    ''' <summary>
    ''' Copy label ("VENDOR", "OFFICE" or "ACCOUNTING") that PrHead sets before each MakeBody pass.
    ''' MakeBody calls ToString on it, so it must be set before MakeBody runs.
    ''' </summary>
    Private cWhich As String
    ''' <summary>
    ''' Sublet number from the constructor; it is used to position TSUBTable in Load and to select
    ''' the job lines in FillPartsDetail.
    ''' </summary>
    Private nSubLetId As Long
    ''' <summary>
    ''' Sublet table opened in Load and closed in FormClosing; its current row supplies the request
    ''' date, vendor id and the totals.
    ''' </summary>
    Private TSUBTable As VistaDB.DDA.IVistaDBTable
    ''' <summary>
    ''' Only stores the two ids; the record lookups run later in the Load handler.
    ''' </summary>
    Public Sub New(nInv As Long, nSub As Long)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        nSubLetId = nSub
        nInvoice = nInv

    End Sub
    ''' <summary>
    ''' Appends an empty table whose BreakBefore forces a new page, so the next copy added to the
    ''' body starts on its own page.
    ''' </summary>
    Private Sub InvPageBreak()
        Dim rt As RenderTable
        rt = New RenderTable(Pdoc)
        rt.BreakBefore = BreakEnum.Page
        Pdoc.Body.Children.Add(rt)
    End Sub
    ''' <summary>
    ''' Appends one complete copy per checked box to Pdoc.Body and never clears it, so callers must
    ''' call Pdoc.Clear afterwards. nPrinted only records that an earlier copy exists; any nonzero
    ''' value puts a break before the next copy. For example, with Vendor and Accounting checked,
    ''' the vendor pass sets nPrinted to 1, Office is skipped, and Accounting sees 1 &gt; 0 and
    ''' inserts a page break. With only Office checked, no break is added. With no box checked, the
    ''' body stays empty.
    ''' </summary>
    Private Sub PrHead()
        Dim nPrinted As Integer
        nPrinted = 0
        Pdoc.AllowNonReflowableDocs = True
        Pdoc.PageLayout.PageSettings.LeftMargin = ".3in"
        Pdoc.PageLayout.PageSettings.RightMargin = ".3in"
        Pdoc.PageLayout.PageSettings.TopMargin = ".3in"
        Pdoc.PageLayout.PageSettings.BottomMargin = ".3in"
        Pdoc.Style.FontName = "Times New Roman"
        Pdoc.Style.TextColor = Color.Blue
        ' MakeHeader and MakeFooter assign the document's page header and footer afresh on every
        ' pass. MakeBody then adds the body tables for the copy named by cWhich.
        If ChkVendor.Checked = True Then
            cWhich = "VENDOR"
            MakeHeader()
            MakeFooter()
            MakeBody()
            ' The document is generated after each copy, so every added copy is laid out before
            ' the next one is appended.
            Pdoc.Generate()
            nPrinted = 1
        End If
        If ChkOffice.Checked = True Then
            cWhich = "OFFICE"
            If nPrinted > 0 Then
                InvPageBreak()
            End If
            MakeHeader()
            MakeFooter()
            MakeBody()
            Pdoc.Generate()
            nPrinted = 2
        End If
        If ChkAccounting.Checked = True Then
            cWhich = "ACCOUNTING"
            If nPrinted > 0 Then
                InvPageBreak()
            End If
            MakeHeader()
            MakeFooter()
            MakeBody()
            Pdoc.Generate()
        End If
    End Sub


    ''' <summary>
    ''' Releases the render document and the sublet table when the form closes, clears the ids, then
    ''' forces a garbage collection.
    ''' </summary>
    Private Sub PrSublet_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Pdoc.Dispose()
        nInvoice = 0
        cWhich = Nothing
        nSubLetId = 0
        TSUBTable.Close()
        TSUBTable.Dispose()
        System.GC.Collect()
    End Sub
    ''' <summary>
    ''' Turns Enter into a Tab so that Enter moves to the next control; SuppressKeyPress keeps the
    ''' Enter key itself from reaching the focused control.
    ''' </summary>
    Private Sub PrSublet_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
            e.SuppressKeyPress = True
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the SUBLET table and loads the system logo, which MakeHeader later reads from the user
    ''' data path. It sets the tooltips, then positions both tables on the requested records so that
    ''' every later fill method reads the right rows.
    ''' </summary>
    Private Sub PrSublet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TSUBTable = DBFOpen.OpenOneFile("SUBLET")
        'Search for LOGO File and Load them
        SysFunc.LoadSysLogoFile()

        ToolTip.SetToolTip(ChkVendor, "Print Vendor Copy")
        ToolTip.SetToolTip(ChkAccounting, "Print Invoice Sublet Request for Accounting.")
        ToolTip.SetToolTip(ChkOffice, "Print Invoice Sublet Request for Office use")
        ToolTip.SetToolTip(BtnPrint, "Print Invoice Sublet Request directly to Printer")
        ToolTip.SetToolTip(BtnEMail, "E-Mail Invoice Sublet Request in PDF Format")
        ToolTip.SetToolTip(BtnPreview, "Preview Invoice Sublet Request")
        ToolTip.SetToolTip(BtnExit, "Close and Exit Print Invoice Sublet Request Screen")


        ChkAccounting.Checked = False
        ChkOffice.Checked = False
        ' Positions the shared invoice table on the keyed index; FillVehicleInfo reads plate,
        ' mileage and other fields from this current row. The key is built as text, for example
        ' invoice 1042 gives "INVOICE:1042".
        SysVar.TInvoiceTable.Find(("INVOICE:" & nInvoice), "INVOICE_INVOICE", False, False)
        ' Positions TSUBTable the same way, for example "SUBLETNO:7". MakeBody, FillCustInfo and
        ' FillTotals all read from the row found here.
        TSUBTable.Find(("SUBLETNO:" & nSubLetId), "SUBLET_SUBLETNO", False, False)

        ' The final default is the vendor copy only; office and accounting copies must be ticked
        ' by the user.
        ChkAccounting.Checked = False
        ChkOffice.Checked = False
        ChkVendor.Checked = True

        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' After a Yes, it disables the buttons and builds the document through PrHead. It exports the
    ''' document to SUBLET.PDF in the user data path, clears the document, looks up the vendor's
    ''' e-mail address, and opens the EMail form with that file name as the attachment. The buttons
    ''' are enabled again after the EMail form closes.
    ''' </summary>
    Private Sub BtnEMail_Click(sender As Object, e As EventArgs) Handles BtnEMail.Click
        If MsgBox("E-Mail Invoice Sublet Job Request in PDF format?", MsgBoxStyle.YesNo, "E-Mail Invoice Sublet Job Request") = vbYes Then
            BtnPreview.Enabled = False
            BtnExit.Enabled = False
            BtnPrint.Enabled = False
            BtnEMail.Enabled = False
            Cursor.Current = Cursors.WaitCursor
            Dim statusForm As FrmStatus = New FrmStatus
            statusForm.Show("Creating PDF File.... Please wait.....")
            PrHead()
            Pdoc.Export(SysFunc.ReturnUserDataPath.ToString & "SUBLET.PDF", True)
            Cursor.Current = Cursors.WaitCursor
            'Here lets close the processing form
            statusForm.Dispose()
            ' PrHead appends to the body, so the document is cleared here to keep a later preview
            ' or print from showing the copies twice.
            Pdoc.Clear()
            Dim cVendId As String
            Dim cVendorEMail As String = ""
            ' The vendor id is padded with FillInSpace to 20 characters, the same form
            ' FillCustInfo uses in its VENDOR query. If the sublet has no vendor, cVendorEMail
            ' stays empty and the EMail form opens without a recipient.
            If DBFOpen.GetStrData(TSUBTable, "Vendor").ToString.Trim.Length > 0 Then
                cVendId = DBFOpen.GetStrData(TSUBTable, "Vendor").ToString.Trim()
                cVendId = SysFunc.FillInSpace(cVendId.ToString, 20)
                cVendorEMail = DBFOpen.ReturnNameOrDecription("VENDOR", "VENDOR", cVendId.ToString, "EMAIL", "").ToString.Trim.ToLower
            End If
            'And here we want to provide a way to send the table as an e-mail report...
            'EMail prompt which will return result of full e-mail address....
            Dim cTableSub As String = "Invoice Sublet Job Request Attached in PDF format"
            ' Str puts a leading space before a positive number, so it is trimmed; for example,
            ' 1042 gives " 1042", which becomes "1042" in the subject.
            Dim cSubject As String = "Re: Invoice Sublet Job Request: " & Str(nInvoice).ToString.Trim
            Dim frmEMail As EMail = New EMail(cVendorEMail.ToString, " ", " ", cTableSub, "SUBLET.PDF", cSubject.ToString)
            frmEMail.ShowDialog(Me)
            frmEMail.Dispose()
            'Once the form is closed, if we print we need to then print file out....
            Me.Refresh()
            Cursor.Current = Cursors.Default
            BtnPreview.Enabled = True
            BtnExit.Enabled = True
            BtnEMail.Enabled = True
            BtnPrint.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it is shown modally and returns OK to the caller;
    ''' FormClosing then does the cleanup.
    ''' </summary>
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Builds the document, shows it in PreviewNew with False as the third argument, then clears
    ''' the document and collects memory. BtnPrint_Click follows the same steps and differs only in
    ''' passing True.
    ''' </summary>
    Private Sub BtnPreview_Click(sender As Object, e As EventArgs) Handles BtnPreview.Click
        Dim frmPreview As PreviewNew
        Cursor.Current = Cursors.WaitCursor
        PrHead()
        frmPreview = New PreviewNew(Pdoc, "Print Sublet Job Request", False)
        frmPreview.ShowDialog(Me)
        frmPreview.Dispose()
        Pdoc.Clear()
        System.GC.Collect()
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' The buttons are disabled while the document is built and the print dialog is open, then
    ''' enabled again afterwards.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Dim frmPreview As PreviewNew
        BtnPreview.Enabled = False
        BtnExit.Enabled = False
        BtnPrint.Enabled = False
        BtnEMail.Enabled = False
        Cursor.Current = Cursors.WaitCursor
        PrHead()
        frmPreview = New PreviewNew(Pdoc, "Print Sublet Job Request", True)
        frmPreview.ShowDialog(Me)
        frmPreview.Dispose()
        Pdoc.Clear()
        System.GC.Collect()
        Me.Focus()
        Cursor.Current = Cursors.Default
        BtnPreview.Enabled = True
        BtnExit.Enabled = True
        BtnPrint.Enabled = True
        BtnEMail.Enabled = True
    End Sub
    ''' <summary>
    ''' Builds the body of one copy from four tables, added in this order: the title and reference
    ''' table, the vendor and vehicle block, the job lines, and the signature and totals row.
    ''' </summary>
    Private Sub MakeBody()
        Dim myTable As RenderTable
        Dim oParts As RenderTable
        Dim oCust As RenderTable
        Dim oCustInfo As RenderTable
        Dim oView As RenderTable
        Dim oTotal As RenderTable
        Dim oSig As RenderTable
        Dim oPartSig As RenderTable

        myTable = New RenderTable(Pdoc)
        ' Page numbering restarts at 1 at the start of each copy, so the footer's [PageNo] counts
        ' pages within the current copy.
        myTable.PageNumberingChange = New PageNumberingChange(PageNumberingChangeModeEnum.Restart, 1)
        With myTable
            ' Rows 0 to 3 form a page header group, so the title and reference rows repeat on
            ' every page this table spans.
            .RowGroups(0, 4).Header = TableHeaderEnum.Page
            .Style.GridLines.All = LineDef.Default
            .Style.GridLines.Horz = LineDef.Default
            .Style.GridLines.Vert = LineDef.Default
            .Style.FontBold = True
            ' main heading
            .Cells(0, 0).SpanCols = 4
            .Rows(0).Style.TextColor = Color.Red
            .Cells(0, 0).Text = ("SUBLET JOB REQUEST")
            .Cells(0, 0).Style.FontSize = 16
            .CellStyle.Padding.Top = "1mm"
            .Style.FontSize = 10
            'row with headings (bold)
            .Rows(1).Style.TextColor = Color.Blue
            .Cells(1, 0).Text = ("REQUEST DATE")
            .Cells(1, 1).Text = ("REFERENCE #")
            'Get InvoDate with Formating
            If TSUBTable.Get("SubDate").IsNull = False Then
                .Cells(1, 2).Text = SysFunc.GetTaxText("GST", CDate(TSUBTable.Get("SubDate").Value)).ToString.Trim & (" No.")
            Else
                .Cells(1, 2).Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & (" No.")
            End If
            .Cells(1, 3).Text = "FOR"
            Dim oCol As TableVector = .Cols(0)
            oCol.SizingMode = TableSizingModeEnum.Auto
            oCol.Style.TextAlignHorz = AlignHorzEnum.Center

            oCol = .Cols(1)
            oCol.SizingMode = TableSizingModeEnum.Auto
            oCol.Style.TextAlignHorz = AlignHorzEnum.Center

            oCol = .Cols(2)
            oCol.SizingMode = TableSizingModeEnum.Auto
            oCol.Style.TextAlignHorz = AlignHorzEnum.Center

            oCol = .Cols(3)
            oCol.SizingMode = TableSizingModeEnum.Auto
            oCol.Style.TextAlignHorz = AlignHorzEnum.Center
            .Rows(0).Style.FontBold = True
            'row with actual data
            If TSUBTable.Get("SubDate").IsNull = False Then
                ' The date cell is left blank when SubDate is null, even though the tax heading
                ' above falls back to today.
                .Cells(2, 0).Text = Format(TSUBTable.Get("SubDate").Value, ("MMM dd, yyyy"))
            End If
            .Cells(2, 1).Text = Str(nInvoice).ToString.Trim
            .Cells(2, 1).Style.TextColor = Color.Red
            .Cells(2, 1).Style.FontSize = 14
            ' The registration number under that heading comes from the system value GSTNO, not
            ' from the sublet record.
            .Cells(2, 2).Text = DBFOpen.ReturnSysValueString("GSTNO").ToString.Trim
            .Cells(2, 3).Text = cWhich.ToString.Trim
            .Rows(2).Style.FontBold = True

        End With

        ' A two-column frame: row 0 holds the grey VENDOR INFORMATION and VEHICLE INFORMATION
        ' headings, and row 1 holds the nested vendor and vehicle tables.
        oCust = New RenderTable(Pdoc)
        With oCust
            .Rows(0).Style.TextAlignHorz = AlignHorzEnum.Center
            .Rows(0).CellStyle.Padding.All = "1mm"
            ' RowGroups(1, 2) marks rows 1 and 2 as a page header group, so they repeat when the
            ' block breaks across pages.
            .RowGroups(1, 2).Header = TableHeaderEnum.Page
            .Rows(0).Style.Borders.Top = LineDef.Default
            .Rows(0).Style.Borders.Bottom = LineDef.Default
            .Rows(0).Style.Borders.Right = LineDef.Default
            .Rows(0).Style.Borders.Left = LineDef.Default
            .Cells(0, 1).Style.Borders.Left = LineDef.Default
            .Rows(0).Style.BackColor = Color.LightGray
            .Cells(0, 0).Text = ("VENDOR INFORMATION")
            .Cells(0, 1).Text = ("VEHICLE INFORMATION")
            .Rows(0).Style.FontBold = True
        End With
        ' fill information from Vendor & Vehicle 
        oCustInfo = New RenderTable(Pdoc)
        ' Each Fill method fills the table it is given and returns that same table, so the
        ' reassignment keeps the same object.
        oCustInfo = FillCustInfo(oCustInfo)
        oView = New RenderTable(Pdoc)
        oView = FillVehicleInfo(oView)
        With oCust
            .Cells(1, 0).RenderObject = oCustInfo
            .Cells(1, 1).RenderObject = oView

        End With


        'Parts 
        oParts = New RenderTable(Pdoc)
        oParts = FillPartsDetail(oParts)
        oParts.Style.GridLines.All = LineDef.Default
        oParts.Style.GridLines.Horz = LineDef.Default
        oParts.Style.GridLines.Vert = LineDef.Default

        ' A one-row table that places the blank signature block in column 0 and the totals in
        ' column 1; column 1 is auto-sized to fit the totals.
        oPartSig = New RenderTable(Pdoc)
        'Spacing
        oPartSig.Style.Spacing.Top = "3mm"
        'Signiture
        oSig = New RenderTable(Pdoc)
        oSig = FillSigNature(oSig)
        'Total
        oTotal = New RenderTable(Pdoc)
        oTotal.Style.GridLines.All = LineDef.Default
        oTotal = FillTotals(oTotal)
        oPartSig.Cells(0, 0).RenderObject = oSig
        oPartSig.Cells(0, 1).RenderObject = oTotal
        oPartSig.Cols(1).SizingMode = TableSizingModeEnum.Auto
        oTotal.Width = Unit.Auto
        oTotal.ColumnSizingMode = TableSizingModeEnum.Auto
        'Big Main TABLE with Header in it 
        Pdoc.Body.Children.Add(myTable)
        Pdoc.Body.Children.Add(oCust)
        Pdoc.Body.Children.Add(oParts)
        Pdoc.Body.Children.Add(oPartSig)

    End Sub
    ''' <summary>
    ''' Puts a single bold paragraph of spaces and a line break in cell 0 at 150% line spacing,
    ''' which leaves an empty area for a signature.
    ''' </summary>
    Private Function FillSigNature(rSig As RenderTable) As RenderTable
        Dim rSigP As RenderParagraph
        Dim oStyl As Style
        rSigP = New RenderParagraph(Pdoc)
        oStyl = rSigP.Style.Children.Add()
        oStyl.FontBold = True
        rSigP.Content.AddText("   " & vbCrLf, oStyl)
        rSig.Cells(0, 0).RenderObject = rSigP
        rSig.Cells(0, 0).Style.TextAlignVert = AlignVertEnum.Center
        rSig.Cells(0, 0).Style.LineSpacing = 150
        Return rSig
    End Function
    ''' <summary>
    ''' Row 0 is the grey column header and repeats on every page. Job lines for nSubLetId are read
    ''' by SQL into rows 1 and onward. Rows are then padded with blank descriptions up to row 20.
    ''' For example, 3 job lines fill rows 1 to 3, leave xTemp at 4, and the padding loop writes
    ''' rows 4 to 20. With 20 or more lines, xTemp is already past 20 and no padding is added.
    ''' </summary>
    Private Function FillPartsDetail(rDetail As RenderTable) As RenderTable
        Dim xTemp As Integer
        Dim lRetry As Boolean
        Dim oDb As DataSet
        Dim cSQLStr As String
        cSQLStr = ""


        rDetail.CellStyle.Padding.All = "1mm"
        rDetail.Style.FontSize = 9

        rDetail.RowGroups(0, 1).Header = TableHeaderEnum.Page
        rDetail.Rows(0).Style.TextColor = Color.Black
        rDetail.Rows(0).Style.BackColor = Color.LightGray
        rDetail.Cells(0, 0).Text = ("HOURS")
        rDetail.Cells(0, 1).Text = ("DESCRIPTION")
        rDetail.Cells(0, 2).Text = ("PER HOUR")
        rDetail.Cells(0, 3).Text = ("AMOUNT")
        Dim oCol As TableVector = rDetail.Cols(0)
        oCol.SizingMode = TableSizingModeEnum.Auto
        oCol.Style.TextAlignHorz = AlignHorzEnum.Right

        oCol = rDetail.Cols(2)
        oCol.SizingMode = TableSizingModeEnum.Auto
        oCol.Style.TextAlignHorz = AlignHorzEnum.Right

        oCol = rDetail.Cols(3)
        oCol.SizingMode = TableSizingModeEnum.Auto
        oCol.Style.TextAlignHorz = AlignHorzEnum.Right
        rDetail.Rows(0).Style.FontBold = True
        xTemp = 1

        lRetry = True

        oDb = New DataSet 'Holds database SUBLET 
        ' The numeric sublet id is appended directly into the SQL text, for example "… WHERE
        ' SUBLETNO = 7".
        cSQLStr = "SELECT SUBLETNO, HOURS, JOBDESC, PERHOUR, SUBTOTAL FROM SUBLET WHERE SUBLETNO = " & nSubLetId

        Dim nCurrent As Integer
        ' The query is retried after each error message until the fill succeeds or the user
        ' cancels; on Cancel no job lines are printed.
        While lRetry = True
            Dim da1 As New VistaDB.Provider.VistaDBDataAdapter
            Try
                da1.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLStr.ToString, SysVar.TConn)
                da1.Fill(oDb, "SUBLET")
                lRetry = False
            Catch ex As Exception
                If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "Sublet Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                    lRetry = False
                    ' On Cancel, an empty SUBLET table is added so that the Rows.Count read below
                    ' still works. The count is then 0, the loop runs from 0 to -1, and only blank
                    ' padding rows are printed.
                    If Not oDb.Tables.Contains("SUBLET") Then oDb.Tables.Add("SUBLET")
                End If
            Finally
                ' A new adapter and command are created on each attempt and disposed here, whether
                ' the fill succeeded or failed.
                da1.SelectCommand.Dispose() : da1.Dispose()
            End Try
        End While

        Dim xCalc As Integer = oDb.Tables("SUBLET").Rows.Count - 1
        For nCurrent = 0 To xCalc
            'data here
            rDetail.Cells(xTemp, 0).Text = Format(oDb.Tables("SUBLET").Rows(nCurrent).Item("HOURS"), "###,##0.00")
            rDetail.Cells(xTemp, 1).Text = oDb.Tables("SUBLET").Rows(nCurrent).Item("JOBDESC").ToString.Trim
            rDetail.Cells(xTemp, 2).Text = Format(oDb.Tables("SUBLET").Rows(nCurrent).Item("PERHOUR"), "$###,###,##0.00")
            rDetail.Cells(xTemp, 3).Text = Format(oDb.Tables("SUBLET").Rows(nCurrent).Item("SUBTOTAL"), "$###,###,##0.00")
            rDetail.Rows(xTemp).Style.TextColor = Color.Blue
            xTemp = xTemp + 1
        Next
        oDb.Dispose()
        For xTemp = xTemp To 20
            rDetail.Cells(xTemp, 1).Text = " "
        Next
        Return rDetail
    End Function

    ''' <summary>
    ''' Looks up the vendor with a parameterized query and builds the left-hand block. Rows 1 to 5
    ''' hold name, address and city lines, and row 6 holds the phone and PST line, anchored to the
    ''' bottom. If the query fails, the error is shown once with no retry, and an empty VENDOR table
    ''' leaves every line blank.
    ''' </summary>
    Private Function FillCustInfo(rCust As RenderTable) As RenderTable
        Dim cPhone As String
        Dim cPst As String
        Dim cVendorId As String
        Dim cLine As String
        Dim aTextLines(6) As String
        Dim nTemp As Integer
        Dim xI As Integer

        cPhone = ""
        cPst = ""

        ' Index 0 of aTextLines is never used. Slots 1 to 6 start as a single space, so cells with
        ' no data still get text.
        For nTemp = 1 To 6
            aTextLines(nTemp) = " "
        Next
        ' Padded to 20 characters with FillInSpace before it is bound to @VENDOR, matching the
        ' padding used for the e-mail lookup.
        cVendorId = DBFOpen.GetStrData(TSUBTable, "Vendor").ToString.Trim
        cVendorId = SysFunc.FillInSpace(cVendorId.ToString, 20)


        Dim oCust As DataSet
        Dim cSQLStr As String

        oCust = New DataSet 'Holds database Vendor 
        cSQLStr = ""

        cSQLStr = "VENDOR, NAME, ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, PSTNO"
        cSQLStr = "SELECT " & cSQLStr.ToString & " FROM VENDOR " & "WHERE VENDOR = @VENDOR"

        Dim da2 As New VistaDB.Provider.VistaDBDataAdapter
        Try
            da2.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLStr.ToString, SysVar.TConn)
            da2.SelectCommand.Parameters.AddWithValue("@VENDOR", cVendorId.ToString)
            da2.Fill(oCust, "VENDOR")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Vendor Database Connection - SQL Error")
            If Not oCust.Tables.Contains("VENDOR") Then oCust.Tables.Add("VENDOR")
        Finally
            da2.SelectCommand.Dispose() : da2.Dispose()
        End Try

        Dim xCalc As Integer = oCust.Tables("VENDOR").Rows.Count - 1
        ' Every returned row restarts at slot 1 and overwrites the previous values, so if there
        ' are several matches the last row is shown. cPst changes only when the row has a
        ' non-empty PSTNO.
        For xI = 0 To xCalc
            '---------------------------------------------------------------------------------
            'Name & Address --- aTextLines() Hold the one (1 to 6 ) Companie Name and Address 
            '---------------------------------------------------------------------------------
            nTemp = 1
            aTextLines(nTemp) = oCust.Tables("VENDOR").Rows(xI).Item("NAME").ToString.Trim
            nTemp = nTemp + 1
            aTextLines(nTemp) = oCust.Tables("VENDOR").Rows(xI).Item("ADDR1").ToString.Trim
            nTemp = nTemp + 1
            ' ADDR2 takes a slot only when it is non-empty. For example, with no ADDR2 the lines
            ' are name (1), ADDR1 (2) and the city line (3), and slots 4 and 5 stay blank.
            If oCust.Tables("VENDOR").Rows(xI).Item("ADDR2").ToString.Trim.Length > 0 Then
                aTextLines(nTemp) = oCust.Tables("VENDOR").Rows(xI).Item("ADDR2").ToString.Trim
                nTemp = nTemp + 1
            End If
            cLine = SysFunc.CityProv(oCust.Tables("VENDOR").Rows(xI).Item("CITY").ToString(), oCust.Tables("VENDOR").Rows(xI).Item("PROVINCE").ToString(), oCust.Tables("VENDOR").Rows(xI).Item("POSTALCODE").ToString())
            ' A CityProv result of one character or less is dropped, and that slot keeps its blank
            ' text.
            If cLine.ToString.Trim.Length > 1 Then
                aTextLines(nTemp) = cLine.ToString
            End If
            '---------------------------------------------------------------------------------
            'Phone and PST NO
            '---------------------------------------------------------------------------------
            cPhone = SysFunc.ReturnPhoneFormat((oCust.Tables("VENDOR").Rows(xI).Item("PHONE").ToString()))

            If oCust.Tables("VENDOR").Rows(xI).Item("PSTNO").ToString().Trim.Length > 0 Then
                cPst = oCust.Tables("VENDOR").Rows(xI).Item("PSTNO").ToString().Trim
            End If
        Next
        oCust.Dispose()
        'Combining the PHONE & PST#
        cLine = ""
        ' Builds "Telephone: …" and then "   <PST label>: …", each ending with CrLf. The Trim
        ' applied when row 6 is set removes the trailing line break and, when there is no phone,
        ' the leading spaces.
        If cPhone.ToString.ToString.Trim.Length > 0 Then
            cLine = ("Telephone: " & cPhone.ToString.Trim & vbCrLf)
        End If
        If cPst.ToString.Trim.Length > 0 Then
            cLine = cLine & "   " & (SysVar.iPstText.ToString.Trim & ": " & cPst.ToString.Trim) & vbCrLf
        End If


        Dim oCol As TableVector = rCust.Cols(0)
        oCol.Style.TextAlignHorz = AlignHorzEnum.Left
        oCol.SizingMode = TableSizingModeEnum.Auto
        oCol.CellStyle.Padding.Right = "3mm"

        rCust.Cells(0, 0).Text = " "          'Vendor information
        rCust.Cells(1, 0).Text = aTextLines(1).ToString()
        rCust.Cells(2, 0).Text = aTextLines(2).ToString()
        rCust.Cells(3, 0).Text = aTextLines(3).ToString()
        rCust.Cells(4, 0).Text = aTextLines(4).ToString()
        rCust.Cells(5, 0).Text = aTextLines(5).ToString()
        rCust.Cells(6, 0).Text = cLine.ToString.Trim        'Phone & PST Number
        rCust.Cells(6, 0).Style.TextAlignVert = AlignVertEnum.Bottom



        rCust.Style.FontBold = True
        rCust.Style.FontSize = 10
        Return rCust
    End Function

    ''' <summary>
    ''' Builds a four-column grid from the invoice row positioned in Load. Columns 0 and 2 hold
    ''' right-aligned bold labels, and columns 1 and 3 hold their values. Row 0 and row 5 are blank
    ''' spacers.
    ''' </summary>
    Private Function FillVehicleInfo(vInfo As RenderTable) As RenderTable


        '---------------------------------------------------------------------------------
        vInfo.Cols(1).Size = "18%"
        vInfo.Style.MeasureTrailingSpaces = True

        vInfo.Cols(2).CellStyle.Padding.Left = "3mm"
        vInfo.Cols(1).CellStyle.Padding.Left = "1mm"
        vInfo.Cols(3).CellStyle.Padding.Left = "1mm"

        vInfo.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        vInfo.Cols(2).Style.TextAlignHorz = AlignHorzEnum.Right

        vInfo.Cols(0).Style.FontBold = True
        vInfo.Cols(2).Style.FontBold = True

        vInfo.Cells(0, 0).Text = " "
        vInfo.Cells(1, 0).Text = ("Plate No.: ")                    'Vehicle information
        vInfo.Cells(1, 1).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "PlateNo").ToString.Trim
        vInfo.Cells(1, 2).Text = ("Mileage: ")
        ' Mileage is formatted with thousands grouping and the KmMp text is appended directly. For
        ' example, 123456 with "KM" gives "123,456KM".
        vInfo.Cells(1, 3).Text = Format(DBFOpen.GetDoubleData(SysVar.TInvoiceTable, "Mileage"), "#,###,###") & DBFOpen.GetStrData(SysVar.TInvoiceTable, "KmMp").ToString.Trim

        vInfo.Cells(2, 0).Text = ("Make: ")
        vInfo.Cells(2, 1).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Make").ToString.Trim
        vInfo.Cells(2, 2).Text = ("Unit #: ")
        vInfo.Cells(2, 3).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "UnitNo").ToString.Trim
        vInfo.Cells(3, 0).Text = ("Vehicle ID: ")
        vInfo.Cells(3, 1).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "Veh_Id").ToString.Trim
        vInfo.Cells(3, 2).Text = ("Year: ")
        vInfo.Cells(3, 3).Text = Format(DBFOpen.GetInt32Data(SysVar.TInvoiceTable, "Year"), ("####"))
        vInfo.Cells(4, 0).Text = ("Reg. No.: ")
        vInfo.Cells(4, 1).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "RegNo").ToString.Trim
        ' Insurance invoices show the claim number in the last slot; other invoices show the
        ' purchase order number.
        If DBFOpen.GetBooleanData(SysVar.TInvoiceTable, "InsInv") = True Then
            vInfo.Cells(4, 2).Text = ("Claim #: ")
            vInfo.Cells(4, 3).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "ClaimNo").ToString.Trim
        Else
            vInfo.Cells(4, 2).Text = ("P.O #: ")
            vInfo.Cells(4, 3).Text = DBFOpen.GetStrData(SysVar.TInvoiceTable, "PONum").ToString.Trim
        End If

        vInfo.Cells(5, 0).Text = " "
        vInfo.Cells(5, 1).Text = " "
        vInfo.Cells(5, 2).Text = " "
        vInfo.Cells(5, 3).Text = " "
        vInfo.Style.FontBold = True
        vInfo.Style.FontSize = 9
        Return vInfo
    End Function

    ''' <summary>
    ''' Lays out the totals column as label and amount pairs. Row 0 is the sub-total, row 1 is left
    ''' empty as a gap, and row 2 is the tax line. A PST row is added only when PST is nonzero, and
    ''' Total comes last. For example, with zero PST, Total lands on row 3; with nonzero PST, PST is
    ''' on row 3 and Total on row 4.
    ''' </summary>
    Private Function FillTotals(rTot As RenderTable) As RenderTable
        rTot.Style.FontBold = True
        rTot.Cols(0).Style.TextAlignHorz = AlignHorzEnum.Right
        rTot.Cols(1).Style.TextAlignHorz = AlignHorzEnum.Right
        rTot.CellStyle.Padding.All = "1mm"
        rTot.Cols(0).CellStyle.Padding.Left = "15mm"
        rTot.Cols(0).CellStyle.Padding.Right = "5mm"
        rTot.Cols(1).CellStyle.Padding.Left = "15mm"

        rTot.Cells(0, 0).Text = ("Sub-Total: ")
        rTot.Cells(0, 1).Text = Format(DBFOpen.GetDoubleData(TSUBTable, "SubTotal"), "$###,###,##0.00")
        Dim xTemp As Integer
        xTemp = 2
        If TSUBTable.Get("SubDate").IsNull = False Then
            ' Uses the same date rule as the heading in MakeBody: SubDate when present, otherwise
            ' today.
            rTot.Cells(xTemp, 0).Text = SysFunc.GetTaxText("GST", CDate(TSUBTable.Get("SubDate").Value)).ToString.Trim & (": ")
        Else
            rTot.Cells(xTemp, 0).Text = SysFunc.GetTaxText("GST", Now.Date).ToString.Trim & (": ")
        End If
        rTot.Cells(xTemp, 1).Text = Format(DBFOpen.GetDoubleData(TSUBTable, "Gst"), "$###,###,##0.00")
        xTemp = xTemp + 1
        If DBFOpen.GetDoubleData(TSUBTable, "PST") <> 0 Then
            rTot.Cells(xTemp, 0).Text = SysVar.iPstText.ToString.Trim & (": ")
            rTot.Cells(xTemp, 1).Text = Format(DBFOpen.GetDoubleData(TSUBTable, "Pst"), "$###,###,##0.00")
            xTemp = xTemp + 1
        End If
        rTot.Cells(xTemp, 0).Text = ("Total: ")
        rTot.Cells(xTemp, 1).Text = Format(DBFOpen.GetDoubleData(TSUBTable, "Total"), "$###,###,##0.00 ")
        Return rTot
    End Function

    ''' <summary>
    ''' Builds the page header table. The logo sits in column 0 and spans four rows. The company
    ''' name is in row 0 of column 1, and the address block is in row 1 of column 1, spanning four
    ''' rows. Column 2 gets space-only cells to reserve width. The table is attached to the page
    ''' layout first and filled afterwards, and since the layout holds the same object, it receives
    ''' the filled content.
    ''' </summary>
    Private Sub MakeHeader()
        Dim oHead As RenderTable
        Dim renderImage As RenderImage
        Dim cPath As String
        oHead = New RenderTable(Pdoc)
        Pdoc.PageLayout.PageHeader = oHead
        oHead.Style.Borders.Bottom = LineDef.Default
        oHead.Style.Spacing.Bottom = ".5mm"
        With oHead
            Dim tc As TableVector = .Cols(0)
            tc.SizingMode = TableSizingModeEnum.Auto

            tc = .Cols(2)
            tc.SizingMode = TableSizingModeEnum.Auto

            tc = .Cols(3)
            tc.SizingMode = TableSizingModeEnum.Auto

            tc = .Cols(1)
            tc.Style.TextAlignHorz = AlignHorzEnum.Center

            tc = .Cols(2)
            tc.Style.TextAlignHorz = AlignHorzEnum.Right

            ' MeasureTrailingSpaces makes spaces count toward width, so the space-only cells in
            ' column 2 keep that column open.
            oHead.Style.MeasureTrailingSpaces = True
            cPath = SysFunc.ReturnUserDataPath.ToString
            ' Image.FromFile throws if Logo.Bmp is not in the user data path; the header keeps a
            ' copy, so the file is released at once. Load calls SysFunc.LoadSysLogoFile before any
            ' copy is built.
            Using fImg As Image = Image.FromFile(cPath.ToString & "Logo.Bmp")
                renderImage = New RenderImage With {.Image = New Bitmap(fImg)}
            End Using
            renderImage.Height = "2.25cm"
            ' Rows 0 and 1 form the page header group of this table.
            .RowGroups(0, 2).Header = TableHeaderEnum.Page
            .Cells(0, 0).RenderObject = renderImage
            .Cells(0, 0).SpanRows = 4
            .Cells(0, 1).Text = SysVar.iClientName.ToString.Trim
            .Cells(0, 1).Style.TextColor = Color.Red
            .Cells(0, 1).Style.FontSize = 18
            .Cells(0, 1).Style.FontUnderline = True

            'collect system information.
            'Add System Address information here 
            Dim CompAddr1 As String = ""
            Dim CompAddr2 As String = ""
            Dim CompAddr3 As String = ""
            Dim CompAddr4 As String = ""
            Dim lRetry As Boolean

            Dim oDbSysVal As DataSet
            Dim cSQLStr As String
            Dim nCurrent As Integer
            oDbSysVal = New DataSet 'Holds database SysValue
            ' Reads every SYSVALUE row. The loop below overwrites the four lines on each row, so
            ' the last row read is the one printed.
            cSQLStr = "SELECT ADDR1, ADDR2, CITY, PROVINCE, POSTALCODE, PHONE, FAX, EMAIL, WEBSITE " &
                    " FROM SYSVALUE"
            lRetry = True
            ' As in FillPartsDetail, the fill is retried after each error message until it
            ' succeeds or the user cancels.
            While lRetry = True
                Dim da As New VistaDB.Provider.VistaDBDataAdapter
                Try
                    da.SelectCommand = New VistaDB.Provider.VistaDBCommand(cSQLStr.ToString, SysVar.TConn)
                    da.Fill(oDbSysVal, "SYSVALUE")
                    lRetry = False
                Catch ex As Exception
                    If MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel, "System Defaults Database Connection - SQL Error") = MsgBoxResult.Cancel Then
                        lRetry = False
                        ' On Cancel, an empty table lets the loop run zero times, and the address
                        ' cell is then built from empty strings.
                        If Not oDbSysVal.Tables.Contains("SYSVALUE") Then oDbSysVal.Tables.Add("SYSVALUE")
                    End If
                Finally
                    da.SelectCommand.Dispose() : da.Dispose()
                End Try
            End While
            Dim xCalc As Integer = oDbSysVal.Tables("SYSVALUE").Rows.Count - 1
            For nCurrent = 0 To xCalc
                ' CompAddr4 is built by appending, so it is reset at the start of each row.
                CompAddr4 = ""
                ' Each string holds one printed line: ADDR1 plus ADDR2, the city line, phone plus
                ' fax, and e-mail plus website. For example, with no e-mail and a website "w", the
                ' result is "  Website: w", which the Trim turns into "Website: w".
                CompAddr2 = oDbSysVal.Tables("SYSVALUE").Rows(nCurrent).Item("ADDR1").ToString.Trim
                If oDbSysVal.Tables("SYSVALUE").Rows(nCurrent).Item("ADDR2").ToString.Trim.Length > 0 Then
                    CompAddr2 = CompAddr2 & "   " & oDbSysVal.Tables("SYSVALUE").Rows(nCurrent).Item("ADDR2").ToString.Trim
                End If
                CompAddr3 = SysFunc.CityProv(oDbSysVal.Tables("SYSVALUE").Rows(nCurrent).Item("CITY").ToString(), oDbSysVal.Tables("SYSVALUE").Rows(nCurrent).Item("PROVINCE").ToString(), oDbSysVal.Tables("SYSVALUE").Rows(nCurrent).Item("POSTALCODE").ToString()).ToString.Trim
                CompAddr1 = "Telephone " & SysFunc.ReturnPhoneFormat(oDbSysVal.Tables("SYSVALUE").Rows(nCurrent).Item("PHONE").ToString()).ToString.Trim
                If oDbSysVal.Tables("SYSVALUE").Rows(nCurrent).Item("FAX").ToString.Trim.Length > 0 Then
                    CompAddr1 = CompAddr1 & "   FAX  " & SysFunc.ReturnPhoneFormat(oDbSysVal.Tables("SYSVALUE").Rows(nCurrent).Item("FAX").ToString()).ToString.Trim
                End If
                If oDbSysVal.Tables("SYSVALUE").Rows(nCurrent).Item("EMAIL").ToString.Trim.Length > 0 Then
                    CompAddr4 = CompAddr4 & "E-mail Address: " & oDbSysVal.Tables("SYSVALUE").Rows(nCurrent).Item("EMAIL").ToString.Trim
                End If
                If oDbSysVal.Tables("SYSVALUE").Rows(nCurrent).Item("WEBSITE").ToString.Trim.Length > 0 Then
                    CompAddr4 = CompAddr4 & "  Website: " & oDbSysVal.Tables("SYSVALUE").Rows(nCurrent).Item("WEBSITE").ToString.Trim
                End If
                CompAddr4 = CompAddr4.ToString.Trim
            Next
            oDbSysVal.Dispose()

            .Cells(1, 1).Style.FontSize = 8
            ' The lines print in the order street, city, phone/fax, then e-mail/website, each
            ' separated by CrLf.
            .Cells(1, 1).Text = CompAddr2.ToString.Trim & vbCrLf &
                CompAddr3.ToString.Trim & vbCrLf & CompAddr1.ToString.Trim &
                vbCrLf & CompAddr4.ToString.Trim
            .Cells(1, 1).SpanRows = 4
            .Cells(1, 1).Style.FontItalic = True
            .Cells(1, 1).Style.TextAlignVert = AlignVertEnum.Center
            .Cells(1, 2).Text = ("                   ")
            .Cells(2, 2).Text = ("                   ")
            .Cells(3, 2).Text = ("                   ")
            .Cols(2).Style.FontBold = True
            .Cols(3).Style.FontBold = True
        End With
    End Sub
    ''' <summary>
    ''' Builds a one-row footer with two blank cells and a right-aligned page counter. [PageNo] and
    ''' [PageCount] are C1 tags that are filled in when the document is generated.
    ''' </summary>
    Private Sub MakeFooter()
        Dim oFoot As RenderTable
        oFoot = New RenderTable(Pdoc)
        Pdoc.PageLayout.PageFooter = oFoot
        oFoot.Cells(0, 0).Text = " "
        oFoot.Cells(0, 1).Text = " "
        oFoot.Cells(0, 2).Text = ("Page: [PageNo] of [PageCount]")
        oFoot.Cells(0, 2).Style.TextAlignHorz = AlignHorzEnum.Right
        oFoot.Cells(0, 2).Style.FontBold = True
        oFoot.Cells(0, 2).Style.FontSize = 10
    End Sub
End Class
